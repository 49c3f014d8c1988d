' Fills the virtual Excel sheet "2-7" with one record per group of UnitFireRank. Each record holds
' the group number, ■ or blank checkboxes for the 該当なし flag and the fire-resistance hour choices
' of both 界壁 and 界床, and a combined 等級. UpdateVirtualExcelSheet activates each group before
' reading it and, in 変更 mode, skips groups with no matching modified room. It writes five records
' per page, four rows apart, with the description list at the top of each page. The printed 等級 is
' the lower of the wall and floor values, where 該当なし or zero counts as 5 and a result of 5 prints
' blank.
Option Explicit On

Imports Belsara.VirtualExcel
Imports Belsara.DocumentObjects
Imports Belsara.BaseCollections.Documents
Imports Belsara.FixedDataObjects
Imports Belsara.FixedDataObjects.FixedDatas

Namespace Belsara.PrintDocumentObjects

	''' <summary>
	''' Shares its paging and filtering logic with PrintSheetOfUnitFireOther, adding the 界壁 and 界床
	''' columns and a combined rank.
	''' </summary>
	<Serializable()> _
	Public Class PrintSheetOfUnitFireRank
		Inherits PrintSheetBase

		''' <summary>
		''' Five records per page; the sixth record triggers AddPage and targetRow restarts at 0.
		''' </summary>
		Private Const recordsOfPage As Integer = 5

		''' <summary>
		''' Parent print document from the constructor, exposed through BookBase.
		''' </summary>
		Private _parentBookObject As PrintDocumentBase

		Public Sub New(ByVal printDocumentOfUnit As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber)
			MyBase.New(printDocumentOfUnit, pageNumber)
			_parentBookObject = printDocumentOfUnit
		End Sub

		Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
			Get
				Return _parentBookObject
			End Get
		End Property

		Public Overrides ReadOnly Property SheetName() As String
			Get
				Return "2-7"
			End Get
		End Property

		''' <summary>
		''' Cell identifiers for SetValue; the 等級 cell is filled from the wall and floor ranks
		''' computed in UpdateVirtualExcelSheet.
		''' </summary>
		Private Enum CellKeys
			グループ番号 = 1000
			'番拡致-------------ここから------------------------

			界壁_該当なし = 1010
			界壁_耐火時間_60分以上 = 1020
			界壁_耐火時間_45分以上 = 1021
			界壁_耐火時間_20分以上 = 1022
			界壁_耐火時間_その他 = 1023

			界床_該当なし = 1030
			界床_耐火時間_60分以上 = 1040
			界床_耐火時間_45分以上 = 1041
			界床_耐火時間_20分以上 = 1042
			界床_耐火時間_その他 = 1043

			'-------------ここまで------------------------

			'番拡致-------------ここから------------------------
			'２段目には不要だが、計算用シートに使用(2013/07/10)
			等級 = 1990


			記載図書1 = 100
			記載図書2 = CellKeys.記載図書1 + 1
			記載図書3 = CellKeys.記載図書2 + 1
			記載図書4 = CellKeys.記載図書3 + 1
			'-------------ここまで------------------------
			記載図書他1 = 190
			記載図書他2 = CellKeys.記載図書他1 + 1
			記載図書他3 = CellKeys.記載図書他2 + 1

		End Enum
		Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

			'2段目にヘッダ、フッダーをセット
			Me.HeaderFooterWrite(exSheet)

			Me.SetAssessorsInputCheck(exSheet, False)

			Dim recordNo As Integer = 0

			Dim targetRow As Integer = 0

			Dim isOn As Boolean = False

			' Set for the whole loop and cleared in Finally, even if a cell write throws.
			_document.UnitFireRank.PrintingFlg = True

			Try

				For Each unitGroup In _document.UnitFireRank.Groups
					'計算書印字用にグループをアクティベイト
					unitGroup.Activate()
					' 【要目表】 検査資料準拠（2014/01/10）

					Dim print As Boolean = True

					' In 変更 mode a group prints only when one of its units has the same Text as
					' some modified room's CurrentRoom; rooms without a CurrentRoom are ignored.
					If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
						print = False
						For Each ul In unitGroup.UnitList
							For Each ms As ModifyRoom In _document.ModifyRooms
								If Not ms.CurrentRoom Is Nothing Then
									If ul.Text = ms.CurrentRoom.Text Then
										print = True
										Exit For
									End If
								End If
							Next

						Next

					End If

					If print Then

						Dim uw = unitGroup.Document.UnitFireRank

						' Records 0, 5, 10 and so on start a page; only from the sixth record on
						' is a page added and the assessor check repeated.
						If recordNo Mod recordsOfPage = 0 Then
							If recordNo > 0 Then
								'２ページ目以降は一度ページを追加した後改ページする
								exSheet.AddPage()
								''２ページ目以降はシート記入者のチェック
								Me.SetAssessorsInputCheck(exSheet, False)
							End If

							targetRow = 0

							Dim group1 As DescriptionGroupKeys = DescriptionGroupKeys.グループ1
							Dim infoOffset As Integer = 0

							Dim di = uw.DescriptionGroup(group1)

							' Checked documents fill consecutive offsets from 記載図書1: with 仕上表 and
							' 矩計図 on and the others off, 仕上表 goes to offset 0 and 矩計図 to offset 1.
							' Only the exact string "True" counts as checked.
							If di.ContainsKey(DescriptionItemKeys.仕上表) Then
								isOn = di(DescriptionItemKeys.仕上表).ToString = "True"
								If isOn Then
									exSheet.SetValue(CellKeys.記載図書1, infoOffset, 0, DescriptionItemKeys.仕上表.ToString())

									infoOffset = infoOffset + 1
								End If
							End If

							If di.ContainsKey(DescriptionItemKeys.平面図) Then
								isOn = di(DescriptionItemKeys.平面図).ToString = "True"
								If isOn Then
									exSheet.SetValue(CellKeys.記載図書1, infoOffset, 0, DescriptionItemKeys.平面図.ToString)
									infoOffset = infoOffset + 1
								End If
							End If

							If di.ContainsKey(DescriptionItemKeys.矩計図) Then
								isOn = di(DescriptionItemKeys.矩計図).ToString = "True"
								If isOn Then
									exSheet.SetValue(CellKeys.記載図書1, infoOffset, 0, DescriptionItemKeys.矩計図.ToString)
									infoOffset = infoOffset + 1
								End If
							End If

							If di.ContainsKey(DescriptionItemKeys.認定書) Then
								isOn = di(DescriptionItemKeys.認定書).ToString = "True"
								If isOn Then
									exSheet.SetValue(CellKeys.記載図書1, infoOffset, 0, DescriptionItemKeys.認定書.ToString)
									infoOffset = infoOffset + 1
								End If
							End If

							Dim otherText As String

							' Non-blank free-text entries are appended after the checked documents
							' at the next offsets.
							If di.ContainsKey(DescriptionItemKeys.その他) Then
								otherText = di(DescriptionItemKeys.その他).ToString.Trim
								If otherText.Length > 0 Then
									exSheet.SetValue(CellKeys.記載図書1, infoOffset, 0, otherText)
									infoOffset += 1
								End If
							End If

							If di.ContainsKey(DescriptionItemKeys.その他2) Then
								otherText = di(DescriptionItemKeys.その他2).ToString.Trim
								If otherText.Length > 0 Then
									exSheet.SetValue(CellKeys.記載図書1, infoOffset, 0, otherText)
									infoOffset += 1
								End If
							End If

							If di.ContainsKey(DescriptionItemKeys.その他3) Then
								otherText = di(DescriptionItemKeys.その他3).ToString.Trim
								If otherText.Length > 0 Then
									exSheet.SetValue(CellKeys.記載図書1, infoOffset, 0, otherText)
									infoOffset += 1
								End If
							End If

							di = Nothing
						End If

						exSheet.SetValue(CellKeys.グループ番号, 0, targetRow, unitGroup.Number.ToString())


						'番拡致-------------ここから------------------------

						'判定: 耐火性能
						isOn = uw.GetBoolValue(DocumentUnitFireRankKeys.界壁_該当なし)
						exSheet.SetValue(CellKeys.界壁_該当なし, 0, targetRow, If(isOn, "■", ""))

						' This must be computed before the loop below reuses isOn; if it were
						' moved after the loop, the rank would follow the last checkbox read
						' instead of 該当なし.
						Dim wallRankId As Integer = If(isOn, 5, uw.GetIntValue(DocumentUnitFireRankKeys.界壁_等級))

						For Each typeItem In FixedDatas.UnitFireRankFireResistanceHourTypes

							' Passing True yields keys matched by the 界壁 cases below; None, or any
							' key outside those cases, writes nothing.
							Dim key As DocumentUnitFireRankKeys = uw.ConvertFromUnitFireRankFireResistanceHourTypesKey(typeItem.Key, True)

							If key <> DocumentUnitFireRankKeys.None Then

								isOn = False
								' A stored value that is not a Boolean string leaves isOn False
								' and prints blank.
								Boolean.TryParse(uw.GetValue(key), isOn)

								Select Case key
									Case DocumentUnitFireRankKeys.界壁_耐火時間_60分以上
										exSheet.SetValue(CellKeys.界壁_耐火時間_60分以上, 0, targetRow, If(isOn, "■", ""))

									Case DocumentUnitFireRankKeys.界壁_耐火時間_45分以上
										exSheet.SetValue(CellKeys.界壁_耐火時間_45分以上, 0, targetRow, If(isOn, "■", ""))

									Case DocumentUnitFireRankKeys.界壁_耐火時間_20分以上
										exSheet.SetValue(CellKeys.界壁_耐火時間_20分以上, 0, targetRow, If(isOn, "■", ""))

									Case DocumentUnitFireRankKeys.界壁_耐火時間_その他
										exSheet.SetValue(CellKeys.界壁_耐火時間_その他, 0, targetRow, If(isOn, "■", ""))


								End Select
							End If
						Next

						'判定: 耐火性能
						isOn = uw.GetBoolValue(DocumentUnitFireRankKeys.界床_該当なし)
						exSheet.SetValue(CellKeys.界床_該当なし, 0, targetRow, If(isOn, "■", ""))

						' As with the wall, 該当なし forces 5 and otherwise 界床_等級 is read; it must be
						' taken before the loop overwrites isOn.
						Dim floorRankId As Integer = If(isOn, 5, uw.GetIntValue(DocumentUnitFireRankKeys.界床_等級))

						For Each typeItem In FixedDatas.UnitFireRankFireResistanceHourTypes

							' Passing False yields keys matched by the 界床 cases below.
							Dim key As DocumentUnitFireRankKeys = uw.ConvertFromUnitFireRankFireResistanceHourTypesKey(typeItem.Key, False)

							If key <> DocumentUnitFireRankKeys.None Then

								isOn = False
								Boolean.TryParse(uw.GetValue(key), isOn)

								Select Case key
									Case DocumentUnitFireRankKeys.界床_耐火時間_60分以上
										exSheet.SetValue(CellKeys.界床_耐火時間_60分以上, 0, targetRow, If(isOn, "■", ""))

									Case DocumentUnitFireRankKeys.界床_耐火時間_45分以上
										exSheet.SetValue(CellKeys.界床_耐火時間_45分以上, 0, targetRow, If(isOn, "■", ""))

									Case DocumentUnitFireRankKeys.界床_耐火時間_20分以上
										exSheet.SetValue(CellKeys.界床_耐火時間_20分以上, 0, targetRow, If(isOn, "■", ""))

									Case DocumentUnitFireRankKeys.界床_耐火時間_その他
										exSheet.SetValue(CellKeys.界床_耐火時間_その他, 0, targetRow, If(isOn, "■", ""))


								End Select
							End If
						Next

						Dim rc As Integer = Nothing

						' A zero rank is raised to 5 so it cannot become the minimum.
						If wallRankId = 0 Then
							wallRankId = 5
						End If

						If floorRankId = 0 Then
							floorRankId = 5
						End If

						' rc is the smaller of the two ranks: wall 3 and floor 2 give 2, while
						' wall 該当なし and floor 4 give 4.
						If floorRankId > wallRankId Then
							rc = wallRankId
						Else
							rc = floorRankId
						End If

						' A result of 5 means both sides were 該当なし or zero, and it prints blank;
						' otherwise the number is written.
						exSheet.SetValue(CellKeys.等級, 0, targetRow, If(rc = 5, "", rc.ToString))


						'-------------ここまで------------------------

						recordNo += 1
						' Records on a page sit at rows 0, 4, 8, 12 and 16.
						targetRow += 4

					End If

				Next 'Next unitGroup
			Finally
				_document.UnitFireRank.PrintingFlg = False
			End Try

			Return True

		End Function

		''' <summary>
		''' Only the paper size is applied to the real worksheet, from the parent book's
		''' PaperSizeName.
		''' </summary>
		Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)
			'用紙サイズセット
			Me.SetPaperSize(workSheet, Me.BookBase.PaperSizeName)
		End Sub

	End Class

End Namespace
