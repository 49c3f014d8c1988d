Imports System.IO
Imports System.Reflection
Imports Belsara.DocumentObjects
Imports Belsara.PrintDocumentObjects
Imports NPOI.HSSF.UserModel
Imports Xunit
Imports ZALLALOR

' 結果確認 > 印刷のページから、タイプ分類図の絵、PDF の連結、印刷プレビューの書類ごとのボタンを通す
Public Class PrintPassTests

    ' 新規の物件（木造 2 階）で住戸構成図の階を作り（ダイアログは OK）、印刷のページで全部を選んだ書類を返す
    Private Shared Function PrintDocuments(ByVal window As MainWindow, ByVal root As Root) As List(Of PrintDocumentBase)
        ' The window is shown before the document opens, so the pages and dialogs that the
        ' commands open have a visible owner.
        window.Show()
        ' An empty path with True gives the new document described above.
        window.OpenDocument("", True)
        Dim doc As Document = root.ActiveDocument
        doc.Properties.SubjectName = "テスト邸"
        ' Floors, unit count and structure are set in code before the diagram page is opened.
        doc.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.地上, "2")
        doc.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.評価対象戸数, "8")
        doc.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.構造, "1")
        ' The Answer timer is disposed at End Using, which stops it, so it answers only the
        ' dialogs that the diagram command opens.
        Using Answer(Of Form)(Sub(f) f.DialogResult = DialogResult.OK)
            root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.住戸構成図).Click()
        End Using
        root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.結果確認_印刷).Click()
        Dim form As WorkPageFormBase = root.ActiveWorkPage.WorkPageForm
        ' Select-all marks every entry in the tree, so the next call collects all of them.
        CType(form.Controls.Find("_allSelectButton", True)(0), Button).PerformClick()
        Dim books As New List(Of PrintDocumentBase)
        ' SetPrintDocument is private; given the tree's nodes, it fills books, which is the list
        ' returned.
        form.GetType().GetMethod("SetPrintDocument", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, New Object() {CType(form.Controls.Find("_itemTree", True)(0), TreeView).Nodes, books})
        ' テンプレートはプログラムのフォルダ（テストではテストホストのフォルダ）から読まれる
        Dim folder As String = Path.Combine(Application.StartupPath, "ExcelTemplate")
        Directory.CreateDirectory(folder)
        For Each f As String In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ExcelTemplate"))
            File.Copy(f, Path.Combine(folder, Path.GetFileName(f)), True)
        Next
        ' Every book gets A4 landscape for its map.
        For Each book As PrintDocumentBase In books
            book.MapPaperSize = "A4"
            book.MapOrientation = "Landscape"
        Next
        Return books
    End Function

    ' 開いたモーダルの T に act をする（メッセージなど他のモーダルは OK で閉じる）
    Private Shared Function Answer(Of T As Form)(ByVal act As Action(Of T)) As Timer
        ' The caller disposes the timer with Using to stop the answering, since a running timer
        ' keeps ticking every 300 ms.
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick, Sub()
                                   ' ToArray copies the form list, because setting DialogResult
                                   ' closes forms during the loop.
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                       ' Forms that are not modal, hidden forms and the progress
                                       ' window are skipped, so the main window and the progress
                                       ' window are never closed here.
                                       If Not f.Modal OrElse Not f.Visible OrElse TypeOf f Is AnotherThreadProgress Then Continue For
                                       ' Every other modal is accepted with OK; act runs again on
                                       ' each tick while a T stays open, so act must cope with
                                       ' repeated calls, which the Tag counters below use.
                                       If TypeOf f Is T Then act(CType(f, T)) Else f.DialogResult = DialogResult.OK
                                   Next
                               End Sub
        timer.Start()
        Return timer
    End Function

    ' タイプ分類図のシートに置かれた絵が、テンプレートの分類図の範囲に合わせた大きさで描かれている
    <Fact>
    Public Sub TypeMapSheetHoldsAFullSizeMap()
        Dim root As New Root()
        Using window As New MainWindow(root)
            ' First throws if no type map book was collected.
            Dim book As PrintDocumentBase = PrintDocuments(window, root).First(Function(b) TypeOf b Is PrintDocumentOfTypeMap)
            Dim outPath As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".xls")
            Assert.True(book.CreateFile(outPath))
            ' The last picture in the workbook is taken as the map; Image.FromStream needs its
            ' stream open for as long as the image is used, hence the stream and image share one
            ' Using.
            Using fs As FileStream = File.OpenRead(outPath), ms As New MemoryStream(New HSSFWorkbook(fs).GetAllPictures().Cast(Of HSSFPictureData)().Last().Data), img As Image = Image.FromStream(ms)
                ' Both sides must be over 200 pixels; the size text becomes the failure message.
                Assert.True(img.Width > 200 AndAlso img.Height > 200, img.Size.ToString())
            End Using
        End Using
    End Sub

    ' poppler の道具 (pdftotext, pdfinfo, pdfimages) が出す文字
    Private Shared Function Poppler(ByVal tool As String, ByVal arguments As String) As String
        ' The tool is resolved from PATH; UseShellExecute must be False for standard output to be
        ' redirected.
        Dim p As Process = Process.Start(New ProcessStartInfo(tool, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' ReadToEnd comes before WaitForExit, so the child cannot stall on a full output pipe.
        Dim text As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return text
    End Function

    ' PDF の頁数と、最後の絵の紙の上の大きさ（インチ、pdfimages の幅÷x-ppi と高さ÷y-ppi、絵が無ければ空）
    Private Shared Function PagesAndMap(ByVal pdf As String) As String()
        ' pdfinfo prints a line such as "Pages:          3"; Substring(6) drops the six characters
        ' of "Pages:" and Trim leaves "3", also removing a CR, since the split is on LF only.
        Dim pages As String = Poppler("pdfinfo", """" & pdf & """").Split(ChrW(10)).First(Function(l) l.StartsWith("Pages:")).Substring(6).Trim()
        ' Only pdfimages -list rows containing " image " are kept, and the last one is split on
        ' spaces; the & "" turns a missing row (Nothing) into an empty string, so map ends up with
        ' no items.
        Dim map As String() = (Poppler("pdfimages", "-list """ & pdf & """").Split(ChrW(10)).Where(Function(l) l.Contains(" image ")).LastOrDefault() & "").Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        ' Fields 3 and 4 are the pixel width and height, and fields 12 and 13 are x-ppi and y-ppi;
        ' for example, 1650 px and 1170 px at 150 ppi give "11.00x7.80".
        Return {pages, If(map.Length = 0, "", (CDbl(map(3)) / CDbl(map(12))).ToString("0.00") & "x" & (CDbl(map(4)) / CDbl(map(13))).ToString("0.00"))}
    End Function

    ' PDF出力ダイアログを開き、出したファイルは開かずに出力し、出力を終えると閉じる
    Private Shared Sub OutputPdf(ByVal dialog As Belsara.DialogObjects.OutPutPDFDialog)
        Using Answer(Of Belsara.DialogObjects.OutPutPDFDialog)(Sub(d)
                                                                   ' The check box is unticked on every tick, before
                                                                   ' the output runs.
                                                                   Dim output As Button = CType(d.Controls.Find("_outputButton", True)(0), Button)
                                                                   CType(d.Controls.Find("_fileOpenCheckBox", True)(0), CheckBox).Checked = False
                                                                   ' On the first tick Tag is empty, so the button is
                                                                   ' kept in Tag and its click is posted with
                                                                   ' BeginInvoke, letting the tick return; on later
                                                                   ' ticks the dialog is closed with OK once the button
                                                                   ' is no longer enabled.
                                                                   If d.Tag Is Nothing Then d.Tag = output : d.BeginInvoke(New Action(AddressOf output.PerformClick)) Else If Not output.Enabled Then d.DialogResult = DialogResult.OK
                                                               End Sub)
            ' ShowDialog blocks here until a tick sets DialogResult.
            dialog.ShowDialog()
        End Using
    End Sub

    ' 先頭の書類に自己評価一覧表とタイプ分類図を添えて PDF に出すと、テンプレートのキーだけの頁は付かず、
    ' 書類はそれぞれのプレビュー（作ったブックだけの PDF）と同じ頁数で一度ずつ入り、タイプ分類図の絵はプレビューの大きさで載る
    <Fact>
    Public Sub PdfHoldsNoTemplatePage()
        Dim root As New Root()
        Using window As New MainWindow(root)
            Dim pdf As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".pdf")
            Dim dialog As New Belsara.DialogObjects.OutPutPDFDialog(root) With {.PdfOutputPath = pdf, .MapPaperSize = "A4", .MapOrientation = "Landscape"}
            Dim books As List(Of PrintDocumentBase) = PrintDocuments(window, root)
            ' The list is the first book followed by every evaluation list and type map book, in
            ' the order they were collected.
            dialog.PrintDocuments = books.Take(1).Concat(books.Where(Function(b) TypeOf b Is PrintDocumentOfEvaluation OrElse TypeOf b Is PrintDocumentOfTypeMap)).ToList()
            OutputPdf(dialog)
            ' The "-" argument makes pdftotext write to standard output, which Poppler returns.
            Dim text As String = Poppler("pdftotext", """" & pdf & """ -")
            Assert.Contains("テスト邸", text)
            ' "#100" is template key text, so finding it would mean a raw template page was
            ' merged.
            Assert.DoesNotContain("#100", text)
            ' プレビューと同じく、書類ごとに作ったブックだけを PDF にする（最後はタイプ分類図）
            Dim pages As Integer = 0
            Dim previewMap As String = ""
            ' Each book is built again into its own .xls and exported by Excel to a preview PDF;
            ' page counts are summed, and previewMap keeps the figure of the last book only.
            For Each book As PrintDocumentBase In dialog.PrintDocuments
                Dim xls As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".xls")
                Assert.True(book.CreateFile(xls))
                Dim preview As String = Path.ChangeExtension(xls, ".pdf")
                Dim excel As New ExcelApplication.Application()
                excel.Workbooks.Open(xls).ExportAsFixedFormat(0, preview, 0, False)
                Dim figures As String() = PagesAndMap(preview)
                pages += CInt(figures(0))
                previewMap = figures(1)
            Next
            ' For example, previews of 2, 1 and 1 pages require the merged PDF to report 4 pages
            ' and the same map size as the last preview.
            Assert.Equal({pages.ToString(), previewMap}, PagesAndMap(pdf))
        End Using
    End Sub

    ' 印刷プレビューの書類一覧で、一つ目の書類の「プレビュー」のセルを押すと、その書類のプレビューの設定が開く
    <Fact>
    Public Sub PreviewListButtonOpensThePreview()
        Dim root As New Root()
        Using window As New MainWindow(root)
            Dim dialog As New Belsara.DialogObjects.PreviewOptionDialog(root) With {.MapPaperSize = "A4", .MapOrientation = "Landscape"}
            ' Two documents give the list more than one row.
            dialog.PrintDocuments = PrintDocuments(window, root).Take(2).ToList()
            Dim opened As Boolean = False
            Using Answer(Of Belsara.DialogObjects.PreviewOptionDialog)(Sub(d)
                                                                           ' Tag counts the ticks; on the first tick Nothing
                                                                           ' becomes 1.
                                                                           d.Tag = If(d.Tag Is Nothing, 0, CInt(d.Tag)) + 1
                                                                           ' opened latches to True once any visible
                                                                           ' PrintOptionDialog has been seen, and stays True
                                                                           ' after that.
                                                                           opened = opened OrElse Application.OpenForms.OfType(Of Belsara.DialogObjects.PrintOptionDialog)().Any(Function(f) f.Visible)
                                                                           Dim list As Control = d.Controls.Find("_resaltList", True)(0)
                                                                           ' 窓マネージャーの無いテストの画面では、ダイアログが活性になった知らせ（一覧を作る）をここで送る
                                                                           If CInt(d.Tag) = 1 Then GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(d, New Object() {EventArgs.Empty})
                                                                           ' 1 行目の「プレビュー」のセル（幅 300 の書類名の列の右）をマウスで押す
                                                                           Dim press As Action = Sub() GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(list, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 340, 10, 0)})
                                                                           ' The press is posted on tick 2, after the list has
                                                                           ' been built on tick 1; after that the dialog is
                                                                           ' cancelled once the option dialog has been seen, or
                                                                           ' after more than ten ticks, about three seconds, so
                                                                           ' a missing dialog cannot hang the test.
                                                                           If CInt(d.Tag) = 2 Then d.BeginInvoke(press) Else If opened OrElse CInt(d.Tag) > 10 Then d.DialogResult = DialogResult.Cancel
                                                                       End Sub)
                ' Shown with window as its owner; the call blocks until the cancel is set.
                dialog.ShowDialog(window)
            End Using
            Assert.True(opened)
        End Using
    End Sub

    ' 最後の書類のファイルが作れなくても、それまでの書類を連結した PDF は書かれる
    <Fact>
    Public Sub PdfIsWrittenWhenTheLastDocumentMakesNoFile()
        Dim root As New Root()
        Using window As New MainWindow(root)
            Dim pdf As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".pdf")
            Dim books As List(Of PrintDocumentBase) = PrintDocuments(window, root)
            ' The second entry shares the first book's owner collection and only ever fails to
            ' produce a file, so the merged PDF can hold only the first book.
            Dim dialog As New Belsara.DialogObjects.OutPutPDFDialog(root) With {.PdfOutputPath = pdf, .PrintDocuments = New List(Of PrintDocumentBase) From {books(0), New NoFileDocument(books(0).OwnerCollection)}}
            OutputPdf(dialog)
            ' The subject name from the first book must still be in the written PDF.
            Assert.Contains("テスト邸", Poppler("pdftotext", """" & pdf & """ -"))
        End Using
    End Sub

    ' ファイルを作れない書類（作成が False を返す）
    Private Class NoFileDocument
        Inherits PrintDocumentOfEvaluation
        ''' <summary>
        ''' It is built like an evaluation list on the given owner, so it passes as one in a
        ''' document list.
        ''' </summary>
        Public Sub New(ByVal owner As PrintDocumentCollection)
            MyBase.New(owner)
        End Sub
        Public Overrides Function CreateFile(ByVal outputFilePath As String, ByVal progressChangedArgment As Object, Optional ByVal removeFreeSheet As Boolean = True, Optional ByVal removeSheets As List(Of String) = Nothing) As Boolean
            ' It ignores every argument and reports failure without writing any file.
            Return False
        End Function
    End Class

End Class
