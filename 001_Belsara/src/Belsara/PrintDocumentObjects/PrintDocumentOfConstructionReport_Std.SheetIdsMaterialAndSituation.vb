' Builds sheets for the standard-format construction report by copying template sheets within an
' Excel workbook. A template is found by its name ending in "+" and a SheetID value, copied after
' the last sheet, and the copy is read back as the last sheet and renamed. For the SheetID.施工状況確認書
' template, the copy is then fitted to the document's rooms. Marker strings in column 1 and row 1
' locate the row block and the printed area. The block is grown or shrunk to one row per counted
' room, and its rows are numbered. Column bands for unselected evaluation items are shaded grey,
' and the print area is set from the markers.
Imports Belsara.DocumentObjects
Imports Belsara.ExcelLateBinding
Imports Belsara.FixedDataObjects
Imports ZALLALOR
Namespace Belsara.PrintDocumentObjects
    Partial Public Class PrintDocumentOfConstructionReport_Std
        Inherits PrintDocumentExportBase

#Region " SheetID列挙型 値を変更・追加した場合は必ず最後にする！ "

        ''' <summary>
        ''' Each value is also the suffix a template sheet's name carries after a "+": MakeSheet_10
        ''' looks for a name ending in "+291" and MakeSheet_11 for one ending in "+150". Renumbering
        ''' an existing member therefore breaks the template lookup.
        ''' </summary>
        Protected Enum SheetID
            none = 0        ''''エラー類を避けるため準備

            ' 基礎配筋工事
            基礎_表紙 = 51      '1-4-4 の1番
            基礎_見出し = 52
            基礎_基礎 = 53
            基礎_脚注部 = 54
            基礎_基礎_2016 = 55

            ' 中間階床躯体工事
            躯体_表紙 = 61      '1-5-5 の1番
            躯体_中間階 = 62

            ' 屋根工事
            屋根_表紙 = 71      '1-5-9 の1番
            屋根_構造劣化 = 72
            屋根_免震 = 73
            屋根_構造被害図 = 74

            ' 下地張り工事
            下地_表紙 = 81      '2-2-4の1番
            下地_住棟見出し = 82    '2-2-23 の1番
            下地_住棟表示事項４ = 83    '2-2-23 の2番（棟表示事項4）
            下地_住棟4_2 = 84            '2-2-23 の3番（棟4-2）
            下地_住棟4_3 = 85            '2-2-23 の4番（棟4-3）
            下地_住棟脚注部 = 86    '2-2-23 の5番
            下地_住戸見出し = 87    '2-2-23 の6番
            下地_住戸表示事項２ = 90    '2-2-23 の7番（戸表示事項2）
            下地_住戸2_7 = 91            '2-2-23 の8番（戸2-7）
            下地_住戸表示事項４ = 100       '2-2-23 の9番（戸表示事項4）
            下地_住戸4_1 = 101                '2-2-23 の10番（戸4-1）
            下地_住戸4_4 = 102                '2-2-23 の11番（戸4-4）
            下地_住戸表示事項５ = 110       '2-2-23 の12番（戸表示事項5）
            下地_住戸5_1 = 111                '2-2-23 の13番（戸5-1）
            下地_住戸5_2 = 112                '2-2-23 の14番（戸5-2）
            下地_住戸表示事項８ = 120       '2-2-23 の15番（戸表示事項8）
            下地_住戸8_1イ = 121              '2-2-23 の16番（戸8-1イ）
            下地_住戸8_1ロ = 122              '2-2-23 の17番（戸8-1ロ）
            下地_住戸8_2イ = 123              '2-2-23 の18番（戸8-2イ）
            下地_住戸8_3 = 124                '2-2-23 の19番（戸8-3）
            下地_住戸表示事項９ = 130       '2-2-23 の20番（戸表示事項9）
            下地_住戸9_1 = 131                '2-2-23 の21番（戸9-1）
            下地_住戸脚注部 = 140    '2-2-23 の22番【標準様式・木造】-1
            下地_住戸10 = 141

            '施工状況確認書（標準様式鉄骨）
            施工状況確認書 = 150
            竣工_数量 = 200

            ' 竣工時　２０１～３００
            竣工_表紙 = 201         '2-4-6の1番
            竣工_住棟見出し = 202           '2-4-6の2番（棟見出し）
            竣工_住棟表示事項１ = 203       '2-4-6の3番（棟表示事項1）
            竣工_住棟免震 = 204
            竣工_住棟脚注部 = 205       '2-4-6の4番（棟脚注部）
            竣工_住戸見出 = 206           '2-4-6の5番（戸見出し）
            竣工_住棟表示事項２ = 207       '2-4-6の6番（棟表示事項2）
            竣工_住棟表示事項４ = 208   '2-4-6の　（表示事項4 棟4-2,4-3） 2020/01/23
            竣工_住戸表示事項２ = 210                   '2-4-6の7番（戸表示事項2）
            竣工_住戸2_1 = 211            '2-4-6の8番（戸2-1）
            竣工_住戸2_2 = 212            '2-4-6の9番（戸2-2）
            竣工_住戸2_3 = 213            '2-4-6の10番（戸2-3）
            竣工_住戸2_4 = 214            '2-4-6の11番（戸2-4）
            竣工_住棟2_5 = 215
            竣工_住棟2_6 = 216
            竣工_住棟4_2 = 217            '2-4-6の　（戸4-2） 2020/01/23
            竣工_住棟4_3 = 218            '2-4-6の　（戸4-3） 2020/01/23
            竣工_住戸表示事項４ = 220                   '2-4-6の12番（戸表示事項4）
            竣工_住戸4_1 = 221            '2-4-6の13番（戸4-1）
            竣工_住戸表示事項５ = 230                   '2-4-6の14番（戸表示事項5）
            竣工_住戸5_1 = 231            '2-4-6の15番（戸5-1）
            竣工_住戸5_2 = 232            '2-4-6の16番（戸5-2）
            竣工_住戸5_2_221001以降 = 233  '2022/06/24
            竣工_住戸表示事項６ = 240                   '2-4-6の17番（戸表示事項6）
            竣工_住戸6_1 = 241            '2-4-6の18番（戸6-1）
            竣工_住戸6_2 = 242            '2-4-6の19番（戸6-2）
            竣工_住戸表示事項７ = 250                   '2-4-6の20番（戸表示事項7）
            竣工_住戸7_1 = 251            '2-4-6の21番（戸7-1）
            竣工_住戸7_2 = 252
            竣工_住戸表示事項８ = 260                   '2-4-6の22番（戸表示事項8）
            竣工_住戸8_1イ = 261          '2-4-6の23番（戸8-1イ）
            竣工_住戸8_1ロ = 262          '2-4-6の24番（戸8-1ロ）
            竣工_住戸8_2イ = 263          '2-4-6の25番（戸8-2イ）
            竣工_住戸8_2ロ = 264         '2-4-6の26番（戸8-2ロ）
            竣工_住戸8_3 = 265          '2-4-6の27番（戸8-3）
            竣工_住戸8_4 = 266
            竣工_住戸表示事項９ = 270                   '2-4-6の28番（戸表示事項9）
            竣工_住戸9_1 = 271            '2-4-6の29番（戸9-1）
            竣工_住戸9_2 = 272            '2-4-6の30番（戸9-2）
            竣工_住戸表示事項１０ = 280   '2-4-6の31番（戸表示事項10）
            竣工_住戸10_1 = 281            '2-4-6の32番（戸10-1）
            竣工_住戸脚注部 = 290        '2-4-6の33番（戸脚注部）

            ' 特定測定物質
            特定物質_住戸6_3 = 291
            竣工_住戸10_2_4 = 292

        End Enum
