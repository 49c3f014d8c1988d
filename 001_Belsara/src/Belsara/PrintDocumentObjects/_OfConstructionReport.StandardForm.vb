' Fills three construction-status report forms on a virtual Excel sheet: a per-unit sheet for
' low-rise buildings, a sheet for the completion of foundation reinforcement, and a sheet for
' building completion. Each class stores the document set it was built with and returns it through
' BookBase. Each class also overrides UpdateVirtualExcelSheet. That method writes the header and
' footer, turns marker keys in a fixed range into vertical page breaks, then reads grades and
' flags from the shared _document and writes them to cells named by its own CellKeys values. Most
' items are written only when the evaluation item is reported as selected, and a grade cell is
' usually written only when the grade is nonzero or at least one value was collected.
Namespace Belsara.PrintDocumentObjects

#Region "低層用】住戸"
	''' <summary>
	''' 施工状況報告書【低層用】住戸
	''' </summary>
	<Serializable()> _
	Public Class PrintSheetOfConstructionReportLowLayerUnits : Inherits PrintSheetExportBase
#Region "メンバ"
		''' <summary>
		''' Set once by the constructor to the same instance that is passed to the base constructor,
		''' and returned by BookBase.
		''' </summary>
		Private _parentBookObject As PrintDocumentBase	'この書式が所属する書式セットクラス
		
		''' <summary>
		''' Each value is a cell key passed to exSheet.SetValue or exSheet.GetRow, so changing a
		''' value detaches the code from its cell on the form. The page-break loop walks every key
		''' from 99990 to 99999, so no content key may fall inside that range.
		''' </summary>
		Protected Enum CellKeys As Integer
			''' <summary>火災2_3　耐火等級</summary>
			火災2_3耐火等級				= 20300
			''' <summary>火災2_7　界壁 該当なし</summary>
			火災2_7界壁該当なし			= 20700
			''' <summary>火災2_7　界床 該当なし</summary>
			火災2_7界床該当なし			= 20710
			''' <summary>温熱5_1　断熱性能等級</summary>
			温熱5_1断熱性能等級			= 50100
			''' <summary>空気6_1　内装特建 該当なし</summary>
			空気6_1内装特建_該当なし	= 60100
			''' <summary>空気6_1　天井裏特建 該当なし</summary>
			空気6_1天井裏特建_該当なし	= 60110
			''' <summary>高齢9_2　該当なし</summary>
			高齢9_2該当なし				= 90200
			''' <summary>高齢9_2　共用廊下　該当なし</summary>
			高齢9_2共用廊下該当なし		= 90210
			''' <summary>高齢9_2　共用階段　該当なし</summary>
			高齢9_2共用階段該当なし		= 90220
			''' <summary>高齢9_2　エレベータ　該当なし</summary>
			高齢9_2エレベータ該当なし	= 90230
			''' <summary>防犯10_1　出入口階 (評価対象)</summary>
			防犯10_1出入口階			= 100100
			''' <summary>防犯10_1　出入口階・区分(a)</summary>
			防犯10_1出入口階_区分a		= 100110
			''' <summary>防犯10_1　出入口階・区分(b)</summary>
			防犯10_1出入口階_区分b		= 100120
			''' <summary>防犯10_1　出入口階・区分(c)</summary>
			防犯10_1出入口階_区分c		= 100130
			''' <summary>防犯10_1　非出入口階 (評価対象)</summary>
			防犯10_1非出入口階			= 100200
			''' <summary>防犯10_1　非出入口階・区分(a)</summary>
			防犯10_1非出入口階_区分a	= 100210
			''' <summary>防犯10_1　非出入口階・区分(b1)</summary>
			防犯10_1非出入口階_区分b1	= 100220
			''' <summary>防犯10_1　非出入口階・区分(b2)</summary>
			防犯10_1非出入口階_区分b2	= 100230
			''' <summary>防犯10_1　非出入口階・区分(c)</summary>
			防犯10_1非出入口階_区分c	= 100240

			''' <summary>改ページ始点セル</summary>
			改ページ始点				= 99990
			''' <summary>改ページ終点セル</summary>
			改ページ終点				= 99999

			''' <summary>火災2_1 等級</summary>
			火災2_1等級					= 20100
			''' <summary>火災2_2　等級</summary>
			火災2_2等級					= 20200
			''' <summary>火災2_7 等級</summary>
			火災2_7等級					= 20720
			''' <summary>維持4_1　等級</summary>
			維持4_1等級					= 40100
			''' <summary>温熱5_1　等級</summary>
			温熱5_1等級					= 50110
			''' <summary>温熱　5_2　等級</summary>
			温熱5_2等級					= 10000
			''' <summary>空気6_1　居室 等級</summary>
			空気6_1居室等級				= 60120
			''' <summary>空気6_1　天井裏 等級</summary>
			空気6_1天井裏等級			= 60130
			''' <summary>高齢9_1　等級</summary>
			高齢9_1等級					= 90100
			''' <summary>高齢9_2　等級</summary>
			高齢9_2等級					= 90240
		End Enum
#End Region

		''' <summary>
		''' 姿制作成にあたって、PrintSheetBaseDerivedクラスのインスタンス化を行う
		''' </summary>
		''' <param name="printDocument">このシートが配置される書式セットインスタンス</param>
		''' <param name="pageNumber">このシートの印刷順位(物理ページ)</param>
		''' <remarks>最低限の設定しか出来ないため、SetupCommonメソッドを呼んで共通設定を行ってください。</remarks>
		Public Sub New(ByVal printDocument As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber)
			' The base constructor runs first, and the parent is then kept locally for BookBase.
			MyBase.New(printDocument, pageNumber)
			_parentBookObject = printDocument
		End Sub

		Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
			Get
				Return _parentBookObject
			End Get
		End Property

		Public Overrides ReadOnly Property SheetName() As String
			Get
				Return "施工状況報告書【低層用】住戸"
			End Get
		End Property

		''' <summary>
		''' The order of steps matters. Header and footer come first, then page breaks, then boxes
		''' and blank cells are reset for the selected items, and last the grades gathered per group
		''' overwrite the cells that were blanked. Every path that completes returns True.
		''' </summary>
		Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
			'====================================================================================================================
			'「印刷先」に対して書き込み処理を行う
			'====================================================================================================================
			HeaderFooterWrite(exSheet)
			
			' 改ページ数（縦）を再取得し、直接値を書き込みする。
			Dim pageCount As Integer = 0
			' Each key from 99990 through 99999 is tried. GetRow's result minus one is the
			' position passed to XlBook.Pos, so a result of 0 or 1 adds no break. For example, a
			' result of 41 clears the marker cell, sets a break at 40 and adds one vertical page.
			For rowIndex As Integer = CellKeys.改ページ始点 To CellKeys.改ページ終点
				pageCount = exSheet.GetRow(rowIndex) - 1
				If pageCount > 0 Then
					' 改ページ数を直接書き込む
					exSheet.SetValue(rowIndex, "")
					exSheet.XlBook.Pos(0, pageCount).Break = True
					exSheet.PageCountOfVertical += 1
					pageCount = 0
				End If
			Next

			'初期化
			'火災2_3
			If _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.火災2_3) Then
				' Blanks the fire-resistance grade cell. The 2_3 block further down fills it again
				' only if some group qualifies, so with no qualifying group the cell stays empty.
				exSheet.SetValue(CellKeys.火災2_3耐火等級, "")
			End If
			'防火2_7	
			If _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.火災2_7) Then
				' Not-applicable boxes start as the empty square "□". This file uses "■" for a
				' marked box.
				exSheet.SetValue(CellKeys.火災2_7界壁該当なし, "□")
				exSheet.SetValue(CellKeys.火災2_7界床該当なし, "□")
			End If
			'温熱5_1
			If _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.温熱5_1) Then
				exSheet.SetValue(CellKeys.温熱5_1断熱性能等級, "")
			End If
			'空気6_1
			If _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.空気6_1) Then
				exSheet.SetValue(CellKeys.空気6_1内装特建_該当なし, "□")
				exSheet.SetValue(CellKeys.空気6_1天井裏特建_該当なし, "□")
			End If
			'高齢9_2	
			If _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.高齢9_2) Then
				exSheet.SetValue(CellKeys.高齢9_2該当なし, "□")
				exSheet.SetValue(CellKeys.高齢9_2共用廊下該当なし, "□")
				exSheet.SetValue(CellKeys.高齢9_2共用階段該当なし, "□")
				exSheet.SetValue(CellKeys.高齢9_2エレベータ該当なし, "□")
			End If
			'防犯10_1	
			If _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.防犯10_1) Then
				' For crime prevention, both floor categories are marked "■" as evaluated, while
				' each of their subdivision boxes starts as "□".
				exSheet.SetValue(CellKeys.防犯10_1出入口階, "■")
				exSheet.SetValue(CellKeys.防犯10_1出入口階_区分a, "□")
				exSheet.SetValue(CellKeys.防犯10_1出入口階_区分b, "□")
				exSheet.SetValue(CellKeys.防犯10_1出入口階_区分c, "□")
				exSheet.SetValue(CellKeys.防犯10_1非出入口階, "■")
				exSheet.SetValue(CellKeys.防犯10_1非出入口階_区分a, "□")
				exSheet.SetValue(CellKeys.防犯10_1非出入口階_区分b1, "□")
				exSheet.SetValue(CellKeys.防犯10_1非出入口階_区分b2, "□")
				exSheet.SetValue(CellKeys.防犯10_1非出入口階_区分c, "□")
			End If


			'火災2_1
			Dim multiRanks As MultipleRanks
			If _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.火災2_1) Then
				multiRanks = New MultipleRanks
				' On every pass Activate is called first, and the grade is then read through
				' grp.Document rather than from grp itself. Here one grade is added per group,
				' with no not-applicable filter.
				For Each grp As DocumentObjects.Group In _document.UnitFireSensorAlarm.Groups
					grp.Activate()

					multiRanks.Add(grp.Document.UnitFireSensorAlarm.GetIntValue(DocumentObjects.DocumentUnitFireAlarmKeys.等級))
				Next
				' With no groups nothing is added and the cell is not written. Otherwise
				' MultipleRanks.ToString supplies the text.
				If multiRanks.Count > 0 Then
					exSheet.SetValue(CellKeys.火災2_1等級, multiRanks.ToString())
				End If
			End If

			'火災2_2
			If _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.火災2_2) Then
				multiRanks = New MultipleRanks
				With _document.UnitFireSensorAlarmOther
					For Each grp As DocumentObjects.Group In .Groups
						grp.Activate()
						' A group marked not applicable contributes nothing, so if every group is
						' marked that way, the grade cell is left unwritten.
						If .GetBoolValue(DocumentObjects.DocumentUnitFireAlarmOtherKeys.該当なし) = False Then
							multiRanks.Add(.GetIntValue(DocumentObjects.DocumentUnitFireAlarmOtherKeys.等級))
						End If
					Next
				End With
				If multiRanks.Count > 0 Then
					exSheet.SetValue(CellKeys.火災2_2等級, multiRanks.ToString())
				End If
			End If

			'火災2_3
			If _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.火災2_3) Then
				multiRanks = New MultipleRanks
				With _document.UnitFireSafetyShape
					For Each grp As DocumentObjects.Group In .Groups
						grp.Activate()
						' A group counts only when it is applicable and its plan-shape "other"
						' flag is set. Otherwise the cell keeps the blank written during the reset
						' step.
						If .GetBoolValue(DocumentObjects.DocumentUnitFireSafetyShapeKeys.該当なし) = False Then
							If .GetBoolValue(DocumentObjects.DocumentUnitFireSafetyShapeKeys.平面形状_その他) Then
								multiRanks.Add(.GetIntValue(DocumentObjects.DocumentUnitFireSafetyShapeKeys.耐火等級))
							End If
						End If
					Next
				End With
				If multiRanks.Count > 0 Then
					exSheet.SetValue(CellKeys.火災2_3耐火等級, multiRanks.ToString())
				End If
			End If

			'火災2_7
			If _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.火災2_7) Then
				multiRanks = New MultipleRanks
				Dim rankA As Integer
				Dim rankF As Integer
				Dim rank As Integer
				With _document.UnitFireRank
					For Each grp As DocumentObjects.Group In .Groups
						' For each group, the partition-wall grade and the partition-floor grade
						' are each forced to 0 when marked not applicable, then combined into one
						' grade.
						grp.Activate()
						rankA = 0
						If .GetBoolValue(DocumentObjects.DocumentUnitFireRankKeys.界壁_該当なし) = False Then
							rankA = .GetIntValue(DocumentObjects.DocumentUnitFireRankKeys.界壁_等級)
						End If

						rankF = 0
						If .GetBoolValue(DocumentObjects.DocumentUnitFireRankKeys.界床_該当なし) = False Then
							rankF = .GetIntValue(DocumentObjects.DocumentUnitFireRankKeys.界床_等級)
						End If

						rank = 0
						' When both grades are nonzero, the lower one is taken: wall 3 and floor 2
						' give 2. Wall 0 and floor 3 give 3. In every other case the wall grade is
						' used, so wall 2 and floor 0 give 2, and both 0 give 0. The 0 is still
						' added, so a group with both sides not applicable still makes Count
						' positive and the cell is written.
						If rankA <> 0 And rankF <> 0 Then
							rank = Math.Min(rankA, rankF)
						ElseIf rankA = 0 And rankF > 0 Then
							rank = rankF
						Else
							rank = rankA
						End If
						multiRanks.Add(rank)
					Next
				End With
				If multiRanks.Count > 0 Then
					exSheet.SetValue(CellKeys.火災2_7等級, multiRanks.ToString())
				End If
			End If

			'維持管理4_1
			multiRanks = New MultipleRanks
			For Each grp As DocumentObjects.Group In _document.UnitMaintenance.Groups
				grp.Activate()

				multiRanks.Add(grp.Document.UnitMaintenance.GetIntValue(DocumentObjects.DocumentUnitMaintenanceKeys.等級))
			Next
			If multiRanks.Count > 0 Then
				exSheet.SetValue(CellKeys.維持4_1等級, multiRanks.ToString())
			End If

			'温熱5_1
			If _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.温熱5_1) Then
				multiRanks = New MultipleRanks
				For Each grp As DocumentObjects.Group In _document.UnitThermalInsulation.Groups
					grp.Activate()

					multiRanks.Add(grp.Document.UnitThermalInsulation.GetIntValue(DocumentObjects.DocumentUnitThermalInsulationKeys.等級))
				Next
				If multiRanks.Count > 0 Then
					exSheet.SetValue(CellKeys.温熱5_1等級, multiRanks.ToString())
				End If
			End If

			'温熱5_2
			If _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.温熱5_2) Then
				multiRanks = New MultipleRanks
				For Each grp As DocumentObjects.Group In _document.UnitThermalPrimaryEnergy.Groups
					grp.Activate()

					multiRanks.Add(grp.Document.UnitThermalPrimaryEnergy.GetIntValue(DocumentObjects.DocumentUnitThermalPrimaryEnergyKeys.等級))
				Next
				If multiRanks.Count > 0 Then
					exSheet.SetValue(CellKeys.温熱5_2等級, multiRanks.ToString())
				End If
			End If

			'空気6_1
			If _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.空気6_1) Then
				' Two collections are filled in the same pass, one for living rooms and one for
				' the ceiling space. Each is written to its own cell only if it holds values.
				Dim multiRanks_room As New MultipleRanks
				Dim multiRanks_attic As New MultipleRanks
				With _document.UnitAirFormaldehyde
					For Each grp As DocumentObjects.Group In .Groups
						grp.Activate()
						multiRanks_room.Add(.GetIntValue(DocumentObjects.DocumentUnitAirFormaldehydeKeys.居室_等級))
						multiRanks_attic.Add(.GetIntValue(DocumentObjects.DocumentUnitAirFormaldehydeKeys.天井裏_等級))
					Next
				End With
				If multiRanks_room.Count > 0 Then
					exSheet.SetValue(CellKeys.空気6_1居室等級, multiRanks_room.ToString())
				End If
				If multiRanks_attic.Count > 0 Then
					exSheet.SetValue(CellKeys.空気6_1天井裏等級, multiRanks_attic.ToString())
				End If
			End If

			'高齢者等9_1
			If _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.高齢9_1) Then
				multiRanks = New MultipleRanks
				For Each grp As DocumentObjects.Group In _document.UnitOldPersonExclusive.Groups
					grp.Activate()

					multiRanks.Add(grp.Document.UnitOldPersonExclusive.GetIntValue(DocumentObjects.DocumentUnitOldPersonExclusiveKeys.等級))
				Next
				If multiRanks.Count > 0 Then
					exSheet.SetValue(CellKeys.高齢9_1等級, multiRanks.ToString())
				End If
			End If
			'高齢者等9_2
			If _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.高齢9_2) Then
				' Same pattern as 9_1, but it reads the common-area data. One grade is added per
				' group, with no not-applicable filter.
				multiRanks = New MultipleRanks
				For Each grp As DocumentObjects.Group In _document.UnitOldPersonCommon.Groups
					grp.Activate()

					multiRanks.Add(grp.Document.UnitOldPersonCommon.GetIntValue(DocumentObjects.DocumentUnitOldPersonCommonKeys.等級))
				Next
				If multiRanks.Count > 0 Then
					exSheet.SetValue(CellKeys.高齢9_2等級, multiRanks.ToString())
				End If
			End If

			' This method has no path that returns False.
			Return True
		End Function
	End Class
