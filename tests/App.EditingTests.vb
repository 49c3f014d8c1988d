Imports System.Reflection
Imports Belsara.Utilitys
Imports GrapeCity.Win.ElTabelleSheet
Imports Xunit
Imports ZALLALOR

' グリッド編集: 申請書のシートで右クリックしたセルが、コンテキストメニューのコマンドの対象になる
Public Class EditingTests
    <Fact>
    Public Sub RightClickedCellIsWhatTheContextMenuCopies()
        Dim root As New Root()
        Using window As New MainWindow(root)
            window.Show()
            window.OpenDocument("", True)
            root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.申請書_申請者等の概要).Click()
            Dim sheet As Sheet = CType(root.ActiveWorkPage.WorkPageForm.Controls.Find("_applicant", True)(0), Sheet)
            Dim cell As New Position(sheet.ActivePosition.Column, sheet.ActivePosition.Row + 1)
            sheet(cell.Column, cell.Row).Text = "ABC"
            Dim r As Rectangle = sheet.PositionToRectangle(cell)
            GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(sheet, New Object() {New MouseEventArgs(MouseButtons.Right, 1, r.X + 2, r.Y + 2, 0)})
            root.Commands.Copy.Click()
            Assert.Equal("ABC" & Environment.NewLine, AppClipboard.GetText())
        End Using
    End Sub
End Class