#End Region

        Protected Enum selectFlg As Short
            未選択 = 0
            先頭選択 = 1
            末尾選択 = 2
            先尾選択 = 3
        End Enum

#Region " sheetSeq列挙型（シートを書き込む順序 値を追加する場合、必ず書き出す順序になるように調整！）"
        Protected Enum sheetSeq
            none = 0     'エラーを避けるための対応

            基礎配筋工事 = 1
            中間階床躯体工事 = 2
            下地張り_表紙 = 3
            下地張り_住棟 = 4
            下地張り_住戸 = 5
            施工状況確認書 = 6
            屋根工事 = 7
            屋根工事_免震 = 8
            竣工時_住棟 = 9
            竣工時_住戸 = 10
            特定測定物質 = 11

        End Enum
#End Region

#Region " 1-4-4の1-6までのワークシート更新処理 "

        ''' <summary>
        ''' 報告書（標準様式）シート１　基礎配筋工事
        ''' </summary>
        ''' <param name="sheets"></param>
        ''' <param name="sheetName"></param>
        ''' <remarks></remarks>
        Private Sub MakeSheet_8(ByVal sheets As WorkSheets, ByVal sheetName As String)
        End Sub

        ''' <summary>
        ''' 報告書（標準様式）シート２　中間階床躯体工事
        ''' </summary>
        ''' <param name="sheets"></param>
        ''' <param name="sheetName"></param>
        ''' <remarks></remarks>
        Private Sub MakeSheet_9(ByVal sheets As WorkSheets, ByVal sheetName As String)
        End Sub

        ''' <summary>
        ''' 特定測定物質　3-3　報告書（標準様式）シート３４（鉄骨：13 木：12）　書き込み順　３０１
        ''' </summary>
        ''' <param name="tempWorkSheets"></param>
        ''' <param name="sheetName"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function MakeSheet_10(ByVal tempWorkSheets As WorkSheets, _
                                      ByVal sheetName As String) As Boolean
            ' Maps the template's SheetID to its index in tempWorkSheets. Only the 特定物質_住戸6_3
            ' entry is ever added, and it is read back when the template is fetched for copying.
            Dim sheetIDList As New Dictionary(Of SheetID, Integer)
            Dim refSheet As WorkSheet = Nothing
            Dim findtarget As Boolean = False
            For i As Integer = 0 To tempWorkSheets.Count - 1
                refSheet = tempWorkSheets.Item(i)
                ' Matching is by name suffix, so a sheet named "xxx+291" qualifies. Because the
                ' loop exits at the first hit, the lowest-indexed matching sheet is the one used.
                If refSheet.Name.EndsWith("+" & CInt(SheetID.特定物質_住戸6_3).ToString) = True Then
                    sheetIDList.Add(SheetID.特定物質_住戸6_3, i)
                    findtarget = True
                    refSheet.Dispose()
                    Exit For
                End If
                If refSheet IsNot Nothing Then
                    refSheet.Dispose()
                End If
            Next
            ' When no sheet matches, a warning box is shown and False is returned before anything
            ' is copied, so the caller can tell that no sheet was added.
            If findtarget = False Then
                MessageBox.Show("テンプレートシートが見つかりません。", "シート合成エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                If refSheet IsNot Nothing Then
                    refSheet.Dispose()
                End If
                Return False
            End If
            If refSheet IsNot Nothing Then
                refSheet.Dispose()
            End If

            Dim tempSheet As WorkSheet = tempWorkSheets.Item(sheetIDList.Item(SheetID.特定物質_住戸6_3))
            Dim tempFirstSheet As WorkSheet = tempWorkSheets.Item(tempWorkSheets.Count - 1)
            ' Copying after the current last sheet makes the copy the new last sheet. That is why
            ' the next lookup reads index Count - 1 again instead of reusing tempFirstSheet.
            tempSheet.Copy(tempFirstSheet, SheetPosition.After)

            Dim newSheet As WorkSheet = Nothing
            Dim modifyTempSheet As WorkSheet = tempWorkSheets.Item(tempWorkSheets.Count - 1)
            tempSheet.Dispose()
            tempFirstSheet.Dispose()
            Dim tmpModifySheet As WorkSheet = modifyTempSheet
            ' Only the copy is renamed and activated. The template keeps its "+291" name and its
            ' position, so it can be found again by a later call.
            tmpModifySheet.Name = sheetName
            tmpModifySheet.Activate()
            tmpModifySheet.Dispose()

            Return True
        End Function


        ''' <summary>
        ''' 報告書（標準様式）シート３４　竣工時住戸（鉄骨：13 木：12）　書き込み順 ２９３
        ''' </summary>
        ''' <param name="tempWorkSheets"></param>
        ''' <param name="sheetName"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function MakeSheet_11(ByVal tempWorkSheets As WorkSheets, _
                                      ByVal sheetName As String) As Boolean
            ' -1 stands for "not found". Here a plain index replaces the dictionary used in
            ' MakeSheet_10.
            Dim templateSheetIndex As Integer = -1
            Dim refSheet As WorkSheet = Nothing
            Dim findtarget As Boolean = False
            For i As Integer = 0 To tempWorkSheets.Count - 1
                refSheet = tempWorkSheets.Item(i)
                ' Looks for the template whose name ends with "+150", the value of
                ' SheetID.施工状況確認書.
                If refSheet.Name.EndsWith("+" & CInt(SheetID.施工状況確認書).ToString) = True Then
                    templateSheetIndex = i
                    refSheet.Dispose()
                    Exit For
                End If
                If refSheet IsNot Nothing Then
                    refSheet.Dispose()
                End If
            Next
            If templateSheetIndex = -1 Then
                MessageBox.Show("テンプレートシートが見つかりません。", "シート合成エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                If refSheet IsNot Nothing Then
                    refSheet.Dispose()
                End If
                Return False
            End If
            If refSheet IsNot Nothing Then
                refSheet.Dispose()
            End If

            Dim tempSheet As WorkSheet = tempWorkSheets.Item(templateSheetIndex)
            Dim tempFirstSheet As WorkSheet = tempWorkSheets.Item(tempWorkSheets.Count - 1)
            tempSheet.Copy(tempFirstSheet, SheetPosition.After)
            tempSheet.Dispose()
            tempFirstSheet.Dispose()

            ' The copy was inserted after the last sheet, so it is now the last one.
            Dim newSheet As WorkSheet = tempWorkSheets.Item(tempWorkSheets.Count - 1)
            With newSheet
                .Activate()
                .Name = sheetName
                Dim sheetPageSetup As PageSetup = .PageSetup
                ' Clears the print area inherited from the template. It is set again to the
                ' resized block at the end of this method.
                sheetPageSetup.PrintArea = ""
                ' roomCount becomes the number of data rows the block will end with. Every room
                ' with IsValidUnit counts, except that in 変更 mode a room counts only when some
                ' ModifyRoom has a CurrentRoom with the same Text.
                Dim roomCount As Integer = 0
                For Each room As DiagramRoom In Me.Document.DiagramRoot.Rooms.ToOrderItems
                    If room.IsValidUnit = True Then
                        Dim isTarget As Boolean = True
                        If Me.Document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                            isTarget = False
                            For Each modRoom As ModifyRoom In Me.Document.ModifyRooms
                                If modRoom.CurrentRoom IsNot Nothing Then
                                    If room.Text = modRoom.CurrentRoom.Text Then
                                        isTarget = True
                                        Exit For
                                    End If
                                End If
                            Next
                        End If
                        If isTarget = True Then
                            roomCount += 1
                        End If
                    End If
                Next
                Dim useRange As Range = newSheet.UsedRange
                ' The range value arrives as a two-dimensional array indexed from 1, so both loops
                ' below start at row 1 and column 1.
                Dim workSheetValue(,) As Object = CType(useRange.Value, Object(,))
                ' 定義を初期化
                ' Row1とRow2が同左
                Dim tab1Row1 As Integer = -1
                Dim tab1Row2 As Integer = -1
                Dim tab2Row1 As Integer = -1
                Dim tab2Row2 As Integer = -1

                ''''lastRowOfBlock_Tab3Row2 = 大工程Row2の行位置
                Dim lastRowOfBlock_Tab3Row2 As Integer = -1
                Dim lastColumn As Integer = -1
                ' Column 1 holds markers. "#50" is the first row to shade, "#100" the first row of
                ' the repeated block, "#150" its last row, and "#999" the last row to print. Each
                ' marker is blanked in the array when found, and the scan stops early once all
                ' four rows are known.
                For rowI As Integer = 1 To workSheetValue.GetLength(0)
                    If workSheetValue(rowI, 1) IsNot Nothing Then
                        If workSheetValue(rowI, 1).ToString = "#50" Then
                            workSheetValue(rowI, 1) = ""
                            tab1Row1 = rowI
                        End If
                        If workSheetValue(rowI, 1).ToString = "#100" Then
                            workSheetValue(rowI, 1) = ""
                            tab1Row2 = rowI
                        End If
                        If workSheetValue(rowI, 1).ToString = "#150" Then
                            workSheetValue(rowI, 1) = ""
                            tab2Row1 = rowI
                        End If
                        If workSheetValue(rowI, 1).ToString = "#999" Then
                            workSheetValue(rowI, 1) = ""
                            lastRowOfBlock_Tab3Row2 = rowI
                        End If
                    End If
                    If tab1Row1 > -1 AndAlso tab1Row2 > 1 AndAlso tab2Row1 > -1 AndAlso lastRowOfBlock_Tab3Row2 > -1 Then
                        Exit For
                    End If
                Next
                ' Row 1 holds column markers, and "#999" sits one column past the last printed
                ' column, hence colI - 1. For example, "#999" in column 44 gives lastColumn 43.
                For colI As Integer = 1 To workSheetValue.GetLength(1)
                    If workSheetValue(1, colI) IsNot Nothing Then
                        If workSheetValue(1, colI).ToString = "#200" Then
                            workSheetValue(1, colI) = ""
                            tab2Row2 = colI
                        End If
                        If workSheetValue(1, colI).ToString = "#999" Then
                            workSheetValue(1, colI) = ""
                            lastColumn = colI - 1
                        End If
                    End If
                    If tab2Row2 > -1 AndAlso lastColumn > -1 Then
                        Exit For
                    End If
                Next
                ' Writes the array back so the blanked markers do not appear on the printed sheet.
                useRange.Value = workSheetValue
                useRange.Dispose()
                workSheetValue = Nothing
                ' Shading uses the marker rows as found in the template, from the "#50" row
                ' through the "#150" row, before the block is resized.
                setUnusedBackColor(newSheet, tab1Row1, tab2Row1)
                ' appendRows is the row count of the block, both ends included. For example,
                ' "#100" at row 10 and "#150" at row 14 give 14 - 10 + 1 = 5.
                Dim appendRows As Integer = tab2Row1 - tab1Row2 + 1
                Dim rowRangeCell As Range = Nothing

                ' Deleting row tab1Row2 repeatedly shifts everything below up by one, so the end
                ' markers move up with it. For example, rows 10 to 14 with 3 rooms delete row 10
                ' twice, leaving tab2Row1 = 12. With no rooms, every row of the block is removed
                ' and tab2Row1 ends at tab1Row2 - 1.
                If appendRows > roomCount Then
                    While appendRows <> roomCount
                        rowRangeCell = newSheet.Rows(tab1Row2)
                        rowRangeCell.Delete()
                        tab2Row1 -= 1
                        lastRowOfBlock_Tab3Row2 -= 1
                        appendRows -= 1
                        rowRangeCell.Dispose()
                    End While
                ElseIf appendRows < roomCount Then
                    ' Inserting at tab2Row1 pushes the block's last row down. Row tab1Row2 + 1 is
                    ' then copied onto the new row at tab2Row1 - 1, so each added row takes the
                    ' second block row's content and format. For example, rows 10 to 14 with 7
                    ' rooms insert twice and end with tab2Row1 = 16, giving 7 rows.
                    While appendRows <> roomCount
                        rowRangeCell = newSheet.Rows(tab2Row1)  '挿入する
                        rowRangeCell.Insert()
                        tab2Row1 += 1
                        Dim copyStartRow As Range = newSheet.Rows(tab2Row1 - 1)
                        Dim copyEndRow As Range = newSheet.Rows(tab1Row2 + 1)
                        copyEndRow.Copy(copyStartRow)
                        copyStartRow.Dispose()
                        copyEndRow.Dispose()
                        lastRowOfBlock_Tab3Row2 += 1
                        appendRows += 1
                        rowRangeCell.Dispose()
                    End While
                End If

                ' Rereads only A1 to the last printed row and column, because the row count has
                ' changed since the first read.
                useRange = newSheet.Range(1, 1, lastRowOfBlock_Tab3Row2, lastColumn)
                workSheetValue = CType(useRange.Value, Object(,))
                Dim partNo As Integer = 9990    '枠検索用文字列 工程番号
                Dim startNo As Integer = 43     '開始処理番号
                Dim endNo As Integer = 47       '終了処理番号
                Dim sameno As Integer = startNo
                Dim renban As Integer = 1       '連番
                Dim num As Integer = 1          '改ページフラグ、開始処理番号＋は２つ目以降
                ' Column 2 receives 1, 2, 3 and so on down the block. Column 1 receives "#9991",
                ' "#9992" and so on at the 43rd block row and every 47th row after it (rows 43,
                ' 90, 137 of the block), but never on the block's last row. num counts rows since
                ' the previous marker, and sameno holds the gap to the next one.
                For rowI As Integer = tab1Row2 To tab2Row1
                    workSheetValue(rowI, 2) = renban.ToString '仮枠から複製された工程ブロックの1列目に工程Noを振り直す
                    If num = sameno AndAlso rowI < tab2Row1 Then
                        partNo = partNo + 1
                        workSheetValue(rowI, 1) = "#" & partNo.ToString
                        num = 0
                        sameno = endNo
                    End If
                    renban += 1
                    num += 1
                Next
                useRange.Value = workSheetValue
                useRange.Dispose()
                workSheetValue = Nothing

                ' Builds the bottom-right corner of the print area. For example, lastColumn 43 and
                ' last row 60 give "AQ60", so the area becomes A1:AQ60.
                Dim columnA1 As String = ConvertC1ToA1(lastColumn) & lastRowOfBlock_Tab3Row2.ToString
                sheetPageSetup.PrintArea = "A1:" & columnA1
                sheetPageSetup.Zoom = 95
                sheetPageSetup.Dispose()

            End With
            newSheet.Dispose()

            Return True
        End Function

#End Region

#Region "row単位で未使用枠部分を白く抜く"

        ''' <summary>
        ''' Each call pairs a column band with the evaluation items it belongs to, and a band turns
        ''' grey only when none of its items is selected. Together the bands cover columns 14 to 43
        ''' over the given rows.
        ''' </summary>
        Private Sub setUnusedBackColor(ByVal targetSheet As WorkSheet, ByVal row1 As Integer, ByVal row2 As Integer)
            ' 発行可能帳票をすべて列挙
            Me.setUnusedBackColor(targetSheet, row1, row2, 14, 16, EvaluationItemTypeKeys.火災2_7)
            Me.setUnusedBackColor(targetSheet, row1, row2, 17, 19, EvaluationItemTypeKeys.維持4_1)
            Me.setUnusedBackColor(targetSheet, row1, row2, 20, 25, EvaluationItemTypeKeys.維持4_4)
            Me.setUnusedBackColor(targetSheet, row1, row2, 26, 28, EvaluationItemTypeKeys.温熱5_1, EvaluationItemTypeKeys.温熱5_2)
            Me.setUnusedBackColor(targetSheet, row1, row2, 29, 31, EvaluationItemTypeKeys.音8_1, EvaluationItemTypeKeys.音8_2)
            Me.setUnusedBackColor(targetSheet, row1, row2, 32, 34, EvaluationItemTypeKeys.音8_3)
            Me.setUnusedBackColor(targetSheet, row1, row2, 35, 43, EvaluationItemTypeKeys.高齢9_1)
        End Sub

        ''' <summary>
        ''' ParamArray lets one band depend on several items. For example, columns 26 to 28 stay
        ''' uncoloured if either 温熱5_1 or 温熱5_2 is selected, because the first selected item ends
        ''' the method early.
        ''' </summary>
        Private Sub setUnusedBackColor(ByVal targetSheet As WorkSheet, ByVal row1 As Integer, ByVal row2 As Integer, _
                                       ByVal col1 As Integer, ByVal col2 As Integer, ByVal ParamArray types As EvaluationItemTypeKeys())
            ' いずれの帳票も発行できない場合、背景色を灰色にする
            For Each item As EvaluationItemTypeKeys In types
                If Me.Document.CheckEvaluationItemSelected(item) = True Then
                    Exit Sub
                End If
            Next
            With targetSheet
                Dim bulkRange As Range = .Range(row1, col1, row2, col2)
                ' ColorTranslator.ToOle turns the .NET color into the OLE color integer that
                ' Excel's Interior.Color expects.
                bulkRange.Interior.Color = ColorTranslator.ToOle(Color.LightGray)
                bulkRange.Dispose()
            End With
        End Sub

#End Region

#Region "ConvertC1ToA1"

        ' 列番号補正用
        Private Function ConvertC1ToA1(ByVal cValue As Integer) As String
            Dim _Int_ As Integer = 0
            Dim _Rem_ As Integer = 0
            Dim _Str_ As String = ""

            _Int_ = 0
            _Rem_ = 0

            ' Converts a 1-based column number to its letter name. _Int_ chooses the first letter
            ' and _Rem_ (1 to 26) the second. For example, 28 gives _Int_ 1 and _Rem_ 2, producing
            ' "AB"; 26 gives _Int_ 0 and _Rem_ 26, producing "Z". Only one or two letters are
            ' produced, so results hold for columns 1 to 702 ("ZZ").
            _Int_ = (cValue - 1) \ 26
            _Rem_ = cValue - (_Int_ * 26)

            If _Int_ > 0 Then _Str_ = Chr(_Int_ + 64)
            If _Rem_ > 0 Then _Str_ = _Str_ & Chr(_Rem_ + 64)

            Return _Str_
        End Function

#End Region

    End Class
End Namespace
