' Shows every valid, enabled room of a diagram as one row of a spreadsheet grid, lets the user
' edit its areas and flags, and writes the edits back to the rooms. The constructor derives two
' mode flags from the document and then calls LoadDatas, which uses LoadItem to fill each row and
' tag it with its room. SetRoomOrder reorders rows through a numbered ソート順 column. While the user
' edits, balcony totals are recomputed. SaveDatas, run from the OK button or after a confirmed
' user close, walks the rows and uses each row's Tag to find the room that SaveItem updates.
Option Strict On
Imports System.Collections.Generic
Imports System.Drawing
Imports Belsara.DocumentObjects
Imports GrapeCity.Win.ElTabelleSheet
Imports Belsara.ElTabelle
Imports Belsara.DialogObjects
Imports Belsara.FixedDataObjects

Namespace ZALLALOR
''' <summary>
''' Dialog over one DiagramRoot; the two mode flags must be set before LoadDatas runs, because
''' LoadItem reads them for every row.
''' </summary>
Public Class DiagramUnitTableDialog
	Inherits Belsara.DialogObjects.DialogBase

	'************************************************************************************************
	'* Classes                                                                                      *
	'************************************************************************************************
#Region " Classes "

	''' <summary>
	''' Column indices of the grid, numbered from 0 in declaration order: the four 特定測定物質 columns
	''' are 15 to 18, 長期使用構造等面積 through 住戸番号右 are 19 to 27, and ソート順 is 28. LoadDatas uses these as
	''' literal numbers, so inserting a member shifts them.
	''' </summary>
	Protected Enum SheetCols As Integer
		タイプ名 = 0
		住戸番号
        階
        住戸の床面積
        住戸の居室面積
		バルコニー等専用部分の面積1
		バルコニー等専用部分の面積2
		バルコニー等専用部分の面積3
		バルコニー等専用部分の面積_合計
		当該住戸への経路_共用階段
		当該住戸への経路_共用廊下
	    当該住戸への経路_エレベーター
	    界壁_界床の有無_界壁
		界壁_界床の有無_界床_上階
		界壁_界床の有無_界床_下階
        特定測定物質_トルエン
		特定測定物質_キシレン
		特定測定物質_ベンゼン
		特定測定物質_スチレン

		長期使用構造等面積
		メゾネット階1
		メゾネット面積1
		メゾネット階2
		メゾネット面積2
		メゾネット階3
		メゾネット面積3

		タイプ名右
		住戸番号右

		ソート順
	End Enum

#End Region


	'************************************************************************************************
	'* Fields                                                                                       *
	'************************************************************************************************
#Region " Fields "

	''' <summary>
	''' Diagram whose Rooms fill the grid; set by the DiagramRoot constructor and read by every
	''' load, sort and save.
	''' </summary>
	Private _diagramRoot As DiagramRoot = Nothing
	''' <summary>
	''' True for the 建設 and 変更建設 project file modes; it shows the four substance columns and makes
	''' LoadItem fill them.
	''' </summary>
	Private _isConstructionMode As Boolean = False
	''' <summary>
	''' True only when TimingOfApplication is 2 or more and the application summary holds the 長期
	''' confirmation key with a true value; it unlocks the long-term and maisonette columns for
	''' rooms that need them.
	''' </summary>
	Private _isLongTerm As Boolean = False

#End Region


	'************************************************************************************************
	'* Constructors                                                                                 *
	'************************************************************************************************
