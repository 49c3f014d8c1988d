Imports System.IO
Imports Belsara.DocumentObjects
Imports Xunit
Imports ZALLALOR

' 起動と同じく Root とメインウィンドウを作り、コマンドで新規作成・保存・閉じる・開くを行う
Public Class StartTests
    <Fact>
    Public Sub NewSaveCloseAndOpenThroughTheCommands()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & Document.DefaultFileExtension)
        Dim root As New Root()
        Using window As New MainWindow(root)
            ' Building the MainWindow must register that same instance on root.
            Assert.Same(window, root.MainWindow)
            root.Commands.NewCom.Click()
            Dim doc As Document = root.ActiveDocument
            ' A new document has no path yet, so the path is assigned by hand before the save
            ' command.
            Assert.Equal("", doc.FilePath)
            doc.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.申請者氏名, "山田太郎")
            doc.FilePath = path
            root.Commands.Save.Click()
            ' 名前を付けて保存の後と同じく、一時ファイルとの比較をやめる
            doc.TempFilePath = ""
            root.Commands.Close.Click()
            ' After Close there is no active document.
            Assert.Null(root.ActiveDocument)

            Assert.True(window.OpenDocument(path, False))
            Assert.Equal("山田太郎", root.ActiveDocument.ApplicationSummary.GetValue(DocumentApplicationSummaryKeys.申請者氏名))
            ' Opening by path must add that path to the access history.
            Assert.Contains(path, root.Documents.FileAccessHistrys)
            root.Commands.Close.Click()
        End Using
        ' The file is deleted only after the window is disposed.
        File.Delete(path)
    End Sub
End Class
