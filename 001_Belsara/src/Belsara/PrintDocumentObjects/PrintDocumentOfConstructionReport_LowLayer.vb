' Builds the low-rise construction status report workbook from an Excel template. The template
' file is copied to the output path, and Excel is driven through late binding to rename fixed
' template sheets and to assemble the building and unit sheets by pasting small template blocks
' one below another. Which blocks are pasted depends on the construction type and on the
' evaluation items selected in the document. While pasting, the code adds up row heights and
' writes page-marker strings into a marker column whenever a block would push the current page
' past a fixed height. A per-unit confirmation sheet is copied from its template and its detail
' rows are grown or shrunk to the unit count. Leftover template sheets are then deleted, the
' workbook is saved, and a second pass through VirtualExcel runs the registered sheet updaters.
Option Explicit On

Namespace Belsara.PrintDocumentObjects
<Serializable()> _
Partial Public Class PrintDocumentOfConstructionReport_LowLayer
    Inherits PrintDocumentExportBase

#Region "印刷シートID定義"
    ''' <summary>
    ''' 低層住宅が対象の[施工状況報告書]の表紙のシートシートKEYを保持します。
    ''' </summary>
    ''' <remarks></remarks>
    Protected Enum CoverSheetID
        表紙 = 301
    End Enum
    ''' <summary>
    ''' 低層住宅が対象の[施工状況報告書]の[住棟]のシートシートKEYを保持します。
    ''' </summary>
    ''' <remarks></remarks>
    Protected Enum BuildingSheetID
        住棟見出し = 302
        住棟表示事項１ = 310
        構造_在来木造_製造者認証以外 = 311
        構造_枠組木造_製造者認証以外 = 312
        構造_木造_製造者認証 = 313
        構造_鉄骨_製造者認証以外 = 314
        構造_鉄骨ＲＣ_製造者認証 = 315
        住棟表示事項１ー２ = 320
        構造_ＲＣ_製造者認証以外 = 321
        住棟表示事項２ = 330
        火災2_5 = 331
        火災2_6製造者認証以外 = 332
        火災2_6製造者認証 = 333
        住棟表示事項３ = 340
        劣化3_1木造_製造者認証以外 = 341
        劣化3_1木造_製造者認証 = 342
        劣化3_1鉄骨_製造者認証以外 = 343
        劣化3_1鉄骨ＲＣ_製造者認証 = 344
        住棟表示事項４ = 350
        維持4_2 = 351
        更新4_3 = 352
        住棟脚注部 = 360
    End Enum
    ''' <summary>
    ''' 低層住宅が対象の[施工状況報告書]の[住戸]のシートシートKEYを保持します。
    ''' </summary>
    ''' <remarks></remarks>
    Protected Enum UnitSheetID
        住戸見出し = 400
        住戸表示事項２ = 401
        火災2_1 = 402
        火災2_2 = 403
        火災2_3 = 404
        火災2_4 = 405
        火災2_7 = 406
        住戸表示事項４ = 410
        維持4_1 = 411
        更新4_4 = 412
        住戸表示事項５ = 420
        温熱5_1_木造鉄骨 = 421
        温熱5_1_ＲＣ = 422
        温熱5_2_木造鉄骨 = 423
        温熱5_2_ＲＣ = 424
        住戸表示事項６ = 430
        空気6_1 = 431
        空気6_2 = 432
        住戸表示事項７ = 440
        光視7_1 = 441
        光視7_2 = 442
        住戸表示事項８ = 450
        音8_1イ = 451
        音8_1ロ = 452
        音8_2イ = 453
        音8_2ロ = 454
        音8_3 = 455
        音8_4 = 456
        住戸表示事項９ = 460
        高齢9_1 = 461
        高齢9_2 = 462
        住戸表示事項１０ = 470
        防犯0_1_出入口階 = 471
        防犯10_1_出入口階以外 = 472
        住戸脚注部 = 480
    End Enum
    ''' <summary>
    ''' 低層住宅が対象の[施工状況報告書]のその他のシートKEYを保持します。
    ''' </summary>
    ''' <remarks></remarks>
    Protected Enum SheetID
        施工状況確認書 = 490
        特定物質_住戸6_3 = 500
    End Enum