#Region " Constructors "

	''' <summary>
	''' Designer-only path: only the components are built, _diagramRoot stays Nothing and no rows
	''' are loaded.
	''' </summary>
	Public Sub New()

		InitializeComponent()

	End Sub

	Public Sub New(ByVal diagramRoot As DiagramRoot)
		' diagramRoot must not be Nothing, since its Document.Root is passed to the base dialog.
		MyBase.New(diagramRoot.Document.Root)

		InitializeComponent()
		InitializeForm()

		Me._diagramRoot = diagramRoot

		Select Case Me._diagramRoot.Document.Properties.ProjectFileMode
			Case ProjectFileModeKeys.建設, ProjectFileModeKeys.変更建設
				Me._isConstructionMode = True
			Case Else
				Me._isConstructionMode = False
		End Select

		If Me._diagramRoot.Document IsNot Nothing Then
            ' TimingOfApplication is compared as an integer, so any value of 2 or more qualifies,
            ' for example 2 or 5.
            If CInt(Me._diagramRoot.Document.Properties.TimingOfApplication) >= 2 Then
                ' ContainsKey is tested first, so GetBoolValue runs only for a key that exists;
                ' AndAlso stops at a missing key.
                If Me._diagramRoot.Document.ApplicationSummary.DataDictionary.ContainsKey(DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否) AndAlso
                    Me._diagramRoot.Document.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否) Then
                    Me._isLongTerm = True
                End If
            End If
        End If

		' Loading comes after both flags are set, because LoadItem branches on them for each row.
		Me.LoadDatas()

		Me.Root.SetHelpTopic(Me, HelpTopicIDs.住戸に関する事項一覧)

	End Sub


#End Region


	'************************************************************************************************
	'* Loads and saves datas.                                                                       *
	'************************************************************************************************
