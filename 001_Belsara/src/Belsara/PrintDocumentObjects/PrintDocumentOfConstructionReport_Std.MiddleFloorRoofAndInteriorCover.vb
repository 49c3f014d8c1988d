' Builds worksheets for the construction report by copying template sheets that sit in the same
' workbook as the finished pages. Each method finds its templates by the suffix "+" plus the
' numeric SheetID at the end of the sheet name. It copies the cover template after the current
' last sheet, then treats the new last sheet as the copy and renames it. MakeSheet_1 and
' MakeSheet_2 then append rows from a second template below a "#9999" marker, move the conditional
' formats, blank the rows of evaluation items that are not selected, write lookup formulas and set
' the print area. Every worksheet, range and page-setup wrapper is disposed once it has been used.
Imports Belsara.FixedDataObjects
Imports Belsara.BaseCollections
Imports Belsara.ExcelLateBinding
Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices

Namespace Belsara.PrintDocumentObjects
    Partial Public Class PrintDocumentOfConstructionReport_Std
        Inherits PrintDocumentExportBase

        ''' <summary>
        ''' シートを作成します.
        ''' </summary>
        ''' <param name="tempWorkSheets">テンプレート用ブックセット</param>
        ''' <param name="sheetName">作成シート名</param>
        Private Function MakeSheet_1(ByVal tempWorkSheets As WorkSheets, _
                                    ByVal sheetName As String) As Boolean
            ' Builds one sheet from the templates in the SheetID range 躯体_表紙 to 躯体_中間階. It returns
            ' False after a warning if any of those templates is missing, and True once the sheet
            ' is built, protected and given a print area.
            Dim st_sheet1 As WorkSheet = Nothing 'ソースシート1基礎[表紙]
            Dim tmp_sheet As WorkSheet = Nothing
            Dim base_sheet As WorkSheet = Nothing 'ソースシート2基礎配筋工事[1/2]あばら鉄筋、[1/4]スラブ鉄筋、[1/5]壁鉄筋
            Dim ret_target_wbook As WorkSheet = Nothing
            Dim target_wsheet As WorkSheet = Nothing
            ' Maps each template SheetID to its index in tempWorkSheets, so the lookups below need
            ' no second search by name.
            Dim dic_sid As New Dictionary(Of SheetID, Integer)


            ''テンプレートシート[基礎]識別ループ
            'テンプレートのシートインデックスを規定
            For Each enmElement As SheetID In [Enum].GetValues(GetType(SheetID))
                Select Case enmElement
                    ' The range test uses the enum's numeric order, so every SheetID whose value
                    ' falls between the two bounds, inclusive, must have a template sheet. If any
                    ' one is missing, the whole method stops.
                    Case SheetID.躯体_表紙 To SheetID.躯体_中間階
                        Dim blnFlg As Boolean = False

                        For i = 0 To tempWorkSheets.Count - 1
                            tmp_sheet = tempWorkSheets.Item(i)
                            ' The match is on the suffix after "+", so for a value of 12 the name
                            ' "X+12" matches but "X+112" does not. The first matching sheet in
                            ' index order wins.
                            If tmp_sheet.Name.EndsWith("+" & CInt(enmElement).ToString) Then
                                '"シート名"+"_帳票印刷シート識別定数"を検索し、そのインデックスを記憶する
                                dic_sid.Add(enmElement, i)
                                blnFlg = True
                                tmp_sheet.Dispose()
                                Exit For
                            End If
                            If Not tmp_sheet Is Nothing Then tmp_sheet.Dispose()

                        Next
                        ' The message box blocks until the user dismisses it, and then the method
                        ' returns before any sheet has been copied.
                        If blnFlg = False Then
                            MessageBox.Show("テンプレートシートが見つかりません。", "シート合成エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            If tmp_sheet Is Nothing = False Then tmp_sheet.Dispose()
                            Return False
                        End If
                End Select
            Next

            If Not tmp_sheet Is Nothing Then tmp_sheet.Dispose()
            st_sheet1 = tempWorkSheets.Item(dic_sid(SheetID.躯体_表紙))
            ' The copy is placed after the current last sheet, so the sheet at Count - 1
            ' afterwards is the new copy. Everything below relies on that position.
            ret_target_wbook = tempWorkSheets.Item(tempWorkSheets.Count - 1)
            '基礎[表紙]を後にコピー
            st_sheet1.Copy(ret_target_wbook, CType(1, SheetPosition))
            base_sheet = Nothing
            ' The index is read again after the copy because Count has grown by one, so this now
            ' points at the new sheet rather than the template.
            target_wsheet = tempWorkSheets.Item(tempWorkSheets.Count - 1)

            st_sheet1.Dispose()
            ret_target_wbook.Dispose()

            With target_wsheet
                .Name = sheetName
                .Activate()
                Dim page_setup As PageSetup = .PageSetup()
                ' The print area is cleared while rows are added, and it is set again at the end
                ' from the final row and column.
                page_setup.PrintArea = ""

                '②基礎配筋工事テンプレート展開

                Dim i, j As Integer

                Dim r_num As Integer = 0
                Dim c_num As Integer = 0
                Dim c_num2 As Integer = 0
                Dim s_range As Range = Nothing
                Dim t_range As Range = Nothing
                Dim p_range As Range = Nothing
                Dim show_val As Object(,) = Nothing    'シートの内容を取得
                Dim cfs As FormatConditions = Nothing
                Dim cdc As Integer = -1
                ' The method adds one to page_row before using it, so the column-1 marker found
                ' below is rewritten as "#9991".
                Dim page_row As Integer = 9990
                Dim cf_addr As String = Nothing

                '開始 基礎配筋工事テンプレート展開-----------------------------------------------------------
                p_range = .UsedRange

                Dim p_val As Object(,) = p_range.Value
                '開始 取得範囲,コピー行数確認-----------------------------------------------------------
                For j = 1 To p_val.GetLength(1)
                    ' The "#9999" marker in row 1 ends the used columns. For example, a marker in
                    ' column 57 gives c_num2 = 56, which later bounds the conditional-format range
                    ' and the print area. With no marker, c_num2 stays 0.
                    If p_val(1, j) IsNot Nothing AndAlso p_val(1, j).ToString = "#9999" Then
                        c_num2 = j - 1
                        Exit For
                    End If
                Next
                For i = 1 To p_val.GetLength(0)
                    ' The first "#9999" in column 1 is renamed, and r_num becomes the row below
                    ' it, where the template rows are pasted. For example, a marker at row 40
                    ' gives r_num = 41.
                    If p_val(i, 1) IsNot Nothing AndAlso p_val(i, 1).ToString = "#9999" Then
                        page_row += 1
                        p_val(i, 1) = "#" & page_row.ToString
                        r_num = i + 1
                        Exit For
                    End If
                Next

                '終了 取得範囲,コピー行数確認-----------------------------------------------------------

                p_range.Value = p_val
                p_val = Nothing
                p_range.Dispose()
                ' cdc holds the index of the template whose rows are appended below the marker.
                If dic_sid.ContainsKey(SheetID.躯体_中間階) Then
                    cdc = dic_sid(SheetID.躯体_中間階)
                Else
                    Return False
                End If
                base_sheet = tempWorkSheets.Item(cdc)
                '開始 取得範囲,コピー行数確認-----------------------------------------------------------
                t_range = base_sheet.UsedRange
                Dim t_val As Object(,) = t_range.Value
                t_range.Dispose()

                'コピー行数の取得を次のように反転
                'この件を保留とした作業を2012/12/ 6に手を入れたため，
                'loopをdo~loop から今のfor文に変更している
                For i = 1 To t_val.GetLength(0)         's1=from row:1 column:1へ
                    ' The first "#999" (three nines) in column 1 of the appended template sets how
                    ' many rows are copied, counting the marker row itself. A marker at row 30
                    ' copies rows 1 to 30. With no marker, c_num stays 0.
                    If t_val(i, 1) IsNot Nothing AndAlso t_val(i, 1).ToString = "#999" Then
                        c_num = i
                        Exit For
                    End If
                Next
                '終了 取得範囲,コピー行数確認-----------------------------------------------------------
                'ee包括バッチとdaoの内容を取得後、基礎配筋工事シートにコピー
                s_range = base_sheet.Rows(1, c_num)
                ' The destination starts at r_num on the new sheet, so the template block lands
                ' just under the renamed marker row.
                t_range = .Rows(r_num, r_num + c_num)
                s_range.Copy(t_range)
                s_range.Dispose()
                t_range.Dispose()
                'コピー行のセル条件書式を取得し調整
                '挿入行数分、行位置を調整

                '基礎配筋工事にコピー行数分のセル条件書式をコピー
                t_range = .Range(r_num, 1, r_num + c_num, c_num2)
                ' The range is the pasted block as wide as c_num2 columns.
                ' OffsetFormatConditionRows receives r_num so that row positions in the copied
                ' conditional formats can be moved to where the block now sits. It is called only
                ' when the block has any conditional formats.
                cfs = t_range.FormatConditions
                If cfs.Count > 0 Then
                    OffsetFormatConditionRows(_excelVersion, r_num, cfs)
                End If
                cfs.Dispose()

                '数式調整
                show_val = t_range.Value
                ' Works on an in-memory copy of the pasted block and writes it back in one
                ' assignment after the loop, so the sheet is touched once rather than cell by
                ' cell.
                For s = 1 To show_val.GetLength(0)
                    If show_val(s, 1) IsNot Nothing AndAlso show_val(s, 1).ToString = "#999" Then
                        show_val(s, 1) = ""
                    End If
                    ' The selection state comes from Document for every row. Each unselected item
                    ' clears its label row, found by "1-2", "1-4" or "1-5" in column 2, together
                    ' with cells at fixed offsets from it. For example, "1-4" at block row 7 with
                    ' 構造1_4 unselected clears (7,2), (8,2), (9,5), (9,6) and (9,9). A label must
                    ' have at least two rows of the block below it, or the array index runs out of
                    ' bounds.
                    If Not Document.EvaluationItemSelectedStates.Item(EvaluationItemTypeKeys.構造1_2).Selected Then
                        If show_val(s, 2) IsNot Nothing AndAlso show_val(s, 2).ToString = "1-2" Then
                            show_val(s, 2) = ""
                            show_val(s + 1, 2) = ""
                            show_val(s + 2, 5) = ""
                            show_val(s + 2, 6) = ""
                            show_val(s + 2, 9) = ""
                        End If
                    End If
                    If Not Document.EvaluationItemSelectedStates.Item(EvaluationItemTypeKeys.構造1_4).Selected Then
                        If show_val(s, 2) IsNot Nothing AndAlso show_val(s, 2).ToString = "1-4" Then
                            show_val(s, 2) = ""
                            show_val(s + 1, 2) = ""
                            show_val(s + 2, 5) = ""
                            show_val(s + 2, 6) = ""
                            show_val(s + 2, 9) = ""
                        End If
                    End If
                    If Not Document.EvaluationItemSelectedStates.Item(EvaluationItemTypeKeys.構造1_5).Selected Then
                        ' The "1-5" item also clears columns 2 and 3 three rows down, so its label
                        ' needs three rows below it inside the block.
                        If show_val(s, 2) IsNot Nothing AndAlso show_val(s, 2).ToString = "1-5" Then
                            show_val(s, 2) = ""
                            show_val(s + 1, 2) = ""
                            show_val(s + 2, 5) = ""
                            show_val(s + 2, 6) = ""
                            show_val(s + 2, 9) = ""
                            show_val(s + 3, 2) = ""
                            show_val(s + 3, 3) = ""
                        End If
                    End If

                Next
                ' The marker cells and the blanked item cells only change on the sheet at this
                ' point.
                t_range.Value = show_val
                '終了 数式調整--------------------------------------------------------------------------

                cf_addr = _makeSheetNames(sheetSeq.基礎配筋工事)

                ' Column 22 is V. Rows 26 to 29 each get a formula that reads V:BD of the same row
                ' on the sheet named by cf_addr and shows "" when it is blank. INDIRECT builds the
                ' reference from text, so the formula is not tied to a sheet reference when it is
                ' written. If cf_addr were "S", V26 would become
                ' =IF(INDIRECT("S!V26:BD26")="","",INDIRECT("S!V26:BD26")).
                target_wsheet.Cells(26, 22).Value = "=IF(INDIRECT(""" & cf_addr & "!V26:BD26"")="""","""",INDIRECT(""" & cf_addr & "!V26:BD26""))"
                target_wsheet.Cells(27, 22).Value = "=IF(INDIRECT(""" & cf_addr & "!V27:BD27"")="""","""",INDIRECT(""" & cf_addr & "!V27:BD27""))"
                target_wsheet.Cells(28, 22).Value = "=IF(INDIRECT(""" & cf_addr & "!V28:BD28"")="""","""",INDIRECT(""" & cf_addr & "!V28:BD28""))"
                target_wsheet.Cells(29, 22).Value = "=IF(INDIRECT(""" & cf_addr & "!V29:BD29"")="""","""",INDIRECT(""" & cf_addr & "!V29:BD29""))"

                show_val = Nothing
                p_val = Nothing

                base_sheet.Dispose()
                s_range.Dispose()
                t_range.Dispose()

                ' r_num now points one row past the pasted block, so the last printed row is r_num
                ' - 1. For example, r_num 41 and c_num 30 give 71, and printing ends at row 70.
                r_num = r_num + c_num

                .Protect()
                ' The column number is turned into the letters of an A1 address. With c_num2 = 56
                ' (column BD) and the numbers above, the print area becomes "A1:BD70".
                Dim prntArea As String = ConvertC1ToA1(c_num2)
                Dim prntAddress As String = prntArea & (r_num - 1).ToString
                page_setup.PrintArea = "A1:" + prntAddress
                page_setup.Dispose()
                .Dispose()
            End With

            ' True is returned only after the sheet is renamed, filled, protected and given a
            ' print area.
            Return True


        End Function

        ''' <summary>
        ''' シートを作成します.
        ''' </summary>
        ''' <param name="tempWorkSheets">テンプレート用ブックセット</param>
        ''' <param name="sheetName">作成シート名</param>
        Private Function MakeSheet_2(ByVal tempWorkSheets As WorkSheets, _
                                     ByVal sheetName As String) As Boolean
            ' Follows the same steps as MakeSheet_1 with the templates 屋根_表紙 to 屋根_構造劣化. It
            ' appends the 屋根_構造劣化 rows, and its formulas point at the sheet named for
            ' sheetSeq.中間階床躯体工事.
            Dim st_sheet1 As WorkSheet = Nothing 'ソースシート1基礎[表紙]
            Dim tmp_sheet As WorkSheet = Nothing
            Dim base_sheet As WorkSheet = Nothing 'ソースシート2基礎配筋工事[1/2]あばら鉄筋、[1/4]スラブ鉄筋、[1/5]壁鉄筋
            Dim ret_target_wbook As WorkSheet = Nothing
            Dim target_wsheet As WorkSheet = Nothing
            Dim dic_sid As New Dictionary(Of SheetID, Integer)


            ''テンプレートシート[基礎]識別ループ
            'テンプレートのシートインデックスを規定
            For Each enmElement As SheetID In [Enum].GetValues(GetType(SheetID))
                Select Case enmElement
                    ' Each SheetID in this inclusive numeric range must have a matching template,
                    ' or the method warns and returns False.
                    Case SheetID.屋根_表紙 To SheetID.屋根_構造劣化
                        Dim blnFlg As Boolean = False

                        For i = 0 To tempWorkSheets.Count - 1
                            tmp_sheet = tempWorkSheets.Item(i)
                            If tmp_sheet.Name.EndsWith("+" & CInt(enmElement).ToString) Then
                                '"シート名"+"_帳票印刷シート識別定数"を検索し、そのインデックスを記憶する
                                dic_sid.Add(enmElement, i)
                                blnFlg = True
                                tmp_sheet.Dispose()
                                Exit For
                            End If
                            If Not tmp_sheet Is Nothing Then tmp_sheet.Dispose()

                        Next
                        If blnFlg = False Then
                            MessageBox.Show("テンプレートシートが見つかりません。", "シート合成エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            If tmp_sheet Is Nothing = False Then tmp_sheet.Dispose()
                            Return False
                        End If
                End Select
            Next

            If Not tmp_sheet Is Nothing Then tmp_sheet.Dispose()
            st_sheet1 = tempWorkSheets.Item(dic_sid(SheetID.屋根_表紙))
            ret_target_wbook = tempWorkSheets.Item(tempWorkSheets.Count - 1)
            '[表紙]を後にコピー
            st_sheet1.Copy(ret_target_wbook, CType(1, SheetPosition))
            base_sheet = Nothing
            target_wsheet = tempWorkSheets.Item(tempWorkSheets.Count - 1)

            st_sheet1.Dispose()
            ret_target_wbook.Dispose()

            With target_wsheet
                .Name = sheetName
                .Activate()
                Dim page_setup As PageSetup = .PageSetup()
                page_setup.PrintArea = ""

                '②基礎配筋工事テンプレート展開

                Dim i, j As Integer

                Dim r_num As Integer = 0
                Dim c_num As Integer = 0
                Dim c_num2 As Integer = 0
                Dim s_range As Range = Nothing
                Dim t_range As Range = Nothing
                Dim p_range As Range = Nothing
                Dim show_val As Object(,) = Nothing    'シートの内容を取得
                Dim cfs As FormatConditions = Nothing
                Dim cdc As Integer = -1
                Dim page_row As Integer = 9990
                Dim cf_addr As String = Nothing

                '開始 基礎配筋工事テンプレート展開-----------------------------------------------------------
                p_range = .UsedRange

                Dim p_val As Object(,) = p_range.Value
                '開始 取得範囲,コピー行数確認-----------------------------------------------------------
                For j = 1 To p_val.GetLength(1)
                    If p_val(1, j) IsNot Nothing AndAlso p_val(1, j).ToString = "#9999" Then
                        ' Unlike MakeSheet_1, this clears the row-1 "#9999" cell as well as using
                        ' it to set c_num2 = j - 1.
                        p_val(1, j) = ""
                        c_num2 = j - 1
                        Exit For
                    End If
                Next
                For i = 1 To p_val.GetLength(0)
                    If p_val(i, 1) IsNot Nothing AndAlso p_val(i, 1).ToString = "#9999" Then
                        page_row += 1
                        p_val(i, 1) = "#" & page_row.ToString
                        r_num = i + 1
                        Exit For
                    End If
                Next

                '終了 取得範囲,コピー行数確認-----------------------------------------------------------

                p_range.Value = p_val
                p_val = Nothing
                p_range.Dispose()
                ' This key is the top of the range searched above, so its index is the template
                ' whose rows get appended.
                If dic_sid.ContainsKey(SheetID.屋根_構造劣化) Then
                    cdc = dic_sid(SheetID.屋根_構造劣化)
                Else
                    Return False
                End If
                base_sheet = tempWorkSheets.Item(cdc)
                '開始 取得範囲,コピー行数確認-----------------------------------------------------------
                t_range = base_sheet.UsedRange
                Dim t_val As Object(,) = t_range.Value
                t_range.Dispose()

                ' The row count is the first "#999" row in column 1 of the appended template, and
                ' 0 if there is none.
                For i = 1 To t_val.GetLength(0)         's1=from row:1 column:1へ
                    If t_val(i, 1) IsNot Nothing AndAlso t_val(i, 1).ToString = "#999" Then
                        c_num = i
                        Exit For
                    End If
                Next
                '終了 取得範囲,コピー行数確認-----------------------------------------------------------
                s_range = base_sheet.Rows(1, c_num)
                t_range = .Rows(r_num, r_num + c_num)
                s_range.Copy(t_range)
                s_range.Dispose()
                t_range.Dispose()

                '基礎配筋工事にコピー行数分のセル条件書式をコピー
                t_range = .Range(r_num, 1, r_num + c_num, c_num2)
                cfs = t_range.FormatConditions
                If cfs.Count > 0 Then
                    OffsetFormatConditionRows(_excelVersion, r_num, cfs)
                End If
                cfs.Dispose()

                '数式調整
                show_val = t_range.Value
                For s = 1 To show_val.GetLength(0)
                    If show_val(s, 1) IsNot Nothing AndAlso show_val(s, 1).ToString = "#999" Then
                        show_val(s, 1) = ""
                    End If
                    If Not Document.EvaluationItemSelectedStates.Item(EvaluationItemTypeKeys.構造1_2).Selected Then
                        If show_val(s, 2) IsNot Nothing AndAlso show_val(s, 2).ToString = "1-2" Then
                            show_val(s, 2) = ""
                            show_val(s + 1, 2) = ""
                            show_val(s + 2, 5) = ""
                            show_val(s + 2, 6) = ""
                            show_val(s + 2, 9) = ""
                        End If
                    End If
                    If Not Document.EvaluationItemSelectedStates.Item(EvaluationItemTypeKeys.構造1_4).Selected Then
                        If show_val(s, 2) IsNot Nothing AndAlso show_val(s, 2).ToString = "1-4" Then
                            show_val(s, 2) = ""
                            show_val(s + 1, 2) = ""
                            show_val(s + 2, 5) = ""
                            show_val(s + 2, 6) = ""
                            show_val(s + 2, 9) = ""
                        End If
                    End If
                    If Not Document.EvaluationItemSelectedStates.Item(EvaluationItemTypeKeys.構造1_5).Selected Then
                        If show_val(s, 2) IsNot Nothing AndAlso show_val(s, 2).ToString = "1-5" Then
                            show_val(s, 2) = ""
                            show_val(s + 1, 2) = ""
                            show_val(s + 2, 5) = ""
                            show_val(s + 2, 6) = ""
                            show_val(s + 2, 9) = ""
                            show_val(s + 3, 2) = ""
                            show_val(s + 3, 3) = ""
                        End If
                    End If

                Next
                t_range.Value = show_val
                '終了 数式調整--------------------------------------------------------------------------

                cf_addr = _makeSheetNames(sheetSeq.中間階床躯体工事)

                ' Cells V26 to V29 mirror V:BD of the same rows on the sheet named by cf_addr, and
                ' show "" when the source is blank.
                target_wsheet.Cells(26, 22).Value = "=IF(INDIRECT(""" & cf_addr & "!V26:BD26"")="""","""",INDIRECT(""" & cf_addr & "!V26:BD26""))"
                target_wsheet.Cells(27, 22).Value = "=IF(INDIRECT(""" & cf_addr & "!V27:BD27"")="""","""",INDIRECT(""" & cf_addr & "!V27:BD27""))"
                target_wsheet.Cells(28, 22).Value = "=IF(INDIRECT(""" & cf_addr & "!V28:BD28"")="""","""",INDIRECT(""" & cf_addr & "!V28:BD28""))"
                target_wsheet.Cells(29, 22).Value = "=IF(INDIRECT(""" & cf_addr & "!V29:BD29"")="""","""",INDIRECT(""" & cf_addr & "!V29:BD29""))"

                show_val = Nothing
                p_val = Nothing

                base_sheet.Dispose()
                s_range.Dispose()
                t_range.Dispose()

                ' The print area again ends at the last pasted row, with c_num2 as its last
                ' column.
                r_num = r_num + c_num

                .Protect()
                Dim prntArea As String = ConvertC1ToA1(c_num2)
                Dim prntAddress As String = prntArea & (r_num - 1).ToString
                page_setup.PrintArea = "A1:" + prntAddress
                page_setup.Dispose()
                .Dispose()
            End With

            Return True


        End Function
        ''' <summary>
        ''' シートを作成します.
        ''' </summary>
        ''' <param name="tempWorkSheets">テンプレート用ブックセット</param>
        ''' <param name="sheetName">作成シート名</param>
        Private Function MakeSheet_2_1(ByVal tempWorkSheets As WorkSheets, _
                                      ByVal sheetName As String) As Boolean
            ' Copies only the 屋根_構造被害図 template to the end of the workbook, renames it and
            ' protects it. No rows are added, no formulas are written and the print area is left
            ' as it is.
            Dim st_sheet As WorkSheet = Nothing
            Dim tmp_sheet As WorkSheet = Nothing
            Dim target_sheet As WorkSheet = Nothing
            Dim target_index As Integer = 0
            Dim ret_target_wbook As WorkSheet = Nothing

            Dim blnFlg As Boolean = False

            '開始 テンプレートシート[表紙]識別ループ-----------------------------------------------------------
            'テンプレートのシートインデックスを規定
            For i = 0 To tempWorkSheets.Count - 1
                tmp_sheet = tempWorkSheets.Item(i)
                ' The first sheet in index order whose name ends with "+" and this SheetID's
                ' number is used.
                If tmp_sheet.Name.EndsWith("+" & CInt(SheetID.屋根_構造被害図).ToString) Then
                    '"シート名"+"_帳票印刷シート識別定数"を検索し、そのインデックスを記憶する
                    target_index = i
                    blnFlg = True
                    tmp_sheet.Dispose()
                    Exit For
                End If
                If Not tmp_sheet Is Nothing Then tmp_sheet.Dispose()
            Next
            'テンプレートシートが見つからない場合[表紙]
            If blnFlg = False Then
                MessageBox.Show("テンプレートシートが見つかりません。", "シート合成エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                If Not tmp_sheet Is Nothing Then tmp_sheet.Dispose()
                Return False
            End If
            If Not tmp_sheet Is Nothing Then tmp_sheet.Dispose()
            '終了 テンプレートシート[表紙]識別ループ-----------------------------------------------------------
            'ソースシートを静的に保持

            st_sheet = tempWorkSheets.Item(target_index)

            '複写先のシートをBufferの最後のシートを基準に生成
            ret_target_wbook = tempWorkSheets.Item(tempWorkSheets.Count - 1)

            ' Position 1 places the copy after the current last sheet, so the next line can take
            ' Count - 1 as the copy.
            st_sheet.Copy(ret_target_wbook, CType(1, SheetPosition))
            target_sheet = Nothing
            target_sheet = tempWorkSheets.Item(tempWorkSheets.Count - 1)

            st_sheet.Dispose()
            ret_target_wbook.Dispose()

            With target_sheet
                .Name = sheetName
                .Activate()
                ' The copy keeps whatever print area and contents the template had, and only its
                ' name and protection change here.
                .Protect()
                .Dispose()
            End With


            Return True


        End Function
        ''' <summary>
        ''' シートを作成します.
        ''' </summary>
        ''' <param name="tempWorkSheets">テンプレート用ブックセット</param>
        ''' <param name="sheetName">作成シート名</param>
        Private Function MakeSheet_3(ByVal tempWorkSheets As WorkSheets, _
                                     ByVal sheetName As String) As Boolean
            ' Copies the 下地_表紙 template to the end of the workbook, renames it and fills V26 to
            ' V29 with lookup formulas that point at the sheet for sheetSeq.屋根工事. It returns False
            ' after a warning if the template is missing.
            Dim st_sheet1 As WorkSheet = Nothing 'ソースシート1[表紙]
            Dim tmp_sheet As WorkSheet = Nothing
            Dim base_sheet As WorkSheet = Nothing
            Dim ret_target_wbook As WorkSheet = Nothing
            Dim target_wsheet As WorkSheet = Nothing
            Dim dic_sid As New Dictionary(Of SheetID, Integer)
            Dim blnFlg As Boolean = False

            ''テンプレートシート識別ループ
            'テンプレートのシートインデックスを規定
            For i = 0 To tempWorkSheets.Count - 1
                tmp_sheet = tempWorkSheets.Item(i)
                ' Only one template is needed here, so dic_sid ever holds just the 下地_表紙 entry.
                If tmp_sheet.Name.EndsWith("+" & CInt(SheetID.下地_表紙).ToString) Then
                    '"シート名"+"_帳票印刷シート識別定数"を検索し、そのインデックスを記憶する
                    dic_sid.Add(SheetID.下地_表紙, i)
                    blnFlg = True
                    tmp_sheet.Dispose()
                    Exit For
                End If
                If Not tmp_sheet Is Nothing Then tmp_sheet.Dispose()
            Next

            'ソースシートが見つからない場合
            If blnFlg = False Then
                MessageBox.Show("テンプレートシートが見つかりません。", "シート合成エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                If tmp_sheet Is Nothing = False Then tmp_sheet.Dispose()
                Return False
            End If

            If Not tmp_sheet Is Nothing Then tmp_sheet.Dispose()
            st_sheet1 = tempWorkSheets.Item(dic_sid(SheetID.下地_表紙))
            ret_target_wbook = tempWorkSheets.Item(tempWorkSheets.Count - 1)
            '[表紙]を後にコピー
            st_sheet1.Copy(ret_target_wbook, CType(1, SheetPosition))
            base_sheet = Nothing
            target_wsheet = tempWorkSheets.Item(tempWorkSheets.Count - 1)

            st_sheet1.Dispose()
            ret_target_wbook.Dispose()

            With target_wsheet
                .Name = sheetName
                .Activate()
                ' The sheet name is built from sheetSeq, so the text in the formulas follows
                ' whatever name _makeSheetNames produces for that entry.
                Dim cf_addr As String = _makeSheetNames(sheetSeq.屋根工事)

                ' Each formula reads V:BD of the same row on the cf_addr sheet through INDIRECT
                ' and shows "" when that row is blank.
                target_wsheet.Cells(26, 22).Value = "=IF(INDIRECT(""" & cf_addr & "!V26:BD26"")="""","""",INDIRECT(""" & cf_addr & "!V26:BD26""))"
                target_wsheet.Cells(27, 22).Value = "=IF(INDIRECT(""" & cf_addr & "!V27:BD27"")="""","""",INDIRECT(""" & cf_addr & "!V27:BD27""))"
                target_wsheet.Cells(28, 22).Value = "=IF(INDIRECT(""" & cf_addr & "!V28:BD28"")="""","""",INDIRECT(""" & cf_addr & "!V28:BD28""))"
                target_wsheet.Cells(29, 22).Value = "=IF(INDIRECT(""" & cf_addr & "!V29:BD29"")="""","""",INDIRECT(""" & cf_addr & "!V29:BD29""))"

                ' The sheet is protected only after the formulas are written.
                .Protect()
                .Dispose()
            End With
            ' True means the sheet was copied, renamed, given its formulas and protected. No print
            ' area is set by this method.
            Return True

        End Function


    End Class
End Namespace
