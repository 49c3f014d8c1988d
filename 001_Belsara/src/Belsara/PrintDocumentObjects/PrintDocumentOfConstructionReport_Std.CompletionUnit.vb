Imports System.Windows.Forms
Imports Belsara.ExcelLateBinding
Imports Belsara.FixedDataObjects

Namespace Belsara.PrintDocumentObjects
    Partial Public Class PrintDocumentOfConstructionReport_Std
        Inherits PrintDocumentExportBase

#Region " シート統合メソッド "
        '合成範囲の拡張
        ''' <summary>
        ''' シート統合処理（住戸シート部）
        ''' </summary>
        ''' <param name="tempWorkSheets">テンプレートファイルのシート</param>
        ''' <param name="sheetName">シート名</param>
        ''' <returns>True:統合成功,False:統合失敗</returns>
        ''' <remarks></remarks>
        Private Function MakeSheet_7(ByVal tempWorkSheets As WorkSheets, ByVal sheetName As String) As Boolean

            '縦方向最大サイズ(A4縦 - マージン縦幅) × ズーム率 - ヘッダー
            'fm変更「A4サイズ, 4辺とも0」のため、マージンは0とする
            Const PAPERY_MAX As Single = 864

            'コードテーブル取得
            '住戸面数の表示文字列のテーブル
            Dim dic1 As New SortedList(Of Integer, String)
            ' The table maps a face number to the label written at the top of each continuation
            ' page. Keys are added in ascending order from 2 to 14. The first page never draws a
            ' label from it, because a label is looked up only at a page break, and sidx is raised
            ' before every lookup.
            dic1.Add(2, "（住戸第二面）")
            dic1.Add(3, "（住戸第三面）")
            dic1.Add(4, "（住戸第四面）")
            dic1.Add(5, "（住戸第五面）")
            dic1.Add(6, "（住戸第六面）")
            dic1.Add(7, "（住戸第七面）")
            dic1.Add(8, "（住戸第八面）")
            dic1.Add(9, "（住戸第九面）")
            dic1.Add(10, "（住戸第十面）") '2010/06/28②⑤　修正
            dic1.Add(11, "（住戸第十一面）") '2010/06/28②⑤　修正
            dic1.Add(12, "（住戸第十二面）")
            dic1.Add(13, "（住戸第十三面）")
            dic1.Add(14, "（住戸第十四面）")

            ' sidx is the current face number. It starts at 1, so the first break labels face 2.
            Dim sidx As Integer = 1
            ' zyuuko_col stays 0 until the row-1 marker scan has fixed the last printed column. It
            ' is read only inside the page-break steps, and all of those come after that
            ' assignment.
            Dim zyuuko_col As Integer = 0

            'シートID用テーブル
            Dim sheetIDTable As New Dictionary(Of SheetID, Integer)

            ' ts is declared outside the lookup loop because it carries the most recently fetched
            ' template sheet across every pass. The checks for Nothing after the inner loop and
            ' after the outer loop rely on that.
            Dim ts As WorkSheet = Nothing
            ' sheetIndex is a zero-based position in tempWorkSheets. That position, not a sheet
            ' object, is what sheetIDTable stores. Every later fetch goes back through
            ' tempWorkSheets.Item with it.
            Dim sheetIndex As Integer

            ' Registers every template sheet the dwelling part can need, from 竣工_数量 through
            ' 竣工_住戸10_2_4, except the six 住棟 IDs listed below. A single absent sheet aborts the
            ' whole merge with a message box, even when the matching item is not selected, so the
            ' template file must carry all of them.
            For Each value As SheetID In [Enum].GetValues(GetType(SheetID))
                'シートの検索
                If (value >= SheetID.竣工_数量) AndAlso (value <= SheetID.竣工_住戸10_2_4) Then
                    ' IDs inside the range are split two ways. The six 住棟 IDs fall into the empty
                    ' Case, so they are neither searched for nor registered, and sheetIDTable
                    ' never holds them. Every other ID in the range must find a sheet.
                    Select Case value
                        Case SheetID.竣工_住棟表示事項２ _
                           , SheetID.竣工_住棟表示事項４ _
                           , SheetID.竣工_住棟2_5 _
                           , SheetID.竣工_住棟2_6 _
                           , SheetID.竣工_住棟4_2 _
                           , SheetID.竣工_住棟4_3
                            '住棟

                        Case Else
                            ' findFlag is reset for each ID. The first ID whose sheet is missing
                            ' is therefore the one that triggers the message, and no later ID is
                            ' searched.
                            Dim findFlag As Boolean = False
                            ' Each ID scans the template sheets again from position 0. The work
                            ' grows with the number of IDs times the number of sheets. If two
                            ' sheets carry the same suffix, only the earlier position is ever
                            ' registered.
                            For sheetIndex = 0 To tempWorkSheets.Count - 1
                                ts = tempWorkSheets.Item(sheetIndex)

                                ' A sheet matches when its name ends in "+" followed by the
                                ' numeric enum value. The plus sign keeps "+1" from matching a
                                ' name ending in "+11". The first match wins. What is stored is a
                                ' position, so the sheet order in tempWorkSheets must stay the
                                ' same until this method returns.
                                If ts.Name.EndsWith("+" & CInt(value).ToString()) Then
                                    'シート名が見つかったらIndexを辞書に登録
                                    sheetIDTable.Add(value, sheetIndex)
                                    ' Setting the flag lets the test after the inner loop tell a
                                    ' completed search from one that ran past the last sheet.
                                    findFlag = True
                                    ' Only the position is kept. Whenever the sheet is needed
                                    ' later, it is fetched again by that position and released
                                    ' after use.
                                    ts.Dispose()
                                    Exit For
                                End If

                                ' A sheet that does not match is released before the next position
                                ' is fetched. The scan therefore never holds more than one
                                ' template sheet object at a time.
                                If Not ts Is Nothing Then
                                    ts.Dispose()
                                End If
                            Next
                            ' This branch is reached when every position was examined without a
                            ' name ending in this ID's suffix.
                            If Not findFlag Then
                                ' The message names no sheet or ID. The user learns only that some
                                ' required template sheet is absent, and the method then gives up.
                                MessageBox.Show("テンプレートシートが見つかりません。", "シート合成エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                If Not ts Is Nothing Then
                                    ts.Dispose()
                                End If

                                ' This return happens before any sheet is renamed or written, so a
                                ' failed lookup leaves the templates untouched.
                                Return False
                            End If
                    End Select
                End If
            Next

            ' ts is not used again after this point. Every later template access goes through tc,
            ' or through temp_ts for the output sheet.
            If Not ts Is Nothing Then
                ts.Dispose()
            End If

            ' localSheetIndex is scratch for every template fetch that follows. Each use reads it
            ' from sheetIDTable just before the fetch, so a stale value from an earlier block is
            ' never relied on.
            Dim localSheetIndex As Integer = 0
            '処理後シートを取得(住戸見出し)
            If sheetIDTable.ContainsKey(SheetID.竣工_住戸見出) Then
                ' The heading sheet is the only template sheet that is written into. It becomes
                ' the output sheet, while the sheets fetched later are only read and then
                ' released.
                localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸見出)
            Else
                'シートがない場合
                Return False
            End If

            ' temp_ts is the output sheet for the whole method and is released only at the end. tc
            ' is the scratch handle for whichever template is being read, and it is released after
            ' each read or paste.
            Dim temp_ts As WorkSheet = Nothing
            ' tc is reassigned many times. Each assignment is paired with a Dispose before the
            ' next fetch, so only one template sheet object is open through tc at any moment.
            Dim tc As WorkSheet = Nothing
            ' This sheet is written into and kept, while the other template sheets are only read
            ' from.
            temp_ts = tempWorkSheets.Item(localSheetIndex)

            '住戸見出しはテンプレート上に残しておく
            If temp_ts Is Nothing Then
                ' A registered position that returns no sheet ends the merge here, before the
                ' rename. Nothing has been written to any sheet by this point.
                Return False
            End If

            ' printSetup is opened at the rename and held to the very end. The print area can only
            ' be written once the final footer row is known.
            Dim printSetup As PageSetup
            ' The heading sheet itself becomes the output sheet. It is renamed only after the
            ' lookup loop has finished matching names, so the stored indexes are unaffected.
            With temp_ts
                '出力対象のシート名を設定する
                .Name = sheetName

                '印刷範囲初期化
                printSetup = .PageSetup()
                ' The print area is cleared here and set only at the end, so any later return of
                ' False leaves the output sheet with no print area.
                printSetup.PrintArea = ""
            End With

            ' Every paste writes at startRow and then advances it by the rows pasted. The blocks
            ' therefore stack one after another without gaps.
            Dim startRow As Integer = 0              ' 処理対象の現在の行index
            ' Despite its name, allcatTotoalRow holds a column number: the last printed column,
            ' found from the row-1 marker. It bounds the format-condition ranges, places the page
            ' number one column to its right, and ends the print area.
            Dim allcatTotoalRow As Integer = 0       ' 最終列index
            ' prevRow is the last heading row. Rows 1 to prevRow are what each page break copies
            ' to the top of a new page.
            Dim prevRow As Integer = 0               ' 見出し部の最終行index
            ' cnt never changes. Every 表示事項 title is the single row 1 of its sheet, so startRow +=
            ' cnt always advances one row.
            Dim cnt As Integer = 1                   ' 表題の行数
            ' noticeRow is the number of footer template rows above the footer's own marker. The
            ' same count is pasted at every break and once more to close the last page.
            Dim noticeRow As Integer = 0             ' 脚注部の行数
            ' copyRows is shared scratch. Each block's marker scan sets it, and that block's paste
            ' reads it before any other scan can change it. A scan that finds no marker leaves the
            ' previous value in place.
            Dim copyRows As Integer = 0              ' コピーする行数
            ' tempRange and DestRange are reused for every source and destination range. Each one
            ' is released before it is reassigned, except where a destination is read again for
            ' its format conditions.
            Dim tempRange As Range = Nothing
            Dim DestRange As Range = Nothing
            ' ArrayTbl holds the value grid of the template currently being scanned for its
            ' marker. It is set to Nothing after each scan, so no template's values outlive the
            ' block that read them.
            Dim ArrayTbl(,) As Object = Nothing
            Dim tmpValue(,) As Object = Nothing
            ' base_height is measured once. Every page's running total starts from it, because the
            ' same heading rows are copied to each new page.
            Dim base_height As Single = 0
            ' print_notice_height is also measured once and added to each page's starting total.
            ' The footer's room is therefore reserved before any block is placed on the page.
            Dim print_notice_height As Single = 0
            ' judgement_height is the height the next block will need. It is measured from the
            ' templates before anything is pasted and reset at the start of each block.
            Dim judgement_height As Single = 0
            ' pageHeight is the height already used on the current page, with the footer included.
            ' It is compared against PAPERY_MAX, which is therefore in the same unit as
            ' Range.Height.
            Dim pageHeight As Single = 0
            Dim heightRange As Range = Nothing
            ' sepratetedPage keeps the last break decision. The 5_2, 6_2, 8_2, 8_3 and 8_4 blocks
            ' read it again after their break test to decide whether to repeat their title row.
            Dim sepratetedPage As Boolean = False
            ' Page numbers are written as "#" plus this counter after it is incremented, so the
            ' first break writes "#99991".
            Dim pageNumber As Integer = 99990
            ' FidField is a reusable list of item keys that is passed to
            ' CheckEvaluationItemSelected. It is cleared and refilled for group 2, for group 6,
            ' and for the 8_3 and 8_4 checks.
            Dim FidField As New List(Of EvaluationItemTypeKeys)
            ' For each pasted block, formatConditions is taken from the pasted range and then
            ' released, whether or not any rule was found in it.
            Dim formatConditions As FormatConditions = Nothing '条件付き書式

            '1行目に【書式】の項目があるので、１行目から出力する(部屋用にのみ使用)
            DestRange = temp_ts.UsedRange()
            ' The value array is indexed from 1, as the scans below assume. It is written back
            ' whole once the markers are cleared.
            tmpValue = CType(DestRange.Value, Object(,))

            ' Row 1 carries a "#9999" marker, and the column just before it is the last printed
            ' column. Example: a marker in column 20 gives allcatTotoalRow 19 and zyuuko_col 18,
            ' and page numbers go to column 20. If no marker is found, allcatTotoalRow stays 0, so
            ' the heading template must carry it.
            For pathX As Integer = 1 To tmpValue.GetLength(1)
                ' Empty cells come back as Nothing in the value array. They are skipped before
                ' ToString is called on them.
                If Not tmpValue(1, pathX) Is Nothing Then
                    ' The compare is exact, so a cell with extra spaces or other text around the
                    ' marker does not count.
                    If tmpValue(1, pathX).ToString() = "#9999" Then
                        '最終列を求める
                        tmpValue(1, pathX) = ""
                        ' Because of the Exit For, only the leftmost marker in row 1 counts.
                        allcatTotoalRow = pathX - 1
                        Exit For
                    End If
                End If
            Next

            ' Column 1 carries the same marker on the first body row; the rows above it form the
            ' heading that is repeated on each page. Example: a marker in row 12 gives startRow 12
            ' and prevRow 11, and output begins by overwriting the marker row.
            For pathY As Integer = 1 To tmpValue.GetLength(0)
                ' The vertical scan reads only column 1, top to bottom. The first marker found
                ' there decides where the body starts.
                If Not tmpValue(pathY, 1) Is Nothing Then
                    If tmpValue(pathY, 1).ToString() = "#9999" Then
                        '最終行を求める
                        tmpValue(pathY, 1) = ""
                        ' startRow points at the marker row itself. The first block pasted
                        ' therefore overwrites the row that held the marker.
                        startRow = pathY
                        prevRow = pathY - 1
                        Exit For
                    End If
                End If
            Next

            ' The face label goes one column left of the last printed column. With allcatTotoalRow
            ' 19, that is column 18.
            zyuuko_col = allcatTotoalRow - 1

            ' The cleared markers are written back before any copying. Heading rows 1 to prevRow
            ' are duplicated at every page break, and the row-1 marker would otherwise reappear on
            ' each page.
            DestRange.Value = tmpValue
            ' base_height covers rows 1 to startRow - 1, the same rows that are copied as the
            ' heading on later pages.
            heightRange = temp_ts.Rows(1, startRow - 1)
            ' The heading height is read once, here. Every page break reuses this figure instead
            ' of measuring the copied heading again.
            base_height = heightRange.Height
            ' The range object is released right away. The height has already been copied into
            ' base_height.
            heightRange.Dispose()

            ' The value array is dropped once it has been written back to the sheet.
            tmpValue = Nothing
            ' DestRange held the heading's used range. Releasing it here frees the variable for
            ' the first destination range below.
            DestRange.Dispose()

            ' The footer height is part of the starting total, so every page keeps room for the
            ' footer that is pasted when the page closes.
            If sheetIDTable.ContainsKey(SheetID.竣工_住戸脚注部) Then
                ' Without the footer sheet, no page could be closed and the final footer could not
                ' be pasted. The merge stops with False before any block is written.
                localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸脚注部)
            Else
                'シートがない場合
                Return False
            End If

            ' At this point the footer template is read only to find its marker row and its
            ' height. It is fetched again every time it is pasted.
            tc = tempWorkSheets.Item(localSheetIndex)
            tempRange = tc.UsedRange()
            ' The footer's value grid is scanned like the block templates, so the footer obeys the
            ' same "#999" rule as every block.
            ArrayTbl = CType(tempRange.Value, Object(,))
            ' The used-range object can go as soon as its values have been copied into ArrayTbl.
            tempRange.Dispose()

            ' Block templates end at a "#999" marker in column 1 (three nines, unlike the
            ' heading's four), and the marker row itself is never copied. If the footer template
            ' lacks it, noticeRow stays 0. In the later block scans, copyRows keeps whatever value
            ' it had from the previous sheet.
            For pathY As Integer = 1 To ArrayTbl.GetLength(0)
                If Not ArrayTbl(pathY, 1) Is Nothing Then
                    If ArrayTbl(pathY, 1).ToString() = "#999" Then
                        '最終行を求める
                        noticeRow = pathY - 1
                        Exit For
                    End If
                End If
            Next

            ' The height covers footer template rows 1 to noticeRow, exactly the rows that are
            ' later pasted. print_notice_height therefore matches what each page will carry.
            heightRange = tc.Rows(1, noticeRow)
            print_notice_height = heightRange.Height
            ArrayTbl = Nothing
            ' The footer sheet is released here and fetched again by position at each break and at
            ' the close.
            tc.Dispose()
            heightRange.Dispose()

            'タテ寸法の総計
            pageHeight = base_height + print_notice_height

            '竣工_住戸表示事項２の場合------------------------------------------------------------------------------------------
            '住戸関連の【備考】項目の検査
            FidField.Clear()
            ' The group-2 check uses these four keys together. The per-section checks inside the
            ' loop then decide which of the 2_1 to 2_4 sheets is actually pasted.
            FidField.Add(EvaluationItemTypeKeys.火災2_1)
            FidField.Add(EvaluationItemTypeKeys.火災2_2)
            FidField.Add(EvaluationItemTypeKeys.火災2_3)
            FidField.Add(EvaluationItemTypeKeys.火災2_4)

            ' The 表示事項２ title row and the selected 2_x sections are pasted only when this check
            ' passes for the listed items.
            If Document.CheckEvaluationItemSelected(FidField) Then
                '【備考】項目が1つ以上チェックされてる場合.

                Dim SectionSheetExists As Boolean = False
                '【備考】項目が選択されていればヘッダー部を挿入する
                For Each conv As KeyValuePair(Of SheetID, Integer) In sheetIDTable

                    ' The Exit For relies on entries coming back in ascending SheetID order, the
                    ' order they were added. That way 竣工_住戸表示事項２, and its title row, is handled
                    ' before the 2_1 to 2_4 sections, and every entry after 竣工_住戸2_4 is skipped.
                    If conv.Key > SheetID.竣工_住戸2_4 Then Exit For
                    ' SectionSheetExists is cleared for every entry, so only a selected section
                    ' sheet reaches the copy step. The title entry and all unmatched entries leave
                    ' it False.
                    SectionSheetExists = False

                    ' Entries that come before 竣工_住戸表示事項２ in the table match no Case. They fall
                    ' through with SectionSheetExists False and cost only the comparison.
                    Select Case conv.Key

                        Case SheetID.竣工_住戸表示事項２
                            tc = tempWorkSheets.Item(conv.Value)
                            ' Only row cnt of the title sheet is copied, into the single row at
                            ' startRow. The title sheet has no marker scan.
                            tempRange = tc.Rows(cnt)
                            DestRange = temp_ts.Rows(startRow)
                            tempRange.Copy(DestRange) '(物理コピー)
                            '2011/01/17　（この段階で高さを入れる）
                            heightRange = temp_ts.Rows(startRow)
                            pageHeight += heightRange.Height
                            heightRange.Dispose()

                            tc.Dispose()
                            tempRange.Dispose()
                            DestRange.Dispose()

                            ' Advancing by cnt moves past the one title row, so the first selected
                            ' section lands directly below it.
                            startRow += cnt

                        Case SheetID.竣工_住戸2_1
                            ' Sections 2_1 to 2_4 add their heights with no page-break test. A
                            ' break can only happen from the 表示事項４ block onward.
                            SectionSheetExists = Document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_1)
                        ' Each Case asks about its own item alone. The four sections therefore
                        ' appear in SheetID order, but only those selected.
                        Case SheetID.竣工_住戸2_2
                            SectionSheetExists = Document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_2)
                        Case SheetID.竣工_住戸2_3
                            SectionSheetExists = Document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_3)
                        Case SheetID.竣工_住戸2_4
                            SectionSheetExists = Document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_4)

                    End Select

                    ' A selected section is pasted straight below the sheet's current end. Group 2
                    ' never inserts a footer or a repeated heading between its sections.
                    If SectionSheetExists Then
                        '対象項目にチェックが入っている場合
                        'テンプレートファイルを操作し後段のシートのコピーを行う
                        tc = tempWorkSheets.Item(conv.Value)
                        ' Each selected section finds its own "#999" marker and copies only the
                        ' rows above it.
                        tempRange = tc.UsedRange()
                        ArrayTbl = CType(tempRange.Value, Object(,))

                        ' The scan stops at the first "#999" in column 1. Template rows below the
                        ' marker are never read or copied.
                        For pathY As Integer = 1 To ArrayTbl.GetLength(0)
                            If Not ArrayTbl(pathY, 1) Is Nothing Then
                                If ArrayTbl(pathY, 1).ToString() = "#999" Then
                                    '最終行を求める
                                    copyRows = pathY - 1
                                    Exit For
                                End If
                            End If
                        Next

                        ArrayTbl = Nothing
                        tempRange.Dispose()
                        'コピー元シートのセル範囲を設定
                        tempRange = tc.Rows(1, copyRows)

                        '貼付先のセル範囲を設定
                        DestRange = temp_ts.Rows(startRow, startRow + copyRows)
                        '貼り付け（物理コピー）
                        tempRange.Copy(DestRange)
                        DestRange.Dispose()

                        ' The conditions are taken over columns 1 to allcatTotoalRow of the rows
                        ' just pasted, starting at startRow.
                        DestRange = temp_ts.Range(startRow, 1, startRow + copyRows, allcatTotoalRow)

                        '条件付き書式をコピーする
                        formatConditions = DestRange.FormatConditions()
                        If formatConditions.Count > 0 Then
                            ' The first destination row of the paste is passed along with the
                            ' collection. The call is skipped when the range carries no rule.
                            OffsetFormatConditionRows(_excelVersion, startRow, formatConditions)
                        End If
                        formatConditions.Dispose()

                        'コピー先のセル範囲を取得
                        heightRange = temp_ts.Rows(startRow, startRow + copyRows)
                        ' The height is measured on the destination rows after the paste and added
                        ' to the running total. No break test is made anywhere in group 2.
                        pageHeight += heightRange.Height
                        heightRange.Dispose()

                        tc.Dispose()
                        tempRange.Dispose()
                        DestRange.Dispose()

                        '次の項目のコピーに向けて現状の最終行を更新
                        startRow += copyRows

                    End If

                Next
            End If

            '竣工_住戸表示事項４の場合-------------------------------------------------------------
            '氏名プレートの高さを求める。
            judgement_height = 0
            ' The 表示事項４ block is printed for every dwelling, whatever is selected. Its title and
            ' body heights are measured from the templates before anything is pasted.
            If sheetIDTable.ContainsKey(SheetID.竣工_住戸表示事項４) Then
                ' The 表示事項４ title is required for every dwelling. If it is not registered, the
                ' method returns False with group 2 already written into temp_ts.
                localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸表示事項４)
            Else
                'シートがない場合
                Return False
            End If
            ' Only the title row's height is taken from this sheet here. The row itself is pasted
            ' after the break decision.
            tc = tempWorkSheets.Item(localSheetIndex)

            '住戸の【氏名プレート】行の幅を測る
            heightRange = tc.Rows(cnt)
            ' The title and body are measured together, and the break test uses their sum, so the
            ' decision is made before either part is pasted.
            judgement_height += heightRange.Height
            heightRange.Dispose()
            ' The title sheet is released before the 4_1 body is fetched, and fetched again by
            ' position for the paste.
            tc.Dispose()

            If sheetIDTable.ContainsKey(SheetID.竣工_住戸4_1) Then
                localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸4_1)
            Else
                'シートがない場合
                Return False
            End If
            ' The 4_1 body scan sets copyRows. Nothing in the break branch changes it, so the same
            ' count is used when the body is pasted further down.
            tc = tempWorkSheets.Item(localSheetIndex)
            tempRange = tc.UsedRange()
            ArrayTbl = CType(tempRange.Value, Object(,))
            ' The marker search here is the same one every block uses: column 1, first exact
            ' "#999", with the rows above it being the block.
            For pathY As Integer = 1 To ArrayTbl.GetLength(0)
                If Not ArrayTbl(pathY, 1) Is Nothing Then
                    If ArrayTbl(pathY, 1).ToString() = "#999" Then
                        '最終行を求める
                        copyRows = pathY - 1
                        Exit For
                    End If
                End If
            Next
            '名前プレートの行の高さを変数に取得する（定数固定を廃止）
            heightRange = tc.Rows(1, copyRows)
            ' After this addition, judgement_height is title plus body. This sum is tested against
            ' the page and later added to pageHeight.
            judgement_height += heightRange.Height
            heightRange.Dispose()

            ArrayTbl = Nothing
            tempRange.Dispose()
            ' The 4_1 sheet is released after measuring. The paste fetches it again by its stored
            ' position.
            tc.Dispose()

            '改頁確認
            sepratetedPage = ((pageHeight + judgement_height) > PAPERY_MAX)

            ' A break closes the current page before the block is pasted. The footer rows go
            ' first, then a copy of heading rows 1 to prevRow, so the block's title and body
            ' always start together on the new page. The test is strictly greater than, so a total
            ' of exactly 864 still fits. Example: with startRow 80, noticeRow 5 and prevRow 11,
            ' the footer goes to rows 80 to 84, the heading to rows 85 to 95, and the block starts
            ' at row 96.
            If sepratetedPage = True Then
                'ここで住戸面数による改ページを行う
                'まず、脚注部だけコピー
                localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸脚注部)
                ' The footer rows come from the template and are placed at the current end of the
                ' page, using the noticeRow count fixed at the start.
                tc = tempWorkSheets.Item(localSheetIndex)

                tempRange = tc.Rows(1, noticeRow)
                ' The destination starts at startRow, the first unused row, so the footer sits
                ' directly below the last pasted block.
                DestRange = temp_ts.Rows(startRow, startRow + noticeRow)
                'コピー処理
                tempRange.Copy(DestRange)
                DestRange.Dispose()
                tempRange.Dispose()
                tc.Dispose()
                'コピー先のセル範囲を更新
                startRow = startRow + noticeRow

                'シート見出しを次のページにコピー
                tempRange = temp_ts.Rows(1, prevRow)
                ' The heading is copied from temp_ts itself, rows 1 to prevRow. The new page gets
                ' the heading as it now stands on the output sheet, with the row-1 marker already
                ' cleared.
                DestRange = temp_ts.Rows(startRow, startRow + prevRow)
                'コピー処理
                tempRange.Copy(DestRange)
                DestRange.Dispose()
                tempRange.Dispose()

                '脚注部にページ番号を記載する
                pageNumber += 1
                ' startRow - 1 is the last row of the footer just pasted. The column is
                ' allcatTotoalRow + 1, the column that held the row-1 marker. The first break
                ' writes "#99991", the second "#99992", and so on for each break in this call.
                DestRange = temp_ts.Cells(startRow - 1, allcatTotoalRow + 1)
                ' The page number is written only at a break, into the footer that closes the page
                ' being left.
                DestRange.Value = "#" & pageNumber.ToString()
                DestRange.Dispose()

                '次に住戸面数を記載する
                sidx += 1
                ' The face label goes into the first row of the freshly copied heading, at
                ' zyuuko_col. It replaces whatever the copied heading held in that cell.
                DestRange = temp_ts.Cells(startRow, zyuuko_col)
                ' sidx starts at 1, so the first break writes key 2, "（住戸第二面）". The table holds
                ' only keys 2 to 14. A fourteenth break in one call asks for key 15, and
                ' SortedList.Item throws KeyNotFoundException.
                DestRange.Value = dic1.Item(sidx)
                DestRange.Dispose()

                ' startRow moves past the copied heading. The block's title is pasted on the row
                ' right after it.
                startRow = startRow + prevRow
                ' After a break, the new page already carries the heading and footer, so the
                ' running height restarts from their sum. The block's own height is added only
                ' after it is pasted.
                pageHeight = base_height + print_notice_height
            End If

            ' The key is read without ContainsKey because the measuring step above has already
            ' returned False if it was missing.
            localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸表示事項４)
            tc = tempWorkSheets.Item(localSheetIndex)

            '住戸の【氏名プレート】行をコピーする
            tempRange = tc.Rows(cnt)
            ' The title lands at startRow, which is either straight after the previous block or
            ' straight after the repeated heading on a new page.
            DestRange = temp_ts.Rows(startRow)
            ' Only the single title row is copied, the same row whose height was measured before
            ' the break test.
            tempRange.Copy(DestRange) '物理コピー

            tc.Dispose()
            tempRange.Dispose()
            DestRange.Dispose()

            'ポインター移動，見出しの行数分
            startRow += cnt

            '2010/12/13　②　新規シート追加関連修正
            localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸4_1)
            tc = tempWorkSheets.Item(localSheetIndex)
            ' copyRows still holds the 4_1 count from the measuring scan, since the break branch
            ' uses only noticeRow and prevRow.
            tempRange = tc.Rows(1, copyRows)
            DestRange = temp_ts.Rows(startRow, startRow + copyRows)
            tempRange.Copy(DestRange) '物理コピー
            DestRange.Dispose()

            ' The format range spans the pasted body rows and columns 1 to allcatTotoalRow, like
            ' the group-2 sections.
            DestRange = temp_ts.Range(startRow, 1, startRow + copyRows, allcatTotoalRow)

            '条件付き書式をコピーする
            formatConditions = DestRange.FormatConditions()
            If formatConditions.Count > 0 Then
                OffsetFormatConditionRows(_excelVersion, startRow, formatConditions)
            End If
            formatConditions.Dispose()

            DestRange.Dispose()
            tempRange.Dispose()
            tc.Dispose()
            ' startRow now points at the first row after the 4_1 body, ready for group 5 or
            ' whatever block comes next.
            startRow += copyRows

            ' The block's height is added after the paste, whether or not a break occurred.
            ' Example: a heading of 200 and a footer of 60 start each page at 260. With 700 used,
            ' a block of 180 makes 880, which is more than 864, so the block moves to a new page
            ' and the running height becomes 260 + 180 = 440.
            pageHeight += judgement_height

            '竣工_住戸表示事項５の場合------------------------------------------------------------------------------------------
            If Document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.温熱5_1) Then
                ' Group 5 is entered only when 温熱5_1 is selected. Its title and 5_1 body are
                ' measured together and kept on one page, as in group 4.
                judgement_height = 0
                If sheetIDTable.ContainsKey(SheetID.竣工_住戸表示事項５) Then
                    ' This lookup only confirms that the title is registered and gives its
                    ' position for the height measurement.
                    localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸表示事項５)
                Else
                    'シートがない場合
                    Return False
                End If
                tc = tempWorkSheets.Item(localSheetIndex)
                ' The title height comes from the template row, because the title has not been
                ' pasted yet at this point.
                heightRange = tc.Rows(cnt)
                judgement_height += heightRange.Height
                heightRange.Dispose()
                tc.Dispose()

                If sheetIDTable.ContainsKey(SheetID.竣工_住戸5_1) Then
                    localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸5_1)
                Else
                    'シートがない場合
                    Return False
                End If
                ' The 5_1 body is fetched for its marker scan. Its rows are pasted later, from a
                ' second fetch by the same position.
                tc = tempWorkSheets.Item(localSheetIndex)
                tempRange = tc.UsedRange()
                ArrayTbl = CType(tempRange.Value, Object(,))

                For pathY As Integer = 1 To ArrayTbl.GetLength(0)
                    If Not ArrayTbl(pathY, 1) Is Nothing Then
                        If ArrayTbl(pathY, 1).ToString() = "#999" Then
                            '最終行を求める
                            copyRows = pathY - 1
                            Exit For
                        End If
                    End If
                Next

                ' The body height is measured on the template rows 1 to copyRows, the same rows
                ' that are pasted below.
                heightRange = tc.Rows(1, copyRows)
                judgement_height += heightRange.Height
                heightRange.Dispose()
                ArrayTbl = Nothing
                tempRange.Dispose()
                tc.Dispose()

                'タテ寸法の総計
                sepratetedPage = ((pageHeight + judgement_height) > PAPERY_MAX)

                ' This break branch repeats the group-4 sequence: footer, repeated heading, page
                ' number, face label. Each break in the call moves pageNumber and sidx on by one.
                If sepratetedPage = True Then
                    'ここで住戸面数による改ページを行う
                    'まず、脚注部だけコピー
                    localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸脚注部)
                    tc = tempWorkSheets.Item(localSheetIndex)

                    tempRange = tc.Rows(1, noticeRow)
                    DestRange = temp_ts.Rows(startRow, startRow + noticeRow)
                    'コピー処理
                    tempRange.Copy(DestRange)
                    DestRange.Dispose()
                    tempRange.Dispose()
                    tc.Dispose()

                    startRow = startRow + noticeRow

                    'シート見出しを次のページにコピー
                    tempRange = temp_ts.Rows(1, prevRow)
                    DestRange = temp_ts.Rows(startRow, startRow + prevRow)
                    'コピー処理
                    tempRange.Copy(DestRange)
                    DestRange.Dispose()
                    tempRange.Dispose()

                    '脚注部にページ番号を記載する
                    pageNumber += 1
                    DestRange = temp_ts.Cells(startRow - 1, allcatTotoalRow + 1)
                    DestRange.Value = "#" & pageNumber.ToString()
                    DestRange.Dispose()

                    '次に住戸面数を記載する
                    sidx += 1
                    DestRange = temp_ts.Cells(startRow, zyuuko_col)
                    DestRange.Value = dic1.Item(sidx)
                    DestRange.Dispose()

                    startRow = startRow + prevRow
                    ' The restart value leaves out the block. The 5_1 height is added only after
                    ' its rows are on the sheet.
                    pageHeight = base_height + print_notice_height
                End If

                ' The title position is read again because localSheetIndex may have been set to
                ' the footer sheet by the break branch.
                localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸表示事項５)
                tc = tempWorkSheets.Item(localSheetIndex)
                tempRange = tc.Rows(cnt)
                DestRange = temp_ts.Rows(startRow)
                tempRange.Copy(DestRange) '物理コピー
                tc.Dispose()
                tempRange.Dispose()
                DestRange.Dispose()
                startRow += cnt

                ' copyRows still holds the 5_1 count from the measuring scan when this paste runs.
                localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸5_1)
                tc = tempWorkSheets.Item(localSheetIndex)
                tempRange = tc.Rows(1, copyRows)
                DestRange = temp_ts.Rows(startRow, startRow + copyRows)
                tempRange.Copy(DestRange) '物理コピー
                DestRange.Dispose()

                ' The conditions are read over the pasted 5_1 rows, columns 1 to allcatTotoalRow.
                DestRange = temp_ts.Range(startRow, 1, startRow + copyRows, allcatTotoalRow)

                '条件付き書式をコピーする
                formatConditions = DestRange.FormatConditions()
                If formatConditions.Count > 0 Then
                    OffsetFormatConditionRows(_excelVersion, startRow, formatConditions)
                End If
                formatConditions.Dispose()

                DestRange.Dispose()
                tempRange.Dispose()
                tc.Dispose()
                startRow += copyRows

                ' pageHeight now includes the 5_1 title and body, whether they stayed on the old
                ' page or moved to a new one.
                pageHeight += judgement_height

            End If

            '竣工_住戸表示事項５の②の場合------------------------------------------------------------------------------------------
            If Document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.温熱5_2) Then
                ' judgement_height starts at 0. When 5_1 is selected, the 5_2 break test therefore
                ' covers the 5_2 body alone.
                judgement_height = 0

                'ヘッダー部の高さ
                If Document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.温熱5_1) = False Then
                    ' The title height counts only when 5_1 is not selected, because 5_2 then
                    ' opens its own block. After 5_1, 5_2 continues under the title already
                    ' printed.
                    If sheetIDTable.ContainsKey(SheetID.竣工_住戸表示事項５) Then
                        localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸表示事項５)
                    Else
                        'シートがない場合
                        Return False
                    End If
                    ' This fetch is only for measuring. The title's paste, if any, happens after
                    ' the break test.
                    tc = tempWorkSheets.Item(localSheetIndex)
                    heightRange = tc.Rows(cnt)
                    judgement_height += heightRange.Height
                    heightRange.Dispose()
                    tc.Dispose()
                End If

                '申請時期によって使用するシートを切り替える
                Dim sheet5_2Index As Integer = 0
                ' Both 5_2 templates must be registered, even though only one is used. A
                ' TimingOfApplication at or after 届出時 selects the 221001以降 sheet.
                If sheetIDTable.ContainsKey(SheetID.竣工_住戸5_2) AndAlso sheetIDTable.ContainsKey(SheetID.竣工_住戸5_2_221001以降) Then
                    ' The choice depends on the ordering of TimingOfApplicationKeys. Values from
                    ' 届出時 upward pick the later template.
                    If Document.Properties.TimingOfApplication >= DocumentObjects.TimingOfApplicationKeys.届出時 Then
                        sheet5_2Index = sheetIDTable.Item(SheetID.竣工_住戸5_2_221001以降)
                    Else
                        sheet5_2Index = sheetIDTable.Item(SheetID.竣工_住戸5_2)
                    End If
                    ' sheet5_2Index keeps the chosen position because localSheetIndex is
                    ' overwritten by the footer and title lookups before the body is pasted.
                    localSheetIndex = sheet5_2Index
                Else
                    'シートがない場合
                    Return False
                End If

                'テンプレートシートの後段の大きさを調べる
                tc = tempWorkSheets.Item(localSheetIndex)
                ' The marker scan runs on whichever 5_2 template was chosen, so the two templates
                ' may have different row counts.
                tempRange = tc.UsedRange()
                ArrayTbl = CType(tempRange.Value, Object(,))

                For pathY As Integer = 1 To ArrayTbl.GetLength(0)
                    If Not ArrayTbl(pathY, 1) Is Nothing Then
                        If ArrayTbl(pathY, 1).ToString() = "#999" Then
                            '最終行を求める
                            copyRows = pathY - 1
                            Exit For
                        End If
                    End If
                Next

                ' The body height is measured on the chosen template, so the break test matches
                ' the sheet that will actually be pasted.
                heightRange = tc.Rows(1, copyRows)
                judgement_height += heightRange.Height
                heightRange.Dispose()
                ArrayTbl = Nothing
                tempRange.Dispose()
                tc.Dispose()

                'タテ寸法の総計
                sepratetedPage = ((pageHeight + judgement_height) > PAPERY_MAX)

                ' Example: 5_1 unselected, a title of 20, a 5_2 body of 100, and pageHeight 760.
                ' The sum 880 exceeds 864, so a break is made, and the title is pasted because 5_1
                ' is unselected. pageHeight ends at the new page's base plus 120.
                If sepratetedPage = True Then
                    'ここで住戸面数による改ページを行う
                    'まず、脚注部だけコピー
                    localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸脚注部)
                    tc = tempWorkSheets.Item(localSheetIndex)

                    tempRange = tc.Rows(1, noticeRow)
                    DestRange = temp_ts.Rows(startRow, startRow + noticeRow)
                    'コピー処理
                    tempRange.Copy(DestRange)
                    DestRange.Dispose()
                    tempRange.Dispose()
                    tc.Dispose()

                    startRow = startRow + noticeRow

                    'シート見出しを次のページにコピー
                    tempRange = temp_ts.Rows(1, prevRow)
                    DestRange = temp_ts.Rows(startRow, startRow + prevRow)
                    'コピー処理
                    tempRange.Copy(DestRange)
                    DestRange.Dispose()
                    tempRange.Dispose()

                    '脚注部にページ番号を記載する
                    pageNumber += 1
                    DestRange = temp_ts.Cells(startRow - 1, allcatTotoalRow + 1)
                    DestRange.Value = "#" & pageNumber.ToString()
                    DestRange.Dispose()

                    '次に住戸面数を記載する
                    sidx += 1
                    DestRange = temp_ts.Cells(startRow, zyuuko_col)
                    DestRange.Value = dic1.Item(sidx)
                    DestRange.Dispose()

                    startRow = startRow + prevRow
                    ' The reset drops any 5_1 height left on the previous page. Only the 5_2 block
                    ' is then added once it is pasted.
                    pageHeight = base_height + print_notice_height
                End If

                ' After a break, the title is pasted again so the continued block is labelled on
                ' the new page.
                If (Not Document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.温熱5_1)) OrElse sepratetedPage Then
                    '表示項目5①がチェックされていないか、改ページが起こった場合
                    localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸表示事項５)
                    tc = tempWorkSheets.Item(localSheetIndex)
                    tempRange = tc.Rows(cnt)
                    DestRange = temp_ts.Rows(startRow)
                    tempRange.Copy(DestRange) '物理コピー
                    tc.Dispose()
                    tempRange.Dispose()
                    DestRange.Dispose()
                    startRow += cnt
                End If

                ' The saved 5_2 position is restored here, because the title step may have pointed
                ' localSheetIndex at the 表示事項５ sheet.
                localSheetIndex = sheet5_2Index
                tc = tempWorkSheets.Item(localSheetIndex)
                tempRange = tc.Rows(1, copyRows)
                DestRange = temp_ts.Rows(startRow, startRow + copyRows)
                ' Unlike the other single-sheet blocks, DestRange is not reassigned after this
                ' paste. The format conditions below are read from the whole destination rows, not
                ' from columns 1 to allcatTotoalRow.
                tempRange.Copy(DestRange) '物理コピー

                '条件付き書式をコピーする
                formatConditions = DestRange.FormatConditions()
                If formatConditions.Count > 0 Then
                    OffsetFormatConditionRows(_excelVersion, startRow, formatConditions)
                End If
                formatConditions.Dispose()

                DestRange.Dispose()
                tempRange.Dispose()
                tc.Dispose()
                startRow += copyRows
                ' judgement_height includes the title height only when 5_1 was unselected. When a
                ' break forced a repeated title after 5_1, that title row is pasted but not
                ' counted.
                pageHeight += judgement_height

            End If

            '竣工_住戸表示事項６の場合---------------------------------------------------------------------------------------------
            FidField.Clear()
            ' Group 6 is entered when the check on 空気6_1 and 空気6_2 passes. Each part is then
            ' tested on its own below.
            FidField.Add(EvaluationItemTypeKeys.空気6_1)
            FidField.Add(EvaluationItemTypeKeys.空気6_2)

            If Document.CheckEvaluationItemSelected(FidField) Then

                ' 6_1 and 6_2 follow the same pattern as 5_1 and 5_2. 6_2 reuses the 6_1 title
                ' unless 6_1 is not selected or a page break comes between them.
                If Document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.空気6_1) = True Then

                    ' The 6_1 block measures its own title every time, because 6_1 always opens
                    ' group 6 when it is selected.
                    judgement_height = 0

                    '表題のheightを測る
                    If sheetIDTable.ContainsKey(SheetID.竣工_住戸表示事項６) Then
                        localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸表示事項６)
                    Else
                        'シートがない場合
                        Return False
                    End If
                    ' Only the title row's height is read here. The sheet is released and fetched
                    ' again for the paste.
                    tc = tempWorkSheets.Item(localSheetIndex)
                    heightRange = tc.Rows(cnt)
                    judgement_height += heightRange.Height
                    heightRange.Dispose()
                    tc.Dispose()

                    If sheetIDTable.ContainsKey(SheetID.竣工_住戸6_1) Then
                        localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸6_1)
                    Else
                        'シートがない場合
                        Return False
                    End If
                    ' The 6_1 body scan sets copyRows, which the paste below reuses unchanged.
                    tc = tempWorkSheets.Item(localSheetIndex)
                    tempRange = tc.UsedRange()
                    ArrayTbl = CType(tempRange.Value, Object(,))

                    For pathY As Integer = 1 To ArrayTbl.GetLength(0)
                        If Not ArrayTbl(pathY, 1) Is Nothing Then
                            If ArrayTbl(pathY, 1).ToString() = "#999" Then
                                '最終行を求める
                                copyRows = pathY - 1
                                Exit For
                            End If
                        End If
                    Next

                    heightRange = tc.Rows(1, copyRows)
                    judgement_height += heightRange.Height
                    heightRange.Dispose()
                    ArrayTbl = Nothing
                    tempRange.Dispose()
                    tc.Dispose()

                    'タテ寸法の総計
                    sepratetedPage = ((pageHeight + judgement_height) > PAPERY_MAX)
                    ' The 6_1 break branch follows the group-4 sequence. The title and body are
                    ' then pasted on the new page together.
                    If sepratetedPage = True Then
                        'ここで住戸面数による改ページを行う
                        'まず、脚注部だけコピー
                        localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸脚注部)
                        tc = tempWorkSheets.Item(localSheetIndex)

                        tempRange = tc.Rows(1, noticeRow)
                        DestRange = temp_ts.Rows(startRow, startRow + noticeRow)
                        'コピー処理
                        tempRange.Copy(DestRange)
                        DestRange.Dispose()
                        tempRange.Dispose()
                        tc.Dispose()

                        startRow = startRow + noticeRow

                        'シート見出しを次のページにコピー
                        tempRange = temp_ts.Rows(1, prevRow)
                        DestRange = temp_ts.Rows(startRow, startRow + prevRow)
                        'コピー処理
                        tempRange.Copy(DestRange)
                        DestRange.Dispose()
                        tempRange.Dispose()

                        '脚注部にページ番号を記載する
                        pageNumber += 1
                        DestRange = temp_ts.Cells(startRow - 1, allcatTotoalRow + 1)
                        DestRange.Value = "#" & pageNumber.ToString()
                        DestRange.Dispose()

                        '次に住戸面数を記載する
                        sidx += 1
                        DestRange = temp_ts.Cells(startRow, zyuuko_col)
                        DestRange.Value = dic1.Item(sidx)
                        DestRange.Dispose()

                        startRow = startRow + prevRow
                        pageHeight = base_height + print_notice_height
                    End If

                    ' After any break, the title goes to the row right below the repeated heading.
                    localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸表示事項６)
                    tc = tempWorkSheets.Item(localSheetIndex)
                    tempRange = tc.Rows(cnt)
                    DestRange = temp_ts.Rows(startRow)
                    tempRange.Copy(DestRange) '物理コピー
                    tc.Dispose()
                    tempRange.Dispose()
                    DestRange.Dispose()
                    startRow += cnt

                    ' The 6_1 body follows its title directly, using the copyRows count from the
                    ' scan above.
                    localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸6_1)
                    tc = tempWorkSheets.Item(localSheetIndex)
                    tempRange = tc.Rows(1, copyRows)
                    DestRange = temp_ts.Rows(startRow, startRow + copyRows)
                    tempRange.Copy(DestRange) '物理コピー
                    DestRange.Dispose()

                    ' The format range covers columns 1 to allcatTotoalRow of the pasted 6_1 rows.
                    DestRange = temp_ts.Range(startRow, 1, startRow + copyRows, allcatTotoalRow)

                    '条件付き書式をコピーする
                    formatConditions = DestRange.FormatConditions()
                    If formatConditions.Count > 0 Then
                        OffsetFormatConditionRows(_excelVersion, startRow, formatConditions)
                    End If
                    formatConditions.Dispose()

                    DestRange.Dispose()
                    tempRange.Dispose()
                    tc.Dispose()
                    startRow += copyRows
                    ' pageHeight now counts the full 6_1 block, title included.
                    pageHeight += judgement_height

                End If

                '竣工_住戸表示事項６の②の場合------------------------------------------------------------------------------------------
                If Document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.空気6_2) Then
                    ' 6_2 starts from 0. After 6_1, its break test therefore covers only the 6_2
                    ' body.
                    judgement_height = 0

                    ' The title height is added only when 6_2 opens the group itself.
                    If (Not Document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.空気6_1)) Then
                        '竣工住戸表示事項が1&2のチェックで改頁される不具合
                        'ヘッダー部の高さ
                        If sheetIDTable.ContainsKey(SheetID.竣工_住戸表示事項６) Then
                            localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸表示事項６)
                        Else
                            'シートがない場合
                            Return False
                        End If
                        ' The title template is fetched only to be measured, and only when 6_2
                        ' opens group 6.
                        tc = tempWorkSheets.Item(localSheetIndex)
                        heightRange = tc.Rows(cnt)
                        judgement_height += heightRange.Height
                        heightRange.Dispose()
                        tc.Dispose()

                    End If

                    ' The 6_2 body is required whenever 空気6_2 is selected, whichever way the title
                    ' is handled.
                    If sheetIDTable.ContainsKey(SheetID.竣工_住戸6_2) Then
                        localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸6_2)
                    Else
                        'シートがない場合
                        Return False
                    End If
                    ' The marker scan sets copyRows for 6_2, replacing the 6_1 count that is no
                    ' longer needed.
                    tc = tempWorkSheets.Item(localSheetIndex)
                    tempRange = tc.UsedRange()
                    ArrayTbl = CType(tempRange.Value, Object(,))

                    For pathY As Integer = 1 To ArrayTbl.GetLength(0)
                        If Not ArrayTbl(pathY, 1) Is Nothing Then
                            If ArrayTbl(pathY, 1).ToString() = "#999" Then
                                '最終行を求める
                                copyRows = pathY - 1
                                Exit For
                            End If
                        End If
                    Next

                    heightRange = tc.Rows(1, copyRows)
                    judgement_height += heightRange.Height
                    heightRange.Dispose()
                    ArrayTbl = Nothing
                    tempRange.Dispose()
                    tc.Dispose()

                    'タテ寸法の総計
                    sepratetedPage = ((pageHeight + judgement_height) > PAPERY_MAX)

                    ' Example: 6_1 selected and pasted, pageHeight 800, and a 6_2 body of 90. The
                    ' test 890 > 864 forces a break, and the title is repeated on the new page.
                    If sepratetedPage = True Then
                        'ここで住戸面数による改ページを行う
                        'まず、脚注部だけコピー
                        localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸脚注部)
                        tc = tempWorkSheets.Item(localSheetIndex)

                        tempRange = tc.Rows(1, noticeRow)
                        DestRange = temp_ts.Rows(startRow, startRow + noticeRow)
                        'コピー処理
                        tempRange.Copy(DestRange)
                        DestRange.Dispose()
                        tempRange.Dispose()
                        tc.Dispose()

                        startRow = startRow + noticeRow

                        'シート見出しを次のページにコピー
                        tempRange = temp_ts.Rows(1, prevRow)
                        DestRange = temp_ts.Rows(startRow, startRow + prevRow)
                        'コピー処理
                        tempRange.Copy(DestRange)
                        DestRange.Dispose()
                        tempRange.Dispose()

                        '脚注部にページ番号を記載する
                        pageNumber += 1
                        DestRange = temp_ts.Cells(startRow - 1, allcatTotoalRow + 1)
                        DestRange.Value = "#" & pageNumber.ToString()
                        DestRange.Dispose()

                        '次に住戸面数を記載する
                        sidx += 1
                        DestRange = temp_ts.Cells(startRow, zyuuko_col)
                        DestRange.Value = dic1.Item(sidx)
                        DestRange.Dispose()

                        startRow = startRow + prevRow
                        ' The running height restarts for the new page before the 6_2 block is
                        ' added.
                        pageHeight = base_height + print_notice_height
                    End If

                    ' The title row is pasted if 6_2 opens the group or starts a new page.
                    If (Not Document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.空気6_1)) OrElse sepratetedPage Then
                        '表示項目6①がチェックされていないか、改ページが起こった場合
                        'ヘッダー部を挿入する
                        localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸表示事項６)
                        ' The title row is fetched from its stored position. Its height is counted
                        ' in judgement_height only when 6_1 was unselected.
                        tc = tempWorkSheets.Item(localSheetIndex)
                        tempRange = tc.Rows(cnt)
                        DestRange = temp_ts.Rows(startRow)
                        tempRange.Copy(DestRange) '物理コピー

                        tc.Dispose()
                        tempRange.Dispose()
                        DestRange.Dispose()
                        startRow += cnt

                    End If

                    ' The 6_2 body is pasted whether or not its title was repeated.
                    localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸6_2)
                    tc = tempWorkSheets.Item(localSheetIndex)
                    tempRange = tc.Rows(1, copyRows)
                    DestRange = temp_ts.Rows(startRow, startRow + copyRows)
                    tempRange.Copy(DestRange) '物理コピー
                    DestRange.Dispose()

                    ' The format range is bounded by allcatTotoalRow, like 6_1.
                    DestRange = temp_ts.Range(startRow, 1, startRow + copyRows, allcatTotoalRow)

                    '条件付き書式をコピーする
                    formatConditions = DestRange.FormatConditions()
                    If formatConditions.Count > 0 Then
                        OffsetFormatConditionRows(_excelVersion, startRow, formatConditions)
                    End If
                    formatConditions.Dispose()

                    DestRange.Dispose()
                    tempRange.Dispose()
                    tc.Dispose()
                    startRow += copyRows
                    ' After this, pageHeight reflects every row pasted for group 6.
                    pageHeight += judgement_height

                End If

            End If

            '竣工_住戸表示事項７の場合----------------------------------------------------------------------------------------------
            If Document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.光視7_1) Then

                ' Group 7 is entered only on 光視7_1. The title and every sheet from 7_1 to 7_2 are
                ' measured as one unit.
                judgement_height = 0

                '表題のheightを測る
                If sheetIDTable.ContainsKey(SheetID.竣工_住戸表示事項７) Then
                    localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸表示事項７)
                Else
                    'シートがない場合
                    Return False
                End If
                ' The title height is measured first, so the break test covers title and bodies
                ' together.
                tc = tempWorkSheets.Item(localSheetIndex)
                heightRange = tc.Rows(cnt)
                judgement_height += heightRange.Height
                heightRange.Dispose()
                tc.Dispose()

                ' copyRows is overwritten by each sheet in the loop below, so Jcount and jcount1
                ' keep the 7_1 and 7_2 row counts for the paste loop.
                Dim Jcount, jcount1 As Integer
                ' Both counts start at 0. A sheet whose scan finds no marker keeps 0 for its
                ' count.
                Jcount = 0
                jcount1 = 0
                ' A For over SheetID steps through every underlying value from 竣工_住戸7_1 to
                ' 竣工_住戸7_2. Each value in between must be registered, or the method returns False.
                For JLoop As SheetID = SheetID.竣工_住戸7_1 To SheetID.竣工_住戸7_2
                    ' Each SheetID value in the range is looked up in turn. The same loop checks
                    ' registration and adds up the body heights.
                    If sheetIDTable.ContainsKey(JLoop) Then
                        localSheetIndex = sheetIDTable.Item(JLoop)
                    Else
                        'シートがない場合
                        Return False
                    End If
                    ' Each sheet in the range is fetched, scanned and released within one pass of
                    ' the loop.
                    tc = tempWorkSheets.Item(localSheetIndex)

                    tempRange = tc.UsedRange()
                    ArrayTbl = CType(tempRange.Value, Object(,))

                    For pathY As Integer = 1 To ArrayTbl.GetLength(0)
                        If Not ArrayTbl(pathY, 1) Is Nothing Then
                            If ArrayTbl(pathY, 1).ToString() = "#999" Then
                                '最終行を求める
                                copyRows = pathY - 1
                                ' Only the 7_1 and 7_2 counts are kept. copyRows, used for the
                                ' height just below, holds the count of the sheet being scanned.
                                If JLoop = SheetID.竣工_住戸7_1 Then
                                    Jcount = pathY - 1
                                End If
                                If JLoop = SheetID.竣工_住戸7_2 Then
                                    jcount1 = pathY - 1
                                End If
                                Exit For
                            End If
                        End If
                    Next

                    ' The height adds this sheet's rows 1 to copyRows to the group total, after
                    ' the title height.
                    heightRange = tc.Rows(1, copyRows)
                    judgement_height += heightRange.Height
                    heightRange.Dispose()
                    ArrayTbl = Nothing
                    tempRange.Dispose()
                    tc.Dispose()
                Next
                'タテ寸法の総計
                sepratetedPage = ((pageHeight + judgement_height) > PAPERY_MAX)
                ' A break here moves the title and every 7 body sheet to the new page together,
                ' because they were tested as one sum.
                If sepratetedPage = True Then
                    'ここで住戸面数による改ページを行う
                    'まず、脚注部だけコピー
                    localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸脚注部)
                    tc = tempWorkSheets.Item(localSheetIndex)

                    tempRange = tc.Rows(1, noticeRow)
                    DestRange = temp_ts.Rows(startRow, startRow + noticeRow)
                    'コピー処理
                    tempRange.Copy(DestRange)
                    DestRange.Dispose()
                    tempRange.Dispose()
                    tc.Dispose()

                    startRow = startRow + noticeRow

                    'シート見出しを次のページにコピー
                    tempRange = temp_ts.Rows(1, prevRow)
                    DestRange = temp_ts.Rows(startRow, startRow + prevRow)
                    'コピー処理
                    tempRange.Copy(DestRange)
                    DestRange.Dispose()
                    tempRange.Dispose()

                    '脚注部にページ番号を記載する
                    pageNumber += 1
                    DestRange = temp_ts.Cells(startRow - 1, allcatTotoalRow + 1)
                    DestRange.Value = "#" & pageNumber.ToString()
                    DestRange.Dispose()

                    '次に住戸面数を記載する
                    sidx += 1
                    DestRange = temp_ts.Cells(startRow, zyuuko_col)
                    DestRange.Value = dic1.Item(sidx)
                    DestRange.Dispose()

                    startRow = startRow + prevRow
                    ' The page restarts at the heading and footer height. The group's total is
                    ' added after all its sheets are pasted.
                    pageHeight = base_height + print_notice_height
                End If

                ' The title is pasted once, ahead of all the body sheets.
                localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸表示事項７)
                tc = tempWorkSheets.Item(localSheetIndex)

                tempRange = tc.Rows(cnt)
                DestRange = temp_ts.Rows(startRow)
                tempRange.Copy(DestRange) '物理コピー

                tc.Dispose()
                tempRange.Dispose()
                DestRange.Dispose()
                startRow += cnt

                ' The paste loop runs over the same SheetID range as the measuring loop. 7_1 uses
                ' Jcount, and every other value uses jcount1.
                For Loop1 As SheetID = SheetID.竣工_住戸7_1 To SheetID.竣工_住戸7_2
                    localSheetIndex = sheetIDTable.Item(Loop1)
                    tc = tempWorkSheets.Item(localSheetIndex)

                    ' copyRows is reassigned here because the measuring loop left it holding the
                    ' last scanned sheet's count.
                    copyRows = If(Loop1 = SheetID.竣工_住戸7_1, Jcount, jcount1)
                    tempRange = tc.Rows(1, copyRows)
                    DestRange = temp_ts.Rows(startRow, startRow + copyRows)
                    tempRange.Copy(DestRange) '物理コピー
                    DestRange.Dispose()

                    ' The format range covers columns 1 to allcatTotoalRow of the rows just pasted
                    ' for this sheet.
                    DestRange = temp_ts.Range(startRow, 1, startRow + copyRows, allcatTotoalRow)

                    '条件付き書式をコピーする
                    formatConditions = DestRange.FormatConditions()
                    If formatConditions.Count > 0 Then
                        OffsetFormatConditionRows(_excelVersion, startRow, formatConditions)
                    End If
                    formatConditions.Dispose()

                    DestRange.Dispose()
                    tempRange.Dispose()
                    tc.Dispose()
                    ' startRow advances by the count chosen above, so each body sheet follows the
                    ' previous one directly.
                    startRow += copyRows

                Next
                ' Adding the whole group's measured height here keeps pageHeight in step with the
                ' rows just pasted.
                pageHeight += judgement_height

            End If

            '竣工_住戸表示事項８の場合---------------------------------------------------------------------------------------------
            ' one_height_1 keeps the 表示事項８ title height for 8_1, and for 8_2, 8_3 and 8_4, which
            ' charge it only when they open the 8 group themselves. It is measured before the 8 group
            ' begins, whichever items are selected.
            Dim one_height_1 As Single = 0
            ' When 表示事項８ is not registered, one_height_1 stays 0.
            If sheetIDTable.ContainsKey(SheetID.竣工_住戸表示事項８) Then
                tc = tempWorkSheets.Item(sheetIDTable.Item(SheetID.竣工_住戸表示事項８))
                heightRange = tc.Rows(cnt)
                one_height_1 = heightRange.Height
                heightRange.Dispose()
                tc.Dispose()
            End If
            ' 8_1 always opens group 8 when it is selected, so its title height is always counted.
            If Document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.音8_1) Then

                judgement_height = 0

                '表題のheightを測る
                If sheetIDTable.ContainsKey(SheetID.竣工_住戸表示事項８) Then
                    ' localSheetIndex is set here only as part of the registration check. The
                    ' title height comes from one_height_1, not from a fresh measurement.
                    localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸表示事項８)
                Else
                    'シートがない場合
                    Return False
                End If
                judgement_height += one_height_1

                Dim Jcount, jcount1 As Integer
                Jcount = 0
                jcount1 = 0
                ' The break test uses the title plus both the イ and ロ sheets, so the pair is kept
                ' together.
                For JLoop8 As SheetID = SheetID.竣工_住戸8_1イ To SheetID.竣工_住戸8_1ロ
                    ' Every SheetID value from 8_1イ to 8_1ロ must be registered, or the method
                    ' returns False.
                    If sheetIDTable.ContainsKey(JLoop8) Then
                        localSheetIndex = sheetIDTable.Item(JLoop8)
                    Else
                        'シートがない場合
                        Return False
                    End If
                    tc = tempWorkSheets.Item(localSheetIndex)

                    tempRange = tc.UsedRange()
                    ArrayTbl = CType(tempRange.Value, Object(,))

                    For pathY As Integer = 1 To ArrayTbl.GetLength(0)
                        If Not ArrayTbl(pathY, 1) Is Nothing Then
                            If ArrayTbl(pathY, 1).ToString() = "#999" Then
                                '最終行を求める
                                copyRows = pathY - 1
                                ' Jcount keeps the イ count and jcount1 the ロ count. copyRows is
                                ' overwritten by the next sheet's scan.
                                If JLoop8 = SheetID.竣工_住戸8_1イ Then
                                    Jcount = pathY - 1
                                End If
                                If JLoop8 = SheetID.竣工_住戸8_1ロ Then
                                    jcount1 = pathY - 1
                                End If
                                Exit For
                            End If
                        End If
                    Next

                    ' The height added is this sheet's body, so judgement_height becomes title
                    ' plus イ plus ロ.
                    heightRange = tc.Rows(1, copyRows)
                    judgement_height += heightRange.Height
                    heightRange.Dispose()
                    ArrayTbl = Nothing
                    tempRange.Dispose()
                    tc.Dispose()
                Next
                'タテ寸法の総計
                sepratetedPage = ((pageHeight + judgement_height) > PAPERY_MAX)
                ' Example: pageHeight 600, a title of 20, イ of 150 and ロ of 120 make 890. That
                ' exceeds 864, so both sheets and the title move to a new page.
                If sepratetedPage = True Then
                    'ここで住戸面数による改ページを行う
                    'まず、脚注部だけコピー
                    localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸脚注部)
                    tc = tempWorkSheets.Item(localSheetIndex)

                    tempRange = tc.Rows(1, noticeRow)
                    DestRange = temp_ts.Rows(startRow, startRow + noticeRow)
                    'コピー処理
                    tempRange.Copy(DestRange)
                    DestRange.Dispose()
                    tempRange.Dispose()
                    tc.Dispose()

                    startRow = startRow + noticeRow

                    'シート見出しを次のページにコピー
                    tempRange = temp_ts.Rows(1, prevRow)
                    DestRange = temp_ts.Rows(startRow, startRow + prevRow)
                    'コピー処理
                    tempRange.Copy(DestRange)
                    DestRange.Dispose()
                    tempRange.Dispose()

                    '脚注部にページ番号を記載する
                    pageNumber += 1
                    DestRange = temp_ts.Cells(startRow - 1, allcatTotoalRow + 1)
                    DestRange.Value = "#" & pageNumber.ToString()
                    DestRange.Dispose()

                    '次に住戸面数を記載する
                    sidx += 1
                    DestRange = temp_ts.Cells(startRow, zyuuko_col)
                    DestRange.Value = dic1.Item(sidx)
                    DestRange.Dispose()

                    startRow = startRow + prevRow
                    pageHeight = base_height + print_notice_height
                End If

                ' The title is fetched by its stored position and pasted once, above both sheets
                ' of the pair.
                localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸表示事項８)
                tc = tempWorkSheets.Item(localSheetIndex)

                tempRange = tc.Rows(cnt)
                DestRange = temp_ts.Rows(startRow)
                tempRange.Copy(DestRange) '物理コピー

                tc.Dispose()
                tempRange.Dispose()
                DestRange.Dispose()
                startRow += cnt

                ' Each sheet of the pair is pasted with its own row count, Jcount for 8_1イ and
                ' jcount1 for 8_1ロ. startRow advances by that same count.
                For Loop1 As SheetID = SheetID.竣工_住戸8_1イ To SheetID.竣工_住戸8_1ロ
                    ' Each sheet of the pair is fetched again by its stored position for the
                    ' paste.
                    localSheetIndex = sheetIDTable.Item(Loop1)
                    tc = tempWorkSheets.Item(localSheetIndex)

                    ' The If expression yields Jcount for 8_1イ and jcount1 otherwise. The same
                    ' choice is repeated for the destination, the format range and the advance.
                    tempRange = tc.Rows(1, If(Loop1 = SheetID.竣工_住戸8_1イ, Jcount, jcount1))
                    DestRange = temp_ts.Rows(startRow, startRow + If(Loop1 = SheetID.竣工_住戸8_1イ, Jcount, jcount1))
                    tempRange.Copy(DestRange) '物理コピー
                    DestRange.Dispose()

                    ' For the 8 pairs, the formats are read over whole rows rather than columns 1
                    ' to allcatTotoalRow.
                    DestRange = temp_ts.Rows(startRow, startRow + If(Loop1 = SheetID.竣工_住戸8_1イ, Jcount, jcount1))

                    '条件付き書式をコピーする
                    formatConditions = DestRange.FormatConditions()
                    If formatConditions.Count > 0 Then
                        OffsetFormatConditionRows(_excelVersion, startRow, formatConditions)
                    End If
                    formatConditions.Dispose()

                    DestRange.Dispose()
                    tempRange.Dispose()
                    tc.Dispose()
                    startRow += If(Loop1 = SheetID.竣工_住戸8_1イ, Jcount, jcount1)
                Next
                ' The pair's combined height is added once, after both sheets are pasted.
                pageHeight += judgement_height

            End If

            '竣工_住戸表示事項８の②-----------------------------------------------------------------------------------------
            If Document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.音8_2) Then

                ' 8_2 measures its own pair, separately from the 8_1 measurement.
                judgement_height = 0
                ' When 8_1 was printed, 8_2 continues under its title and adds no title height.
                If Not Document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.音8_1) Then
                    ' judgement_height was just set to 0, so this assignment gives the same result
                    ' as an addition.
                    judgement_height = one_height_1
                End If

                Dim Jcount, jcount1 As Integer
                Jcount = 0
                jcount1 = 0
                '竣工_住戸8_2の③イ・ロの出力タイミングが誤ったタイミングで出力されてしまう
                For JLoop8 As SheetID = SheetID.竣工_住戸8_2イ To SheetID.竣工_住戸8_2ロ
                    ' A missing 8_2 sheet stops the merge with False, even though 8_1 may already
                    ' be on the sheet.
                    If sheetIDTable.ContainsKey(JLoop8) Then
                        localSheetIndex = sheetIDTable.Item(JLoop8)
                    Else
                        'シートがない場合
                        Return False
                    End If
                    tc = tempWorkSheets.Item(localSheetIndex)

                    tempRange = tc.UsedRange()
                    ArrayTbl = CType(tempRange.Value, Object(,))

                    For pathY As Integer = 1 To ArrayTbl.GetLength(0)
                        If Not ArrayTbl(pathY, 1) Is Nothing Then
                            If ArrayTbl(pathY, 1).ToString() = "#999" Then
                                '最終行を求める
                                copyRows = pathY - 1
                                ' As in 8_1, Jcount keeps the イ count and jcount1 the ロ count for
                                ' the paste loop.
                                If JLoop8 = SheetID.竣工_住戸8_2イ Then
                                    Jcount = pathY - 1
                                End If
                                If JLoop8 = SheetID.竣工_住戸8_2ロ Then
                                    jcount1 = pathY - 1
                                End If
                                Exit For
                            End If
                        End If
                    Next

                    ' The pair's heights are summed on top of the title height, if the title was
                    ' counted.
                    heightRange = tc.Rows(1, copyRows)
                    judgement_height += heightRange.Height
                    heightRange.Dispose()
                    ArrayTbl = Nothing
                    tempRange.Dispose()
                    tc.Dispose()
                Next
                'タテ寸法の総計
                sepratetedPage = ((pageHeight + judgement_height) > PAPERY_MAX)
                ' Example: 8_1 selected, pageHeight 780, and an 8_2 pair of 100. The sum 880
                ' forces a break, and the title row is then pasted again on the new page.
                If sepratetedPage = True Then
                    'ここで住戸面数による改ページを行う
                    'まず、脚注部だけコピー
                    localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸脚注部)
                    tc = tempWorkSheets.Item(localSheetIndex)

                    tempRange = tc.Rows(1, noticeRow)
                    DestRange = temp_ts.Rows(startRow, startRow + noticeRow)
                    'コピー処理
                    tempRange.Copy(DestRange)
                    DestRange.Dispose()
                    tempRange.Dispose()
                    tc.Dispose()

                    startRow = startRow + noticeRow

                    'シート見出しを次のページにコピー
                    tempRange = temp_ts.Rows(1, prevRow)
                    DestRange = temp_ts.Rows(startRow, startRow + prevRow)
                    'コピー処理
                    tempRange.Copy(DestRange)
                    DestRange.Dispose()
                    tempRange.Dispose()

                    '脚注部にページ番号を記載する
                    pageNumber += 1
                    DestRange = temp_ts.Cells(startRow - 1, allcatTotoalRow + 1)
                    DestRange.Value = "#" & pageNumber.ToString()
                    DestRange.Dispose()

                    '次に住戸面数を記載する
                    sidx += 1
                    DestRange = temp_ts.Cells(startRow, zyuuko_col)
                    DestRange.Value = dic1.Item(sidx)
                    DestRange.Dispose()

                    startRow = startRow + prevRow
                    ' The page restarts from heading and footer. The pair's height, plus the title
                    ' when counted, is added after the paste.
                    pageHeight = base_height + print_notice_height
                End If

                ' The title row is pasted if 8_2 opens the group or starts a new page.
                If Not Document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.音8_1) OrElse sepratetedPage Then
                    '表示項目8①がチェックされていないか、改ページが起こった場合
                    localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸表示事項８)
                    ' The title template is fetched by the position checked during the 8_1 step or
                    ' the lookup loop.
                    tc = tempWorkSheets.Item(localSheetIndex)

                    tempRange = tc.Rows(cnt)
                    DestRange = temp_ts.Rows(startRow)
                    tempRange.Copy(DestRange) '物理コピー

                    tc.Dispose()
                    tempRange.Dispose()
                    DestRange.Dispose()
                    startRow += cnt

                End If

                ' The 8_2 pair is pasted in the same order it was measured, イ first.
                For Loop1 As SheetID = SheetID.竣工_住戸8_2イ To SheetID.竣工_住戸8_2ロ
                    localSheetIndex = sheetIDTable.Item(Loop1)
                    tc = tempWorkSheets.Item(localSheetIndex)

                    tempRange = tc.Rows(1, If(Loop1 = SheetID.竣工_住戸8_2イ, Jcount, jcount1))
                    DestRange = temp_ts.Rows(startRow, startRow + If(Loop1 = SheetID.竣工_住戸8_2イ, Jcount, jcount1))
                    tempRange.Copy(DestRange) '物理コピー
                    DestRange.Dispose()

                    ' The format range spans whole rows, as for the 8_1 pair.
                    DestRange = temp_ts.Rows(startRow, startRow + If(Loop1 = SheetID.竣工_住戸8_2イ, Jcount, jcount1))

                    '条件付き書式をコピーする
                    formatConditions = DestRange.FormatConditions()
                    If formatConditions.Count > 0 Then
                        OffsetFormatConditionRows(_excelVersion, startRow, formatConditions)
                    End If
                    formatConditions.Dispose()

                    DestRange.Dispose()
                    tempRange.Dispose()
                    tc.Dispose()
                    startRow += If(Loop1 = SheetID.竣工_住戸8_2イ, Jcount, jcount1)
                Next
                ' The group-8 running height now includes the 8_2 pair.
                pageHeight += judgement_height

            End If

            '竣工_住戸表示事項８の③の場合-----------------------------------------------------------------------------------------
            If Document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.音8_3) Then
                ' 8_3 is a single sheet. Its title is counted and pasted only when it opens group
                ' 8 itself.
                judgement_height = 0
                ' FidField is reused here and now holds 8_1 and 8_2. The same list decides both
                ' the title height and whether the title row is pasted.
                FidField.Clear()
                FidField.Add(EvaluationItemTypeKeys.音8_1)
                FidField.Add(EvaluationItemTypeKeys.音8_2)

                ' When the check on 8_1 and 8_2 fails, 8_3 opens the group, and its break test
                ' includes the title height.
                If Not Document.CheckEvaluationItemSelected(FidField) Then
                    judgement_height = one_height_1
                End If

                ' 8_3 is registered on its own and needs no pair loop.
                If sheetIDTable.ContainsKey(SheetID.竣工_住戸8_3) Then
                    localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸8_3)
                Else
                    'シートがない場合
                    Return False
                End If
                ' The sheet is fetched for its marker scan and fetched again for the paste.
                tc = tempWorkSheets.Item(localSheetIndex)

                tempRange = tc.UsedRange()
                ArrayTbl = CType(tempRange.Value, Object(,))
                For pathY As Integer = 1 To ArrayTbl.GetLength(0)
                    If Not ArrayTbl(pathY, 1) Is Nothing Then
                        If ArrayTbl(pathY, 1).ToString() = "#999" Then
                            '最終行を求める
                            copyRows = pathY - 1
                            Exit For
                        End If
                    End If
                Next

                ' The body height is added to whatever title height was counted above.
                heightRange = tc.Rows(1, copyRows)
                judgement_height += heightRange.Height
                heightRange.Dispose()
                ArrayTbl = Nothing
                tempRange.Dispose()
                tc.Dispose()

                'タテ寸法の総計
                sepratetedPage = ((pageHeight + judgement_height) > PAPERY_MAX)

                ' Example: 8_1 and 8_2 unselected, pageHeight 790, a title of 20 and a body of 70.
                ' The sum 880 forces a break, and the title is pasted on the new page.
                If sepratetedPage = True Then
                    'ここで住戸面数による改ページを行う
                    'まず、脚注部だけコピー
                    localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸脚注部)
                    tc = tempWorkSheets.Item(localSheetIndex)

                    tempRange = tc.Rows(1, noticeRow)
                    DestRange = temp_ts.Rows(startRow, startRow + noticeRow)
                    'コピー処理
                    tempRange.Copy(DestRange)
                    DestRange.Dispose()
                    tempRange.Dispose()
                    tc.Dispose()

                    startRow = startRow + noticeRow

                    'シート見出しを次のページにコピー
                    tempRange = temp_ts.Rows(1, prevRow)
                    DestRange = temp_ts.Rows(startRow, startRow + prevRow)
                    'コピー処理
                    tempRange.Copy(DestRange)
                    DestRange.Dispose()
                    tempRange.Dispose()

                    '脚注部にページ番号を記載する
                    pageNumber += 1
                    DestRange = temp_ts.Cells(startRow - 1, allcatTotoalRow + 1)
                    DestRange.Value = "#" & pageNumber.ToString()
                    DestRange.Dispose()

                    '次に住戸面数を記載する
                    sidx += 1
                    DestRange = temp_ts.Cells(startRow, zyuuko_col)
                    DestRange.Value = dic1.Item(sidx)
                    DestRange.Dispose()

                    startRow = startRow + prevRow
                    pageHeight = base_height + print_notice_height
                End If

                ' The same FidField check as above decides the title paste. The title is measured
                ' and pasted under one condition, and pasted in addition after any break.
                If Not Document.CheckEvaluationItemSelected(FidField) OrElse sepratetedPage Then
                    '竣工_住戸表示事項８③の場合
                    localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸表示事項８)
                    tc = tempWorkSheets.Item(localSheetIndex)

                    tempRange = tc.Rows(cnt)
                    DestRange = temp_ts.Rows(startRow)
                    tempRange.Copy(DestRange) '物理コピー

                    tc.Dispose()
                    tempRange.Dispose()
                    DestRange.Dispose()
                    startRow += cnt

                End If

                ' The 8_3 body follows directly below the title or the previous 8 block.
                localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸8_3)
                tc = tempWorkSheets.Item(localSheetIndex)

                tempRange = tc.Rows(1, copyRows)
                DestRange = temp_ts.Rows(startRow, startRow + copyRows)
                tempRange.Copy(DestRange) '物理コピー
                DestRange.Dispose()

                ' The format range is bounded by allcatTotoalRow, unlike the 8 pairs, which use
                ' whole rows.
                DestRange = temp_ts.Range(startRow, 1, startRow + copyRows, allcatTotoalRow)

                '条件付き書式をコピーする
                formatConditions = DestRange.FormatConditions()
                If formatConditions.Count > 0 Then
                    OffsetFormatConditionRows(_excelVersion, startRow, formatConditions)
                End If
                formatConditions.Dispose()
                DestRange.Dispose()
                tempRange.Dispose()
                tc.Dispose()
                startRow += copyRows
                ' pageHeight now includes the 8_3 block.
                pageHeight += judgement_height

            End If

            '竣工_住戸表示事項８の④の場合-----------------------------------------------------------------------------------------
            If Document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.音8_4) Then

                ' 8_4 repeats the 8_3 pattern with a wider list of earlier items.
                judgement_height = 0
                ' FidField now holds 8_1 to 8_3. 8_4 gets its own title only when none of them is
                ' selected, or after a break.
                FidField.Clear()
                FidField.Add(EvaluationItemTypeKeys.音8_1)
                FidField.Add(EvaluationItemTypeKeys.音8_2)
                FidField.Add(EvaluationItemTypeKeys.音8_3)

                ' The title height counts only when none of 8_1, 8_2 or 8_3 opens the group, as
                ' judged by this check.
                If Not Document.CheckEvaluationItemSelected(FidField) Then
                    judgement_height = one_height_1
                End If

                ' The 8_4 body sheet is required when 音8_4 is selected.
                If sheetIDTable.ContainsKey(SheetID.竣工_住戸8_4) Then
                    localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸8_4)
                Else
                    'シートがない場合
                    Return False
                End If
                tc = tempWorkSheets.Item(localSheetIndex)

                tempRange = tc.UsedRange()
                ArrayTbl = CType(tempRange.Value, Object(,))
                For pathY As Integer = 1 To ArrayTbl.GetLength(0)
                    If Not ArrayTbl(pathY, 1) Is Nothing Then
                        If ArrayTbl(pathY, 1).ToString() = "#999" Then
                            '最終行を求める
                            copyRows = pathY - 1
                            Exit For
                        End If
                    End If
                Next
                ' The body height is added after the optional title height.
                heightRange = tc.Rows(1, copyRows)
                judgement_height += heightRange.Height
                heightRange.Dispose()
                ArrayTbl = Nothing
                tempRange.Dispose()
                tc.Dispose()

                'タテ寸法の総計
                sepratetedPage = ((pageHeight + judgement_height) > PAPERY_MAX)
                ' The break branch pastes the same footer and heading as every other group.
                If sepratetedPage = True Then
                    'ここで住戸面数による改ページを行う
                    'まず、脚注部だけコピー
                    localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸脚注部)
                    tc = tempWorkSheets.Item(localSheetIndex)

                    tempRange = tc.Rows(1, noticeRow)
                    DestRange = temp_ts.Rows(startRow, startRow + noticeRow)
                    'コピー処理
                    tempRange.Copy(DestRange)
                    DestRange.Dispose()
                    tempRange.Dispose()
                    tc.Dispose()

                    startRow = startRow + noticeRow

                    'シート見出しを次のページにコピー
                    tempRange = temp_ts.Rows(1, prevRow)
                    DestRange = temp_ts.Rows(startRow, startRow + prevRow)
                    'コピー処理
                    tempRange.Copy(DestRange)
                    DestRange.Dispose()
                    tempRange.Dispose()

                    '脚注部にページ番号を記載する
                    pageNumber += 1
                    DestRange = temp_ts.Cells(startRow - 1, allcatTotoalRow + 1)
                    DestRange.Value = "#" & pageNumber.ToString()
                    DestRange.Dispose()

                    '次に住戸面数を記載する
                    sidx += 1
                    DestRange = temp_ts.Cells(startRow, zyuuko_col)
                    DestRange.Value = dic1.Item(sidx)
                    DestRange.Dispose()

                    startRow = startRow + prevRow
                    pageHeight = base_height + print_notice_height
                End If

                ' The condition repeats the FidField check, so a title counted in the height is
                ' also pasted, and a break forces one as well.
                If Not Document.CheckEvaluationItemSelected(FidField) OrElse sepratetedPage Then
                    localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸表示事項８)
                    tc = tempWorkSheets.Item(localSheetIndex)

                    tempRange = tc.Rows(cnt)
                    DestRange = temp_ts.Rows(startRow)
                    tempRange.Copy(DestRange) '物理コピー

                    tc.Dispose()
                    tempRange.Dispose()
                    DestRange.Dispose()
                    startRow += cnt
                End If

                ' The 8_4 body is pasted using copyRows from its own scan.
                localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸8_4)
                tc = tempWorkSheets.Item(localSheetIndex)

                tempRange = tc.Rows(1, copyRows)
                DestRange = temp_ts.Rows(startRow, startRow + copyRows)
                tempRange.Copy(DestRange) '物理コピー
                DestRange.Dispose()

                ' Format conditions are read over columns 1 to allcatTotoalRow of the pasted 8_4
                ' rows.
                DestRange = temp_ts.Range(startRow, 1, startRow + copyRows, allcatTotoalRow)

                '条件付き書式をコピーする
                formatConditions = DestRange.FormatConditions()
                If formatConditions.Count > 0 Then
                    OffsetFormatConditionRows(_excelVersion, startRow, formatConditions)
                End If
                formatConditions.Dispose()
                DestRange.Dispose()
                tempRange.Dispose()
                tc.Dispose()
                startRow += copyRows
                ' pageHeight now covers the last block of group 8.
                pageHeight += judgement_height

            End If

            '竣工_住戸表示事項９の場合---------------------------------------------------------------------------------------------
            If Document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.高齢9_1) Then
                ' Group 9 opens with its own title whenever 高齢9_1 is selected.
                judgement_height = 0

                ' If the 表示事項９ title is not registered, the merge stops with False.
                If sheetIDTable.ContainsKey(SheetID.竣工_住戸表示事項９) Then
                    localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸表示事項９)
                Else
                    'シートがない場合
                    Return False
                End If
                tc = tempWorkSheets.Item(localSheetIndex)

                'タイトル高さ取得
                heightRange = tc.Rows(cnt)
                judgement_height += heightRange.Height
                heightRange.Dispose()
                tc.Dispose()

                ' The 9_1 body is required once 9_1 is selected.
                If sheetIDTable.ContainsKey(SheetID.竣工_住戸9_1) Then
                    localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸9_1)
                Else
                    'シートがない場合
                    Return False
                End If
                tc = tempWorkSheets.Item(localSheetIndex)

                tempRange = tc.UsedRange()
                ArrayTbl = CType(tempRange.Value, Object(,))
                For pathY As Integer = 1 To ArrayTbl.GetLength(0)
                    If Not ArrayTbl(pathY, 1) Is Nothing Then
                        If ArrayTbl(pathY, 1).ToString() = "#999" Then
                            '最終行を求める
                            copyRows = pathY - 1
                            Exit For
                        End If
                    End If
                Next

                ' The height is added to the title height measured just above.
                heightRange = tc.Rows(1, copyRows)
                judgement_height += heightRange.Height
                heightRange.Dispose()
                ArrayTbl = Nothing
                tempRange.Dispose()
                tc.Dispose()

                'タテ寸法の総計
                sepratetedPage = ((pageHeight + judgement_height) > PAPERY_MAX)
                ' Example: pageHeight 750, a title of 20 and a body of 110 make 880, so the 9_1
                ' block starts a new page.
                If sepratetedPage = True Then
                    'ここで住戸面数による改ページを行う
                    'まず、脚注部だけコピー
                    localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸脚注部)
                    tc = tempWorkSheets.Item(localSheetIndex)

                    tempRange = tc.Rows(1, noticeRow)
                    DestRange = temp_ts.Rows(startRow, startRow + noticeRow)
                    'コピー処理
                    tempRange.Copy(DestRange)
                    DestRange.Dispose()
                    tempRange.Dispose()
                    tc.Dispose()

                    startRow = startRow + noticeRow

                    'シート見出しを次のページにコピー
                    tempRange = temp_ts.Rows(1, prevRow)
                    DestRange = temp_ts.Rows(startRow, startRow + prevRow)
                    'コピー処理
                    tempRange.Copy(DestRange)
                    DestRange.Dispose()
                    tempRange.Dispose()

                    '脚注部にページ番号を記載する
                    pageNumber += 1
                    DestRange = temp_ts.Cells(startRow - 1, allcatTotoalRow + 1)
                    DestRange.Value = "#" & pageNumber.ToString()
                    DestRange.Dispose()

                    '次に住戸面数を記載する
                    sidx += 1
                    DestRange = temp_ts.Cells(startRow, zyuuko_col)
                    DestRange.Value = dic1.Item(sidx)
                    DestRange.Dispose()

                    startRow = startRow + prevRow
                    pageHeight = base_height + print_notice_height
                End If

                ' The title is pasted after any break, directly before the 9_1 body.
                localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸表示事項９)
                tc = tempWorkSheets.Item(localSheetIndex)

                tempRange = tc.Rows(cnt)
                DestRange = temp_ts.Rows(startRow)
                tempRange.Copy(DestRange) '物理コピー

                tc.Dispose()
                tempRange.Dispose()
                DestRange.Dispose()
                startRow += cnt

                ' The 9_1 body is pasted using copyRows from its own scan.
                localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸9_1)
                tc = tempWorkSheets.Item(localSheetIndex)

                tempRange = tc.Rows(1, copyRows)
                DestRange = temp_ts.Rows(startRow, startRow + copyRows)
                tempRange.Copy(DestRange) '物理コピー
                DestRange.Dispose()

                ' The format range covers columns 1 to allcatTotoalRow.
                DestRange = temp_ts.Range(startRow, 1, startRow + copyRows, allcatTotoalRow)

                '条件付き書式をコピーする
                formatConditions = DestRange.FormatConditions()
                If formatConditions.Count > 0 Then
                    OffsetFormatConditionRows(_excelVersion, startRow, formatConditions)
                End If
                formatConditions.Dispose()

                DestRange.Dispose()
                tempRange.Dispose()
                tc.Dispose()
                startRow += copyRows
                ' pageHeight includes the 9_1 title and body.
                pageHeight += judgement_height

            End If

            '竣工_住戸表示事項９②の場合---------------------------------------------------------------------------------------------
            If Document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.高齢9_2) Then
                ' Unlike groups 5, 6 and 8, 9_2 always measures and pastes its own 表示事項９ title,
                ' even directly after 9_1.
                judgement_height = 0

                ' 9_2 looks up and measures 表示事項９ afresh, rather than reusing the 9_1 measurement.
                If sheetIDTable.ContainsKey(SheetID.竣工_住戸表示事項９) Then
                    localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸表示事項９)
                Else
                    'シートがない場合
                    Return False
                End If
                tc = tempWorkSheets.Item(localSheetIndex)

                'タイトル高さ取得
                heightRange = tc.Rows(cnt)
                judgement_height += heightRange.Height
                heightRange.Dispose()
                tc.Dispose()

                ' The 9_2 body must be registered for the block to proceed.
                If sheetIDTable.ContainsKey(SheetID.竣工_住戸9_2) Then
                    localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸9_2)
                Else
                    'シートがない場合
                    Return False
                End If
                tc = tempWorkSheets.Item(localSheetIndex)

                tempRange = tc.UsedRange()
                ArrayTbl = CType(tempRange.Value, Object(,))
                For pathY As Integer = 1 To ArrayTbl.GetLength(0)
                    If Not ArrayTbl(pathY, 1) Is Nothing Then
                        If ArrayTbl(pathY, 1).ToString() = "#999" Then
                            '最終行を求める
                            copyRows = pathY - 1
                            Exit For
                        End If
                    End If
                Next

                ' The break test for 9_2 always includes a title height, unlike the continued
                ' blocks of groups 5, 6 and 8.
                heightRange = tc.Rows(1, copyRows)
                judgement_height += heightRange.Height
                heightRange.Dispose()
                ArrayTbl = Nothing
                tempRange.Dispose()
                tc.Dispose()

                'タテ寸法の総計
                sepratetedPage = ((pageHeight + judgement_height) > PAPERY_MAX)
                ' A break here moves the 9_2 title and body to the new page together.
                If sepratetedPage = True Then
                    'ここで住戸面数による改ページを行う
                    'まず、脚注部だけコピー
                    localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸脚注部)
                    tc = tempWorkSheets.Item(localSheetIndex)

                    tempRange = tc.Rows(1, noticeRow)
                    DestRange = temp_ts.Rows(startRow, startRow + noticeRow)
                    'コピー処理
                    tempRange.Copy(DestRange)
                    DestRange.Dispose()
                    tempRange.Dispose()
                    tc.Dispose()

                    startRow = startRow + noticeRow

                    'シート見出しを次のページにコピー
                    tempRange = temp_ts.Rows(1, prevRow)
                    DestRange = temp_ts.Rows(startRow, startRow + prevRow)
                    'コピー処理
                    tempRange.Copy(DestRange)
                    DestRange.Dispose()
                    tempRange.Dispose()

                    '脚注部にページ番号を記載する
                    pageNumber += 1
                    DestRange = temp_ts.Cells(startRow - 1, allcatTotoalRow + 1)
                    DestRange.Value = "#" & pageNumber.ToString()
                    DestRange.Dispose()

                    '次に住戸面数を記載する
                    sidx += 1
                    DestRange = temp_ts.Cells(startRow, zyuuko_col)
                    DestRange.Value = dic1.Item(sidx)
                    DestRange.Dispose()

                    startRow = startRow + prevRow
                    pageHeight = base_height + print_notice_height
                End If

                ' The title is pasted unconditionally for 9_2.
                localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸表示事項９)
                tc = tempWorkSheets.Item(localSheetIndex)

                tempRange = tc.Rows(cnt)
                DestRange = temp_ts.Rows(startRow)
                tempRange.Copy(DestRange) '物理コピー

                tc.Dispose()
                tempRange.Dispose()
                DestRange.Dispose()
                startRow += cnt

                ' The 9_2 body follows its own title.
                localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸9_2)
                tc = tempWorkSheets.Item(localSheetIndex)

                tempRange = tc.Rows(1, copyRows)
                DestRange = temp_ts.Rows(startRow, startRow + copyRows)
                tempRange.Copy(DestRange) '物理コピー
                DestRange.Dispose()

                DestRange = temp_ts.Range(startRow, 1, startRow + copyRows, allcatTotoalRow)

                '条件付き書式をコピーする
                formatConditions = DestRange.FormatConditions()
                If formatConditions.Count > 0 Then
                    OffsetFormatConditionRows(_excelVersion, startRow, formatConditions)
                End If
                formatConditions.Dispose()

                DestRange.Dispose()
                tempRange.Dispose()
                tc.Dispose()
                startRow += copyRows
                ' pageHeight now includes the 9_2 title and body.
                pageHeight += judgement_height

            End If

            '防犯10の場合-----------------------------------------------------------------------------------------------------------
            If Document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.防犯10_1) Then
                ' Group 10 has one part, 10_1, with its own title, handled like 9_1.
                judgement_height = 0

                If sheetIDTable.ContainsKey(SheetID.竣工_住戸表示事項１０) Then
                    localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸表示事項１０)
                Else
                    'シートがない場合
                    Return False
                End If
                tc = tempWorkSheets.Item(localSheetIndex)

                heightRange = tc.Rows(cnt)
                judgement_height += heightRange.Height
                heightRange.Dispose()
                tc.Dispose()

                ' The 10_1 body sheet is required when 防犯10_1 is selected.
                If sheetIDTable.ContainsKey(SheetID.竣工_住戸10_1) Then
                    localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸10_1)
                Else
                    'シートがない場合
                    Return False
                End If
                tc = tempWorkSheets.Item(localSheetIndex)

                tempRange = tc.UsedRange()
                ArrayTbl = CType(tempRange.Value, Object(,))
                For pathY As Integer = 1 To ArrayTbl.GetLength(0)
                    If Not ArrayTbl(pathY, 1) Is Nothing Then
                        If ArrayTbl(pathY, 1).ToString() = "#999" Then
                            '最終行を求める
                            copyRows = pathY - 1
                            Exit For
                        End If
                    End If
                Next

                ' The title and body heights together decide whether group 10 starts a new page.
                heightRange = tc.Rows(1, copyRows)
                judgement_height += heightRange.Height
                heightRange.Dispose()
                ArrayTbl = Nothing
                tempRange.Dispose()
                tc.Dispose()

                'タテ寸法の総計
                sepratetedPage = ((pageHeight + judgement_height) > PAPERY_MAX)
                ' Example: pageHeight 820, a title of 20 and a body of 40 make 880, so group 10
                ' moves to a new page.
                If sepratetedPage = True Then
                    'ここで住戸面数による改ページを行う
                    'まず、脚注部だけコピー
                    localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸脚注部)
                    tc = tempWorkSheets.Item(localSheetIndex)

                    tempRange = tc.Rows(1, noticeRow)
                    DestRange = temp_ts.Rows(startRow, startRow + noticeRow)
                    'コピー処理
                    tempRange.Copy(DestRange)
                    DestRange.Dispose()
                    tempRange.Dispose()
                    tc.Dispose()

                    startRow = startRow + noticeRow

                    'シート見出しを次のページにコピー
                    tempRange = temp_ts.Rows(1, prevRow)
                    DestRange = temp_ts.Rows(startRow, startRow + prevRow)
                    'コピー処理
                    tempRange.Copy(DestRange)
                    DestRange.Dispose()
                    tempRange.Dispose()

                    '脚注部にページ番号を記載する
                    pageNumber += 1
                    DestRange = temp_ts.Cells(startRow - 1, allcatTotoalRow + 1)
                    DestRange.Value = "#" & pageNumber.ToString()
                    DestRange.Dispose()

                    '次に住戸面数を記載する
                    sidx += 1
                    DestRange = temp_ts.Cells(startRow, zyuuko_col)
                    DestRange.Value = dic1.Item(sidx)
                    DestRange.Dispose()

                    startRow = startRow + prevRow
                    pageHeight = base_height + print_notice_height
                End If

                ' The title is pasted after any break.
                localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸表示事項１０)
                tc = tempWorkSheets.Item(localSheetIndex)

                tempRange = tc.Rows(cnt)
                DestRange = temp_ts.Rows(startRow)
                tempRange.Copy(DestRange) '物理コピー

                tc.Dispose()
                tempRange.Dispose()
                DestRange.Dispose()
                startRow += cnt

                ' The 10_1 body follows its title, using copyRows from its scan.
                localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸10_1)
                tc = tempWorkSheets.Item(localSheetIndex)

                tempRange = tc.Rows(1, copyRows)
                DestRange = temp_ts.Rows(startRow, startRow + copyRows)
                tempRange.Copy(DestRange) '物理コピー
                DestRange.Dispose()

                ' The format range is bounded by allcatTotoalRow.
                DestRange = temp_ts.Range(startRow, 1, startRow + copyRows, allcatTotoalRow)

                '条件付き書式をコピーする
                formatConditions = DestRange.FormatConditions()
                If formatConditions.Count > 0 Then
                    OffsetFormatConditionRows(_excelVersion, startRow, formatConditions)
                End If
                formatConditions.Dispose()

                DestRange.Dispose()
                tempRange.Dispose()
                tc.Dispose()
                startRow += copyRows
                ' This is the last block. pageHeight is not read again after this addition.
                pageHeight += judgement_height

            End If

            '脚注部コピー
            localSheetIndex = sheetIDTable.Item(SheetID.竣工_住戸脚注部)
            ' The closing footer gets no page number; numbers are written only at a break.
            tc = tempWorkSheets.Item(localSheetIndex)
            ' The closing footer uses the same template rows as the footers pasted at breaks. Only
            ' the breaks add a page number.
            tempRange = tc.Rows(1, noticeRow)
            DestRange = temp_ts.Rows(startRow, startRow + noticeRow)
            tempRange.Copy(DestRange) '物理コピー

            DestRange.Dispose()
            tempRange.Dispose()
            tc.Dispose()

            ' After this, startRow is one past the last footer row, which the print area
            ' calculation depends on.
            startRow += noticeRow

            '保護の実行
            temp_ts.Protect()

            ' startRow - 1 is the last footer row. Example: startRow 150 after the footer gives
            ' last row 149, so the area is "A1:" plus ConvertC1ToA1(allcatTotoalRow) plus "149".
            ' The page numbers sit one column past allcatTotoalRow, outside this area.
            Dim PrintRange As String = ConvertC1ToA1(allcatTotoalRow) & (startRow - 1).ToString()

            '印刷範囲を設定
            printSetup.PrintArea = "A1:" & PrintRange
            ' printSetup is released only after the print area is written. It has been open since
            ' the rename step.
            printSetup.Dispose()

            ' The output sheet object is released last. The sheet itself stays in the workbook
            ' under sheetName.
            temp_ts.Dispose()

            ' True is returned only on this path. Every earlier exit returns False.
            Return True

        End Function

#End Region

    End Class
End Namespace