#Region " Datas "

	''' <summary>
	''' Fills the grid. The row count and the loop share one filter, valid and enabled, so every row
	''' gets exactly one room in Rooms order.
	''' </summary>
	Protected Sub LoadDatas()
		Dim isSheetSuspended As Boolean

		With Me._sheet

			' Sheet の表示更新を抑止する。
			isSheetSuspended = ElTabelleTools.BeginUpdate(Me._sheet)	' ElTabelleTools.BeginUpdate() は ElTabelumDialog を継承するフォームでは呼ばないようにする。

			' 行の種類と数を設定する。
			.MaxRows = Me._diagramRoot.Rooms.ValidUnitAndEnabledCount()

			'最大行が0の場合抜ける
			If .MaxRows = 0 Then
				' Sheet の表示更新の抑止を解除する。
                ElTabelleTools.EndUpdate(Me._sheet, isSheetSuspended)	' ElTabelleTools.EndUpdate() は ElTabelumDialog を継承するフォームでは呼ばないようにする。

				' With no rows, styling and sorting are skipped, leaving nothing for SaveDatas to
				' walk.
				Exit Sub
			End If
			' 行の高さを設定する。
			.Rows.SetAllRowsHeight(EditManager.BaseRowHeight)

			' 行にデータを設定する。
			Dim row As Integer = 0

            ' The row index moves only for rooms that pass the filter. A room failing IsValidUnit
            ' or Enabled takes no row, which keeps the indices within MaxRows.
            For Each room As DiagramRoom In Me._diagramRoot.Rooms
                If room.IsValidUnit() AndAlso room.Enabled Then
                    LoadItem(Me._sheet, row, room)
                    row += 1
                End If
            Next

            ' Evaluated documents disable columns 3 to 25 for all rows, from 住戸の床面積 through
            ' メゾネット面積3. The names, 住戸番号右, 住戸番号右's neighbour タイプ名右 and ソート順 lie outside that range.
            Dim m_evaluated As Boolean = Me._diagramRoot.Document.Properties.Evaluated
            If m_evaluated Then
                .CellRange = New Range(3, 0, 25, .MaxRows - 1)
                .CellEnabled = False
            End If

            ' Sorting runs after every row has its Tag, because SetRoomOrder finds rows by Tag.
            Me.SetRoomOrder(Me._sheet, Me._diagramRoot, Me._orderByType.Checked)

			Dim border As New BorderLine
			border.Color = Color.LightGray
			border.LineStyle = BorderLineStyle.DashDotDot1

            ' Columns 15 to 18 are the four substance checkboxes. They are always locked, so they
            ' are display-only, and they are hidden outside construction mode.
            For c As Integer = 15 To 18
                .Columns(c).Hidden = Not Me._isConstructionMode
                .Columns(c).Lock = True
                .Columns(c).SetBorder(border, Borders.Bottom Or Borders.Left Or Borders.Right Or Borders.Top)
            Next

            ' Columns 19 to 27 cover 長期使用構造等面積 through 住戸番号右 and get only the dotted border.
            For c As Integer = 19 To 27
                .Columns(c).SetBorder(border, Borders.Bottom Or Borders.Left Or Borders.Right Or Borders.Top)

            Next

			' Sheet の表示更新の抑止を解除する。
			ElTabelleTools.EndUpdate(Me._sheet, isSheetSuspended)	' ElTabelleTools.EndUpdate() は ElTabelumDialog を継承するフォームでは呼ばないようにする。

		End With

	End Sub

	''' <summary>
	''' Fills one row from one room. The ValueChanged handler is detached so these writes cannot
	''' trigger a balcony recalculation mid-load, and it is re-attached at the end.
	''' </summary>
	Protected Sub LoadItem(ByVal sheet As Sheet, ByVal row As Integer, ByVal room As DiagramRoom)

		RemoveHandler _sheet.ValueChanged, AddressOf Me._sheet_ValueChanged
		Dim isSheetSuspended As Boolean = ElTabelleTools.BeginUpdate(sheet)	' ElTabelleTools.BeginUpdate() は ElTabelumDialog を継承するフォームでは呼ばないようにする。

		With sheet

			' The Tag is the only link from a row back to its room; SaveDatas and SetRoomOrder
			' both rely on it.
			.Rows(row).Tag = room

			' タイプ名
			.Item(SheetCols.タイプ名, row).Text = room.PlanTypeName

			' 住戸番号
            .Item(SheetCols.住戸番号, row).Text = room.Text

			' 階
            .Item(SheetCols.階, row).Text = room.Floor.Text

			' 住戸の床面積
            .Item(SheetCols.住戸の床面積, row).Text = room.UnitFloorArea

			'住戸の居室面積

            If room.LivingRoomArea = "" OrElse (room.LivingRoomArea = "0" AndAlso room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.光視7_1).Selected) Then
                ' An empty living-room area, or "0" with 光視7_1 selected, is derived from the first
                ' light-environment group that lists this room.
                If Me.Root.ActiveDocument.UnitLightEnvironment IsNot Nothing Then
                    For Each grp In Me.Root.ActiveDocument.UnitLightEnvironment.Groups
                        If grp.UnitList.Contains(room) AndAlso grp.Document.UnitLightEnvironment IsNot Nothing Then
                            ' The group is activated before its values are read.
                            grp.Activate()

                            Dim sum As Decimal = 0D
                            ' Sums the 居室面積 values of slots 0 to 12 and skips non-numeric text.
                            ' For example, "12.5", "8" and "" give 20.5.
                            For i = 0 To 12

                                ' 該当の変数シンボルを取得
                                Dim symbol = grp.Document.UnitLightEnvironment.GetDataKey(i, DocumentUnitLightEnvironmentKeys.居室面積)
                                ' 変数に設定されている値を取得
                                Dim txt As String = grp.Document.UnitLightEnvironment.GetValue(symbol)

                                ' 数値以外の場合は判定をスキップ
                                If IsNumeric(txt) Then
                                    ' CDec follows IsNumeric, so the text is parsed only after it
                                    ' passes the numeric check.
                                    sum += CDec(txt)
                                End If
                            Next


                            ' A total of zero or less leaves every room unchanged, and no further
                            ' group is searched.
                            If sum <= 0D Then
                                Exit For
                            End If

                            ' The sum is stored in the model of every room in the group that has
                            ' 光視7_1 selected, not only this one. This room gets it only if its own
                            ' 光視7_1 is selected.
                            For Each rm In grp.UnitList
                                If rm.EvaluationItemSelectedStates(EvaluationItemTypeKeys.光視7_1).Selected Then
                                    rm.LivingRoomArea = CStr(sum)
                                End If
                            Next

                            ' Only the first matching group is used.
                            Exit For
                        End If

                    Next
                End If
            End If

            ' Shows the value after any derivation above.
            .Item(SheetCols.住戸の居室面積, row).Text = room.LivingRoomArea
            Dim b_e As New BorderLine
            b_e.LineStyle = BorderLineStyle.DashDotDot1
            b_e.Color = Color.LightGray
            .Item(SheetCols.住戸の居室面積, row).SetBorder(b_e, Borders.Left Or Borders.Top Or Borders.Bottom Or Borders.Right)
            ' Rooms with 光視7_1 selected show the derived area as locked. SaveItem skips locked
            ' cells, so the derived area is not overwritten from the grid.
            Dim locked As Boolean = room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.光視7_1).Selected
            .Item(SheetCols.住戸の居室面積, row).Lock = locked
            .Item(SheetCols.住戸の居室面積, row).BackColor = If(locked, ZALLALORConstants.LockedCellColor, Color.Transparent)


            ' 居室以外の共用部の面積
            .Item(SheetCols.バルコニー等専用部分の面積1, row).Text = room.BalconyAreas(DiagramRoom.BalconyAreaTypes.a)
            ' Cells are filled one-to-one from the a, b and c balcony entries; the total comes
            ' from the room's TotalBalconyArea, not from these cells.
            .Item(SheetCols.バルコニー等専用部分の面積2, row).Text = room.BalconyAreas(DiagramRoom.BalconyAreaTypes.b)
            .Item(SheetCols.バルコニー等専用部分の面積3, row).Text = room.BalconyAreas(DiagramRoom.BalconyAreaTypes.c)

            ' 居室以外の共用部の面積_合計
            .Item(SheetCols.バルコニー等専用部分の面積_合計, row).Text = room.TotalBalconyArea

            ' 当該住戸への経路
            ElTabelleTools.SetCellCheckBoxValue(.Item(SheetCols.当該住戸への経路_共用階段, row), room.UnitInfos(DiagramRoom.UnitInfoTypes.当該住戸への経路_共用階段))
            ' The route and partition checkboxes map one-to-one to UnitInfos entries, and SaveItem
            ' reads the same six back.
            ElTabelleTools.SetCellCheckBoxValue(.Item(SheetCols.当該住戸への経路_共用廊下, row), room.UnitInfos(DiagramRoom.UnitInfoTypes.当該住戸への経路_共用廊下))
            ElTabelleTools.SetCellCheckBoxValue(.Item(SheetCols.当該住戸への経路_エレベーター, row), room.UnitInfos(DiagramRoom.UnitInfoTypes.当該住戸への経路_エレベーター))

            ' 界壁・界床の有無
            ElTabelleTools.SetCellCheckBoxValue(.Item(SheetCols.界壁_界床の有無_界壁, row), room.UnitInfos(DiagramRoom.UnitInfoTypes.界壁_界床の有無_界壁))
            ElTabelleTools.SetCellCheckBoxValue(.Item(SheetCols.界壁_界床の有無_界床_上階, row), room.UnitInfos(DiagramRoom.UnitInfoTypes.界壁_界床の有無_界床_上階))
            ElTabelleTools.SetCellCheckBoxValue(.Item(SheetCols.界壁_界床の有無_界床_下階, row), room.UnitInfos(DiagramRoom.UnitInfoTypes.界壁_界床の有無_界床_下階))

            ' 特定測定物資
            If Me._isConstructionMode Then
                ' 空気環境のチェック
                Dim Air_sel As Boolean = False
                ' The Contains check avoids indexing a missing key; a missing 空気6_3 entry counts
                ' as not selected.
                If room.EvaluationItemSelectedStates.Contains(EvaluationItemTypeKeys.空気6_3) Then
                    Air_sel = room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.空気6_3).Selected
                End If
                ' The Cell* assignments below apply to this range, which is this row's four
                ' substance cells.
                .CellRange = New Range(SheetCols.特定測定物質_トルエン, row, SheetCols.特定測定物質_スチレン, row)

                If Air_sel Then
                    ElTabelleTools.SetCellCheckBoxValue(.Item(SheetCols.特定測定物質_トルエン, row), If(Air_sel, room.SpecificMaterials(DiagramRoom.SpecificMaterialTypes.トルエン), False))
                    ElTabelleTools.SetCellCheckBoxValue(.Item(SheetCols.特定測定物質_キシレン, row), If(Air_sel, room.SpecificMaterials(DiagramRoom.SpecificMaterialTypes.キシレン), False))
                    ' The ベンゼン column is filled from the エチルベンゼン entry. SaveItem writes none of
                    ' these four columns back.
                    ElTabelleTools.SetCellCheckBoxValue(.Item(SheetCols.特定測定物質_ベンゼン, row), If(Air_sel, room.SpecificMaterials(DiagramRoom.SpecificMaterialTypes.エチルベンゼン), False))
                    ElTabelleTools.SetCellCheckBoxValue(.Item(SheetCols.特定測定物質_スチレン, row), If(Air_sel, room.SpecificMaterials(DiagramRoom.SpecificMaterialTypes.スチレン), False))
                    .CellBackColor = ZALLALORConstants.LockedCellColor
                Else
                    ' When 空気6_3 is not selected, the checkboxes are replaced by blank text cells
                    ' on the control color.
                    .CellEditor = New Editors.TextEditor
                    .CellValue = ""
                    .CellBackColor = System.Drawing.SystemColors.Control
                End If
            End If


			' Only values of 2 or more reach here, because _isLongTerm requires that. A value of 4
			' or more gives the certification-form wording, and 2 or 3 give the scale-standard
			' wording.
			If Me._isLongTerm Then
				If CInt(Me._diagramRoot.Document.Properties.TimingOfApplication) >= 4 Then
					LabelLongTermInputAreaExplanation.Text = "※2 認定申請書に記載する各階床面積となります（必要に応じて入力してください）"
				Else
					LabelLongTermInputAreaExplanation.Text = "※2 長期優良住宅の規模基準における床面積を入力してください。（評価書に転記される面積になります）"
				End If
			End If

			' 長期使用構造等面積
			If Me._isLongTerm AndAlso room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.長期要否).Selected Then

                ' A maisonette unit locks and shades the single long-term area; an ordinary unit
                ' shows its LongTermArea.
                sheet.Item(SheetCols.長期使用構造等面積, row).Lock = room.IsMaisonetteUnit()
                If room.IsMaisonetteUnit() Then
                    '長期使用構造等面積は算定しない場合、セルの色を変える
                    sheet.Item(SheetCols.長期使用構造等面積, row).BackColor = SystemColors.Control
                Else
                    .Item(SheetCols.長期使用構造等面積, row).Text = room.LongTermArea
                End If

                ' メゾネット階1
                sheet.Item(SheetCols.メゾネット階1, row).Lock = Not room.IsMaisonetteUnit()
                ' メゾネット面積1
                sheet.Item(SheetCols.メゾネット面積1, row).Lock = Not room.IsMaisonetteUnit()
                ' メゾネット階2
                sheet.Item(SheetCols.メゾネット階2, row).Lock = Not room.IsMaisonetteUnit()
                ' メゾネット面積2
                sheet.Item(SheetCols.メゾネット面積2, row).Lock = Not room.IsMaisonetteUnit()
                ' メゾネット階3
                sheet.Item(SheetCols.メゾネット階3, row).Lock = Not room.IsMaisonetteUnit()
                ' メゾネット面積3
                sheet.Item(SheetCols.メゾネット面積3, row).Lock = Not room.IsMaisonetteUnit()

                ' The six maisonette cells are editable and filled only for maisonette units;
                ' otherwise they are locked and shaded.
                If Not room.IsMaisonetteUnit() Then
                    ' メゾネット階1
                    sheet.Item(SheetCols.メゾネット階1, row).BackColor = SystemColors.Control
                    ' メゾネット面積1
                    sheet.Item(SheetCols.メゾネット面積1, row).BackColor = SystemColors.Control
                    ' メゾネット階2
                    sheet.Item(SheetCols.メゾネット階2, row).BackColor = SystemColors.Control
                    ' メゾネット面積2
                    sheet.Item(SheetCols.メゾネット面積2, row).BackColor = SystemColors.Control
                    ' メゾネット階3
                    sheet.Item(SheetCols.メゾネット階3, row).BackColor = SystemColors.Control
                    ' メゾネット面積3
                    sheet.Item(SheetCols.メゾネット面積3, row).BackColor = SystemColors.Control
                Else

                    ' メゾネット階1
                    sheet.Item(SheetCols.メゾネット階1, row).Text = room.MaisonetteFloors(DiagramRoom.MaisonetteTypes.a)
                    ' メゾネット面積1
                    sheet.Item(SheetCols.メゾネット面積1, row).Text = room.MaisonetteAreas(DiagramRoom.MaisonetteTypes.a)
                    ' メゾネット階2
                    sheet.Item(SheetCols.メゾネット階2, row).Text = room.MaisonetteFloors(DiagramRoom.MaisonetteTypes.b)
                    ' メゾネット面積2
                    sheet.Item(SheetCols.メゾネット面積2, row).Text = room.MaisonetteAreas(DiagramRoom.MaisonetteTypes.b)
                    ' メゾネット階3
                    sheet.Item(SheetCols.メゾネット階3, row).Text = room.MaisonetteFloors(DiagramRoom.MaisonetteTypes.c)
                    ' メゾネット面積3
                    sheet.Item(SheetCols.メゾネット面積3, row).Text = room.MaisonetteAreas(DiagramRoom.MaisonetteTypes.c)
                End If
            Else
                ' Rooms outside long-term mode, or not needing 長期要否, get columns 長期使用構造等面積 through
                ' メゾネット面積3 shaded and locked.
                sheet.CellRange = New Range(SheetCols.長期使用構造等面積, row, SheetCols.メゾネット面積3, row)
                sheet.CellBackColor = System.Drawing.SystemColors.Control
                sheet.CellLock = True
            End If

            ' Copies the type name and unit number into the right-hand columns from the cells just
            ' written.
            .Item(SheetCols.タイプ名右, row).Text = .Item(SheetCols.タイプ名, row).Text
            .Item(SheetCols.住戸番号右, row).Text = .Item(SheetCols.住戸番号, row).Text

        End With
		' Sheet の表示更新の抑止を解除する。
		ElTabelleTools.EndUpdate(sheet, isSheetSuspended)	' ElTabelleTools.EndUpdate() は ElTabelumDialog を継承するフォームでは呼ばないようにする。
		' Re-attached only after the row is complete, so each load leaves exactly one
		' subscription.
		AddHandler _sheet.ValueChanged, AddressOf Me._sheet_ValueChanged
	End Sub


	''' <summary>
	''' Walks rows in their current sorted order. Each row's Tag supplies the room, so sorting never
	''' mismatches a row with the wrong room.
	''' </summary>
	Protected Sub SaveDatas()

		Dim sheet As Sheet = Me._sheet

		Dim row As Integer
		For row = 0 To sheet.MaxRows - 1
			Me.SaveItem(sheet, row, DirectCast(sheet.Rows(row).Tag, DiagramRoom))
		Next row

	End Sub

	''' <summary>
	''' Writes back only the editable values. The type name, unit number, floor, balcony total and
	''' the substance flags are not written.
	''' </summary>
	Protected Sub SaveItem(ByVal sheet As Sheet, ByVal row As Integer, ByVal room As DiagramRoom)

		' 住戸の床面積
        room.UnitFloorArea = sheet.Item(SheetCols.住戸の床面積, row).Text

        '住戸の居室面積
        If sheet.Item(SheetCols.住戸の居室面積, row).Lock = False Then
            ' A locked living-room cell holds a derived area, so it is skipped.
            room.LivingRoomArea = sheet.Item(SheetCols.住戸の居室面積, row).Text
        End If

        ' バルコニー面積等
        room.BalconyAreas(DiagramRoom.BalconyAreaTypes.a) = sheet.Item(SheetCols.バルコニー等専用部分の面積1, row).Text
		room.BalconyAreas(DiagramRoom.BalconyAreaTypes.b) = sheet.Item(SheetCols.バルコニー等専用部分の面積2, row).Text
		room.BalconyAreas(DiagramRoom.BalconyAreaTypes.c) = sheet.Item(SheetCols.バルコニー等専用部分の面積3, row).Text

		' 当該住戸への経路
		room.UnitInfos(DiagramRoom.UnitInfoTypes.当該住戸への経路_共用階段) = ElTabelleTools.GetCellCheckBoxStatus(sheet.Item(SheetCols.当該住戸への経路_共用階段, row))
		room.UnitInfos(DiagramRoom.UnitInfoTypes.当該住戸への経路_共用廊下) = ElTabelleTools.GetCellCheckBoxStatus(sheet.Item(SheetCols.当該住戸への経路_共用廊下, row))
		room.UnitInfos(DiagramRoom.UnitInfoTypes.当該住戸への経路_エレベーター) = ElTabelleTools.GetCellCheckBoxStatus(sheet.Item(SheetCols.当該住戸への経路_エレベーター, row))

		' 界壁・界床の有無
		room.UnitInfos(DiagramRoom.UnitInfoTypes.界壁_界床の有無_界壁) = ElTabelleTools.GetCellCheckBoxStatus(sheet.Item(SheetCols.界壁_界床の有無_界壁, row))
		room.UnitInfos(DiagramRoom.UnitInfoTypes.界壁_界床の有無_界床_上階) = ElTabelleTools.GetCellCheckBoxStatus(sheet.Item(SheetCols.界壁_界床の有無_界床_上階, row))
		room.UnitInfos(DiagramRoom.UnitInfoTypes.界壁_界床の有無_界床_下階) = ElTabelleTools.GetCellCheckBoxStatus(sheet.Item(SheetCols.界壁_界床の有無_界床_下階, row))

        ' The same condition as LoadItem uses, so only rows whose long-term cells were unlocked
        ' are saved.
        If Me._isLongTerm AndAlso room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.長期要否).Selected Then
            ' Only the cells that LoadItem filled for this row are written back: the single area
            ' for ordinary units, or the floors and areas for maisonette units.
            If Not room.IsMaisonetteUnit() Then
                room.LongTermArea = sheet.Item(SheetCols.長期使用構造等面積, row).Text
            Else
                room.MaisonetteFloors(DiagramRoom.MaisonetteTypes.a) = sheet.Item(SheetCols.メゾネット階1, row).Text
                room.MaisonetteAreas(DiagramRoom.MaisonetteTypes.a) = sheet.Item(SheetCols.メゾネット面積1, row).Text
                room.MaisonetteFloors(DiagramRoom.MaisonetteTypes.b) = sheet.Item(SheetCols.メゾネット階2, row).Text
                room.MaisonetteAreas(DiagramRoom.MaisonetteTypes.b) = sheet.Item(SheetCols.メゾネット面積2, row).Text
                room.MaisonetteFloors(DiagramRoom.MaisonetteTypes.c) = sheet.Item(SheetCols.メゾネット階3, row).Text
                room.MaisonetteAreas(DiagramRoom.MaisonetteTypes.c) = sheet.Item(SheetCols.メゾネット面積3, row).Text
            End If
        End If

	End Sub

	''' <summary>
	''' Writes all rows back to their rooms.
	''' </summary>
	Private Sub _okButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _okButton.Click
		Me.SaveDatas()
	End Sub

	''' <summary>
	''' Only the three balcony columns are handled. If writing the total raises this event again,
	''' its column matches no Case.
	''' </summary>
	Private Sub _sheet_ValueChanged(ByVal sender As Object, ByVal e As ValueChangedEventArgs)
		Dim sheet As Sheet = DirectCast(sender, Sheet)
		Dim col As Integer = e.Position.Column
		Dim row As Integer = e.Position.Row

		Select Case col

			Case SheetCols.バルコニー等専用部分の面積1, _
				SheetCols.バルコニー等専用部分の面積2, _
				SheetCols.バルコニー等専用部分の面積3

				' バルコニー類の合計を再集計する。
				Dim room As DiagramRoom = New DiagramRoom(Nothing, 0)
				' A throwaway DiagramRoom is used to reuse TotalBalconyArea without changing the
				' real room before saving.
				room.BalconyAreas(DiagramRoom.BalconyAreaTypes.a) = sheet.Item(SheetCols.バルコニー等専用部分の面積1, row).Text
				room.BalconyAreas(DiagramRoom.BalconyAreaTypes.b) = sheet.Item(SheetCols.バルコニー等専用部分の面積2, row).Text
				room.BalconyAreas(DiagramRoom.BalconyAreaTypes.c) = sheet.Item(SheetCols.バルコニー等専用部分の面積3, row).Text
				sheet.Item(SheetCols.バルコニー等専用部分の面積_合計, row).Text = room.TotalBalconyArea

		End Select
	End Sub

	''' <summary>
	''' Switching radio buttons raises CheckedChanged on both. The Checked test lets only the newly
	''' checked one re-sort, so each switch sorts once.
	''' </summary>
	Private Sub OrderChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _orderByUnit.CheckedChanged, _orderByType.CheckedChanged
		If DirectCast(sender, System.Windows.Forms.RadioButton).Checked Then Me.SetRoomOrder(Me._sheet, Me._diagramRoot, Me._orderByType.Checked)
	End Sub


	''' <summary>
	''' Numbers rows in the chosen room order and sorts by that number. An empty or unloaded diagram
	''' is ignored.
	''' </summary>
	Protected Sub SetRoomOrder(ByVal sheet As Sheet, ByVal diagramRoot As DiagramRoot, ByVal isOrderByTypeName As Boolean)
		If diagramRoot Is Nothing Then Exit Sub

		Dim roomList As IEnumerable(Of DiagramRoom) = Nothing

		If isOrderByTypeName Then
			roomList = diagramRoot.Rooms.ToOrderByTypeNameItems()
		Else
			roomList = diagramRoot.Rooms.ToOrderItems()
		End If

		Dim i As Integer = 0
        ' Counts the digits of MaxRows for zero-padding. For 120, the loop gives 12 and then 1, so
        ' digit is 3 and the values run "000" to "119". The padding keeps "010" after "009" in the
        ' text sort.
        Dim digit As Integer = 1
        Dim j As Integer = sheet.MaxRows
        Do While j >= 10
            digit += 1
            j \= 10
        Loop

		' The order lists all rooms. Rooms without a row match nothing and do not advance i, so
		' the numbers stay consecutive.
		For Each room As DiagramRoom In roomList
            For row As Integer = 0 To sheet.MaxRows - 1
                ' Is compares references, so a row matches only the exact room instance stored by
                ' LoadItem.
                If sheet.Rows(row).Tag Is room Then
                    sheet.Item(SheetCols.ソート順, row).Value = i.ToString(New String("0"c, digit))
                    i += 1
                    Exit For
                End If
            Next row
        Next

		' Sorts the rows by the padded numbers, ascending.
		Dim sortItem As SortItem = New SortItem(SheetCols.ソート順, False, SortOrder.Ascending)
		Dim sortItemList(0) As SortItem : sortItemList(0) = sortItem
		sheet.Sort(sortItemList)
	End Sub

    Private Sub DiagramUnitTableDialog_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only closes started by the user prompt to save. Answering No leaves the rooms as they
        ' were, apart from any living-room areas LoadItem derived.
        If e.CloseReason = CloseReason.UserClosing Then
            If MessageBox.Show("入力した内容を保存しますか?", System.Windows.Forms.Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                SaveDatas()
            End If
        End If
    End Sub
#End Region

End Class
End Namespace
