' Builds the per-unit ceiling height list sheet named "躯体天井高一覧表(住戸別)" in two stages.
' UpdateVirtualExcelSheet first gathers one [record] per matching design entry from the document's
' UnitRenewal data, pairing entries with rooms by their Text. It then walks the valid rooms again,
' writing one row per storey by copying a template row, filling the row from the matched record,
' and noting page breaks. UpdateWorkSheet works on the real workbook afterwards: it deletes every
' other sheet, adds conditional formats and cell locks to the data rows, then protects the sheet.
Imports Belsara.ExcelLateBinding
Imports Belsara.DocumentObjects
Imports ZALLALOR
Imports ExcelCreator

Namespace Belsara.PrintDocumentObjects
	<Serializable()>
	Public Class PrintSheetOfSkeletonCeilingHighUnit
		Inherits PrintDocumentObjects.PrintSheetExportBase

		''' <summary>
		''' Holds the same document passed to the base constructor, so the BookBase override can
		''' return it.
		''' </summary>
		Private _parentBookObject As PrintDocumentObjects.PrintDocumentBase
		''' <summary>
		''' Number of sheet rows that fit on one page, from the first data row to the tailOfPage row
		''' inclusive; set at the start of layout in UpdateVirtualExcelSheet.
		''' </summary>
		Private _recordsOfPage As Integer

		''' <summary>
		''' Passes the document and page number to the base class and also keeps the document
		''' locally for BookBase.
		''' </summary>
		Public Sub New(
									printDocumentOfEvaluation As PrintDocumentObjects.PrintDocumentBase,
									pageNumber As PrintSheetBase.PageNumber
								)
			MyBase.New(printDocumentOfEvaluation, pageNumber)
			Me._parentBookObject = printDocumentOfEvaluation
		End Sub

		Public Overrides ReadOnly Property BookBase As PrintDocumentBase
			Get
				Return _parentBookObject
			End Get
		End Property

		''' <summary>
		''' This string must match targetRecordRecordSheet in UpdateWorkSheet, which looks the sheet
		''' up by name and deletes every sheet with any other name.
		''' </summary>
		Public Overrides ReadOnly Property SheetName() As String
			Get
				Return "躯体天井高一覧表(住戸別)"
			End Get
		End Property

		''' <summary>
		''' Always returns True. Rooms are read once into diagramRooms, and both the
		''' record-gathering pass and the layout pass iterate that same ordered sequence.
		''' </summary>
		Public Overrides Function UpdateVirtualExcelSheet(exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
			Me.HeaderFooterWrite(exSheet)
			Dim レコード As New List(Of [record])
			Dim diagramRooms As IEnumerable(Of DiagramRoom) = _document.DiagramRoot.Rooms.ToOrderItems()
			Dim ユニットリニューアル As DocumentUnitRenewal = _document.UnitRenewal
			' With no UnitRenewal data the sheet keeps only the header and footer written above,
			' and no rows or notes are added.
			If CType(ユニットリニューアル, GroupDocumentBase).DataDictionary.Count = 0 Then
				Return True
			End If

			' 設計内容数 is the number of design entries; each entry i is read through GetDataKey(i,
			' key, n), where n selects the storey.
			Dim 設計内容数 As Integer = ユニットリニューアル.GetIntValue(DocumentUnitRenewalKeys.設計内容数)
			For Each diagramRoom As DiagramRoom In diagramRooms
				If diagramRoom.IsValidUnit Then
					For i As Integer = 0 To 設計内容数 - 1
						Dim レコード行 As [record] = Nothing
						Dim 登録 As Boolean = True
						Dim 存在 As Boolean = False
						' The 住戸Key value is a comma-separated list of room indices, for example
						' "3,7". Each part goes through CInt, so a part that is not a number
						' throws instead of being skipped.
						Dim 住戸番号索引 As String = ユニットリニューアル.GetValue(ユニットリニューアル.GetDataKey(i, DocumentUnitRenewalKeys.住戸Key, 0)).ToString()
						If 住戸番号索引 <> "" Then
							Dim 索引() As String = Split(住戸番号索引, ",")
							For k As Integer = LBound(索引) To UBound(索引)
								' Indices are resolved against the active document's rooms, not
								' _document's, and only the Text is compared with the current
								' room; the loop stops at the first index whose room has a
								' matching Text.
								If _document.Root.ActiveDocument.DiagramRoot.Rooms.Contains(CInt(索引(k))) Then
									Dim 住戸 As DiagramRoom = _document.Root.ActiveDocument.DiagramRoot.Rooms(CInt(索引(k)))
									If 住戸.Text = diagramRoom.Text Then
										レコード行.住戸名 = 住戸.Text
										レコード行.階 = 住戸.Floor.Text
										存在 = True
									End If
									If 存在 Then Exit For
								End If
							Next
						End If
						If 存在 Then
							If 登録 Then
								レコード行.タイプ名 = ユニットリニューアル.GetValue(ユニットリニューアル.GetDataKey(i, DocumentUnitRenewalKeys.タイプ名, 0)).ToString
								レコード行.層数 = ユニットリニューアル.GetIntValue(ユニットリニューアル.GetDataKey(i, DocumentUnitRenewalKeys.層数, 0))
								' Sizes details to one entry per storey; for 層数 = 2 the array
								' holds indices 0 and 1.
								ReDim レコード行.details(レコード行.層数 - 1)
								For n As Integer = 0 To レコード行.層数 - 1
									レコード行.details(n).階高 = ユニットリニューアル.GetValue(ユニットリニューアル.GetDataKey(i, DocumentUnitRenewalKeys.設計内容数, n)).ToString
									'内容文言取得の為配列にセットする
									レコード行.details(n).躯体天井高_対象住戸床レベル差 = ユニットリニューアル.GetValue(ユニットリニューアル.GetDataKey(i, DocumentUnitRenewalKeys.躯体天井高_対象住戸床レベル差, n)).ToString
									レコード行.details(n).躯体天井高_上階床レベル差 = ユニットリニューアル.GetValue(ユニットリニューアル.GetDataKey(i, DocumentUnitRenewalKeys.躯体天井高_上階床レベル差, n)).ToString
									レコード行.details(n).躯体天井高_上階スラブ符号 = ユニットリニューアル.GetValue(ユニットリニューアル.GetDataKey(i, DocumentUnitRenewalKeys.躯体天井高_上階スラブ符号, n)).ToString
									レコード行.details(n).躯体天井高_上階床厚 = ユニットリニューアル.GetValue(ユニットリニューアル.GetDataKey(i, DocumentUnitRenewalKeys.躯体天井高_上階床厚, n)).ToString
									レコード行.details(n).躯体天井高_設計値 = ユニットリニューアル.GetValue(ユニットリニューアル.GetDataKey(i, DocumentUnitRenewalKeys.低減値, n)).ToString
									レコード行.details(n).躯体天井高_低減値 = ユニットリニューアル.GetValue(ユニットリニューアル.GetDataKey(i, DocumentUnitRenewalKeys.躯体天井高_低減値, n)).ToString
									レコード行.details(n).躯体天井高_表示値 = ユニットリニューアル.GetValue(ユニットリニューアル.GetDataKey(i, DocumentUnitRenewalKeys.躯体天井高_表示値, n)).ToString
									レコード行.details(n).最低部室_対象住戸床レベル差 = ユニットリニューアル.GetValue(ユニットリニューアル.GetDataKey(i, DocumentUnitRenewalKeys.最低部室_対象住戸床レベル差, n)).ToString
									レコード行.details(n).最低部室_上階床レベル差 = ユニットリニューアル.GetValue(ユニットリニューアル.GetDataKey(i, DocumentUnitRenewalKeys.最低部室_上階床レベル差, n)).ToString
									レコード行.details(n).最低部室_上階スラブ符号 = ユニットリニューアル.GetValue(ユニットリニューアル.GetDataKey(i, DocumentUnitRenewalKeys.最低部室_上階スラブ符号, n)).ToString
									レコード行.details(n).最低部室_上階梁成床厚 = ユニットリニューアル.GetValue(ユニットリニューアル.GetDataKey(i, DocumentUnitRenewalKeys.最低部室_上階梁成床厚, n)).ToString
									レコード行.details(n).最低部室_内法高さ_設計値 = ユニットリニューアル.GetValue(ユニットリニューアル.GetDataKey(i, DocumentUnitRenewalKeys.最低部室_内法高さ_設計値, n)).ToString
									レコード行.details(n).最低部室_内法高さ_低減値 = ユニットリニューアル.GetValue(ユニットリニューアル.GetDataKey(i, DocumentUnitRenewalKeys.最低部室_内法高さ_低減値, n)).ToString
									レコード行.details(n).最低部室_内法高さ_表示値 = ユニットリニューアル.GetValue(ユニットリニューアル.GetDataKey(i, DocumentUnitRenewalKeys.最低部室_内法高さ_表示値, n)).ToString
									' Each flag value is stored as the string "True" or another
									' value; exactly "True" becomes "■" and anything else,
									' including an empty string, becomes "□".
									Dim 判定用番号1 As String = ユニットリニューアル.GetValue(ユニットリニューアル.GetDataKey(i, DocumentUnitRenewalKeys.最低部室_部位_梁, n)).ToString
									レコード行.details(n).最低部室_部位_梁 = If(判定用番号1 = "True", "■", "□")
									判定用番号1 = ユニットリニューアル.GetValue(ユニットリニューアル.GetDataKey(i, DocumentUnitRenewalKeys.最低部室_部位_傾斜屋根, n)).ToString
									レコード行.details(n).最低部室_部位_傾斜屋根 = If(判定用番号1 = "True", "■", "□")
									判定用番号1 = ユニットリニューアル.GetValue(ユニットリニューアル.GetDataKey(i, DocumentUnitRenewalKeys.最低部室_部位_その他, n)).ToString
									レコード行.details(n).最低部室_部位_その他 = If(判定用番号1 = "True", "■", "□")
									判定用番号1 = ユニットリニューアル.GetValue(ユニットリニューアル.GetDataKey(i, DocumentUnitRenewalKeys.住戸専用部_壁の有無, n)).ToString
									レコード行.details(n).住戸専用部_壁の有無 = If(判定用番号1 = "True", "■", "□")
									判定用番号1 = ユニットリニューアル.GetValue(ユニットリニューアル.GetDataKey(i, DocumentUnitRenewalKeys.住戸専用部_柱の有無, n)).ToString
									レコード行.details(n).住戸専用部_柱の有無 = If(判定用番号1 = "True", "■", "□")
									レコード行.details(n).層番号 = (n + 1)
								Next
								レコード.Add(レコード行)
							End If
						End If
					Next
				End If
			Next

			' Rebuilds the self evaluation tables so the later Find for each room reads current
			' floor labels.
			Me._document.RefreshSelfEvaluationTables()
			Dim intLineCount As Integer = 0
			' Row of the first data line; all later row positions are this row plus intLineCount.
			Dim headOfPageRowForMove As Integer = exSheet.GetRow(CellKeys.住戸番号)
			Dim ownHouseCount As Integer = 0
			' 区分の対象となる列の範囲
			Dim sectionRangeLeftCol As Integer = exSheet.GetCol(CellKeys.ナンバー) - 1
			' Together with sectionRangeLeftCol this sets the column span whose top and bottom
			' borders are reset on each copied row.
			Dim sectionRangeRightCol As Integer = exSheet.GetCol(CellKeys.tailOfPage) - 1
			Dim pageCount As Integer = 1
			Dim lineCountOfPage As Integer = 0
			Dim printLines As New List(Of Integer)
			' Worked example: if the first data row is 6 and the tailOfPage row is 40, a page
			' holds 35 rows.
			Me._recordsOfPage = (exSheet.GetRow(CellKeys.tailOfPage) - headOfPageRowForMove) + 1
			Dim tailOfPageRow As Integer = exSheet.GetRow(CellKeys.tailOfPage)
			Dim flg10F As Boolean = False

			For Each diagramRoom As DiagramRoom In diagramRooms
				If diagramRoom.IsValidUnit Then
					Dim addRecord As Boolean = True
					If addRecord Then
						Dim 層数 As Integer = diagramRoom.Floors.Count()
						flg10F = (層数 > 1)
						' A unit is never split over pages. With 35 rows per page, 33 rows used
						' and a 3-storey unit, 33 + 3 > 35, so the row just above this unit's
						' first line is recorded as a break and the page count restarts at 0.
						If lineCountOfPage + 層数 > _recordsOfPage Then
							pageCount += 1
							printLines.Add((headOfPageRowForMove + intLineCount - 1))
							lineCountOfPage = 0
						End If
						If intLineCount > 0 Then
							' The first line uses the row already in the template. Each later line
							' copies the row above the first data row into place, blanks columns 1
							' to 27 so the copied values do not remain, and replaces the top and
							' bottom borders across the section span.
							exSheet.XlBook.RowCopy(headOfPageRowForMove - 1, headOfPageRowForMove + intLineCount - 1)
							For r As Integer = 1 To 27
								exSheet.SetValueByAddress(headOfPageRowForMove + intLineCount, r, "")
							Next
							exSheet.XlBook.Pos(sectionRangeLeftCol, (headOfPageRowForMove + intLineCount - 1), sectionRangeRightCol, (headOfPageRowForMove + intLineCount - 1)).Attr.LineTop = 0
							exSheet.XlBook.Pos(sectionRangeLeftCol, (headOfPageRowForMove + intLineCount - 1), sectionRangeRightCol, (headOfPageRowForMove + intLineCount - 1)).Attr.LineBottom = CType(16777216, ExcelCreator.xlLineStyle)

						End If
						' The number column shows a running count of written units starting at 1,
						' not the room's own index.
						exSheet.SetValue(CellKeys.ナンバー, intLineCount, 0, (ownHouseCount + 1).ToString())
						exSheet.SetValue(CellKeys.タイプ名, intLineCount, 0, diagramRoom.DerivedPlanTypeName)
						exSheet.SetValue(CellKeys.住戸番号, intLineCount, 0, diagramRoom.Text)
						Dim 隙間削除行1 As Integer = 0
						Dim 隙間削除行2 As Integer = 0
						' Each extra storey, up to a fourth, gets one more copied and blanked row
						' directly under the unit's first line. 隙間削除行1 and 隙間削除行2 then span from
						' the unit's first row to its last row.
						If 層数 > 1 Then
							exSheet.XlBook.RowCopy(headOfPageRowForMove - 1, headOfPageRowForMove + intLineCount)
							exSheet.XlBook.Pos(sectionRangeLeftCol, (headOfPageRowForMove + intLineCount), sectionRangeRightCol, (headOfPageRowForMove + intLineCount)).Attr.LineTop = 0
							exSheet.XlBook.Pos(sectionRangeLeftCol, (headOfPageRowForMove + intLineCount), sectionRangeRightCol, (headOfPageRowForMove + intLineCount)).Attr.LineBottom = CType(16777216, ExcelCreator.xlLineStyle)
							For r As Integer = 1 To 27
								exSheet.SetValueByAddress(headOfPageRowForMove + intLineCount + 1, r, "")
							Next
							隙間削除行1 = headOfPageRowForMove + intLineCount - 1
							隙間削除行2 = headOfPageRowForMove + intLineCount
						End If
						If 層数 > 2 Then
							exSheet.XlBook.RowCopy(headOfPageRowForMove - 1, headOfPageRowForMove + intLineCount + 1)
							exSheet.XlBook.Pos(sectionRangeLeftCol, (headOfPageRowForMove + intLineCount + 1), sectionRangeRightCol, (headOfPageRowForMove + intLineCount + 1)).Attr.LineTop = 0
							exSheet.XlBook.Pos(sectionRangeLeftCol, (headOfPageRowForMove + intLineCount + 1), sectionRangeRightCol, (headOfPageRowForMove + intLineCount + 1)).Attr.LineBottom = CType(16777216, ExcelCreator.xlLineStyle)
							For r As Integer = 1 To 27
								exSheet.SetValueByAddress(headOfPageRowForMove + intLineCount + 2, r, "")
							Next
							隙間削除行1 = headOfPageRowForMove + intLineCount - 1
							隙間削除行2 = headOfPageRowForMove + intLineCount + 1
						End If
						If 層数 > 3 Then
							exSheet.XlBook.RowCopy(headOfPageRowForMove - 1, headOfPageRowForMove + intLineCount + 2)
							exSheet.XlBook.Pos(sectionRangeLeftCol, (headOfPageRowForMove + intLineCount + 2), sectionRangeRightCol, (headOfPageRowForMove + intLineCount + 2)).Attr.LineTop = 0
							exSheet.XlBook.Pos(sectionRangeLeftCol, (headOfPageRowForMove + intLineCount + 2), sectionRangeRightCol, (headOfPageRowForMove + intLineCount + 2)).Attr.LineBottom = CType(16777216, ExcelCreator.xlLineStyle)
							For r As Integer = 1 To 27
								exSheet.SetValueByAddress(headOfPageRowForMove + intLineCount + 3, r, "")
							Next
							隙間削除行1 = headOfPageRowForMove + intLineCount - 1
							隙間削除行2 = headOfPageRowForMove + intLineCount + 2
						End If
						' Only multi-storey units reach this block. Worked example: first data row
						' 6, intLineCount 10 and 3 storeys give rows 15 and 17, so bottom borders
						' are changed on rows 15 to 16. Columns 1–3 and 25–26 lose the line
						' between storeys, while columns 4–24 and 27 get a separate line style.
						If 隙間削除行1 <> 0 Then
							For p As Integer = 1 To 3
								exSheet.XlBook.Pos(p, 隙間削除行1, p, 隙間削除行2 - 1).Attr.LineBottom = 0
							Next
							For p As Integer = 4 To 24
								exSheet.XlBook.Pos(p, 隙間削除行1, p, 隙間削除行2 - 1).Attr.LineBottom = CType(117440512, ExcelCreator.xlLineStyle)
							Next
							For p As Integer = 25 To 26
								exSheet.XlBook.Pos(p, 隙間削除行1, p, 隙間削除行2 - 1).Attr.LineBottom = 0
							Next
							exSheet.XlBook.Pos(27, 隙間削除行1, 27, 隙間削除行2 - 1).Attr.LineBottom = CType(117440512, ExcelCreator.xlLineStyle)
						End If
						Dim rec As New [record]
						' A record must match on both unit name and storey count; with no match,
						' rec keeps its default value, its details array is Nothing, and the
						' per-storey detail writes below are skipped.
						For i As Integer = 0 To レコード.Count - 1
							' Both the unit name and the storey count must match; a record for the
							' same name with a different storey count is ignored.
							If レコード(i).住戸名 = diagramRoom.Text AndAlso レコード(i).層数 = 層数 Then
								rec = レコード(i)
								Exit For
							End If
						Next
						Dim 記入行数 As Integer = 1
						' When the room has no self evaluation table, nothing past the number,
						' type and unit name is written, and the line count grows by only one row.
						Dim table As SelfEvaluationTable = Me._document.SelfEvaluationTables.Find(diagramRoom)
						If table IsNot Nothing Then
							Dim 階差 As Integer = 0
							Dim 階数 As String = table.GetValue(SelfEvaluationItemKeys.更新_1階_階)
							' A first-floor value of "－" from the table falls back to the floor
							' text stored in the record.
							exSheet.SetValue(CellKeys.階, intLineCount, 0, If(階数 = "－", rec.階, 階数))
							If 層数 > 1 Then
								exSheet.SetValue(CellKeys.階, intLineCount + 1, 0, table.GetValue(SelfEvaluationItemKeys.更新_2階_階))
								階差 = 1
							End If
							If 層数 > 2 Then
								exSheet.SetValue(CellKeys.階, intLineCount + 2, 0, table.GetValue(SelfEvaluationItemKeys.更新_3階_階))
								階差 = 2
							End If
							If 層数 > 3 Then
								exSheet.SetValue(CellKeys.階, intLineCount + 3, 0, table.GetValue(SelfEvaluationItemKeys.更新_4階_階))
								階差 = 3
							End If
							' 階差 is the last storey offset to fill, at most 3. When no record
							' matched, it becomes -1 so the loop below runs zero times.
							If rec.details Is Nothing Then 階差 = -1
							For q As Integer = 0 To 階差
								' The wall and column flags are written only on the unit's first
								' row; the other values are written on one row per storey.
								If q = 0 Then
									exSheet.SetValue(CellKeys.住戸専用部_壁の有無, intLineCount, 0, rec.details(q).住戸専用部_壁の有無)
									exSheet.SetValue(CellKeys.住戸専用部_柱の有無, intLineCount, 0, rec.details(q).住戸専用部_柱の有無)
								End If
								exSheet.SetValue(CellKeys.階高, intLineCount + q, 0, rec.details(q).階高)
								exSheet.SetValue(CellKeys.躯体天井高_対象住戸床レベル差, intLineCount + q, 0, rec.details(q).躯体天井高_対象住戸床レベル差)
								exSheet.SetValue(CellKeys.躯体天井高_上階床レベル差, intLineCount + q, 0, rec.details(q).躯体天井高_上階床レベル差)
								exSheet.SetValue(CellKeys.躯体天井高_上階スラブ符号, intLineCount + q, 0, rec.details(q).躯体天井高_上階スラブ符号)
								exSheet.SetValue(CellKeys.躯体天井高_上階床厚, intLineCount + q, 0, rec.details(q).躯体天井高_上階床厚)
								exSheet.SetValue(CellKeys.躯体天井高_設計値, intLineCount + q, 0, rec.details(q).躯体天井高_設計値)
								exSheet.SetValue(CellKeys.躯体天井高_低減値, intLineCount + q, 0, rec.details(q).躯体天井高_低減値)
								' The displayed value is written as a number only when the string
								' is numeric; otherwise the cell keeps what the blanking left.
								If IsNumeric(rec.details(q).躯体天井高_表示値) Then
									exSheet.SetValue(CellKeys.躯体天井高_表示値, intLineCount + q, 0, CType(Belsara.Utilitys.ConvertValue.ToInt(rec.details(q).躯体天井高_表示値), Decimal))
								End If

								exSheet.SetValue(CellKeys.最低部室_対象住戸床レベル差, intLineCount + q, 0, rec.details(q).最低部室_対象住戸床レベル差)
								exSheet.SetValue(CellKeys.最低部室_上階床レベル差, intLineCount + q, 0, rec.details(q).最低部室_上階床レベル差)
								exSheet.SetValue(CellKeys.最低部室_上階スラブ符号, intLineCount + q, 0, rec.details(q).最低部室_上階スラブ符号)
								exSheet.SetValue(CellKeys.最低部室_上階梁成床厚, intLineCount + q, 0, rec.details(q).最低部室_上階梁成床厚)
								exSheet.SetValue(CellKeys.最低部室_内法高さ_設計値, intLineCount + q, 0, rec.details(q).最低部室_内法高さ_設計値)
								exSheet.SetValue(CellKeys.最低部室_内法高さ_低減値, intLineCount + q, 0, rec.details(q).最低部室_内法高さ_低減値)
								If IsNumeric(rec.details(q).最低部室_内法高さ_表示値) Then
									exSheet.SetValue(CellKeys.最低部室_内法高さ_表示値, intLineCount + q, 0, CType(Belsara.Utilitys.ConvertValue.ToInt(rec.details(q).最低部室_内法高さ_表示値), Decimal))
								End If
								exSheet.SetValue(CellKeys.最低部室_部位_梁, intLineCount + q, 0, rec.details(q).最低部室_部位_梁)
								exSheet.SetValue(CellKeys.最低部室_部位_傾斜屋根, intLineCount + q, 0, rec.details(q).最低部室_部位_傾斜屋根)
								exSheet.SetValue(CellKeys.最低部室_部位_その他, intLineCount + q, 0, rec.details(q).最低部室_部位_その他)
							Next
							' Together with the addition below, a unit with a table advances both
							' counters by its full storey count, for example by 3 for a 3-storey
							' unit.
							intLineCount += (層数 - 1)
							lineCountOfPage += (層数 - 1)
						End If
						intLineCount += 記入行数
						lineCountOfPage += 記入行数
						ownHouseCount += 1
					End If
				End If
			Next
			' After the loop, intLineCount points one past the last written line, so the offset of
			' -2 in these XlBook coordinates targets the last data row, which gets a closing
			' bottom border.
			exSheet.XlBook.Pos(sectionRangeLeftCol, (headOfPageRowForMove + intLineCount - 2), sectionRangeRightCol, (headOfPageRowForMove + intLineCount - 2)).Attr.LineBottom = CType(33554432, ExcelCreator.xlLineStyle)
			Dim 注釈1_1 As String = "※1　異なる躯体天井高がある場合は、床面積の1/2が該当する空間の内法高さとする"
			Dim 注釈1_2 As String = "※2　躯体天井高より低い部分がある場合は、その最も低い部分の空間の内法高さと部位（梁、傾斜屋根等）を記入する"
			Dim 注釈1_3 As String = "※3　対象住戸及び上階の床面と基準とするＦＬ又はＳＬとのレベル差を記入する"
			' The three notes go in column 2 on the rows just after the last data line;
			' UpdateWorkSheet later styles the three rows after the first blank row.
			exSheet.SetValueByAddress(headOfPageRowForMove + intLineCount + 1, 2, 注釈1_1)
			exSheet.SetValueByAddress(headOfPageRowForMove + intLineCount + 2, 2, 注釈1_2)
			exSheet.SetValueByAddress(headOfPageRowForMove + intLineCount + 3, 2, 注釈1_3)
			' Sets a break at every recorded row. After the last pass, PageCountOfVertical equals
			' the number of breaks plus one; with no breaks it is left unchanged.
			If printLines.Count > 0 Then
				For j As Integer = 0 To printLines.Count - 1
					exSheet.XlBook.Pos(0, printLines(j)).Break = True
					exSheet.PageCountOfVertical = j + 2
				Next
			End If
			Return True

		End Function

		Public Overrides Sub UpdateWorkSheet(workSheet As WorkSheet)

			Dim FormatConditionEnable As Boolean = True

			' The late-bound Excel object is used only to read the version; below version 12,
			' StopIfTrue and NumberFormat are not set on the conditions. A version string that
			' cannot be parsed leaves both enabled.
			Dim x As New Belsara.ExcelLateBinding.Excel
			Dim dblExcelVer As Decimal = New Decimal(0.0)
			If Decimal.TryParse(x.Version, dblExcelVer) AndAlso dblExcelVer < New Decimal(12.0) Then
				FormatConditionEnable = False
			End If

			Const targetRecordRecordSheet As String = "躯体天井高一覧表(住戸別)"
			Dim exSheet As WorkSheet = Me._printDocument.WorkSheets.Item(targetRecordRecordSheet)
			Const cellNumberOfMoveRowRecordStart As Integer = 6
			Dim cellNumberOfUseRowLast As Integer = exSheet.UsedRange.Rows.Count
			' 末尾シート以外は全て削除
			For i1 As Integer = Me._printDocument.WorkSheets.Count - 1 To 0 Step -1
				If Me._printDocument.WorkSheets.Item(i1).Name <> targetRecordRecordSheet Then
					Me._printDocument.WorkSheets.Item(i1).Delete()
				End If
			Next
			Dim blankRowNumber As Integer = 0
			Dim 書式設定数1 As Integer = cellNumberOfMoveRowRecordStart
			' Runs from row 6 to the used-range row count and stops at the first row whose column
			' 5 is empty, treating it as the end of the data. If no such row exists,
			' blankRowNumber stays 0.
			For r As Integer = 書式設定数1 To 書式設定数1 + (cellNumberOfUseRowLast - cellNumberOfMoveRowRecordStart)
				Dim 住戸番号が空欄の式 As Object = Nothing
				Dim 所属グループがTYPEごとの式 As Object = Nothing
				住戸番号が空欄の式 = "=$M" & r.ToString
				所属グループがTYPEごとの式 = "=$U" & r.ToString
				If exSheet.Cells(r, 5).Value Is Nothing Then
					blankRowNumber = r
					Exit For
				Else
					' Column 14 gets two conditions built from the formula referencing column M of
					' the same row, with red font on the first. Column 22 gets the same treatment,
					' referencing column U. Existing conditions are deleted first so repeated runs
					' do not add more.
					exSheet.Cells(r, 14).Select()
					Dim formatConditions As Belsara.ExcelLateBinding.FormatConditions = exSheet.Cells(r, 14).FormatConditions
					formatConditions.Delete()
					formatConditions.Add(Belsara.ExcelLateBinding.FormatConditions.XlFormatConditionTypeEnum.xlCellValue, 6, 住戸番号が空欄の式, "")
					formatConditions.Add(Belsara.ExcelLateBinding.FormatConditions.XlFormatConditionTypeEnum.xlCellValue, 6, 住戸番号が空欄の式, "")
					formatConditions.item(0).Font().Color = RGB(255, 0, 0)
					If FormatConditionEnable Then
						formatConditions.item(0).StopIfTrue = False
						formatConditions.item(1).NumberFormat = "(###,###,##0)"
					End If
					exSheet.Cells(r, 22).Select()
					Dim formatConditions2 As Belsara.ExcelLateBinding.FormatConditions = exSheet.Cells(r, 22).FormatConditions
					formatConditions2.Delete()
					formatConditions2.Add(Belsara.ExcelLateBinding.FormatConditions.XlFormatConditionTypeEnum.xlCellValue, 6, 所属グループがTYPEごとの式, "")
					formatConditions2.Add(Belsara.ExcelLateBinding.FormatConditions.XlFormatConditionTypeEnum.xlCellValue, 6, 所属グループがTYPEごとの式, "")
					formatConditions2.item(0).Font().Color = RGB(255, 0, 0)
					If FormatConditionEnable Then
						formatConditions2.item(0).StopIfTrue = False
						formatConditions2.item(1).NumberFormat = "(###,###,##0)"
					End If
					formatConditions.Dispose()
					formatConditions2.Dispose()
					' Locks columns 2–13, 15–21 and 23–27, leaving columns 14 and 22 out of these
					' ranges.
					exSheet.Range(r, 2, r, 13).Locked = True
					exSheet.Range(r, 15, r, 21).Locked = True
					exSheet.Range(r, 23, r, 27).Locked = True
				End If

			Next

			' Styles and locks column 2 of the three rows after the first blank row, where the
			' notes are expected; when blankRowNumber is 0 this affects rows 1 to 3.
			exSheet.Cells(blankRowNumber + 1, 2).Font().Color = RGB(255, 0, 0)
			exSheet.Cells(blankRowNumber + 2, 2).Font().Color = RGB(255, 0, 0)
			exSheet.Cells(blankRowNumber + 3, 2).Font().Color = RGB(255, 0, 0)
			exSheet.Cells(blankRowNumber + 1, 2).Locked = True
			exSheet.Cells(blankRowNumber + 2, 2).Locked = True
			exSheet.Cells(blankRowNumber + 3, 2).Locked = True
			' Protection is applied last, after all formatting and locking, using the shared sheet
			' password constant.
			exSheet.Protect(ZALLALOR.Root.Constants.ExcelSheetPassword)
			exSheet.Dispose()
			x.Dispose()
		End Sub
#Region " Structures "

		''' <summary>
		''' Keys passed to exSheet.GetRow, GetCol and SetValue to find template cells; tailOfPage
		''' marks the last row and column of the page area used for paging and borders.
		''' </summary>
		Private Enum CellKeys
			tailOfPage = 999

			グループ番号 = 1000
			ナンバー = 1001
			タイプ名 = 1010
			住戸番号 = 1020
			階 = 1030
			階高 = 1040
			躯体天井高_対象住戸床レベル差 = 1100
			躯体天井高_上階床レベル差 = 1110
			躯体天井高_上階スラブ符号 = 1120
			躯体天井高_上階床厚 = 1130
			躯体天井高_設計値 = 1140
			躯体天井高_低減値 = 1150
			躯体天井高_表示値 = 1160
			最低部室_対象住戸床レベル差 = 1200
			最低部室_上階床レベル差 = 1210
			最低部室_上階スラブ符号 = 1220
			最低部室_上階梁成床厚 = 1230
			最低部室_内法高さ_設計値 = 1240
			最低部室_内法高さ_低減値 = 1250
			最低部室_内法高さ_表示値 = 1260
			最低部室_部位_梁 = 1270
			最低部室_部位_傾斜屋根 = 1280
			最低部室_部位_その他 = 1290
			住戸専用部_壁の有無 = 1300
			住戸専用部_柱の有無 = 1310
			注釈1 = 9991
			注釈2 = 9992
			注釈3 = 9993
		End Enum
		''' <summary>
		''' Values for one storey of a unit, all kept as strings except 層番号; the flag fields hold
		''' "■" or "□".
		''' </summary>
		Private Structure detail
			Public 層番号 As Integer
			Public 階高 As String
			Public 躯体天井高_対象住戸床レベル差 As String
			Public 躯体天井高_上階床レベル差 As String
			Public 躯体天井高_上階スラブ符号 As String
			Public 躯体天井高_上階床厚 As String
			Public 躯体天井高_設計値 As String
			Public 躯体天井高_低減値 As String
			Public 躯体天井高_表示値 As String
			Public 最低部室_対象住戸床レベル差 As String
			Public 最低部室_上階床レベル差 As String
			Public 最低部室_上階スラブ符号 As String
			Public 最低部室_上階梁成床厚 As String
			Public 最低部室_内法高さ_設計値 As String
			Public 最低部室_内法高さ_低減値 As String
			Public 最低部室_内法高さ_表示値 As String
			Public 最低部室_部位_梁 As String
			Public 最低部室_部位_傾斜屋根 As String
			Public 最低部室_部位_その他 As String
			Public 住戸専用部_壁の有無 As String
			Public 住戸専用部_柱の有無 As String
		End Structure

		Private Structure printLine
			Public グループ番号 As String
			Public タイプ名 As String
			Public 住戸番号 As String
			Public 階 As String
			Public 階高 As String
			Public 躯体天井高_対象住戸床レベル差 As String
			Public 躯体天井高_上階床レベル差 As String
			Public 躯体天井高_上階スラブ符号 As String
			Public 躯体天井高_上階床厚 As String
			Public 躯体天井高_設計値 As String
			Public 躯体天井高_低減値 As String
			Public 躯体天井高_表示値 As String
			Public 最低部室_対象住戸床レベル差 As String
			Public 最低部室_上階床レベル差 As String
			Public 最低部室_上階スラブ符号 As String
			Public 最低部室_上階梁成床厚 As String
			Public 最低部室_内法高さ_設計値 As String
			Public 最低部室_内法高さ_低減値 As String
			Public 最低部室_内法高さ_表示値 As String
			Public 最低部室_部位_梁 As String
			Public 最低部室_部位_傾斜屋根 As String
			Public 最低部室_部位_その他 As String
			Public 住戸専用部_壁の有無 As String
			Public 住戸専用部_柱の有無 As String
		End Structure
		''' <summary>
		''' One design entry matched to a unit by name; 層数 sets the length of details, and details
		''' stays Nothing in a default value, which the layout pass checks for.
		''' </summary>
		Private Structure [record]
			Public グループ番号 As String
			Public タイプ名 As String
			Public 住戸名 As String
			Public 層数 As Integer
			Public 階 As String
			Public details() As detail
		End Structure

#End Region

	End Class
End Namespace