#End Region

#Region "基礎配筋工事の完了時"
	''' <summary>
	''' Fills the foundation-reinforcement completion sheet with the evaluation body, the building
	''' name and address, the structural grades and the deterioration grade. Each grade goes to a
	''' pair of cells, with keys 101xx and 102xx, and the same value is written to both.
	''' </summary>
	<Serializable()> _
	Public Class PrintSheetOfConstructionReportStdBarArrangement : Inherits PrintSheetExportBase
#Region "メンバ"
		Private _parentBookObject As PrintDocumentBase	'この書式が所属する書式セットクラス

		''' <summary>
		''' Keys 9991 to 9999 are walked as page-break markers, so content keys must stay outside
		''' that range.
		''' </summary>
		Private Enum CellKeys As Integer
			''' <summary>改ページ始点セル</summary>
			改ページ始点 = 9991
			''' <summary>改ページ終点セル</summary>
			改ページ終点 = 9999

			''' <summary>提出先評価機関</summary>
			提出先評価機関 = 10000
			''' <summary>建築物の名称</summary>
			建築物名称 = 10010
			''' <summary>建築物の所在</summary>
			建築物の所在地 = 10020
			''' <summary>提出先評価機関2 住戸一覧</summary>
			提出先評価機関2 = 200

			''' <summary>評価員署名 </summary>
			評価員署名 = 300

			''' <summary>構造躯体_その他建築物1 Or 構造躯体_免震建築物(共同住宅)</summary>
			その他免震建築物1 = 400
			''' <summary>構造躯体_積雪地域でかつ耐積雪等級に該当しない場合</summary>
			耐積雪等級該当区域外1 = 500
			''' <summary>構造躯体_その他建築物2 Or 構造躯体_免震建築物(共同住宅)</summary>
			その他免震建築物2 = 600
			''' <summary>構造躯体_積雪地域でかつ耐積雪等級に該当しない場合</summary>
			耐積雪等級該当区域外2 = 700

			''' <summary>構造躯体_1_1_1等級</summary>
			等級1_1_1 = 10111
			''' <summary>構造躯体_1_1_2　等級</summary>
			等級1_1_2 = 10112
			''' <summary>構造躯体_1_1_4　等級</summary>
			等級1_1_4 = 10114
			''' <summary>構造躯体_1_1_5　等級</summary>
			等級1_1_5 = 10115
			''' <summary>劣化対策_1_3_1　等級</summary>
			等級1_3_1 = 10131

			''' <summary>構造躯体_2_1_1等級</summary>
			等級2_1_1 = 10211
			''' <summary>構造躯体_2_1_2　等級</summary>
			等級2_1_2 = 10212
			''' <summary>構造躯体_2_1_4　等級</summary>
			等級2_1_4 = 10214
			''' <summary>構造躯体_2_1_5　等級</summary>
			等級2_1_5 = 10215
			''' <summary>劣化対策_2_3_1　等級</summary>
			等級2_3_1 = 10231
		End Enum
