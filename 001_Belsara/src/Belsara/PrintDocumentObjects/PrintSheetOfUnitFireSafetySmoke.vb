' Fills the virtual Excel sheet for the unit fire-safety smoke-control form, placing one block per
' group and five groups per page, with a not-applicable box and one tick box for each
' smoke-exhaust type. UpdateVirtualExcelSheet walks the UnitFireSafetySmoke groups and activates
' each one. In change mode it keeps only the groups that contain a modified room, matched by Text.
' Each page opens with the described-drawing list of its first printed group. PrintingFlg on the
' smoke section stays True for the loop and is cleared in Finally, and no self-assessment cell is
' written on this sheet.
Imports Belsara.DocumentObjects

Namespace Belsara.PrintDocumentObjects

	<Serializable()> _
	Public Class PrintSheetOfUnitFireSafetySmoke
		Inherits PrintSheetBase

		''' <summary>
		''' The book given to the constructor, returned by BookBase.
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
				Return "2-3 (排煙方式)"
			End Get
		End Property
#End Region

#Region "グループ型"

		''' <summary>
		''' Keys for exSheet.SetValue; the five 排煙形式 cells map one-to-one to the smoke-exhaust
		''' document keys.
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
			排煙形式_開放型廊下 = 1020
			排煙形式_自然排煙 = 1021
			排煙形式_機械排煙_一般 = 1022
			排煙形式_機械排煙_加圧式 = 1023
			排煙形式_その他 = 1024
			'----------------
			'記載データシート
			'----------------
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
			' Reapplied after each added page so that every page carries the same setting.
			SetAssessorsInputCheck(exSheet, False)

			'---------------------------------
			'データ設定
			Dim pageNo As Integer = 0			'ページ番号
			Dim groupIndex As Integer = 0		'項目行数
			Dim bln As Boolean = False			'チェック項目

			' Guarded by the Finally below, which always clears it again.
			_document.UnitFireSafetySmoke.PrintingFlg = True
			Try
				'---------------------------------
				'グループごとの記載
				'---------------------------------
				For Each grp As Group In _document.UnitFireSafetySmoke.Groups
					'設計住戸にグループインデックスを設定
					grp.Activate()

					'----------
					'変更時に変更された室のみを対象とする
					'----------
					Dim IsTarget As Boolean = True
					' Change mode prints a group only when one of its units shares its Text with a
					' modified room's current room.
					If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
						IsTarget = False
						For Each diagramR As ZALLALOR.DiagramRoom In grp.UnitList
							For Each mRoom As ModifyRoom In _document.ModifyRooms
								If mRoom.CurrentRoom Is Nothing = False Then
									If diagramR.Text = mRoom.CurrentRoom.Text Then
										IsTarget = True
										' Stops scanning the modified rooms for this unit, and the
										' True result then stands for the group.
										Exit For
									End If
								End If
							Next
						Next
					End If

					' Only printed groups advance pageNo, so every fifth one starts a new page.
					' For example, printed groups 1–5 share page 1, and group 6 triggers AddPage.
					If IsTarget = True Then
						'----------
						'各グループごとの記載開始
						'ページ制御
						With grp.Document.UnitFireSafetySmoke
							'ページ内１ユニット目、新規にページ処理
							If (pageNo Mod 5) = 0 Then
								'ページ数
								If pageNo > 0 Then
									' Skipped for the very first group because the sheet starts
									' with a page already.
									exSheet.AddPage()
									SetAssessorsInputCheck(exSheet, False)
								End If
								'各項目行数初期化
								groupIndex = 0

								'記載図書行数
								Dim graphicRowIndex As Integer = 0
								' Unlike the plan-shape sheet, 建具表 is not listed here; the list
								' covers only 仕上表, 平面図 and three free-text entries.
								Dim dicItem As Dictionary(Of DescriptionItemKeys, String) = _
								 .Item(DescriptionGroupKeys.グループ1)
								If dicItem.ContainsKey(DescriptionItemKeys.仕上表) = True Then
									' Only the exact string "True" marks the drawing as selected.
									bln = (dicItem(DescriptionItemKeys.仕上表).ToString = "True")
									If bln = True Then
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
								Dim str As String
								If dicItem.ContainsKey(DescriptionItemKeys.その他) = True Then
									' Whitespace-only text is treated as empty and consumes no
									' row.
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
						With grp.Document.UnitFireSafetySmoke
							'該当なし
							bln = .GetBoolValue(DocumentUnitFireSafetySmokeKeys.該当なし)
							' The filled square marks not-applicable, and the empty square marks
							' it as clear.
							exSheet.SetValue(CellKeys.該当なし, 0, groupIndex, If(bln = True, "■", "□"))

							'排煙形式項目
							For Each dCategory As BaseCollections.DataFixedKeyObjectItem(Of FixedDataObjects.UnitFireSafetySmokeTypes, FixedDataObjects.UnitFireSafetySmokeTypeKeys) _
							  In FixedDataObjects.FixedDatas.UnitFireSafetySmokeTypes
								'キー設定
								Dim dKey As DocumentUnitFireSafetySmokeKeys = .ConvertFromUnitFireSafetySmokeTypesKey(dCategory.Key)
								' Keys that map to None have no cell here and are ignored.
								If dKey <> DocumentUnitFireSafetySmokeKeys.None Then
									Dim bln2 As Boolean = False
									' Unparseable or missing text leaves bln2 False, which prints
									' "□".
									Boolean.TryParse(.GetValue(dKey), bln2)
									Select Case dKey
										Case DocumentUnitFireSafetySmokeKeys.排煙形式_開放型廊下
											exSheet.SetValue(CellKeys.排煙形式_開放型廊下, 0, groupIndex, If(bln2 = True, "■", "□"))

										Case DocumentUnitFireSafetySmokeKeys.排煙形式_自然排煙
											exSheet.SetValue(CellKeys.排煙形式_自然排煙, 0, groupIndex, If(bln2 = True, "■", "□"))

										Case DocumentUnitFireSafetySmokeKeys.排煙形式_機械排煙_一般
											exSheet.SetValue(CellKeys.排煙形式_機械排煙_一般, 0, groupIndex, If(bln2 = True, "■", "□"))

										Case DocumentUnitFireSafetySmokeKeys.排煙形式_機械排煙_加圧式
											exSheet.SetValue(CellKeys.排煙形式_機械排煙_加圧式, 0, groupIndex, If(bln2 = True, "■", "□"))

										Case DocumentUnitFireSafetySmokeKeys.排煙形式_その他
											exSheet.SetValue(CellKeys.排煙形式_その他, 0, groupIndex, If(bln2 = True, "■", "□"))

									End Select
								End If
							Next
						End With

						pageNo += 1
						' Moves the next group four column positions to the right, giving offsets
						' 0 to 16 across a page.
						groupIndex += 4
					End If
				Next
			Finally
				' Clears the flag whether the loop completes or throws.
				_document.UnitFireSafetySmoke.PrintingFlg = False
			End Try

			' The result is always True, and errors propagate as exceptions.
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
			' Applies only the book's paper size to the worksheet.
			Call SetPaperSize(workSheet, BookBase.PaperSizeName)
		End Sub

#End Region

	End Class

End Namespace
