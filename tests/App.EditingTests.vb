Imports System.Reflection
Imports Belsara.Utilitys
Imports GrapeCity.Win.ElTabelleSheet
Imports Xunit
Imports ZALLALOR

' グリッド編集とヘルプメニュー
Public Class EditingTests
    ' 申請書のシートで右クリックしたセルが、コンテキストメニューのコマンドの対象になる
    <Fact>
    Public Sub RightClickedCellIsWhatTheContextMenuCopies()
        Dim root As New Root()
        Using window As New MainWindow(root)
            window.Show()
            window.OpenDocument("", True)
            root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.申請書_申請者等の概要).Click()
            Dim sheet As Sheet = CType(root.ActiveWorkPage.WorkPageForm.Controls.Find("_applicant", True)(0), Sheet)
            ' The cell one row below the active one is used, so the copy can reach it only through
            ' the right click, not through the active position.
            Dim cell As New Position(sheet.ActivePosition.Column, sheet.ActivePosition.Row + 1)
            sheet(cell.Column, cell.Row).Text = "ABC"
            ' Adding 2 puts the click just inside the cell's rectangle, off its border.
            Dim r As Rectangle = sheet.PositionToRectangle(cell)
            ' OnMouseDown is protected, so reflection raises it directly with the right button and
            ' one click.
            GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(sheet, New Object() {New MouseEventArgs(MouseButtons.Right, 1, r.X + 2, r.Y + 2, 0)})
            root.Commands.Copy.Click()
            ' The copied text ends with a line break after the cell's text.
            Assert.Equal("ABC" & Environment.NewLine, AppClipboard.GetText())
        End Using
    End Sub

    ' ヘルプ > ホームページ: 開けないという警告を出さずにブラウザーへ渡す（xdg-open は BROWSER のプログラムに渡す）
    <Fact>
    Public Sub HomePageOpensWithoutAWarning()
        ' The variable stays set for the rest of the process.
        Environment.SetEnvironmentVariable("BROWSER", "true")
        Dim root As New Root()
        Using window As New MainWindow(root)
            Dim warnings As Integer = 0
            Using timer As New Timer With {.Interval = 100}
                AddHandler timer.Tick, Sub()
                                           For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                               ' In a single-line If, statements after the colon
                                               ' also belong to Then, so only modal forms are
                                               ' counted and closed.
                                               If f.Modal Then warnings += 1 : f.Close()
                                           Next
                                       End Sub
                timer.Start()
                root.Commands.HomePage.Click()
            End Using
            Assert.Equal(0, warnings)
        End Using
    End Sub
End Class
