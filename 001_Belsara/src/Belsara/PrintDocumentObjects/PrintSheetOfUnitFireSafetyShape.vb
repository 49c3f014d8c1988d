' Fills the virtual Excel sheet for the unit fire-safety plan-shape form, placing one block per
' group and five groups per page, with tick boxes for the plan-shape and fire-prevention-equipment
' options and a self-assessment value. UpdateVirtualExcelSheet walks the groups of the
' UnitFireSafetyShape section and activates each one before reading it. In change mode it keeps
' only the groups whose unit list names a modified room. Each page opens with the
' described-drawing list taken from that page's first printed group. PrintingFlg is raised for the
' whole walk and lowered in a Finally block, and UpdateWorkSheet only applies the book's paper
' size.
Imports Belsara.DocumentObjects

Namespace Belsara.PrintDocumentObjects

	<Serializable()> _
	Public Class PrintSheetOfUnitFireSafetyShape
		Inherits PrintSheetBase

		''' <summary>
		''' Holds the book passed to the constructor so that BookBase can return it.
		''' </summary>
		Private _parentBookObject As PrintDocumentBase
		Private Const recordsOfPage As Integer = 5

		Public Sub New(ByVal printDocumentOfUnit As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber)
			MyBase.New(printDocumentOfUnit, pageNumber)
			_parentBookObject = printDocumentOfUnit
		End Sub

		Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
			Get
				Return _parentBookObject
			End Get
		End Property

#Region "シート名"
		'-----------
		'機能：シート名を返す
		'引数：なし
		'戻値：シート名
		'备考：
		'-----------
		Public Overrides ReadOnly Property SheetName() As String
			Get
				Return "2-3（平面形状）"
			End Get
		End Property
#End Region

#Region "グループ型"

		''' <summary>
		''' Identifiers handed to exSheet.SetValue, which pairs each one with the row and column
		''' offsets passed beside it.
		''' </summary>
		Private Enum CellKeys
			'入力項目
			'----------------
			'平面表連動項目
			'----------------
			'▲1000位
			グループ番号 = 1000
			'----------------
			'共通項目
			'----------------
			'▲1000位
			'0列
			該当なし = 1010
			平面形状_通常の歩行経路による2方向へ避難可 = 1020
			平面形状_直通階段との間に他住戸なし = 1021
			平面形状_その他 = 1022
			防火設備の仕様_特定防火設備60分以上 = 1030
			防火設備の仕様_防火設備20分以上 = 1031
			防火設備の仕様_その他 = 1032
			'----------------
			'記載データシート
			'----------------
			'▲1990位
			自己評価結果 = 1990
			'▲ 100位
			記載図書 = 100
		End Enum

#End Region

#Region "データ設定"

		'-----------
		'機能：データ設定を行う
		'引数：exSheet エクセルシートクラス
		'戻値：True
		'备考：
		'-----------
		Public Overrides Function UpdateVirtualExcelSheet( _
		 ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
			'---------------------------------
			'非対象項目:すべて入力項目であり算出項目は無し

			'---------------------------------
			'初期設定
			HeaderFooterWrite(exSheet)
			' Passes False for the first page, and the call is repeated after each AddPage so that
			' every page gets the same setting.
			SetAssessorsInputCheck(exSheet, False)

			'---------------------------------
			'データ設定
			Dim pageNo As Integer = 0			'ページ番号
			Dim groupIndex As Integer = 0		'項目行数
			Dim bln As Boolean = False			'チェック項目

			' Set before any group is read and cleared in the Finally below, so it is reset even
			' if writing a group throws.
			_document.UnitFireSafetyShape.PrintingFlg = True
			Try
				'---------------------------------
				'グループごとの記載
				'---------------------------------
				For Each grp As Group In _document.UnitFireSafetyShape.Groups
					'設計住戸にグループインデックスを設定
					grp.Activate()

					'----------
					'変更時に変更された室のみを対象とする
					'----------
					Dim IsTarget As Boolean = True
					' In change mode a group is printed only if a room in its unit list has the
					' same Text as the current room of some modified room; modified rooms with no
					' current room are skipped.
					If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
						IsTarget = False
						For Each diagramR As ZALLALOR.DiagramRoom In grp.UnitList
							For Each mRoom As ModifyRoom In _document.ModifyRooms
								If mRoom.CurrentRoom Is Nothing = False Then
									If diagramR.Text = mRoom.CurrentRoom.Text Then
										IsTarget = True
										' Leaves only the inner loop, but IsTarget is never set
										' back to False, so a single match is enough to print the
										' group.
										Exit For
									End If
								End If
							Next
						Next
					End If

					' pageNo counts printed groups, and skipped groups do not advance it. pageNo
					' Mod 5 = 0 marks the first group on a page: for example, the sixth printed
					' group sees pageNo = 5, adds a page and resets groupIndex to 0.
					If IsTarget = True Then
						'----------
						'各グループごとの記載開始
						'ページ制御
						With grp.Document.UnitFireSafetyShape
							'ページ内１ユニット目、新規にページ処理
							If (pageNo Mod 5) = 0 Then
								'ページ数
								If pageNo > 0 Then
									' The first page already exists, so pages are added only from
									' the sixth printed group onward.
									exSheet.AddPage()
									SetAssessorsInputCheck(exSheet, False)
								End If
								'各項目行数初期化
								groupIndex = 0

								'記載図書行数
								Dim graphicRowIndex As Integer = 0
								' The described-drawing list is written once per page, from the
								' group-1 items of the page's first printed group, one entry per
								' row starting at row 0.
								Dim dicItem As Dictionary(Of DescriptionItemKeys, String) = _
								 .Item(DescriptionGroupKeys.グループ1)
								If dicItem.ContainsKey(DescriptionItemKeys.仕上表) = True Then
									' Check flags are stored as strings, and only the exact text
									' "True" counts as set.
									bln = (dicItem(DescriptionItemKeys.仕上表).ToString = "True")
									If bln = True Then
										' The enum member's own name is written as the drawing
										' label.
										exSheet.SetValue(CellKeys.記載図書, graphicRowIndex, 0, DescriptionItemKeys.仕上表.ToString)
										graphicRowIndex += 1
									End If
								End If
								If dicItem.ContainsKey(DescriptionItemKeys.平面図) = True Then
									bln = (dicItem(DescriptionItemKeys.平面図).ToString = "True")
									If bln = True Then
										exSheet.SetValue(CellKeys.記載図書, graphicRowIndex, 0, DescriptionItemKeys.平面図.ToString)
										graphicRowIndex += 1
									End If
								End If
								If dicItem.ContainsKey(DescriptionItemKeys.建具表) = True Then
									bln = (dicItem(DescriptionItemKeys.建具表).ToString = "True")
									If bln = True Then
										exSheet.SetValue(CellKeys.記載図書, graphicRowIndex, 0, DescriptionItemKeys.建具表.ToString)
										graphicRowIndex += 1
									End If
								End If
								Dim str As String
								If dicItem.ContainsKey(DescriptionItemKeys.その他) = True Then
									' Free-text entries are trimmed, and blank ones leave no gap
									' because graphicRowIndex advances only when something is
									' written. For example, 仕上表 "True", 平面図 "False" and その他 "A"
									' fill rows 0 and 1.
									str = dicItem(DescriptionItemKeys.その他).ToString.Trim
									If str.Length > 0 Then
										exSheet.SetValue(CellKeys.記載図書, graphicRowIndex, 0, str)
										graphicRowIndex += 1
									End If
								End If
								If dicItem.ContainsKey(DescriptionItemKeys.その他2) = True Then
									str = dicItem(DescriptionItemKeys.その他2).ToString.Trim
									If str.Length > 0 Then
										exSheet.SetValue(CellKeys.記載図書, graphicRowIndex, 0, str)
										graphicRowIndex += 1
									End If
								End If
								If dicItem.ContainsKey(DescriptionItemKeys.その他3) = True Then
									str = dicItem(DescriptionItemKeys.その他3).ToString.Trim
									If str.Length > 0 Then
										exSheet.SetValue(CellKeys.記載図書, graphicRowIndex, 0, str)
										graphicRowIndex += 1
									End If
								End If
							End If
						End With

						'テンプレート番号
						exSheet.SetValue(CellKeys.グループ番号, 0, groupIndex, grp.Number.ToString)

						'''''''''''''''''''''
						'個別データ設定
						'''''''''''''''''''''
						With grp.Document.UnitFireSafetyShape
							'該当なし
							bln = .GetBoolValue(DocumentUnitFireSafetyShapeKeys.該当なし)
							' Each tick box is written as "■" when set and "□" otherwise.
							exSheet.SetValue(CellKeys.該当なし, 0, groupIndex, If(bln = True, "■", "□"))

							'記載形状項目
							For Each dCategory As BaseCollections.DataFixedKeyObjectItem(Of FixedDataObjects.UnitFireSafetyShapeTypes, FixedDataObjects.UnitFireSafetyShapeTypeKeys) _
							  In FixedDataObjects.FixedDatas.UnitFireSafetyShapeTypes
								'キー設定
								Dim dKey As DocumentUnitFireSafetyShapeKeys = .ConvertFromUnitFireSafetyShapeTypesKey(dCategory.Key)
								' Fixed-data entries whose key converts to None have no cell on
								' this sheet and are skipped.
								If dKey <> DocumentUnitFireSafetyShapeKeys.None Then
									Dim bln2 As Boolean = False
									' A value that does not parse as a Boolean leaves bln2 False,
									' so its box prints unchecked.
									Boolean.TryParse(.GetValue(dKey), bln2)
									Select Case dKey
										Case DocumentUnitFireSafetyShapeKeys.平面形状_通常の歩行経路による2方向へ避難可
											exSheet.SetValue(CellKeys.平面形状_通常の歩行経路による2方向へ避難可, 0, groupIndex, If(bln2 = True, "■", "□"))

										Case DocumentUnitFireSafetyShapeKeys.平面形状_直通階段との間に他住戸なし
											exSheet.SetValue(CellKeys.平面形状_直通階段との間に他住戸なし, 0, groupIndex, If(bln2 = True, "■", "□"))

										Case DocumentUnitFireSafetyShapeKeys.平面形状_その他
											exSheet.SetValue(CellKeys.平面形状_その他, 0, groupIndex, If(bln2 = True, "■", "□"))

									End Select
								End If
							Next

							' Repeats the plan-shape pattern for the fixed list of fire-prevention
							' equipment specifications.
							For Each dCategory As BaseCollections.DataFixedKeyObjectItem(Of FixedDataObjects.UnitFireSafetyFirePreventionSpecTypes, FixedDataObjects.UnitFireSafetyFirePreventionSpecTypeKeys) _
							  In FixedDataObjects.FixedDatas.UnitFireSafetyFirePreventionSpecTypes
								'キー設定
								Dim dKey As DocumentUnitFireSafetyShapeKeys = .ConvertFromUnitFireSafetyShapeFirePreventionSpecFirePreventionSpecTypesKey(dCategory.Key)
								If dKey <> DocumentUnitFireSafetyShapeKeys.None Then
									Dim bln2 As Boolean = False
									Boolean.TryParse(.GetValue(dKey), bln2)
									Select Case dKey
										Case DocumentUnitFireSafetyShapeKeys.防火設備の仕様_特定防火設備60分以上
											exSheet.SetValue(CellKeys.防火設備の仕様_特定防火設備60分以上, 0, groupIndex, If(bln2 = True, "■", "□"))

										Case DocumentUnitFireSafetyShapeKeys.防火設備の仕様_防火設備20分以上
											exSheet.SetValue(CellKeys.防火設備の仕様_防火設備20分以上, 0, groupIndex, If(bln2 = True, "■", "□"))

										Case DocumentUnitFireSafetyShapeKeys.防火設備の仕様_その他
											exSheet.SetValue(CellKeys.防火設備の仕様_その他, 0, groupIndex, If(bln2 = True, "■", "□"))

									End Select
								End If
							Next

							'自己評価結果
							exSheet.SetValue(CellKeys.自己評価結果, 0, groupIndex, .GetValue(DocumentUnitFireSafetyShapeKeys.耐火等級))
						End With

						pageNo += 1
						' Each group occupies four column positions, so the five groups on a page
						' sit at offsets 0, 4, 8, 12 and 16.
						groupIndex += 4
					End If
				Next
			Finally
				' Runs on both normal exit and exception, so the section is never left in printing
				' mode.
				_document.UnitFireSafetyShape.PrintingFlg = False
			End Try

			' Always returns True, and any failure surfaces as an exception after the flag has
			' been cleared.
			Return True
		End Function

#End Region

#Region "設定印刷シート"

		'-----------
		'機能：設定印刷シートを更新
		'引数：Worksheet
		'戻値：なし
		'备考：
		'-----------
		Public Overrides Sub UpdateWorkSheet(ByVal workSheet As ExcelLateBinding.WorkSheet)
			' This sheet's only workbook-level setting is the paper size named by the book.
			Call SetPaperSize(workSheet, BookBase.PaperSizeName)
		End Sub

#End Region

	End Class

End Namespace
