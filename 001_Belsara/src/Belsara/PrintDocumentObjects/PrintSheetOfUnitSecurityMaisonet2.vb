' Fills a virtual Excel sheet with security check marks for two floors per group, plus a shared
' list of up to six description-document entries. UpdateVirtualExcelSheet works in two passes. The
' first walks every unit-security group, with PrintingFlg raised until that pass ends, and copies
' each qualifying group's boolean settings into details structures as "■" or empty text. The
' second writes those structures out two per page, adding pages as needed. A group qualifies only
' when its offset-division value is "2" and, in change mode, when one of its units matches a
' modified room by text; UpdateWorkSheet only applies the parent document's paper size.
#Region " Option "

Option Explicit On
Option Strict On

#End Region

#Region " Imports "

Imports Belsara.VirtualExcel
Imports Belsara.ExcelLateBinding
Imports Belsara.DocumentObjects

Imports ZALLALOR.Utility
Imports ZALLALOR

#End Region

Namespace Belsara.PrintDocumentObjects
	''' <summary>
	''' 部分詳細図（メゾネット2）
	''' </summary>
	<Serializable> _
	Public Class PrintSheetOfUnitSecurityMaisonet2

		Inherits PrintSheetBase

#Region " 定数 \列舉體 "

		''' <summary>
		''' Records per printed page; the write loop starts a new page whenever the record index is
		''' a multiple of this, so with 2 the records at indexes 0 and 2 each open a page.
		''' </summary>
		Private Const recordsOfPage As Integer = 2 '//1ページに記述できるデータの数

		''' <summary>
		''' Cell keys handed to ExcelSheet.SetValue; members without a value count up from the
		''' previous one, so 区分b1_その他 is 1042 and 記載図書他3 is 192.
		''' </summary>
		Private Enum CellKeys

			'【グループ番号】
			グループ番号 = 1000

			'【階1】
			建物出入口階 = 1010
			建物出入口以外の階
			メゾネット住戸

			'【階1】【区分a】
			区分a_侵入防止 = 1020
			区分a_雨戸等
			区分a_その他
			区分a_開口部なし

			'【階1】【区分b】
			区分b_侵入防止 = 1030
			区分b_雨戸等
			区分b_その他
			区分b_開口部なし

			'【階1】【区分b1】
			区分b1_侵入防止 = 1040
			区分b1_雨戸等
			区分b1_その他
			区分b1_開口部なし

			'【階1】【区分b2】
			区分b2_侵入防止 = 1050
			区分b2_雨戸等
			区分b2_その他
			区分b2_開口部なし

			'【階1】【区分c】
			区分c_侵入防止 = 1060
			区分c_雨戸等
			区分c_その他
			区分c_開口部なし


			'【記載図書】
			記載図書1 = 100
			記載図書2
			記載図書3
			記載図書他1 = 190
			記載図書他2
			記載図書他3
		End Enum

#End Region

		''' <summary>
		''' The document passed to the constructor, kept so BookBase can return it and
		''' UpdateWorkSheet can read its paper size.
		''' </summary>
		Private _parentBookObject As PrintDocumentBase

#Region " 構造體 "

		''' <summary>
		''' セキュリティ階用区分構造体
		''' </summary>
		Private Structure DivisionStructure
			''' <summary>
			''' Each field holds "■" when the matching setting is on and "" when it is off, or stays
			''' Nothing when the branch that fills this division is not taken.
			''' </summary>
			Public 侵入防止 As String
			Public その他 As String
			Public 開口部なし As String
			Public 雨戸等 As String
		End Structure

		''' <summary>
		''' セキュリティ階用構造体
		''' </summary>
		Private Structure FloorStructure
			''' <summary>
			''' One floor's printed block; only one of 区分b or the 区分b1/区分b2 pair is filled per
			''' floor, chosen by that floor's entrance-floor flag.
			''' </summary>
			Public 建物出入口階 As String
			Public 建物出入口以外の階 As String
			Public メゾネット住戸 As String
			Public 区分a As DivisionStructure
			Public 区分b As DivisionStructure
			Public 区分b1 As DivisionStructure
			Public 区分b2 As DivisionStructure
			Public 区分c As DivisionStructure
		End Structure

		''' <summary>
		''' One qualifying group's printed record: its group number and the two floor blocks written
		''' at successive offsets.
		''' </summary>
		Private Structure details

			''' <summary>
			''' グループ番号
			''' </summary>
			Public グループ番号 As String

			''' <summary>
			''' 階1
			''' </summary>
			Public 階1 As FloorStructure

			''' <summary>
			''' 階2
			''' </summary>
			Public 階2 As FloorStructure
		End Structure