#End Region

    ''' <summary>
    ''' Stores the construction type, which later chooses the structure, deterioration and thermal
    ''' blocks, and fixes the five output sheet names. The order of the list matters: the Make*
    ''' steps take names by index 0 to 4 (cover, building, unit, 6-3 substances, confirmation).
    ''' CreateFile deletes every sheet whose name is not in this list, so a name added here survives
    ''' the cleanup and a name removed here gets deleted.
    ''' </summary>
    Sub New(ByVal ownerCollection As PrintDocumentCollection, ByVal ConstructionType As FixedDataObjects.ConstructionTypeKeys)

        MyBase.New(ownerCollection)
        ' _document is taken from the base Document property after MyBase.New has run.
        ' MakeBuildingSheet and MakeUnitsSheet read this field, whereas MakeSheet_11 and
        ' setUnusedBackColor read Document itself.
        _document = Document
        _useConstructionType = ConstructionType
        _makeSheetNames.Clear()
        _makeSheetNames.Add("施工状況報告書【低層用】表紙")
        _makeSheetNames.Add("施工状況報告書【低層用】住棟")
        _makeSheetNames.Add("施工状況報告書【低層用】住戸")
        _makeSheetNames.Add("6-3特定測定物質")
        _makeSheetNames.Add("施工状況確認書")
        ' Only the wood key gets the wood caption; steel, reinforced concrete and any other key
        ' get the non-wood caption.
        If _useConstructionType = FixedDataObjects.ConstructionTypeKeys.木造 Then
            Text = "施工状況報告書【低層用】木造"
        Else
            Text = "施工状況報告書【低層用】木造以外"
        End If

    End Sub

#Region "プロパティ"
    ''' <summary>
    ''' CreateFile copies this template to the output path, and every Make* step then locates its
    ''' template sheet by the end of the sheet name. The workbook must therefore hold sheets whose
    ''' names end in the sheet keys declared in the enums above, most of them written as "+"
    ''' followed by the number.
    ''' </summary>
    Public Overrides ReadOnly Property TemplateFileName() As String
        Get
            Return "施工状況報告書（低層）.xls"
        End Get
    End Property

    Public Overrides ReadOnly Property PaperSizeName() As String
        Get
            Return "A4"
        End Get
    End Property

    '帳票を印刷する更新対象シート名情報を保持します。
    Public Overrides Property SelectedSheets() As System.Collections.Generic.List(Of PrintSheetBase)
        Get
            Return _selectedSheets
        End Get
        Set(ByVal value As System.Collections.Generic.List(Of PrintSheetBase))
            _selectedSheets = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Each selected sheet is keyed by its SheetName. CreateFile fills this collection before the
    ''' Excel pass but uses it only in the later VirtualExcel pass, so the names registered here are
    ''' the ones UpdateVirtualExcelSheets receives once the Excel pass is done. _selectedSheets must
    ''' have been set before this runs, since For Each over Nothing throws.
    ''' </summary>
    Protected Overrides Sub AppendSheetUpdaters(ByVal sheetUpdaters As PrintDocumentBase.SheetUpdaterCollection)
        Dim s As PrintSheetBase
        For Each s In _selectedSheets
            sheetUpdaters.Add(s.SheetName, s)
        Next
    End Sub

#Region "ファイル出力関連"
    ''' <summary>帳票からエクセルシートを生成します。</summary>
    ''' <param name="outputFilePath">生成するシートファイルのフルパスを指定します。</param>
    ''' <param name="removeFreeSheet">CreateFileで使用されることはありません。</param>
    ''' <remarks></remarks>
    Public Overrides Function CreateFile(ByVal outputFilePath As String, ByVal progressChangedArgment As Object, Optional ByVal removeFreeSheet As Boolean = True, Optional ByVal removeSheets As List(Of String) = Nothing) As Boolean

        ' Assigning to the function name sets the result. The Return near the end sits inside the
        ' If below, so when the copy fails the function falls through its end and returns this
        ' flag as False.
        createFile = True

        Dim TargetFilePath As String = outputFilePath
        Try
            ' The third argument lets the copy overwrite an output file that already exists. All
            ' later work opens TargetFilePath and never the template path.
            System.IO.File.Copy(TemplateFilePath, TargetFilePath, True)
        Catch ex As Exception
            Windows.Forms.MessageBox.Show(FileName & " をコピーできませんでした。" & vbCrLf & vbCrLf & ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            createFile = False
        End Try

        ' The collection is created in every case but filled only after a successful copy. It is
        ' not used until the VirtualExcel pass, after Excel has quit.
        Dim updaters As PrintDocumentBase.SheetUpdaterCollection = New PrintDocumentBase.SheetUpdaterCollection
        If createFile Then
            AppendSheetUpdaters(updaters)

            Dim excel As New ExcelLateBinding.Excel()
            ' Turning alerts off keeps Excel from stopping on confirmation prompts, such as the
            ' one a sheet deletion raises. Turning ScreenUpdating off avoids redrawing during the
            ' many row copies.
            excel.DisplayAlerts = False
            excel.ScreenUpdating = False

            ' The version string is kept in a field because connectSheet passes it to
            ' OffsetFormatConditionRows. Every Make* step that pastes blocks therefore depends on
            ' this assignment happening first.
            _excelVersion = excel.Version

            ' The version text is parsed with the invariant culture so that its "." separator is
            ' read the same under any regional setting. For example, "12.0" gives 12 and passes,
            ' while "11.0" gives 11 and aborts.
            If Decimal.Parse(_excelVersion, System.Globalization.CultureInfo.InvariantCulture) < 12D Then
                Dim message As String
                message = "Microsoft Excel2007以降をお使い下さい。" + vbCrLf + "処理を中止します。"
                MessageBox.Show(message, _
                                Application.ProductName, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation)
                ' Excel is closed and the copied file is removed, so a rejected run leaves no
                ' template copy at the output path. The updater collection built above is simply
                ' dropped.
                excel.Quit()

                If System.IO.File.Exists(TargetFilePath) Then
                    System.IO.File.Delete(TargetFilePath)
                End If
                Return False
            End If

            Dim workBooks As ExcelLateBinding.WorkBooks = excel.WorkBooks
            Dim workBook As ExcelLateBinding.WorkBook = workBooks.Open(TargetFilePath)
            Dim workSheets As ExcelLateBinding.WorkSheets = workBook.WorkSheets

            Dim i As Integer
            Dim tempWorkSheet As ExcelLateBinding.WorkSheet

            Dim errorFlag As Boolean = False

            ' The dictionary is rebuilt on each call and maps each sheet's position in workSheets
            ' to its template name. The builders only rename sheets, fill rows and, last of all,
            ' append one copy after the last sheet, so these positions stay valid through the
            ' whole chain. Renamed sheets keep their old names in the dictionary, which is why
            ' lookups by template suffix still work after a rename.
            _tempSheetNameDic.Clear()
            For i = 0 To workSheets.Count - 1
                tempWorkSheet = workSheets.Item(i)
                _tempSheetNameDic.Add(i, tempWorkSheet.Name)
                ' Every worksheet wrapper obtained through Item is disposed by the code that took
                ' it. Here it is released as soon as its name has been read.
                tempWorkSheet.Dispose()
            Next

            ' The steps run in a fixed order, and each runs only while the previous ones returned
            ' True: cover rename, building assembly, unit assembly, 6-3 rename, then the
            ' confirmation sheet copy. A False result skips the sheet deletion and the save, and
            ' leads to the merge-failure message after Excel is closed.
            Try
                errorFlag = Not MakeCoverSheet(workSheets)
                If Not errorFlag Then
                    errorFlag = Not MakeBuildingSheet(workSheets)
                End If

                If Not errorFlag Then
                    errorFlag = Not MakeUnitsSheet(workSheets)
                End If

                If Not errorFlag Then
                    errorFlag = Not MakeChemicalSubstancesSheet(workSheets)
                End If

                If Not errorFlag Then
                    ' Index 4 of _makeSheetNames is the confirmation sheet name, which
                    ' MakeSheet_11 gives to the copied sheet.
                    errorFlag = Not MakeSheet_11(workSheets, _makeSheetNames(4))
                End If

                If Not errorFlag Then

                    ' The loop runs backwards because deleting a sheet shifts the positions of the
                    ' sheets after it; walking from the end keeps every position not yet visited
                    ' valid. Sheets named in _makeSheetNames are kept, so the renamed or copied
                    ' output sheets survive and the template blocks are removed.
                    For i = workSheets.Count - 1 To 0 Step -1
                        tempWorkSheet = workSheets.Item(i)
                        '作成したシートと「施工状況報告書」シートは残して後はすべて削除する
                        If Me._makeSheetNames.Contains(tempWorkSheet.Name) Then
                        Else
                            tempWorkSheet.Delete()
                        End If
                        tempWorkSheet.Dispose()
                        ' A workbook must keep at least one sheet, so the loop stops once one is
                        ' left rather than attempting to delete it.
                        If workSheets.Count = 1 Then
                            Exit For
                        End If
                    Next

                    If workSheets.Count > 0 Then
                        ' Activating the first remaining sheet makes the saved workbook open on
                        ' it.
                        Dim selectedWorkSheet As ExcelLateBinding.WorkSheet = workSheets.Item(0)
                        selectedWorkSheet.Activate()
                        selectedWorkSheet.Dispose()
                    End If


                    workBook.Save()
                End If

            Catch ex As Exception
                ' An exception anywhere in the chain, the deletion or the save sets the result to
                ' False. The cleanup below still runs, and the merge-failure message appears only
                ' if a step had already returned False before the exception.
                createFile = False
            End Try

            ' Wrappers are released from the innermost object outward, and Excel is quit last, on
            ' both the success and the failure path.
            If workSheets IsNot Nothing Then
                workSheets.Dispose()
            End If
            If workBook IsNot Nothing Then
                workBook.Close()
            End If
            If workBooks IsNot Nothing Then
                workBooks.Dispose()
            End If
            If excel IsNot Nothing Then
                excel.Quit()
            End If
            ' errorFlag is True only when one of the Make* steps returned False. That case is
            ' reported here and turns the result to False, so the file is deleted below.
            If errorFlag Then
                MessageBox.Show("テンプレートの合成に失敗しました。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                createFile = False
            End If

            If createFile Then
                ' The second pass reopens the saved file through VirtualExcel, independently of
                ' the Excel instance that has already quit. It runs the updaters collected by
                ' AppendSheetUpdaters against the sheets the Excel pass produced.
                Dim eBook As New VirtualExcel.ExcelBook
                eBook.Open(TargetFilePath)

                '更新対象シートの更新
                Try
                    ' progressChangedArgment is passed through unchanged. An exception from any
                    ' updater is shown as a warning and marks the result False, which leads to
                    ' deletion of the output file.
                    Me.UpdateVirtualExcelSheets(eBook, updaters, progressChangedArgment)
                Catch ex As Exception
                    Dim message As String = "'" + Me.FileName + "' を正しく出力できませんでした。" + vbCrLf + vbCrLf + ex.Message
                    MessageBox.Show(message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    createFile = False
                End Try

                '改頁情報を作成する
                Dim sheetNames As New SheetNameWithPageCountCollection
                Dim eSheet As VirtualExcel.ExcelSheet
                For Each eSheet In eBook.Sheets
                    sheetNames.Add(eSheet.Text, eSheet.PageCount)
                Next

                'Excel操作後にシートの先頭ページを表示にする。
                If eBook.Sheets.Count > 0 Then
                    ' Activation is attempted only when the virtual book has at least one sheet.
                    eBook.Sheets.ItemAt(0).Activate()
                End If

                eBook.Close()
                eBook.Dispose()
                eBook = Nothing
            End If

            ' A False result from any of the checks above removes the output file if it exists.
            If createFile = False Then
                If System.IO.File.Exists(TargetFilePath) Then
                    System.IO.File.Delete(TargetFilePath)
                End If
            End If

            Return createFile
        End If
    End Function

    ''' <summary>
    ''' Holds the Excel version text read in CreateFile. connectSheet reads it, so it is meaningful
    ''' only after CreateFile has started Excel and before any block is pasted.
    ''' </summary>
    Private _excelVersion As String = ""

#Region "検索エリア"

    ''' <summary>
    ''' The five output sheet names, in the fixed order set by the constructor. Both the Make* index
    ''' lookups and the keep-or-delete test in CreateFile depend on this order and content.
    ''' </summary>
    Private _makeSheetNames As New List(Of String)
    ''' <summary>
    ''' Filled from Document in the constructor. Supplies the structure, fire, deterioration and
    ''' evaluation-item data that decide which template blocks are pasted.
    ''' </summary>
    Private _document As DocumentObjects.Document = Nothing
    ''' <summary>
    ''' Position-to-name map of the template workbook, captured in CreateFile before any Make* step.
    ''' Every lookup by sheet key scans it and takes the first pair whose name ends with the key.
    ''' </summary>
    Private _tempSheetNameDic As New Dictionary(Of Integer, String)

#End Region

    ''' <summary>
    ''' 施工状況報告書（低層住宅)の表紙のシートを作成する。
    ''' </summary>
    ''' <param name="tempWorkSheets"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function MakeCoverSheet(ByVal tempWorkSheets As ExcelLateBinding.WorkSheets) As Boolean

        ' The result stays False unless a sheet ending in the cover key is found.
        MakeCoverSheet = False

        '#301
        Dim selectedTempFollowSheet As ExcelLateBinding.WorkSheet = Nothing
        For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
            ' Unlike most lookups, this suffix has no leading "+", so any template name ending in
            ' these digits matches; the first pair the loop meets is used.
            If tempSheetItem.Value.EndsWith(CInt(CoverSheetID.表紙).ToString) Then
                selectedTempFollowSheet = tempWorkSheets.Item(tempSheetItem.Key)
                Exit For
            End If
        Next
        If selectedTempFollowSheet IsNot Nothing Then
            ' The cover needs no assembly. Renaming is enough for CreateFile to keep this sheet
            ' when it deletes the rest.
            selectedTempFollowSheet.Name = _makeSheetNames(0)
            selectedTempFollowSheet.Dispose()
            MakeCoverSheet = True
        End If

    End Function

    ''' <summary>
    ''' 施工状況報告書（低層住宅)の[住棟]のシートを作成する。
    ''' </summary>
    ''' <param name="tempWorkSheets"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function MakeBuildingSheet(ByVal tempWorkSheets As ExcelLateBinding.WorkSheets) As Boolean

        Dim sheetNameKey As String = ""

        '#302
        Dim selectedTempFollowSheet As ExcelLateBinding.WorkSheet = Nothing
        ' The building heading template becomes the output building sheet itself. Everything else
        ' is pasted below its #999 row, and its own rows above that row form the page header.
        sheetNameKey = "+" + CInt(BuildingSheetID.住棟見出し).ToString
        For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
            If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                selectedTempFollowSheet = tempWorkSheets.Item(tempSheetItem.Key)
                Exit For
            End If
        Next
        sheetNameKey = ""

        If selectedTempFollowSheet IsNot Nothing Then
            selectedTempFollowSheet.Name = _makeSheetNames(1)
        Else
            Return False
        End If

        ' connectSheetRowStart always points at the next empty row of the output sheet.
        ' connectSheetColumnEnd is the marker column, where page markers are written, and it lies
        ' just outside the print area.
        Dim connectSheetRowStart As Integer = 0
        Dim connectSheetRowEnd As Integer = 0
        Dim connectSheetColumnEnd As Integer = 0

        Dim selectedTempFollowSheet_10 As ExcelLateBinding.WorkSheet = Nothing

        Dim unionTempRange As ExcelLateBinding.Range = Nothing

        Dim unionTempRangeWork As ExcelLateBinding.Range = Nothing

        Dim unionTempRangeDataValue As Object(,) = Nothing

        ' Page markers are "#" plus this counter, so the first is "#99990". The scan of the
        ' structure block only recognises the next expected number, so any markers prewritten in
        ' the template must continue this sequence in order.
        Dim pageNumber As Integer = 99990
        ' The running height of the current page is compared with this limit. unitHeight, the
        ' height of the header rows, is counted again at the start of every new page.
        Dim pageMaxHeight As Single = 960
        Dim totalHeight As Single = 0.0
        Dim unitHeight As Single = 0.0
        Dim pageStartPosition As Integer = 0
        Dim pageEndPosition As Integer = 0

        Dim unitWork As ExcelLateBinding.Range = Nothing
        Dim condFormat As ExcelLateBinding.FormatConditions = Nothing
        Dim _document_BuildingStructureRC As DocumentObjects.DocumentBuildingStructure = _document.BuildingStructureReinforceConcrete
        Dim pageSetup As ExcelLateBinding.PageSetup


        '開始行情報取得処理
        With selectedTempFollowSheet
            .Activate()
            pageSetup = .PageSetup
            pageSetup.PrintArea = ""
            '←テスト
            'この処理を行わない場合、２回目に処理するときは範囲外エラーになる。

            unionTempRangeWork = .UsedRange
            ' Range.Value returns a 1-based two-dimensional array. The indexes found below are
            ' used directly as sheet rows and columns, which matches only when the used range
            ' starts at A1.
            unionTempRangeDataValue = unionTempRangeWork.Value
            For playRow As Integer = 1 To unionTempRangeDataValue.GetLength(0)
                ' The "#999" cell in column 1 marks the first row to paste into, and the "#999"
                ' cell in row 1 marks the marker column. Both are blanked and written back so the
                ' markers do not print. If either is missing, its value stays 0, and the header
                ' range below asks for rows 1 to -1.
                If (unionTempRangeDataValue(playRow, 1) IsNot Nothing) AndAlso unionTempRangeDataValue(playRow, 1).ToString = "#999" Then
                    connectSheetRowStart = playRow
                    unionTempRangeDataValue(playRow, 1) = ""
                    Exit For
                End If
            Next
            For playCol As Integer = 1 To unionTempRangeDataValue.GetLength(1)
                If (unionTempRangeDataValue(1, playCol) IsNot Nothing) AndAlso unionTempRangeDataValue(1, playCol).ToString = "#999" Then
                    connectSheetColumnEnd = playCol
                    unionTempRangeDataValue(1, playCol) = ""
                    Exit For
                End If
            Next
            unionTempRangeWork.Value = unionTempRangeDataValue
            ' The header is the rows above the #999 row. With #999 in row 9, rows 1 to 8 are
            ' measured, and that height both starts totalHeight and is kept as unitHeight for
            ' later page restarts.
            unitWork = .Rows(1, connectSheetRowStart - 1)
            totalHeight += unitWork.Height
            unitHeight = unitWork.Height
            unitWork.Dispose()
            unionTempRangeDataValue = Nothing
            unionTempRangeWork.Dispose()
            ' Measurement of the first page begins at the #999 row, so the section heading about
            ' to be pasted there is counted together with the structure block.
            pageStartPosition = connectSheetRowStart
        End With

        '住棟表示事項１　[#310]
        Dim useBuildingSheetKey_310 As Boolean = False
        ' The 320 variant is used only for reinforced concrete whose structure is marked as other
        ' and is certified by type approval or by special evaluation. In that case the structure
        ' block is 321, and the deterioration section is skipped further down.
        If _useConstructionType = FixedDataObjects.ConstructionTypeKeys.鉄筋 Then
            If _document_BuildingStructureRC.GetBoolValue(DocumentObjects.DocumentBuildingStructureKeys.構造躯体_その他) Then
                If _document_BuildingStructureRC.GetBoolValue(DocumentObjects.DocumentBuildingStructureKeys.その他_耐震倒壊_型式認定) OrElse _document_BuildingStructureRC.GetBoolValue(DocumentObjects.DocumentBuildingStructureKeys.その他_耐震倒壊_特別評価方法認定) Then
                    useBuildingSheetKey_310 = True
                End If
            End If
        End If
        sheetNameKey = "+" + If(useBuildingSheetKey_310 = False, CInt(BuildingSheetID.住棟表示事項１).ToString, CInt(BuildingSheetID.住棟表示事項１ー２).ToString)

        For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
            If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                selectedTempFollowSheet_10 = tempWorkSheets.Item(tempSheetItem.Key)
                Exit For
            End If
        Next
        sheetNameKey = ""

        If selectedTempFollowSheet_10 Is Nothing Then
            pageSetup.Dispose()
            selectedTempFollowSheet.Dispose()
            Return False
        End If

        ' Every section starts by copying row 1 of its heading template onto the current row and
        ' advancing by one, so each heading occupies exactly one row.
        unionTempRange = selectedTempFollowSheet_10.Rows(1)
        unitWork = selectedTempFollowSheet.Rows(connectSheetRowStart)
        unionTempRange.Copy(unitWork)
        connectSheetRowStart = connectSheetRowStart + 1

        selectedTempFollowSheet_10.Dispose()
        unionTempRange.Dispose()
        unitWork.Dispose()

        '住棟表示事項１のタイプに合うシートを探す
        If useBuildingSheetKey_310 Then
            ' Structure block choice: the 320 variant gets 321 and other reinforced concrete gets
            ' 315. Steel gets 315 when both the other-structure and manufacturer-certification
            ' flags are set, else 314. Wood gets 313 under the same two flags, else a block chosen
            ' from the application building's structure code.
            sheetNameKey = "+" + CInt(BuildingSheetID.構造_ＲＣ_製造者認証以外).ToString
        ElseIf _useConstructionType = FixedDataObjects.ConstructionTypeKeys.鉄筋 Then
            sheetNameKey = "+" + CInt(BuildingSheetID.構造_鉄骨ＲＣ_製造者認証).ToString
        ElseIf _useConstructionType = FixedDataObjects.ConstructionTypeKeys.鉄骨 Then
            If _document_BuildingStructureRC.GetBoolValue(DocumentObjects.DocumentBuildingStructureKeys.構造躯体_その他) AndAlso _document_BuildingStructureRC.GetBoolValue(DocumentObjects.DocumentBuildingStructureKeys.その他_耐震倒壊_製造者認証) Then
                sheetNameKey = "+" + CInt(BuildingSheetID.構造_鉄骨ＲＣ_製造者認証).ToString
            Else
                sheetNameKey = "+" + CInt(BuildingSheetID.構造_鉄骨_製造者認証以外).ToString
            End If
        ElseIf _useConstructionType = FixedDataObjects.ConstructionTypeKeys.木造 Then
            '木造選択時 規格を探す
            If _document_BuildingStructureRC.GetBoolValue(DocumentObjects.DocumentBuildingStructureKeys.構造躯体_その他) AndAlso _document_BuildingStructureRC.GetBoolValue(DocumentObjects.DocumentBuildingStructureKeys.その他_耐震倒壊_製造者認証) Then
                sheetNameKey = "+" + CInt(BuildingSheetID.構造_木造_製造者認証).ToString
            Else
                ' Structure code 1 selects 311, and codes 2 or 3 select 312; any other code falls
                ' back to the 一部 field with the same mapping. If neither field gives 1, 2 or 3,
                ' the key stays empty and the lookup below is skipped.
                Select Case _document.ApplicationBuilding.GetIntValue(DocumentObjects.DocumentApplicationBuildingKeys.構造)
                    Case 2, 3
                        sheetNameKey = "+" + CInt(BuildingSheetID.構造_枠組木造_製造者認証以外).ToString
                    Case 1
                        sheetNameKey = "+" + CInt(BuildingSheetID.構造_在来木造_製造者認証以外).ToString
                End Select
                If sheetNameKey = "" Then
                    Select Case _document.ApplicationBuilding.GetIntValue(DocumentObjects.DocumentApplicationBuildingKeys.一部)
                        Case 2, 3
                            sheetNameKey = "+" + CInt(BuildingSheetID.構造_枠組木造_製造者認証以外).ToString
                        Case 1
                            sheetNameKey = "+" + CInt(BuildingSheetID.構造_在来木造_製造者認証以外).ToString
                    End Select
                End If
            End If
        End If

        If sheetNameKey <> "" Then
            For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
                If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                    selectedTempFollowSheet_10 = tempWorkSheets.Item(tempSheetItem.Key)
                    Exit For
                End If
            Next
        End If
        sheetNameKey = ""

        If selectedTempFollowSheet_10 Is Nothing Then
            pageSetup.Dispose()
            selectedTempFollowSheet.Dispose()
            Return False
        End If
        ' Despite its name, connectSheetRowEnd keeps the first row of the structure block, so the
        ' block can be read back after pasting.
        connectSheetRowEnd = connectSheetRowStart
        If selectedTempFollowSheet_10 IsNot Nothing Then
            ' connectSheet returns the row after the pasted block, which becomes the next empty
            ' row. For example, pasting at row 10 a template whose #999 sits in row 21 copies 20
            ' rows and returns 30.
            connectSheetRowStart = connectSheet(selectedTempFollowSheet_10, selectedTempFollowSheet, connectSheetRowStart, connectSheetColumnEnd)
            selectedTempFollowSheet_10.Dispose()
        Else
            MakeBuildingSheet = False
        End If

        ' The range spans from the first pasted row to the returned row, so the array holds the
        ' whole structure block plus one row. The edits below work on this array and are written
        ' back in one assignment.
        unionTempRange = selectedTempFollowSheet.Range(connectSheetRowEnd, 1, connectSheetRowStart, connectSheetColumnEnd)
        unionTempRangeDataValue = unionTempRange.Value

        'パラメータを持つ仮帳票シートの行を指している
        For row As Integer = 1 To unionTempRangeDataValue.GetLength(0)
            '1-2
            If _document.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.構造1_2).Selected = False Then
                ' When 1-2 is not selected, its label row and fixed cells in the three rows below
                ' are blanked. The label must sit at least three rows above the end of the array,
                ' or the offset writes throw.
                If unionTempRangeDataValue.GetValue(row, 1) IsNot Nothing AndAlso unionTempRangeDataValue.GetValue(row, 1).ToString = "1-2" Then
                    unionTempRangeDataValue.SetValue("", row, 1)
                    unionTempRangeDataValue.SetValue("", row + 1, 1)
                    unionTempRangeDataValue.SetValue("", row + 2, 2)
                    unionTempRangeDataValue.SetValue("", row + 3, 2)
                    unionTempRangeDataValue.SetValue("", row + 3, 4)
                    unionTempRangeDataValue.SetValue("", row + 3, 5)
                End If
            End If
            '1-4
            If _document.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.構造1_4).Selected = False Then
                ' For an unselected 1-4, the label, the row under it and three cells two rows down
                ' are cleared, so this label needs two following rows inside the array.
                If unionTempRangeDataValue.GetValue(row, 1) IsNot Nothing AndAlso unionTempRangeDataValue.GetValue(row, 1).ToString = "1-4" Then
                    unionTempRangeDataValue.SetValue("", row, 1)
                    unionTempRangeDataValue.SetValue("", row + 1, 1)
                    unionTempRangeDataValue.SetValue("", row + 2, 2)
                    unionTempRangeDataValue.SetValue("", row + 2, 4)
                    unionTempRangeDataValue.SetValue("", row + 2, 5)
                End If
            End If
            '1-5 抜く場合は1-5の印字がある場所に1-6を移動させる
            If _document.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.構造1_5).Selected = False Then
                ' For an unselected 1-5, the same cells as for 1-4 are cleared, plus columns 1 and
                ' 2 of the third row below, so this label needs three following rows inside the
                ' array.
                If unionTempRangeDataValue.GetValue(row, 1) IsNot Nothing AndAlso unionTempRangeDataValue.GetValue(row, 1).ToString = "1-5" Then
                    unionTempRangeDataValue.SetValue("", row, 1)
                    unionTempRangeDataValue.SetValue("", row + 1, 1)
                    unionTempRangeDataValue.SetValue("", row + 2, 2)
                    unionTempRangeDataValue.SetValue("", row + 2, 4)
                    unionTempRangeDataValue.SetValue("", row + 2, 5)
                    unionTempRangeDataValue.SetValue("", row + 3, 1)
                    unionTempRangeDataValue.SetValue("", row + 3, 2)
                End If
            End If

            'ページ情報がある場合
            If unionTempRangeDataValue.GetValue(row, connectSheetColumnEnd) IsNot Nothing AndAlso unionTempRangeDataValue.GetValue(row, connectSheetColumnEnd).ToString = "#" + pageNumber.ToString Then
                pageEndPosition = pageStartPosition + (row - 1)
                pageNumber += 1
            End If
        Next

        ' If the block carried a page marker, measurement restarts at the marked row: totalHeight
        ' becomes the header height plus the rows from there to the end of the block. Otherwise
        ' the heading and the whole block are added to the header height already counted.
        If pageEndPosition > pageStartPosition Then
            pageStartPosition = pageEndPosition + 1
            pageEndPosition = connectSheetRowStart - 1
            totalHeight = unitHeight

            unitWork = selectedTempFollowSheet.Rows(pageStartPosition, pageEndPosition)
            totalHeight += unitWork.Height
            unitWork.Dispose()
        Else
            pageEndPosition = connectSheetRowStart - 1
            unitWork = selectedTempFollowSheet.Rows(pageStartPosition, pageEndPosition)
            totalHeight += unitWork.Height
            unitWork.Dispose()
        End If

        ' Writing the array back applies the blanked evaluation items in one call. Page markers
        ' found in the scan are left in place.
        unionTempRange.Value = unionTempRangeDataValue
        unionTempRangeDataValue = Nothing
        unionTempRange.Dispose()

        ' The fire section is pasted when either 2-5 or 2-6 is selected. Its heading row is
        ' measured together with the first block that follows it.
        If _document.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.火災2_5).Selected OrElse _document.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.火災2_6).Selected Then
            pageStartPosition = connectSheetRowStart
            sheetNameKey = "+" + CInt(BuildingSheetID.住棟表示事項２).ToString
            For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
                If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                    selectedTempFollowSheet_10 = tempWorkSheets.Item(tempSheetItem.Key)
                    Exit For
                End If
            Next
            sheetNameKey = ""

            If selectedTempFollowSheet_10 Is Nothing Then
                pageSetup.Dispose()
                selectedTempFollowSheet.Dispose()
                Return False
            End If

            unionTempRange = selectedTempFollowSheet_10.Rows(1)
            unitWork = selectedTempFollowSheet.Rows(connectSheetRowStart)
            unionTempRange.Copy(unitWork)
            connectSheetRowStart = connectSheetRowStart + 1

            selectedTempFollowSheet_10.Dispose()
            unionTempRange.Dispose()
            unitWork.Dispose()

            '火災2_5
            If _document.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.火災2_5).Selected Then
                sheetNameKey = "+" + CInt(BuildingSheetID.火災2_5).ToString
                For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
                    If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                        selectedTempFollowSheet_10 = tempWorkSheets.Item(tempSheetItem.Key)
                        Exit For
                    End If
                Next
                sheetNameKey = ""

                If selectedTempFollowSheet_10 IsNot Nothing Then
                    connectSheetRowStart = connectSheet(selectedTempFollowSheet_10, selectedTempFollowSheet, connectSheetRowStart, connectSheetColumnEnd)
                    selectedTempFollowSheet_10.Dispose()
                Else
                    pageSetup.Dispose()
                    selectedTempFollowSheet.Dispose()
                    Return False
                End If

                pageEndPosition = connectSheetRowStart - 1
                unitWork = selectedTempFollowSheet.Rows(pageStartPosition, pageEndPosition)
                totalHeight += unitWork.Height
                'ページ情報がある場合

                If totalHeight > pageMaxHeight Then
                    unionTempRange = selectedTempFollowSheet.Cells(pageStartPosition, connectSheetColumnEnd)
                    unionTempRange.Value = "#" + pageNumber.ToString
                    pageNumber += 1
                    unionTempRange.Dispose()
                    totalHeight = unitHeight + unitWork.Height
                End If
                unitWork.Dispose()
            End If

            '火災2_6
            If _document.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.火災2_6).Selected Then
                ' Measurement restarts at the 2-6 block only when 2-5 was pasted. Otherwise it
                ' still begins at the fire heading row, so the heading stays with 2-6.
                If _document.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.火災2_5).Selected Then
                    pageStartPosition = connectSheetRowStart
                End If

                ' The manufacturer-certification flag for non-opening parts chooses block 333 over
                ' 332.
                If _document.BuildingFire.GetBoolValue(DocumentObjects.DocumentBuildingFireKeys.開口部以外_認定書等_製造者認証) Then
                    sheetNameKey = "+" + CInt(BuildingSheetID.火災2_6製造者認証).ToString
                Else
                    sheetNameKey = "+" + CInt(BuildingSheetID.火災2_6製造者認証以外).ToString
                End If

                For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
                    If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                        selectedTempFollowSheet_10 = tempWorkSheets.Item(tempSheetItem.Key)
                        Exit For
                    End If
                Next
                sheetNameKey = ""

                If selectedTempFollowSheet_10 IsNot Nothing Then
                    connectSheetRowStart = connectSheet(selectedTempFollowSheet_10, selectedTempFollowSheet, connectSheetRowStart, connectSheetColumnEnd)
                    selectedTempFollowSheet_10.Dispose()
                Else
                    pageSetup.Dispose()
                    selectedTempFollowSheet.Dispose()
                    Return False
                End If

                'ページ追加の判定
                pageEndPosition = connectSheetRowStart - 1
                unitWork = selectedTempFollowSheet.Rows(pageStartPosition, pageEndPosition)
                totalHeight += unitWork.Height
                'ページ情報がある場合

                If totalHeight > pageMaxHeight Then
                    unionTempRange = selectedTempFollowSheet.Cells(pageStartPosition, connectSheetColumnEnd)
                    unionTempRange.Value = "#" + pageNumber.ToString
                    pageNumber += 1
                    unionTempRange.Dispose()
                    totalHeight = unitHeight + unitWork.Height
                End If
                unitWork.Dispose()
            End If
        End If

        ' The deterioration section is pasted in every case except the 320 variant.
        If useBuildingSheetKey_310 = False Then
            pageStartPosition = connectSheetRowStart
            sheetNameKey = "+" + CInt(BuildingSheetID.住棟表示事項３).ToString
            For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
                If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                    selectedTempFollowSheet_10 = tempWorkSheets.Item(tempSheetItem.Key)
                    Exit For
                End If
            Next
            sheetNameKey = ""
            If selectedTempFollowSheet_10 Is Nothing Then
                pageSetup.Dispose()
                selectedTempFollowSheet.Dispose()
                Return False
            End If

            unionTempRange = selectedTempFollowSheet_10.Rows(1)
            unitWork = selectedTempFollowSheet.Rows(connectSheetRowStart)
            unionTempRange.Copy(unitWork)
            connectSheetRowStart = connectSheetRowStart + 1

            selectedTempFollowSheet_10.Dispose()
            unionTempRange.Dispose()
            unitWork.Dispose()
            sheetNameKey = ""

            '劣化3_1
            Select Case _useConstructionType
                ' Deterioration block by type: wood gives 342 or 341, and steel gives 344 or 343,
                ' depending on each type's manufacturer-certification flag. Reinforced concrete
                ' always gives 344.
                Case FixedDataObjects.ConstructionTypeKeys.木造
                    If _document.BuildingDeterioration.GetBoolValue(DocumentObjects.DocumentBuildingDeteriorationKeys.木造_認定書等_製造者認証) Then
                        sheetNameKey = "+" + CInt(BuildingSheetID.劣化3_1木造_製造者認証).ToString
                    Else
                        sheetNameKey = "+" + CInt(BuildingSheetID.劣化3_1木造_製造者認証以外).ToString
                    End If
                Case FixedDataObjects.ConstructionTypeKeys.鉄骨
                    If _document.BuildingDeterioration.GetBoolValue(DocumentObjects.DocumentBuildingDeteriorationKeys.鉄骨_認定書等_製造者認証) Then
                        sheetNameKey = "+" + CInt(BuildingSheetID.劣化3_1鉄骨ＲＣ_製造者認証).ToString
                    Else
                        sheetNameKey = "+" + CInt(BuildingSheetID.劣化3_1鉄骨_製造者認証以外).ToString
                    End If
                Case FixedDataObjects.ConstructionTypeKeys.鉄筋
                    sheetNameKey = "+" + CInt(BuildingSheetID.劣化3_1鉄骨ＲＣ_製造者認証).ToString
            End Select
            ' Any other construction type has no deterioration block, and the building sheet fails
            ' here.
            If sheetNameKey = "" Then
                Return False
            End If

            For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
                If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                    selectedTempFollowSheet_10 = tempWorkSheets.Item(tempSheetItem.Key)
                    Exit For
                End If
            Next
            sheetNameKey = ""

            If selectedTempFollowSheet_10 IsNot Nothing Then
                connectSheetRowStart = connectSheet(selectedTempFollowSheet_10, selectedTempFollowSheet, connectSheetRowStart, connectSheetColumnEnd)
                selectedTempFollowSheet_10.Dispose()
            Else
                pageSetup.Dispose()
                selectedTempFollowSheet.Dispose()
                Return False
            End If

            pageEndPosition = connectSheetRowStart - 1
            unitWork = selectedTempFollowSheet.Rows(pageStartPosition, pageEndPosition)
            totalHeight += unitWork.Height
            'ページ情報がある場合

            If totalHeight > pageMaxHeight Then
                unionTempRange = selectedTempFollowSheet.Cells(pageStartPosition, connectSheetColumnEnd)
                unionTempRange.Value = "#" + pageNumber.ToString
                pageNumber += 1
                unionTempRange.Dispose()
                totalHeight = unitHeight + unitWork.Height
            End If

            unitWork.Dispose()
        End If

        ' The maintenance section is always pasted, and its heading is measured together with the
        ' 4-2 block.
        pageStartPosition = connectSheetRowStart

        '住棟表示事項 4
        sheetNameKey = "+" + CInt(BuildingSheetID.住棟表示事項４).ToString
        For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
            If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                selectedTempFollowSheet_10 = tempWorkSheets.Item(tempSheetItem.Key)
                Exit For
            End If
        Next
        sheetNameKey = ""

        If selectedTempFollowSheet_10 Is Nothing Then
            pageSetup.Dispose()
            selectedTempFollowSheet.Dispose()
            Return False
        End If

        unionTempRange = selectedTempFollowSheet_10.Rows(1)
        unitWork = selectedTempFollowSheet.Rows(connectSheetRowStart)
        unionTempRange.Copy(unitWork)
        connectSheetRowStart = connectSheetRowStart + 1

        selectedTempFollowSheet_10.Dispose()
        unionTempRange.Dispose()
        unitWork.Dispose()

        '維持4_2
        sheetNameKey = "+" + CInt(BuildingSheetID.維持4_2).ToString
        For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
            If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                selectedTempFollowSheet_10 = tempWorkSheets.Item(tempSheetItem.Key)
                Exit For
            End If
        Next
        sheetNameKey = ""
        If selectedTempFollowSheet_10 IsNot Nothing Then
            connectSheetRowStart = connectSheet(selectedTempFollowSheet_10, selectedTempFollowSheet, connectSheetRowStart, connectSheetColumnEnd)
            selectedTempFollowSheet_10.Dispose()
        Else
            pageSetup.Dispose()
            selectedTempFollowSheet.Dispose()
            Return False
        End If

        pageEndPosition = connectSheetRowStart - 1
        unitWork = selectedTempFollowSheet.Rows(pageStartPosition, pageEndPosition)
        totalHeight += unitWork.Height
        'ページ情報がある場合

        If totalHeight > pageMaxHeight Then
            unionTempRange = selectedTempFollowSheet.Cells(pageStartPosition, connectSheetColumnEnd)
            unionTempRange.Value = "#" + pageNumber.ToString
            pageNumber += 1
            unionTempRange.Dispose()
            totalHeight = unitHeight + unitWork.Height
        End If
        unitWork.Dispose()


        '更新4_3
        pageStartPosition = connectSheetRowStart
        ' The 4-3 block and the footer are pasted back to back and measured together from the 4-3
        ' row, so an overflow moves them onto the next page together.
        sheetNameKey = "+" + CInt(BuildingSheetID.更新4_3).ToString
        For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
            If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                selectedTempFollowSheet_10 = tempWorkSheets.Item(tempSheetItem.Key)
                Exit For
            End If
        Next
        sheetNameKey = ""
        If selectedTempFollowSheet_10 IsNot Nothing Then
            connectSheetRowStart = connectSheet(selectedTempFollowSheet_10, selectedTempFollowSheet, connectSheetRowStart, connectSheetColumnEnd)
            selectedTempFollowSheet_10.Dispose()
        Else
            pageSetup.Dispose()
            selectedTempFollowSheet.Dispose()
            Return False
        End If

        '住棟脚注部
        sheetNameKey = "+" + CInt(BuildingSheetID.住棟脚注部).ToString
        For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
            If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                selectedTempFollowSheet_10 = tempWorkSheets.Item(tempSheetItem.Key)
                Exit For
            End If
        Next
        sheetNameKey = ""
        If selectedTempFollowSheet_10 IsNot Nothing Then
            connectSheetRowStart = connectSheet(selectedTempFollowSheet_10, selectedTempFollowSheet, connectSheetRowStart, connectSheetColumnEnd)
            selectedTempFollowSheet_10.Dispose()
        Else
            pageSetup.Dispose()
            selectedTempFollowSheet.Dispose()
            Return False
        End If

        pageEndPosition = connectSheetRowStart - 1
        unitWork = selectedTempFollowSheet.Rows(pageStartPosition, pageEndPosition)
        totalHeight += unitWork.Height
        'ページ情報がある場合

        If totalHeight > pageMaxHeight Then
            unionTempRange = selectedTempFollowSheet.Cells(pageStartPosition, connectSheetColumnEnd)
            unionTempRange.Value = "#" + pageNumber.ToString
            pageNumber += 1
            unionTempRange.Dispose()
            totalHeight = unitHeight + unitWork.Height
        End If
        unitWork.Dispose()

        ' The marker column is excluded from the print area, and the last printed row is the one
        ' before the next empty row. With marker column 30 and next row 200, the area is
        ' "A1:AC199".
        Dim convertedPrintArea As String = ConvertC1ToA1(connectSheetColumnEnd - 1) + (connectSheetRowStart - 1).ToString
        pageSetup.PrintArea = "A1:" + convertedPrintArea
        pageSetup.Dispose()

        ' Only the sheet wrapper is released here; the print area set above stays on the sheet for
        ' the later Save.
        selectedTempFollowSheet.Dispose()
        MakeBuildingSheet = True

        selectedTempFollowSheet = Nothing


    End Function

    ''' <summary>
    ''' 施工状況報告書（低層住宅)2枚目以降の[住戸]のシートを作成する。
    ''' </summary>
    ''' <param name="tempWorkSheets"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function MakeUnitsSheet(ByVal tempWorkSheets As ExcelLateBinding.WorkSheets) As Boolean

        Dim sheetNameKey As String = ""

        '#400
        Dim selectedTempFollowSheet As ExcelLateBinding.WorkSheet = Nothing
        ' The unit heading template becomes the output unit sheet. As with the building sheet, its
        ' rows above the #999 row form the header that is counted again on each page, and blocks
        ' are pasted from that row down.
        sheetNameKey = "+" + CInt(UnitSheetID.住戸見出し).ToString
        For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
            If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                selectedTempFollowSheet = tempWorkSheets.Item(tempSheetItem.Key)
                Exit For
            End If
        Next
        sheetNameKey = ""

        If selectedTempFollowSheet IsNot Nothing Then
            selectedTempFollowSheet.Name = _makeSheetNames(2)
        Else
            Return False
        End If

        Dim connectSheetRowStart As Integer = 0
        Dim connectSheetRowEnd As Integer = 0
        Dim connectSheetColumnEnd As Integer = 0

        Dim selectedTempFollowSheet_10 As ExcelLateBinding.WorkSheet = Nothing

        Dim unionTempRange As ExcelLateBinding.Range = Nothing

        Dim unionTempRangeWork As ExcelLateBinding.Range = Nothing

        Dim unionTempRangeDataValue As Object(,) = Nothing

        ' One list is reused for each section's group of evaluation items. It decides whether the
        ' section heading is pasted, and it fixes the order in which that section's blocks appear.
        Dim evaluationItems As New List(Of FixedDataObjects.EvaluationItemTypeKeys)

        ' Page numbering and height counting are separate from the building sheet, so markers on
        ' the unit sheet also start at "#99990".
        Dim pageNumber As Integer = 99990
        Dim pageMaxHeight As Single = 960
        Dim totalHeight As Single = 0.0
        Dim unitHeight As Single = 0.0
        Dim pageStartPosition As Integer = 0
        Dim pageEndPosition As Integer = 0

        Dim unitWork As ExcelLateBinding.Range = Nothing
        Dim pageSetup As ExcelLateBinding.PageSetup


        '開始行情報取得処理
        With selectedTempFollowSheet
            .Activate()
            pageSetup = .PageSetup
            pageSetup.PrintArea = ""
            '←テスト
            'この処理を行わない場合、２回目に処理するときは範囲外エラーになる。
            unionTempRangeWork = .UsedRange
            unionTempRangeDataValue = unionTempRangeWork.Value
            For playRow As Integer = 1 To unionTempRangeDataValue.GetLength(0)
                If (unionTempRangeDataValue(playRow, 1) IsNot Nothing) AndAlso unionTempRangeDataValue(playRow, 1).ToString = "#999" Then
                    connectSheetRowStart = playRow
                    unionTempRangeDataValue(playRow, 1) = ""
                    Exit For
                End If
            Next
            For playCol As Integer = 1 To unionTempRangeDataValue.GetLength(1)
                If (unionTempRangeDataValue(1, playCol) IsNot Nothing) AndAlso unionTempRangeDataValue(1, playCol).ToString = "#999" Then
                    connectSheetColumnEnd = playCol
                    unionTempRangeDataValue(1, playCol) = ""
                    Exit For
                End If
            Next
            unionTempRangeWork.Value = unionTempRangeDataValue
            unionTempRangeDataValue = Nothing
            unionTempRangeWork.Dispose()

            unitWork = .Rows(1, connectSheetRowStart - 1)
            totalHeight += unitWork.Height
            unitHeight = unitWork.Height
            unitWork.Dispose()

        End With

        '住戸表示事項２ #401
        evaluationItems.Clear()
        evaluationItems.Add(FixedDataObjects.EvaluationItemTypeKeys.火災2_1)
        evaluationItems.Add(FixedDataObjects.EvaluationItemTypeKeys.火災2_2)
        evaluationItems.Add(FixedDataObjects.EvaluationItemTypeKeys.火災2_3)
        evaluationItems.Add(FixedDataObjects.EvaluationItemTypeKeys.火災2_4)
        evaluationItems.Add(FixedDataObjects.EvaluationItemTypeKeys.火災2_7)

        ' The group check decides whether section 2 appears at all. Each item is then checked
        ' again, so only selected items get their block.
        If _document.CheckEvaluationItemSelected(evaluationItems) = True Then
            pageStartPosition = connectSheetRowStart
            sheetNameKey = "+" + CInt(UnitSheetID.住戸表示事項２).ToString
            For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
                If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                    selectedTempFollowSheet_10 = tempWorkSheets.Item(tempSheetItem.Key)
                    Exit For
                End If
            Next
            sheetNameKey = ""

            If selectedTempFollowSheet_10 Is Nothing Then
                pageSetup.Dispose()
                selectedTempFollowSheet.Dispose()
                Return False
            End If

            unionTempRange = selectedTempFollowSheet_10.Rows(1)
            unitWork = selectedTempFollowSheet.Rows(connectSheetRowStart)
            unionTempRange.Copy(unitWork)
            connectSheetRowStart = connectSheetRowStart + 1

            selectedTempFollowSheet_10.Dispose()
            unionTempRange.Dispose()
            unitWork.Dispose()


            ' Blocks follow the list order, so section 2 always reads 2-1, 2-2, 2-3, 2-4, 2-7,
            ' with unselected items left out.
            For Each eitem As FixedDataObjects.EvaluationItemTypeKeys In evaluationItems
                If _document.CheckEvaluationItemSelected(eitem) = True Then
                    '項目別仮帳票シート取得
                    Select Case eitem
                        Case FixedDataObjects.EvaluationItemTypeKeys.火災2_1
                            sheetNameKey = "+" + CInt(UnitSheetID.火災2_1).ToString

                        Case FixedDataObjects.EvaluationItemTypeKeys.火災2_2
                            sheetNameKey = "+" + CInt(UnitSheetID.火災2_2).ToString

                        Case FixedDataObjects.EvaluationItemTypeKeys.火災2_3
                            sheetNameKey = "+" + CInt(UnitSheetID.火災2_3).ToString

                        Case FixedDataObjects.EvaluationItemTypeKeys.火災2_4
                            sheetNameKey = "+" + CInt(UnitSheetID.火災2_4).ToString

                        Case FixedDataObjects.EvaluationItemTypeKeys.火災2_7
                            sheetNameKey = "+" + CInt(UnitSheetID.火災2_7).ToString

                    End Select

                    For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
                        If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                            selectedTempFollowSheet_10 = tempWorkSheets.Item(tempSheetItem.Key)
                            Exit For
                        End If
                    Next
                    sheetNameKey = ""

                    If selectedTempFollowSheet_10 IsNot Nothing Then
                        connectSheetRowStart = connectSheet(selectedTempFollowSheet_10, selectedTempFollowSheet, connectSheetRowStart, connectSheetColumnEnd)
                        selectedTempFollowSheet_10.Dispose()
                    Else
                        pageSetup.Dispose()
                        selectedTempFollowSheet.Dispose()
                        Return False
                    End If
                End If
            Next
            ' Section 2 directly follows the header on the first page, so its height is only added
            ' to the count, without an overflow test.
            pageEndPosition = connectSheetRowStart - 1
            unitWork = selectedTempFollowSheet.Rows(pageStartPosition, pageEndPosition)
            totalHeight += unitWork.Height
            unitWork.Dispose()
        End If

        '住戸表示事項４ #410
        pageStartPosition = connectSheetRowStart
        ' Section 4 is always pasted. When neither 4-1 nor 4-4 is selected, only its heading row
        ' is added and measured.
        sheetNameKey = "+" + CInt(UnitSheetID.住戸表示事項４).ToString
        For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
            If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                selectedTempFollowSheet_10 = tempWorkSheets.Item(tempSheetItem.Key)
                Exit For
            End If
        Next
        sheetNameKey = ""
        If selectedTempFollowSheet_10 Is Nothing Then
            pageSetup.Dispose()
            selectedTempFollowSheet.Dispose()
            Return False
        End If

        unionTempRange = selectedTempFollowSheet_10.Rows(1)
        unitWork = selectedTempFollowSheet.Rows(connectSheetRowStart)
        unionTempRange.Copy(unitWork)
        connectSheetRowStart = connectSheetRowStart + 1

        selectedTempFollowSheet_10.Dispose()
        unionTempRange.Dispose()
        unitWork.Dispose()

        evaluationItems.Clear()
        evaluationItems.Add(FixedDataObjects.EvaluationItemTypeKeys.維持4_1)
        evaluationItems.Add(FixedDataObjects.EvaluationItemTypeKeys.維持4_4)

        For Each eitem As FixedDataObjects.EvaluationItemTypeKeys In evaluationItems
            If _document.CheckEvaluationItemSelected(eitem) = True Then
                '項目別仮帳票シート取得
                Select Case eitem
                    Case FixedDataObjects.EvaluationItemTypeKeys.維持4_1
                        sheetNameKey = "+" + CInt(UnitSheetID.維持4_1).ToString

                    Case FixedDataObjects.EvaluationItemTypeKeys.維持4_4
                        ' The evaluation key 維持4_4 maps to the 更新4_4 block 412.
                        sheetNameKey = "+" + CInt(UnitSheetID.更新4_4).ToString

                End Select
                For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
                    If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                        selectedTempFollowSheet_10 = tempWorkSheets.Item(tempSheetItem.Key)
                        Exit For
                    End If
                Next
                sheetNameKey = ""

                If selectedTempFollowSheet_10 IsNot Nothing Then
                    connectSheetRowStart = connectSheet(selectedTempFollowSheet_10, selectedTempFollowSheet, connectSheetRowStart, connectSheetColumnEnd)
                    selectedTempFollowSheet_10.Dispose()
                Else
                    pageSetup.Dispose()
                    selectedTempFollowSheet.Dispose()
                    Return False
                End If
            End If
        Next
        pageEndPosition = connectSheetRowStart - 1
        unitWork = selectedTempFollowSheet.Rows(pageStartPosition, pageEndPosition)
        totalHeight += unitWork.Height
        'ページ情報がある場合

        If totalHeight > pageMaxHeight Then
            ' Section 4 is measured from its heading row, so when it overflows, the marker lands
            ' on the heading and the heading moves with its blocks.
            unionTempRange = selectedTempFollowSheet.Cells(pageStartPosition, connectSheetColumnEnd)
            unionTempRange.Value = "#" + pageNumber.ToString
            pageNumber += 1
            unionTempRange.Dispose()
            totalHeight = unitHeight + unitWork.Height
        End If
        unitWork.Dispose()

        '住戸表示事項５ #420
        pageStartPosition = connectSheetRowStart
        ' Section 5's heading is always pasted; whether the 5-1 and 5-2 blocks follow depends on
        ' their own selection.
        sheetNameKey = "+" + CInt(UnitSheetID.住戸表示事項５).ToString
        For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
            If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                selectedTempFollowSheet_10 = tempWorkSheets.Item(tempSheetItem.Key)
                Exit For
            End If
        Next
        sheetNameKey = ""
        If selectedTempFollowSheet_10 Is Nothing Then
            pageSetup.Dispose()
            selectedTempFollowSheet.Dispose()
            Return False
        End If

        unionTempRange = selectedTempFollowSheet_10.Rows(1)
        unitWork = selectedTempFollowSheet.Rows(connectSheetRowStart)
        unionTempRange.Copy(unitWork)
        connectSheetRowStart = connectSheetRowStart + 1

        selectedTempFollowSheet_10.Dispose()
        unionTempRange.Dispose()
        unitWork.Dispose()


        evaluationItems.Clear()
        evaluationItems.Add(FixedDataObjects.EvaluationItemTypeKeys.温熱5_1)
        evaluationItems.Add(FixedDataObjects.EvaluationItemTypeKeys.温熱5_2)

        '温熱5_1
        If _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.温熱5_1) = True Then

            '項目別仮帳票シート取得
            sheetNameKey = ""
            ' Reinforced concrete uses the RC thermal block 422, while steel and wood share 421.
            Select Case _useConstructionType
                Case FixedDataObjects.ConstructionTypeKeys.鉄筋
                    sheetNameKey = "+" + CInt(UnitSheetID.温熱5_1_ＲＣ).ToString
                Case FixedDataObjects.ConstructionTypeKeys.鉄骨, FixedDataObjects.ConstructionTypeKeys.木造
                    sheetNameKey = "+" + CInt(UnitSheetID.温熱5_1_木造鉄骨).ToString
            End Select

            For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
                If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                    selectedTempFollowSheet_10 = tempWorkSheets.Item(tempSheetItem.Key)
                    Exit For
                End If
            Next

            ' The 5-1 block is measured from the section 5 heading, so the heading and the block
            ' move to a new page together on overflow.
            If selectedTempFollowSheet_10 IsNot Nothing Then
                connectSheetRowStart = connectSheet(selectedTempFollowSheet_10, selectedTempFollowSheet, connectSheetRowStart, connectSheetColumnEnd)
                selectedTempFollowSheet_10.Dispose()
            Else
                pageSetup.Dispose()
                selectedTempFollowSheet.Dispose()
                Return False
            End If
            pageEndPosition = connectSheetRowStart - 1
            unitWork = selectedTempFollowSheet.Rows(pageStartPosition, pageEndPosition)
            totalHeight += unitWork.Height
            'ページ情報がある場合

            If totalHeight > pageMaxHeight Then
                unionTempRange = selectedTempFollowSheet.Cells(pageStartPosition, connectSheetColumnEnd)
                unionTempRange.Value = "#" + pageNumber.ToString
                pageNumber += 1
                unionTempRange.Dispose()
                totalHeight = unitHeight + unitWork.Height
            End If
            unitWork.Dispose()
        End If

        '温熱5_2
        If _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.温熱5_2) = True Then
            ' With 5-1 pasted, measurement restarts at 5-2; otherwise it still begins at the
            ' section 5 heading.
            If _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.温熱5_1) = True Then
                pageStartPosition = connectSheetRowStart
            End If

            '項目別仮帳票シート取得
            sheetNameKey = ""
            Select Case _useConstructionType
                Case FixedDataObjects.ConstructionTypeKeys.鉄筋
                    sheetNameKey = "+" + CInt(UnitSheetID.温熱5_2_ＲＣ).ToString
                Case FixedDataObjects.ConstructionTypeKeys.鉄骨, FixedDataObjects.ConstructionTypeKeys.木造
                    sheetNameKey = "+" + CInt(UnitSheetID.温熱5_2_木造鉄骨).ToString
            End Select

            For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
                If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                    selectedTempFollowSheet_10 = tempWorkSheets.Item(tempSheetItem.Key)
                    Exit For
                End If
            Next

            If selectedTempFollowSheet_10 IsNot Nothing Then
                connectSheetRowStart = connectSheet(selectedTempFollowSheet_10, selectedTempFollowSheet, connectSheetRowStart, connectSheetColumnEnd)
                selectedTempFollowSheet_10.Dispose()

                '#温熱5_2の開始行と終了行を取得する
                Dim break52StartRow As Integer = 0
                ' After pasting, the rows of the 5-2 part are scanned for "#Break" in the marker
                ' column. An array row becomes a sheet row by adding pageStartPosition minus one:
                ' array row 12 from start row 150 is sheet row 161.
                unitWork = selectedTempFollowSheet.Rows(pageStartPosition, connectSheetRowStart - 1)
                unionTempRangeDataValue = unitWork.Value
                For r As Integer = 1 To unionTempRangeDataValue.GetLength(0)
                    If unionTempRangeDataValue(r, connectSheetColumnEnd) IsNot Nothing AndAlso unionTempRangeDataValue(r, connectSheetColumnEnd).ToString = "#Break" Then
                        break52StartRow = r + pageStartPosition - 1
                        Exit For
                    End If
                Next

                unitWork.Dispose()
                unionTempRangeDataValue = Nothing
                ' A 5-2 block without a "#Break" cell cannot be paginated, and the unit sheet
                ' fails.
                If break52StartRow = 0 Then
                    pageSetup.Dispose()
                    selectedTempFollowSheet.Dispose()
                    Return False
                End If

                ' The part above the break row goes through the usual overflow test on its own.
                pageEndPosition = break52StartRow - 1
                unitWork = selectedTempFollowSheet.Rows(pageStartPosition, pageEndPosition)
                totalHeight += unitWork.Height
                'ページ情報がある場合

                If totalHeight > pageMaxHeight Then
                    unionTempRange = selectedTempFollowSheet.Cells(pageStartPosition, connectSheetColumnEnd)
                    unionTempRange.Value = "#" + pageNumber.ToString
                    pageNumber += 1
                    unionTempRange.Dispose()
                    totalHeight = unitHeight + unitWork.Height
                End If
                unitWork.Dispose()

                ' The break row always starts a new page: its "#Break" text is overwritten by the
                ' next page marker, whatever the height count.
                unionTempRange = selectedTempFollowSheet.Cells(break52StartRow, connectSheetColumnEnd)
                unionTempRange.Value = "#" + pageNumber.ToString
                pageNumber += 1
                unionTempRange.Dispose()

                pageEndPosition = connectSheetRowStart - 1
                unitWork = selectedTempFollowSheet.Rows(break52StartRow, pageEndPosition)
                ' The new page's height is the header plus the rows from the break row to the end
                ' of the block.
                totalHeight = unitHeight + unitWork.Height
                unitWork.Dispose()
            Else
                pageSetup.Dispose()
                selectedTempFollowSheet.Dispose()
                Return False
            End If
        End If

        '空気6 #430
        evaluationItems.Clear()
        evaluationItems.Add(FixedDataObjects.EvaluationItemTypeKeys.空気6_1)
        evaluationItems.Add(FixedDataObjects.EvaluationItemTypeKeys.空気6_2)
        ' Section 6 appears only when the air group is selected; its blocks then follow in 6-1,
        ' 6-2 order.
        If _document.CheckEvaluationItemSelected(evaluationItems) = True Then
            pageStartPosition = connectSheetRowStart
            sheetNameKey = "+" + CInt(UnitSheetID.住戸表示事項６).ToString
            For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
                If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                    selectedTempFollowSheet_10 = tempWorkSheets.Item(tempSheetItem.Key)
                    Exit For
                End If
            Next
            sheetNameKey = ""

            If selectedTempFollowSheet_10 Is Nothing Then
                pageSetup.Dispose()
                selectedTempFollowSheet.Dispose()
                Return False
            End If
            unionTempRange = selectedTempFollowSheet_10.Rows(1)
            unitWork = selectedTempFollowSheet.Rows(connectSheetRowStart)
            unionTempRange.Copy(unitWork)
            connectSheetRowStart = connectSheetRowStart + 1

            selectedTempFollowSheet_10.Dispose()
            unionTempRange.Dispose()
            unitWork.Dispose()

            For Each eitem As FixedDataObjects.EvaluationItemTypeKeys In evaluationItems
                If _document.CheckEvaluationItemSelected(eitem) = True Then
                    '項目別仮帳票シート取得
                    Select Case eitem
                        Case FixedDataObjects.EvaluationItemTypeKeys.空気6_1
                            sheetNameKey = "+" + CInt(UnitSheetID.空気6_1).ToString
                        Case FixedDataObjects.EvaluationItemTypeKeys.空気6_2
                            sheetNameKey = "+" + CInt(UnitSheetID.空気6_2).ToString
                    End Select

                    For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
                        If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                            selectedTempFollowSheet_10 = tempWorkSheets.Item(tempSheetItem.Key)
                            Exit For
                        End If
                    Next
                    sheetNameKey = ""

                    If selectedTempFollowSheet_10 IsNot Nothing Then
                        connectSheetRowStart = connectSheet(selectedTempFollowSheet_10, selectedTempFollowSheet, connectSheetRowStart, connectSheetColumnEnd)
                        selectedTempFollowSheet_10.Dispose()
                    Else
                        pageSetup.Dispose()
                        selectedTempFollowSheet.Dispose()
                        Return False
                    End If
                End If
            Next
            pageEndPosition = connectSheetRowStart - 1
            unitWork = selectedTempFollowSheet.Rows(pageStartPosition, pageEndPosition)
            totalHeight += unitWork.Height
            'ページ情報がある場合

            If totalHeight > pageMaxHeight Then
                ' Section 6 is measured from its heading, so an overflow marker moves the heading
                ' and both air blocks to the next page as one piece.
                unionTempRange = selectedTempFollowSheet.Cells(pageStartPosition, connectSheetColumnEnd)
                unionTempRange.Value = "#" + pageNumber.ToString
                pageNumber += 1
                unionTempRange.Dispose()
                totalHeight = unitHeight + unitWork.Height
            End If
            unitWork.Dispose()
        End If
        '光視7_1
        If _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.光視7_1) = True Then
            ' Section 7 depends only on 7-1. When it is selected, both the 441 and the 442 blocks
            ' are pasted and measured together with the heading.
            pageStartPosition = connectSheetRowStart
            '住戸表示事項７
            sheetNameKey = "+" + CInt(UnitSheetID.住戸表示事項７).ToString
            For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
                If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                    selectedTempFollowSheet_10 = tempWorkSheets.Item(tempSheetItem.Key)
                    Exit For
                End If
            Next
            sheetNameKey = ""
            If selectedTempFollowSheet_10 Is Nothing Then
                pageSetup.Dispose()
                selectedTempFollowSheet.Dispose()
                Return False
            End If

            unionTempRange = selectedTempFollowSheet_10.Rows(1)
            unitWork = selectedTempFollowSheet.Rows(connectSheetRowStart)
            unionTempRange.Copy(unitWork)
            connectSheetRowStart = connectSheetRowStart + 1

            selectedTempFollowSheet_10.Dispose()
            unionTempRange.Dispose()
            unitWork.Dispose()

            '7.光視p13
            '7.光視p14
            sheetNameKey = "+" + CInt(UnitSheetID.光視7_1).ToString
            For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
                If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                    selectedTempFollowSheet_10 = tempWorkSheets.Item(tempSheetItem.Key)
                    Exit For
                End If
            Next
            sheetNameKey = ""

            If selectedTempFollowSheet_10 IsNot Nothing Then
                connectSheetRowStart = connectSheet(selectedTempFollowSheet_10, selectedTempFollowSheet, connectSheetRowStart, connectSheetColumnEnd)
                selectedTempFollowSheet_10.Dispose()
            Else
                pageSetup.Dispose()
                selectedTempFollowSheet.Dispose()
                Return False
            End If
            sheetNameKey = "+" + CInt(UnitSheetID.光視7_2).ToString
            For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
                If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                    selectedTempFollowSheet_10 = tempWorkSheets.Item(tempSheetItem.Key)
                    Exit For
                End If
            Next
            sheetNameKey = ""

            If selectedTempFollowSheet_10 IsNot Nothing Then
                connectSheetRowStart = connectSheet(selectedTempFollowSheet_10, selectedTempFollowSheet, connectSheetRowStart, connectSheetColumnEnd)
                selectedTempFollowSheet_10.Dispose()
            Else
                pageSetup.Dispose()
                selectedTempFollowSheet.Dispose()
                Return False
            End If
            pageEndPosition = connectSheetRowStart - 1
            unitWork = selectedTempFollowSheet.Rows(pageStartPosition, pageEndPosition)
            totalHeight += unitWork.Height
            'ページ情報がある場合

            If totalHeight > pageMaxHeight Then
                unionTempRange = selectedTempFollowSheet.Cells(pageStartPosition, connectSheetColumnEnd)
                unionTempRange.Value = "#" + pageNumber.ToString
                pageNumber += 1
                unionTempRange.Dispose()
                totalHeight = unitHeight + unitWork.Height
            End If
            unitWork.Dispose()
        End If


        '住戸表示事項 8 #450
        evaluationItems.Clear()
        evaluationItems.Add(FixedDataObjects.EvaluationItemTypeKeys.音8_1)
        evaluationItems.Add(FixedDataObjects.EvaluationItemTypeKeys.音8_2)
        evaluationItems.Add(FixedDataObjects.EvaluationItemTypeKeys.音8_3)
        evaluationItems.Add(FixedDataObjects.EvaluationItemTypeKeys.音8_4)

        ' Section 8 blocks follow in 8-1, 8-2, 8-3, 8-4 order, and 8-1 and 8-2 each consist of two
        ' template parts.
        If _document.CheckEvaluationItemSelected(evaluationItems) = True Then
            pageStartPosition = connectSheetRowStart
            sheetNameKey = "+" + CInt(UnitSheetID.住戸表示事項８).ToString
            For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
                If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                    selectedTempFollowSheet_10 = tempWorkSheets.Item(tempSheetItem.Key)
                    Exit For
                End If
            Next
            sheetNameKey = ""

            If selectedTempFollowSheet_10 Is Nothing Then
                pageSetup.Dispose()
                selectedTempFollowSheet.Dispose()
                Return False
            End If
            unionTempRange = selectedTempFollowSheet_10.Rows(1)
            unitWork = selectedTempFollowSheet.Rows(connectSheetRowStart)
            unionTempRange.Copy(unitWork)
            connectSheetRowStart = connectSheetRowStart + 1

            selectedTempFollowSheet_10.Dispose()
            unionTempRange.Dispose()
            unitWork.Dispose()


            For Each eitem As FixedDataObjects.EvaluationItemTypeKeys In evaluationItems
                If _document.CheckEvaluationItemSelected(eitem) = True Then
                    Select Case eitem
                        ' For 8-1 or 8-2, the first part is pasted inside the case, and the key is
                        ' then set to the second part, which the shared lookup after the Select
                        ' pastes. These items therefore add two blocks each, while 8-3 and 8-4 add
                        ' one.
                        Case FixedDataObjects.EvaluationItemTypeKeys.音8_1, FixedDataObjects.EvaluationItemTypeKeys.音8_2
                            If eitem = FixedDataObjects.EvaluationItemTypeKeys.音8_1 Then
                                sheetNameKey = "+" + CInt(UnitSheetID.音8_1イ).ToString
                            ElseIf eitem = FixedDataObjects.EvaluationItemTypeKeys.音8_2 Then
                                sheetNameKey = "+" + CInt(UnitSheetID.音8_2イ).ToString
                            End If

                            For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
                                If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                                    selectedTempFollowSheet_10 = tempWorkSheets.Item(tempSheetItem.Key)
                                    Exit For
                                End If
                            Next
                            sheetNameKey = ""

                            If selectedTempFollowSheet_10 IsNot Nothing Then
                                connectSheetRowStart = connectSheet(selectedTempFollowSheet_10, selectedTempFollowSheet, connectSheetRowStart, connectSheetColumnEnd)
                                selectedTempFollowSheet_10.Dispose()
                            Else
                                pageSetup.Dispose()
                                selectedTempFollowSheet.Dispose()
                                Return False
                            End If

                            If eitem = FixedDataObjects.EvaluationItemTypeKeys.音8_1 Then
                                sheetNameKey = "+" + CInt(UnitSheetID.音8_1ロ).ToString
                            ElseIf eitem = FixedDataObjects.EvaluationItemTypeKeys.音8_2 Then
                                sheetNameKey = "+" + CInt(UnitSheetID.音8_2ロ).ToString
                            End If
                        Case FixedDataObjects.EvaluationItemTypeKeys.音8_3
                            sheetNameKey = "+" + CInt(UnitSheetID.音8_3).ToString

                        Case FixedDataObjects.EvaluationItemTypeKeys.音8_4
                            sheetNameKey = "+" + CInt(UnitSheetID.音8_4).ToString
                    End Select

                    For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
                        If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                            selectedTempFollowSheet_10 = tempWorkSheets.Item(tempSheetItem.Key)
                            Exit For
                        End If
                    Next
                    sheetNameKey = ""

                    If selectedTempFollowSheet_10 IsNot Nothing Then
                        connectSheetRowStart = connectSheet(selectedTempFollowSheet_10, selectedTempFollowSheet, connectSheetRowStart, connectSheetColumnEnd)
                        selectedTempFollowSheet_10.Dispose()
                    Else
                        pageSetup.Dispose()
                        selectedTempFollowSheet.Dispose()
                        Return False
                    End If
                End If
            Next
            pageEndPosition = connectSheetRowStart - 1
            unitWork = selectedTempFollowSheet.Rows(pageStartPosition, pageEndPosition)
            totalHeight += unitWork.Height
            'ページ情報がある場合

            If totalHeight > pageMaxHeight Then
                unionTempRange = selectedTempFollowSheet.Cells(pageStartPosition, connectSheetColumnEnd)
                unionTempRange.Value = "#" + pageNumber.ToString
                pageNumber += 1
                unionTempRange.Dispose()
                totalHeight = unitHeight + unitWork.Height
            End If
            unitWork.Dispose()
        End If

        '高齢9
        evaluationItems.Clear()
        evaluationItems.Add(FixedDataObjects.EvaluationItemTypeKeys.高齢9_1)
        evaluationItems.Add(FixedDataObjects.EvaluationItemTypeKeys.高齢9_2)
        ' The section 9 heading is measured with 9-1 when 9-1 is selected, and otherwise with 9-2.
        If _document.CheckEvaluationItemSelected(evaluationItems) Then
            pageStartPosition = connectSheetRowStart
            '住戸表示事項９
            sheetNameKey = "+" + CInt(UnitSheetID.住戸表示事項９).ToString
            For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
                If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                    selectedTempFollowSheet_10 = tempWorkSheets.Item(tempSheetItem.Key)
                    Exit For
                End If
            Next
            sheetNameKey = ""
            If selectedTempFollowSheet_10 Is Nothing Then
                pageSetup.Dispose()
                selectedTempFollowSheet.Dispose()
                Return False
            End If

            unionTempRange = selectedTempFollowSheet_10.Rows(1)
            unitWork = selectedTempFollowSheet.Rows(connectSheetRowStart)
            unionTempRange.Copy(unitWork)
            connectSheetRowStart = connectSheetRowStart + 1

            selectedTempFollowSheet_10.Dispose()
            unionTempRange.Dispose()
            unitWork.Dispose()

            If _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.高齢9_1) Then
                sheetNameKey = "+" + CInt(UnitSheetID.高齢9_1).ToString
                For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
                    If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                        selectedTempFollowSheet_10 = tempWorkSheets.Item(tempSheetItem.Key)
                        Exit For
                    End If
                Next
                sheetNameKey = ""

                If selectedTempFollowSheet_10 IsNot Nothing Then
                    connectSheetRowStart = connectSheet(selectedTempFollowSheet_10, selectedTempFollowSheet, connectSheetRowStart, connectSheetColumnEnd)
                    selectedTempFollowSheet_10.Dispose()
                Else
                    pageSetup.Dispose()
                    selectedTempFollowSheet.Dispose()
                    Return False
                End If

                pageEndPosition = connectSheetRowStart - 1
                unitWork = selectedTempFollowSheet.Rows(pageStartPosition, pageEndPosition)
                totalHeight += unitWork.Height
                'ページ情報がある場合

                If totalHeight > pageMaxHeight Then
                    unionTempRange = selectedTempFollowSheet.Cells(pageStartPosition, connectSheetColumnEnd)
                    unionTempRange.Value = "#" + pageNumber.ToString
                    pageNumber += 1
                    unionTempRange.Dispose()
                    totalHeight = unitHeight + unitWork.Height
                End If
                ' 高齢9_2 is measured from its own first row.
                pageStartPosition = connectSheetRowStart
                unitWork.Dispose()
            End If
            ' When 9-1 was not pasted, pageStartPosition still points at the section 9 heading, so
            ' 9-2 is measured together with that heading.
            If _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.高齢9_2) Then
                sheetNameKey = "+" + CInt(UnitSheetID.高齢9_2).ToString
                For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
                    If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                        selectedTempFollowSheet_10 = tempWorkSheets.Item(tempSheetItem.Key)
                        Exit For
                    End If
                Next
                sheetNameKey = ""

                If selectedTempFollowSheet_10 IsNot Nothing Then
                    connectSheetRowStart = connectSheet(selectedTempFollowSheet_10, selectedTempFollowSheet, connectSheetRowStart, connectSheetColumnEnd)
                    selectedTempFollowSheet_10.Dispose()
                Else
                    pageSetup.Dispose()
                    selectedTempFollowSheet.Dispose()
                    Return False
                End If

                pageEndPosition = connectSheetRowStart - 1
                unitWork = selectedTempFollowSheet.Rows(pageStartPosition, pageEndPosition)
                totalHeight += unitWork.Height
                'ページ情報がある場合

                If totalHeight > pageMaxHeight Then
                    unionTempRange = selectedTempFollowSheet.Cells(pageStartPosition, connectSheetColumnEnd)
                    unionTempRange.Value = "#" + pageNumber.ToString
                    pageNumber += 1
                    unionTempRange.Dispose()
                    totalHeight = unitHeight + unitWork.Height
                End If
                unitWork.Dispose()
            End If
        End If

        ''防犯10_1_出入口階 #471
        ''防犯10_1_出入口階以外 

        If _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.防犯10_1) Then
            ' The section 10 heading and the entrance-floor block are measured together, and the
            ' other-floor block is pasted directly after them.
            pageStartPosition = connectSheetRowStart

            '住戸表示事項１０ #470
            sheetNameKey = "+" + CInt(UnitSheetID.住戸表示事項１０).ToString
            For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
                If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                    selectedTempFollowSheet_10 = tempWorkSheets.Item(tempSheetItem.Key)
                    Exit For
                End If
            Next
            sheetNameKey = ""
            If selectedTempFollowSheet_10 Is Nothing Then
                pageSetup.Dispose()
                selectedTempFollowSheet.Dispose()
                Return False
            Else
                unionTempRange = selectedTempFollowSheet_10.Rows(1)
                unitWork = selectedTempFollowSheet.Rows(connectSheetRowStart)
                unionTempRange.Copy(unitWork)
                connectSheetRowStart = connectSheetRowStart + 1

                selectedTempFollowSheet_10.Dispose()
                unionTempRange.Dispose()
                unitWork.Dispose()
            End If

            sheetNameKey = "+" + CInt(UnitSheetID.防犯0_1_出入口階).ToString
            For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
                If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                    selectedTempFollowSheet_10 = tempWorkSheets.Item(tempSheetItem.Key)
                    Exit For
                End If
            Next
            sheetNameKey = ""

            If selectedTempFollowSheet_10 IsNot Nothing Then
                connectSheetRowStart = connectSheet(selectedTempFollowSheet_10, selectedTempFollowSheet, connectSheetRowStart, connectSheetColumnEnd)
                selectedTempFollowSheet_10.Dispose()
            Else
                pageSetup.Dispose()
                selectedTempFollowSheet.Dispose()
                Return False
            End If

            pageEndPosition = connectSheetRowStart - 1
            unitWork = selectedTempFollowSheet.Rows(pageStartPosition, pageEndPosition)
            totalHeight += unitWork.Height
            'ページ情報がある場合

            If totalHeight > pageMaxHeight Then
                unionTempRange = selectedTempFollowSheet.Cells(pageStartPosition, connectSheetColumnEnd)
                unionTempRange.Value = "#" + pageNumber.ToString
                pageNumber += 1
                unionTempRange.Dispose()
                totalHeight = unitHeight + unitWork.Height
            End If
            ' Measuring restarts at the other-floor part, which is measured together with the
            ' footer.
            pageStartPosition = connectSheetRowStart
            unitWork.Dispose()

            sheetNameKey = "+" + CInt(UnitSheetID.防犯10_1_出入口階以外).ToString
            For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
                If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                    selectedTempFollowSheet_10 = tempWorkSheets.Item(tempSheetItem.Key)
                    Exit For
                End If
            Next
            sheetNameKey = ""

            If selectedTempFollowSheet_10 IsNot Nothing Then
                connectSheetRowStart = connectSheet(selectedTempFollowSheet_10, selectedTempFollowSheet, connectSheetRowStart, connectSheetColumnEnd)
                selectedTempFollowSheet_10.Dispose()
            Else
                pageSetup.Dispose()
                selectedTempFollowSheet.Dispose()
                Return False
            End If
        Else
            ' Without section 10, the footer is measured on its own from the next empty row.
            pageStartPosition = connectSheetRowStart
        End If

        '住戸脚注部 #480
        sheetNameKey = "+" + CInt(UnitSheetID.住戸脚注部).ToString
        For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
            If tempSheetItem.Value.EndsWith(sheetNameKey) Then
                selectedTempFollowSheet_10 = tempWorkSheets.Item(tempSheetItem.Key)
                Exit For
            End If
        Next
        sheetNameKey = ""

        If selectedTempFollowSheet_10 IsNot Nothing Then
            connectSheetRowStart = connectSheet(selectedTempFollowSheet_10, selectedTempFollowSheet, connectSheetRowStart, connectSheetColumnEnd)
            selectedTempFollowSheet_10.Dispose()
        Else
            pageSetup.Dispose()
            selectedTempFollowSheet.Dispose()
            Return False
        End If

        ' The footer's test uses pageStartPosition as the branches above left it, so an overflow
        ' marker lands on the first row of whatever is measured together with the footer.
        pageEndPosition = connectSheetRowStart - 1
        unitWork = selectedTempFollowSheet.Rows(pageStartPosition, pageEndPosition)
        totalHeight += unitWork.Height
        'ページ情報がある場合

        If totalHeight > pageMaxHeight Then
            unionTempRange = selectedTempFollowSheet.Cells(pageStartPosition, connectSheetColumnEnd)
            unionTempRange.Value = "#" + pageNumber.ToString
            pageNumber += 1
            unionTempRange.Dispose()
            totalHeight = unitHeight + unitWork.Height
        End If
        unitWork.Dispose()

        ' Same print-area rule as the building sheet: the marker column is excluded, and the last
        ' written row is included.
        Dim convertedPrintArea As String = ConvertC1ToA1(connectSheetColumnEnd - 1) + (connectSheetRowStart - 1).ToString
        pageSetup.PrintArea = "A1:" + convertedPrintArea
        pageSetup.Dispose()

        selectedTempFollowSheet.Dispose()
        MakeUnitsSheet = True

        selectedTempFollowSheet = Nothing

    End Function

    ''' <summary>
    ''' As with the cover, the 6-3 substances sheet needs no assembly. The template sheet whose name
    ''' ends in the substance key digits is renamed to _makeSheetNames(3), so the cleanup keeps it;
    ''' False is returned when no such sheet exists.
    ''' </summary>
    Private Function MakeChemicalSubstancesSheet(ByVal tempWorkSheets As ExcelLateBinding.WorkSheets) As Boolean

        ' #500
        Dim selectedTempFollowSheet As ExcelLateBinding.WorkSheet = Nothing
        For Each tempSheetItem As KeyValuePair(Of Integer, String) In _tempSheetNameDic
            ' As with the cover, this suffix has no leading "+".
            If tempSheetItem.Value.EndsWith(CInt(SheetID.特定物質_住戸6_3).ToString) Then
                selectedTempFollowSheet = tempWorkSheets.Item(tempSheetItem.Key)
                Exit For
            End If
        Next

        If selectedTempFollowSheet IsNot Nothing Then
            selectedTempFollowSheet.Name = _makeSheetNames(3)
            selectedTempFollowSheet.Dispose()

            Return True
        Else
            Return False
        End If

    End Function


    ''' <summary>
    ''' ＶＡシート作成
    ''' </summary>
    ''' <param name="tempWorkSheets"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function MakeSheet_11(ByVal tempWorkSheets As ExcelLateBinding.WorkSheets, ByVal sheetName As String) As Boolean

        ' This step scans the live worksheet collection instead of _tempSheetNameDic. It is the
        ' only step that adds a sheet, and because the copy is appended after the last sheet, the
        ' positions stored in the dictionary are not shifted.
        Dim tempSheetPosition As Integer = -1
        Dim tempSheet As ExcelLateBinding.WorkSheet = Nothing
        Dim errorFlag As Boolean = False

        Dim i As Integer

        For i = 0 To tempWorkSheets.Count - 1
            tempSheet = tempWorkSheets.Item(i)
            ' The template is the first sheet whose name ends in "+490".
            If tempSheet.Name.EndsWith("+" & CInt(SheetID.施工状況確認書).ToString) Then
                tempSheetPosition = i
                tempSheet.Dispose()
                Exit For
            Else
                If tempSheet IsNot Nothing Then
                    tempSheet.Dispose()
                End If
            End If
        Next

        ' Besides returning False, this step shows its own message, so CreateFile then reports the
        ' merge failure as well.
        If tempSheetPosition = -1 Then
            MessageBox.Show("テンプレートシートが見つかりません。", "シート合成エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            If tempSheet IsNot Nothing Then
                tempSheet.Dispose()
            End If
            Return False
        End If

        If tempSheet IsNot Nothing Then
            tempSheet.Dispose()
        End If

        Dim teplateSheet As ExcelLateBinding.WorkSheet = tempWorkSheets.Item(tempSheetPosition)
        Dim tempNewSheet As ExcelLateBinding.WorkSheet = tempWorkSheets.Item(tempWorkSheets.Count - 1)
        ' The template is copied after the current last sheet, so the copy becomes the last sheet
        ' and is fetched at index Count - 1 right after. The template itself is left in place for
        ' the cleanup to delete.
        teplateSheet.Copy(tempNewSheet, ExcelLateBinding.SheetPosition.After)

        teplateSheet.Dispose()
        tempNewSheet.Dispose()

        Dim newSheet As ExcelLateBinding.WorkSheet = tempWorkSheets.Item(tempWorkSheets.Count - 1)

        With newSheet
            .Activate()
            ' The copy takes the confirmation name, which puts it in the keep list used by
            ' CreateFile.
            .Name = sheetName
            Dim pageSetup As ExcelLateBinding.PageSetup = .PageSetup
            pageSetup.PrintArea = ""
            '←テスト
            'この処理を行わない場合、２回目に処理するときは範囲外エラーになる。

            '対象住戸数を数える
            Dim unitCount As Integer = 0
            ' Counts the detail rows the sheet needs, one for each room whose IsValidUnit returns
            ' True and that passes the change-mode filter below.
            For Each room As ZALLALOR.DiagramRoom In Document.DiagramRoot.Rooms.ToOrderItems()
                If room.IsValidUnit() Then
                    Dim isTargetRoom As Boolean = True
                    ' In change mode, a room counts only if some modified room's CurrentRoom has
                    ' the same Text. In any other mode, every valid unit counts.
                    If Document.Properties.ProjectFileMode = DocumentObjects.ProjectFileModeKeys.変更 Then
                        isTargetRoom = False
                        For Each changedRoom As DocumentObjects.ModifyRoom In Document.ModifyRooms
                            If changedRoom.CurrentRoom IsNot Nothing AndAlso room.Text = changedRoom.CurrentRoom.Text Then
                                isTargetRoom = True
                                Exit For
                            End If
                        Next
                    End If
                    If isTargetRoom Then
                        unitCount += 1
                    End If
                End If
            Next

            ' The used range is read once into an array, and the markers are searched in that
            ' array rather than cell by cell.
            Dim dtl_sheetTemplate As ExcelLateBinding.Range = .UsedRange
            Dim myRows As Object(,) = dtl_sheetTemplate.Value

            Dim keyRowTopStartIndex As Integer = -1
            Dim keyRowTopEndIndex As Integer = -1
            Dim keyRowBottomStartIndex As Integer = -1
            Dim keyRowBottomEndIndex As Integer = -1
            Dim keyRowPageEnd As Integer = -1
            Dim keyColumnFormMax As Integer = -1

            '列情報を取得する処理
            For r As Integer = 1 To myRows.GetLength(0)
                ' Column 1 markers: "#50" gives the first row passed to the shading, "#100" the
                ' first detail row, "#150" the last detail row and "#999" the last row of the
                ' form. Each marker is blanked so it does not print.
                If Not (myRows(r, 1) Is Nothing) Then
                    If myRows(r, 1).ToString = "#50" Then
                        myRows(r, 1) = ""
                        keyRowTopStartIndex = r
                    End If

                    If myRows(r, 1).ToString = "#100" Then
                        myRows(r, 1) = ""
                        keyRowTopEndIndex = r
                    End If

                    If myRows(r, 1).ToString = "#150" Then
                        myRows(r, 1) = ""
                        keyRowBottomEndIndex = r
                    End If

                    If myRows(r, 1).ToString = "#999" Then
                        myRows(r, 1) = ""
                        keyRowPageEnd = r
                    End If
                End If

                ' The scan stops early once all four row markers have been found.
                If keyRowTopStartIndex > -1 AndAlso keyRowTopEndIndex > 1 AndAlso keyRowBottomEndIndex > -1 AndAlso keyRowPageEnd > -1 Then
                    Exit For
                End If
            Next

            '項目情報を取得する処理
            For c As Integer = 1 To myRows.GetLength(1)
                If Not (myRows(1, c) Is Nothing) Then
                    ' In row 1, "#200" and "#999" are read. The "#999" column minus one is the
                    ' last form column, so with "#999" in column 45, the form and the print area
                    ' end at column 44.
                    If myRows(1, c).ToString = "#200" Then
                        myRows(1, c) = ""
                        keyRowBottomStartIndex = c
                    End If

                    If myRows(1, c).ToString = "#999" Then
                        myRows(1, c) = ""
                        keyColumnFormMax = c - 1
                    End If
                End If
                If keyRowBottomStartIndex > -1 AndAlso keyColumnFormMax > -1 Then
                    Exit For
                End If
            Next

            ' The blanked markers are written back before any rows are deleted or inserted, so the
            ' row numbers found above still match the sheet.
            dtl_sheetTemplate.Value = myRows
            dtl_sheetTemplate.Dispose()
            myRows = Nothing

            ' Columns of unselected items are shaded across the template rows before the detail
            ' rows are resized. Deleted rows take their shading with them, and inserted rows
            ' receive formatting from the row copied into them.
            setUnusedBackColor(newSheet, keyRowTopStartIndex, keyRowBottomEndIndex)

            ' Number of detail rows in the template. For example, "#100" in row 10 and "#150" in
            ' row 19 give 10 rows.
            Dim keyRowFormMax As Integer = keyRowBottomEndIndex - keyRowTopEndIndex + 1
            Dim rangeTemp As ExcelLateBinding.Range = Nothing

            ' When there are too many rows, the first detail row is deleted repeatedly, pulling
            ' the rows below up, so the last detail row and the page end each move up by one every
            ' time. With 10 rows and 3 units, rows 10 to 12 remain; with no units, every detail
            ' row is removed.
            If keyRowFormMax > unitCount Then
                While keyRowFormMax <> unitCount
                    rangeTemp = .Rows(keyRowTopEndIndex)
                    rangeTemp.Delete()

                    keyRowBottomEndIndex -= 1
                    keyRowPageEnd -= 1
                    keyRowFormMax -= 1
                    rangeTemp.Dispose()
                End While
            ElseIf keyRowFormMax < unitCount Then
                Dim myRangeUpper As ExcelLateBinding.Range
                Dim myRangeLower As ExcelLateBinding.Range

                ' When there are too few rows, a row is inserted at the last detail row, pushing
                ' that row down, and the second detail row is copied into the new row. With 10
                ' rows and 12 units, the detail rows end up as rows 10 to 21, and the page end
                ' moves two rows lower.
                While keyRowFormMax <> unitCount

                    rangeTemp = .Rows(keyRowBottomEndIndex)

                    rangeTemp.Insert()
                    keyRowBottomEndIndex += 1

                    myRangeLower = .Rows(keyRowBottomEndIndex - 1)
                    myRangeUpper = .Rows(keyRowTopEndIndex + 1)
                    myRangeUpper.Copy(myRangeLower)

                    myRangeLower.Dispose()
                    myRangeUpper.Dispose()

                    keyRowPageEnd += 1
                    keyRowFormMax += 1
                    rangeTemp.Dispose()
                End While
            End If

            ' The form area is reread after the resize, from A1 to the page end row and the last
            ' form column.
            dtl_sheetTemplate = .Range(1, 1, keyRowPageEnd, keyColumnFormMax)
            myRows = dtl_sheetTemplate.Value

            ' Markers here start at "#9991". The first page holds 43 numbered rows and each later
            ' page holds 47.
            Dim numberPage As Integer = 9990
            Dim numberLineOnBottom As Integer = 43
            Dim numberLineOnUpper As Integer = 47
            Dim numberLine As Integer
            Dim tempNumber As Integer
            Dim tempNumberOnBottom As Integer

            numberLine = numberLineOnBottom
            tempNumber = 1
            tempNumberOnBottom = 1
            ' Column 2 gets the running numbers 1 to n. When the per-page counter reaches its
            ' limit, a marker is written in column 1 of that row, unless it is the last detail
            ' row. With 100 units, markers land on the rows numbered 43 and 90; with exactly 43
            ' units, no marker is written.
            For r As Integer = keyRowTopEndIndex To keyRowBottomEndIndex
                myRows(r, 2) = tempNumber.ToString
                If tempNumberOnBottom = numberLine AndAlso r < keyRowBottomEndIndex Then
                    numberPage += 1
                    myRows(r, 1) = "#" + numberPage.ToString
                    tempNumberOnBottom = 0
                    numberLine = numberLineOnUpper
                End If
                tempNumber += 1
                tempNumberOnBottom += 1
            Next

            dtl_sheetTemplate.Value = myRows
            dtl_sheetTemplate.Dispose()
            myRows = Nothing


            ' Unlike the assembled sheets, the print area here includes keyColumnFormMax and the
            ' page end row itself.
            Dim convertedPrintArea As String = ConvertC1ToA1(keyColumnFormMax) + keyRowPageEnd.ToString
            pageSetup.PrintArea = "A1:" + convertedPrintArea
            pageSetup.Zoom = 95

            pageSetup.Dispose()
            .Dispose()

        End With

        MakeSheet_11 = True

    End Function

    ''' <summary>
    ''' Shades the confirmation sheet's item columns for evaluation items that are not selected:
    ''' 14-16 for 2-7, 17-19 for 4-1, 20-25 for 4-4, 26-28 for 5-1 and 5-2, 29-31 for 8-1 and 8-2,
    ''' 32-34 for 8-3, and 35-43 for 9-1. These column numbers must match the template layout.
    ''' </summary>
    Private Sub setUnusedBackColor( _
        ByVal targetSheet As ExcelLateBinding.WorkSheet, _
        ByVal row1 As Integer, _
        ByVal row2 As Integer)

        setUnusedBackColor( _
               targetSheet, _
               row1, _
               row2, _
               14, _
               16, _
               New FixedDataObjects.EvaluationItemTypeKeys() {FixedDataObjects.EvaluationItemTypeKeys.火災2_7} _
               )

        setUnusedBackColor( _
               targetSheet, _
               row1, _
               row2, _
               17, _
               19, _
               New FixedDataObjects.EvaluationItemTypeKeys() {FixedDataObjects.EvaluationItemTypeKeys.維持4_1} _
               )

        setUnusedBackColor( _
               targetSheet, _
               row1, _
               row2, _
               20, _
               25, _
               New FixedDataObjects.EvaluationItemTypeKeys() {FixedDataObjects.EvaluationItemTypeKeys.維持4_4} _
               )

        setUnusedBackColor( _
               targetSheet, _
               row1, _
               row2, _
               26, _
               28, _
               New FixedDataObjects.EvaluationItemTypeKeys() {FixedDataObjects.EvaluationItemTypeKeys.温熱5_1, FixedDataObjects.EvaluationItemTypeKeys.温熱5_2} _
               )

        setUnusedBackColor( _
               targetSheet, _
               row1, _
               row2, _
               29, _
               31, _
               New FixedDataObjects.EvaluationItemTypeKeys() {FixedDataObjects.EvaluationItemTypeKeys.音8_1, FixedDataObjects.EvaluationItemTypeKeys.音8_2} _
               )

        setUnusedBackColor( _
               targetSheet, _
               row1, _
               row2, _
               32, _
               34, _
               New FixedDataObjects.EvaluationItemTypeKeys() {FixedDataObjects.EvaluationItemTypeKeys.音8_3} _
               )

        setUnusedBackColor( _
               targetSheet, _
               row1, _
               row2, _
               35, _
               43, _
               New FixedDataObjects.EvaluationItemTypeKeys() {FixedDataObjects.EvaluationItemTypeKeys.高齢9_1} _
               )

    End Sub

    ''' <summary>
    ''' A group with several keys is shaded only when none of them is selected; a single selected
    ''' key keeps the whole column range unshaded.
    ''' </summary>
    Private Sub setUnusedBackColor( _
        ByVal targetSheet As ExcelLateBinding.WorkSheet, _
        ByVal row1 As Integer, _
        ByVal row2 As Integer, _
        ByVal col1 As Integer, _
        ByVal col2 As Integer, _
        ByVal types() As FixedDataObjects.EvaluationItemTypeKeys)

        For Each t As FixedDataObjects.EvaluationItemTypeKeys In types
            If Document.CheckEvaluationItemSelected(t) Then
                Return
            End If
        Next

        With targetSheet
            Dim Range As ExcelLateBinding.Range = .Range(row1, col1, row2, col2)
            ' Excel's Interior.Color takes an OLE color value, so the .NET color is converted with
            ' ColorTranslator.ToOle.
            Range.Interior().Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.LightGray)
            Range.Dispose()
        End With
    End Sub

    ' 仮帳票シートのデータを指定された位置に展開します。
    ''' <summary>
    ''' 仮帳票シートのデータを指定された位置に展開します。
    ''' 仮帳票シート内で、開始行に(#999)に設定されている必要がある。
    ''' </summary>
    ''' <param name="sheetSource">別の帳票へ貼り付けるシートオプジェクトを指定します。</param>
    ''' <param name="sheetTarget">展開先シートのオブジェクトを指定します。</param>
    ''' <param name="pasteRow">展開先シート上のデータを開始すべき行インデックスを指定します。
    ''' pasteRowには、#999行より上の行数を指定する必要がある。
    ''' </param>
    ''' <returns>は、データを展開した最後の行インデックスを返します。
    ''' </returns>
    ''' <remarks>「pasteRow」で指定する行インデックスに改頁指定(#改頁シーケンス番号)を記述しておくと、ページ上端に改頁情報を出力するので、データ展開率が高い場合に有用です。</remarks>
    Private Function connectSheet(ByVal sheetSource As ExcelLateBinding.WorkSheet, ByVal sheetTarget As ExcelLateBinding.WorkSheet, ByVal pasteRow As Integer, ByVal pageEndCol As Integer) As Integer
        'sheetSourceの内容をsheetTargetのpasteCell上端を開始行として貼り付けます。
        '貼り付けに必要な行数を暗黙的に返します。
        Dim pasteBottomRow As Integer = 0
        ' The source template must carry "#999" in column 1, and only the rows above it are
        ' copied.
        Dim sheetName_and_KeyValue = "#999"
        Dim tempRange As ExcelLateBinding.Range = Nothing
        Dim tempValue As Object(,) = Nothing

        Dim unionTempRangeDstination As ExcelLateBinding.Range = Nothing
        Dim unionTempRangeDataValue As Object(,) = Nothing

        With sheetSource

            Dim pasteRows As Integer = 0
            tempRange = .UsedRange
            tempValue = tempRange.Value

            For r As Integer = 1 To tempValue.GetLength(0)
                If Not (tempValue.GetValue(r, 1) Is Nothing) Then
                    If tempValue.GetValue(r, 1).ToString = sheetName_and_KeyValue Then
                        ' The marker's row number minus one is the number of rows to copy, so a
                        ' marker in row 21 means 20 rows.
                        pasteRows = r - 1
                        Exit For
                    End If
                End If
            Next

            tempRange.Dispose()
            tempValue = Nothing

            ' When no marker is found, or it sits in row 1, nothing is pasted and 0 is returned;
            ' callers store that 0 as their next empty row.
            If pasteRows > 0 Then
                '#999の次の行から繋がるシートには以下の行が必要となる。
                pasteBottomRow = pasteRow + pasteRows

                tempRange = .Rows(1, pasteRows)
                With sheetTarget
                    unionTempRangeDstination = .Rows(pasteRow, pasteRow + pasteRows)
                    tempRange.Copy(unionTempRangeDstination)
                    tempRange.Dispose()
                    unionTempRangeDstination.Dispose()

                    '条件付き書式オフセット処理
                    unionTempRangeDstination = sheetTarget.Range(pasteRow, 1, pasteBottomRow, pageEndCol)
                    Dim formatConds As ExcelLateBinding.FormatConditions = unionTempRangeDstination.FormatConditions
                    If formatConds.Count > 0 Then
                        OffsetFormatConditionRows(_excelVersion, pasteRow, formatConds)
                    End If
                    formatConds.Dispose()
                    unionTempRangeDstination.Dispose()
                End With

            End If

            ' The source wrapper is released here, before the function returns.
            .Dispose()
        End With

        ' The returned row is pasteRow plus the copied row count, which is the first row after the
        ' pasted block.
        Return pasteBottomRow

    End Function

    ''' <summary>
    ''' 記録されている列番号に対応する列記号を返します。
    ''' </summary>
    ''' <param name="cValue">変換する列番号を指定します。</param>
    ''' <returns>記録されている列番号に対応する列記号</returns>
    ''' <remarks></remarks>
    Private Function ConvertC1ToA1(ByVal cValue As Integer) As String
        ' Converts a 1-based column number to letters: (c - 1) \ 26 gives the first letter, and
        ' the rest gives the second. 29 gives pre 1 and next 3, "AC"; 26 gives pre 0 and next 26,
        ' "Z"; 52 gives "AZ". Only two letters are produced, so results hold for columns 1 to 702,
        ' and 0 returns an empty string.
        Dim retStr As String = ""
        Dim preVal As Integer = 0
        Dim nextVal As Integer = 0

        preVal = (cValue - 1) \ 26
        nextVal = cValue - (preVal * 26)
        If preVal > 0 Then
            retStr = Chr(preVal + 64)
        End If
        If nextVal > 0 Then
            retStr = retStr + Chr(nextVal + 64)
        End If
        Return retStr
    End Function


#End Region

End Class
End Namespace