#End Region

		''' <summary>
		''' 姿制作成にあたって、PrintSheetBaseDerivedクラスのインスタンス化を行う
		''' </summary>
		''' <param name="printDocument">このシートが配置される書式セットインスタンス</param>
		''' <param name="pageNumber">このシートの印刷順位(物理ページ)</param>
		''' <remarks>最低限の設定しか出来ないため、SetupCommonメソッドを呼んで共通設定を行ってください。</remarks>
		Public Sub New(ByVal printDocument As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber)
			MyBase.New(printDocument, pageNumber)
			_parentBookObject = printDocument
		End Sub

		Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
			Get
				Return _parentBookObject
			End Get
		End Property

		Public Overrides ReadOnly Property SheetName() As String
			Get
				Return "基礎配筋工事の完了時"
			End Get
		End Property

		''' <summary>
		''' The order of steps is header and footer, page breaks, addressee and building details,
		''' structural grades, then the deterioration grade. Returns True.
		''' </summary>
		Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
			'====================================================================================================================
			'「印刷先」に対して書き込み処理を行う
			'====================================================================================================================
			HeaderFooterWrite(exSheet)

			Dim rowIndex As Integer
			Dim pageCount As Integer = 0
			' Unlike the low-rise sheet, GetRow's result is used as the break position directly,
			' and any nonzero result sets a break. For example, 30 puts a break at 30.
			For rowIndex = CellKeys.改ページ始点 To CellKeys.改ページ終点
				pageCount = exSheet.GetRow(rowIndex)
				If pageCount <> 0 Then
					exSheet.SetValue(rowIndex, "")		' 改ページ指示
					' 改ページ数を直接書き込む
					exSheet.XlBook.Pos(0, pageCount).Break = True
					exSheet.PageCountOfVertical += 1
					pageCount = 0
				End If
			Next

			Dim appSubject As String

			'提出先評価機関
			appSubject = _document.Root.AppConfig.EvaluationOrganizationName & "　殿"
			exSheet.SetValue(CellKeys.提出先評価機関, appSubject)

			'提出先評価機関2
			exSheet.SetValue(CellKeys.提出先評価機関2, _document.Root.AppConfig.EvaluationOrganizationName)

			'建築物の名称(住棟)
			With _document.ApplicationBuilding
				Dim rirekiSummary As DocumentObjects.DocumentApplicationSummary = _document.ApplicationSummary
				exSheet.SetValue(CellKeys.建築物名称, _document.Properties.SubjectName)

				'建築物の所在地
				appSubject = ""
				' The four address parts are joined in a fixed order with no separator between
				' them, so a part that reads as an empty string simply adds nothing.
				appSubject = appSubject & .GetValue(DocumentObjects.DocumentApplicationBuildingKeys.地名都道府県)
				appSubject = appSubject & .GetValue(DocumentObjects.DocumentApplicationBuildingKeys.地名市区郡)
				appSubject = appSubject & .GetValue(DocumentObjects.DocumentApplicationBuildingKeys.地名区町村)
				appSubject = appSubject & .GetValue(DocumentObjects.DocumentApplicationBuildingKeys.地名番地)
				exSheet.SetValue(CellKeys.建築物の所在地, appSubject)
			End With

			'評価員署名
			exSheet.SetValue(CellKeys.評価員署名, "")

			' The defaults "□" and 0 mean unmarked and no grade. Further down, a grade of 0 is
			' never written.
			Dim mensinS As String = "□"	'構造躯体_その他建築物1 Or 構造躯体_免震建築物(共同住宅)
			Dim kouzou_taisin_touku_kyuu_2 As Integer = 0		'構造躯体_その他建築物1_耐震倒壊_等級
			Dim kouzou_taisin_sonsyou_kyuu_2 As Integer = 0		'構造躯体_その他建築物1_耐震損傷_等級
			Dim kouzou_taifu_kyuu As Integer = 0
			Dim kouzou_taisetsu_kyuu As Integer = 0
			Dim kouzouChecked As String = "□"
			'住棟の場合
			With _document.BuildingStructureReinforceConcrete
				' The seismic-isolation branch reads only the wind and snow grades, so the
				' collapse and damage grades stay 0 and their cells are skipped. The other branch
				' always reads the collapse grade, and reads the damage, wind and snow grades only
				' when items 1_2, 1_4 and 1_5 are selected.
				If .GetBoolValue(DocumentObjects.DocumentBuildingStructureKeys.構造躯体_免震建築物) Then
					mensinS = "■"
					'耐風　等級
					If _document.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.構造1_4).Selected Then
						kouzou_taifu_kyuu = .GetIntValue(DocumentObjects.DocumentBuildingStructureKeys.免震_耐風_等級)
					End If
					'耐積雪　等級
					If _document.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.構造1_5).Selected Then
						kouzou_taisetsu_kyuu = .GetIntValue(DocumentObjects.DocumentBuildingStructureKeys.免震_耐積雪_等級)
						' The snow not-applicable flag is read only when 1_5 is selected. This
						' matches the check at 519, which writes that box only in the same case.
						If .GetBoolValue(DocumentObjects.DocumentBuildingStructureKeys.免震_耐積雪_該当なし) Then
							kouzouChecked = "■"
						End If
					End If
				Else
					mensinS = "□"
					'耐震倒壊　等級
					kouzou_taisin_touku_kyuu_2 = .GetIntValue(DocumentObjects.DocumentBuildingStructureKeys.その他_耐震倒壊_等級)
					If _document.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.構造1_2).Selected Then
						'耐震損傷　等級
						kouzou_taisin_sonsyou_kyuu_2 = .GetIntValue(DocumentObjects.DocumentBuildingStructureKeys.その他_耐震損傷_等級)
					End If
					If _document.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.構造1_4).Selected Then
						'耐風　等級
						kouzou_taifu_kyuu = .GetIntValue(DocumentObjects.DocumentBuildingStructureKeys.その他_耐風_等級)
					End If
					If _document.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.構造1_5).Selected Then
						'耐積雪　等級
						kouzou_taisetsu_kyuu = .GetIntValue(DocumentObjects.DocumentBuildingStructureKeys.その他_耐積雪_等級)
						If .GetBoolValue(DocumentObjects.DocumentBuildingStructureKeys.その他_耐積雪_該当なし) Then
							kouzouChecked = "■"
						End If
					End If
				End If
			End With

			'書式データに書き込みデータがある場合に、書き込みを行う
			exSheet.SetValue(CellKeys.その他免震建築物1, mensinS)
			exSheet.SetValue(CellKeys.その他免震建築物2, mensinS)
			' Each structural grade is written to both rows, and only when it is nonzero.
			If kouzou_taisin_touku_kyuu_2 <> 0 Then
				exSheet.SetValue(CellKeys.等級1_1_1, kouzou_taisin_touku_kyuu_2.ToString)
				exSheet.SetValue(CellKeys.等級2_1_1, kouzou_taisin_touku_kyuu_2.ToString)
			End If
			If kouzou_taisin_sonsyou_kyuu_2 <> 0 Then
				exSheet.SetValue(CellKeys.等級1_1_2, kouzou_taisin_sonsyou_kyuu_2.ToString)
				exSheet.SetValue(CellKeys.等級2_1_2, kouzou_taisin_sonsyou_kyuu_2.ToString)
			End If
			If kouzou_taifu_kyuu <> 0 Then
				exSheet.SetValue(CellKeys.等級1_1_4, kouzou_taifu_kyuu.ToString)
				exSheet.SetValue(CellKeys.等級2_1_4, kouzou_taifu_kyuu.ToString)
			End If
			If kouzou_taisetsu_kyuu <> 0 Then
				exSheet.SetValue(CellKeys.等級1_1_5, kouzou_taisetsu_kyuu.ToString)
				exSheet.SetValue(CellKeys.等級2_1_5, kouzou_taisetsu_kyuu.ToString)
			End If
			If _document.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.構造1_5).Selected Then
				exSheet.SetValue(CellKeys.耐積雪等級該当区域外1, kouzouChecked)
				exSheet.SetValue(CellKeys.耐積雪等級該当区域外2, kouzouChecked)
			End If

			'劣化対策等級
			Dim tekkin_chk As Boolean = False			'鉄筋のチェック
			Dim mokuzo_chk As Boolean = False			'木造のチェック
			Dim tekkotsu_chk As Boolean = False			'鉄骨のチェック
			' The main construction type and the sub type set the flags independently, so a mixed
			' building can set two flags. A type that matches no case sets none.
			With _document.ApplicationBuilding
				'構造の種類
				Select Case .GetConstructionType(False)
					Case FixedDataObjects.ConstructionTypeKeys.鉄筋
						tekkin_chk = True
					Case FixedDataObjects.ConstructionTypeKeys.鉄骨
						tekkotsu_chk = True
					Case FixedDataObjects.ConstructionTypeKeys.木造
						mokuzo_chk = True
				End Select
				Select Case .GetSubConstructionType()
					Case FixedDataObjects.ConstructionTypeKeys.鉄筋
						tekkin_chk = True
					Case FixedDataObjects.ConstructionTypeKeys.鉄骨
						tekkotsu_chk = True
					Case FixedDataObjects.ConstructionTypeKeys.木造
						mokuzo_chk = True
				End Select
			End With

			' Starts at Integer.MaxValue so that the first positive grade becomes the running
			' minimum. Grades of zero or below are ignored.
			Dim resultKyu As Integer = Integer.MaxValue			'比較結果等級
			Dim kyu_temp As Integer			'劣化
			With _document.BuildingDeterioration
				If tekkin_chk Then
					kyu_temp = .GetIntValue(DocumentObjects.DocumentBuildingDeteriorationKeys.鉄筋_等級)
					If kyu_temp > 0 And kyu_temp < resultKyu Then
						resultKyu = kyu_temp
					End If
				End If
				' The steel grade is read for reinforced concrete as well as for steel. For
				' example, a reinforced-concrete building with rebar grade 3 and steel grade 2
				' yields 2, and a wooden-only building with grade 1 yields 1.
				If tekkin_chk Or tekkotsu_chk Then
					kyu_temp = .GetIntValue(DocumentObjects.DocumentBuildingDeteriorationKeys.鉄骨_等級)
					If kyu_temp > 0 And kyu_temp < resultKyu Then
						resultKyu = kyu_temp
					End If
				End If
				If mokuzo_chk Then
					kyu_temp = .GetIntValue(DocumentObjects.DocumentBuildingDeteriorationKeys.木造_等級)
					If kyu_temp > 0 And kyu_temp < resultKyu Then
						resultKyu = kyu_temp
					End If
				End If
			End With

			' If no flag was set, or no positive grade was found, the value stays at MaxValue and
			' both cells are left unwritten.
			If resultKyu <> Integer.MaxValue And resultKyu > 0 Then
				exSheet.SetValue(CellKeys.等級1_3_1, resultKyu.ToString)
				exSheet.SetValue(CellKeys.等級2_3_1, resultKyu.ToString)
			End If

			Return True
		End Function
	End Class
