Imports System.IO
Imports System.Reflection
Imports Xunit
Imports ZALLALOR
Imports Belsara.DialogObjects
Imports Belsara.DocumentObjects

' 変更の概要で全住戸にした物件の「住戸番号、交付番号の入力」を OK で閉じても、最初の住戸の評価書交付番号が残る
Public Class UnitNumberDialogTests

    Private Shared Sub Invoke(ByVal target As Object, ByVal name As String)
        ' 開いたメッセージボックスには「はい」、変更申請の開始には OK と答える
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                           If f.Modal Then f.DialogResult = If(TypeOf f Is ModifyStartupDialog, DialogResult.OK, DialogResult.Yes)
                                       Next
                                   End Sub
            timer.Start()
            target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public).Invoke(target, New Object() {target, EventArgs.Empty})
        End Using
    End Sub

    <Fact>
    Public Sub FirstUnitKeepsIssueNumber()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim root As New Root()
        Using window As New MainWindow(root)
            window.Show()
            window.OpenDocument("", True)
            For k As Integer = 1 To 2
                root.ActiveDocument.DiagramRoot.Rooms.Add().UnitNumber = "10" & k
            Next
            root.ActiveDocument.Properties.Evaluated = True
            root.ActiveDocument.FilePath = Path.Combine(folder, "物件" & Document.DefaultFileExtension)
            root.Commands.Save.Click()
            root.ActiveDocument.TempFilePath = ""
            Invoke(window, "_modiryDesignButton_Click")
            root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.申請書_変更概要).Click()
            Invoke(root.ActiveWorkPage.WorkPageForm, "_changeModifyRangeButton_Click")
            Dim first As ModifyRoom = root.ActiveDocument.ModifyRooms.Cast(Of ModifyRoom)().First()
            Dim high As String = first.DeliveryNumber_High
            For Each m As ModifyRoom In root.ActiveDocument.ModifyRooms
                m.DeliveryNumber_Low = "00001"
            Next

            Using dialog As New IssueNumberDialog(root)
                dialog.Show()
                Invoke(dialog, "_okButton_Click")
                Assert.Equal(DialogResult.OK, dialog.DialogResult)
            End Using
            Assert.NotEqual("", high)
            Assert.Equal(high, first.DeliveryNumber_High)
        End Using
        Directory.Delete(folder, True)
    End Sub

End Class
