Option Explicit On


Imports Belsara.FixedDataObjects
Imports Belsara.PrintDocumentObjects
Imports Belsara.PrintDocumentObjects.PrintDocumentOfConstructionReport_Std
Imports Belsara.ExcelLateBinding


Namespace Belsara.PrintDocumentObjects
    Partial Public Class PrintDocumentOfConstructionReport_Std
        Inherits PrintDocumentExportBase

        ''' <summary>
        ''' Builds the sheet in place on the heading template, renamed to sheetName. Blocks go in a
        ''' fixed order: 表示事項２ (only if 火災2_7 is selected), 表示事項４ with 4_1 (always), 4_4, 表示事項５
        ''' (always), the 8 group, then 9_1. A footer closes every page. Returns False when a
        ''' template sheet cannot be found.
        ''' </summary>
        Private Function MakeSheet_5(ByVal tempWorkSheets As WorkSheets, ByVal sheetName As String) As Boolean

            ' Index into tempWorkSheets for whichever template is about to be read. Each lookup
            ' overwrites it, so its value only holds right after the assignment that precedes each
            ' Item call.
            Dim selectSheetIndex As Integer

            ' Maps each template SheetID to its position in tempWorkSheets. Renaming the heading
            ' sheet later does not affect these positions. Adding, deleting or moving sheets in
            ' tempWorkSheets would.
            Dim CurSubSheetIndex As Dictionary(Of SheetID, Integer) = New Dictionary(Of SheetID, Integer)
            ' Declared outside the loops so that the not-found path and the code after the scan
            ' can still reach the wrapper that the last inner pass left behind.
            Dim tempWorkSheet As WorkSheet = Nothing

            ' Enum members outside the Case range fall through the Select with no effect, so the
            ' dictionary ends up holding only template positions. Each in-range member walks the
            ' sheets from the start until its own match.
            For Each sheet As SheetID In [Enum].GetValues(GetType(SheetID))
                Select Case sheet
                    ' A Select Case range on an enum compares the underlying numbers. Every enum
                    ' member between these two bounds must have a template sheet with its
                    ' "+number" suffix, or the build stops here.
                    Case SheetID.下地_住戸見出し To SheetID.下地_住戸10
                        ' Reset for each SheetID, so every in-range member must find its own sheet
                        ' and cannot reuse another member's match.
                        Dim found As Boolean = False
                        ' Positions are 0-based here, and the same position is stored and later
                        ' passed back to tempWorkSheets.Item, so no conversion is needed where the
                        ' dictionary is read.
                        For i As Integer = 0 To tempWorkSheets.Count - 1 Step 1
                            ' Each pass fetches a fresh wrapper. It is released either on a match,
                            ' just before Exit For, or at the end of a non-matching pass.
                            tempWorkSheet = tempWorkSheets.Item(i)
                            ' The "+" keeps suffixes apart. A SheetID with value 2 does not match
                            ' a sheet ending in "+12". The first match in sheet order wins.
                            If tempWorkSheet.Name.EndsWith("+" & CInt(sheet).ToString) Then
                                ' Stores the position rather than the sheet object, so this
                                ' wrapper can be released now and the template reopened by index
                                ' each time a block is measured or copied.
                                CurSubSheetIndex.Add(sheet, i)
                                found = True
                                ' Only the index is kept, so the matched wrapper is released
                                ' before the loop is left.
                                tempWorkSheet.Dispose()
                                Exit For
                            End If
                            ' Releases the non-matching sheet before the next pass assigns the
                            ' variable again.
                            If tempWorkSheet IsNot Nothing Then
                                tempWorkSheet.Dispose()
                            End If
                        Next

                        ' Reached only after every sheet in tempWorkSheets was tested without a
                        ' suffix match for the current SheetID.
                        If Not found Then
                            ' This is the only False path that tells the user. Every later False
                            ' return is silent.
                            MessageBox.Show("テンプレートシートが見つかりません。", "シート合成エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            If tempWorkSheet IsNot Nothing Then
                                tempWorkSheet.Dispose()
                            End If
                            ' Nothing has been renamed, cleared or written at this point, so this
                            ' failure leaves the workbook as it was.
                            Return False
                        End If
                End Select
            Next
            If tempWorkSheet IsNot Nothing Then
                tempWorkSheet.Dispose()
            End If

            ' Starts from 0 and is then replaced by the heading template's position from the scan.
            selectSheetIndex = 0
            If CurSubSheetIndex.ContainsKey(SheetID.下地_住戸見出し) Then
                selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸見出し)
            Else
                ' Returns before the rename, so a missing heading entry leaves every template
                ' untouched.
                Return False
            End If

            ' NewSheets is the sheet being built and stays open until the end. SrcSheets is
            ' reassigned and released for every template read.
            Dim NewSheets As WorkSheet = Nothing
            Dim SrcSheets As WorkSheet = Nothing
            ' The output is the heading template itself, so its heading rows are already in place
            ' and only the blocks and footers are appended below.
            NewSheets = tempWorkSheets.Item(selectSheetIndex)
            If NewSheets Is Nothing Then
                ' Also returns before the rename, so no sheet has been changed yet.
                Return False
            End If

            ' Inside this block the members called with a leading dot (Rows, Range, Cells,
            ' UsedRange, Name, Protect) act on the output sheet. Calls through SrcSheets act on a
            ' template.
            With NewSheets
                ' The rename happens before any later check. A False return after this point
                ' leaves the heading template renamed and its print area cleared.
                .Name = sheetName
                ' This PageSetup wrapper is kept for the whole build so the print area can be set
                ' at the very end. It is released just before the sheet itself.
                Dim SheetPageSetup As PageSetup = .PageSetup()
                ' Cleared here and set only at the very end. A build that returns False midway
                ' leaves no print area.
                SheetPageSetup.PrintArea = ""

                ' After the marker scan this is the next free row of the output sheet. Every copy
                ' writes here and then advances it by the number of rows written.
                Dim DstMainBottomPos As Integer = 0 '末尾行 コピー先開始部分
                ' Right edge of the content. It bounds the conditional-format ranges and the print
                ' area, and the column just beyond it receives the page-break cells.
                Dim DstEndPos As Integer = 0 '末尾列 コピー開始部分
                ' Passed to MakeSheet_5_WriteAddPageCount each time a page starts, together with
                ' that page's first row.
                Dim OutputPageCount As Integer = 0 ' 出力ページカウント
                ' Row count of the heading. Every break copies rows 1 to this value of the output
                ' sheet to repeat the heading on the new page.
                Dim DstMainHeight As Integer = 0 '見出し部の行数
                ' Each 表示事項 caption is row 1 of its template. Because that value is 1, SrcPos also
                ' serves as the number of rows a caption adds.
                Dim SrcPos As Integer = 1 'コピー元の見出し行の位置
                ' Row count of the footer template, taken from its "#999" marker. It is used for
                ' every footer copy, including the closing one.
                Dim SrcFootEndPos As Integer = 0 '末尾行 脚注部
                ' Row count of the template scanned most recently. Each block measurement and each
                ' block copy rescans its own sheet to set it.
                Dim SrcEndPos As Integer = 0 '末尾行 コピー元

                Dim SrcTargetRange As Belsara.ExcelLateBinding.Range = Nothing
                Dim DstTargetRange As Belsara.ExcelLateBinding.Range = Nothing

                ' Value arrays read from UsedRange. Each is set to Nothing once its marker scan is
                ' done.
                Dim SrcSheetArray(,) As Object = Nothing
                Dim DstSheetArray(,) As Object = Nothing

                ' Height budget for one page. It is compared with the summed Rows().Height of the
                ' heading, the footer and the blocks placed so far. For example, a 120 heading
                ' plus a 60 footer starts a page at 180. A 300 block brings it to 480. A further
                ' 400 block would make 880, which is over 816, so that block starts a new page.
                Dim SrcMainItemHeight As Single = 816
                ' Summed height of the heading rows. Together with the footer height it is the
                ' starting use of every page.
                Dim SrcHeadHeight As Single = 0.0F
                Dim SrcFootHeight As Single = 0.0F

                ' Height of the caption and block (or blocks) about to be placed. It is reset to
                ' zero before each section is measured.
                Dim SrcMainHeight As Single = 0.0F

                ' Height already used on the current page, counting the heading, the reserved
                ' footer and every block placed since the last break.
                Dim AllMainHeight As Single = 0.0F


                Dim TargetRows As Range = Nothing

                ' True when the section just measured would push the page past SrcMainItemHeight.
                ' It is recomputed before each section that can break.
                Dim PageOver As Boolean = False

                ' Starts at 99990 and is raised before each write. Only the page-break cells
                ' receive it, so the first page carries no such cell.
                Dim adjustedPageCount As Integer = 99990

                ' Conditional formats of a freshly pasted block. It is reread for every block and
                ' released after the offset call.
                Dim CFS As FormatConditions = Nothing

                ' UsedRange().Value is a 1-based two-dimensional array indexed (row, column). The
                ' heading template must carry "#9999" in row 1 to mark the column after the last
                ' content column, and in column 1 to mark the first body row.
                DstTargetRange = .UsedRange()

                '見やすくする為　枠外を見えなくする
                DstSheetArray = DstTargetRange.Value
                ' GetLength(1) is the column count of the array. Row 1 is scanned left to right,
                ' and the first marker ends the scan. If row 1 has no marker, DstEndPos stays 0.
                For yArray As Integer = 1 To DstSheetArray.GetLength(1)
                    ' Empty cells come back as Nothing in the array. They are skipped so that
                    ' ToString is only called on filled cells.
                    If DstSheetArray(1, yArray) IsNot Nothing Then

                        If DstSheetArray(1, yArray).ToString() = "#9999" Then
                            DstSheetArray(1, yArray) = ""
                            ' The marker is cleared and the column before it is the right edge. A
                            ' marker in column 31 gives DstEndPos 30.
                            DstEndPos = yArray - 1
                            Exit For
                        End If
                    End If
                Next
                ' GetLength(0) is the row count. Column 1 is scanned top down. If no marker is
                ' found, DstMainBottomPos and DstMainHeight both stay 0.
                For xNextArray As Integer = 1 To DstSheetArray.GetLength(0)
                    If DstSheetArray(xNextArray, 1) IsNot Nothing Then
                        If DstSheetArray(xNextArray, 1).ToString() = "#9999" Then
                            DstSheetArray(xNextArray, 1) = ""
                            ' The marker row is where the first block is written. A marker in row
                            ' 9 gives heading rows 1–8, DstMainHeight 8 and DstMainBottomPos 9.
                            ' From here on, DstMainBottomPos is always the next free row.
                            DstMainBottomPos = xNextArray
                            DstMainHeight = xNextArray - 1
                            Exit For
                        End If
                    End If
                Next
                ' Writes the cleared markers back to the sheet. Until this runs, the changes exist
                ' only in the array.
                DstTargetRange.Value = DstSheetArray
                ' Measures the heading rows, from row 1 to the row above the first block. With a
                ' marker in row 9 this is rows 1–8, the same count as DstMainHeight.
                TargetRows = .Rows(1, DstMainBottomPos - 1)
                SrcHeadHeight = TargetRows.Height
                TargetRows.Dispose()

                DstSheetArray = Nothing
                ' Only the heading's height and marker positions are needed from here on, so the
                ' array and its range are released.
                DstTargetRange.Dispose()

                ' The footer template is needed both to size the page budget and to close every
                ' page, so it is looked up before any block is placed.
                If CurSubSheetIndex.ContainsKey(SheetID.下地_住戸脚注部) Then
                    selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸脚注部)
                Else
                    ' From this return onward, a False result leaves the output sheet renamed and
                    ' its markers cleared.
                    Return False
                End If

                SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                SrcTargetRange = SrcSheets.UsedRange()
                SrcSheetArray = SrcTargetRange.Value
                ' Only the values are needed for the marker scan, so the range wrapper is released
                ' right after reading them.
                SrcTargetRange.Dispose()
                ' Array positions match sheet rows only when the template's used range starts at
                ' A1. The footer layout depends on this. If no "#999" is found, SrcFootEndPos
                ' stays 0.
                For xNextArray As Integer = 1 To SrcSheetArray.GetLength(0)
                    If SrcSheetArray(xNextArray, 1) IsNot Nothing Then
                        If SrcSheetArray(xNextArray, 1).ToString() = "#999" Then
                            ' The footer template uses "#999", not the heading's "#9999". Only the
                            ' rows above the marker are copied, so this marker is never cleared. A
                            ' marker in row 6 gives a five-row footer.
                            SrcFootEndPos = xNextArray - 1
                            Exit For
                        End If
                    End If
                Next

                ' Measures the footer rows that will be copied. A marker in row 6 measures rows
                ' 1–5.
                TargetRows = SrcSheets.Rows(1, SrcFootEndPos)
                SrcFootHeight = TargetRows.Height

                SrcSheetArray = Nothing
                SrcSheets.Dispose()
                TargetRows.Dispose()

                ' Fixed height of every page. AllMainHeight is reset to this value after each
                ' break.
                AllMainHeight = SrcHeadHeight + SrcFootHeight '繰越し可能高さ

                ' Called once for the first page, starting at row 1, and again after every break
                ' with the new heading's start row.
                MakeSheet_5_WriteAddPageCount(NewSheets, 1, DstEndPos - 1, OutputPageCount)

                '表示事項２
                If Document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_7) Then

                    ' Starts the 表示事項２ measurement from zero, so nothing from an earlier section
                    ' is carried over.
                    SrcMainHeight = 0.0F

                    If CurSubSheetIndex.ContainsKey(SheetID.下地_住戸表示事項２) Then
                        selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸表示事項２)
                    Else
                        Return False
                    End If

                    SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                    ' SrcPos is 1, so this is the single caption row at the top of the 表示事項２
                    ' template.
                    TargetRows = SrcSheets.Rows(SrcPos)

                    SrcMainHeight += TargetRows.Height

                    TargetRows.Dispose()

                    SrcSheets.Dispose()

                    ' The 2_7 block template is looked up separately, because the caption and the
                    ' block come from different sheets.
                    If CurSubSheetIndex.ContainsKey(SheetID.下地_住戸2_7) Then
                        selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸2_7)
                    Else
                        Return False
                    End If

                    SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                    ' The block's UsedRange is read only to find its "#999" row, which marks where
                    ' the copyable rows end.
                    SrcTargetRange = SrcSheets.UsedRange()
                    SrcSheetArray = SrcTargetRange.Value

                    ' SrcEndPos is the number of rows above the "#999" marker in column 1. If a
                    ' template has no such row, SrcEndPos keeps whatever the previous scan left.
                    For xNextArray As Integer = 1 To SrcSheetArray.GetLength(0)
                        If SrcSheetArray(xNextArray, 1) IsNot Nothing Then
                            If SrcSheetArray(xNextArray, 1).ToString() = "#999" Then
                                SrcEndPos = xNextArray - 1
                                Exit For
                            End If
                        End If
                    Next

                    ' The block height covers rows 1 to SrcEndPos. Added to the caption height, it
                    ' is what the fit check below compares.
                    TargetRows = SrcSheets.Rows(1, SrcEndPos)
                    SrcMainHeight += TargetRows.Height

                    TargetRows.Dispose()

                    SrcSheetArray = Nothing
                    SrcTargetRange.Dispose()
                    ' Both templates are closed after measuring and reopened by index for the
                    ' copy, so no wrapper stays open across the fit check.
                    SrcSheets.Dispose()

                    ' Unlike the later blocks, 表示事項２ never triggers a page break. If it does not
                    ' fit, nothing from it is written and AllMainHeight is unchanged. A total of
                    ' exactly 816 still counts as fitting, matching the strict > used by the later
                    ' checks.
                    If AllMainHeight + SrcMainHeight <= SrcMainItemHeight Then

                        ' No ContainsKey check is needed here, because the measurement above has
                        ' already returned False if either key were missing.
                        selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸表示事項２)
                        SrcSheets = tempWorkSheets.Item(selectSheetIndex)
                        ' The caption row is copied whole to the next free row of the output
                        ' sheet.
                        SrcTargetRange = SrcSheets.Rows(SrcPos)
                        DstTargetRange = .Rows(DstMainBottomPos)
                        SrcTargetRange.Copy(DstTargetRange)
                        SrcSheets.Dispose()
                        SrcTargetRange.Dispose()
                        DstTargetRange.Dispose()


                        ' A caption is one row, so the next block starts directly below it.
                        DstMainBottomPos = DstMainBottomPos + SrcPos


                        selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸2_7)
                        SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                        ' Scans the 2_7 sheet again to set SrcEndPos for the copy. Because it
                        ' reads the same sheet, it gives the same count as the measurement scan.
                        SrcTargetRange = SrcSheets.UsedRange()
                        SrcSheetArray = SrcTargetRange.Value

                        For xNextArray As Integer = 1 To SrcSheetArray.GetLength(0)
                            If SrcSheetArray(xNextArray, 1) IsNot Nothing Then
                                If SrcSheetArray(xNextArray, 1).ToString() = "#999" Then
                                    SrcEndPos = xNextArray - 1
                                    Exit For
                                End If
                            End If
                        Next

                        ' The range is released before SrcTargetRange is reused for the row span
                        ' to copy.
                        SrcTargetRange.Dispose()

                        ' Template rows 1 to SrcEndPos are copied so that their first row lands on
                        ' DstMainBottomPos, directly under the caption.
                        SrcTargetRange = SrcSheets.Rows(1, SrcEndPos)
                        DstTargetRange = .Rows(DstMainBottomPos, DstMainBottomPos + SrcEndPos)
                        SrcTargetRange.Copy(DstTargetRange)
                        DstTargetRange.Dispose()


                        ' Conditional formats of the pasted block are offset using the block's
                        ' first destination row. This must run before DstMainBottomPos is advanced
                        ' past the block.
                        DstTargetRange = .Range(DstMainBottomPos, 1, DstMainBottomPos + SrcEndPos, DstEndPos)
                        ' The range spans columns 1 to DstEndPos over the pasted rows, so formats
                        ' beyond the content edge are not touched.
                        CFS = DstTargetRange.FormatConditions
                        ' OffsetFormatConditionRows is only called when the pasted block carries
                        ' conditional formats. It receives the Excel version and the block's first
                        ' destination row.
                        If CFS.Count > 0 Then
                            OffsetFormatConditionRows(_excelVersion, DstMainBottomPos, CFS)
                        End If
                        CFS.Dispose()
                        DstTargetRange.Dispose()

                        SrcTargetRange.Dispose()
                        SrcSheets.Dispose()

                        ' Advancing by the copied row count keeps DstMainBottomPos on the first
                        ' free row.
                        DstMainBottomPos = DstMainBottomPos + SrcEndPos

                        ' Records the caption and block as used space on the current page.
                        AllMainHeight += SrcMainHeight

                    End If

                End If

                '表示事項４
                ''住4_1
                SrcMainHeight = 0.0F

                ' The 表示事項４ caption with 4_1 is written whatever items are selected.
                If CurSubSheetIndex.ContainsKey(SheetID.下地_住戸表示事項４) Then
                    ' The 表示事項４ caption must exist. A missing entry stops the build with the sheet
                    ' already renamed and its print area cleared.
                    selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸表示事項４)
                Else
                    Return False
                End If

                SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                ' Measures the caption row alone. The 4_1 block height is added next, so both are
                ' judged together.
                TargetRows = SrcSheets.Rows(SrcPos)

                SrcMainHeight += TargetRows.Height

                TargetRows.Dispose()

                SrcSheets.Dispose()

                ' Looks up the 4_1 block template, which always follows the 表示事項４ caption.
                If CurSubSheetIndex.ContainsKey(SheetID.下地_住戸4_1) Then
                    selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸4_1)
                Else
                    Return False
                End If

                SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                SrcTargetRange = SrcSheets.UsedRange()
                SrcSheetArray = SrcTargetRange.Value

                ' Sets SrcEndPos for the 4_1 sheet. The copy below rescans the same sheet before
                ' writing.
                For xNextArray As Integer = 1 To SrcSheetArray.GetLength(0)
                    If SrcSheetArray(xNextArray, 1) IsNot Nothing Then
                        If SrcSheetArray(xNextArray, 1).ToString() = "#999" Then
                            SrcEndPos = xNextArray - 1
                            Exit For
                        End If
                    End If
                Next

                ' With a "#999" marker in row 12, rows 1–11 are measured and later copied.
                TargetRows = SrcSheets.Rows(1, SrcEndPos)
                SrcMainHeight += TargetRows.Height

                TargetRows.Dispose()

                SrcSheetArray = Nothing
                SrcTargetRange.Dispose()
                SrcSheets.Dispose()

                ' Checked before anything is written, with the heading and footer already counted,
                ' so a caption and its block move to a new page together and are never split.
                ' There is no second check after the break: a block taller than the budget is
                ' still written whole on the new page.
                PageOver = AllMainHeight + SrcMainHeight > SrcMainItemHeight

                ' The break closes the current page with a footer, repeats the heading, marks the
                ' break and resets the page height, in that order. The same sequence is used
                ' before every later section.
                If PageOver Then

                    'カレントページを閉じる
                    '脚注部
                    selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸脚注部)
                    SrcSheets = tempWorkSheets.Item(selectSheetIndex)
                    SrcTargetRange = SrcSheets.Rows(1, SrcFootEndPos)

                    ' Closes the current page by placing the footer at the next free row. After
                    ' the advance below, DstMainBottomPos is where the repeated heading goes.
                    DstTargetRange = .Rows(DstMainBottomPos, DstMainBottomPos + SrcFootEndPos)
                    SrcTargetRange.Copy(DstTargetRange)
                    DstTargetRange.Dispose()

                    SrcTargetRange.Dispose()
                    SrcSheets.Dispose()

                    ' Advancing by the footer's row count moves DstMainBottomPos to the first row
                    ' of the new page.
                    DstMainBottomPos = DstMainBottomPos + SrcFootEndPos
                    '見出し部
                    SrcTargetRange = .Rows(1, DstMainHeight)
                    DstTargetRange = .Rows(DstMainBottomPos, DstMainBottomPos + DstMainHeight)
                    SrcTargetRange.Copy(DstTargetRange)
                    DstTargetRange.Dispose()
                    SrcTargetRange.Dispose()

                    'ページカウント追加
                    adjustedPageCount += 1
                    ' After the footer copy, DstMainBottomPos is the first row of the new heading.
                    ' This cell is the last footer row of the page just closed, one column right
                    ' of DstEndPos, so it lies outside the print area set at the end. The first
                    ' break writes "#99991", the second "#99992".
                    DstTargetRange = .Cells(DstMainBottomPos - 1, DstEndPos + 1)
                    DstTargetRange.Value = "#" & adjustedPageCount.ToString
                    DstTargetRange.Dispose()

                    'いままでの物にページ数追加
                    MakeSheet_5_WriteAddPageCount(NewSheets, DstMainBottomPos, DstEndPos - 1, OutputPageCount)

                    'ここまでで一行目です。（デフォルトは）
                    DstMainBottomPos = DstMainBottomPos + DstMainHeight

                    ' The new page holds only the heading so far. The footer height is counted in
                    ' advance because every page ends with one.
                    AllMainHeight = SrcHeadHeight + SrcFootHeight

                End If

                ' Written after any break, so the caption lands either under the last block on the
                ' current page or directly below the new heading.
                selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸表示事項４)

                SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                SrcTargetRange = SrcSheets.Rows(SrcPos)

                DstTargetRange = .Rows(DstMainBottomPos)
                ' A one-row copy, matching the single caption row counted in SrcMainHeight.
                SrcTargetRange.Copy(DstTargetRange)

                SrcSheets.Dispose()
                SrcTargetRange.Dispose()
                DstTargetRange.Dispose()

                ' Moves one row down so the 4_1 block starts directly below its caption.
                DstMainBottomPos = DstMainBottomPos + SrcPos


                ' Reopens the 4_1 template by index. Its key was confirmed present during
                ' measurement.
                selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸4_1)

                SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                SrcTargetRange = SrcSheets.UsedRange()
                SrcSheetArray = SrcTargetRange.Value

                ' Rescans the same sheet so that SrcEndPos is set for this copy.
                For xNextArray As Integer = 1 To SrcSheetArray.GetLength(0)
                    If SrcSheetArray(xNextArray, 1) IsNot Nothing Then
                        If SrcSheetArray(xNextArray, 1).ToString() = "#999" Then
                            SrcEndPos = xNextArray - 1
                            Exit For
                        End If
                    End If
                Next

                SrcTargetRange.Dispose()

                ' The source row span matches the measured rows, so the height added to
                ' AllMainHeight below matches what was written.
                SrcTargetRange = SrcSheets.Rows(1, SrcEndPos)
                DstTargetRange = .Rows(DstMainBottomPos, DstMainBottomPos + SrcEndPos)
                SrcTargetRange.Copy(DstTargetRange)
                DstTargetRange.Dispose()

                ' The offset uses DstMainBottomPos before it advances past the block, so it stays
                ' the block's first row.
                DstTargetRange = .Range(DstMainBottomPos, 1, DstMainBottomPos + SrcEndPos, DstEndPos)
                CFS = DstTargetRange.FormatConditions
                If CFS.Count > 0 Then
                    OffsetFormatConditionRows(_excelVersion, DstMainBottomPos, CFS)
                End If
                CFS.Dispose()
                DstTargetRange.Dispose()

                SrcTargetRange.Dispose()
                SrcSheets.Dispose()

                ' Moves the free-row pointer below the 4_1 block, ready for 4_4 or 表示事項５.
                DstMainBottomPos = DstMainBottomPos + SrcEndPos

                ' Counts the 表示事項４ caption and the 4_1 block on whichever page they were written
                ' to.
                AllMainHeight += SrcMainHeight

                'メイン
                ''住4_4
                If Document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.維持4_4) Then
                    ' 4_4 has no caption of its own. It is measured and written as a bare block
                    ' below 4_1, under the 表示事項４ caption.
                    SrcMainHeight = 0.0F

                    ' The 4_4 template is required only when 維持4_4 is selected. Otherwise the
                    ' block and its lookup are skipped.
                    If CurSubSheetIndex.ContainsKey(SheetID.下地_住戸4_4) Then
                        selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸4_4)
                    Else
                        Return False
                    End If

                    SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                    ' Reads the 4_4 block's used range only to find its "#999" end row for
                    ' measuring.
                    SrcTargetRange = SrcSheets.UsedRange()
                    SrcSheetArray = SrcTargetRange.Value

                    For xNextArray As Integer = 1 To SrcSheetArray.GetLength(0)
                        If SrcSheetArray(xNextArray, 1) IsNot Nothing Then
                            If SrcSheetArray(xNextArray, 1).ToString() = "#999" Then
                                SrcEndPos = xNextArray - 1
                                Exit For
                            End If
                        End If
                    Next

                    ' SrcMainHeight here is the 4_4 block alone, because no caption row is added
                    ' for this block.
                    TargetRows = SrcSheets.Rows(1, SrcEndPos)
                    SrcMainHeight += TargetRows.Height

                    TargetRows.Dispose()

                    SrcSheetArray = Nothing
                    SrcTargetRange.Dispose()
                    SrcSheets.Dispose()

                    ' Compares only the 4_4 block. After a break, 4_4 therefore starts the new
                    ' page without a caption above it.
                    PageOver = AllMainHeight + SrcMainHeight > SrcMainItemHeight

                    If PageOver Then

                        'カレントページを閉じる
                        '脚注部
                        selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸脚注部)
                        SrcSheets = tempWorkSheets.Item(selectSheetIndex)
                        SrcTargetRange = SrcSheets.Rows(1, SrcFootEndPos)

                        ' Same page-closing sequence as before 4_1: footer at the free row, then
                        ' the heading repeated below it.
                        DstTargetRange = .Rows(DstMainBottomPos, DstMainBottomPos + SrcFootEndPos)
                        SrcTargetRange.Copy(DstTargetRange)
                        DstTargetRange.Dispose()

                        SrcTargetRange.Dispose()
                        SrcSheets.Dispose()

                        DstMainBottomPos = DstMainBottomPos + SrcFootEndPos
                        '見出し部
                        SrcTargetRange = .Rows(1, DstMainHeight)
                        DstTargetRange = .Rows(DstMainBottomPos, DstMainBottomPos + DstMainHeight)
                        SrcTargetRange.Copy(DstTargetRange)
                        DstTargetRange.Dispose()
                        SrcTargetRange.Dispose()

                        'ページカウント追加
                        adjustedPageCount += 1
                        ' The page-break cell sits on the last row of the footer just written, one
                        ' column right of the content edge.
                        DstTargetRange = .Cells(DstMainBottomPos - 1, DstEndPos + 1)
                        DstTargetRange.Value = "#" & adjustedPageCount.ToString
                        DstTargetRange.Dispose()

                        'いままでの物にページ数追加
                        MakeSheet_5_WriteAddPageCount(NewSheets, DstMainBottomPos, DstEndPos - 1, OutputPageCount)

                        'ここまでで一行目です。（デフォルトは）
                        DstMainBottomPos = DstMainBottomPos + DstMainHeight

                        AllMainHeight = SrcHeadHeight + SrcFootHeight

                    End If

                    ' Reopened for the copy. SrcEndPos is recomputed by the scan that follows.
                    selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸4_4)

                    SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                    SrcTargetRange = SrcSheets.UsedRange()
                    SrcSheetArray = SrcTargetRange.Value

                    For xNextArray As Integer = 1 To SrcSheetArray.GetLength(0)
                        If SrcSheetArray(xNextArray, 1) IsNot Nothing Then
                            If SrcSheetArray(xNextArray, 1).ToString() = "#999" Then
                                SrcEndPos = xNextArray - 1
                                Exit For
                            End If
                        End If
                    Next

                    SrcTargetRange.Dispose()

                    SrcTargetRange = SrcSheets.Rows(1, SrcEndPos)
                    DstTargetRange = .Rows(DstMainBottomPos, DstMainBottomPos + SrcEndPos)
                    ' Copies the 4_4 rows to the free row, directly under 4_1 or under a fresh
                    ' heading.
                    SrcTargetRange.Copy(DstTargetRange)

                    DstTargetRange.Dispose()

                    ' The conditional-format range covers the pasted 4_4 rows across columns 1 to
                    ' DstEndPos.
                    DstTargetRange = .Range(DstMainBottomPos, 1, DstMainBottomPos + SrcEndPos, DstEndPos)
                    CFS = DstTargetRange.FormatConditions
                    If CFS.Count > 0 Then
                        OffsetFormatConditionRows(_excelVersion, DstMainBottomPos, CFS)
                    End If
                    CFS.Dispose()
                    DstTargetRange.Dispose()

                    SrcTargetRange.Dispose()
                    SrcSheets.Dispose()

                    ' Advances past 4_4 so that section 5 starts below it.
                    DstMainBottomPos = DstMainBottomPos + SrcEndPos

                    AllMainHeight += SrcMainHeight

                End If

                '表示事項５
                Dim selectedItem As selectFlg = selectFlg.未選択

                ' 5_1 with 5_2 gives 先尾選択, which writes both blocks. 5_1 alone gives 先頭選択. Without
                ' 5_1 the result is 末尾選択, which writes the 5_2 block whether or not 5_2 is
                ' selected, so section 5 always appears.
                If Document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.温熱5_1) Then
                    ' Reached only when 5_1 is selected. Whether 5_2 is also selected decides if
                    ' one block or two are written.
                    If Document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.温熱5_2) Then
                        selectedItem = selectFlg.先尾選択
                    Else
                        selectedItem = selectFlg.先頭選択
                    End If
                Else
                    ' Reached whenever 5_1 is not selected. Section 5 then shows the 5_2 block
                    ' alone.
                    selectedItem = selectFlg.末尾選択
                End If

                ' Starts section 5's measurement from zero. It will hold the caption plus the
                ' first chosen block.
                SrcMainHeight = 0.0F

                If CurSubSheetIndex.ContainsKey(SheetID.下地_住戸表示事項５) Then
                    selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸表示事項５)
                Else
                    Return False
                End If

                SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                ' Measures the 表示事項５ caption row, which precedes either 5_1 or 5_2.
                TargetRows = SrcSheets.Rows(SrcPos)

                SrcMainHeight += TargetRows.Height

                TargetRows.Dispose()

                SrcSheets.Dispose()
                ' Every selectFlg value set above maps to a sheet here, so t55 does not stay none.
                Dim t55 As SheetID = SheetID.none

                ' Maps the choice to the first block written. Both 先尾選択 and 先頭選択 start with 5_1.
                ' 末尾選択 starts and ends with 5_2.
                Select Case selectedItem
                    Case selectFlg.先尾選択, selectFlg.先頭選択
                        t55 = SheetID.下地_住戸5_1
                    Case selectFlg.末尾選択
                        t55 = SheetID.下地_住戸5_2
                End Select

                ' t55 is checked like any other key. An absent entry stops the build.
                If CurSubSheetIndex.ContainsKey(t55) Then
                    selectSheetIndex = CurSubSheetIndex(t55)
                Else
                    Return False
                End If

                SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                SrcTargetRange = SrcSheets.UsedRange()
                SrcSheetArray = SrcTargetRange.Value

                ' Sets SrcEndPos for the t55 sheet, which is 5_1 or 5_2 depending on the choice
                ' above.
                For xNextArray As Integer = 1 To SrcSheetArray.GetLength(0)
                    If SrcSheetArray(xNextArray, 1) IsNot Nothing Then
                        If SrcSheetArray(xNextArray, 1).ToString() = "#999" Then
                            SrcEndPos = xNextArray - 1
                            Exit For
                        End If
                    End If
                Next

                ' With a 5_1 marker in row 20, rows 1–19 are measured and added to the caption
                ' height.
                TargetRows = SrcSheets.Rows(1, SrcEndPos)
                SrcMainHeight += TargetRows.Height

                TargetRows.Dispose()

                SrcSheetArray = Nothing
                SrcTargetRange.Dispose()
                SrcSheets.Dispose()

                ' The caption and the first section-5 block are judged together, so they move to a
                ' new page as a unit.
                PageOver = AllMainHeight + SrcMainHeight > SrcMainItemHeight

                If PageOver Then

                    'カレントページを閉じる
                    '脚注部
                    selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸脚注部)
                    ' The page is closed the same way as in the earlier sections, and then the
                    ' caption is written below the new heading.
                    SrcSheets = tempWorkSheets.Item(selectSheetIndex)
                    SrcTargetRange = SrcSheets.Rows(1, SrcFootEndPos)

                    DstTargetRange = .Rows(DstMainBottomPos, DstMainBottomPos + SrcFootEndPos)
                    SrcTargetRange.Copy(DstTargetRange)
                    DstTargetRange.Dispose()

                    SrcTargetRange.Dispose()
                    SrcSheets.Dispose()

                    DstMainBottomPos = DstMainBottomPos + SrcFootEndPos
                    '見出し部
                    SrcTargetRange = .Rows(1, DstMainHeight)
                    DstTargetRange = .Rows(DstMainBottomPos, DstMainBottomPos + DstMainHeight)
                    SrcTargetRange.Copy(DstTargetRange)
                    DstTargetRange.Dispose()
                    SrcTargetRange.Dispose()

                    'ページカウント追加
                    adjustedPageCount += 1
                    DstTargetRange = .Cells(DstMainBottomPos - 1, DstEndPos + 1)
                    DstTargetRange.Value = "#" & adjustedPageCount.ToString
                    DstTargetRange.Dispose()

                    'いままでの物にページ数追加
                    MakeSheet_5_WriteAddPageCount(NewSheets, DstMainBottomPos, DstEndPos - 1, OutputPageCount)

                    'ここまでで一行目です。（デフォルトは）
                    DstMainBottomPos = DstMainBottomPos + DstMainHeight

                    AllMainHeight = SrcHeadHeight + SrcFootHeight
                End If

                '表示事項
                selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸表示事項５)

                ' Writes the 表示事項５ caption at the free row, after any break has already been
                ' handled.
                SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                SrcTargetRange = SrcSheets.Rows(SrcPos)

                DstTargetRange = .Rows(DstMainBottomPos)
                SrcTargetRange.Copy(DstTargetRange)

                SrcSheets.Dispose()
                SrcTargetRange.Dispose()
                DstTargetRange.Dispose()

                DstMainBottomPos = DstMainBottomPos + SrcPos

                ' Reopens whichever block t55 chose. Its key was confirmed present during
                ' measurement.
                selectSheetIndex = CurSubSheetIndex(t55)

                SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                SrcTargetRange = SrcSheets.UsedRange()
                SrcSheetArray = SrcTargetRange.Value

                ' Rescans so that SrcEndPos matches the t55 sheet before its rows are copied.
                For xNextArray As Integer = 1 To SrcSheetArray.GetLength(0)
                    If SrcSheetArray(xNextArray, 1) IsNot Nothing Then
                        If SrcSheetArray(xNextArray, 1).ToString() = "#999" Then
                            SrcEndPos = xNextArray - 1
                            Exit For
                        End If
                    End If
                Next

                SrcTargetRange.Dispose()

                ' The copy starts one row below the caption, because DstMainBottomPos was advanced
                ' by SrcPos.
                SrcTargetRange = SrcSheets.Rows(1, SrcEndPos)
                DstTargetRange = .Rows(DstMainBottomPos, DstMainBottomPos + SrcEndPos)
                SrcTargetRange.Copy(DstTargetRange)
                DstTargetRange.Dispose()

                ' Offsets the conditional formats of the t55 block using its first destination
                ' row.
                DstTargetRange = .Range(DstMainBottomPos, 1, DstMainBottomPos + SrcEndPos, DstEndPos)
                CFS = DstTargetRange.FormatConditions
                If CFS.Count > 0 Then
                    OffsetFormatConditionRows(_excelVersion, DstMainBottomPos, CFS)
                End If
                CFS.Dispose()
                DstTargetRange.Dispose()

                SrcTargetRange.Dispose()
                SrcSheets.Dispose()

                ' Advances past the first section-5 block. When 先尾選択 applies, 5_2 is placed from
                ' here.
                DstMainBottomPos = DstMainBottomPos + SrcEndPos

                ' Counts the caption and the first block. The optional 5_2 block below is counted
                ' separately.
                AllMainHeight += SrcMainHeight

                ' Only 先尾選択 adds 5_2 after 5_1. It gets its own fit check, so the two blocks may
                ' land on different pages.
                If selectedItem = selectFlg.先尾選択 Then

                    ' SrcMainHeight holds only the 5_2 block. The caption row written again after
                    ' a break is not added to it.
                    SrcMainHeight = 0.0F

                    ' Looked up directly, with no ContainsKey guard, unlike the t55 lookup above.
                    selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸5_2)

                    SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                    SrcTargetRange = SrcSheets.UsedRange()
                    SrcSheetArray = SrcTargetRange.Value

                    ' This scan sets the SrcEndPos that the later 5_2 copy relies on without
                    ' rescanning.
                    For xNextArray As Integer = 1 To SrcSheetArray.GetLength(0)
                        If SrcSheetArray(xNextArray, 1) IsNot Nothing Then
                            If SrcSheetArray(xNextArray, 1).ToString() = "#999" Then
                                SrcEndPos = xNextArray - 1
                                Exit For
                            End If
                        End If
                    Next

                    ' With a 5_2 marker in row 15, rows 1–14 are measured. A break happens if this
                    ' pushes AllMainHeight over 816.
                    TargetRows = SrcSheets.Rows(1, SrcEndPos)
                    SrcMainHeight += TargetRows.Height

                    TargetRows.Dispose()

                    SrcSheetArray = Nothing
                    SrcTargetRange.Dispose()
                    SrcSheets.Dispose()

                    ' 5_1 is already written, so a break here sends only 5_2, with a repeated
                    ' caption, to the next page.
                    PageOver = AllMainHeight + SrcMainHeight > SrcMainItemHeight

                    If PageOver Then

                        'カレントページを閉じる
                        '脚注部
                        selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸脚注部)
                        ' Closes the page that holds 5_1, using the footer row count from the
                        ' initial scan.
                        SrcSheets = tempWorkSheets.Item(selectSheetIndex)
                        SrcTargetRange = SrcSheets.Rows(1, SrcFootEndPos)

                        DstTargetRange = .Rows(DstMainBottomPos, DstMainBottomPos + SrcFootEndPos)
                        SrcTargetRange.Copy(DstTargetRange)
                        DstTargetRange.Dispose()

                        SrcTargetRange.Dispose()
                        SrcSheets.Dispose()

                        DstMainBottomPos = DstMainBottomPos + SrcFootEndPos
                        '見出し部
                        SrcTargetRange = .Rows(1, DstMainHeight)
                        DstTargetRange = .Rows(DstMainBottomPos, DstMainBottomPos + DstMainHeight)
                        SrcTargetRange.Copy(DstTargetRange)
                        DstTargetRange.Dispose()
                        SrcTargetRange.Dispose()

                        'ページカウント追加
                        adjustedPageCount += 1
                        DstTargetRange = .Cells(DstMainBottomPos - 1, DstEndPos + 1)
                        DstTargetRange.Value = "#" & adjustedPageCount.ToString
                        DstTargetRange.Dispose()

                        'いままでの物にページ数追加
                        MakeSheet_5_WriteAddPageCount(NewSheets, DstMainBottomPos, DstEndPos - 1, OutputPageCount)

                        'ここまでで一行目です。（デフォルトは）
                        DstMainBottomPos = DstMainBottomPos + DstMainHeight

                        ' The new page's use is reset before the repeated caption is written, and
                        ' the caption's height is not added afterwards.
                        AllMainHeight = SrcHeadHeight + SrcFootHeight

                        ' When 5_2 goes to a new page, the 表示事項５ caption row is written again
                        ' above it, so the block keeps its caption.
                        selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸表示事項５)

                        SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                        SrcTargetRange = SrcSheets.Rows(SrcPos)

                        DstTargetRange = .Rows(DstMainBottomPos)
                        SrcTargetRange.Copy(DstTargetRange)

                        SrcSheets.Dispose()
                        SrcTargetRange.Dispose()
                        DstTargetRange.Dispose()

                        ' Moves below the repeated caption so that 5_2 lands directly under it.
                        DstMainBottomPos = DstMainBottomPos + SrcPos

                    End If

                    ' Reopens the 5_2 template for the copy. No scan follows, so SrcEndPos still
                    ' comes from the measurement.
                    selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸5_2)

                    SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                    ' Reuses SrcEndPos from the 5_2 measurement scan above. Nothing between that
                    ' scan and this copy may scan another sheet, or the wrong row count would be
                    ' copied.
                    SrcTargetRange = SrcSheets.Rows(1, SrcEndPos)
                    DstTargetRange = .Rows(DstMainBottomPos, DstMainBottomPos + SrcEndPos)
                    SrcTargetRange.Copy(DstTargetRange)

                    DstTargetRange.Dispose()

                    ' The conditional formats of the 5_2 rows are offset from their first
                    ' destination row, like every other block.
                    DstTargetRange = .Range(DstMainBottomPos, 1, DstMainBottomPos + SrcEndPos, DstEndPos)
                    CFS = DstTargetRange.FormatConditions
                    If CFS.Count > 0 Then
                        OffsetFormatConditionRows(_excelVersion, DstMainBottomPos, CFS)
                    End If
                    CFS.Dispose()
                    DstTargetRange.Dispose()

                    SrcTargetRange.Dispose()
                    SrcSheets.Dispose()

                    ' Advances past 5_2. The 8 group or 9_1, if selected, starts here.
                    DstMainBottomPos = DstMainBottomPos + SrcEndPos

                    ' Adds the 5_2 block height to whichever page it landed on.
                    AllMainHeight += SrcMainHeight

                End If

                ' Holds the 8 group's item keys. It is filled with 8_1–8_3 for the group check and
                ' later refilled for the 8_3 caption test.
                Dim Mainkoumoku8 As New List(Of EvaluationItemTypeKeys)
                ' Holds the 8_1 sub-block sheets in the order they are measured and written.
                Dim t28 As List(Of SheetID)

                ' All three 8 items go into the group check that guards the whole section below.
                Mainkoumoku8.Add(EvaluationItemTypeKeys.音8_1)
                Mainkoumoku8.Add(EvaluationItemTypeKeys.音8_2)
                Mainkoumoku8.Add(EvaluationItemTypeKeys.音8_3)

                ' The whole 8 group is skipped unless the check on the list 8_1, 8_2, 8_3 passes.
                ' Each block below still checks its own item.
                If Document.CheckEvaluationItemSelected(Mainkoumoku8) Then

                    '表示事項８
                    ''８－１イ，ロ
                    If Document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.音8_1) Then

                        ' Starts the 8_1 measurement, which adds the caption and both sub-blocks.
                        SrcMainHeight = 0.0F

                        ' When 8_1 is selected, the 表示事項８ caption is written with it, and the 8_2
                        ' and 8_3 paths then skip the caption.
                        If CurSubSheetIndex.ContainsKey(SheetID.下地_住戸表示事項８) Then
                            selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸表示事項８)
                        Else
                            Return False
                        End If

                        SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                        ' Measures the caption row, the first part of the combined 8_1 height.
                        TargetRows = SrcSheets.Rows(SrcPos)

                        SrcMainHeight += TargetRows.Height

                        TargetRows.Dispose()

                        SrcSheets.Dispose()

                        ' 8_1イ and 8_1ロ are measured together with the caption and pass one fit
                        ' check as a unit, so they always stay on the same page. They are written
                        ' in list order.
                        t28 = New List(Of SheetID)
                        ' Sub-block イ comes before ロ, and that order is kept when writing.
                        t28.Add(SheetID.下地_住戸8_1イ)
                        t28.Add(SheetID.下地_住戸8_1ロ)

                        ' Each pass adds one sub-block's height. A missing template for either one
                        ' stops the build.
                        For i As Integer = 0 To t28.Count - 1
                            If CurSubSheetIndex.ContainsKey(t28(i)) Then
                                selectSheetIndex = CurSubSheetIndex(t28(i))
                            Else
                                Return False
                            End If

                            SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                            SrcTargetRange = SrcSheets.UsedRange()
                            SrcSheetArray = SrcTargetRange.Value

                            For xNextArray As Integer = 1 To SrcSheetArray.GetLength(0)
                                If SrcSheetArray(xNextArray, 1) IsNot Nothing Then
                                    If SrcSheetArray(xNextArray, 1).ToString() = "#999" Then
                                        ' Each pass overwrites SrcEndPos, so after this loop it
                                        ' holds only the last sub-block's row count.
                                        SrcEndPos = xNextArray - 1
                                        Exit For
                                    End If
                                End If
                            Next

                            ' With イ at 10 rows and ロ at 6 rows, their two heights are added to
                            ' the caption height before the fit check.
                            TargetRows = SrcSheets.Rows(1, SrcEndPos)
                            SrcMainHeight += TargetRows.Height

                            TargetRows.Dispose()

                            SrcSheetArray = Nothing
                            SrcTargetRange.Dispose()
                            SrcSheets.Dispose()
                        Next

                        ' One check covers the caption and both sub-blocks, so a break moves all
                        ' three to the new page together.
                        PageOver = AllMainHeight + SrcMainHeight > SrcMainItemHeight

                        If PageOver Then

                            'カレントページを閉じる
                            '脚注部
                            selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸脚注部)
                            ' Closes the current page before the 8_1 group, using the footer from
                            ' the initial scan.
                            SrcSheets = tempWorkSheets.Item(selectSheetIndex)
                            SrcTargetRange = SrcSheets.Rows(1, SrcFootEndPos)

                            DstTargetRange = .Rows(DstMainBottomPos, DstMainBottomPos + SrcFootEndPos)
                            SrcTargetRange.Copy(DstTargetRange)
                            DstTargetRange.Dispose()

                            SrcTargetRange.Dispose()
                            SrcSheets.Dispose()

                            DstMainBottomPos = DstMainBottomPos + SrcFootEndPos
                            '見出し部
                            SrcTargetRange = .Rows(1, DstMainHeight)
                            DstTargetRange = .Rows(DstMainBottomPos, DstMainBottomPos + DstMainHeight)
                            SrcTargetRange.Copy(DstTargetRange)
                            DstTargetRange.Dispose()
                            SrcTargetRange.Dispose()

                            adjustedPageCount += 1
                            DstTargetRange = .Cells(DstMainBottomPos - 1, DstEndPos + 1)
                            DstTargetRange.Value = "#" & adjustedPageCount.ToString
                            DstTargetRange.Dispose()

                            'いままでの物にページ数追加
                            MakeSheet_5_WriteAddPageCount(NewSheets, DstMainBottomPos, DstEndPos - 1, OutputPageCount)

                            'ここまでで一行目です。（デフォルトは）
                            DstMainBottomPos = DstMainBottomPos + DstMainHeight

                            AllMainHeight = SrcHeadHeight + SrcFootHeight

                        End If

                        ' Writes the caption first. Both sub-blocks follow it directly, without
                        ' another fit check.
                        selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸表示事項８)

                        SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                        SrcTargetRange = SrcSheets.Rows(SrcPos)

                        DstTargetRange = .Rows(DstMainBottomPos)
                        SrcTargetRange.Copy(DstTargetRange)

                        SrcSheets.Dispose()
                        SrcTargetRange.Dispose()
                        DstTargetRange.Dispose()

                        ' Moves one row down so that sub-block イ starts directly under the
                        ' caption.
                        DstMainBottomPos = DstMainBottomPos + SrcPos


                        ' Because the measurement loop left SrcEndPos holding only ロ's count, each
                        ' sheet is rescanned here before its own copy.
                        For i As Integer = 0 To t28.Count - 1
                            selectSheetIndex = CurSubSheetIndex(t28(i))

                            SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                            SrcTargetRange = SrcSheets.UsedRange()
                            SrcSheetArray = SrcTargetRange.Value

                            For xNextArray As Integer = 1 To SrcSheetArray.GetLength(0)
                                If SrcSheetArray(xNextArray, 1) IsNot Nothing Then
                                    If SrcSheetArray(xNextArray, 1).ToString() = "#999" Then
                                        SrcEndPos = xNextArray - 1
                                        Exit For
                                    End If
                                End If
                            Next

                            SrcTargetRange.Dispose()

                            SrcTargetRange = SrcSheets.Rows(1, SrcEndPos)
                            ' Each sub-block is pasted at the current free row, so ロ follows イ
                            ' with no gap.
                            DstTargetRange = .Rows(DstMainBottomPos, DstMainBottomPos + SrcEndPos)
                            SrcTargetRange.Copy(DstTargetRange)
                            DstTargetRange.Dispose()

                            ' Conditional formats are offset per sub-block, each from its own
                            ' first destination row.
                            DstTargetRange = .Range(DstMainBottomPos, 1, DstMainBottomPos + SrcEndPos, DstEndPos)
                            CFS = DstTargetRange.FormatConditions
                            If CFS.Count > 0 Then
                                OffsetFormatConditionRows(_excelVersion, DstMainBottomPos, CFS)
                            End If
                            CFS.Dispose()
                            DstTargetRange.Dispose()

                            SrcTargetRange.Dispose()
                            SrcSheets.Dispose()

                            ' Advances past each sub-block in turn. After the loop,
                            ' DstMainBottomPos is below ロ.
                            DstMainBottomPos = DstMainBottomPos + SrcEndPos

                        Next


                        ' Added once, after both sub-blocks, matching the single combined
                        ' measurement.
                        AllMainHeight += SrcMainHeight

                    End If

                    ''８－２
                    If Document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.音8_2) Then

                        ' Starts the 8_2 measurement, which may or may not include the caption
                        ' row.
                        SrcMainHeight = 0.0F

                        ' The 表示事項８ caption is measured and written here only when 8_1 did not
                        ' already write it.
                        If Not Document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.音8_1) Then

                            ' The caption template is required here only when 8_2 must supply the
                            ' caption itself.
                            If CurSubSheetIndex.ContainsKey(SheetID.下地_住戸表示事項８) Then
                                selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸表示事項８)
                            Else
                                Return False
                            End If

                            SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                            TargetRows = SrcSheets.Rows(SrcPos)

                            SrcMainHeight += TargetRows.Height

                            TargetRows.Dispose()

                            SrcSheets.Dispose()

                        End If

                        ' Only the 8_2イ block is measured and written for 8_2.
                        selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸8_2イ)

                        ' The 8_2イ template is opened without a ContainsKey guard.
                        SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                        SrcTargetRange = SrcSheets.UsedRange()
                        SrcSheetArray = SrcTargetRange.Value

                        For xNextArray As Integer = 1 To SrcSheetArray.GetLength(0)
                            If SrcSheetArray(xNextArray, 1) IsNot Nothing Then
                                If SrcSheetArray(xNextArray, 1).ToString() = "#999" Then
                                    SrcEndPos = xNextArray - 1
                                    Exit For
                                End If
                            End If
                        Next

                        TargetRows = SrcSheets.Rows(1, SrcEndPos)
                        ' The 8_2イ block height is added to the caption height, which is zero when
                        ' 8_1 already wrote the caption.
                        SrcMainHeight += TargetRows.Height

                        TargetRows.Dispose()

                        SrcSheetArray = Nothing
                        SrcTargetRange.Dispose()
                        SrcSheets.Dispose()

                        ' When 8_1 wrote the caption, a break here moves only 8_2イ to the new
                        ' page, with no caption above it.
                        PageOver = AllMainHeight + SrcMainHeight > SrcMainItemHeight

                        If PageOver Then

                            'カレントページを閉じる
                            '脚注部
                            selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸脚注部)
                            SrcSheets = tempWorkSheets.Item(selectSheetIndex)
                            SrcTargetRange = SrcSheets.Rows(1, SrcFootEndPos)

                            DstTargetRange = .Rows(DstMainBottomPos, DstMainBottomPos + SrcFootEndPos)
                            SrcTargetRange.Copy(DstTargetRange)
                            DstTargetRange.Dispose()

                            SrcTargetRange.Dispose()
                            SrcSheets.Dispose()

                            DstMainBottomPos = DstMainBottomPos + SrcFootEndPos
                            '見出し部
                            SrcTargetRange = .Rows(1, DstMainHeight)
                            DstTargetRange = .Rows(DstMainBottomPos, DstMainBottomPos + DstMainHeight)
                            SrcTargetRange.Copy(DstTargetRange)
                            DstTargetRange.Dispose()
                            SrcTargetRange.Dispose()

                            adjustedPageCount += 1
                            DstTargetRange = .Cells(DstMainBottomPos - 1, DstEndPos + 1)
                            DstTargetRange.Value = "#" & adjustedPageCount.ToString
                            DstTargetRange.Dispose()

                            'いままでの物にページ数追加
                            MakeSheet_5_WriteAddPageCount(NewSheets, DstMainBottomPos, DstEndPos - 1, OutputPageCount)

                            'ここまでで一行目です。（デフォルトは）
                            DstMainBottomPos = DstMainBottomPos + DstMainHeight

                            AllMainHeight = SrcHeadHeight + SrcFootHeight

                        End If

                        ' Uses the same condition as the measurement, so the caption is written
                        ' exactly when its height was counted.
                        If Not Document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.音8_1) Then

                            selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸表示事項８)

                            SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                            SrcTargetRange = SrcSheets.Rows(SrcPos)

                            DstTargetRange = .Rows(DstMainBottomPos)
                            SrcTargetRange.Copy(DstTargetRange)

                            SrcSheets.Dispose()
                            SrcTargetRange.Dispose()
                            DstTargetRange.Dispose()

                            DstMainBottomPos = DstMainBottomPos + SrcPos

                        End If

                        ' Reopened for the copy. The scan that follows sets SrcEndPos for this
                        ' sheet.
                        selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸8_2イ)

                        SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                        SrcTargetRange = SrcSheets.UsedRange()
                        SrcSheetArray = SrcTargetRange.Value

                        For xNextArray As Integer = 1 To SrcSheetArray.GetLength(0)
                            If SrcSheetArray(xNextArray, 1) IsNot Nothing Then
                                If SrcSheetArray(xNextArray, 1).ToString() = "#999" Then
                                    SrcEndPos = xNextArray - 1
                                    Exit For
                                End If
                            End If
                        Next

                        SrcTargetRange.Dispose()

                        SrcTargetRange = SrcSheets.Rows(1, SrcEndPos)
                        ' Copies 8_2イ to the free row, directly under the caption, 8_1ロ or a fresh
                        ' heading.
                        DstTargetRange = .Rows(DstMainBottomPos, DstMainBottomPos + SrcEndPos)
                        SrcTargetRange.Copy(DstTargetRange)
                        DstTargetRange.Dispose()

                        ' Offsets the 8_2イ conditional formats from the block's first destination
                        ' row.
                        DstTargetRange = .Range(DstMainBottomPos, 1, DstMainBottomPos + SrcEndPos, DstEndPos)
                        CFS = DstTargetRange.FormatConditions
                        If CFS.Count > 0 Then
                            OffsetFormatConditionRows(_excelVersion, DstMainBottomPos, CFS)
                        End If
                        CFS.Dispose()
                        DstTargetRange.Dispose()

                        SrcTargetRange.Dispose()
                        SrcSheets.Dispose()

                        DstMainBottomPos = DstMainBottomPos + SrcEndPos

                        ' Counts 8_2イ, and the caption too when this path wrote it.
                        AllMainHeight += SrcMainHeight

                    End If

                    ''８－３
                    If Document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.音8_3) Then

                        ' Starts the 8_3 measurement. The caption height is added below only when
                        ' neither earlier 8 item wrote it.
                        SrcMainHeight = 0.0F
                        ' The list is reused and now holds only 8_1 and 8_2. The check after the
                        ' break reads it again and must still see these two items, so the caption
                        ' is written exactly when it was measured.
                        Mainkoumoku8.Clear()
                        ' After the refill, the list holds the two items whose paths can write the
                        ' caption.
                        Mainkoumoku8.Add(EvaluationItemTypeKeys.音8_1)
                        Mainkoumoku8.Add(EvaluationItemTypeKeys.音8_2)

                        ' Measures the caption only when the two-item check does not pass, so 8_3
                        ' supplies the caption itself.
                        If Not Document.CheckEvaluationItemSelected(Mainkoumoku8) Then

                            If CurSubSheetIndex.ContainsKey(SheetID.下地_住戸表示事項８) Then
                                selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸表示事項８)
                            Else
                                Return False
                            End If

                            SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                            TargetRows = SrcSheets.Rows(SrcPos)

                            SrcMainHeight += TargetRows.Height

                            TargetRows.Dispose()

                            SrcSheets.Dispose()

                        End If

                        ' Opened directly by key. The 8_3 block is measured whether or not the
                        ' caption is included.
                        selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸8_3)

                        SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                        SrcTargetRange = SrcSheets.UsedRange()
                        SrcSheetArray = SrcTargetRange.Value

                        For xNextArray As Integer = 1 To SrcSheetArray.GetLength(0)
                            If SrcSheetArray(xNextArray, 1) IsNot Nothing Then
                                If SrcSheetArray(xNextArray, 1).ToString() = "#999" Then
                                    SrcEndPos = xNextArray - 1
                                    Exit For
                                End If
                            End If
                        Next

                        TargetRows = SrcSheets.Rows(1, SrcEndPos)
                        ' With an 8_3 marker in row 9, rows 1–8 are measured and added to any
                        ' caption height.
                        SrcMainHeight += TargetRows.Height

                        TargetRows.Dispose()

                        SrcSheetArray = Nothing
                        SrcTargetRange.Dispose()
                        SrcSheets.Dispose()

                        ' Compares the 8_3 block, plus the caption when counted, with the page
                        ' budget.
                        PageOver = AllMainHeight + SrcMainHeight > SrcMainItemHeight

                        If PageOver Then

                            'カレントページを閉じる
                            '脚注部
                            selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸脚注部)
                            ' Closes the current page using the footer row count from the initial
                            ' scan.
                            SrcSheets = tempWorkSheets.Item(selectSheetIndex)
                            SrcTargetRange = SrcSheets.Rows(1, SrcFootEndPos)

                            DstTargetRange = .Rows(DstMainBottomPos, DstMainBottomPos + SrcFootEndPos)
                            SrcTargetRange.Copy(DstTargetRange)
                            DstTargetRange.Dispose()

                            SrcTargetRange.Dispose()
                            SrcSheets.Dispose()

                            DstMainBottomPos = DstMainBottomPos + SrcFootEndPos
                            '見出し部
                            SrcTargetRange = .Rows(1, DstMainHeight)
                            DstTargetRange = .Rows(DstMainBottomPos, DstMainBottomPos + DstMainHeight)
                            SrcTargetRange.Copy(DstTargetRange)
                            DstTargetRange.Dispose()
                            SrcTargetRange.Dispose()

                            adjustedPageCount += 1
                            DstTargetRange = .Cells(DstMainBottomPos - 1, DstEndPos + 1)
                            DstTargetRange.Value = "#" & adjustedPageCount.ToString
                            DstTargetRange.Dispose()

                            'いままでの物にページ数追加
                            MakeSheet_5_WriteAddPageCount(NewSheets, DstMainBottomPos, DstEndPos - 1, OutputPageCount)

                            'ここまでで一行目です。（デフォルトは）
                            DstMainBottomPos = DstMainBottomPos + DstMainHeight

                            AllMainHeight = SrcHeadHeight + SrcFootHeight

                        End If

                        ' Same test as before the break: the caption is written only when neither
                        ' 8_1 nor 8_2 wrote it.
                        If Not Document.CheckEvaluationItemSelected(Mainkoumoku8) Then

                            selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸表示事項８)

                            SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                            SrcTargetRange = SrcSheets.Rows(SrcPos)

                            DstTargetRange = .Rows(DstMainBottomPos)
                            SrcTargetRange.Copy(DstTargetRange)

                            SrcSheets.Dispose()
                            SrcTargetRange.Dispose()
                            DstTargetRange.Dispose()

                            DstMainBottomPos = DstMainBottomPos + SrcPos

                        End If

                        ' Reopened for the copy. SrcEndPos is rescanned for this sheet below.
                        selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸8_3)

                        SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                        SrcTargetRange = SrcSheets.UsedRange()
                        SrcSheetArray = SrcTargetRange.Value

                        For xNextArray As Integer = 1 To SrcSheetArray.GetLength(0)
                            If SrcSheetArray(xNextArray, 1) IsNot Nothing Then
                                If SrcSheetArray(xNextArray, 1).ToString() = "#999" Then
                                    SrcEndPos = xNextArray - 1
                                    Exit For
                                End If
                            End If
                        Next

                        SrcTargetRange.Dispose()

                        SrcTargetRange = SrcSheets.Rows(1, SrcEndPos)
                        DstTargetRange = .Rows(DstMainBottomPos, DstMainBottomPos + SrcEndPos)
                        ' Pastes 8_3 at the free row. This is the last block of the 8 group.
                        SrcTargetRange.Copy(DstTargetRange)
                        DstTargetRange.Dispose()

                        ' Offsets the 8_3 conditional formats from the block's first destination
                        ' row.
                        DstTargetRange = .Range(DstMainBottomPos, 1, DstMainBottomPos + SrcEndPos, DstEndPos)
                        CFS = DstTargetRange.FormatConditions
                        If CFS.Count > 0 Then
                            OffsetFormatConditionRows(_excelVersion, DstMainBottomPos, CFS)
                        End If
                        CFS.Dispose()
                        DstTargetRange.Dispose()

                        SrcTargetRange.Dispose()
                        SrcSheets.Dispose()

                        DstMainBottomPos = DstMainBottomPos + SrcEndPos

                        ' Counts 8_3 on whichever page it landed on, before section 9 is
                        ' considered.
                        AllMainHeight += SrcMainHeight

                    End If

                End If

                '表示事項９
                ''９－１

                If Document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.高齢9_1) Then
                    ' Same pattern as the other sections: caption plus 9_1 measured, one fit
                    ' check, then both written.
                    SrcMainHeight = 0.0F

                    ' The 表示事項９ caption is required only when 高齢9_1 is selected.
                    If CurSubSheetIndex.ContainsKey(SheetID.下地_住戸表示事項９) Then
                        selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸表示事項９)
                    Else
                        Return False
                    End If

                    SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                    TargetRows = SrcSheets.Rows(SrcPos)

                    SrcMainHeight += TargetRows.Height

                    TargetRows.Dispose()

                    SrcSheets.Dispose()

                    ' Opened without a ContainsKey guard, like the other block lookups that follow
                    ' a guarded caption lookup.
                    selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸9_1)

                    SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                    SrcTargetRange = SrcSheets.UsedRange()
                    SrcSheetArray = SrcTargetRange.Value

                    For xNextArray As Integer = 1 To SrcSheetArray.GetLength(0)
                        If SrcSheetArray(xNextArray, 1) IsNot Nothing Then
                            If SrcSheetArray(xNextArray, 1).ToString() = "#999" Then
                                SrcEndPos = xNextArray - 1
                                Exit For
                            End If
                        End If
                    Next

                    TargetRows = SrcSheets.Rows(1, SrcEndPos)
                    ' With a 9_1 marker in row 14, rows 1–13 are measured and added to the caption
                    ' height.
                    SrcMainHeight += TargetRows.Height

                    TargetRows.Dispose()

                    SrcSheetArray = Nothing
                    SrcTargetRange.Dispose()
                    SrcSheets.Dispose()

                    ' This is the last fit check. The closing footer that follows was already
                    ' counted in every page's starting height.
                    PageOver = AllMainHeight + SrcMainHeight > SrcMainItemHeight

                    If PageOver Then

                        'カレントページを閉じる
                        '脚注部
                        selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸脚注部)
                        ' Closes the current page so that 表示事項９ and 9_1 start together below a
                        ' fresh heading.
                        SrcSheets = tempWorkSheets.Item(selectSheetIndex)
                        SrcTargetRange = SrcSheets.Rows(1, SrcFootEndPos)

                        DstTargetRange = .Rows(DstMainBottomPos, DstMainBottomPos + SrcFootEndPos)
                        SrcTargetRange.Copy(DstTargetRange)
                        DstTargetRange.Dispose()

                        SrcTargetRange.Dispose()
                        SrcSheets.Dispose()

                        DstMainBottomPos = DstMainBottomPos + SrcFootEndPos
                        '見出し部
                        SrcTargetRange = .Rows(1, DstMainHeight)
                        DstTargetRange = .Rows(DstMainBottomPos, DstMainBottomPos + DstMainHeight)
                        SrcTargetRange.Copy(DstTargetRange)
                        DstTargetRange.Dispose()
                        SrcTargetRange.Dispose()

                        adjustedPageCount += 1
                        DstTargetRange = .Cells(DstMainBottomPos - 1, DstEndPos + 1)
                        DstTargetRange.Value = "#" & adjustedPageCount.ToString
                        DstTargetRange.Dispose()

                        'いままでの物にページ数追加
                        MakeSheet_5_WriteAddPageCount(NewSheets, DstMainBottomPos, DstEndPos - 1, OutputPageCount)

                        'ここまでで一行目です。（デフォルトは）
                        DstMainBottomPos = DstMainBottomPos + DstMainHeight

                        AllMainHeight = SrcHeadHeight + SrcFootHeight

                    End If

                    ' Writes the 表示事項９ caption at the free row, after any break.
                    selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸表示事項９)

                    SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                    SrcTargetRange = SrcSheets.Rows(SrcPos)

                    DstTargetRange = .Rows(DstMainBottomPos)
                    SrcTargetRange.Copy(DstTargetRange)

                    SrcSheets.Dispose()
                    SrcTargetRange.Dispose()
                    DstTargetRange.Dispose()

                    DstMainBottomPos = DstMainBottomPos + SrcPos

                    ' Reopened for the copy. SrcEndPos is rescanned for this sheet below.
                    selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸9_1)

                    SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                    SrcTargetRange = SrcSheets.UsedRange()
                    SrcSheetArray = SrcTargetRange.Value

                    For xNextArray As Integer = 1 To SrcSheetArray.GetLength(0)
                        If SrcSheetArray(xNextArray, 1) IsNot Nothing Then
                            If SrcSheetArray(xNextArray, 1).ToString() = "#999" Then
                                SrcEndPos = xNextArray - 1
                                Exit For
                            End If
                        End If
                    Next

                    SrcTargetRange.Dispose()

                    SrcTargetRange = SrcSheets.Rows(1, SrcEndPos)
                    ' Copies 9_1 so that it starts directly under its caption.
                    DstTargetRange = .Rows(DstMainBottomPos, DstMainBottomPos + SrcEndPos)
                    SrcTargetRange.Copy(DstTargetRange)
                    DstTargetRange.Dispose()

                    ' Offsets the 9_1 conditional formats from the block's first destination row.
                    DstTargetRange = .Range(DstMainBottomPos, 1, DstMainBottomPos + SrcEndPos, DstEndPos)
                    CFS = DstTargetRange.FormatConditions
                    If CFS.Count > 0 Then
                        OffsetFormatConditionRows(_excelVersion, DstMainBottomPos, CFS)
                    End If
                    CFS.Dispose()
                    DstTargetRange.Dispose()

                    SrcTargetRange.Dispose()
                    SrcSheets.Dispose()

                    ' Advances past 9_1 so that the closing footer goes directly beneath it.
                    DstMainBottomPos = DstMainBottomPos + SrcEndPos

                    AllMainHeight += SrcMainHeight

                End If

                '脚注部
                selectSheetIndex = CurSubSheetIndex(SheetID.下地_住戸脚注部)

                ' The closing footer is written with no fit check, because its height has been
                ' part of AllMainHeight since the page began.
                SrcSheets = tempWorkSheets.Item(selectSheetIndex)

                SrcTargetRange = SrcSheets.Rows(1, SrcFootEndPos)

                ' Placed at the free row, below the last block written: 4_1, 4_4, the section-5
                ' blocks, the 8 blocks or 9_1.
                DstTargetRange = .Rows(DstMainBottomPos, DstMainBottomPos + SrcFootEndPos)
                SrcTargetRange.Copy(DstTargetRange)
                DstTargetRange.Dispose()

                SrcTargetRange.Dispose()
                SrcSheets.Dispose()

                ' DstMainBottomPos now points one row past the last footer row. A five-row footer
                ' placed at row 200 covers rows 200–204 and leaves DstMainBottomPos at 205.
                DstMainBottomPos = DstMainBottomPos + SrcFootEndPos

                ' All cell writes happen before this call.
                .Protect()

                '印刷範囲

                Dim PRRightPos As String = ConvertC1ToA1(DstEndPos)
                ' Uses the last written row. In the example above the print area ends at row 204,
                ' and the right edge is DstEndPos, so the page-break cells in the column beyond
                ' stay out of print.
                Dim PRAddPos As String = (DstMainBottomPos - 1).ToString()
                ' Built as the bottom-right cell of the area: the column text from ConvertC1ToA1
                ' followed by the last row number.
                Dim PrintArea As String
                PrintArea = PRRightPos & PRAddPos
                ' The area starts at A1, so every page's heading, blocks and footers fall inside
                ' one print area.
                SheetPageSetup.PrintArea = "A1:" & PrintArea

                ' Released only after the print area is set, which is the last use of the page
                ' setup.
                SheetPageSetup.Dispose()

                ' Releases NewSheets as the final step. Nothing later in the method refers to the
                ' output sheet.
                .Dispose()

            End With

            ' Reached only after the closing footer, protection and print area have all been
            ' applied.
            Return True

        End Function

    End Class

End Namespace
