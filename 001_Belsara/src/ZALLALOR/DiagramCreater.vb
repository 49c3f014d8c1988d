' Runs the page where floors and unit cells of a building diagram are edited: a floor sheet lists
' the floors, and a grid editor draws one row of cells per floor. The constructor binds the page
' to the active document's DiagramRoot, builds the drawing editor and four drawing styles, and
' attaches a Command object to every toolbar item's Tag. Sheet edits pass through
' ValueChangedOfFloorSheet, which records undo, updates the DiagramFloor stored in the row's Tag,
' reloads that row and redraws. Commands run through toolButtonAndMenu_Click, which listens to
' DiagramRoot.Changed only while the command runs, so a change triggers one full refresh. Drawing
' page events keep rooms and drawing styles matched to the drawing items, and StorePage reconciles
' evaluation selections and gateway floor conflicts on the way out.
Imports GrapeCity.Win
Imports GrapeCity.Win.ElTabelleSheet
Imports Belsara.BaseCollections
Imports Belsara.CommonDataObjects
Imports Belsara.DocumentObjects
Imports Belsara.ElTabelle
Imports Belsara.ElTabelle.UI
Imports Belsara.ElTabelleDrawings
Imports Belsara.FixedDataObjects
Imports Belsara.Utilitys

Namespace ZALLALOR
''' <summary>
''' A work page inside a container form. The parameterless constructor exists for the form designer.
''' The two-argument constructor binds the page to the active document's diagram and wires all
''' events.
''' </summary>
Public Class DiagramCreater
    Inherits UnitWorkPageFormBase

#Region "メンバー"

    ''' <summary>
    ''' Limits shared with other code. MaxFloorCount is passed to the build-floors dialog in
    ''' PageActivated as the upper bound on floors.
    ''' </summary>
    Public Class Constants
        ''' <summary>
        ''' 1階当たりの最大列数の値を保持するデータメンバです
        ''' </summary>
        Public Shared ReadOnly MaxColCountPerFloor As Integer = 99
        ''' <summary>
        ''' 1物件当たりの最大階数の値を保持するデータメンバです
        ''' </summary>
        Public Shared ReadOnly MaxFloorCount As Integer = 100
    End Class

    ''' <summary>
    ''' Wraps a room to copy from. When a drawing item is added with this as its argument,
    ''' _drawingPage_ItemAdded imports the room's settings into the new room and then blanks the
    ''' unit number so the copy does not reuse it.
    ''' </summary>
    Public Class SourceRoomArgument
        Public Room As DiagramRoom = Nothing

        Public Sub New(ByVal sourceRoom As DiagramRoom)
            Me.Room = sourceRoom
        End Sub
    End Class

    ''' <summary>
    ''' Keys for the per-floor gateway flags that StorePage reads from a group's unit security
    ''' document. Value 1 pairs with the オフセットフロア flag, and 2 to 4 pair with the 階N_建物出入口階 flags.
    ''' </summary>
    Private Enum FloorNames
        階１ = 1
        階２ = 2
        階３ = 3
        階４ = 4
    End Enum

    ''' <summary>
    ''' Column indexes of _floorSheet. LoadFloor writes the same columns by literal numbers 0 to 5,
    ''' so renumbering these members needs matching edits there.
    ''' </summary>
    Private Enum FloorSheetCols
        ''' <summary>
        ''' 階列を示す列番号です
        ''' </summary>
        階 = 0
        ''' <summary>
        ''' 右階階列を示す列番号です
        ''' </summary>
        右階 = 1
        ''' <summary>
        ''' 列数列を示す列番号です
        ''' </summary>
        列数 = 2
        ''' <summary>
        ''' 住戸数列を示す列番号です
        ''' </summary>
        住戸数 = 3
        ''' <summary>
        ''' 避難階列を示す列番号です
        ''' </summary>
        避難階 = 4
        ''' <summary>
        ''' 建物出入口階列を示す列番号です
        ''' </summary>
        建物出入口階 = 5
    End Enum

    ''' <summary>
    ''' (ツールバーとメニューを構成する)ツールストリップアイテムのコレクションを示すメンバです。
    ''' </summary>
    Private _toolStripItems As List(Of ToolStripItem) = Nothing

    ''' <summary>
    ''' 住戸構成図のルートを示すメンバです。
    ''' </summary>
    Private _diagramRoot As DiagramRoot = Nothing

    ''' <summary>
    ''' Raises the paste, clear, row insert, row delete and row paste events that bracket bulk edits
    ''' of the floor sheet.
    ''' </summary>
    Private WithEvents _em As Belsara.ElTabelle.EditManager = Nothing
    ''' <summary>
    ''' Raises ItemAdded, ItemRemoving and the merge events that keep rooms and styles in step with
    ''' the drawn cells.
    ''' </summary>
    Private WithEvents _drawingPage As DiagramDrawingPage = Nothing
    ''' <summary>
    ''' Owns the grid, the zoom and the list of drawing styles. It is created in the constructor and
    ''' is editable only while the document is not evaluated.
    ''' </summary>
    Private WithEvents _drawingEditer As DiagramDrawingEditer = Nothing
    ''' <summary>
    ''' The editor's own grid, held here only so its mouse events can be handled with Handles
    ''' clauses.
    ''' </summary>
    Private WithEvents _drawingGrid As C1.Win.C1FlexGrid.C1FlexGrid = Nothing

    ''' <summary>
    ''' Style for evaluated units, the only one with a non-window back color. GetDrawingStyle maps
    ''' each room to at most one of these four styles.
    ''' </summary>
    Private _unitDrawingStyle As DiagramDrawingStyle = Nothing
    ''' <summary>
    ''' Style for units marked as not evaluated.
    ''' </summary>
    Private _nonEvaluateUnitDrawingStyle As DiagramDrawingStyle = Nothing
    ''' <summary>
    ''' Style for rooms of type 住戸以外.
    ''' </summary>
    Private _nonUnitRoomDrawingStyle As DiagramDrawingStyle = Nothing
    ''' <summary>
    ''' Style for other room types that keep their frame border. Rooms without a frame border get no
    ''' style at all.
    ''' </summary>
    Private _spaceDrawingStyle As DiagramDrawingStyle = Nothing

    ''' <summary>
    ''' Holds what BeginUpdate returned in SheetCellPasting until SheetCellPasted passes it back to
    ''' EndUpdate, so the sheet returns to its earlier update state.
    ''' </summary>
    Private _beginUpdateStatusOfSheetCellPasting As Boolean = False
    ''' <summary>
    ''' Same role as the paste flag, for the SheetCellClearing and SheetCellCleared pair.
    ''' </summary>
    Private _beginUpdateStatusOfSheetCellClearing As Boolean = False

#End Region

    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Everything from here on assumes appRoot.ActiveDocument already has a DiagramRoot, since each
    ''' drawing object is taken from it.
    ''' </summary>
    Public Sub New(ByVal appRoot As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(appRoot, containerKeyValue)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        Me.InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。

        'コントロールの初期化
        _diagramRoot = appRoot.ActiveDocument.DiagramRoot
        ' Assigning the WithEvents field hooks the _em_ handlers below to the base class's edit
        ' manager.
        _em = Me.EditManager

        '---ストラクチャーの初期化
        Me._toolStrip.Renderer = New CustomizedRenderer(New CustomizedColorTable)
        Me._roomToolStrip.Renderer = New CustomizedRenderer(New CustomizedColorTable)

        'DrawingEditer作成
        _drawingPage = _diagramRoot.DrawingPage
        ' The third argument makes the editor editable only while the document has not been
        ' evaluated.
        _drawingEditer = New DiagramDrawingEditer(_diagramRoot.DrawingPage, _
                                                  CType(Me._drawingPanel, Control), _
                                                  Not _document.Properties.Evaluated, _
          DiagramDrawingEditer.ZoomModes.通常)
        ' The third constructor argument is True for all four styles, and only this style gets a
        ' distinct back color. That lets evaluated units stand out from not-evaluated units,
        ' non-unit rooms and spaces.
        Me._unitDrawingStyle = New DiagramDrawingStyle(Color.Lavender, _
                                                        SystemColors.WindowText, True)
        Me._unitDrawingStyle.DisabledBackColor = SystemColors.Window
        Me._unitDrawingStyle.DisabledTextColor = SystemColors.GrayText

        _nonEvaluateUnitDrawingStyle = New DiagramDrawingStyle(SystemColors.Window, _
                                                                SystemColors.WindowText, True)
        _nonEvaluateUnitDrawingStyle.DisabledBackColor = SystemColors.Window
        _nonEvaluateUnitDrawingStyle.DisabledTextColor = SystemColors.GrayText

        _nonUnitRoomDrawingStyle = New DiagramDrawingStyle(SystemColors.Window, _
                                                            SystemColors.WindowText, True)
        _nonUnitRoomDrawingStyle.DisabledBackColor = SystemColors.Window
        _nonUnitRoomDrawingStyle.DisabledTextColor = SystemColors.GrayText

        _spaceDrawingStyle = New DiagramDrawingStyle(SystemColors.Window, _
                                                      SystemColors.WindowText, True)
        _spaceDrawingStyle.DisabledBackColor = SystemColors.Window
        _spaceDrawingStyle.DisabledTextColor = SystemColors.GrayText


        ' The styles must be registered before RefreshDrawingStyle runs, because that method
        ' clears and refills only the styles in DrawingStyles.
        _drawingEditer.DrawingStyles.Add(Me._unitDrawingStyle)
        _drawingEditer.DrawingStyles.Add(Me._nonEvaluateUnitDrawingStyle)
        _drawingEditer.DrawingStyles.Add(Me._nonUnitRoomDrawingStyle)
        _drawingEditer.DrawingStyles.Add(Me._spaceDrawingStyle)
        ' Sorts every existing room's drawing items into the style chosen by GetDrawingStyle.
        RefreshDrawingStyle()


        ' Read after the editor exists, so the Handles clauses on _drawingGrid attach to the real
        ' grid.
        _drawingGrid = _drawingEditer.Grid

        '_floorSheetの初期化 
        Me._floorSheet.RowHeaders.GetColumn(0).CaptionFormat = ""

        '---イベントハンドラの設定
        AddHandler _floorSheet.CellNotify, AddressOf _floorSheet_CellNotify
        ' Added by hand instead of with Handles, because LoadFloor removes and re-adds this
        ' handler around its own writes to the sheet.
        AddHandler _floorSheet.ValueChanged, AddressOf _floorSheet_ValueChanged

        'ツールストリップの初期化 
        InitializeToolStrip()

        ' Points context help for this page at the 住戸構成図の作成 topic.
        appRoot.SetHelpTopic(Me, HelpTopicIDs.住戸構成図の作成)
    End Sub

    ''' <summary>
    ''' Reloads the whole page from the document and runs before the page is shown.
    ''' </summary>
    Public Overrides Sub RefreshPage()
        MyBase.RefreshPage()

        ' Clears undo history so no earlier step can be undone into the reloaded state.
        _diagramRoot.UndoManager.Clear()

        ' Builds the common data file path from the configured folder, the fixed file name and the
        ' default extension, then opens it.
        Dim filename As String = _root.AppConfig.CommonFilePath & "\" & Belsara.CommonDataObjects.CommonData.CommonFileName & Belsara.CommonDataObjects.CommonData.DefaultFileExtension
        _root.CommonData.Open(filename)

        ' For projects not in 新規 mode, rooms not listed as modify targets are disabled before
        ' anything is drawn.
        If Me._document.Properties.ProjectFileMode <> ProjectFileModeKeys.新規 Then
            Me.InitializeModifyRooms(Me._diagramRoot)
        End If

        ' The order matters. Visibility and caption come first, then the panel width is measured
        ' with the right floor column already shown or hidden, then rows are filled, totalled and
        ' drawn, and finally the toolbar state follows the loaded data.
        LoadFloorsVisible()
        RefreshPanesSize()
        LoadFloors()
        LoadFloorTotal()
        DrawDrawingPage()
        RefreshToolStrip()

    End Sub

    ''' <summary>
    ''' Offers to create the floors the first time a new, unevaluated project with no floors is
    ''' opened.
    ''' </summary>
    Public Overrides Sub PageActivated()
        MyBase.PageActivated()

        If Not _document.Properties.Evaluated AndAlso _
           Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then
            If Me._diagramRoot.Floors.Count = 0 Then
                '階が１つもない場合、階の作成を行う。

                _diagramRoot.UndoManager.Record()

                ' The default floor counts come from the application's 地上 and 地下 values, and the
                ' default cells per floor come from the drawing page constant.
                Dim groundFloorCount As Integer = ConvertValue.ToInt(Me._document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地上))
                Dim undergroundFloorCount As Integer = ConvertValue.ToInt(Me._document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地下))
                Dim colCountPerFloor As Integer = DiagramDrawingPage.Constants.DefaultRowItemCount

                Dim dialog As New DiagramBuildFloorsDialog(_root, groundFloorCount, undergroundFloorCount, colCountPerFloor, Constants.MaxFloorCount)
                If dialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Me._diagramRoot.UndoManager.RegistRecord()

                    Me.Cursor = Cursors.WaitCursor
                    ' BuildFloors returns False when no floor was created, for example with 0
                    ' ground and 0 underground floors. In that case the sheet and drawing are left
                    ' as they were.
                    If BuildFloors(dialog.GroundFloorCount, dialog.UndergroundFloorCount, dialog.ColCountPerFloor, dialog.FloorNameAddText) Then
                        LoadFloors()
                        LoadFloorTotal()
                        DrawDrawingPage()
                        ' Puts the sheet cursor on the first floor cell and selects the
                        ' bottom-left cell of the drawing, which is the lowest floor's first cell.
                        _floorSheet.ActivePosition = New Position(0, 0)
                        _drawingEditer.Grid.Select(_drawingEditer.AllItemRange.BottomRow, _drawingEditer.AllItemRange.LeftCol)
                    End If

                    ' Copies the document's evaluation item selections into every valid unit, but
                    ' only for items the unit's own selection set contains.
                    If Me._diagramRoot.Rooms IsNot Nothing AndAlso Me._diagramRoot.Rooms.Count > 0 Then
                        '住戸の同期
                        Dim evaluationItemArray As Array = [Enum].GetValues(GetType(EvaluationItemTypeKeys))
                        Dim validUnits As DiagramRoom() = Me._diagramRoot.Rooms.ToValidUnits
                        For i As Integer = 0 To validUnits.Length - 1
                            Dim room As DiagramRoom = validUnits(i)
                            For Each evaluationItemType As EvaluationItemTypeKeys In evaluationItemArray
                                If room.EvaluationItemSelectedStates.Contains(evaluationItemType) Then
                                    room.EvaluationItemSelectedStates(evaluationItemType).Selected = Me._document.EvaluationItemSelectedStates(evaluationItemType).Selected
                                End If
                            Next
                        Next
                    End If
                    Me.Cursor = Cursors.Default
                    RefreshToolStrip()
                End If
                ' Disposed whether or not the user pressed OK.
                dialog.Dispose()
            End If
            ' Focuses the floor sheet whenever the page opens for a new, unevaluated project, even
            ' if floors already existed.
            Me._floorSheet.Select()
        End If

    End Sub

    ''' <summary>
    ''' Runs when the page is left. It pushes document-level evaluation selections into units still
    ''' at their initial state, then removes units from security groups whose gateway floor settings
    ''' conflict.
    ''' </summary>
    Public Overrides Sub StorePage()
        MyBase.StorePage()

        If _document.DiagramRoot.Rooms.ToValidUnits.Count > 0 Then
            '評価項目選択状態を変数に退避
            Dim tempEvaluationItemSelectedStates As New EvaluationItemSelectedStates(_document)
            For Each room As DiagramRoom In _document.DiagramRoot.Rooms.ToValidUnits
                '評価項目選択状態の比較
                Dim docSameFlg As Boolean = room.EvaluationItemSelectedStates.IsEquals(tempEvaluationItemSelectedStates)
                Dim docSameFlg2 As Boolean = room.EvaluationItemSelectedStates.IsEquals(_document.EvaluationItemSelectedStates)

                If docSameFlg = True And docSameFlg2 = False Then
                    '住戸に全体の選択状態を渡す

                    '評価項目で有効な値の項目を選択
                    Dim evaluationItemArray As Array = [Enum].GetValues(GetType(EvaluationItemTypeKeys))
                    For Each evaluationItemType As EvaluationItemTypeKeys In evaluationItemArray
                        If room.EvaluationItemSelectedStates.Contains(evaluationItemType) Then
                            room.EvaluationItemSelectedStates(evaluationItemType).Selected = Me._document.EvaluationItemSelectedStates(evaluationItemType).Selected
                        End If
                    Next
                End If
            Next
            '退避領域破棄
            _document.RefreshGroupDocumentSelection()
            tempEvaluationItemSelectedStates.Dispose()

            '建物出入口階を割り当てれている住戸では建物出入口階の設定に
            '矛盾がある場合、いったん設計内容割り当てを削除する
            If Me._document.UnitSecurity IsNot Nothing AndAlso _
               Me._document.UnitSecurity.Groups.Count > 0 Then

                Dim conflateUnitCollection As New Dictionary(Of String, DiagramRoom)
                Dim conflateUnitGroupList As New List(Of Group)
                For Each grp As Group In Me._document.UnitSecurity.Groups
                    ' Activating the group comes first, because grp.Document.UnitSecurity is read
                    ' right after.
                    grp.Activate()
                    Dim FlgUnitCount As Boolean = False
                    If grp.UnitList.Count > 0 Then
                        Dim us As DocumentUnitSecurity = grp.Document.UnitSecurity
                        ' Maps floor level 1 to 4 to the group's gateway flag for that level.
                        ' Level 1 uses the オフセットフロア flag.
                        Dim flooArry As New Dictionary(Of FloorNames, Boolean)

                        Dim tempFlg As Boolean = False

                        tempFlg = us.GetBoolValue(DocumentUnitSecurityKeys.オフセットフロア)
                        flooArry.Add(FloorNames.階１, tempFlg)

                        tempFlg = us.GetBoolValue(DocumentUnitSecurityKeys.階2_建物出入口階)
                        flooArry.Add(FloorNames.階２, tempFlg)

                        tempFlg = us.GetBoolValue(DocumentUnitSecurityKeys.階3_建物出入口階)
                        flooArry.Add(FloorNames.階３, tempFlg)

                        tempFlg = us.GetBoolValue(DocumentUnitSecurityKeys.階4_建物出入口階)
                        flooArry.Add(FloorNames.階４, tempFlg)

                        For Each room As DiagramRoom In grp.UnitList
                            ' Only units with 防犯10_1 selected are checked. Every other unit keeps
                            ' its group assignment.
                            If room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.防犯10_1).Selected Then
                                '建物出入口階の判定

                                Dim conflateFlg As Boolean = False
                                '住戸が実在する階数を判断し、その出入口階指定の判定に用いる
                                Select Case room.Floors.Count
                                    ' A conflict exists when the unit's lower entrance flag and
                                    ' the group's level-1 flag disagree. For example, True Xor
                                    ' False gives True.
                                    Case 1  '１階の住戸
                                        conflateFlg = room.IsGatewayFloorList(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関) Xor flooArry.Item(FloorNames.階１)
                                    Case 2  '２階の住戸
                                        ' innerFloolArry is always False, so False Xor a Xor b
                                        ' equals a Xor b. Each branch flags a conflict when the
                                        ' unit's flag and the group's flag for that level differ.
                                        Dim innerFloolArry As Boolean = False
                                        ' Example: a two-floor unit whose 上階玄関 is True in a group
                                        ' whose 階2 flag is False gives True and is flagged, even
                                        ' if level 1 matches.
                                        If innerFloolArry Xor room.IsGatewayFloorList(DiagramRoom.MaisonetteUnitDoorPositions.上階玄関) Xor flooArry.Item(FloorNames.階２) Then
                                            conflateFlg = True
                                        ElseIf innerFloolArry Xor room.IsGatewayFloorList(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関) Xor flooArry.Item(FloorNames.階１) Then
                                            conflateFlg = True
                                        End If
                                    Case 3  '３階の住戸
                                        Dim innerFloolArry As Boolean = False
                                        ' Three-floor unit: levels 3, 2 and 1 are paired with
                                        ' 上階玄関, 中間階玄関 and 下階玄関.
                                        If innerFloolArry Xor room.IsGatewayFloorList(DiagramRoom.MaisonetteUnitDoorPositions.上階玄関) Xor flooArry.Item(FloorNames.階３) Then
                                            conflateFlg = True
                                        ElseIf innerFloolArry Xor room.IsGatewayFloorList(DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関) Xor flooArry.Item(FloorNames.階２) Then
                                            conflateFlg = True
                                        ElseIf innerFloolArry Xor room.IsGatewayFloorList(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関) Xor flooArry.Item(FloorNames.階１) Then
                                            conflateFlg = True
                                        End If
                                    Case 4  '４階の住戸
                                        Dim innerFloolArry As Boolean = False
                                        ' Four-floor unit: levels 4, 3, 2 and 1 are paired with
                                        ' 上階玄関, 中間階玄関2, 中間階玄関1 and 下階玄関.
                                        If innerFloolArry Xor room.IsGatewayFloorList(DiagramRoom.MaisonetteUnitDoorPositions.上階玄関) Xor flooArry.Item(FloorNames.階４) Then
                                            conflateFlg = True
                                        ElseIf innerFloolArry Xor room.IsGatewayFloorList(DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関2) Xor flooArry.Item(FloorNames.階３) Then
                                            conflateFlg = True
                                        ElseIf innerFloolArry Xor room.IsGatewayFloorList(DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関1) Xor flooArry.Item(FloorNames.階２) Then
                                            conflateFlg = True
                                        ElseIf innerFloolArry Xor room.IsGatewayFloorList(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関) Xor flooArry.Item(FloorNames.階１) Then
                                            conflateFlg = True
                                        End If
                                End Select
                                If conflateFlg Then
                                    ' Keyed by the room's Text, which also fills the warning
                                    ' message. Dictionary.Add rejects a repeated key, so flagged
                                    ' rooms must have distinct texts.
                                    conflateUnitCollection.Add(room.Text, room)
                                    FlgUnitCount = True
                                End If
                            End If
                        Next
                        If FlgUnitCount Then
                            conflateUnitGroupList.Add(grp)
                        End If

                    End If
                Next
                ' The user is warned once, listing every flagged unit, before any assignment is
                ' removed.
                If conflateUnitCollection.Count > 0 AndAlso conflateUnitGroupList.Count > 0 Then
                    Dim mesString As String
                    Dim unitCollectionMsg As String
                    mesString = "住戸の建物出入口階指定と割り当てられている設計内容に" & vbCrLf & _
                                "矛盾があるため、設計内容の割り当てを解除します。" & vbCrLf

                    unitCollectionMsg = "住戸番号：" & String.Join(",", conflateUnitCollection.Keys.ToArray)

                    MessageBox.Show(mesString & unitCollectionMsg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    '設計内容の割り当て解除処理
                    For Each unitDic As KeyValuePair(Of String, DiagramRoom) In conflateUnitCollection
                        For Each grp As Group In conflateUnitGroupList
                            If Not grp.UnitList.Contains(unitDic.Value) Then
                                Continue For
                            End If
                            grp.UnitList.Remove(unitDic.Value)
                            Exit For
                        Next
                    Next
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each item's Tag receives the Command that runs it. The click and selection handlers below
    ''' read that Tag instead of naming the item.
    ''' </summary>
    Protected Sub InitializeToolStrip()

        _undoToolButton.Tag = New DiagramUndoCommand(Nothing, Nothing, _diagramRoot)
        _redoToolButton.Tag = New DiagramRedoCommand(Nothing, Nothing, _diagramRoot)

        _zoomToolComboBox.Tag = New DiagramZoomCommand(Nothing, Nothing, _drawingEditer)
        _zoomInToolButton.Tag = New DiagramZoomInCommand(Nothing, Nothing, _drawingEditer)
        _zoomOutToolButton.Tag = New DiagramZoomOutCommand(Nothing, Nothing, _drawingEditer)

        _allUnitSelectToolButton.Tag = New DiagramAllUnitSelectCommand(Nothing, Nothing, _diagramRoot, _drawingEditer)
        _expJointSettingToolButton.Tag = New DiagramExpJointSettingCommand(Nothing, Nothing, _diagramRoot, _drawingEditer)
        _cellPropertyToolButton.Tag = New DiagramCellPropertyCommand(Nothing, Nothing, _diagramRoot, _drawingEditer)

        '--- _roomToolStripの初期化

        _cellDropDownButton.Tag = New DiagramCellEditCommand(Nothing, Nothing, _document)
        _mergeCellMenuItem.Tag = New DiagramMergeCellCommand(Nothing, Nothing, _diagramRoot, _drawingEditer)
        _divideCellMenuItem.Tag = New DiagramDivideCellCommand(Nothing, Nothing, _diagramRoot, _drawingEditer)
        _unMergeCellMenuItem.Tag = New DiagramUnMergeCellCommand(Nothing, Nothing, _diagramRoot, _drawingEditer)

        _maisonetteUnitDropDownButton.Tag = New DiagramMaisonetteUnitCommand(Nothing, Nothing, _document)
        _maisonetteUnitDoorPosSetTopMenuItem.Tag = New DiagramMaisonetteUnitDoorPosSetCommand(Nothing, Nothing, _diagramRoot, _drawingEditer, DiagramRoom.MaisonetteUnitDoorPositions.上階玄関)
        _maisonetteUnitDoorPosSetMidMenuItem.Tag = New DiagramMaisonetteUnitDoorPosSetCommand(Nothing, Nothing, _diagramRoot, _drawingEditer, DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関)
        _maisonetteUnitDoorPosSetMid2MenuItem.Tag = New DiagramMaisonetteUnitDoorPosSetCommand(Nothing, Nothing, _diagramRoot, _drawingEditer, DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関2)
        _maisonetteUnitDoorPosSetMid1MenuItem.Tag = New DiagramMaisonetteUnitDoorPosSetCommand(Nothing, Nothing, _diagramRoot, _drawingEditer, DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関1)
        _maisonetteUnitDoorPosSetBottomMenuItem.Tag = New DiagramMaisonetteUnitDoorPosSetCommand(Nothing, Nothing, _diagramRoot, _drawingEditer, DiagramRoom.MaisonetteUnitDoorPositions.下階玄関)

        _nonUnitRoomDropDownButton.Tag = New DiagramNonUnitRoomCommand(Nothing, Nothing, _document)
        _nonUnitRoomSettingMenuItem.Tag = New DiagramNonUnitRoomSettingCommand(Nothing, Nothing, _diagramRoot, _drawingEditer)
        _spaceRoomSettingMenuItem.Tag = New DiagramSpaceRoomSettingCommand(Nothing, Nothing, _diagramRoot, _drawingEditer)
        _unitRoomSettingMenuItem.Tag = New DiagramUnitRoomSettingCommand(Nothing, Nothing, _diagramRoot, _drawingEditer)
        _nonUnitRoomNameRegistMenuItem.Tag = New DiagramNonUnitRoomNameRegistCommand(Nothing, Nothing, _root)

        ' The plan type drop-down receives the names menu item and the click handler so it can
        ' fill that item with entries that are dispatched like any other item.
        _planTypeDropDownButton.Tag = New DiagramPlanTypeNameCommand(Nothing, Nothing, _diagramRoot, _drawingEditer, _root, Me._planTypeNamesMenuItem, AddressOf toolButtonAndMenu_Click)
        _planTypeNameInputMenuItem.Tag = New DiagramPlanTypeNameInputCommand(Nothing, Nothing, _diagramRoot, _drawingEditer)
        _planTypeNamesMenuItem.Tag = New DiagramPlanTypeNamesSetCommand(Nothing, Nothing, _diagramRoot, _drawingEditer)
        _planTypeNameDeleteMenuItem.Tag = New DiagramPlanTypeNameDeleteCommand(Nothing, Nothing, _diagramRoot, _drawingEditer)
        _planTypeNameRegistMenuItem.Tag = New DiagramPlanTypeNameRegistCommand(Nothing, Nothing, _root)

        _unitNumberDropDownButton.Tag = New DiagramUnitNumberCommand(Nothing, Nothing, _document)
        _unitNumberAssignmentMenuItem.Tag = New DiagramUnitNumberAssignmentCommand(Nothing, Nothing, _diagramRoot, _drawingEditer)
        _unitNumberInputMenuItem.Tag = New DiagramUnitNumberInputCommand(Nothing, Nothing, _diagramRoot, _drawingEditer)
        _unitNumberDeleteMenuItem.Tag = New DiagramUnitNumberDeleteCommand(Nothing, Nothing, _diagramRoot, _drawingEditer)
        _buildingNumberOrderMenuItem.Tag = New DiagramBuildingNumberOrderCommand(Nothing, Nothing, _diagramRoot)

        _unitNonEvaluateDropDownButton.Tag = New DiagramUnitNonEvaluateCommand(Nothing, Nothing, _document)
        _unitNonEvaluateSettingMenuItem.Tag = New DiagramUnitNonEvaluateSettingCommand(Nothing, Nothing, _diagramRoot, _drawingEditer)
        _unitEvaluateSettingMenuItem.Tag = New DiagramUnitEvaluateSettingCommand(Nothing, Nothing, _diagramRoot, _drawingEditer)

        _unitRelateDataDropDownButton.Tag = New DiagramUnitTableCommand(Nothing, Nothing, _document)
        _unitTableShowMenuItem.Tag = New DiagramUnitTableShowCommand(Nothing, Nothing, _diagramRoot)


        'ToolStripItemリストの初期化
        _toolStripItems = Belsara.CommandObjects.Command.GetToolStripItems(CType(Me, Control))

        'ToolStripItemイベントハンドラの設定
        For Each tsItem As ToolStripItem In _toolStripItems
            Dim button As ToolStripButton = TryCast(tsItem, ToolStripButton)
            Dim menu As ToolStripMenuItem = TryCast(tsItem, ToolStripMenuItem)
            Dim dropDown As ToolStripDropDownItem = TryCast(tsItem, ToolStripDropDownItem)
            Dim comboBox As ToolStripComboBox = TryCast(tsItem, ToolStripComboBox)
            If button IsNot Nothing Then
                AddHandler button.Click, AddressOf toolButtonAndMenu_Click
            ElseIf menu IsNot Nothing Then
                AddHandler menu.Click, AddressOf toolButtonAndMenu_Click
            ElseIf dropDown IsNot Nothing Then
                AddHandler dropDown.DropDownOpening, AddressOf toolButtonAndMenu_Click
            ElseIf comboBox IsNot Nothing Then
                AddHandler comboBox.SelectedIndexChanged, AddressOf toolComboBox_SelectedIndexChanged
                ' Only an editable combo box gets a KeyDown handler, so typed text is applied on
                ' Enter. A drop-down list only reports selection changes.
                If comboBox.DropDownStyle <> ComboBoxStyle.DropDownList Then
                    AddHandler comboBox.KeyDown, AddressOf toolComboBox_KeyDown
                End If
            End If

        Next

    End Sub

    ''' <summary>
    ''' Re-evaluates every collected item through the command layer. It is called after each
    ''' command, sheet edit and selection change.
    ''' </summary>
    Protected Sub RefreshToolStrip()
        Belsara.CommandObjects.Command.RefreshToolStripItems(_toolStripItems)
    End Sub

    ''' <summary>
    ''' Replaces all floors and drawing rows. Ground floors are created top down, then underground
    ''' floors, one sheet row each. Ground 3, underground 2 and text "F" give rows 0 to 4 named 3F,
    ''' 2F, 1F, B1F, B2F.
    ''' </summary>
    Protected Function BuildFloors(ByVal groundFloorCount As Integer, ByVal undergroundFloorCount As Integer, ByVal colCountPerFloor As Integer, ByVal floorNameAddText As String) As Boolean
        '階配列を作成し、_floorSheetへも反映する
        '戻り値が階配列が作成されない時にはFalse

        _diagramRoot.DrawingPage.RowItems.Clear()
        _diagramRoot.Floors.Clear()
        Dim uppderFloor As DiagramFloor = Nothing
        Dim row As Integer = 0
        For i As Integer = groundFloorCount To 1 Step -1
            ' Creation stops once the sheet has no free rows, so floors past MaxRows are not
            ' created and not reported.
            If row >= Me._floorSheet.MaxRows Then
                '行数が多すぎる場合、作成終了
                Exit For
            End If
            ' The previous floor is passed as the upper floor, so each new drawing row is inserted
            ' right after the one above it.
            uppderFloor = CreateFloor(i.ToString & floorNameAddText, row, uppderFloor, colCountPerFloor)
            row += 1
        Next

        For i As Integer = 1 To undergroundFloorCount
            If row >= Me._floorSheet.MaxRows Then
                '行数が多すぎる場合、作成終了
                Exit For
            End If
            uppderFloor = CreateFloor("B" & i.ToString & floorNameAddText, row, uppderFloor, colCountPerFloor)
            row += 1
        Next

        ' Column widths are recalculated once, after all rows exist.
        _diagramRoot.DrawingPage.RefreshAllItemRangeWidth()

        If _diagramRoot.Floors.Count = 0 Then
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' In modify projects, every room is disabled and only the current room of each modify entry is
    ''' enabled again. With no modify entries, rooms stay as they are.
    ''' </summary>
    Protected Sub InitializeModifyRooms(ByVal targetRoot As DiagramRoot)
        If targetRoot.ModifyRooms.Count = 0 Then
            Exit Sub
        End If
        Dim unit As DiagramRoom
        For Each unit In targetRoot.Rooms
            unit.Enabled = False
        Next
        Dim modRoom As ModifyRoom
        For Each modRoom In targetRoot.ModifyRooms
            If modRoom.CurrentRoom IsNot Nothing Then
                modRoom.CurrentRoom.Enabled = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows the sheet to match the drawing page's right floor column setting.
    ''' </summary>
    Protected Sub LoadFloorsVisible()

        ' The handler is detached while Checked is set here, so loading the setting does not
        ' record undo or call this method again.
        RemoveHandler _rightFloorVisibleCheckBox.CheckedChanged, AddressOf Me._rightFloorVisibleCheckBox_CheckedChanged

        Dim beginUpdate As Boolean
        With Me._floorSheet
            ' BeginUpdate's result is handed back to EndUpdate so nested update brackets restore
            ' the state they found.
            beginUpdate = ElTabelleTools.BeginUpdate(_floorSheet)

            '左の階列の場合の見出し
            If Me._drawingPage.RightRowFixedColInfo.Visible Then
                ' The left column is captioned 左/階 only when a right column is shown beside it.
                .ColumnHeaders(0, 0).Caption = "左" & vbNewLine & "階"
            Else
                .ColumnHeaders(0, 0).Caption = "階"
            End If

            '右階列の表示or　非表示
            .Columns(CInt(FloorSheetCols.右階)).Hidden = Not Me._drawingPage.RightRowFixedColInfo.Visible

            '右階表示チェックの表示
            Me._rightFloorVisibleCheckBox.Checked = Me._drawingPage.RightRowFixedColInfo.Visible

            ElTabelleTools.EndUpdate(_floorSheet, beginUpdate)
        End With

        AddHandler _rightFloorVisibleCheckBox.CheckedChanged, AddressOf Me._rightFloorVisibleCheckBox_CheckedChanged

    End Sub

    ''' <summary>
    ''' Sizes the left panel so the whole sheet fits with room for a vertical scroll bar.
    ''' </summary>
    Protected Sub RefreshPanesSize()

        With Me._floorSheet

            'シート幅（スクロールバーなしの状態）
            Dim sheetWidthNoScrollBar As Integer = ElTabelleTools.GetRangeSize(Me._floorSheet, _
                                                                               New Range( _
                                                                               0, _
                                                                               0, _
                                                                               Me._floorSheet.MaxColumns - 1, _
                                                                               Me._floorSheet.MaxRows - 1), _
                                                                               True).Width
            ' Row header widths are added because the measured range covers data cells only.
            For i As Integer = 0 To Me._floorSheet.RowHeaders.MaxColumns - 1
                sheetWidthNoScrollBar += Me._floorSheet.RowHeaders.GetColumn(i).Width
            Next

            'シートのスクロールバーの幅
            Dim scrollBarWidth As Integer = CType(Me._floorSheet, Control).ClientSize.Width - CType(Me._floorSheet, Control).Width

            'シートパネル幅
            Me._leftPanel.Width = sheetWidthNoScrollBar _
                                  + SystemInformation.VerticalScrollBarWidth _
                                  + scrollBarWidth
        End With

    End Sub

    ''' <summary>
    ''' Rebuilds every sheet row from the floors while keeping scroll position and active cell.
    ''' </summary>
    Protected Sub LoadFloors()
        With Me._floorSheet
            Dim beginUpdate As Boolean = ElTabelleTools.BeginUpdate(_floorSheet)

            ' Scroll position and active cell are saved before rows are reset and restored
            ' afterwards, when they were not empty.
            Dim topLeft As Position = .TopLeft
            Dim activeSheetPos As Position = .ActivePosition

            'シート行（データ）を削除（Temp)
            Dim maxRows As Integer = .MaxRows
            ' Setting MaxRows to 0 and back drops all row contents and Tags, so rows of deleted
            ' floors do not keep stale DiagramFloor references.
            .MaxRows = 0
            .MaxRows = maxRows
            .Rows.SetAllRowsHeight(Belsara.ElTabelle.EditManager.BaseRowHeight)

            For Each floor As DiagramFloor In Me._diagramRoot.Floors
                ' LoadFloor writes each floor at its own RowIndex, so the sheet order follows
                ' RowIndex, not the order of the collection.
                LoadFloor(floor)
            Next
            LoadFloorTotal()

            If Not topLeft.IsEmpty Then
                .TopLeft = topLeft
            End If
            If Not activeSheetPos.IsEmpty Then
                .ActivePosition = activeSheetPos
            End If

            ' Evaluated or non-new projects get a fixed sheet. Rows are cut to the floor count,
            ' and every column except 住戸数 is disabled, so floors can be viewed but not edited.
            If Me._document.Properties.Evaluated OrElse _
               Me._document.Properties.ProjectFileMode <> ProjectFileModeKeys.新規 Then
                .MaxRows = Me._diagramRoot.Floors.Count
                .EditType = ElTabelleSheet.EditType.Text
                For Each col As FloorSheetCols In [Enum].GetValues(GetType(FloorSheetCols))
                    If col <> FloorSheetCols.住戸数 Then
                        .CellRange = New Range(CInt(col), 0, CInt(col), .MaxRows - 1, ElTabelleSheet.RangeStyle.Cells)
                        .CellEnabled = False
                    End If
                Next
            End If

            ElTabelleTools.EndUpdate(_floorSheet, beginUpdate)
        End With

    End Sub

    ''' <summary>
    ''' Writes one floor into the sheet row given by its RowIndex and ties the row to the floor
    ''' through the row Tag.
    ''' </summary>
    Protected Sub LoadFloor(ByVal floor As DiagramFloor)
        With Me._floorSheet
            ' Detached so the writes below do not call ValueChangedOfFloorSheet, which would
            ' record undo and redraw for each cell.
            RemoveHandler _floorSheet.ValueChanged, AddressOf Me._floorSheet_ValueChanged

            Dim beginUpdate As Boolean = ElTabelleTools.BeginUpdate(_floorSheet)

            Dim rowIndex As Integer = floor.RowIndex
            Dim clearRange As New Range(0, rowIndex, .MaxColumns - 1, rowIndex, ElTabelleSheet.RangeStyle.Cells)
            ' The Tag link is what ValueChangedOfFloorSheet, SaveAllFloorRow and row deletion use
            ' to find the floor behind a row.
            .Rows.Item(rowIndex).Tag = floor
            .Clear(clearRange, DataTransferMode.All)

            If floor IsNot Nothing Then
                .CellRange = clearRange
                .CellEnabled = True

                .Item(0, rowIndex).Text = floor.Text
                .Item(1, rowIndex).Text = floor.SubText
                .Item(2, rowIndex).Text = floor.ColumnCount.ToString

                .Item(3, rowIndex).Text = floor.ValidUnitCount.ToString

                ' Exit and gateway check boxes can only be set on floors with valid units. On
                ' floors without units they are zeroed and disabled.
                If floor.ValidUnitCount <> 0 Then

                    ElTabelleTools.SetCellCheckBoxValue(.Item(4, rowIndex), floor.ExitFloorCheckState)
                    .Item(4, rowIndex).Enabled = True

                    Dim windowCheckFlagEditor As ElTabelleSheet.Editors.CheckBoxEditor = CType(_floorSheet.Item(5, rowIndex).Editor, ElTabelleSheet.Editors.CheckBoxEditor)
                    ' Three-state display is turned on only when the floor's units disagree
                    ' (Indeterminate). The first user click in CellNotify turns it off again.
                    windowCheckFlagEditor.ThreeState = (floor.GatewayFloorCheckState = Windows.Forms.CheckState.Indeterminate)
                    _floorSheet.Item(5, rowIndex).Editor = windowCheckFlagEditor
                    ElTabelleTools.SetCellCheckBoxValue(.Item(5, rowIndex), floor.GatewayFloorCheckState)
                    .Item(5, rowIndex).Enabled = True
                Else

                    .Item(4, rowIndex).Value = 0
                    .Item(4, rowIndex).Enabled = False

                    .Item(5, rowIndex).Value = 0
                    .Item(5, rowIndex).Enabled = False

                End If
            Else
                .CellRange = clearRange
                .CellEnabled = False

                .Item(3, rowIndex).Text = floor.ValidUnitCount.ToString
                .Item(2, rowIndex).Enabled = True
            End If

            ElTabelleTools.EndUpdate(_floorSheet, beginUpdate)
            AddHandler _floorSheet.ValueChanged, AddressOf Me._floorSheet_ValueChanged

        End With

    End Sub

    ''' <summary>
    ''' Writes the total valid unit count into footer row 2 of the 住戸数 column.
    ''' </summary>
    Protected Sub LoadFloorTotal()
        Me._floorSheet.ColumnFooters.Item(3, 2).Caption = Me._diagramRoot.Rooms.ValidUnitCount.ToString
    End Sub

    ''' <summary>
    ''' Shows a placeholder message instead of the drawing when there are no floors.
    ''' </summary>
    Protected Sub DrawDrawingPage()
        If Me._diagramRoot.Floors.Count = 0 Then
            Me._noneFloorMessageLabel.Visible = True
            Me._drawingEditer.Visible = False
        Else
            Me._drawingEditer.Draw()
            Me._drawingEditer.Visible = True
            Me._noneFloorMessageLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Applies one changed sheet cell to its floor. isActiveCell selects the active cell while
    ''' editing, or the stored cell when the value arrives through ValueChanged.
    ''' </summary>
    Protected Sub ValueChangedOfFloorSheet(ByVal sheet As ElTabelleSheet.Sheet, ByVal cellPosition As Position, ByVal isActiveCell As Boolean)
        ' 基本は-ValueChanged-のロジックを使う
        Dim col As Integer = cellPosition.Column
        Dim row As Integer = cellPosition.Row
        Dim targetCell As ElTabelleSheet.Cell

        If isActiveCell Then
            targetCell = sheet.ActiveCell
        Else
            targetCell = sheet.Item(col, row)
        End If

        Dim floor As DiagramFloor = TryCast(sheet.Rows(row).Tag, DiagramFloor)
        ' 階のない行では、階の列だけを受け付ける（ほかの列は階がないので何もしない）
        If floor Is Nothing AndAlso col <> FloorSheetCols.階 Then Return

        Dim changed As Boolean = False
        Select Case col
            Case FloorSheetCols.階
                ' Each column records undo just before it changes the model. The check box columns
                ' record only when the state really changes.
                Me._diagramRoot.UndoManager.Record(True)
                If floor Is Nothing Then
                    ' The new floor copies the column count of the floor found above it. With none
                    ' found, it uses the drawing page default.
                    Dim upFloor As DiagramFloor = TryCast(ElTabelleTools.GetTagOfUpRowNonNull(sheet, row - 1), DiagramFloor)
                    Dim colCount As Integer
                    If upFloor Is Nothing Then
                        colCount = DiagramDrawingPage.Constants.DefaultRowItemCount
                    Else
                        colCount = upFloor.ColumnCount
                    End If
                    floor = CreateFloor(targetCell.Text, row, upFloor, colCount)
                    ' Tagging the row right away links it, so later cells of this row reach the
                    ' new floor.
                    sheet.Rows(row).Tag = floor
                Else
                    floor.Text = targetCell.Text
                End If
                changed = True
            Case FloorSheetCols.右階
                Me._diagramRoot.UndoManager.Record(True)
                floor.SubText = targetCell.Text
                changed = True
            Case FloorSheetCols.列数
                Me._diagramRoot.UndoManager.Record(True)
                ' Any value below 1, such as 0 or -3, is stored as 1, so a floor always keeps at
                ' least one column.
                Dim colCount As Integer = ConvertValue.ToInt(targetCell.Text)
                If colCount < 1 Then colCount = 1
                floor.ColumnCount = colCount
                changed = True
            Case FloorSheetCols.避難階
                Dim floorLeftState As System.Windows.Forms.CheckState = floor.ExitFloorCheckState
                Dim floorRightState As System.Windows.Forms.CheckState = ElTabelleTools.GetCellCheckBoxState(targetCell)
                ' An Indeterminate click result is turned into the opposite of the floor's current
                ' state: Checked becomes Unchecked and Unchecked becomes Checked. If the floor
                ' itself is Indeterminate, it stays that way.
                If floorRightState = Windows.Forms.CheckState.Indeterminate Then
                    Select Case floorLeftState
                        Case Windows.Forms.CheckState.Checked
                            floorRightState = Windows.Forms.CheckState.Unchecked
                        Case Windows.Forms.CheckState.Unchecked
                            floorRightState = Windows.Forms.CheckState.Checked
                        Case Else
                            '何もしない
                    End Select
                    ' Writes the resolved state back so the active cell shows what was applied.
                    If isActiveCell Then
                        sheet.ActiveCell.Value = floorRightState
                    End If
                End If
                If floorRightState <> floorLeftState Then
                    Me._diagramRoot.UndoManager.Record(True)
                    floor.ExitFloorCheckState = floorRightState
                    changed = True
                End If
            Case FloorSheetCols.建物出入口階
                Dim floorLeftState As System.Windows.Forms.CheckState = floor.GatewayFloorCheckState
                Dim floorRightState As System.Windows.Forms.CheckState = ElTabelleTools.GetCellCheckBoxState(targetCell)
                If floorRightState = Windows.Forms.CheckState.Indeterminate Then
                    Select Case floorLeftState
                        Case Windows.Forms.CheckState.Checked
                            floorRightState = Windows.Forms.CheckState.Unchecked
                        Case Windows.Forms.CheckState.Unchecked
                            floorRightState = Windows.Forms.CheckState.Checked
                        Case Else
                            '何もしない
                    End Select
                    If isActiveCell Then
                        sheet.ActiveCell.Value = floorRightState
                    End If
                End If
                If floorRightState <> floorLeftState Then
                    Me._diagramRoot.UndoManager.Record(True)
                    floor.GatewayFloorCheckState = floorRightState
                    changed = True
                End If
        End Select

        ' Any change reloads that row, the unit total and the drawing.
        If changed Then
            LoadFloor(floor)
            LoadFloorTotal()
            DrawDrawingPage()
        End If

    End Sub

    ''' <summary>
    ''' Creates a floor with its own drawing row placed below upFloor. For example, if upFloor has
    ''' index 2, the new row item is inserted at 3. With no upFloor it goes to index 0, the top.
    ''' </summary>
    Protected Function CreateFloor(ByVal floorText As String, ByVal row As Integer, ByVal upFloor As DiagramFloor, ByVal colCountPerFloor As Integer) As DiagramFloor

        Dim rowItem As New DiagramDrawingRowItem(Me._diagramRoot.DrawingPage.RowItems)
        Dim floor As DiagramFloor
        Dim index As Integer = If(upFloor Is Nothing, 0, upFloor.IndexOf + 1)

        floor = Me._diagramRoot.Floors.Add
        floor.DrawingRowItem = rowItem
        floor.RowIndex = row
        floor.Text = floorText
        floor.SetIndex(index)

        Me._diagramRoot.DrawingPage.RowItems.Insert(index, rowItem)
        ' The new drawing row receives colCountPerFloor empty cells.
        rowItem.DrawingItems.CreateItems(colCountPerFloor)

        Return floor

    End Function

    ''' <summary>
    ''' After rows are inserted, deleted or pasted, each floor's RowIndex is reset to its current
    ''' sheet row, so LoadFloor writes it to the right place. Rows without a floor are skipped.
    ''' </summary>
    Protected Sub SaveAllFloorRow()
        With Me._floorSheet
            For i As Integer = 0 To .MaxRows - 1
                Dim floor As DiagramFloor = TryCast(.Rows(i).Tag, DiagramFloor)
                If floor IsNot Nothing Then
                    floor.RowIndex = i
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds style membership from scratch. Every style is emptied first, so an item never stays
    ''' in a style its room no longer maps to.
    ''' </summary>
    Protected Sub RefreshDrawingStyle()

        For Each style As DiagramDrawingStyle In _drawingEditer.DrawingStyles
            style.DrawingItems.Clear()
        Next

        Dim drawingStyle As DiagramDrawingStyle
        For Each room As DiagramRoom In _diagramRoot.Rooms
            drawingStyle = GetDrawingStyle(room)
            If drawingStyle IsNot Nothing Then
                drawingStyle.DrawingItems.AddRange(room.DrawingItems)
            End If
        Next

    End Sub

    Protected Function GetDrawingStyle(ByVal room As DiagramRoom) As DiagramDrawingStyle
        Return GetDrawingStyle(room.RoomType, room.IsNonEvaluateUnit, Not room.IsNonFrameBorder)
    End Function

    ''' <summary>
    ''' Chooses the style by room type. 住戸 picks evaluated or not-evaluated, and 住戸以外 picks the
    ''' non-unit style. Other types use the space style only with a frame border, and otherwise get
    ''' Nothing and are not styled.
    ''' </summary>
    Protected Function GetDrawingStyle(ByVal roomType As DiagramRoom.RoomTypes, ByVal isNonEvaluateUnit As Boolean, ByVal isFrameBorder As Boolean) As DiagramDrawingStyle
        Dim style As DiagramDrawingStyle = Nothing
        Select Case roomType
            Case DiagramRoom.RoomTypes.住戸
                If Not isNonEvaluateUnit Then
                    style = Me._unitDrawingStyle
                Else
                    style = Me._nonEvaluateUnitDrawingStyle
                End If
            Case DiagramRoom.RoomTypes.住戸以外
                style = Me._nonUnitRoomDrawingStyle
            Case Else
                If isFrameBorder Then
                    style = Me._spaceDrawingStyle
                Else
                    style = Nothing
                End If
        End Select

        Return style
    End Function

    ''' <summary>
    ''' Builds a context menu mirroring the enabled toolbar drop-downs. The copied items share their
    ''' source's Tag command, so a menu click runs the same command object as the toolbar.
    ''' </summary>
    Protected Function CreateGridRightClickMenu(ByVal clickHandler As EventHandler) As ContextMenuStrip

        Dim menuStrip As New ContextMenuStrip()
        Dim item As ToolStripItem
        Dim toolStripItemList As List(Of ToolStripItem)
        Dim toolStripMenu As ToolStripMenuItem
        item = Nothing
        If Me._cellDropDownButton.Enabled Then
            'セルの編集メニュー
            toolStripMenu = New ToolStripMenuItem(Me._cellDropDownButton.Text.Replace(vbLf, ""))
            menuStrip.Items.Add(toolStripMenu)
            item = toolStripMenu.DropDownItems.Add(Me._mergeCellMenuItem.Text)
            item.Tag = Me._mergeCellMenuItem.Tag
            item = toolStripMenu.DropDownItems.Add(Me._divideCellMenuItem.Text)
            item.Tag = Me._divideCellMenuItem.Tag
            item = toolStripMenu.DropDownItems.Add(Me._unMergeCellMenuItem.Text)
            item.Tag = Me._unMergeCellMenuItem.Tag
        End If

        If Me._maisonetteUnitDropDownButton.Enabled Then
            'メゾネット住戸の設定メニュー
            toolStripMenu = New ToolStripMenuItem(Me._maisonetteUnitDropDownButton.Text.Replace(vbLf, ""))
            menuStrip.Items.Add(toolStripMenu)
            item = toolStripMenu.DropDownItems.Add(Me._maisonetteUnitDoorPosSetTopMenuItem.Text)
            item.Tag = Me._maisonetteUnitDoorPosSetTopMenuItem.Tag

            item = toolStripMenu.DropDownItems.Add(Me._maisonetteUnitDoorPosSetMidMenuItem.Text)
            item.Tag = Me._maisonetteUnitDoorPosSetMidMenuItem.Tag

            item = toolStripMenu.DropDownItems.Add(Me._maisonetteUnitDoorPosSetMid2MenuItem.Text)
            item.Tag = Me._maisonetteUnitDoorPosSetMid2MenuItem.Tag

            item = toolStripMenu.DropDownItems.Add(Me._maisonetteUnitDoorPosSetMid1MenuItem.Text)
            item.Tag = Me._maisonetteUnitDoorPosSetMid1MenuItem.Tag

            item = toolStripMenu.DropDownItems.Add(Me._maisonetteUnitDoorPosSetBottomMenuItem.Text)
            item.Tag = Me._maisonetteUnitDoorPosSetBottomMenuItem.Tag

        End If

        If Me._nonUnitRoomDropDownButton.Enabled Then
            '住戸以外の選択メニュー
            toolStripMenu = New ToolStripMenuItem(Me._nonUnitRoomDropDownButton.Text.Replace(vbLf, ""))
            menuStrip.Items.Add(toolStripMenu)

            item = toolStripMenu.DropDownItems.Add(Me._nonUnitRoomSettingMenuItem.Text)
            item.Tag = Me._nonUnitRoomSettingMenuItem.Tag

            item = toolStripMenu.DropDownItems.Add(Me._spaceRoomSettingMenuItem.Text)
            item.Tag = Me._spaceRoomSettingMenuItem.Tag

            item = toolStripMenu.DropDownItems.Add(Me._unitRoomSettingMenuItem.Text)
            item.Tag = Me._unitRoomSettingMenuItem.Tag
        End If

        If Me._planTypeDropDownButton.Enabled Then
            '設計タイプ名メニュー
            toolStripMenu = New ToolStripMenuItem(Me._planTypeDropDownButton.Text.Replace(vbLf, ""))
            menuStrip.Items.Add(toolStripMenu)
            item = toolStripMenu.DropDownItems.Add(Me._planTypeNameInputMenuItem.Text)
            item.Tag = Me._planTypeNameInputMenuItem.Tag
            item = toolStripMenu.DropDownItems.Add(Me._planTypeNamesMenuItem.Text)
            item.Tag = Me._planTypeNamesMenuItem.Tag
            ' Gives the menu's plan type group its own command, bound to the copied names item
            ' (item still refers to it here), so the name list fills in this menu and not on the
            ' toolbar.
            toolStripMenu.Tag = New DiagramPlanTypeNameCommand(Nothing, Nothing, _diagramRoot, _drawingEditer, Me._root, CType(item, ToolStripMenuItem), clickHandler)
            item = toolStripMenu.DropDownItems.Add(Me._planTypeNameDeleteMenuItem.Text)
            item.Tag = Me._planTypeNameDeleteMenuItem.Tag
        End If

        If Me._unitNumberDropDownButton.Enabled Then
            '住戸番号メニュー
            toolStripMenu = New ToolStripMenuItem(Me._unitNumberDropDownButton.Text.Replace(vbLf, ""))
            menuStrip.Items.Add(toolStripMenu)
            item = toolStripMenu.DropDownItems.Add(Me._unitNumberAssignmentMenuItem.Text)
            item.Tag = Me._unitNumberAssignmentMenuItem.Tag
            item = toolStripMenu.DropDownItems.Add(Me._unitNumberInputMenuItem.Text)
            item.Tag = Me._unitNumberInputMenuItem.Tag
            item = toolStripMenu.DropDownItems.Add(Me._unitNumberDeleteMenuItem.Text)
            item.Tag = Me._unitNumberDeleteMenuItem.Tag
        End If

        If Me._unitNonEvaluateDropDownButton.Enabled Then
            '評価対象外の住戸メニュー
            toolStripMenu = New ToolStripMenuItem(Me._unitNonEvaluateDropDownButton.Text.Replace(vbLf, ""))
            menuStrip.Items.Add(toolStripMenu)
            item = toolStripMenu.DropDownItems.Add(Me._unitNonEvaluateSettingMenuItem.Text)
            item.Tag = Me._unitNonEvaluateSettingMenuItem.Tag
            item = toolStripMenu.DropDownItems.Add(Me._unitEvaluateSettingMenuItem.Text)
            item.Tag = Me._unitEvaluateSettingMenuItem.Tag
        End If

        ' A separator is added only when at least one group was added above it.
        If menuStrip.Items.Count <> 0 Then
            menuStrip.Items.Add("-")
        End If
        ' Expansion joint and row/column selection commands appear only for new, unevaluated
        ' projects.
        If Not Me._document.Properties.Evaluated AndAlso _
           Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then
            'エキスパンドジョイントメニュー
            item = menuStrip.Items.Add(Me._expJointSettingToolButton.Text)
            item.Tag = Me._expJointSettingToolButton.Tag
            menuStrip.Items.Add("-")
        End If

        If Not Me._document.Properties.Evaluated AndAlso _
           Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then
            '縦一列、もしくは横一列選択メニュー
            Dim selectActiveColAllCellCommand As New DiagramSelectActiveColAllCellCommand(Nothing, Nothing, _drawingEditer)
            item = menuStrip.Items.Add(selectActiveColAllCellCommand.Text)
            item.Tag = selectActiveColAllCellCommand

            Dim selectActiveRowAllCellCommand As New DiagramSelectActiveRowAllCellCommand(Nothing, Nothing, _drawingEditer)
            item = menuStrip.Items.Add(selectActiveRowAllCellCommand.Text)
            item.Tag = selectActiveRowAllCellCommand

            menuStrip.Items.Add("-")
        End If


        '住戸情報メニュー
        item = menuStrip.Items.Add(Me._cellPropertyToolButton.Text)
        item.Tag = Me._cellPropertyToolButton.Tag

        'ToolStripItemリストの初期化
        toolStripItemList = Belsara.CommandObjects.Command.GetToolStripItems(CType(menuStrip, Control))
        ' Refreshing first sets the Enabled state of the fresh items from their commands.
        Belsara.CommandObjects.Command.RefreshToolStripItems(toolStripItemList)

        'ToolStripItemイベントハンドラの設定
        For Each tsItem As ToolStripItem In toolStripItemList
            If (tsItem.Tag IsNot Nothing) Then
                Dim dropDown As ToolStripDropDownItem = TryCast(tsItem, ToolStripDropDownItem)
                If dropDown Is Nothing OrElse dropDown.DropDownItems.Count = 0 Then
                    AddHandler tsItem.Click, clickHandler
                Else
                    AddHandler dropDown.DropDownOpening, clickHandler
                End If
            End If
        Next

        Return menuStrip
    End Function

    ''' <summary>
    ''' Checks unit numbers and unit counts before returning to the main menu.
    ''' </summary>
    Private Sub _returnMenuToolButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _returnMenuToolButton.Click

        Dim MoveToReturnForm As Boolean = True

        Dim overlapRoom As DiagramRoom = Me._diagramRoot.FindRepeatedUnitNumberRoom

        ' A repeated unit number blocks leaving, with no option to continue.
        If overlapRoom IsNot Nothing Then
            MessageBox.Show(("住戸番号 : " & overlapRoom.Text & vbNewLine & vbNewLine & "住戸番号が重複しています。" & vbNewLine & "重複させないように修正してください。"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim requiredUnitCount As Integer = _root.ActiveDocument.ApplicationBuilding.GetIntValue(DocumentApplicationBuildingKeys.評価対象戸数)

        ' In 変更 mode, the required count becomes the number of enabled rooms that use the
        ' evaluated unit style, instead of the value from the application.
        If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
            Dim activeUnitCount As Integer = 0
            For Each room As DiagramRoom In Me._diagramRoot.Rooms
                Dim style As DiagramDrawingStyle = GetDrawingStyle(room)
                If style Is Me._unitDrawingStyle AndAlso room.Enabled Then
                    activeUnitCount += 1
                End If
            Next
            requiredUnitCount = activeUnitCount

        End If

        Dim unitCount As Integer
        ' The actual count comes from the modify rooms in 変更 mode, and from ToValidUnitsEx
        ' otherwise.
        If _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
            unitCount = _root.ActiveDocument.ModifyRooms.ValidUnits
        Else
            unitCount = _root.ActiveDocument.DiagramRoot.Rooms.ToValidUnitsEx.Count
        End If

        If requiredUnitCount <> unitCount Then

            ' The default button is No. Any answer other than Yes keeps the user on the page.
            If MessageBox.Show("住戸数が申請書に設定されている評価対象戸数(" & requiredUnitCount.ToString & "戸)と一致していません。" & vbNewLine & _
                                "このままメインメニューに戻りますか?", _
                                Application.ProductName, _
                                MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Exclamation, _
                                MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then
                MoveToReturnForm = False
            End If
        End If

        If MoveToReturnForm Then
            ' Undo history is cleared before the container handles the return.
            _diagramRoot.UndoManager.Clear()
            Dim container As DiagramContainer = CType(_document.WorkPages.WorkPageContainerCollection.Item(Me._containerKey).ContainerForm, DiagramContainer)
            container.OnReturnButtonClicked(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' Runs the Command held in the item's Tag. An item whose Tag is Nothing does nothing.
    ''' </summary>
    Private Sub toolButtonAndMenu_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim tsItem As ToolStripItem = TryCast(sender, ToolStripItem)
        Dim cmd As Belsara.CommandObjects.Command = CType(tsItem.Tag, Belsara.CommandObjects.Command)

        If cmd IsNot Nothing Then

            ' Changed is subscribed only while the command runs, so only changes made by commands
            ' trigger the full refresh in diagramRoot_Changed. It is removed again afterwards.
            AddHandler _diagramRoot.Changed, AddressOf diagramRoot_Changed

            cmd.Click()

            RefreshToolStrip()

            RemoveHandler _diagramRoot.Changed, AddressOf diagramRoot_Changed

        End If
    End Sub

    ''' <summary>
    ''' Passes the chosen entry to the combo box's command.
    ''' </summary>
    Private Sub toolComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim toolComboBox As ToolStripComboBox = TryCast(sender, ToolStripComboBox)
        Dim cmd As Belsara.CommandObjects.Command = TryCast(toolComboBox.Tag, Belsara.CommandObjects.Command)
        If cmd IsNot Nothing Then
            cmd.SelectedItem(toolComboBox.SelectedItem)
            RefreshToolStrip()
        End If
    End Sub

    ''' <summary>
    ''' For editable combo boxes, Enter applies the typed text through the command.
    ''' </summary>
    Private Sub toolComboBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Dim toolComboBox As ToolStripComboBox = TryCast(sender, ToolStripComboBox)
            Dim cmd As Belsara.CommandObjects.Command = TryCast(toolComboBox.Tag, Belsara.CommandObjects.Command)
            If cmd IsNot Nothing Then
                cmd.EnterKeyDown(toolComboBox.Text)
                RefreshToolStrip()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Full refresh after a command changes the diagram. Drawing objects are rebuilt first, then
    ''' style membership, then the sheet and layout. Everything sits inside Begin/EndUpdate so the
    ''' editor redraws once.
    ''' </summary>
    Private Sub diagramRoot_Changed(ByVal sender As Object, ByVal e As EventArgs)

        _drawingEditer.BeginUpdate()
        _diagramRoot.Rooms.RefreshDrawingObject()
        _diagramRoot.Floors.RefreshDrawingObject()
        _diagramRoot.ExpJoints.RefreshDrawingObject()
        RefreshDrawingStyle()
        LoadFloors()
        LoadFloorsVisible()
        LoadFloorTotal()

        RefreshPanesSize()
        DrawDrawingPage()
        _drawingEditer.EndUpdate()

    End Sub

    ''' <summary>
    ''' Handles check box clicks in the two check columns only.
    ''' </summary>
    Private Sub _floorSheet_CellNotify(ByVal sender As Object, ByVal e As ElTabelleSheet.CellNotifyEventArgs) Handles _floorSheet.CellNotify
        Dim sheet As ElTabelleSheet.Sheet = CType(sender, ElTabelleSheet.Sheet)
        Select Case e.Name
            Case ElTabelleSheet.CellNotifyEvents.CheckStateChanged

                Select Case e.Position.Column
                    Case FloorSheetCols.避難階, FloorSheetCols.建物出入口階
                    Case Else
                        Exit Sub
                End Select

                ' Turning ThreeState off after a click means the user cycles only checked and
                ' unchecked, even on a floor that showed Indeterminate.
                Dim checkBoxEditor As ElTabelleSheet.Editors.CheckBoxEditor = CType(Me._floorSheet.Item(e.Position.Column, e.Position.Row).Editor, ElTabelleSheet.Editors.CheckBoxEditor)
                If checkBoxEditor.ThreeState Then
                    checkBoxEditor.ThreeState = False
                End If
                Me._floorSheet.Item(e.Position.Column, e.Position.Row).Editor = checkBoxEditor
                ' True makes the change read from the active cell, which holds the just-clicked
                ' state.
                ValueChangedOfFloorSheet(sheet, e.Position, True)
        End Select
    End Sub

    Private Sub _floorSheet_ValueChanged(ByVal sender As Object, ByVal e As ElTabelleSheet.ValueChangedEventArgs)
        '（新規作成時から破棄までの）値の変更処理
        Dim sheet As ElTabelleSheet.Sheet = CType(sender, ElTabelleSheet.Sheet)
        Me.ValueChangedOfFloorSheet(sheet, e.Position, False)
    End Sub

    ''' <summary>
    ''' The drawing highlights its active cell only while the floor sheet has focus, and always
    ''' otherwise.
    ''' </summary>
    Private Sub _floorSheet_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles _floorSheet.Enter
        _drawingEditer.ActiveHighLightMode = DiagramDrawingEditer.ActiveHighLightModes.WithFocus
    End Sub

    Private Sub _floorSheet_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles _floorSheet.Leave
        _drawingEditer.ActiveHighLightMode = DiagramDrawingEditer.ActiveHighLightModes.Always
    End Sub

    ''' <summary>
    ''' Toolbar state depends on which control is active, so it is refreshed on every switch.
    ''' </summary>
    Private Sub _em_ActiveControlChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _em.ActiveControlChanged

        Belsara.CommandObjects.Command.RefreshToolStripItems(Me._toolStripItems)

    End Sub

    ''' <summary>
    ''' A paste into the floor sheet records one undo step and then disables the undo manager until
    ''' SheetCellPasted. The per-cell Record calls made during the paste happen while it is
    ''' disabled.
    ''' </summary>
    Private Sub _em_SheetCellPasting(ByVal sender As Object, ByVal e As SheetCellPasteCancelEventArgs) Handles _em.SheetCellPasting

        If sender Is Me._floorSheet Then

            ''Undo開始
            Me._diagramRoot.UndoManager.Record(True)

            '更新開始
            Me._diagramRoot.UndoManager.Enabled = False

            _beginUpdateStatusOfSheetCellPasting = ElTabelleTools.BeginUpdate(Me._floorSheet)
            ' Sheet and editor updates are suspended together and resumed together in
            ' SheetCellPasted.
            Me._drawingEditer.BeginUpdate()

        End If

    End Sub

    Private Sub _em_SheetCellPasted(ByVal sender As Object, ByVal e As EventArgs) Handles _em.SheetCellPasted
        If sender Is Me._floorSheet Then

            '更新終了
            Me._diagramRoot.UndoManager.Enabled = True
            ' The saved status from SheetCellPasting is given back so the sheet returns to its
            ' earlier update state.
            ElTabelleTools.EndUpdate(Me._floorSheet, _beginUpdateStatusOfSheetCellPasting)
            Me._drawingEditer.EndUpdate()

            LoadFloorTotal()
            RefreshToolStrip()

        End If
    End Sub

    ''' <summary>
    ''' Same bracket as pasting: one undo record, undo disabled, updates suspended until
    ''' SheetCellCleared.
    ''' </summary>
    Private Sub _em_SheetCellClearing(ByVal sender As Object, ByVal e As SheetCellClearCancelEventArgs) Handles _em.SheetCellClearing
        If sender Is Me._floorSheet Then

            ''Undo開始
            Me._diagramRoot.UndoManager.Record(True)

            '更新開始
            Me._diagramRoot.UndoManager.Enabled = False

            _beginUpdateStatusOfSheetCellClearing = ElTabelleTools.BeginUpdate(Me._floorSheet)
            Me._drawingEditer.BeginUpdate()

        End If
    End Sub

    Private Sub _em_SheetCellCleared(ByVal sender As Object, ByVal e As EventArgs) Handles _em.SheetCellCleared
        If sender Is Me._floorSheet Then

            '更新終了
            Me._diagramRoot.UndoManager.Enabled = True
            ElTabelleTools.EndUpdate(Me._floorSheet, _beginUpdateStatusOfSheetCellClearing)
            Me._drawingEditer.EndUpdate()

            LoadFloorTotal()
            RefreshToolStrip()

        End If
    End Sub

    ''' <summary>
    ''' Before floor rows are deleted, the floor behind each row and its drawing row are removed.
    ''' Rows without a floor are skipped. Expansion joints are refreshed afterwards because the
    ''' drawing rows changed.
    ''' </summary>
    Private Sub _em_SheetRowDeleting(ByVal sender As Object, ByVal e As SheetRowsEventArgs) Handles _em.SheetRowDeleting
        Dim sheet As ElTabelleSheet.Sheet = TryCast(sender, ElTabelleSheet.Sheet)
        If sheet Is Me._floorSheet Then
            ''Undo開始
            Me._diagramRoot.UndoManager.Record(True)

            For Each row As Integer In e.Rows
                'drawingItemの削除
                Dim floor As DiagramFloor = TryCast(sheet.Rows(row).Tag, DiagramFloor)
                If (floor IsNot Nothing) Then
                    Me._diagramRoot.DrawingPage.RowItems.Remove(floor.DrawingRowItem)
                    Me._diagramRoot.Floors.Remove(floor)
                End If
            Next

            Me._diagramRoot.ExpJoints.RefreshDrawingObject()

        End If

    End Sub

    ''' <summary>
    ''' After deletion, the remaining rows have moved, so RowIndex values are reset before
    ''' redrawing.
    ''' </summary>
    Private Sub _em_SheetRowDeleted(ByVal sender As Object, ByVal e As EventArgs) Handles _em.SheetRowDeleted
        If sender Is Me._floorSheet Then
            Me.SaveAllFloorRow()
            Me.DrawDrawingPage()
            Me.LoadFloorTotal()
            Me.RefreshToolStrip()
        End If
    End Sub

    Private Sub _em_SheetRowInserting(ByVal sender As Object, ByVal e As SheetRowsCancelEventArgs) Handles _em.SheetRowInserting
        If sender Is Me._floorSheet Then
            Me._diagramRoot.UndoManager.Record(True)

        End If
    End Sub

    ''' <summary>
    ''' Inserted rows have no floor until a name is typed in the 階 column. Only the row indexes of
    ''' existing floors are updated here.
    ''' </summary>
    Private Sub _em_SheetRowInserted(ByVal sender As Object, ByVal e As SheetRowsEventArgs) Handles _em.SheetRowInserted
        If sender Is Me._floorSheet Then
            Me.SaveAllFloorRow()

            Me.RefreshToolStrip()

        End If
    End Sub

    ''' <summary>
    ''' Row pastes record one undo step and suspend drawing until SheetRowPasted.
    ''' </summary>
    Private Sub _em_SheetRowPasting(ByVal sender As Object, ByVal e As SheetRowDatasAndCancelEventArgs) Handles _em.SheetRowPasting
        If sender Is Me._floorSheet Then
            Me._diagramRoot.UndoManager.Record(True)
            Me._drawingEditer.BeginUpdate()

        End If
    End Sub

    Private Sub _em_SheetRowPasted(ByVal sender As Object, ByVal e As SheetRowDatasEventArgs) Handles _em.SheetRowPasted
        If sender Is Me._floorSheet Then
            Me._drawingEditer.EndUpdate()
            Me.SaveAllFloorRow()
            Me.LoadFloorTotal()
            Me.RefreshToolStrip()

        End If
    End Sub

    ''' <summary>
    ''' Resizing starts an undo record that CalumnResized registers once the resize ends.
    ''' </summary>
    Private Sub _drawingEditer_CalumnResizing(ByVal sender As Object, ByVal e As EventArgs) Handles _drawingEditer.CalumnResizing
        Me._diagramRoot.UndoManager.Record()
    End Sub

    ''' <summary>
    ''' After a resize, the floor sheet is reloaded from the floors.
    ''' </summary>
    Private Sub _drawingEditer_CalumnResized(ByVal sender As Object, ByVal e As EventArgs) Handles _drawingEditer.CalumnResized
        Me._diagramRoot.UndoManager.RegistRecord()
        Me.LoadFloors()
        Me.RefreshToolStrip()

    End Sub

    Private Sub _drawingEditer_SelectedItemsChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _drawingEditer.SelectedItemsChanged
        'Grid選択変更時イベント

        RefreshToolStrip()

    End Sub

    ''' <summary>
    ''' Assigns a newly added cell to a room. The room is looked up by the cell's TopRowLinkItem, so
    ''' a new cell linked to an existing room's top-row cell joins that room.
    ''' </summary>
    Private Sub _drawingPage_ItemAdded(ByVal sender As Object, ByVal e As DiagramDrawingItemAddedEventArgs) Handles _drawingPage.ItemAdded
        Dim room As DiagramRoom = Me._diagramRoot.Rooms.TryItem(e.Item.TopRowLinkItem)
        Dim sourceRoom As SourceRoomArgument = TryCast(e.Argument, SourceRoomArgument)
        If room Is Nothing Then
            room = Me._diagramRoot.Rooms.Add
            ' An empty cell becomes an outdoor space without a frame border. GetDrawingStyle maps
            ' that to Nothing, so no style gets the item.
            If e.Item.IsEmpty Then
                room.RoomType = DiagramRoom.RoomTypes.空間_屋外
                room.IsNonFrameBorder = True
            Else
                ' A copied cell takes the source room's settings but a blank unit number. A plain
                ' new cell becomes a 住戸.
                If sourceRoom IsNot Nothing Then
                    room.Import(sourceRoom.Room)
                    room.UnitNumber = ""

                Else
                    room.RoomType = DiagramRoom.RoomTypes.住戸
                End If
                Dim style As DiagramDrawingStyle = GetDrawingStyle(room)
                If style IsNot Nothing Then
                    style.DrawingItems.Add(e.Item)
                End If
            End If
            room.DrawingItems.Add(e.Item)

            '1段目の枠線のとこでリーダー部分をクリックしたときの処理
        ElseIf room.DrawingItems.Contains(e.Item) = False Then
            room.DrawingItems.Add(e.Item)
            Dim style As DiagramDrawingStyle = GetDrawingStyle(room)
            If style IsNot Nothing Then
                style.DrawingItems.Add(e.Item)
            End If
        End If

        room.RefreshDrawingObject()

    End Sub

    ''' <summary>
    ''' Removes a cell from its style and room. A room whose last cell is removed is deleted from
    ''' the room collection.
    ''' </summary>
    Private Sub _drawingPage_ItemRemoving(ByVal sender As Object, ByVal e As DiagramDrawingItemInfoEventArgs) Handles _drawingPage.ItemRemoving
        Dim room As DiagramRoom = Me._diagramRoot.Rooms.TryItem(e.Item)
        If room IsNot Nothing Then
            Dim style As DiagramDrawingStyle = GetDrawingStyle(room)
            If style IsNot Nothing Then
                style.DrawingItems.Remove(e.Item)
            End If
            room.DrawingItems.Remove(e.Item)

            If room.DrawingItems.Count = 0 Then
                Me._diagramRoot.Rooms.Remove(room)
            Else
                room.RefreshDrawingObject()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Before cells merge, the item at the end of DrawingItems is taken as the upper-left cell.
    ''' Rooms owning the other cells are removed, every cell moves to the upper-left cell's style,
    ''' and that room takes all the cells.
    ''' </summary>
    Private Sub _drawingPage_MergeItemAdding(ByVal sender As Object, ByVal e As DiagramDrawingMergeItemEventArgs) Handles _drawingPage.MergeItemAdding
        Dim targetItem As DiagramDrawingMergedItem = e.Item
        Dim upperLeftDrawingItem As DiagramDrawingItem = targetItem.DrawingItems(targetItem.DrawingItems.Count - 1)
        Dim targetDrawingStyle As DiagramDrawingStyle = Me._drawingEditer.DrawingStyles.TryItem(upperLeftDrawingItem)
        Dim targetRoom As DiagramRoom = Me._diagramRoot.Rooms.TryItem(upperLeftDrawingItem)

        For Each targetDrawingItem As DiagramDrawingItem In targetItem.DrawingItems
            If targetDrawingItem IsNot upperLeftDrawingItem Then
                Dim fromRoom As DiagramRoom = Me._diagramRoot.Rooms.TryItem(targetDrawingItem)
                If fromRoom IsNot Nothing AndAlso fromRoom IsNot targetRoom Then
                    fromRoom.OwnerCollection.Remove(fromRoom)
                End If
            End If

            ' A cell already in the target style, or in no style, is left where it is.
            Dim fromDrawingStyle As DiagramDrawingStyle = Me._drawingEditer.DrawingStyles.TryItem(targetDrawingItem)
            If fromDrawingStyle IsNot Nothing AndAlso fromDrawingStyle IsNot targetDrawingStyle Then
                fromDrawingStyle.DrawingItems.Remove(targetDrawingItem)
                targetDrawingStyle.DrawingItems.Add(targetDrawingItem)
            End If
        Next

        targetRoom.DrawingItems.Clear()
        targetRoom.DrawingItems.AddRange(targetItem.DrawingItems)
        targetRoom.RefreshDrawingObject()

    End Sub

    ''' <summary>
    ''' Before a merge is undone, the room of the first cell keeps only that cell. Each other cell
    ''' gets a new room importing the same settings with a blank unit number.
    ''' </summary>
    Private Sub _drawingPage_MergeItemRemoving(ByVal sender As Object, ByVal e As DiagramDrawingMergeItemEventArgs) Handles _drawingPage.MergeItemRemoving
        Dim targetItem As DiagramDrawingMergedItem = e.Item
        Dim upperLeftDrawingItem As DiagramDrawingItem = targetItem.DrawingItems(0)
        Dim targetRoom As DiagramRoom = Me._diagramRoot.Rooms.TryItem(upperLeftDrawingItem)
        If targetRoom IsNot Nothing Then
            targetRoom.DrawingItems.Clear()
            targetRoom.DrawingItems.Add(targetItem.DrawingItems(0))
            targetRoom.RefreshDrawingObject()

            For Each targetDrawingItem As DiagramDrawingItem In targetItem.DrawingItems
                If targetDrawingItem IsNot upperLeftDrawingItem Then
                    Dim fromRoom As DiagramRoom = Me._diagramRoot.Rooms.Add
                    fromRoom.Import(targetRoom)
                    fromRoom.UnitNumber = ""
                    fromRoom.DrawingItems.Clear()
                    fromRoom.DrawingItems.Add(targetDrawingItem)
                    fromRoom.RefreshDrawingObject()
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' A plain double-click on a drawn cell opens cell properties, but only when that toolbar
    ''' button is enabled. Clicks with modifier keys, or outside the item range, are ignored.
    ''' </summary>
    Private Sub _drawingGrid_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles _drawingGrid.MouseDoubleClick
        If Control.ModifierKeys <> Keys.None Then
            Exit Sub
        End If

        If Not Me._cellPropertyToolButton.Enabled Then
            Exit Sub
        End If

        Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = CType(sender, C1.Win.C1FlexGrid.C1FlexGrid)
        Dim hitInfo As C1.Win.C1FlexGrid.HitTestInfo = grid.HitTest(e.Location)
        If hitInfo.Type <> C1.Win.C1FlexGrid.HitTestTypeEnum.Cell Then
            Exit Sub
        End If

        If Not Me._drawingEditer.AllItemRange.Contains(hitInfo.Row, hitInfo.Column) Then
            Exit Sub
        End If

        Me.toolButtonAndMenu_Click(Me._cellPropertyToolButton, New EventArgs)

    End Sub

    ''' <summary>
    ''' A right-click on a drawn cell opens the context menu.
    ''' </summary>
    Private Sub _drawingGrid_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles _drawingGrid.MouseUp

        If e.Button <> MouseButtons.Right Then
            Exit Sub
        End If

        ' The editor is focused first. The menu is then built from the Enabled state the toolbar
        ' drop-downs have at that moment.
        Me._drawingEditer.Select()

        Dim grid As C1.Win.C1FlexGrid.C1FlexGrid = CType(sender, C1.Win.C1FlexGrid.C1FlexGrid)
        Dim hitInfo As C1.Win.C1FlexGrid.HitTestInfo = grid.HitTest(e.Location)
        If hitInfo.Type <> C1.Win.C1FlexGrid.HitTestTypeEnum.Cell Then
            Exit Sub
        End If
        If Not Me._drawingEditer.AllItemRange.Contains(hitInfo.Row, hitInfo.Column) Then
            Exit Sub
        End If

        ' A new menu with new handlers is built on every right-click.
        Dim cmd As ContextMenuStrip = CreateGridRightClickMenu(AddressOf Me.toolButtonAndMenu_Click)
        cmd.Show(grid, e.X, e.Y)

    End Sub

    ''' <summary>
    ''' Records undo, stores the right floor column setting on the drawing page, and re-lays out the
    ''' sheet and panel width with layout suspended.
    ''' </summary>
    Private Sub _rightFloorVisibleCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        Me._diagramRoot.UndoManager.Record(True)
        Me._drawingPage.RightRowFixedColInfo.Visible = Me._rightFloorVisibleCheckBox.Checked
        Me.SuspendLayout()
        LoadFloorsVisible()
        RefreshPanesSize()
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Keeps the drawing's active cell highlight tied to focus while the check box is focused, as
    ''' with the floor sheet.
    ''' </summary>
    Private Sub _rightFloorVisibleCheckBox_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles _rightFloorVisibleCheckBox.Enter
        _drawingEditer.ActiveHighLightMode = DiagramDrawingEditer.ActiveHighLightModes.WithFocus
    End Sub

    Private Sub _rightFloorVisibleCheckBox_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles _rightFloorVisibleCheckBox.Leave
        _drawingEditer.ActiveHighLightMode = DiagramDrawingEditer.ActiveHighLightModes.Always
    End Sub

