' Builds one output worksheet in the template workbook by stacking row blocks taken from template
' sheets. It first finds the templates whose SheetID value is 82 to 86, matching each one by the
' suffix "+" plus that number at the end of its sheet name. It copies the 下地_住棟見出し sheet to the
' end of the workbook and reads marker cells on the copy to fix the column width and the first
' free row. It then appends the title, table 1, table 2 and footer blocks, in that order, moving
' one row cursor down after each. Finally it protects the sheet and sets the print area from the
' width and the cursor.
Option Strict Off

Imports Belsara.ExcelLateBinding
Imports System.Windows.Forms

Namespace Belsara.PrintDocumentObjects
    Partial Public Class PrintDocumentOfConstructionReport_Std
        Inherits PrintDocumentExportBase

        ''' <summary>
        ''' シート４のシートを作成
        ''' </summary>
        ''' <param name="tempWorkSheets">コピー元のWorkSheets</param>
        ''' <param name="sheetName">出力シートに設定する名前</param>
        ''' <returns>処理の成否</returns>
        Private Function MakeSheet_4(ByVal tempWorkSheets As WorkSheets, ByVal sheetName As String) As Boolean
            ' Maps each required SheetID to its position in tempWorkSheets; every later block
            ' fetches its template through this map.
            Dim sheets As New Dictionary(Of SheetID, Integer)
            Dim tempSheet As WorkSheet = Nothing
            Dim srcSheet As WorkSheet
            Dim destSheet As WorkSheet
            ' Walks every SheetID value but keeps only those numbered 82 to 86; the rest of the
            ' enum is ignored here.
            For Each id As SheetID In [Enum].GetValues(GetType(SheetID))
                If CInt(id) >= 82 AndAlso CInt(id) <= 86 Then
                    Dim hit As Boolean = False
                    For index As Integer = 0 To tempWorkSheets.Count - 1
                        tempSheet = tempWorkSheets.Item(index)
                        ' A template is found by name suffix; for example, SheetID value 84
                        ' matches a sheet whose name ends in "+84". The first match wins.
                        If tempSheet.Name.EndsWith("+" & CInt(id).ToString) = True Then
                            sheets.Add(id, index)
                            hit = True
                            tempSheet.Dispose()
                            Exit For
                        End If
                        If tempSheet IsNot Nothing Then
                            tempSheet.Dispose()
                        End If
                    Next
                    ' If any one required template is absent, the user is told and the whole sheet
                    ' build stops with False before anything is copied.
                    If hit = False Then
                        MessageBox.Show("テンプレートシートが見つかりません。", "シート合成エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        If tempSheet IsNot Nothing Then
                            tempSheet.Dispose()
                        End If
                        Return False
                    End If
                End If
            Next
            If tempSheet IsNot Nothing Then
                tempSheet.Dispose()
            End If

            ' The heading template becomes the base of the output sheet, so its layout fixes the
            ' column width and the start row for every appended block.
            srcSheet = tempWorkSheets.Item(sheets(SheetID.下地_住棟見出し))
            ' Copying after the last sheet puts the copy at the end, which is why the new last
            ' item is read back as targetSheet.
            destSheet = tempWorkSheets.Item(tempWorkSheets.Count - 1)
            srcSheet.Copy(destSheet, SheetPosition.After)
            Dim targetSheet As WorkSheet = tempWorkSheets.Item(tempWorkSheets.Count - 1)

            ' Only the copy is kept open; the source and anchor wrappers are released before the
            ' sheet is edited.
            srcSheet.Dispose()
            destSheet.Dispose()
            With targetSheet
                .Name = sheetName
                .Activate()
                Dim ps As PageSetup = .PageSetup
                ' The print area is cleared here and set again at the end, once the final row
                ' count is known.
                ps.PrintArea = ""
                Dim ColumnIndex As Integer = 0
                Dim ColumnIndexMax As Integer = 0
                Dim rowIndex As Integer = 0
                Dim usedRowMax1 As Integer = 0
                Dim usedRowMax2 As Integer = 0
                Dim usedRowMax3 As Integer = 0
                Dim usedRowMax5 As Integer = 0

                Dim sheetRange As Range = Nothing
                Dim copyRange As Range = Nothing
                Dim sheetValue As Object(,) = Nothing
                Dim WorkValue As Object(,) = Nothing
                Dim val_row As Integer = -1
                Dim formatConditions As FormatConditions = Nothing
                '書式のコピー方式
                copyRange = .UsedRange
                ' The used range is read as a 1-based two-dimensional array indexed (row, column),
                ' so marker searches run in memory rather than cell by cell.
                sheetValue = copyRange.Value

                ' Scans row 1 for the first "#9999" cell, which sets the right edge of every later
                ' range; with the marker in column 12, ColumnIndexMax is 11. If no marker exists,
                ' it stays 0.
                For ColumnIndex = 1 To sheetValue.GetLength(1)
                    If sheetValue(1, ColumnIndex) IsNot Nothing Then
                        If sheetValue(1, ColumnIndex).ToString = "#9999" Then
                            sheetValue(1, ColumnIndex) = ""
                            ColumnIndexMax = ColumnIndex - 1
                            Exit For
                        End If
                    End If
                Next

                ' Scans column 1 for "#9999". The row below it becomes the cursor where the first
                ' block is pasted; a marker in row 5 gives usedRowMax1 = 6.
                For rowIndex = 1 To sheetValue.GetLength(0)
                    If sheetValue(rowIndex, 1) IsNot Nothing Then
                        If sheetValue(rowIndex, 1).ToString = "#9999" Then
                            sheetValue(rowIndex, 1) = ""
                            usedRowMax1 = rowIndex + 1
                            Exit For
                        End If
                    End If
                Next
                ' The marker cells were cleared only in the array, so writing it back is what
                ' removes them from the sheet.
                copyRange.Value = sheetValue
                sheetValue = Nothing

                copyRange.Dispose()
                'Titleの設定
                If sheets.ContainsKey(SheetID.下地_住棟表示事項４) = True Then
                    ' Each block needs its template index from the map; if the entry is missing,
                    ' the method ends with False.
                    val_row = sheets(SheetID.下地_住棟表示事項４)
                Else
                    Return False
                End If

                tempSheet = tempWorkSheets.Item(val_row)
                copyRange = tempSheet.UsedRange
                sheetValue = copyRange.Value
                Dim beforeRowKeep As Integer = 0
                copyRange.Dispose()
                ' The first "#999" in column 1 of the template marks the block's last row. With
                ' the marker in row 3, beforeRowKeep is 3; it stays 0 if no marker is found.
                For sheetrowIndex As Integer = 1 To sheetValue.GetLength(0)
                    If sheetValue(sheetrowIndex, 1) IsNot Nothing Then
                        If sheetValue(sheetrowIndex, 1).ToString = "#999" Then
                            beforeRowKeep = sheetrowIndex
                            Exit For
                        End If
                    End If
                Next
                ' The block's rows are copied with their formats to the cursor; with the cursor at
                ' 6 and a height of 3, the target rows passed are 6 and 9.
                copyRange = tempSheet.Rows(1, beforeRowKeep)
                sheetRange = .Rows(usedRowMax1, usedRowMax1 + beforeRowKeep)
                copyRange.Copy(sheetRange)
                copyRange.Dispose()
                sheetRange.Dispose()
                ' The pasted area is read back, bounded by ColumnIndexMax, so the "#999" marker
                ' copied from the template can be blanked in column 1.
                sheetRange = .Range(usedRowMax1, 1, usedRowMax1 + beforeRowKeep, ColumnIndexMax)
                WorkValue = sheetRange.Value
                For workRow As Integer = 1 To WorkValue.GetLength(0)
                    If WorkValue(workRow, 1) IsNot Nothing Then
                        If WorkValue(workRow, 1).ToString = "#999" Then
                            WorkValue(workRow, 1) = ""
                        End If
                    End If
                Next
                sheetRange.Value = WorkValue
                WorkValue = Nothing
                sheetValue = Nothing
                tempSheet.Dispose()
                copyRange.Dispose()
                sheetRange.Dispose()
                ' Advances the cursor by the block height so that the next block starts below this
                ' one; 6 + 3 gives 9.
                usedRowMax1 = usedRowMax1 + beforeRowKeep

                'Table1の設定
                If sheets.ContainsKey(SheetID.下地_住棟4_2) = True Then
                    ' Table 1 repeats the title steps using template 下地_住棟4_2 and its own "#999"
                    ' height in usedRowMax2.
                    val_row = sheets(SheetID.下地_住棟4_2)
                Else
                    Return False
                End If

                tempSheet = tempWorkSheets.Item(val_row)
                copyRange = tempSheet.UsedRange
                sheetValue = copyRange.Value
                copyRange.Dispose()

                For sheetrowIndex As Integer = 1 To sheetValue.GetLength(0)
                    If sheetValue(sheetrowIndex, 1) IsNot Nothing Then
                        If sheetValue(sheetrowIndex, 1).ToString = "#999" Then
                            usedRowMax2 = sheetrowIndex
                            Exit For
                        End If
                    End If
                Next

                copyRange = tempSheet.Rows(1, usedRowMax2)
                sheetRange = .Rows(usedRowMax1, usedRowMax1 + usedRowMax2)
                copyRange.Copy(sheetRange)
                copyRange.Dispose()
                sheetRange.Dispose()
                sheetRange = .Range(usedRowMax1, 1, usedRowMax1 + usedRowMax2, ColumnIndexMax)
                ' Conditional formats copied with the block are passed, together with the block's
                ' start row and _excelVersion, to OffsetFormatConditionRows. This happens only
                ' when at least one format exists, and only for the two table blocks.
                formatConditions = sheetRange.FormatConditions
                If formatConditions.Count > 0 Then
                    OffsetFormatConditionRows(_excelVersion, usedRowMax1, formatConditions)
                End If
                formatConditions.Dispose()

                WorkValue = sheetRange.Value
                For workRow As Integer = 1 To WorkValue.GetLength(0)
                    If WorkValue(workRow, 1) IsNot Nothing Then
                        If WorkValue(workRow, 1).ToString = "#999" Then
                            WorkValue(workRow, 1) = ""
                        End If
                    End If
                Next
                sheetRange.Value = WorkValue
                WorkValue = Nothing
                sheetValue = Nothing
                tempSheet.Dispose()
                copyRange.Dispose()
                sheetRange.Dispose()
                ' Table 2 will start at the row the cursor now holds.
                usedRowMax1 = usedRowMax1 + usedRowMax2

                'Table2の設定
                If sheets.ContainsKey(SheetID.下地_住棟4_3) = True Then
                    ' Table 2 follows the table 1 pattern with template 下地_住棟4_3 and height
                    ' usedRowMax3.
                    val_row = sheets(SheetID.下地_住棟4_3)
                Else
                    Return False
                End If

                tempSheet = tempWorkSheets.Item(val_row)
                copyRange = tempSheet.UsedRange
                sheetValue = copyRange.Value
                copyRange.Dispose()

                For sheetrowIndex As Integer = 1 To sheetValue.GetLength(0)
                    If sheetValue(sheetrowIndex, 1) IsNot Nothing Then
                        If sheetValue(sheetrowIndex, 1).ToString = "#999" Then
                            usedRowMax3 = sheetrowIndex
                            Exit For
                        End If
                    End If
                Next

                copyRange = tempSheet.Rows(1, usedRowMax3)
                sheetRange = .Rows(usedRowMax1, usedRowMax1 + usedRowMax3)
                copyRange.Copy(sheetRange)
                copyRange.Dispose()
                sheetRange.Dispose()
                sheetRange = .Range(usedRowMax1, 1, usedRowMax1 + usedRowMax3, ColumnIndexMax)
                formatConditions = sheetRange.FormatConditions
                If formatConditions.Count > 0 Then
                    OffsetFormatConditionRows(_excelVersion, usedRowMax1, formatConditions)
                End If
                formatConditions.Dispose()

                WorkValue = sheetRange.Value
                For workRow As Integer = 1 To WorkValue.GetLength(0)
                    If WorkValue(workRow, 1) IsNot Nothing Then
                        If WorkValue(workRow, 1).ToString = "#999" Then
                            WorkValue(workRow, 1) = ""
                        End If
                    End If
                Next
                sheetRange.Value = WorkValue
                WorkValue = Nothing
                sheetValue = Nothing
                tempSheet.Dispose()
                copyRange.Dispose()
                sheetRange.Dispose()
                ' After table 2 the cursor points to the footer's start row.
                usedRowMax1 = usedRowMax1 + usedRowMax3

                'Footer
                If sheets.ContainsKey(SheetID.下地_住棟脚注部) = True Then
                    ' The footer uses template 下地_住棟脚注部. Like the title, it gets no conditional
                    ' format offset.
                    val_row = sheets(SheetID.下地_住棟脚注部)
                Else
                    Return False
                End If

                tempSheet = tempWorkSheets.Item(val_row)
                copyRange = tempSheet.UsedRange
                sheetValue = copyRange.Value
                copyRange.Dispose()

                ' The footer's "#999" row sets its height in usedRowMax5, found the same way as
                ' for the other blocks.
                For sheetrowIndex As Integer = 1 To sheetValue.GetLength(0)
                    If sheetValue(sheetrowIndex, 1) IsNot Nothing Then
                        If sheetValue(sheetrowIndex, 1).ToString = "#999" Then
                            usedRowMax5 = sheetrowIndex
                            Exit For
                        End If
                    End If
                Next

                copyRange = tempSheet.Rows(1, usedRowMax5)
                sheetRange = .Rows(usedRowMax1, usedRowMax1 + usedRowMax5)
                copyRange.Copy(sheetRange)
                copyRange.Dispose()
                sheetRange.Dispose()
                sheetRange = .Range(usedRowMax1, 1, usedRowMax1 + usedRowMax5, ColumnIndexMax)

                WorkValue = sheetRange.Value
                For workRow As Integer = 1 To WorkValue.GetLength(0)
                    If WorkValue(workRow, 1) IsNot Nothing Then
                        If WorkValue(workRow, 1).ToString = "#999" Then
                            WorkValue(workRow, 1) = ""
                        End If
                    End If
                Next
                sheetRange.Value = WorkValue
                WorkValue = Nothing
                sheetValue = Nothing
                tempSheet.Dispose()
                copyRange.Dispose()
                sheetRange.Dispose()
                ' After the footer, usedRowMax1 is the last pasted block row plus its height, so
                ' the print area below uses usedRowMax1 - 1.
                usedRowMax1 = usedRowMax1 + usedRowMax5
                ' Protection is applied only after every value and format write on the sheet is
                ' done.
                .Protect()

                '印刷範囲の設定
                Dim endColumns As String = ConvertC1ToA1(ColumnIndexMax)
                Dim strPrintArea As String = endColumns & CStr(usedRowMax1 - 1)
                ' The print area runs from A1 to that column and row; with the cursor at 40, the
                ' area ends at row 39.
                ps.PrintArea = "A1:" & strPrintArea
                ps.Dispose()
                .Dispose()
            End With

            ' True is returned only when all four blocks were found and appended.
            Return True
        End Function
    End Class
End Namespace
