' Writes the unit maintenance sheet "4-1" into a virtual Excel sheet, with one block of cells for
' each group in the document's UnitMaintenance section. It also sets the paper size when a real
' worksheet is produced. UpdateVirtualExcelSheet goes through the groups in order. In change mode
' it skips groups with no changed room. It starts a new page every five written groups, and it
' fills the document list once per page from the group that opens that page. The section's
' PrintingFlg stays True for the whole walk and is reset in a Finally block.
Option Explicit On

Imports Belsara.VirtualExcel
Imports Belsara.ExcelLateBinding
Imports Belsara.DocumentObjects

Namespace Belsara.PrintDocumentObjects
	''' <summary>
	''' [4-1]専用配管の維持管理
	''' </summary>
	''' <remarks></remarks>
	<Serializable()> _
	Public Class PrintSheetOfUnitMaintenance
		Inherits PrintSheetBase

		''' <summary>
		''' Parent book passed to the constructor. BookBase returns it, and UpdateWorkSheet reads
		''' the paper size name through it.
		''' </summary>
		Private _parentBookObject As PrintDocumentBase

		''' <summary>
		''' Number of written groups per page. With 5, groups one to five land at vRow 0, 4, 8, 12
		''' and 16, and the sixth opens a new page at vRow 0.
		''' </summary>
		Private Const recordsOfPage As Integer = 5                      '１頁の行数

		''' <summary> セルの列数定義 </summary>
		''' <remarks></remarks>
		Private Enum CellKeys
			グループ番号 = 1000

			専用配管_コンクリート内への埋め込みなし = 1010
			専用配管_他住戸専用部内への設置なし = 1020
			地中埋設管_コンクリート打設なし = 1030

			排水管の性状等_排水管内面が平滑 = 1040
			排水管の性状等_たわみ抜け等が生じないよう設置 = 1050
			専用排水管_必要な清掃措置の確保 = 1060
			配管点検口_主要接合部等の点検措置等の確保 = 1070

			自己評価結果 = 1990

			'3ページ目に引き渡し
			記載図書1 = 100
			記載図書2 = 101
			記載図書3 = 102
			記載図書4 = 103
			記載図書5 = 104
			記載図書他1 = 190
			記載図書他2 = 191
			記載図書他3 = 192
		End Enum

		''' <summary>初期処理</summary>
		''' <remarks></remarks>
		Public Sub New(ByVal printDocumentOfUnit As PrintDocumentBase, ByVal pageNumber As PageNumber)
			MyBase.New(printDocumentOfUnit, pageNumber)
			' Kept here as well as handed to the base, so that the BookBase override can return
			' it.
			Me._parentBookObject = printDocumentOfUnit				'親クラスを保存
		End Sub

		''' <summary>親帳票クラスへの参照を返す</summary>
		''' <remarks></remarks>
		Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
			Get
				Return Me._parentBookObject
			End Get
		End Property

		''' <summary>シート名</summary>
		''' <remarks></remarks>
		Public Overrides ReadOnly Property SheetName() As String
			Get
				Return "4-1"
			End Get
		End Property


		''' <summary>VirtualExcelに出力する</summary>
		''' <remarks></remarks>
		Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
			Dim bufString As String

			Dim vRow As Integer			'縦幅
			Dim repCount As Integer			'現在の読み込み回数

			Dim bufBoolValue As Boolean

			' Header, footer and the assessor input mark go on the first page before any group is
			' written. Pages added later get only the assessor mark again.
			HeaderFooterWrite(exSheet)
			SetAssessorsInputCheck(exSheet, False)

			repCount = 0			'読み込み回数初期化
			vRow = 0			'縦幅初期化
			bufBoolValue = False			'初期化

			' Set before the loop and cleared in Finally, so the flag returns to False even when
			' reading a group or writing a cell throws.
			Me._document.UnitMaintenance.PrintingFlg = True
			Try
				For Each groupItem As Belsara.DocumentObjects.Group In Me._document.UnitMaintenance.Groups
					' Called for every group, whether written or skipped, before any of its values
					' are read.
					groupItem.Activate()														'表示用グループ移動

					'すでにサイズ変更・禁止・その他を選択している部屋で、呼ばれる部屋の場合は飛ばす
					Dim writeFlg As Boolean = True			'書き込みの有無
					' Outside change mode every group is written. In change mode a group is
					' written only if at least one of its rooms has the same Text as the
					' CurrentRoom of some ModifyRoom.
					If Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
						writeFlg = False
						For Each myRoom As ZALLALOR.DiagramRoom In groupItem.UnitList
							For Each changeRoomListItem As Belsara.DocumentObjects.ModifyRoom In Me._document.ModifyRooms
								' A ModifyRoom with no CurrentRoom cannot match, so it is passed
								' over.
								If changeRoomListItem.CurrentRoom Is Nothing = False Then
									If myRoom.Text = changeRoomListItem.CurrentRoom.Text Then				'同じ部屋だった場合
										writeFlg = True
										' Leaves only the inner loop. The outer loop keeps
										' running, but writeFlg never returns to False, so the
										' result is the same.
										Exit For
									End If
								End If
							Next
						Next
					End If
					If writeFlg = True Then						'書き込みを行う（変更モードじゃない 変更モードで仕様変更・禁止・その他を選択している部屋の場合)
						With groupItem.Document.UnitMaintenance
							'3頁目以降へまとめて記載する図面を読み込む
							If repCount Mod recordsOfPage = 0 Then
								' repCount counts written groups only, so pages follow written
								' groups. For example, the sixth written group has repCount 5; 5
								' Mod 5 is 0, so a page is added before that group is placed.
								If repCount > 0 Then			'2頁目以降の場合改頁
									exSheet.AddPage()
									SetAssessorsInputCheck(exSheet, False)
								End If
								' Each new page restarts its rows at the top.
								vRow = 0			'縦幅初期化
								bufString = ""
								' Position of the next document entry on this page. It restarts at
								' 0 on every page, so a page lists at most seven entries: four
								' flagged drawings and three free texts.
								Dim docNum As Integer = 0
								' The document list is read only from the group that opens a page.
								' The other groups on that page add nothing to it.
								With .Descriptions(Belsara.DocumentObjects.DescriptionGroupKeys.グループ1)
									'仕様書
									If .ContainsKey(DescriptionItemKeys.仕様書) Then
										' The stored value is compared by its text with "True".
										' Any other text counts as unchecked.
										bufBoolValue = (CType(.Item(DescriptionItemKeys.仕様書).ToString, String) = "True")
										If bufBoolValue = True Then
											' The written entry is the key's own ToString text,
											' not the stored value.
											exSheet.SetValue(CellKeys.記載図書1, docNum, 0, DescriptionItemKeys.仕様書.ToString)
											docNum += 1
										End If
									End If
									'平面図
									If .ContainsKey(DescriptionItemKeys.平面図) Then
										bufBoolValue = (CType(.Item(DescriptionItemKeys.平面図).ToString, String) = "True")
										If bufBoolValue = True Then
											exSheet.SetValue(CellKeys.記載図書1, docNum, 0, DescriptionItemKeys.平面図.ToString)
											docNum += 1
										End If
									End If
									'構造図
									If .ContainsKey(DescriptionItemKeys.構造図) Then
										bufBoolValue = (CType(.Item(DescriptionItemKeys.構造図).ToString, String) = "True")
										If bufBoolValue = True Then
											exSheet.SetValue(CellKeys.記載図書1, docNum, 0, DescriptionItemKeys.構造図.ToString)
											docNum += 1
										End If
									End If
									'設備図
									If .ContainsKey(DescriptionItemKeys.設備図) Then
										bufBoolValue = (CType(.Item(DescriptionItemKeys.設備図).ToString, String) = "True")
										If bufBoolValue = True Then
											exSheet.SetValue(CellKeys.記載図書1, docNum, 0, DescriptionItemKeys.設備図.ToString)
											docNum += 1
										End If
									End If
									'その他
									If .ContainsKey(DescriptionItemKeys.その他) Then
										' Free-text entries are trimmed and written only when
										' something remains, so blank or space-only text takes no
										' slot.
										bufString = CType(.Item(DescriptionItemKeys.その他).ToString.Trim, String)
										If bufString.Length > 0 Then
											exSheet.SetValue(CellKeys.記載図書1, docNum, 0, bufString)
											docNum += 1
										End If
									End If
									'その他2
									If .ContainsKey(DescriptionItemKeys.その他2) Then
										bufString = CType(.Item(DescriptionItemKeys.その他2).ToString.Trim, String)
										If bufString.Length > 0 Then
											exSheet.SetValue(CellKeys.記載図書1, docNum, 0, bufString)
											docNum += 1
										End If
									End If
									'その他3
									If .ContainsKey(DescriptionItemKeys.その他3) Then
										bufString = CType(.Item(DescriptionItemKeys.その他3).ToString.Trim, String)
										If bufString.Length > 0 Then
											exSheet.SetValue(CellKeys.記載図書1, docNum, 0, bufString)
											docNum += 1
										End If
									End If
								End With
							End If

							'項目
							exSheet.SetValue(CellKeys.グループ番号, 0, vRow, groupItem.Number.ToString)
							' Each check item is written as the text of CheckedKeys.True when set,
							' and as an empty string otherwise.
							bufBoolValue = .GetBoolValue(DocumentUnitMaintenanceKeys.専用配管_コンクリート内への埋め込みなし)
							exSheet.SetValue(CellKeys.専用配管_コンクリート内への埋め込みなし, 0, vRow, IIf(bufBoolValue = True, CheckedKeys.True, "").ToString)
							bufBoolValue = .GetBoolValue(DocumentUnitMaintenanceKeys.専用配管_他住戸専用部内への設置なし)
							exSheet.SetValue(CellKeys.専用配管_他住戸専用部内への設置なし, 0, vRow, IIf(bufBoolValue = True, CheckedKeys.True, "").ToString)
							bufBoolValue = .GetBoolValue(DocumentUnitMaintenanceKeys.地中埋設管_コンクリート打設なし)
							exSheet.SetValue(CellKeys.地中埋設管_コンクリート打設なし, 0, vRow, IIf(bufBoolValue = True, CheckedKeys.True, "").ToString)
							bufBoolValue = .GetBoolValue(DocumentUnitMaintenanceKeys.排水管の性状等_排水管内面が平滑)
							exSheet.SetValue(CellKeys.排水管の性状等_排水管内面が平滑, 0, vRow, IIf(bufBoolValue = True, CheckedKeys.True, "").ToString)
							bufBoolValue = .GetBoolValue(DocumentUnitMaintenanceKeys.排水管の性状等_たわみ抜け等が生じないよう設置)
							exSheet.SetValue(CellKeys.排水管の性状等_たわみ抜け等が生じないよう設置, 0, vRow, IIf(bufBoolValue = True, CheckedKeys.True, "").ToString)
							bufBoolValue = .GetBoolValue(DocumentUnitMaintenanceKeys.専用排水管_必要な清掃措置の確保)
							exSheet.SetValue(CellKeys.専用排水管_必要な清掃措置の確保, 0, vRow, IIf(bufBoolValue = True, CheckedKeys.True, "").ToString)
							bufBoolValue = .GetBoolValue(DocumentUnitMaintenanceKeys.配管点検口_主要接合部等の点検措置等の確保)
							exSheet.SetValue(CellKeys.配管点検口_主要接合部等の点検措置等の確保, 0, vRow, IIf(bufBoolValue = True, CheckedKeys.True, "").ToString)
							' The grade is written exactly as GetValue returns it, with no mapping
							' to a check mark.
							exSheet.SetValue(CellKeys.自己評価結果, 0, vRow, .GetValue(DocumentUnitMaintenanceKeys.等級))

							' Counted only after a group is written, so a skipped group never
							' causes a page break.
							repCount += 1
							' Each group takes four rows, so the next group starts four rows
							' lower.
							vRow += 4			'4行ずつ計上
						End With
					End If
				Next
			Finally
				Me._document.UnitMaintenance.PrintingFlg = False
			End Try
			' Returns True whenever the loop completes. A failure surfaces as an exception, not as
			' a False result.
			Return True
		End Function

		''' <summary>ExcelWorkSheetに出力する</summary>
		''' <remarks></remarks>
		Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)
			' Only the paper size is applied here. All cell content comes from
			' UpdateVirtualExcelSheet.
			SetPaperSize(workSheet, Me.BookBase.PaperSizeName)
		End Sub
	End Class

End Namespace
