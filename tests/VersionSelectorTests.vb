Imports Xunit
Imports FENLANIX.VersionSelector

Public Class VersionSelectorTests

    ' 2 つの版を並べ、2 つ目を選ぶとそのパスが返る。何も選んでいなければ ""。
    <Fact>
    Public Sub SelectedPathIsTheCheckedVersion()
        Using form As New MainForm
            form.AddItem("2.0.1", "2.0.1/App.exe")
            form.AddItem("2.1.0", "2.1.0/App.exe")
            Assert.Equal("", form.SelectedPath)
            ' RadioButtons follows the order of AddItem, so index 1 is the "2.1.0" entry.
            form.RadioButtons(1).Checked = True
            Assert.Equal("2.1.0/App.exe", form.SelectedPath)
        End Using
    End Sub

End Class
