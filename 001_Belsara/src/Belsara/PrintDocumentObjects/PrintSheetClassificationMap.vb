' Prints one work-page category's group classification map. UpdateVirtualExcelSheet picks the
' matching group document and builds one or more table rows per group, each holding the group's
' print colors, its summary and a comma-joined list of its unit numbers. It then draws the
' simplified map and that table on the virtual sheet. UpdateWorkSheet places the stored metafile
' and applies group shapes and colors to the real worksheet. It must run after
' UpdateVirtualExcelSheet, because it reuses the _prnDocument chosen there.
Option Strict On

Imports System
Imports System.Collections.Generic
Imports ZALLALOR
Imports ZALLALOR.ZALLALORConstants
Imports Belsara.DocumentObjects
Imports Belsara.ExcelLateBinding

Namespace Belsara.PrintDocumentObjects

	''' <summary>マップ用印刷クラス<br/>
	''' 作業ページの区分に応じたドキュメントのグループ分類図を印刷する</summary>
	<Serializable()> _
	Public Class PrintSheetClassificationMap
		Inherits PrintSheetBase

		Private _parentBookObject As PrintDocumentBase
		Private _workPageKey As WorkPageKeys

		''' <summary>
		''' コンストラクター
		''' </summary>
		''' <param name="printDocumentOfGroupingMap">分類マップ印刷があるページのプリントドキュメント</param>
		''' <param name="pageNumber">ページ番号</param>
		''' <param name="workPageKey">Mapの区分:住宸_火災_脱出対策／感知警報_他住戸</param>
		''' <remarks></remarks>
		Public Sub New(ByVal printDocumentOfGroupingMap As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber, ByVal workPageKey As WorkPageKeys)
			MyBase.New(printDocumentOfGroupingMap, pageNumber)
			' Keeps the same document handed to the base constructor so that BookBase can return
			' it.
			Me._parentBookObject = printDocumentOfGroupingMap
			Me._workPageKey = workPageKey
		End Sub

		''' <summary>
		''' 印刷するgデータを設定したPrintDocumentBaseを返す
		''' </summary>
		''' <value></value>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
			Get
				Return Me._parentBookObject
			End Get
		End Property

		''' <summary>
		''' This is only the starting value, because SheetName rewrites it on every read. If
		''' whole-page printing is on but the orientation is neither "Landscape" nor "Portrait", the
		''' name left by the previous read is returned.
		''' </summary>
		Private _mapSheetName As String = "グループ分類図_(横)"

		''' <summary>Sheet名</summary>
		Public Overrides ReadOnly Property SheetName() As String
			Get
				If _printDocument.MapWholePagePrint Then
					Select Case _printDocument.MapOrientation
						Case "Landscape"
							_mapSheetName = "グループ分類図_(横)Full"
						Case "Portrait"
							_mapSheetName = "グループ分類図_(縦)"
					End Select
				Else
					_mapSheetName = "グループ分類図_(横)"
				End If
				Return _mapSheetName
			End Get
		End Property

		Private _prnDocument As GroupDocumentBase = Nothing

		Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

			Me.HeaderFooterWrite(exSheet)

			' 描画情報リスト
			Dim GroupMapDataList As New List(Of groupMapDetails)

			Dim dicDocument As Dictionary(Of WorkPageKeys, GroupDocumentBase)
			Dim itemName As String = ""

			' 作業ページの区分に対応する印刷対象のドキュメントを取得
			dicDocument = New Dictionary(Of WorkPageKeys, GroupDocumentBase)
			dicDocument.Add(WorkPageKeys.住戸_空気_ホルムアルデヒド, DirectCast(_document.UnitAirFormaldehyde, GroupDocumentBase))
			dicDocument.Add(WorkPageKeys.住戸_空気_換気, DirectCast(_document.UnitAirVentilation, GroupDocumentBase))
			dicDocument.Add(WorkPageKeys.住戸_火災_感知警報_自住戸, DirectCast(_document.UnitFireSensorAlarm, GroupDocumentBase))
			dicDocument.Add(WorkPageKeys.住戸_火災_脱出対策, DirectCast(_document.UnitFireEscape, GroupDocumentBase))
			dicDocument.Add(WorkPageKeys.住戸_火災_感知警報_他住戸, DirectCast(_document.UnitFireSensorAlarmOther, GroupDocumentBase))
			dicDocument.Add(WorkPageKeys.住戸_火災_耐火等級, DirectCast(_document.UnitFireRank, GroupDocumentBase))
			dicDocument.Add(WorkPageKeys.住戸_火災_平面形状, DirectCast(_document.UnitFireSafetyShape, GroupDocumentBase))
			dicDocument.Add(WorkPageKeys.住戸_火災_排煙形式, DirectCast(_document.UnitFireSafetySmoke, GroupDocumentBase))
			dicDocument.Add(WorkPageKeys.住戸_維持管理, DirectCast(_document.UnitMaintenance, GroupDocumentBase))
			dicDocument.Add(WorkPageKeys.住戸_高齢者_共用, DirectCast(_document.UnitOldPersonCommon, GroupDocumentBase))
			dicDocument.Add(WorkPageKeys.住戸_高齢者_専用, DirectCast(_document.UnitOldPersonExclusive, GroupDocumentBase))
			dicDocument.Add(WorkPageKeys.住戸_防犯, DirectCast(_document.UnitSecurity, GroupDocumentBase))
			dicDocument.Add(WorkPageKeys.住戸_音_外壁開口部, DirectCast(_document.UnitSoundOpening, GroupDocumentBase))
			dicDocument.Add(WorkPageKeys.住戸_音_界壁, DirectCast(_document.UnitSoundWall, GroupDocumentBase))
			dicDocument.Add(WorkPageKeys.住戸_温熱環境_断熱性能, DirectCast(_document.UnitThermalInsulation, GroupDocumentBase))
			dicDocument.Add(WorkPageKeys.住戸_温熱環境_一次エネ, DirectCast(_document.UnitThermalPrimaryEnergy, GroupDocumentBase))
			dicDocument.Add(WorkPageKeys.住戸_更新対策, DirectCast(_document.UnitRenewal, GroupDocumentBase))
			' Only the 17 keys added above can be resolved. Any other _workPageKey makes this
			' lookup throw KeyNotFoundException before PrintingFlg is set.
			_prnDocument = dicDocument(Me._workPageKey)
			' The flag stays on through the group loop and GroupingMapForPrint, and the Finally
			' block clears it even if either one throws.
			_prnDocument.PrintingFlg = True
			itemName = _prnDocument.DisplayItemName
			Dim repData As groupMapDetails
			Try
				For Each grp As Group In _prnDocument.Groups
					grp.Activate()

					'----------------------------------------'
					' グループごとの設定色を取得
					'----------------------------------------'
					Dim groupColorInfo As GroupColorInformation = _document.Root.AppConfig.GroupColorInformations(grp.Number)
					' Foreカラー
					repData.ForeColor = groupColorInfo.PrintForeColor
					' BackColor
					repData.BackColor = groupColorInfo.PrintBackColor

					repData.PrintBrush = groupColorInfo.PrintBrush

					' 20140207：親子印刷の対応
					Dim strSetcolor As List(Of String)
					Dim strArray() As String
					repData.グループ = grp.Number.ToString
					repData.設計内容 = grp.Summary
					' The first name is kept and the duplicate at index 1 is dropped. Index 2 is
					' also dropped when it is 梁, 傾斜屋根 or その他. For example, "A, A,梁,X" gives "A,X",
					' with the kept parts left untrimmed.
					If _workPageKey = WorkPageKeys.住戸_更新対策 Then
						' 工法が異なっていても、「名称」が同じであれば、タイトルを１つに集約する
						strArray = Split(repData.設計内容, ",")
						If strArray.Count >= 2 Then
							If strArray(0).Trim.Equals(strArray(1).Trim) Then
								strSetcolor = New List(Of String)
								For i As Integer = 0 To strArray.Count - 1
									If i = 1 Then
										Continue For
									ElseIf i = 2 Then
										If strArray(i).Trim = "梁" Then Continue For
										If strArray(i).Trim = "傾斜屋根" Then Continue For
										If strArray(i).Trim = "その他" Then Continue For
									End If
									strSetcolor.Add(strArray(i))
								Next
								repData.設計内容 = String.Join(",", strSetcolor.ToArray)
							End If
						End If
					End If

					' Orders this group's units by the diagram's room order. Invalid rooms are
					' skipped, and a room matches a unit when its text equals the unit's trimmed
					' text. If several units match one room, each of them is added.
					Dim delSortList As List(Of DiagramRoom) = New List(Of DiagramRoom)
					For Each delData As DiagramRoom In _document.DiagramRoot.Rooms.ToOrderItems()
						If Not delData.IsValidUnit Then
							Continue For
						End If
						' 該当グループの住戸を配置
						For i As Integer = 0 To grp.UnitList.Count - 1
							If delData.Text = grp.UnitList(i).Text.Trim Then
								delSortList.Add(grp.UnitList(i))
							End If
						Next
					Next

					Dim UnitNo As String = ""
					Dim RoomNo As String = ""
					' Splits the unit numbers into rows whose LenB stays within 50. If appending
					' ",RoomNo" would give 50, it is joined; at 51 the current row is written with
					' a trailing comma and the room starts the next row. Every row repeats the
					' group's colors, number and summary.
					For i As Integer = 0 To delSortList.Count - 1
						RoomNo = delSortList.Item(i).Text.Trim
						If UnitNo.Length = 0 Then
							UnitNo = RoomNo
						Else
							If LenB(UnitNo & "," & RoomNo) <= 50 Then
								UnitNo = UnitNo & "," & RoomNo
							Else
								repData.住戸番号 = UnitNo & ","
								GroupMapDataList.Add(repData)
								UnitNo = RoomNo

							End If
						End If
					Next

					' Writes the last partial row. A group with no matching valid rooms adds no
					' row at all.
					If UnitNo.Length > 0 Then
						repData.住戸番号 = UnitNo
						GroupMapDataList.Add(repData)
					End If
				Next
				' 対象が記号の場合はフラグを立てる
				Dim symbolFlg As Boolean = False
				Dim orderFlg As Boolean = False
				' The four fire categories are drawn as symbols and the security category is drawn
				' in order. Every other category passes both flags as False.
				Select Case _workPageKey
					Case WorkPageKeys.住戸_火災_脱出対策, WorkPageKeys.住戸_火災_感知警報_他住戸, _
						WorkPageKeys.住戸_火災_平面形状, WorkPageKeys.住戸_火災_排煙形式
						symbolFlg = True
					Case WorkPageKeys.住戸_防犯
						orderFlg = True
				End Select
				' 簡略図印刷処理
				Me.GroupingMapForPrint(exSheet, _prnDocument.Groups, 998, 999, symbolFlg, orderFlg, _workPageKey)

			Finally
				_prnDocument.PrintingFlg = False

			End Try

			' Runs after the Finally block, so PrintingFlg is already off. It uses the item name
			' captured before the loop.
			DrawGroupingMap(exSheet, itemName, GroupMapDataList)
			Return True
		End Function

		Public Overrides Sub UpdateWorkSheet(ByVal workSheet As WorkSheet)

			Dim shps As Shapes = workSheet.Shapes
			Dim shp As Shape
			' Metafileの挿入
			shp = shps.AddPicture(GraphicsInfo.temporaryFile.FullPath, GraphicsInfo.positionX, GraphicsInfo.positionY, CSng(GraphicsInfo.emfSize.Width), CSng(GraphicsInfo.emfSize.Height))

			' Sets the size again after insertion, so the shape ends up at exactly the metafile
			' dimensions.
			shp.Width = CSng(GraphicsInfo.emfSize.Width)
			shp.Height = CSng(GraphicsInfo.emfSize.Height)
			' Only the Shapes wrapper is released here. SetGroupColors works from the worksheet
			' itself.
			shps.Dispose()

			' グループの形・色を設定する
			SetGroupColors(workSheet, _prnDocument, _workPageKey)
			' 用紙サイズに応じて設定値を戻す
			SetMapsPaperSize(workSheet)
		End Sub

	End Class

End Namespace