#End Region

#Region "竣工時（住棟）"
	''' <summary>
	''' Fills the building-completion sheet. The addressee, name and address are written as on the
	''' foundation sheet, followed by fire items 2_5 and 2_6, maintenance 4_2 and renewal 4_3.
	''' </summary>
	<Serializable()> _
	Public Class PrintSheetOfConstructionReportStdCompletionBuilding : Inherits PrintSheetExportBase
#Region "メンバ"
		Private _parentBookObject As PrintDocumentBase	'この書式が所属する書式セットクラス

		''' <summary>
		''' Keys 9990 to 9999 are walked as page-break markers, so content keys must stay outside
		''' that range.
		''' </summary>
		Private Enum CellKeys As Integer
			''' <summary>改ページ始点セル</summary>
			改ページ始点 = 9990
			''' <summary>改ページ終点セル</summary>
			改ページ終点 = 9999

			''' <summary>提出先評価機関</summary>
			提出先評価機関 = 10000
			''' <summary>建築物の名称</summary>
			建築物名称 = 10010
			''' <summary>建築物の所在</summary>
			建築物の所在地 = 10020
			''' <summary>提出先評価機関2 住戸一覧</summary>
			提出先評価機関2 = 200

			''' <summary>評価員署名 </summary>
			評価員署名 = 300

			等級2_5 = 10125

			等級2_6 = 10126

			等級1_4_2 = 10142

			等級2_4_2 = 10242

			等級4_3 = 10143

			該当なし2_5 = 10225
			該当なし2_6 = 10226

		End Enum
#End Region

		''' <summary>
		''' 姿制作成にあたって、PrintSheetBaseDerivedクラスのインスタンス化を行う
		''' </summary>
		''' <param name="printDocument">このシートが配置される書式セットインスタンス</param>
		''' <param name="pageNumber">このシートの印刷順位(物理ページ)</param>
		''' <remarks>最低限の設定しか出来ないため、SetupCommonメソッドを呼んで共通設定を行ってください。</remarks>
		Public Sub New(ByVal printDocument As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber)
			MyBase.New(printDocument, pageNumber)
			_parentBookObject = printDocument
		End Sub

		Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
			Get
				Return _parentBookObject
			End Get
		End Property

		Public Overrides ReadOnly Property SheetName() As String
			Get
				Return "竣工時（住棟）"
			End Get
		End Property

		Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
			'====================================================================================================================
			'「印刷先」に対して書き込み処理を行う
			'====================================================================================================================
			HeaderFooterWrite(exSheet)

			'無条件改ページ用のセル座標上のページ数算出と改ページの設定
			Dim rowIndex As Integer
			Dim pageCount As Integer = 0
			' Same break rule as the foundation sheet: any nonzero GetRow result is used directly
			' as the break position.
			For rowIndex = CellKeys.改ページ始点 To CellKeys.改ページ終点
				pageCount = exSheet.GetRow(rowIndex)
				If pageCount <> 0 Then
					exSheet.SetValue(rowIndex, "")		' 改ページ指示
					' 改ページ数を直接書き込む
					exSheet.XlBook.Pos(0, pageCount).Break = True
					exSheet.PageCountOfVertical += 1
					pageCount = 0
				End If
			Next

			Dim appSubject As String

			'提出先評価機関
			appSubject = _document.Root.AppConfig.EvaluationOrganizationName & "　殿"
			exSheet.SetValue(CellKeys.提出先評価機関, appSubject)

			'提出先評価機関2
			exSheet.SetValue(CellKeys.提出先評価機関2, _document.Root.AppConfig.EvaluationOrganizationName)

			'建築物の名称(住棟)
			With _document.ApplicationBuilding
				exSheet.SetValue(CellKeys.建築物名称, _document.Properties.SubjectName)

				'建築物の所在地
				appSubject = ""
				appSubject = appSubject & .GetValue(DocumentObjects.DocumentApplicationBuildingKeys.地名都道府県)
				appSubject = appSubject & .GetValue(DocumentObjects.DocumentApplicationBuildingKeys.地名市区郡)
				appSubject = appSubject & .GetValue(DocumentObjects.DocumentApplicationBuildingKeys.地名区町村)
				appSubject = appSubject & .GetValue(DocumentObjects.DocumentApplicationBuildingKeys.地名番地)
				exSheet.SetValue(CellKeys.建築物の所在地, appSubject)
			End With

			'評価員署名
			exSheet.SetValue(CellKeys.評価員署名, "")

			'火災2_5
			If _document.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.火災2_5).Selected Then
				With _document.BuildingFire
					Dim rank As Integer = .GetIntValue(DocumentObjects.DocumentBuildingFireKeys.開口部_等級)
					If rank <> 0 Then
						exSheet.SetValue(CellKeys.等級2_5, CDec(rank))
					End If
					Dim flag As Boolean = .GetBoolValue(DocumentObjects.DocumentBuildingFireKeys.開口部_該当なし)
					exSheet.SetValue(CellKeys.該当なし2_5, If(flag = True, "■", "□"))
				End With
			End If

			'火災2_6
			If _document.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.火災2_6).Selected Then
				With _document.BuildingFire
					Dim rank As Integer = .GetIntValue(DocumentObjects.DocumentBuildingFireKeys.開口部以外_外壁_等級)
					If rank <> 0 Then
						exSheet.SetValue(CellKeys.等級2_6, CDec(rank))
					End If
					Dim flag As Boolean = .GetBoolValue(DocumentObjects.DocumentBuildingFireKeys.開口部以外_該当なし)
					exSheet.SetValue(CellKeys.該当なし2_6, If(flag = True, "■", "□"))
				End With
			End If

			'維持管理4_2 
			Dim rank1 As Integer = _document.BuildingMaintenance.GetIntValue(DocumentObjects.DocumentBuildingMaintenanceKeys.等級)
			If rank1 <> 0 Then
				exSheet.SetValue(CellKeys.等級1_4_2, rank1.ToString)
				exSheet.SetValue(CellKeys.等級2_4_2, rank1.ToString)
			End If

			'更新対策4_3 
			Dim rank2 As Integer = _document.BuildingRenewal.GetIntValue(DocumentObjects.DocumentBuildingRenewalKeys.等級)
			If rank2 <> 0 Then
				exSheet.SetValue(CellKeys.等級4_3, rank2.ToString)
			End If
			' Returns True on every path that completes.
			Return True

		End Function
	End Class

#End Region

End Namespace
