' Builds the standard construction-status report by copying an Excel template to the output path,
' assembling the report sheets inside that copy through late-bound Excel automation, and then
' filling them through the in-memory ExcelBook model. CreateFile drives the whole run: it copies
' the template, dispatches each selected sheet name to its MakeSheet routine, deletes every sheet
' whose name is not one of the report sheet names, moves the kept sheets into enum order, saves,
' and then runs UpdateVirtualExcelSheets. _makeSheetNames is the shared table that links sheet
' selection, dispatch, deletion and ordering. MakeSheet_0 stacks row blocks from hidden template
' sheets into one printable sheet. Any failure deletes the output file and returns False.
Option Strict On
Option Explicit On
Imports Belsara.ExcelLateBinding
Imports Belsara.VirtualExcel
Imports Belsara.FixedDataObjects

Namespace Belsara.PrintDocumentObjects
    <Serializable()>
    Partial Public Class PrintDocumentOfConstructionReport_Std
        Inherits PrintDocumentExportBase

        ''' <summary>
        ''' Maps each report section to its output sheet name. The same names decide which MakeSheet
        ''' routine runs, which sheets survive the cleanup pass, and the final sheet order. Sorting
        ''' by enum value lets CreateFile reach an entry from its numeric value.
        ''' </summary>
        Private _makeSheetNames As New SortedDictionary(Of sheetSeq, String)
        ''' <summary>
        ''' Holds the Excel version string that CreateFile reads. MakeSheet_0 passes it to
        ''' OffsetFormatConditionRows, so it must be set before any MakeSheet routine runs.
        ''' </summary>
        Private _excelVersion As String = ""

        ''' <summary>
        ''' Loads the fixed section-to-sheet-name table. The names must match both the sheet names
        ''' of the selected sheets and the names the MakeSheet routines give their output sheets.
        ''' </summary>
        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection)
            _makeSheetNames.Clear()
            _makeSheetNames.Add(sheetSeq.基礎配筋工事, "基礎配筋工事の完了時")
            _makeSheetNames.Add(sheetSeq.中間階床躯体工事, "中間階床の躯体工事の完了時")
            _makeSheetNames.Add(sheetSeq.屋根工事, "屋根工事の完了時")
            _makeSheetNames.Add(sheetSeq.屋根工事_免震, "屋根工事の完了時(免震建築物)")
            _makeSheetNames.Add(sheetSeq.下地張り_表紙, "下地張り直前工事（表紙）")
            _makeSheetNames.Add(sheetSeq.下地張り_住棟, "下地張り直前工事（住棟第一面）")
            _makeSheetNames.Add(sheetSeq.下地張り_住戸, "下地張り直前工事（住戸）")
            _makeSheetNames.Add(sheetSeq.竣工時_住棟, "竣工時（住棟）")
            _makeSheetNames.Add(sheetSeq.竣工時_住戸, "竣工時（住戸）")
            _makeSheetNames.Add(sheetSeq.特定測定物質, "6-3特定測定物質")
            _makeSheetNames.Add(sheetSeq.施工状況確認書, "施工状況確認書")
            Me.Text = "施工状況報告書【標準様式】"
        End Sub

        Public Overrides ReadOnly Property TemplateFileName() As String
            Get
                Return "施工状況報告書（標準）.xls"
            End Get
        End Property

        Public Overrides ReadOnly Property PaperSizeName() As String
            Get
                Return "A4"
            End Get
        End Property

        ''' <summary>
        ''' Holds the sheets chosen for output. AppendSheetUpdaters reads this list, so it must be
        ''' set before CreateFile is called.
        ''' </summary>
        Public Overrides Property SelectedSheets() As System.Collections.Generic.List(Of PrintSheetBase)
            Get
                Return _selectedSheets
            End Get
            Set(ByVal value As System.Collections.Generic.List(Of PrintSheetBase))
                _selectedSheets = value
            End Set
        End Property

        ''' <summary>
        ''' Registers each selected sheet under its SheetName. CreateFile later matches these names
        ''' against _makeSheetNames to choose which sheets to build.
        ''' </summary>
        Protected Overrides Sub AppendSheetUpdaters(ByVal sheetUpdaters As PrintDocumentBase.SheetUpdaterCollection)
            For Each tempSelSheet As PrintSheetBase In _selectedSheets
                sheetUpdaters.Add(tempSelSheet.SheetName, tempSelSheet)
            Next
        End Sub

        ''' <summary>
        ''' ファイルを作成する
        ''' </summary>
        ''' <param name="outputFilePath">作成するファイル</param>
        ''' <param name="progressChangedArgment">通知するメッセージ</param>
        ''' <param name="removeFreeSheet">フリーシートを消すかどうかのフラグ</param>
        ''' <param name="removeSheets">リストに該当するシートを削除する</param>
        ''' <returns>成否</returns>
        Public Overrides Function CreateFile(ByVal outputFilePath As String, _
                                             ByVal progressChangedArgment As Object, _
                                             Optional ByVal removeFreeSheet As Boolean = True, _
                                             Optional ByVal removeSheets As List(Of String) = Nothing) As Boolean
            '出力ファイル名称の設定
            Dim ret As Boolean = True
            Dim sFile As String = outputFilePath
            Dim sTempFile As String = Me.TemplateFilePath

            '一旦テンプレートファイルをターゲットにコピー
            Try
                ' Overwrites any existing file at the target path. All later Excel work edits this
                ' copy and never the template itself.
                System.IO.File.Copy(sTempFile, sFile, True)
            Catch ex As Exception
                Dim msg As String = Me.FileName & " をコピーできませんでした。" & ControlChars.CrLf & ControlChars.CrLf & ex.Message
                MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ret = False
            End Try

            Dim sheetUpdaters As New PrintDocumentBase.SheetUpdaterCollection
            ' Assembly is skipped entirely when the copy failed, so ret stays False and the
            ' cleanup at the end runs.
            If ret = True Then
                '更新用シート集合を取得する
                Me.AppendSheetUpdaters(sheetUpdaters)

                '-Sheet作成------------------------------------------------------------------------
                Dim xls As New Belsara.ExcelLateBinding.Excel
                ' Turns off Excel prompts so that the later sheet deletions run without dialogs.
                ' Screen updates are also turned off for the batch edits.
                xls.DisplayAlerts = False
                xls.ScreenUpdating = False
                _excelVersion = xls.Version
                ' The version is parsed with the invariant culture so that its decimal point reads
                ' the same under any locale. A version number below 12 stops the run.
                If Decimal.Parse(_excelVersion, System.Globalization.CultureInfo.InvariantCulture) < 12 Then
                    Dim msg As String = "Microsoft Excel2007以降をお使い下さい。" & vbCrLf & _
                                        "処理を中止します。"
                    MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    xls.Quit()
                    If System.IO.File.Exists(sFile) Then
                        System.IO.File.Delete(sFile)
                    End If
                    ' This return happens before the Try block opens, so Excel is quit and the
                    ' copied file is deleted here by hand.
                    Return False
                End If

                Dim xlwbs As WorkBooks = Nothing
                Dim xlwb As WorkBook = Nothing
                Dim xlws As WorkSheets = Nothing
                Dim srcindex As Integer = 0
                Dim make_flg As Boolean = False
                ' The Finally block releases the sheets, workbook, workbooks and Excel objects in
                ' that order, whether or not the assembly succeeded.
                Try
                xlwbs = xls.WorkBooks
                xlwb = xlwbs.Open(sFile)
                xlws = xlwb.WorkSheets()
                ' make_flg is True when a MakeSheet routine reported failure, because each call
                ' stores the negated result. The loop stops at the first failure, so later
                ' selected sheets are not built.
                For Each updater As PrintDocumentBase.SheetUpdater In sheetUpdaters
                    Select Case updater.SheetName
                        Case _makeSheetNames(sheetSeq.基礎配筋工事)
                            make_flg = Not MakeSheet_0(xlws, _makeSheetNames(sheetSeq.基礎配筋工事))
                        Case _makeSheetNames(sheetSeq.中間階床躯体工事)
                            make_flg = Not MakeSheet_1(xlws, _makeSheetNames(sheetSeq.中間階床躯体工事))
                        Case _makeSheetNames(sheetSeq.屋根工事)
                            make_flg = Not MakeSheet_2(xlws, _makeSheetNames(sheetSeq.屋根工事))
                            ' The roof section also builds its seismic-isolation variant sheet,
                            ' but only after the plain roof sheet succeeds.
                            If Not make_flg Then
                                make_flg = Not MakeSheet_2_1(xlws, _makeSheetNames(sheetSeq.屋根工事_免震))
                            End If
                        Case _makeSheetNames(sheetSeq.下地張り_表紙)
                            make_flg = Not MakeSheet_3(xlws, _makeSheetNames(sheetSeq.下地張り_表紙))
                        Case _makeSheetNames(sheetSeq.下地張り_住棟)
                            make_flg = Not MakeSheet_4(xlws, _makeSheetNames(sheetSeq.下地張り_住棟))
                        Case _makeSheetNames(sheetSeq.下地張り_住戸)
                            make_flg = Not MakeSheet_5(xlws, _makeSheetNames(sheetSeq.下地張り_住戸))
                        Case _makeSheetNames(sheetSeq.竣工時_住棟)
                            make_flg = Not MakeSheet_6(xlws, _makeSheetNames(sheetSeq.竣工時_住棟))
                        Case _makeSheetNames(sheetSeq.竣工時_住戸)
                            make_flg = Not MakeSheet_7(xlws, _makeSheetNames(sheetSeq.竣工時_住戸))
                        Case _makeSheetNames(sheetSeq.特定測定物質)
                            make_flg = Not MakeSheet_10(xlws, _makeSheetNames(sheetSeq.特定測定物質))
                        Case _makeSheetNames(sheetSeq.施工状況確認書)
                            make_flg = Not MakeSheet_11(xlws, _makeSheetNames(sheetSeq.施工状況確認書))
                    End Select
                    If make_flg = True Then
                        Exit For
                    End If
                Next
                ' The cleanup, reordering and save run only when every dispatched MakeSheet call
                ' succeeded.
                If Not make_flg Then
                    ' The loop runs from the last index down so that deleting a sheet does not
                    ' shift the indices still to be visited. Template source sheets, whose names
                    ' are not in _makeSheetNames, are removed here.
                    For i = xlws.Count - 1 To 0 Step -1
                        Dim xlws2 As WorkSheet = xlws.Item(i)
                        If Not _makeSheetNames.ContainsValue(xlws2.Name) Then
                            xlws2.Delete()
                        End If
                        xlws2.Dispose()
                    Next

                    Dim xlws1 As WorkSheet = Nothing
                    ' Finds the foundation sheet to use as the anchor. Every non-matching wrapper
                    ' is released, so xlws1 is non-Nothing after the loop only when that sheet
                    ' exists.
                    For i = 0 To xlws.Count - 1
                        xlws1 = xlws.Item(i)
                        If xlws1.Name = _makeSheetNames(sheetSeq.基礎配筋工事) Then
                            Exit For
                        End If
                        xlws1.Dispose()
                        xlws1 = Nothing
                    Next
                    ' When the anchor sheet is missing, no sheets are reordered or activated, but
                    ' the workbook is still saved.
                    If xlws1 IsNot Nothing Then
                    ' Each matching sheet is moved directly after the anchor. Walking enum values
                    ' from 11 down to 2 leaves the last-moved sheet, value 2, right after the
                    ' anchor. The other sheets follow in ascending order; for example 2, 3, … 11
                    ' when all of them exist.
                    For n As Integer = 11 To 2 Step -1
                        For i = 0 To xlws.Count - 1
                            Dim tWks As WorkSheet = xlws.Item(i)
                            If tWks.Name = _makeSheetNames(CType(n, sheetSeq)) Then
                                Try
                                    ' A failed move is ignored, and that sheet stays where it was.
                                    tWks.Move(SheetPosition.After, xlws1)
                                Catch ex As Exception
                                End Try
                                tWks.Dispose()
                                Exit For
                            End If
                            tWks.Dispose()
                        Next
                    Next
                    ' Activating the anchor makes the foundation sheet the active sheet in the
                    ' saved workbook.
                    xlws1.Activate()
                    xlws1.Dispose()
                    End If

                    xlwb.Save()
                End If

                Finally
                If xlws IsNot Nothing Then xlws.Dispose()
                If xlwb IsNot Nothing Then xlwb.Close()
                If xlwbs IsNot Nothing Then xlwbs.Dispose()
                If xls IsNot Nothing Then xls.Quit()
                End Try

                ' A MakeSheet failure shows one message for the whole run and marks the result
                ' False. The output file is then deleted at the end.
                If make_flg Then
                    Dim msg As String = "テンプレートの合成に失敗しました。"
                    MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ret = False
                End If

                ' The second phase reopens the assembled file through the in-memory ExcelBook. It
                ' fills the same sheetUpdaters that drove the assembly.
                If ret Then
                    Dim excelBook As New ExcelBook()
                    excelBook.Open(sFile)

                    Try
                        ' An update failure reports the error and sets ret to False. The book is
                        ' still closed and disposed below, and the file is then deleted.
                        Me.UpdateVirtualExcelSheets(excelBook, sheetUpdaters, progressChangedArgment)
                    Catch ex As Exception
                        Dim msg As String = "'" & Me.FileName & "' を正しく出力できませんでした。" & ControlChars.CrLf & ControlChars.CrLf & ex.Message
                        MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ret = False
                    End Try

                    Dim sheetNames As New SheetNameWithPageCountCollection

                    For Each sht As VirtualExcel.ExcelSheet In excelBook.Sheets
                        sheetNames.Add(sht.Text, sht.PageCount)
                    Next

                    ' The first sheet is activated before closing, when the book has any sheets.
                    If excelBook.Sheets.Count > 0 Then
                        excelBook.Sheets.ItemAt(0).Activate()
                    End If

                    excelBook.Close()
                    excelBook.Dispose()
                    excelBook = Nothing
                End If
            End If
            ' This step is the single cleanup point for every failure after the copy. The result
            ' file exists only when the method returns True.
            If ret = False AndAlso System.IO.File.Exists(sFile) Then
                System.IO.File.Delete(sFile)
            End If

            Return ret
        End Function

        ''' <summary>
        ''' Builds the foundation-reinforcement sheet. It copies the cover template sheet to the
        ''' end, renames it sheetName, and stacks row blocks from the other template sheets below
        ''' the cover's marker row: heading, body part one, footer, heading, body part two, footer.
        ''' Marker cells in column 1 ("#999" ends a block, "#9999" ends a page or the usable width)
        ''' set how many rows each copy takes. It returns False when a needed template sheet is
        ''' missing.
        ''' </summary>
        Private Function MakeSheet_0(ByVal tempWorkSheets As WorkSheets, _
                                              ByVal sheetName As String) As Boolean
            Dim templWs As WorkSheet = Nothing
            Dim targetWs As WorkSheet = Nothing
            ' Maps each needed template sheet ID to its current index in tempWorkSheets. Indices
            ' stay valid later because the new sheet is appended after all existing sheets.
            Dim tempWsIndexDic As New Dictionary(Of SheetID, Integer)

            '必要なテンプレートシートの
            For Each sample As SheetID In [Enum].GetValues(GetType(SheetID))
                ' Only SheetID values from 51 to 55 are looked up. A missing one aborts with a
                ' warning before anything is copied.
                If CInt(sample) >= 51 AndAlso CInt(sample) <= 55 Then
                    Dim found As Boolean = False
                    For i = 0 To tempWorkSheets.Count - 1
                        templWs = tempWorkSheets.Item(i)
                        ' A template sheet is matched when its name ends with "+" followed by the
                        ' ID number. The first match wins, so duplicate suffixes resolve to the
                        ' lowest index.
                        If templWs.Name.EndsWith("+" & (CInt(sample)).ToString()) Then
                            tempWsIndexDic.Add(sample, i)
                            found = True
                            templWs.Dispose()
                            Exit For
                        Else
                            If templWs IsNot Nothing Then templWs.Dispose()
                        End If
                    Next i
                    If Not found Then
                        MessageBox.Show("テンプレートシートが見つかりません。", "シート合成エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        If templWs IsNot Nothing Then
                            templWs.Dispose()
                        End If
                        MakeSheet_0 = False
                        Exit Function
                    End If
                End If
            Next
            If templWs IsNot Nothing Then templWs.Dispose()

            '#### シートのコピー ############
            ' ##ヘッダシート
            Dim work_Ws As WorkSheet
            Dim base_Ws = tempWorkSheets.Item(tempWsIndexDic(SheetID.基礎_表紙))
            ' Copying after the current last sheet makes the new sheet the last one, so index
            ' Count - 1 picks it up right after the copy.
            Dim after_ws = tempWorkSheets.Item(tempWorkSheets.Count - 1)
            base_Ws.Copy(after_ws, SheetPosition.After)
            work_Ws = Nothing
            targetWs = tempWorkSheets.Item(tempWorkSheets.Count - 1)
            base_Ws.Dispose()
            after_ws.Dispose()

            '#### シートの結合 ############
            With targetWs
                '基礎工事
                .Name = sheetName
                .Activate()
                Dim pageSetup = .PageSetup
                ' The print area is cleared while blocks are appended. It is set again from the
                ' final row count at the end.
                pageSetup.PrintArea = ""

                Dim dstStartRowPos As Integer = 0
                Dim endColumn As Integer = 0
                Dim srcKoushuRowStartPos As Integer = 0
                Dim srcKoushuRows As Integer = 0
                Dim koushu_count As Integer = 0
                Dim purposeRowNum As Integer = 0
                Dim useRangeVal As Belsara.ExcelLateBinding.Range = Nothing
                Dim range_1 As Belsara.ExcelLateBinding.Range = Nothing
                Dim val2DimAry(,) As Object = Nothing
                Dim srcTotalRowStartPos As Integer = -1
                Dim pageNumStartPos As Integer = 9990
                Dim conditionFormats As Belsara.ExcelLateBinding.FormatConditions = Nothing

                ' The cover's used range is read into one array, scanned, and written back in a
                ' single call. This avoids one automation round trip per cell.
                range_1 = .UsedRange
                val2DimAry = CType(range_1.Value, Object(,))
                ' Row 1 holds a "#9999" marker whose column sets the usable width. A marker in
                ' column 40 gives endColumn 39, and no marker leaves endColumn at 0.
                For co As Integer = 1 To val2DimAry.GetLength(1)
                    If Not val2DimAry(1, co) Is Nothing AndAlso val2DimAry(1, co).ToString() = "#9999" Then
                        val2DimAry(1, co) = ""
                        endColumn = co - 1
                        Exit For
                    End If
                Next
                ' The first "#9999" in column 1 becomes the first page marker. With the start
                ' value 9990 it becomes "#9991", and blocks start on the row below it.
                For r As Integer = 1 To val2DimAry.GetLength(0)
                    If Not val2DimAry(r, 1) Is Nothing AndAlso val2DimAry(r, 1).ToString() = "#9999" Then
                        pageNumStartPos += 1
                        val2DimAry(r, 1) = "#" & pageNumStartPos.ToString()
                        dstStartRowPos = r + 1
                        Exit For
                    End If
                Next
                range_1.Value = val2DimAry
                val2DimAry = Nothing
                range_1.Dispose()

                ' The heading template is optional in this check; without it, the page setup and
                ' target sheet are released and False is returned.
                If tempWsIndexDic.ContainsKey(SheetID.基礎_見出し) Then
                    srcTotalRowStartPos = tempWsIndexDic(SheetID.基礎_見出し)
                Else
                    pageSetup.Dispose()
                    .Dispose()
                    MakeSheet_0 = False
                    Exit Function
                End If
                '見出し
                work_Ws = tempWorkSheets.Item(srcTotalRowStartPos)

                ' The heading block runs from row 1 through the first "#999" row. Its height is
                ' kept in srcKoushuRowStartPos so the second heading copy can reuse it.
                range_1 = work_Ws.UsedRange()
                val2DimAry = CType(range_1.Value, Object(,))
                range_1.Dispose()
                For r As Integer = 1 To val2DimAry.GetLength(0)
                    If Not val2DimAry(r, 1) Is Nothing AndAlso val2DimAry(r, 1).ToString() = "#999" Then
                        '   基礎　見出し（１ページ目）
                        srcKoushuRowStartPos = r  '見出し位置
                        Exit For
                    End If
                Next
                range_1 = work_Ws.Rows(1, srcKoushuRowStartPos)
                useRangeVal = .Rows(dstStartRowPos, dstStartRowPos + srcKoushuRowStartPos)
                range_1.Copy(useRangeVal)
                range_1.Dispose()
                useRangeVal.Dispose()
                '感想なし処理
                useRangeVal = .Range(dstStartRowPos, 1, dstStartRowPos + srcKoushuRowStartPos, endColumn)
                val2DimAry = CType(useRangeVal.Value, Object(,))
                For r1 As Integer = 1 To val2DimAry.GetLength(0)
                    If Not val2DimAry(r1, 1) Is Nothing AndAlso val2DimAry(r1, 1).ToString() = "#999" Then
                        val2DimAry(r1, 1) = ""
                    End If
                Next
                useRangeVal.Value = val2DimAry
                val2DimAry = Nothing
                work_Ws.Dispose()
                range_1.Dispose()
                useRangeVal.Dispose()

                ' Advancing by the block height makes the next block start directly below the one
                ' just pasted.
                dstStartRowPos += (srcKoushuRowStartPos)

                If tempWsIndexDic.ContainsKey(SheetID.基礎_基礎_2016) Then
                    srcTotalRowStartPos = tempWsIndexDic(SheetID.基礎_基礎_2016)
                Else
                    Return False
                End If
                work_Ws = tempWorkSheets.Item(srcTotalRowStartPos)

                range_1 = work_Ws.UsedRange()
                val2DimAry = CType(range_1.Value, Object(,))
                range_1.Dispose()
                ' Body part one ends at the first "#999" row of the 2016 body template. That row
                ' number is kept in srcKoushuRows because part two starts right after it.
                For r As Integer = 1 To val2DimAry.GetLength(0)
                    If Not val2DimAry(r, 1) Is Nothing AndAlso val2DimAry(r, 1).ToString() = "#999" Then
                        '   基礎　ピッチ、基礎　プレーン基礎（ページ）（第一面）　　外周等分布荷重
                        srcKoushuRows = r
                        Exit For
                    End If
                Next
                range_1 = work_Ws.Rows(1, srcKoushuRows)
                useRangeVal = .Rows(dstStartRowPos, dstStartRowPos + srcKoushuRows)
                range_1.Copy(useRangeVal)
                range_1.Dispose()
                useRangeVal.Dispose()
                '項目の選択（スキップ処理)
                useRangeVal = .Range(dstStartRowPos, 1, dstStartRowPos + srcKoushuRows, endColumn)
                ' Conditional formats in the pasted rows are handed to OffsetFormatConditionRows
                ' with the destination start row. This happens only when the rows carry any.
                conditionFormats = useRangeVal.FormatConditions
                If conditionFormats.Count > 0 Then
                    OffsetFormatConditionRows(_excelVersion, dstStartRowPos, conditionFormats)
                End If
                conditionFormats.Dispose()
                val2DimAry = CType(useRangeVal.Value, Object(,))
                ' Evaluation items that are not selected in the document are blanked by their
                ' label in column 2. Label "1-2", "1-4" or "1-5" clears that cell, column 2 of the
                ' next row, and columns 5, 6 and 9 two rows down. The code relies on those rows
                ' lying inside the read range.
                For r As Integer = 1 To val2DimAry.GetLength(0)
                    If Not val2DimAry(r, 1) Is Nothing AndAlso val2DimAry(r, 1).ToString() = "#999" Then
                        val2DimAry(r, 1) = ""
                    End If
                    If Not Document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_2).Selected Then
                        If Not val2DimAry(r, 2) Is Nothing AndAlso val2DimAry(r, 2).ToString() = "1-2" Then
                            val2DimAry(r, 2) = ""
                            val2DimAry(r + 1, 2) = ""
                            val2DimAry(r + 2, 5) = ""
                            val2DimAry(r + 2, 6) = ""
                            val2DimAry(r + 2, 9) = ""
                        End If
                    End If
                    If Not Document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_4).Selected Then
                        If Not val2DimAry(r, 2) Is Nothing AndAlso val2DimAry(r, 2).ToString() = "1-4" Then
                            val2DimAry(r, 2) = ""
                            val2DimAry(r + 1, 2) = ""
                            val2DimAry(r + 2, 5) = ""
                            val2DimAry(r + 2, 6) = ""
                            val2DimAry(r + 2, 9) = ""
                        End If
                    End If
                    ' Item "1-5" also clears columns 2 and 3 three rows below its label, so at
                    ' least three rows must follow it.
                    If Not Document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_5).Selected Then
                        If Not val2DimAry(r, 2) Is Nothing AndAlso val2DimAry(r, 2).ToString() = "1-5" Then
                            val2DimAry(r, 2) = ""
                            val2DimAry(r + 1, 2) = ""
                            val2DimAry(r + 2, 5) = ""
                            val2DimAry(r + 2, 6) = ""
                            val2DimAry(r + 2, 9) = ""
                            val2DimAry(r + 3, 2) = ""
                            val2DimAry(r + 3, 3) = ""
                        End If
                    End If
                Next
                useRangeVal.Value = val2DimAry
                val2DimAry = Nothing
                work_Ws.Dispose()
                range_1.Dispose()
                useRangeVal.Dispose()

                dstStartRowPos += (srcKoushuRows)

                If tempWsIndexDic.ContainsKey(SheetID.基礎_脚注部) Then
                    srcTotalRowStartPos = tempWsIndexDic(SheetID.基礎_脚注部)
                Else
                    Return False
                End If
                work_Ws = tempWorkSheets.Item(srcTotalRowStartPos)

                range_1 = work_Ws.UsedRange()
                val2DimAry = CType(range_1.Value, Object(,))
                range_1.Dispose()
                ' The footer block ends at its "#9999" row. Its height is kept in purposeRowNum so
                ' the second footer copy can reuse it.
                For r As Integer = 1 To val2DimAry.GetLength(0)
                    If Not val2DimAry(r, 1) Is Nothing AndAlso val2DimAry(r, 1).ToString() = "#9999" Then
                        purposeRowNum = r
                        Exit For
                    End If
                Next

                range_1 = work_Ws.Rows(1, purposeRowNum)
                useRangeVal = .Rows(dstStartRowPos, dstStartRowPos + purposeRowNum)
                range_1.Copy(useRangeVal)
                range_1.Dispose()
                useRangeVal.Dispose()
                useRangeVal = .Range(dstStartRowPos, 1, dstStartRowPos + purposeRowNum, endColumn)
                val2DimAry = CType(useRangeVal.Value, Object(,))
                ' Each footer's "#9999" takes the next page number. The cover gets "#9991", this
                ' footer "#9992" and the final footer "#9993".
                For r As Integer = 1 To val2DimAry.GetLength(0)
                    If Not val2DimAry(r, 1) Is Nothing AndAlso val2DimAry(r, 1).ToString() = "#9999" Then
                        pageNumStartPos += 1
                        val2DimAry(r, 1) = "#" & pageNumStartPos.ToString()
                        Exit For
                    End If
                Next
                useRangeVal.Value = val2DimAry
                val2DimAry = Nothing
                work_Ws.Dispose()
                range_1.Dispose()
                useRangeVal.Dispose()

                dstStartRowPos += (purposeRowNum)

                ' The heading is copied a second time using the height found for the first copy.
                srcTotalRowStartPos = tempWsIndexDic(SheetID.基礎_見出し)
                work_Ws = tempWorkSheets.Item(srcTotalRowStartPos)
                range_1 = work_Ws.Rows(1, srcKoushuRowStartPos)
                useRangeVal = .Rows(dstStartRowPos, dstStartRowPos + srcKoushuRowStartPos)
                range_1.Copy(useRangeVal)
                range_1.Dispose()
                useRangeVal.Dispose()
                useRangeVal = .Range(dstStartRowPos, 1, dstStartRowPos + srcKoushuRowStartPos, endColumn)
                val2DimAry = CType(useRangeVal.Value, Object(,))

                For r1 As Integer = 1 To val2DimAry.GetLength(0)
                    If Not val2DimAry(r1, 1) Is Nothing AndAlso val2DimAry(r1, 1).ToString() = "#999" Then
                        val2DimAry(r1, 1) = ""
                    End If
                Next
                ' Only the first "（住棟第一面）" cell in the second heading is changed to "（住棟第二面）".
                ' Both loops stop after that one replacement.
                For r1 As Integer = 1 To val2DimAry.GetLength(0)
                    Dim stopFlg = False
                    For c1 As Integer = 1 To val2DimAry.GetLength(1)
                        If Not val2DimAry(r1, c1) Is Nothing AndAlso val2DimAry(r1, c1).ToString() = "（住棟第一面）" Then
                            val2DimAry(r1, c1) = "（住棟第二面）"
                            stopFlg = True
                            Exit For
                        End If
                    Next
                    If stopFlg Then
                        Exit For
                    End If
                Next
                useRangeVal.Value = val2DimAry
                val2DimAry = Nothing
                work_Ws.Dispose()
                range_1.Dispose()
                useRangeVal.Dispose()

                dstStartRowPos += (srcKoushuRowStartPos)

                srcTotalRowStartPos = tempWsIndexDic(SheetID.基礎_基礎_2016)
                work_Ws = tempWorkSheets.Item(srcTotalRowStartPos)
                range_1 = work_Ws.UsedRange()
                val2DimAry = CType(range_1.Value, Object(,))
                range_1.Dispose()
                ' Body part two starts on the row after part one's marker. It runs through the
                ' next "#999" row, inclusive. With markers at rows 20 and 35, it starts at 21 and
                ' koushu_count becomes 15. Without a second marker, it runs to the end of the used
                ' range.
                srcKoushuRowStartPos = srcKoushuRows + 1  '基礎　プレーン基礎（ページ）（第二面）　　外周等分布荷重
                koushu_count = 0
                For r As Integer = srcKoushuRowStartPos To val2DimAry.GetLength(0)
                    koushu_count += 1
                    If Not val2DimAry(r, 1) Is Nothing AndAlso val2DimAry(r, 1).ToString() = "#999" Then
                        Exit For
                    End If
                Next
                ' Part two is copied from its own start row in the template, not from row 1, and
                ' is pasted at the current destination row.
                range_1 = work_Ws.Rows(srcKoushuRowStartPos, srcKoushuRowStartPos + koushu_count)
                useRangeVal = .Rows(dstStartRowPos, dstStartRowPos + koushu_count)
                range_1.Copy(useRangeVal)
                range_1.Dispose()
                useRangeVal.Dispose()
                '項目の選択（スキップ処理)
                useRangeVal = .Range(dstStartRowPos, 1, dstStartRowPos + koushu_count, endColumn)
                conditionFormats = useRangeVal.FormatConditions
                If conditionFormats.Count > 0 Then
                    OffsetFormatConditionRows(_excelVersion, dstStartRowPos, conditionFormats)
                End If
                conditionFormats.Dispose()
                val2DimAry = CType(useRangeVal.Value, Object(,))
                For r As Integer = 1 To val2DimAry.GetLength(0)
                    If Not val2DimAry(r, 1) Is Nothing AndAlso val2DimAry(r, 1).ToString() = "#999" Then
                        val2DimAry(r, 1) = ""
                    End If
                    If Not Document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_2).Selected Then
                        If Not val2DimAry(r, 2) Is Nothing AndAlso val2DimAry(r, 2).ToString() = "1-2" Then
                            val2DimAry(r, 2) = ""
                            val2DimAry(r + 1, 2) = ""
                            val2DimAry(r + 2, 5) = ""
                            val2DimAry(r + 2, 6) = ""
                            val2DimAry(r + 2, 9) = ""
                        End If
                    End If
                    If Not Document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_4).Selected Then
                        If Not val2DimAry(r, 2) Is Nothing AndAlso val2DimAry(r, 2).ToString() = "1-4" Then
                            val2DimAry(r, 2) = ""
                            val2DimAry(r + 1, 2) = ""
                            val2DimAry(r + 2, 5) = ""
                            val2DimAry(r + 2, 6) = ""
                            val2DimAry(r + 2, 9) = ""
                        End If
                    End If
                    If Not Document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_5).Selected Then
                        If Not val2DimAry(r, 2) Is Nothing AndAlso val2DimAry(r, 2).ToString() = "1-5" Then
                            val2DimAry(r, 2) = ""
                            val2DimAry(r + 1, 2) = ""
                            val2DimAry(r + 2, 5) = ""
                            val2DimAry(r + 2, 6) = ""
                            val2DimAry(r + 2, 9) = ""
                            val2DimAry(r + 3, 2) = ""
                            val2DimAry(r + 3, 3) = ""
                        End If
                    End If
                Next
                useRangeVal.Value = val2DimAry
                val2DimAry = Nothing
                work_Ws.Dispose()
                range_1.Dispose()
                useRangeVal.Dispose()
                dstStartRowPos += (koushu_count)
                work_Ws.Dispose()

                '２ページ目以降コピー
                srcTotalRowStartPos = tempWsIndexDic(SheetID.基礎_脚注部)
                ' The footer is copied again using the height found for the first footer, and it
                ' receives the next page marker.
                work_Ws = tempWorkSheets.Item(srcTotalRowStartPos)
                range_1 = work_Ws.Rows(1, purposeRowNum)
                useRangeVal = .Rows(dstStartRowPos, dstStartRowPos + purposeRowNum)
                range_1.Copy(useRangeVal)
                range_1.Dispose()
                useRangeVal.Dispose()
                useRangeVal = .Range(dstStartRowPos, 1, dstStartRowPos + purposeRowNum, endColumn)
                val2DimAry = CType(useRangeVal.Value, Object(,))
                For r As Integer = 1 To val2DimAry.GetLength(0)
                    If Not val2DimAry(r, 1) Is Nothing AndAlso val2DimAry(r, 1).ToString() = "#9999" Then
                        pageNumStartPos += 1
                        val2DimAry(r, 1) = "#" & pageNumStartPos.ToString()
                        Exit For
                    End If
                Next
                useRangeVal.Value = val2DimAry
                val2DimAry = Nothing
                work_Ws.Dispose()
                range_1.Dispose()
                useRangeVal.Dispose()
                dstStartRowPos += (purposeRowNum)
                work_Ws.Dispose()

                ' The sheet is protected only after every block and value edit has been written.
                .Protect()

                ' The print area runs from A1 to column endColumn on row dstStartRowPos - 1, the
                ' last row written. For example, a destination row of 120 ends the area on row
                ' 119.
                Dim a1x As String = ConvertC1ToA1(endColumn)
                Dim ampstr As String = a1x & (dstStartRowPos - 1).ToString()
                pageSetup.PrintArea = "A1:" & ampstr
                pageSetup.Dispose()
                .Dispose()
            End With

            Return True
        End Function

    End Class
End Namespace
