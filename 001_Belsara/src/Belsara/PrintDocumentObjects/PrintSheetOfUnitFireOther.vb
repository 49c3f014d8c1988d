' Fills the virtual Excel sheet "2-2" with one record per group of UnitFireSensorAlarmOther. Each
' record holds the group number, a ■ or blank for the 該当なし flag and for each type and location
' choice, and the 等級 value. UpdateVirtualExcelSheet walks the groups and activates each one before
' reading its values. In 変更 mode it prints only groups whose units match a modified room. Records
' are placed five to a page, four rows apart, with the description list written once at the top of
' each page, and PrintingFlg is held on for the whole pass and cleared in Finally.
Option Explicit On

Imports Belsara.VirtualExcel
Imports Belsara.DocumentObjects
Imports Belsara.BaseCollections.Documents
Imports Belsara.FixedDataObjects
Imports Belsara.FixedDataObjects.FixedDatas

Namespace Belsara.PrintDocumentObjects

	'共同住宅（以外）の警報設備シート
	<Serializable()> _
	Public Class PrintSheetOfUnitFireOther
		Inherits PrintSheetBase

		''' <summary>
		''' Records per page; when recordNo reaches a multiple of this, a new page is started and
		''' targetRow restarts at 0.
		''' </summary>
		Private Const recordsOfPage As Integer = 5

		''' <summary>
		''' Parent print document given to the constructor and returned by BookBase.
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
				Return "2-2"
			End Get
		End Property

		''' <summary>
		''' Cell identifiers passed to SetValue; 記載図書2 and 記載図書3 follow 記載図書1 by one each, and the
		''' 記載図書他 keys follow the same pattern.
		''' </summary>
		Private Enum CellKeys
			グループ番号 = 1000

			該当なし = 1010
			共同住宅用又は同等品 = 1020
			住戸用_共同住宅用_自動鳴動 = 1021
			住戸用_共同住宅用 = 1022
			共同住宅用非常警報設備 = 1023

			当該階及び直下の階 = 1030
			その他 = 1031

			自己評価結果 = 1990

			記載図書1 = 100
			記載図書2 = CellKeys.記載図書1 + 1
			記載図書3 = CellKeys.記載図書2 + 1
			記載図書他1 = 190
			記載図書他2 = CellKeys.記載図書他1 + 1
			記載図書他3 = CellKeys.記載図書他2 + 1

		End Enum

		''' <summary>
		''' Returns True whenever the loop completes; an exception from the loop propagates after
		''' PrintingFlg has been reset.
		''' </summary>
		Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

			'2段目にヘッダ、フッダーをセット
			Me.HeaderFooterWrite(exSheet)

			Me.SetAssessorsInputCheck(exSheet, False)

			Dim recordNo As Integer = 0

			Dim targetRow As Integer = 0

			Dim isOn As Boolean = False

			' The flag stays True while groups are activated and read, and the Finally block
			' clears it even if writing a cell throws.
			_document.UnitFireSensorAlarmOther.PrintingFlg = True

			Try

				For Each unitGroup In _document.UnitFireSensorAlarmOther.Groups
					'計算書印字用にグループをアクティベイト
					unitGroup.Activate()
					' 【要目表】 検査資料準拠（2014/01/10）

					Dim print As Boolean = True

					' In 変更 mode a group prints only if some unit's Text equals the Text of a
					' modified room's CurrentRoom, and ModifyRoom entries with no CurrentRoom are
					' skipped. Exit For leaves only the inner loop, so the remaining units are
					' still compared, but print cannot return to False.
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

						Dim uw = unitGroup.Document.UnitFireSensorAlarmOther

						' Records 0, 5, 10 and so on open a page; the first page already exists,
						' so AddPage and the assessor check run only from the sixth record on.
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

							' Checked documents are written at successive offsets from 記載図書1 with
							' no gaps: with 仕様書 off and 平面図 and 設備図 on, 平面図 goes to offset 0 and
							' 設備図 to offset 1. Only the exact string "True" counts as checked.
							If di.ContainsKey(DescriptionItemKeys.仕様書) Then
								isOn = di(DescriptionItemKeys.仕様書).ToString = "True"
								If isOn Then
									exSheet.SetValue(CellKeys.記載図書1, infoOffset, 0, DescriptionItemKeys.仕様書.ToString())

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

							If di.ContainsKey(DescriptionItemKeys.設備図) Then
								isOn = di(DescriptionItemKeys.設備図).ToString = "True"
								If isOn Then
									exSheet.SetValue(CellKeys.記載図書1, infoOffset, 0, DescriptionItemKeys.設備図.ToString)
									infoOffset = infoOffset + 1
								End If
							End If

							Dim otherText As String

							' The three free-text entries follow the checked documents and are
							' skipped when they are empty or whitespace after Trim.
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

						' targetRow is 0, 4, 8, 12 or 16 for the five records on a page.
						exSheet.SetValue(CellKeys.グループ番号, 0, targetRow, unitGroup.Number.ToString())


						isOn = uw.GetBoolValue(DocumentUnitFireAlarmOtherKeys.該当なし)
						exSheet.SetValue(CellKeys.該当なし, 0, targetRow, If(isOn, "■", ""))

						For Each typeItem In FixedDatas.UnitFireSensorAlarmOtherTypes
							Dim key As DocumentUnitFireAlarmOtherKeys = uw.ConvertFromUnitFireSensorAlarmOtherTypesKey(typeItem.Key)
							If key <> DocumentUnitFireAlarmOtherKeys.None Then
								isOn = False
								' TryParse leaves isOn False when the stored value is not a
								' Boolean string, so such a value prints blank.
								Boolean.TryParse(uw.GetValue(key), isOn)
								' Only the four type keys below map to cells; any other converted
								' key writes nothing.
								Select Case key
									Case DocumentUnitFireAlarmOtherKeys.種類_共同住宅用自動火災報知設備又は同等品
										exSheet.SetValue(CellKeys.共同住宅用又は同等品, 0, targetRow, If(isOn, "■", ""))

									Case DocumentUnitFireAlarmOtherKeys.種類_住宅用自動火災報知設備共同住宅用非常警報設備自動鳴動
										exSheet.SetValue(CellKeys.住戸用_共同住宅用_自動鳴動, 0, targetRow, If(isOn, "■", ""))

									Case DocumentUnitFireAlarmOtherKeys.種類_住宅用自動火災報知設備共同住宅用非常警報設備
										exSheet.SetValue(CellKeys.住戸用_共同住宅用, 0, targetRow, If(isOn, "■", ""))

									Case DocumentUnitFireAlarmOtherKeys.種類_共同住宅用非常警報設備
										exSheet.SetValue(CellKeys.共同住宅用非常警報設備, 0, targetRow, If(isOn, "■", ""))

								End Select
							End If
						Next

						For Each typeItem In FixedDatas.UnitFireSensorLocationOtherTypes
							Dim key As DocumentUnitFireAlarmOtherKeys = uw.ConvertFromUnitFireSensorLocationOtherTypesKey(typeItem.Key)
							If key <> DocumentUnitFireAlarmOtherKeys.None Then
								isOn = False
								Boolean.TryParse(uw.GetValue(key), isOn)
								Select Case key
									Case DocumentUnitFireAlarmOtherKeys.設置場所_当該階及び直下の階
										exSheet.SetValue(CellKeys.当該階及び直下の階, 0, targetRow, If(isOn, "■", ""))

									Case DocumentUnitFireAlarmOtherKeys.設置場所_その他
										exSheet.SetValue(CellKeys.その他, 0, targetRow, If(isOn, "■", ""))

								End Select
							End If
						Next

						' The 等級 value is printed as stored, without the checkbox mapping.
						exSheet.SetValue(CellKeys.自己評価結果, 0, targetRow, uw.GetValue(DocumentUnitFireAlarmOtherKeys.等級))

						recordNo += 1
						targetRow += 4

					End If

				Next 'Next unitGroup
			Finally
				_document.UnitFireSensorAlarmOther.PrintingFlg = False
			End Try

			Return True

		End Function

		''' <summary>
		''' Only the paper size is applied to the real worksheet, taken from the parent book's
		''' PaperSizeName.
		''' </summary>
		Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)
			'用紙サイズセット
			Me.SetPaperSize(workSheet, Me.BookBase.PaperSizeName)
		End Sub

	End Class

End Namespace
