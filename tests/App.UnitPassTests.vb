Imports System.Reflection
Imports Xunit
Imports ZALLALOR
Imports Belsara.DocumentObjects

' 住戸のページをユーザと同じく入力する：光・視環境の室名の欄に打った最初の文字が、そのまま値になる
Public Class UnitPassTests

    <Fact>
    Public Sub TypedRoomNameKeepsItsFirstCharacter()
        Dim root As New Root()
        Using window As New MainWindow(root)
            window.Show()
            window.OpenDocument("", True)
            root.ActiveDocument.Properties.UseOpenSectionListMode = UseOpenSectionListKeys.Use
            root.ActiveDocument.DiagramRoot.Rooms.Add().PlanTypeName = "A"
            root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.住戸_光視環境).Click()
            Application.DoEvents()
            Dim sheet As GrapeCity.Win.ElTabelleSheet.Sheet = CType(root.ActiveWorkPage.WorkPageForm.Controls.Find("_mainSheet", True)(0), GrapeCity.Win.ElTabelleSheet.Sheet)
            CType(root.ActiveWorkPage.WorkPageForm.Controls.Find("_typeComboBox", True)(0), ComboBox).SelectedIndex = 0
            ' 室名の欄で L を打ち、Enter で確定する
            sheet.ActivePosition = New GrapeCity.Win.ElTabelleSheet.Position(0, 0)
            GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(sheet, New Object() {New KeyPressEventArgs("L"c)})
            GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(sheet, New Object() {New KeyEventArgs(Keys.Return)})
            Assert.Equal("L", sheet.Item(0, 0).Text)
        End Using
    End Sub

    ' 光・視環境のページ左の「低減値の設定」で入れた初期値が、物件の光・視環境に入る
    <Fact>
    Public Sub DecreaseValueIsSetFromThePageToolbar()
        Dim root As New Root()
        Using window As New MainWindow(root), timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                           If TypeOf f Is Belsara.DialogObjects.InputDecreaseValueDialog Then
                                               CType(f.Controls.Find("_decreaseValueNumericUpDown", True)(0), NumericUpDown).Value = 3
                                               f.DialogResult = DialogResult.OK
                                           ElseIf f.Modal Then
                                               f.DialogResult = DialogResult.Yes
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            window.Show()
            window.OpenDocument("", True)
            root.ActiveDocument.Properties.UseOpenSectionListMode = UseOpenSectionListKeys.Use
            root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.住戸_光視環境).Click()
            Dim strip As ToolStrip = CType(CType(root.ActiveWorkPage.WorkPageForm, UnitWorkPageFormBase).ContainerForm.Controls.Find("_workPagesToolStrip", True)(0), ToolStrip)
            strip.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = "低減値の設定").PerformClick()
            Assert.Equal(3, CInt(root.ActiveDocument.UnitLightEnvironment.DefaultDecreaseValue))
        End Using
    End Sub

End Class
