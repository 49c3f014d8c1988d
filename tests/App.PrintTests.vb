Imports System.IO
Imports Belsara.DocumentObjects
Imports Belsara.PrintDocumentObjects
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports Xunit

' 印刷書類：文書に値を入れて CreateFile し、出来た .xls をテンプレートの "#キー" の位置で読み返す
Public Class PrintTests

    ' 起動と新規作成と同じく、ルートとメインウィンドウに文書を一つ開く
    Private Shared Function NewDocument() As Document
        ' The window is built for start-up parity only, and the document is made active by hand
        ' rather than through the new command.
        Dim root As New ZALLALOR.Root()
        Dim mainWindow As New ZALLALOR.MainWindow(root)
        Dim doc As Document = root.Documents.Add()
        root.Documents.ActiveItem = doc
        ' The subject and three address parts are set; the building cover test expects the parts
        ' joined with no separator.
        doc.Properties.SubjectName = "テスト邸"
        doc.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.地名都道府県, "東京都")
        doc.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.地名市区郡, "千代田区")
        doc.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.地名番地, "1-1")
        Return doc
    End Function

    ' シートを一枚選んで CreateFile し、出来たブックのそのシートを返す
    Private Shared Function CreateFile(ByVal book As PrintDocumentBase, ByVal sheet As PrintSheetBase) As ISheet
        ' テンプレートはプログラムのフォルダ（テストではテストホストのフォルダ）から読まれるので、テストの出力フォルダ（App.exe の隣）から置く
        Dim shipped As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ExcelTemplate", book.TemplateFileName)
        ' The template's folder is created and the shipped copy written over any earlier file, so
        ' every call starts from the shipped template.
        Directory.CreateDirectory(Path.GetDirectoryName(book.TemplateFilePath))
        File.Copy(shipped, book.TemplateFilePath, True)
        ' Only this sheet is added to the selection, and the output is then read by its SheetName.
        book.SelectedSheets.Add(sheet)
        Dim outPath As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".xls")
        Assert.True(book.CreateFile(outPath))
        ' The owner collection is disposed once the file exists; the sheet returned comes from the
        ' file, not from the collection.
        book.OwnerCollection.Dispose()
        Using fs As FileStream = File.OpenRead(outPath)
            ' HSSFWorkbook loads the whole stream in its constructor, so the sheet stays readable
            ' after the stream is closed.
            Return New HSSFWorkbook(fs).GetSheet(sheet.SheetName)
        End Using
    End Function

    ' テンプレートのそのシートで "#key" のあったセルの、出力での表示値
    Private Shared Function ValueAt(ByVal book As PrintDocumentBase, ByVal output As ISheet, ByVal key As Integer) As String
        ' The template is read afresh on each call and scanned in row order; the first cell whose
        ' text is "#" plus the key, for example "#1020" for key 1020, gives the row and column to
        ' read in the output.
        Using fs As FileStream = File.OpenRead(book.TemplateFilePath)
            For Each row As IRow In New HSSFWorkbook(fs).GetSheet(output.SheetName)
                For Each cell As ICell In row
                    If cell.ToString() = "#" & key Then
                        ' DataFormatter returns the text as the cell would display it, so the
                        ' asserts compare shown strings rather than raw numbers.
                        Return New DataFormatter().FormatCellValue(output.GetRow(cell.RowIndex).GetCell(cell.ColumnIndex))
                    End If
                Next
            Next
        End Using
        ' A key missing from the template fails the test with this exception instead of returning
        ' an empty value.
        Throw New KeyNotFoundException("#" & key)
    End Function

    <Fact>
    Public Sub ApplicationFormFirstSideHoldsApplicantAndApplyDate()
        Dim doc As Document = NewDocument()
        doc.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.申請者会社名, "テスト建設株式会社")
        doc.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.申請者氏名, "山田太郎")
        ' From "2024/05/01" the sheet must show "2024" and "5", so the month appears without its
        ' leading zero.
        doc.Properties.ApplyDate = "2024/05/01"
        Dim book As New PrintDocumentOfApplication(New PrintDocumentCollection(doc))
        Dim sheet As ISheet = CreateFile(book, New PrintSheetOfApplication1New(book, New PrintSheetBase.PageNumber))
        Assert.Equal("テスト建設株式会社", ValueAt(book, sheet, 1020))
        Assert.Equal("山田太郎", ValueAt(book, sheet, 1030))
        Assert.Equal("2024", ValueAt(book, sheet, 1000))
        Assert.Equal("5", ValueAt(book, sheet, 1001))
    End Sub

    <Fact>
    Public Sub BuildingDescriptionCoverJoinsTheAddressAndNamesTheRater()
        Dim doc As Document = NewDocument()
        doc.Properties.RaterName = "評価太郎"
        Dim book As New PrintDocumentOfBuilding(New PrintDocumentCollection(doc))
        Dim sheet As ISheet = CreateFile(book, New PrintSheetOfBuildingCover(book, New PrintSheetBase.PageNumber))
        Assert.Equal("テスト邸", ValueAt(book, sheet, 1100))
        ' The three address parts are joined with nothing between them.
        Assert.Equal("東京都千代田区1-1", ValueAt(book, sheet, 1200))
        Assert.Equal("評価太郎", ValueAt(book, sheet, 1400))
    End Sub

    <Fact>
    Public Sub UnitDescriptionCoverHoldsTheDesigner()
        Dim doc As Document = NewDocument()
        doc.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.設計者事務所名, "テスト設計事務所")
        doc.ApplicationSummary.SetValue(DocumentApplicationSummaryKeys.設計者氏名, "設計花子")
        Dim book As New PrintDocumentOfUnit(New PrintDocumentCollection(doc))
        Dim sheet As ISheet = CreateFile(book, New PrintSheetOfUnitCover(book, New PrintSheetBase.PageNumber))
        Assert.Equal("テスト設計事務所", ValueAt(book, sheet, 1300))
        Assert.Equal("設計花子", ValueAt(book, sheet, 1310))
    End Sub

    <Fact>
    Public Sub EvaluationListCountsUnitsAgainstTheWholeBuilding()
        Dim doc As Document = NewDocument()
        doc.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.評価対象戸数, "12")
        doc.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.建物全体, "40")
        Dim book As New PrintDocumentOfEvaluation(New PrintDocumentCollection(doc))
        Dim sheet As ISheet = CreateFile(book, New PrintSheetOfEvaluation(book, New PrintSheetBase.PageNumber))
        Assert.Equal("テスト邸", ValueAt(book, sheet, 100))
        ' The unit count and the whole-building count are joined as "12 / 40".
        Assert.Equal("12 / 40", ValueAt(book, sheet, 104))
    End Sub

    ' 建設申請書第三面：その他必要な事項の三行目が三つ目の欄に入る（二行目を繰り返さない）
    <Fact>
    Public Sub ConstructionApplicationThirdSideHoldsTheThirdLineOfOtherMatters()
        Dim doc As Document = NewDocument()
        doc.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.その他必要な事項, "一行目" & vbNewLine & "二行目" & vbNewLine & "三行目")
        Dim book As New PrintDocumentOfConstructionApplication(New PrintDocumentCollection(doc))
        Dim sheet As ISheet = CreateFile(book, New PrintSheetOfConstructionApplication3(book, New PrintSheetBase.PageNumber))
        ' vbNewLine splits the value into three lines; the second line must land at key 15001 and
        ' the third at 15002.
        Assert.Equal("二行目", ValueAt(book, sheet, 15001))
        Assert.Equal("三行目", ValueAt(book, sheet, 15002))
    End Sub

    ' 長期使用構造等第四面：外皮の「断熱性能等」の欄は、床面積合計ではなく自分の値で■になる
    <Fact>
    Public Sub LongTermFourthSideTicksTheEnvelopeInsulationBoxFromItsOwnValue()
        Dim doc As Document = NewDocument()
        ' Only the performance-standard flag and the envelope insulation Web flag are set, and no
        ' floor area is given, so the box at key 8202 can only follow the envelope value.
        doc.LongTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_適用する基準_性能基準, "True")
        doc.LongTermEco.SetValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_外皮_断熱性能等_Web, "True")
        Dim book As New PrintDocumentOfLongTerm(New PrintDocumentCollection(doc))
        Dim sheet As ISheet = CreateFile(book, New PrintSheetOfLongTermFourthSide(book, New PrintSheetBase.PageNumber))
        Assert.Equal("■", ValueAt(book, sheet, 8202))
    End Sub

    ' 新規作成して住戸構成図を開き（階の作成ダイアログは OK）、アクティブな文書を無くしてその文書を返す
    Private Shared Function DiagramDocumentNotActive(ByVal root As ZALLALOR.Root, ByVal window As ZALLALOR.MainWindow) As Document
        window.Show()
        window.OpenDocument("", True)
        Dim doc As Document = root.ActiveDocument
        doc.ApplicationBuilding.SetValue(DocumentApplicationBuildingKeys.地上, "2")
        root.Commands.GetCommandFromWorkPageKey(ZALLALOR.WorkPageKeys.住戸構成図).Click()
        ' Clearing ActiveItem after the diagram page has opened forces the print code to reach the
        ' diagram through the document it is handed.
        root.Documents.ActiveItem = Nothing
        Return doc
    End Function

    ' タイプ分類図（印刷）：アクティブな文書が無くても、その文書の住戸構成図で絵を描いてシートを作る
    <Fact>
    Public Sub TypeMapIsDrawnWithoutAnActiveDocument()
        Dim root As New ZALLALOR.Root()
        ' The closer is created enabled, so from the start it accepts every modal with OK,
        ' including the floor creation dialog.
        Using window As New ZALLALOR.MainWindow(root), closer As New Timer With {.Interval = 300, .Enabled = True}
            ' ToList copies the modal forms first, because setting DialogResult closes them during
            ' the loop.
            AddHandler closer.Tick, Sub() Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList().ForEach(Sub(f) f.DialogResult = DialogResult.OK)
            Dim doc As Document = DiagramDocumentNotActive(root, window)
            Dim book As New PrintDocumentOfTypeMap(New PrintDocumentCollection(doc))
            Dim sheet As ISheet = CreateFile(book, New PrintSheetOfTypeMap(book, New PrintSheetBase.PageNumber))
            Assert.NotNull(sheet)
            ' The sheet must exist and the workbook must hold at least one picture.
            Assert.NotEmpty(sheet.Workbook.GetAllPictures())
        End Using
    End Sub

    ' タイプ分類図（建設申請書類の Excel 出力）：同じく、アクティブな文書が無くてもシートを作る
    <Fact>
    Public Sub ConstructionTypeMapIsDrawnWithoutAnActiveDocument()
        Dim root As New ZALLALOR.Root()
        Using window As New ZALLALOR.MainWindow(root), closer As New Timer With {.Interval = 300, .Enabled = True}
            AddHandler closer.Tick, Sub() Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList().ForEach(Sub(f) f.DialogResult = DialogResult.OK)
            Dim doc As Document = DiagramDocumentNotActive(root, window)
            Dim book As New PrintDocumentOfConstructionClassificationMap(New PrintDocumentCollection(doc))
            Dim sheet As ISheet = CreateFile(book, New PrintSheetOfConstructionClassificationMap(book, New PrintSheetBase.PageNumber))
            ' Only the sheet's presence is checked for this map.
            Assert.NotNull(sheet)
        End Using
    End Sub
End Class