#Region "操作方法の表示"

    ''' <summary>
    ''' Created on first use and kept until its close event sets it back to Nothing.
    ''' </summary>
    Protected WithEvents _helpIndexForm As HelpIndexForm = Nothing

    ''' <summary>
    ''' Fills the help list with this page's topics and shows it just below the button,
    ''' right-aligned with it.
    ''' </summary>
    Private Sub _showOperationHelpToolButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _showOperationHelpToolButton.Click

        If _helpIndexForm Is Nothing Then
            _helpIndexForm = New HelpIndexForm(_root)
        End If

        With _helpIndexForm
            Call .AddItem(HelpTopicIDs.住戸構成図の作成, "")
            Call .AddItem(HelpTopicIDs.階の作成, "")
            Call .AddItem(HelpTopicIDs.階の設定, "")
            Call .AddItem(HelpTopicIDs.住戸構成図セルの操作, "")
            Call .AddItem(HelpTopicIDs.セル幅の変更, "")
            Call .AddItem(HelpTopicIDs.展開図用パネル図作成補装置, "")
            Call .AddItem(HelpTopicIDs.メゾネット住戸の設定, "")
            Call .AddItem(HelpTopicIDs.住戸以外のセルの設定, "")
            Call .AddItem(HelpTopicIDs.設計タイプ名の設定, "")
            Call .AddItem(HelpTopicIDs.設計タイプ名登録ツール, "")
            Call .AddItem(HelpTopicIDs.住戸番号の設定, "")
            Call .AddItem(HelpTopicIDs.評価対象外の住戸, "")
            Call .AddItem(HelpTopicIDs.住戸に関する事項一覧, "")
            Call .AddItem(HelpTopicIDs.住戸情報, "")
            Call .AddItem(HelpTopicIDs.住戸データのコピーと以後展開図データのコピー, "")
        End With

        Call _helpIndexForm.UpdateHelpIndexForm()

        '表示位置を設定する(画面左上を原点座標とする)
        Dim tbs As ToolStripButton = DirectCast(sender, ToolStripButton)
        Dim showLocation As Point = PointToScreen(New Point(0, 0))             '画面左上
        ' The offset is taken from the form's top-left corner in screen coordinates. For example,
        ' a button Right of 300 and a help form width of 250 put the form's left edge 50 pixels
        ' in, at the button's bottom.
        Call showLocation.Offset(tbs.Bounds.Right - _helpIndexForm.Size.Width, tbs.Bounds.Bottom)
        _helpIndexForm.Location = showLocation

        Call _helpIndexForm.Show(CType(Me, IWin32Window))

    End Sub

    ''' <summary>
    ''' Closes and disposes the help form, then clears the field so the next click creates a new
    ''' one.
    ''' </summary>
    Private Sub _helpIndexForm_CloseHelpIndexForm() Handles _helpIndexForm.CloseHelpIndexForm
        Call _helpIndexForm.Close()
        Call _helpIndexForm.Dispose()
        _helpIndexForm = Nothing
    End Sub

    Public Event CloseHelpIndexForm()

#End Region


End Class
End Namespace
