Imports System.IO
Imports System.Reflection
Imports Belsara.DocumentObjects
Imports Belsara.PrintDocumentObjects
Imports NPOI.HSSF.UserModel
Imports Xunit
Imports ZALLALOR

' 新規の物件で住戸構成図の階を作り、結果確認の印刷書類と建設申請書類を書き出す（起動と同じ Root とメインウィンドウから）
Public Class DiagramPrintTests

    ' 開いたモーダルのダイアログ（階の作成、メッセージ）を OK で閉じる
    Private Shared Function AnswerDialogs() As Timer
        ' A Windows Forms timer ticks on the UI thread through the message loop, so this handler
        ' still runs while a modal dialog's ShowDialog is waiting.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   ' The open forms are copied to an array first, because ending a
                                   ' dialog changes Application.OpenForms during the loop.
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                       ' Only modal forms are answered, so the main window opened
                                       ' with Show is left alone.
                                       If f.Modal Then f.DialogResult = DialogResult.OK
                                   Next
                               End Sub
        ' The timer is returned already running, and callers dispose it to stop it; otherwise it
        ' keeps answering every later dialog in the process.
        timer.Start()
        Return timer
    End Function

    ' テンプレートはプログラムのフォルダ（テストではテストホストのフォルダ）から読まれるので、App.exe の隣から置く
    Private Shared Sub PutTemplates()
        Dim folder As String = Path.Combine(Application.StartupPath, "ExcelTemplate")
        Directory.CreateDirectory(folder)
        ' Copying with overwrite True lets every test call this again. CreateDirectory does
        ' nothing when the folder already exists.
        For Each f As String In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ExcelTemplate"))
            File.Copy(f, Path.Combine(folder, Path.GetFileName(f)), True)
        Next
    End Sub

    Private Shared Function Find(Of T As Control)(ByVal form As Control, ByVal name As String) As T
        ' Searches nested controls and takes the first match; a missing name throws on (0) and a
        ' control of another type throws on the cast.
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    ' 新規作成し、申請書の建物（木造 2 階、または floors 階）を入れて住戸構成図のコマンドで開く（階の作成ダイアログは OK）
    Private Shared Function NewDiagram(ByVal window As MainWindow, ByVal root As Root, Optional ByVal floors As String = "2") As WorkPageFormBase
        ' A control reports Visible as True only when its parents are visible, so the window is
        ' shown first for the grid assertion to pass.
        window.Show()
        window.OpenDocument("", True)
        Dim doc As Document = root.ActiveDocument
        doc.Properties.SubjectName = "テスト邸"
        doc.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.地上, floors)
        doc.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.評価対象戸数, "8")
        doc.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.構造, "1")
        ' Only keys present in the document's collection are selected, so the indexer is never
        ' asked for a missing key.
        For Each k As Belsara.FixedDataObjects.EvaluationItemTypeKeys In [Enum].GetValues(GetType(Belsara.FixedDataObjects.EvaluationItemTypeKeys))
            If doc.EvaluationItemSelectedStates.Contains(k) Then doc.EvaluationItemSelectedStates(k).Selected = True
        Next
        ' The Using stops the timer once the command returns, so it answers only the
        ' floor-creation dialog that this click opens.
        Using AnswerDialogs()
            root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.住戸構成図).Click()
        End Using
        ' Rooms are numbered in enumeration order from 101: the first gets "101", the second
        ' "102", and so on.
        Dim number As Integer = 100
        For Each room As DiagramRoom In doc.DiagramRoot.Rooms
            number += 1
            room.UnitNumber = number.ToString()
        Next
        Return root.ActiveWorkPage.WorkPageForm
    End Function

    ''' <summary>
    ''' The search is depth-first in Controls order: each child is tested before its own children
    ''' are searched, and Nothing comes back when no grid exists.
    ''' </summary>
    Private Shared Function FindGrid(ByVal parent As Control) As C1.Win.C1FlexGrid.C1FlexGrid
        For Each c As Control In parent.Controls
            If TypeOf c Is C1.Win.C1FlexGrid.C1FlexGrid Then Return CType(c, C1.Win.C1FlexGrid.C1FlexGrid)
            Dim g As C1.Win.C1FlexGrid.C1FlexGrid = FindGrid(c)
            If g IsNot Nothing Then Return g
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub BuildingFloorsShowsTheDiagram()
        Dim root As New Root()
        Using window As New MainWindow(root)
            Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = FindGrid(NewDiagram(window, root))
            Assert.True(grid.Visible AndAlso grid.Rows.Count > 2)
            ' Mono の X11 で、グリッドのウィンドウが親（ページ）のウィンドウの中に置かれていること
            Dim hwnd As Type = GetType(Control).Assembly.GetType("System.Windows.Forms.Hwnd")
            Dim gridHwnd As Object = hwnd.GetMethod("ObjectFromHandle").Invoke(Nothing, New Object() {grid.Handle})
            Assert.NotNull(hwnd.GetProperty("Parent").GetValue(gridHwnd))
        End Using
    End Sub

    ' 結果確認 > 印刷のページで全部を選び、選ばれた書類をそれぞれブックに書いて、出来たシートの名前を集める
    <Fact>
    Public Sub PrintPageWritesEverySheetOfTheApplication()
        Dim root As New Root()
        Using window As New MainWindow(root)
            NewDiagram(window, root)
            root.Commands.GetCommandFromWorkPageKey(WorkPageKeys.結果確認_印刷).Click()
            Dim form As WorkPageFormBase = root.ActiveWorkPage.WorkPageForm
            ' Selecting all items makes the collected books cover every selectable document on the
            ' page.
            Find(Of Button)(form, "_allSelectButton").PerformClick()
            Dim books As New List(Of PrintDocumentBase)
            ' The private SetPrintDocument gets the tree's nodes and the empty list, which it
            ' fills in place for the loop below.
            form.GetType().GetMethod("SetPrintDocument", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, New Object() {Find(Of TreeView)(form, "_itemTree").Nodes, books})
            Dim sheets As New List(Of String)
            PutTemplates()
            ' Unlike the Using elsewhere, this timer stays on across all books and is disposed
            ' after the last write.
            Dim answer As Timer = AnswerDialogs()
            For Each book As PrintDocumentBase In books
                book.MapPaperSize = "A4"
                book.MapOrientation = "Landscape"
                book.MapWholePagePrint = True
                Dim outPath As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".xls")
                Assert.True(book.CreateFile(outPath))
                Using fs As FileStream = File.OpenRead(outPath)
                    ' HSSFWorkbook reads the legacy .xls format. Sheet names from every book go
                    ' into one list, so either expected name may come from any book.
                    Dim wb As New HSSFWorkbook(fs)
                    For i As Integer = 0 To wb.NumberOfSheets - 1
                        sheets.Add(wb.GetSheetName(i))
                    Next
                End Using
            Next
            answer.Dispose()
            Assert.Contains("第二面（別紙５）_22年10月以降", sheets)
            Assert.Contains("タイプ分類図", sheets)
        End Using
    End Sub

    ' シートを一枚選んだ書類をブックに書き（メッセージは OK で閉じる）、出来たそのシートを返す
    Private Shared Function WriteSheet(ByVal book As PrintDocumentBase, ByVal sheet As PrintSheetBase) As NPOI.SS.UserModel.ISheet
        PutTemplates()
        ' Each caller passes a freshly made book, so this sheet is its only selection when
        ' CreateFile runs.
        book.SelectedSheets.Add(sheet)
        Dim outPath As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".xls")
        Using AnswerDialogs()
            Assert.True(book.CreateFile(outPath))
        End Using
        Using fs As FileStream = File.OpenRead(outPath)
            ' The constructor reads the whole file, so the returned sheet stays usable after the
            ' stream closes; GetSheet gives Nothing when no sheet has that name.
            Return New HSSFWorkbook(fs).GetSheet(sheet.SheetName)
        End Using
    End Function

    ' 木造の住棟の設計内容説明書は、3 劣化と 4 維持管理の見出しの行の上で改ページされる
    <Fact>
    Public Sub BuildingDescriptionBreaksAboveDeteriorationAndMaintenance()
        Dim root As New Root()
        Using window As New MainWindow(root)
            NewDiagram(window, root)
            Dim book As New PrintDocumentOfBuilding(New PrintDocumentCollection(root.ActiveDocument))
            Dim sheet As NPOI.SS.UserModel.ISheet = WriteSheet(book, New PrintSheetOfBuildingDescription(book, New PrintSheetBase.PageNumber))
            Dim titleRows As New List(Of Integer)
            For Each row As NPOI.SS.UserModel.IRow In sheet
                Dim text As String = If(row.GetCell(0) Is Nothing, "", row.GetCell(0).ToString())
                ' A row break sits after its row, so a break above a title on row 40 is stored as
                ' 39.
                If text = "3 劣化の軽減に関すること" OrElse text = "4 維持管理・更新への配慮に関すること" Then titleRows.Add(row.RowNum - 1)
            Next
            Assert.Equal(2, titleRows.Count)
            ' The breaks must equal the two recorded rows in order, so no other break may appear
            ' on the sheet.
            Assert.Equal(titleRows, sheet.RowBreaks)
        End Using
    End Sub

    ' 60 戸（12 階）の申請書第二面（別紙５）は、住戸の最後の頁が下の欄と注釈まで一頁の長さに収まる
    <Fact>
    Public Sub EvaluationItemListKeepsTheFooterOnTheLastPage()
        Dim root As New Root()
        Using window As New MainWindow(root)
            NewDiagram(window, root, "12")
            Assert.Equal(60, root.ActiveDocument.DiagramRoot.Rooms.ToValidUnitsEx.Count)
            Dim book As New PrintDocumentOfApplication(New PrintDocumentCollection(root.ActiveDocument))
            Dim sheet As NPOI.SS.UserModel.ISheet = WriteSheet(book, New PrintSheetOfApplication2EvaluationItem(book, New PrintSheetBase.PageNumber))
            Dim breaks As Integer() = sheet.RowBreaks
            ' The last page runs from the row after the last break to LastRowNum. With breaks at
            ' 49 and 199 and LastRowNum 230, it holds 31 rows, which lies within 1 to 50, the
            ' first page's 50 rows.
            Assert.NotEmpty(breaks)
            ' 一頁目は先頭の行から最初の改ページまで
            Assert.InRange(sheet.LastRowNum - breaks.Last(), 1, breaks.First() + 1)
        End Using
    End Sub

    ' 評価済みの物件で建設申請書類の Excel 出力のダイアログを開き、一覧の書類を全部書き出す
    <Fact>
    Public Sub ConstructionExportWritesEveryListedBook()
        Dim root As New Root()
        Using window As New MainWindow(root)
            NewDiagram(window, root)
            root.ActiveDocument.Properties.Evaluated = True
            PutTemplates()
            Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(folder)
            Dim books As New List(Of String)
            ' A separate timer is needed because the export dialog must be filled in, not just
            ' answered OK.
            Using timer As New Timer With {.Interval = 200}
                AddHandler timer.Tick, Sub()
                                           For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                               If TypeOf f Is Belsara.DialogObjects.CreateApplicationDocumentDialog Then
                                                   ' Once books has entries, the dialog has already
                                                   ' been filled and its export posted, so later ticks
                                                   ' leave it alone.
                                                   If books.Count > 0 Then Continue For
                                                   Find(Of TextBox)(f, "_exportFolderPathTextBox").Text = folder
                                                   Find(Of CheckBox)(f, "_openOutputFolderCheckBox").Checked = False
                                                   Dim nodes As New List(Of TreeNode)
                                                   ZALLALORConstants.GetAllTreeViewItems(Find(Of TreeView)(f, "_itemTree").Nodes, nodes, True)
                                                   For Each node As TreeNode In nodes
                                                       node.Checked = True
                                                       ' Expected file names are each book's Text plus the
                                                       ' subject name set in NewDiagram. A book reached
                                                       ' twice is listed twice, which Distinct removes at
                                                       ' the end.
                                                       If TypeOf node.Tag Is PrintDocumentBase Then books.Add(CType(node.Tag, PrintDocumentBase).Text & "_テスト邸")
                                                   Next
                                                   ' 押すのはタイマーの外で（出力の終わりのメッセージもタイマーで閉じる）
                                                   f.BeginInvoke(New Action(AddressOf Find(Of Button)(f, "_exportButton").PerformClick))
                                               ElseIf f.Modal Then
                                                   ' 出力の終わりのメッセージ
                                                   f.DialogResult = DialogResult.OK
                                               End If
                                           Next
                                       End Sub
                timer.Start()
                ' メインウィンドウのボタンと同じく開く
                Dim dialog As New Belsara.DialogObjects.CreateApplicationDocumentDialog(root)
                ' The timer never sets this dialog's DialogResult, because the first branch
                ' catches its type, so ShowDialog returns only when the dialog's own code closes
                ' it.
                dialog.ShowDialog()
            End Using
            Assert.Contains("施工状況報告書【低層用】木造_テスト邸", books)
            ' Comparing the sorted lists shows that every listed book wrote exactly one file and
            ' that the folder holds nothing else.
            Assert.Equal(books.Distinct().OrderBy(Function(b) b), Directory.GetFiles(folder).Select(Function(f) Path.GetFileNameWithoutExtension(f)).OrderBy(Function(b) b))
        End Using
    End Sub

    ' 低層用の住戸の施工状況報告書は、1 頁に収まる項目（5-2 を外す、さらに 7-1 も外す）では頁の印を置かない
    <Fact>
    Public Sub LowLayerUnitSheetMarksNoPageWhenItFits()
        For Each off As Belsara.FixedDataObjects.EvaluationItemTypeKeys() In {({Belsara.FixedDataObjects.EvaluationItemTypeKeys.温熱5_2, Belsara.FixedDataObjects.EvaluationItemTypeKeys.光視7_1}), ({Belsara.FixedDataObjects.EvaluationItemTypeKeys.温熱5_2})}
            ' Each case builds its own Root and window, so deselections from one case do not carry
            ' into the next.
            Dim root As New Root()
            Using window As New MainWindow(root)
                NewDiagram(window, root)
                For Each room As DiagramRoom In root.ActiveDocument.DiagramRoot.Rooms
                    For Each k As Belsara.FixedDataObjects.EvaluationItemTypeKeys In off
                        room.EvaluationItemSelectedStates(k).Selected = False
                    Next
                Next
                Dim book As New PrintDocumentOfConstructionReport_LowLayer(New PrintDocumentCollection(root.ActiveDocument), Belsara.FixedDataObjects.ConstructionTypeKeys.木造)
                Dim sheet As NPOI.SS.UserModel.ISheet = WriteSheet(book, New PrintSheetOfConstructionReportLowLayerUnits(book, New PrintSheetBase.PageNumber))
                For Each row As NPOI.SS.UserModel.IRow In sheet
                    ' row.Cells holds only the cells that exist; any cell whose text begins with
                    ' "#9999" fails the case.
                    Assert.DoesNotContain(row.Cells, Function(c) c.ToString().StartsWith("#9999"))
                Next
            End Using
        Next
    End Sub

End Class