#End Region


#Region " プロパティ "

		''' <summary>
		''' Returns the document captured by the constructor; UpdateWorkSheet reads PaperSizeName
		''' through this.
		''' </summary>
		Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
			Get

				Return _parentBookObject

			End Get
		End Property

		''' <summary>
		''' Fixed sheet title; it does not depend on the document's contents.
		''' </summary>
		Public Overrides ReadOnly Property SheetName() As String
			Get
				Return "10-1（メゾネット2）"
			End Get
		End Property

#End Region

#Region " コンストラクタ "

		Public Sub New(ByVal printDocumentOfUnit As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber)

			MyBase.New(printDocumentOfUnit, pageNumber)

			' Kept in addition to the base-class call so BookBase has a value to return.
			_parentBookObject = printDocumentOfUnit

		End Sub
#End Region

		''' <summary>　セルの値を設定します </summary>
		Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As ExcelSheet) As Boolean

			Me.HeaderFooterWrite(exSheet)
			' Called again for every page added later, since each new page needs the same setting.
			Me.SetAssessorsInputCheck(exSheet, False)


			Dim boolValue As Boolean
			Dim cnt As Integer = 0
			Dim strValue As String
			Dim record_count As String

			' Six slots match the six cells written per page: three drawing types plus three
			' free-text entries, so the index can never pass 5.
			Dim kyozai As String() = New String(5) {}

			' Sized to the group count because at most one record is stored per group; with no
			' groups the arrays are empty and nothing is written below the header.
			Dim targetStructures(_document.UnitSecurity.Groups.Count - 1) As details
			Dim targetStructures2(_document.UnitSecurity.Groups.Count - 1) As details

			Dim deleteRow As Boolean = False


			' The Finally block resets this flag even if reading a group throws, so it is raised
			' only while group settings are read.
			_document.UnitSecurity.PrintingFlg = True

			Try

				For Each grp As Group In _document.UnitSecurity.Groups

					' Each group is activated before its values are read.
					grp.Activate()

					'// 部屋の変更のデータが無ければ見出しは表示しないが初版であれば表示する。
					Dim existData As Boolean = True
					' In change mode a group is printed only if some unit in it has the same Text
					' as the CurrentRoom of a modified room; otherwise existData stays True and
					' every group is considered.
					If Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
						existData = False

						For ii As Integer = 0 To grp.UnitList.Count - 1
							Dim unitInfo As DiagramRoom = DirectCast(grp.UnitList(ii), DiagramRoom)

							For Each modifyRoomOne As ModifyRoom In _document.ModifyRooms

								' Modified rooms with no current room cannot match a unit and are
								' skipped.
								If modifyRoomOne.CurrentRoom Is Nothing Then Continue For

								If unitInfo.Text = modifyRoomOne.CurrentRoom.Text Then

									existData = True
									' Only leaves the inner loop over modified rooms; the outer
									' unit loop keeps running, but existData is already True.
									Exit For
								End If
							Next
						Next
					End If


					If existData = True Then

						Dim docSecutyn As DocumentUnitSecurity = grp.Document.UnitSecurity
						Dim iRow_Kyozai As Integer '// エクセル上のライン位置

						' The description entries are read only while no record has been stored
						' yet; if a group is then rejected by the "2" check, the next group reads
						' them again from index 0.
						If cnt = 0 Then

							Dim descriptionGroupKey As DescriptionGroupKeys = DescriptionGroupKeys.グループ1

							' Items are packed without gaps: if only 立面図 and one その他 text are set,
							' they land in slots 0 and 1.
							iRow_Kyozai = 0

							' 「記載図書」に記載する項目を取得
							With docSecutyn(descriptionGroupKey)

								' 平面図の項目を設定
								If .ContainsKey(DescriptionItemKeys.平面図) = True Then

									' The stored value is compared by its text, so only a value
									' whose ToString is exactly "True" counts as checked.
									boolValue = .Item(DescriptionItemKeys.平面図).ToString = "True"
									If boolValue = True Then
										kyozai(iRow_Kyozai) = DescriptionItemKeys.平面図.ToString
										iRow_Kyozai += 1
									End If
								End If

								' 立面図の項目を設定
								If .ContainsKey(DescriptionItemKeys.立面図) = True Then

									boolValue = .Item(DescriptionItemKeys.立面図).ToString = "True"
									If boolValue = True Then
										kyozai(iRow_Kyozai) = DescriptionItemKeys.立面図.ToString
										iRow_Kyozai += 1
									End If
								End If

								' 建具表の項目を設定
								If .ContainsKey(DescriptionItemKeys.建具表) = True Then

									boolValue = .Item(DescriptionItemKeys.建具表).ToString = "True"
									If boolValue = True Then
										kyozai(iRow_Kyozai) = DescriptionItemKeys.建具表.ToString
										iRow_Kyozai += 1
									End If
								End If

								' 「その他」の項目を設定
								If .ContainsKey(DescriptionItemKeys.その他) = True Then

									' Free-text entries are trimmed, and blank or whitespace-only
									' text takes no slot.
									strValue = .Item(DescriptionItemKeys.その他).ToString.Trim
									If strValue.Length > 0 Then

										kyozai(iRow_Kyozai) = strValue
										iRow_Kyozai += 1
									End If
								End If

								' 「その他2」の項目を設定
								If .ContainsKey(DescriptionItemKeys.その他2) = True Then

									strValue = .Item(DescriptionItemKeys.その他2).ToString.Trim
									If strValue.Length > 0 Then

										kyozai(iRow_Kyozai) = strValue
										iRow_Kyozai += 1
									End If
								End If

								' 「その他3」の項目を設定
								If .ContainsKey(DescriptionItemKeys.その他3) = True Then

									strValue = .Item(DescriptionItemKeys.その他3).ToString.Trim
									If strValue.Length > 0 Then

										kyozai(iRow_Kyozai) = strValue
										iRow_Kyozai += 1
									End If
								End If
							End With

						End If


						' Only groups whose offset-division value is the text "2" become records;
						' any other value skips the group without advancing cnt.
						record_count = docSecutyn.GetValue(DocumentUnitSecurityKeys.オフセット_区分)
						If record_count = "2" Then


							targetStructures(cnt).グループ番号 = grp.Number.ToString

							' For floor 1 this flag sets the entrance-floor mark and also picks
							' which division layout the B values go into.
							deleteRow = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.オフセットフロア)


							' The entrance-floor mark for floor 1 comes from the offset-floor flag
							' rather than from a floor-1 entrance key.
							targetStructures(cnt).階1.建物出入口階 = If(deleteRow, "■", "")
							boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階1_建物出入口以外の階)
							targetStructures(cnt).階1.建物出入口以外の階 = If(boolValue, "■", "")
							' Floor labels are fixed text, not read from the document.
							targetStructures(cnt).階1.メゾネット住戸 = "（ １ ）Ｆ"

							'区分A
							boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階1_区分a_侵入防止)
							targetStructures(cnt).階1.区分a.侵入防止 = If(boolValue, "■", "")
							boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階1_区分a_その他)
							targetStructures(cnt).階1.区分a.その他 = If(boolValue, "■", "")
							boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階1_区分a_開口部なし)
							targetStructures(cnt).階1.区分a.開口部なし = If(boolValue, "■", "")
							boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階1_区分a_雨戸等)
							targetStructures(cnt).階1.区分a.雨戸等 = If(boolValue, "■", "")


							' When the flag is set, the b1 settings are printed in the merged 区分b
							' cells and 区分b1/区分b2 stay Nothing; when it is clear, b1 and b2 get
							' their own cells and 区分b stays Nothing.
							If deleteRow Then
								'区分B
								boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b1_侵入防止)
								targetStructures(cnt).階1.区分b.侵入防止 = If(boolValue, "■", "")
								boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b1_その他)
								targetStructures(cnt).階1.区分b.その他 = If(boolValue, "■", "")
								boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b1_開口部なし)
								targetStructures(cnt).階1.区分b.開口部なし = If(boolValue, "■", "")
								boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b1_雨戸等)
								targetStructures(cnt).階1.区分b.雨戸等 = If(boolValue, "■", "")
							Else
								'区分B1
								boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b1_侵入防止)
								targetStructures(cnt).階1.区分b1.侵入防止 = If(boolValue, "■", "")
								boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b1_その他)
								targetStructures(cnt).階1.区分b1.その他 = If(boolValue, "■", "")
								boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b1_開口部なし)
								targetStructures(cnt).階1.区分b1.開口部なし = If(boolValue, "■", "")
								boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b1_雨戸等)
								targetStructures(cnt).階1.区分b1.雨戸等 = If(boolValue, "■", "")


								'区分B2
								boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b2_侵入防止)
								targetStructures(cnt).階1.区分b2.侵入防止 = If(boolValue, "■", "")
								boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b2_その他)
								targetStructures(cnt).階1.区分b2.その他 = If(boolValue, "■", "")
								boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b2_開口部なし)
								targetStructures(cnt).階1.区分b2.開口部なし = If(boolValue, "■", "")
								boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b2_雨戸等)
								targetStructures(cnt).階1.区分b2.雨戸等 = If(boolValue, "■", "")
							End If

							'区分C
							boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階1_区分c_侵入防止)
							targetStructures(cnt).階1.区分c.侵入防止 = If(boolValue, "■", "")
							boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階1_区分c_その他)
							targetStructures(cnt).階1.区分c.その他 = If(boolValue, "■", "")
							boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階1_区分c_開口部なし)
							targetStructures(cnt).階1.区分c.開口部なし = If(boolValue, "■", "")
							boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階1_区分c_雨戸等)
							targetStructures(cnt).階1.区分c.雨戸等 = If(boolValue, "■", "")


							' deleteRow is reused here: from this point it holds floor 2's
							' entrance-floor flag, which picks floor 2's B layout the same way.
							deleteRow = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階2_建物出入口階)
							targetStructures(cnt).階2.建物出入口階 = If(deleteRow, "■", "")
							boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階2_建物出入口以外の階)
							targetStructures(cnt).階2.建物出入口以外の階 = If(boolValue, "■", "")
							targetStructures(cnt).階2.メゾネット住戸 = "（ ２ ）Ｆ"


							'区分A
							boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階2_区分a_侵入防止)
							targetStructures(cnt).階2.区分a.侵入防止 = If(boolValue, "■", "")
							boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階2_区分a_その他)
							targetStructures(cnt).階2.区分a.その他 = If(boolValue, "■", "")
							boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階2_区分a_開口部なし)
							targetStructures(cnt).階2.区分a.開口部なし = If(boolValue, "■", "")
							boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階2_区分a_雨戸等)
							targetStructures(cnt).階2.区分a.雨戸等 = If(boolValue, "■", "")

							If deleteRow Then

								'区分B
								boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階2_区分b1_侵入防止)
								targetStructures(cnt).階2.区分b.侵入防止 = If(boolValue, "■", "")
								boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階2_区分b1_その他)
								targetStructures(cnt).階2.区分b.その他 = If(boolValue, "■", "")
								boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階2_区分b1_開口部なし)
								targetStructures(cnt).階2.区分b.開口部なし = If(boolValue, "■", "")
								boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階2_区分b1_雨戸等)
								targetStructures(cnt).階2.区分b.雨戸等 = If(boolValue, "■", "")

							Else
								'区分B1
								boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階2_区分b1_侵入防止)
								targetStructures(cnt).階2.区分b1.侵入防止 = If(boolValue, "■", "")
								boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階2_区分b1_その他)
								targetStructures(cnt).階2.区分b1.その他 = If(boolValue, "■", "")
								boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階2_区分b1_開口部なし)
								targetStructures(cnt).階2.区分b1.開口部なし = If(boolValue, "■", "")
								boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階2_区分b1_雨戸等)
								targetStructures(cnt).階2.区分b1.雨戸等 = If(boolValue, "■", "")

								'区分B2
								boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階2_区分b2_侵入防止)
								targetStructures(cnt).階2.区分b2.侵入防止 = If(boolValue, "■", "")
								boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階2_区分b2_その他)
								targetStructures(cnt).階2.区分b2.その他 = If(boolValue, "■", "")
								boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階2_区分b2_開口部なし)
								targetStructures(cnt).階2.区分b2.開口部なし = If(boolValue, "■", "")
								boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階2_区分b2_雨戸等)
								targetStructures(cnt).階2.区分b2.雨戸等 = If(boolValue, "■", "")
							End If

							'区分C
							boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階2_区分c_侵入防止)
							targetStructures(cnt).階2.区分c.侵入防止 = If(boolValue, "■", "")
							boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階2_区分c_その他)
							targetStructures(cnt).階2.区分c.その他 = If(boolValue, "■", "")
							boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階2_区分c_開口部なし)
							targetStructures(cnt).階2.区分c.開口部なし = If(boolValue, "■", "")
							boolValue = docSecutyn.GetBoolValue(DocumentUnitSecurityKeys.階2_区分c_雨戸等)
							targetStructures(cnt).階2.区分c.雨戸等 = If(boolValue, "■", "")

							' cnt counts only stored records, so targetStructures holds them at
							' indexes 0 to cnt - 1 with no gaps.
							cnt += 1
						End If

					End If

				Next

			Finally
				' Runs even if reading a group throws.
				_document.UnitSecurity.PrintingFlg = False
			End Try

			Dim k_lin As Integer = 0
			Dim recCount As Integer = 0


			'データを書き込む
			For i As Integer = 0 To cnt - 1


				' recCount always equals i here, so this is true for i = 0, 2, 4 and so on.
				If recCount Mod recordsOfPage = 0 Then

					'新しいシートを作成する。
					If i <> 0 Then
						' The first page already exists; each later group of two records gets a
						' fresh page.
						exSheet.AddPage()
						Me.SetAssessorsInputCheck(exSheet, False)
					End If


					' Offsets restart at 0 on every page, so the first record on a page uses
					' offsets 0 and 4, and the second uses 8 and 12.
					k_lin = 0


					'記載図書
					exSheet.SetValue(CellKeys.記載図書1, kyozai(0))
					' The same description entries are repeated on every page; empty slots hold
					' Nothing.
					exSheet.SetValue(CellKeys.記載図書2, kyozai(1))
					exSheet.SetValue(CellKeys.記載図書3, kyozai(2))

					'記載図書他
					exSheet.SetValue(CellKeys.記載図書他1, kyozai(3))
					exSheet.SetValue(CellKeys.記載図書他2, kyozai(4))
					exSheet.SetValue(CellKeys.記載図書他3, kyozai(5))

				End If

				'グループ番号
				exSheet.SetValue(CellKeys.グループ番号, 0, k_lin, targetStructures(i).グループ番号)


				' Floor 1 is written at the current offset and floor 2 four further down; after
				' both floors the offset has grown by 8 for the next record.
				For k As Integer = 1 To 2

					' Copies the floor structure, so the writes below read a snapshot of that
					' record.
					Dim flr As FloorStructure = Nothing
					Select Case k
						Case 1 : flr = targetStructures(i).階1
						Case 2 : flr = targetStructures(i).階2
					End Select


					'建物出入口階
					exSheet.SetValue(CellKeys.建物出入口階, 0, k_lin, flr.建物出入口階)
					' Every key is written on every pass, including the divisions left as Nothing
					' by the unused B layout.
					exSheet.SetValue(CellKeys.建物出入口以外の階, 0, k_lin, flr.建物出入口以外の階)
					exSheet.SetValue(CellKeys.メゾネット住戸, 0, k_lin, flr.メゾネット住戸)


					'区分A
					exSheet.SetValue(CellKeys.区分a_侵入防止, 0, k_lin, flr.区分a.侵入防止)
					exSheet.SetValue(CellKeys.区分a_その他, 0, k_lin, flr.区分a.その他)
					exSheet.SetValue(CellKeys.区分a_開口部なし, 0, k_lin, flr.区分a.開口部なし)
					exSheet.SetValue(CellKeys.区分a_雨戸等, 0, k_lin, flr.区分a.雨戸等)


					'区分B
					exSheet.SetValue(CellKeys.区分b_侵入防止, 0, k_lin, flr.区分b.侵入防止)
					exSheet.SetValue(CellKeys.区分b_その他, 0, k_lin, flr.区分b.その他)
					exSheet.SetValue(CellKeys.区分b_開口部なし, 0, k_lin, flr.区分b.開口部なし)
					exSheet.SetValue(CellKeys.区分b_雨戸等, 0, k_lin, flr.区分b.雨戸等)


					'区分B1
					exSheet.SetValue(CellKeys.区分b1_侵入防止, 0, k_lin, flr.区分b1.侵入防止)
					exSheet.SetValue(CellKeys.区分b1_その他, 0, k_lin, flr.区分b1.その他)
					exSheet.SetValue(CellKeys.区分b1_開口部なし, 0, k_lin, flr.区分b1.開口部なし)
					exSheet.SetValue(CellKeys.区分b1_雨戸等, 0, k_lin, flr.区分b1.雨戸等)


					'区分B2
					exSheet.SetValue(CellKeys.区分b2_侵入防止, 0, k_lin, flr.区分b2.侵入防止)
					exSheet.SetValue(CellKeys.区分b2_その他, 0, k_lin, flr.区分b2.その他)
					exSheet.SetValue(CellKeys.区分b2_開口部なし, 0, k_lin, flr.区分b2.開口部なし)
					exSheet.SetValue(CellKeys.区分b2_雨戸等, 0, k_lin, flr.区分b2.雨戸等)


					'区分C
					exSheet.SetValue(CellKeys.区分c_侵入防止, 0, k_lin, flr.区分c.侵入防止)
					exSheet.SetValue(CellKeys.区分c_その他, 0, k_lin, flr.区分c.その他)
					exSheet.SetValue(CellKeys.区分c_開口部なし, 0, k_lin, flr.区分c.開口部なし)
					exSheet.SetValue(CellKeys.区分c_雨戸等, 0, k_lin, flr.区分c.雨戸等)


					' Four lines per floor block; this step must match the sheet's layout or the
					' next floor block overwrites this one.
					k_lin += 4

				Next

				recCount += 1

			Next

			' Always returns True; a group count of zero still yields a page with header and
			' footer only.
			Return True

		End Function

		''' <summary>
		''' Only sets the paper size, using the name from the parent document.
		''' </summary>
		Public Overrides Sub UpdateWorkSheet(ByVal workSheet As WorkSheet)
			Me.SetPaperSize(workSheet, Me.BookBase.PaperSizeName)
		End Sub


	End Class

End Namespace
