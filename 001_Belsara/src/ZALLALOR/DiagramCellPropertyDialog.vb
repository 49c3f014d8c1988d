' Backs a property dialog that edits one or more diagram rooms at once. The constructor keeps
' every room for display and the enabled subset for saving, builds the column and check-box lookup
' tables, tags the option sheet rows, then runs LoadData and SetControlEnables. OK calls SaveData
' on the enabled rooms only. Most Load/Save pairs follow one merge rule: a value shared by all
' rooms is shown, differing values show blank or an indeterminate check, and on save blank or
' indeterminate input leaves rooms unchanged unless exactly one room is edited.
Imports Belsara.ElTabelle, Belsara.DocumentObjects, Belsara.Utilitys
Imports Belsara.DialogObjects, Belsara.CommonDataObjects
Imports GrapeCity.Win.ElTabelleSheet, Belsara.FixedDataObjects
Imports System.Text

Namespace ZALLALOR
Partial Public Class DiagramCellPropertyDialog

    ''' <summary>
    ''' Each member's value is the column index of that field in row 0 of _unitInfoSheet, so the
    ''' declaration order must match the sheet layout; for example バルコニー等専用部分の面積_合計 is column 5, the
    ''' cell RefreshTotalBalconyArea writes.
    ''' </summary>
    Protected Enum UnitInfoSheetCols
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
    End Enum


    ''' <summary>
    ''' Column indices of _maisonetteOptionSheet; the loops run 玄関階 To 出入口階, so the three members
    ''' must stay contiguous and in sheet order.
    ''' </summary>
    Protected Enum MaisonetteOptionCol
        玄関階
        避難階
        出入口階
    End Enum


    ''' <summary>
    ''' Row indices of _maisonetteOptionSheet from 上階 (0) at the top to 下階 (4) at the bottom; every
    ''' loop walks 上階 To 下階, and InithializeMaisonetteOptionSheet tags each row with its door
    ''' position.
    ''' </summary>
    Protected Enum MaisonetteOptionRow
        上階
        中間階2
        中間階1
        中間階
        下階
    End Enum


    ''' <summary>
    ''' Every room handed to the dialog, enabled or not; LoadData reads all of them, and their count
    ''' is compared with the saved set in SaveData and SetControlEnables.
    ''' </summary>
    Private _rooms As IEnumerable(Of DiagramRoom) = Nothing 'ダイアログに張り込まれる室情報
    ''' <summary>
    ''' Rooms from _rooms whose Enabled flag is set, filled once in the constructor; the OK button
    ''' writes only these.
    ''' </summary>
    Private _enabledRooms As New List(Of DiagramRoom)      '有効な室情報

    ''' <summary>
    ''' Filled in the constructor with three entries; _unitInfoSheet_ValueChanged also checks its
    ''' values to tell whether an edited column is a balcony column.
    ''' </summary>
    Private _balconyAreaTypeColDic As New Dictionary(Of DiagramRoom.BalconyAreaTypes, Integer) '住戸情報シートのバルコニー等専用部分の面積の列情報
    ''' <summary>
    ''' Holds only the six check-box columns; _unitInfoSheet_CellNotify checks its values to decide
    ''' whether a notified column is a check-box column.
    ''' </summary>
    Private _unitInfoTypeColDic As New Dictionary(Of DiagramRoom.UnitInfoTypes, Integer)       '住戸情報シートの住戸に関する事項の列情報

    ''' <summary>
    ''' Key 1 is the flat unit exit-floor box and key 2 the gateway box; LoadUnitOptions and
    ''' SaveUnitOptions index them by these numbers.
    ''' </summary>
    Private _flatUnitOptionCheckBoxes As New Dictionary(Of Integer, CheckBox)

    ''' <summary>
    ''' Keeps the option sheet's Redraw setting across InithializeMaisonetteOptionSheet so it can be
    ''' put back after the bulk reset.
    ''' </summary>
    Private _saveRedraw As Boolean = True

    ''' <summary>
    ''' True when the project file mode is 建設 or 変更建設; it shows the specific-materials group and
    ''' makes LoadData fill it, so it must be set before LoadData runs.
    ''' </summary>
    Private _isConstructionMode As Boolean = False


    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' Only the designer controls are built here; none of the room loading, lookup tables or
        ' enable rules of the other constructor run on this path.
        MyBase.New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="root"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal root As Root, ByVal rooms As IEnumerable(Of DiagramRoom))
        MyBase.New(root)

        'コントロールの初期化
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        InitializeForm()

        ' Loading uses the full sequence so disabled rooms still contribute their values to the
        ' display, while saving later uses only _enabledRooms.
        _rooms = rooms

        ' Only rooms with Enabled set are kept; if none are, the non-new-project branch of
        ' SetControlEnables disables the OK button.
        _enabledRooms.Clear()
        Dim room As DiagramRoom
        For Each room In rooms
            If room.Enabled Then
                _enabledRooms.Add(room)
            End If
        Next

        ' Must run before LoadData: LoadUnitOptions and SaveUnitOptions read the row Tags set here
        ' to map each sheet row to a door-position key.
        InithializeMaisonetteOptionSheet()

        ' Keys 1 and 2 must be registered before LoadData, since LoadUnitOptions indexes them
        ' directly.
        _flatUnitOptionCheckBoxes.Add(1, _isFlatUnitExitFloorCheckBox)
        _flatUnitOptionCheckBoxes.Add(2, _isFletUnitGateWayCheckBox)

        ' Both tables must be filled before LoadData; LoadUnitInfo and RefreshTotalBalconyArea
        ' index them by type, and a Dictionary indexer throws KeyNotFoundException for a type
        ' without an entry.
        _balconyAreaTypeColDic.Add(DiagramRoom.BalconyAreaTypes.a, UnitInfoSheetCols.バルコニー等専用部分の面積1)
        _balconyAreaTypeColDic.Add(DiagramRoom.BalconyAreaTypes.b, UnitInfoSheetCols.バルコニー等専用部分の面積2)
        _balconyAreaTypeColDic.Add(DiagramRoom.BalconyAreaTypes.c, UnitInfoSheetCols.バルコニー等専用部分の面積3)

        ' The floor-area and living-room-area columns are addressed directly and the balcony
        ' columns through _balconyAreaTypeColDic, so this table maps only the six check-box types.
        _unitInfoTypeColDic.Add(DiagramRoom.UnitInfoTypes.当該住戸への経路_共用階段, UnitInfoSheetCols.当該住戸への経路_共用階段)
        _unitInfoTypeColDic.Add(DiagramRoom.UnitInfoTypes.当該住戸への経路_共用廊下, UnitInfoSheetCols.当該住戸への経路_共用廊下)
        _unitInfoTypeColDic.Add(DiagramRoom.UnitInfoTypes.当該住戸への経路_エレベーター, UnitInfoSheetCols.当該住戸への経路_エレベーター)
        _unitInfoTypeColDic.Add(DiagramRoom.UnitInfoTypes.界壁_界床の有無_界壁, UnitInfoSheetCols.界壁_界床の有無_界壁)
        _unitInfoTypeColDic.Add(DiagramRoom.UnitInfoTypes.界壁_界床の有無_界床_上階, UnitInfoSheetCols.界壁_界床の有無_界床_上階)
        _unitInfoTypeColDic.Add(DiagramRoom.UnitInfoTypes.界壁_界床の有無_界床_下階, UnitInfoSheetCols.界壁_界床の有無_界床_下階)

        ' SavePlanTypeName cuts the saved text with ByteCutString to this same MaxLength, so the
        ' two limits stay in step.
        _planTypeNameComboBox.MaxLength = 20

        ' Any mode other than 建設 or 変更建設 counts as non-construction and hides the
        ' specific-materials group.
        Select Case root.ActiveDocument.Properties.ProjectFileMode
            Case ProjectFileModeKeys.建設, ProjectFileModeKeys.変更建設
                _isConstructionMode = True
            Case Else
                _isConstructionMode = False
        End Select
        _specificMaterialsGroupBox.Visible = _isConstructionMode
        If _isConstructionMode Then
            ' Grows the form by the group box height less 10 so the now visible box fits; when the
            ' box stays hidden the form keeps its designer height.
            Me.Height += (_specificMaterialsGroupBox.Height - 10)
        End If
        ' With AutoCheck off a click does not toggle these four boxes, so what they show is what
        ' LoadData copies from the rooms' SpecificMaterials.
        _tolueneCheckBox.AutoCheck = False
        _xyleneCheckBox.AutoCheck = False
        _benzeneCheckBox.AutoCheck = False
        _styreneCheckBox.AutoCheck = False

        'ロードデータ
        LoadData(_rooms)

        'コントロールの状態の初期化
        SetControlEnables()

        'ヘルプトピックの登録
        root.SetHelpTopic(Me, HelpTopicIDs.住戸情報)
    End Sub

    ''' <summary>
    ''' Resets every option cell to False, unhides all five rows, clears their Tags, then assigns
    ''' each row its door position, with redraw suspended during the bulk writes.
    ''' </summary>
    Protected Sub InithializeMaisonetteOptionSheet()
        Dim optionSheet As Sheet = _maisonetteOptionSheet

        ' The previous Redraw value is saved in the field and restored at the end, so a sheet that
        ' was already frozen stays frozen.
        _saveRedraw = optionSheet.Redraw
        optionSheet.Redraw = False

        Dim row As MaisonetteOptionRow
        Dim col As MaisonetteOptionCol
        ' Tags are cleared in the loop and set again below, so no row can keep a Tag from an
        ' earlier call.
        For row = MaisonetteOptionRow.上階 To MaisonetteOptionRow.下階
            For col = MaisonetteOptionCol.玄関階 To MaisonetteOptionCol.出入口階
                optionSheet(col, row).Value = False
            Next
            optionSheet.Rows(row).Hidden = False
            optionSheet.Rows(row).Tag = Nothing
        Next

        ' Row Tags translate a sheet row into the DiagramRoom.MaisonetteUnitDoorPositions key used
        ' by a room's door, exit and gateway dictionaries.
        optionSheet.Rows(MaisonetteOptionRow.上階).Tag = DiagramRoom.MaisonetteUnitDoorPositions.上階玄関
        optionSheet.Rows(MaisonetteOptionRow.中間階2).Tag = DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関2
        optionSheet.Rows(MaisonetteOptionRow.中間階1).Tag = DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関1
        optionSheet.Rows(MaisonetteOptionRow.中間階).Tag = DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関
        optionSheet.Rows(MaisonetteOptionRow.下階).Tag = DiagramRoom.MaisonetteUnitDoorPositions.下階玄関

        optionSheet.Redraw = _saveRedraw
        optionSheet = Nothing
    End Sub

    ''' <summary>
    ''' Fills each control from rooms; LoadUnitInfo receives the ValueChanged handler so it can
    ''' detach it while writing cells, which is why RefreshTotalBalconyArea is called separately
    ''' right after it.
    ''' </summary>
    Protected Sub LoadData(ByVal rooms As IEnumerable(Of DiagramRoom))
        LoadFloorName(rooms, _floorNameLabel)
        LoadRoomType(rooms, _roomTypeOfUnitRadioButton, _roomTypeOfNonUnitRoomRadioButton, _roomTypeOfSpaceRadioButton)
        LoadPlanTypeName(rooms, _planTypeNameComboBox, Root.ActiveDocument.DiagramRoot.Rooms, Root.CommonData.PlanTypeNames)
        LoadUnitNumber(rooms, _unitNumberTextBox)
        LoadIsBuildingNumber(rooms, _isBuildingNumberCheckBox)
        LoadBuildingNumber(rooms, _buildingNumberComboBox, Document.DiagramRoot.BuildingNumbers)
        LoadIsNonEvaluateUnit(rooms, _isNonEvaluateUnitCheckBox)
        LoadUnitOptions(rooms, _maisonetteOptionSheet, _maisonetteUnitDoorPositionPanel, _flatUnitOptionPanel, _flatUnitOptionCheckBoxes)
        LoadNonUnitRoomName(rooms, _nonUnitRoomNameComboBox, Root.CommonData.NonUnitRoomNames)
        LoadNonFrameBorder(rooms, _isNonFrameBorderCheckBox)
        LoadUnitInfo(rooms, _unitInfoSheet, _balconyAreaTypeColDic, _unitInfoTypeColDic, AddressOf _unitInfoSheet_ValueChanged)
        RefreshTotalBalconyArea(_unitInfoSheet, _balconyAreaTypeColDic)

        ' In construction mode the four material boxes follow the rooms; the group box is enabled
        ' only when evaluation item 空気6_3 is selected, and its boxes are cleared otherwise.
        If _isConstructionMode Then
            Dim spFlg As Boolean
            For Each dx As DiagramRoom In rooms
                spFlg = False

                ' A room whose EvaluationItemSelectedStates lacks 空気6_3 is treated as not selected
                ' instead of being indexed.
                If dx.EvaluationItemSelectedStates.Contains(EvaluationItemTypeKeys.空気6_3) Then
                    spFlg = dx.EvaluationItemSelectedStates(EvaluationItemTypeKeys.空気6_3).Selected
                End If
                _specificMaterialsGroupBox.Enabled = spFlg
                If spFlg Then
                    _tolueneCheckBox.Checked = dx.SpecificMaterials(DiagramRoom.SpecificMaterialTypes.トルエン)
                    _xyleneCheckBox.Checked = dx.SpecificMaterials(DiagramRoom.SpecificMaterialTypes.キシレン)
                    _benzeneCheckBox.Checked = dx.SpecificMaterials(DiagramRoom.SpecificMaterialTypes.エチルベンゼン)
                    _styreneCheckBox.Checked = dx.SpecificMaterials(DiagramRoom.SpecificMaterialTypes.スチレン)
                Else
                    _tolueneCheckBox.Checked = False
                    _xyleneCheckBox.Checked = False
                    _benzeneCheckBox.Checked = False
                    _styreneCheckBox.Checked = False
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Writes the controls back into rooms; each Save method skips disabled controls, so whatever
    ''' SetControlEnables locked is left unchanged in the rooms.
    ''' </summary>
    Protected Sub SaveData(ByVal rooms As IEnumerable(Of DiagramRoom))
        SaveRoomType(rooms, _roomTypeOfUnitRadioButton, _roomTypeOfNonUnitRoomRadioButton, _roomTypeOfSpaceRadioButton)
        SaveIsNonEvaluateUnit(rooms, _isNonEvaluateUnitCheckBox)
        SavePlanTypeName(rooms, _planTypeNameComboBox)
        SaveUnitNumber(rooms, _unitNumberTextBox)
        SaveIsBuildingNumber(rooms, _isBuildingNumberCheckBox)
        SaveBuildingNumber(rooms, _buildingNumberComboBox, Document.DiagramRoot.BuildingNumbers)
        ' Unit options are saved only when every loaded room is being saved; with the OK button
        ' that means no room in _rooms was disabled.
        If rooms.Count = _rooms.Count Then
            SaveUnitOptions(rooms, _maisonetteOptionSheet, _flatUnitOptionCheckBoxes)
        End If
        SaveNonUnitRoomName(rooms, _nonUnitRoomNameComboBox)
        SaveNonFrameBorder(rooms, _isNonFrameBorderCheckBox)
        ' Passing the loaded count lets SaveUnitInfo write a blank field only when one room was
        ' both loaded and saved.
        SaveUnitInfo(rooms, _unitInfoSheet, _balconyAreaTypeColDic, _unitInfoTypeColDic, _rooms.Count)
        ' Called last, after SaveBuildingNumber may have added or reassigned building numbers, so
        ' it sees the final assignments.
        Document.DiagramRoot.RemoveNonUseBuildingNumber()
    End Sub

    ''' <summary>
    ''' Shows the common floor's Text, or 複数の階 when rooms lie on different floors; an empty sequence
    ''' also leaves floor as Nothing and shows 複数の階.
    ''' </summary>
    Public Shared Sub LoadFloorName(ByVal rooms As IEnumerable(Of DiagramRoom), ByVal floorNameLabel As Label)
        Dim floor As DiagramFloor = Nothing
        For Each room As DiagramRoom In rooms
            If floor Is Nothing Then
                floor = room.Floor
            ElseIf room.Floor IsNot floor Then
                floor = Nothing
                Exit For
            End If
        Next
        If floor IsNot Nothing Then
            floorNameLabel.Text = floor.Text
        Else
            floorNameLabel.Text = "複数の階"
        End If
    End Sub

    ''' <summary>
    ''' Finds the room type shared by all rooms; on the first mismatch it falls back to None and
    ''' stops scanning.
    ''' </summary>
    Public Shared Sub LoadRoomType(ByVal rooms As IEnumerable(Of DiagramRoom), ByVal unitRadioButton As RadioButton, ByVal nonUnitRoomRadioButton As RadioButton, ByVal spaceRadioButton As RadioButton)
        Dim roomType As DiagramRoom.RoomTypes = DiagramRoom.RoomTypes.None
        For Each room As DiagramRoom In rooms
            If roomType = DiagramRoom.RoomTypes.None Then
                roomType = room.RoomType
            ElseIf room.RoomType <> roomType Then
                roomType = DiagramRoom.RoomTypes.None
                Exit For
            End If
        Next
        ' None, from mixed types or no rooms, matches no Case, so no radio button is set.
        Select Case roomType
            Case DiagramRoom.RoomTypes.住戸
                unitRadioButton.Checked = True
            Case DiagramRoom.RoomTypes.住戸以外
                nonUnitRoomRadioButton.Checked = True
            Case DiagramRoom.RoomTypes.空間_屋外
                spaceRadioButton.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Maps the checked radio button to a room type; with none checked the type stays None and the
    ''' rooms are not touched.
    ''' </summary>
    Public Shared Sub SaveRoomType(ByVal rooms As IEnumerable(Of DiagramRoom), ByVal unitRadioButton As RadioButton, ByVal nonUnitRoomRadioButton As RadioButton, ByVal spaceRadioButton As RadioButton)
        Dim roomType As DiagramRoom.RoomTypes = DiagramRoom.RoomTypes.None
        If unitRadioButton.Checked Then
            roomType = DiagramRoom.RoomTypes.住戸
        ElseIf nonUnitRoomRadioButton.Checked Then
            roomType = DiagramRoom.RoomTypes.住戸以外
        ElseIf spaceRadioButton.Checked Then
            roomType = DiagramRoom.RoomTypes.空間_屋外
        End If
        If roomType <> DiagramRoom.RoomTypes.None Then
            SaveRoomType(rooms, roomType)
        End If
    End Sub

    ''' <summary>
    ''' Only rooms whose type actually changes are written, so merged items of rooms already of the
    ''' target type are kept.
    ''' </summary>
    Public Shared Sub SaveRoomType(ByVal rooms As IEnumerable(Of DiagramRoom), ByVal roomType As DiagramRoom.RoomTypes)
        For Each room As DiagramRoom In rooms
            If room.RoomType <> roomType Then
                room.RoomType = roomType
                '住戸ならマージ図形を解除する
                If roomType = DiagramRoom.RoomTypes.住戸 Then
                    ' Switching a room to 住戸 removes the merged item of each of its drawing items;
                    ' the loop runs over a copied list so the removals cannot disturb the
                    ' enumeration.
                    For Each drawItem As DiagramDrawingItem In New List(Of DiagramDrawingItem)(room.DrawingItems)
                        ' TryItem returns Nothing when the drawing item has no merged item on its
                        ' page, and such items are skipped.
                        Dim merged As DiagramDrawingMergedItem = drawItem.Page.MergedItems.TryItem(drawItem)
                        If merged IsNot Nothing Then
                            merged.OwnerCollection.Remove(merged)
                        End If
                    Next
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the drop-down list first, then sets the text to the shared plan type name of the 住戸
    ''' rooms.
    ''' </summary>
    Public Shared Sub LoadPlanTypeName(ByVal rooms As IEnumerable(Of DiagramRoom), ByVal planTypeNameComboBox As ComboBox, ByVal diagramRooms As DiagramRoomCollection, ByVal commonDataPlanTypeNames As PlanTypeNameCollection)
        LoadPlanTypeNameList(planTypeNameComboBox, diagramRooms, commonDataPlanTypeNames)
        planTypeNameComboBox.Text = LoadPlanTypeName(rooms)
    End Sub

    ''' <summary>
    ''' Only 住戸 rooms count: the first one's name is taken, and any different later name gives an
    ''' empty string. With no 住戸 room the result is Nothing; for names A, A the result is A, and for
    ''' A, B it is an empty string.
    ''' </summary>
    Public Shared Function LoadPlanTypeName(ByVal rooms As IEnumerable(Of DiagramRoom)) As String
        Dim text As String = Nothing
        For Each room As DiagramRoom In rooms
            If room.RoomType = DiagramRoom.RoomTypes.住戸 Then
                Dim roomText As String = room.PlanTypeName
                If text Is Nothing Then
                    '先頭は無条件に登録
                    text = roomText
                ElseIf roomText <> text Then
                    '2番目以降は異なるものがあったら終了
                    text = ""
                    Exit For
                End If
            End If
        Next
        Return text
    End Function

    ''' <summary>
    ''' Clears and refills the combo box items from GetPlanTypeNames; also used by the register
    ''' button to refresh the list.
    ''' </summary>
    Public Shared Sub LoadPlanTypeNameList(ByVal planTypeNameComboBox As ComboBox, ByVal diagramRooms As DiagramRoomCollection, ByVal commonDataPlanTypeNames As PlanTypeNameCollection)
        planTypeNameComboBox.Items.Clear()
        Dim text As String
        For Each text In GetPlanTypeNames(diagramRooms, commonDataPlanTypeNames)
            planTypeNameComboBox.Items.Add(text)
        Next
    End Sub

    ''' <summary>
    ''' Collects distinct non-empty plan type names, first from the document's rooms and then from
    ''' the common data, so a name present in both appears once.
    ''' </summary>
    Public Shared Function GetPlanTypeNames(ByVal diagramRooms As DiagramRoomCollection, ByVal commonDataPlanTypeNames As PlanTypeNameCollection) As IEnumerable(Of String)
        Dim texts As New List(Of String)

        For Each room As DiagramRoom In diagramRooms
            If room.PlanTypeName IsNot Nothing AndAlso room.PlanTypeName.Length <> 0 Then
                If Not texts.Contains(room.PlanTypeName) Then texts.Add(room.PlanTypeName)
            End If
        Next
        For Each item As PlanTypeName In commonDataPlanTypeNames
            If item.Text IsNot Nothing AndAlso item.Text.Length <> 0 Then
                If Not texts.Contains(item.Text) Then texts.Add(item.Text)
            End If
        Next

        ' Sorted with TextTools.CompareNumberTo instead of the default string order.
        texts.Sort(AddressOf TextTools.CompareNumberTo)

        Return texts
    End Function

    ''' <summary>
    ''' Nothing is saved while the combo box is disabled; otherwise the text is byte-cut to
    ''' MaxLength before being applied.
    ''' </summary>
    Public Shared Sub SavePlanTypeName(ByVal rooms As IEnumerable(Of DiagramRoom), ByVal planTypeNameComboBox As ComboBox)
        If planTypeNameComboBox.Enabled Then
            Dim text As String = ZALLALORConstants.ByteCutString(planTypeNameComboBox.Text, planTypeNameComboBox.MaxLength)
            SavePlanTypeName(rooms, text)
        End If
    End Sub

    ''' <summary>
    ''' Nothing text changes nothing; an empty string is written only when exactly one room is
    ''' saved, so a multi-room edit with a blank box keeps each room's own name.
    ''' </summary>
    Public Shared Sub SavePlanTypeName(ByVal rooms As IEnumerable(Of DiagramRoom), ByVal text As String)
        If text IsNot Nothing Then
            ' With rooms A and B and a blank box, the condition fails and both names stay; with
            ' only room A, A's name is cleared.
            If rooms.Count = 1 OrElse text.Length <> 0 Then
                For Each room As DiagramRoom In rooms
                    If room.RoomType = DiagramRoom.RoomTypes.住戸 Then
                        room.PlanTypeName = text
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same merge rule as LoadPlanTypeName over 住戸 rooms; with no 住戸 room the box receives Nothing.
    ''' </summary>
    Public Shared Sub LoadUnitNumber(ByVal rooms As IEnumerable(Of DiagramRoom), ByVal unitNumberTextBox As TextBox)
        Dim text As String = Nothing
        For Each room As DiagramRoom In rooms
            If room.RoomType = DiagramRoom.RoomTypes.住戸 Then
                Dim roomText As String = room.UnitNumber
                If text Is Nothing Then
                    '先頭は無条件に登録
                    text = roomText
                ElseIf roomText <> text Then
                    '2番目以降は異なるものがあったら終了
                    text = ""
                    Exit For
                End If
            End If
        Next
        unitNumberTextBox.Text = text
    End Sub

    ''' <summary>
    ''' Blank text is written only for a single room; non-住戸 rooms in the selection are skipped.
    ''' </summary>
    Public Shared Sub SaveUnitNumber(ByVal rooms As IEnumerable(Of DiagramRoom), ByVal unitNumberTextBox As TextBox)
        If unitNumberTextBox.Enabled Then
            Dim text As String = unitNumberTextBox.Text
            If rooms.Count = 1 OrElse text.Length <> 0 Then
                For Each room As DiagramRoom In rooms
                    If room.RoomType = DiagramRoom.RoomTypes.住戸 Then
                        room.UnitNumber = text
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a tri-state from the 住戸 rooms: all True gives Checked, all False Unchecked, any mix
    ''' Indeterminate; with no 住戸 room the box stays Unchecked.
    ''' </summary>
    Public Shared Sub LoadIsBuildingNumber(ByVal rooms As IEnumerable(Of DiagramRoom), ByVal isBuildingNumberCheckBox As CheckBox)
        Dim state As CheckState = CheckState.Unchecked
        Dim firstFlg As Boolean = False
        For Each room As DiagramRoom In rooms
            If room.RoomType = DiagramRoom.RoomTypes.住戸 Then
                ' IIf yields 1 or 0, which map to CheckState.Checked and CheckState.Unchecked.
                Dim roomState As CheckState = CType(IIf(room.IsBuildingNumber, 1, 0), CheckState)
                If firstFlg = False Then
                    state = roomState
                    firstFlg = True
                ElseIf roomState <> state Then
                    state = CheckState.Indeterminate
                    Exit For
                End If
            End If
        Next
        isBuildingNumberCheckBox.CheckState = state
    End Sub

    ''' <summary>
    ''' An indeterminate box means the rooms disagreed and the user did not pick a side, so each
    ''' room keeps its own flag.
    ''' </summary>
    Public Shared Sub SaveIsBuildingNumber(ByVal rooms As IEnumerable(Of DiagramRoom), ByVal isBuildingNumberCheckBox As CheckBox)
        If isBuildingNumberCheckBox.Enabled Then
            Dim state As CheckState = isBuildingNumberCheckBox.CheckState
            If state <> CheckState.Indeterminate Then
                For Each room As DiagramRoom In rooms
                    If room.RoomType = DiagramRoom.RoomTypes.住戸 Then
                        ' Converting a CheckState to Boolean gives True for Checked (1) and False
                        ' for Unchecked (0).
                        room.IsBuildingNumber = CType(state, Boolean)
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists every document building number, then selects the one shared by all 住戸 rooms; rooms
    ''' with different building numbers leave the text blank.
    ''' </summary>
    Public Shared Sub LoadBuildingNumber(ByVal rooms As IEnumerable(Of DiagramRoom), ByVal buildingNumberComboBox As ComboBox, ByVal buildingNumbers As DiagramBuildingNumberCollection)
        buildingNumberComboBox.Items.Clear()
        For Each item As DiagramBuildingNumber In buildingNumbers
            buildingNumberComboBox.Items.Add(item)
        Next
        Dim data As DiagramBuildingNumber = Nothing
        For Each room As DiagramRoom In rooms
            If room.RoomType = DiagramRoom.RoomTypes.住戸 Then
                If data Is Nothing Then
                    data = room.BuildingNumber
                ElseIf room.BuildingNumber IsNot data Then
                    data = Nothing
                    Exit For
                End If
            End If
        Next
        ' A Nothing result, from a mismatch, from no 住戸 room or from a first room without a
        ' number, shows an empty string.
        If data IsNot Nothing Then
            buildingNumberComboBox.Text = data.Text
        Else
            buildingNumberComboBox.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Looks up the typed text in buildingNumbers and creates a new entry when none matches, then
    ''' assigns that object to every 住戸 room.
    ''' </summary>
    Public Shared Sub SaveBuildingNumber(ByVal rooms As IEnumerable(Of DiagramRoom), ByVal buildingNumberComboBox As ComboBox, ByVal buildingNumbers As DiagramBuildingNumberCollection)
        If buildingNumberComboBox.Enabled Then
            Dim text As String = buildingNumberComboBox.Text
            If rooms.Count = 1 OrElse text.Length <> 0 Then
                Dim buildingNumber As DiagramBuildingNumber = Nothing
                ' An empty text, allowed only for a single room, leaves buildingNumber as Nothing
                ' and so clears that room's number.
                If text.Length <> 0 Then
                    buildingNumber = buildingNumbers.ItemOfText(text)
                    If buildingNumber Is Nothing Then buildingNumber = buildingNumbers.Add(text)
                End If
                For Each room As DiagramRoom In rooms
                    If room.RoomType = DiagramRoom.RoomTypes.住戸 Then
                        room.BuildingNumber = buildingNumber
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same tri-state merge as LoadIsBuildingNumber, over the IsNonEvaluateUnit flag of 住戸 rooms.
    ''' </summary>
    Public Shared Sub LoadIsNonEvaluateUnit(ByVal rooms As IEnumerable(Of DiagramRoom), ByVal isNonEvaluateUnitCheckBox As CheckBox)
        Dim state As CheckState = CheckState.Unchecked
        Dim firstFlg As Boolean = False
        For Each room As DiagramRoom In rooms
            If room.RoomType = DiagramRoom.RoomTypes.住戸 Then
                Dim roomState As CheckState = CType(IIf(room.IsNonEvaluateUnit, 1, 0), CheckState)
                If firstFlg = False Then
                    state = roomState
                    firstFlg = True
                ElseIf roomState <> state Then
                    state = CheckState.Indeterminate
                    Exit For
                End If
            End If
        Next
        isNonEvaluateUnitCheckBox.CheckState = state
    End Sub

    ''' <summary>
    ''' Writes the flag to 住戸 rooms only when the box is enabled and not indeterminate.
    ''' </summary>
    Public Shared Sub SaveIsNonEvaluateUnit(ByVal rooms As IEnumerable(Of DiagramRoom), ByVal isNonEvaluateUnitCheckBox As CheckBox)
        If isNonEvaluateUnitCheckBox.Enabled Then
            Dim state As CheckState = isNonEvaluateUnitCheckBox.CheckState
            If state <> CheckState.Indeterminate Then
                For Each room As DiagramRoom In rooms
                    If room.RoomType = DiagramRoom.RoomTypes.住戸 Then
                        room.IsNonEvaluateUnit = CType(state, Boolean)
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets every option cell and unhides each row, then shows either the maisonette sheet or the
    ''' flat check boxes, but only when exactly one valid unit is selected.
    ''' </summary>
    Public Shared Sub LoadUnitOptions(ByVal rooms As IEnumerable(Of DiagramRoom), ByVal optionSheet As Sheet, ByVal maisonetteUnitOptionPanel As Panel, ByVal flatUnitOptionPanel As Panel, ByVal flatUnitOptionCheckBoxes As Dictionary(Of Integer, CheckBox))
        With optionSheet
            .Redraw = False
            Dim row As MaisonetteOptionRow
            Dim col As MaisonetteOptionCol
            For row = MaisonetteOptionRow.上階 To MaisonetteOptionRow.下階
                optionSheet.Rows(row).Hidden = False
                For col = MaisonetteOptionCol.玄関階 To MaisonetteOptionCol.出入口階
                    optionSheet(col, row).Value = False
                    optionSheet(col, row).Enabled = True
                Next
            Next
            ' Any other selection, several rooms or one invalid unit, goes to the Else branch,
            ' which disables both panels and hides the sheet.
            If rooms.Count = 1 AndAlso rooms(0).IsValidUnit Then
                If rooms(0).IsMaisonetteUnit Then
                    flatUnitOptionPanel.Visible = False
                    maisonetteUnitOptionPanel.Visible = True

                    ' Hides rows by drawing-item count: 2 leaves 上階 and 下階, 3 leaves 上階, 中間階 and
                    ' 下階, 4 leaves 上階, 中間階2, 中間階1 and 下階; any other count shows all five rows.
                    Select Case rooms(0).DrawingItems.Count
                        Case 2
                            .Rows(MaisonetteOptionRow.中間階2).Hidden = True
                            .Rows(MaisonetteOptionRow.中間階1).Hidden = True
                            .Rows(MaisonetteOptionRow.中間階).Hidden = True
                        Case 3
                            .Rows(MaisonetteOptionRow.中間階2).Hidden = True
                            .Rows(MaisonetteOptionRow.中間階1).Hidden = True
                        Case 4
                            .Rows(MaisonetteOptionRow.中間階).Hidden = True
                    End Select

                    ' When door positions can be edited, each visible row whose position is in the
                    ' door list shows its door flag, and its 避難階 cell is enabled only if the door
                    ' is on that row.
                    If DiagramRoom.CanEditMaisonetteUnitDoorPosition(rooms) Then
                        For row = MaisonetteOptionRow.上階 To MaisonetteOptionRow.下階
                            If Not .Rows(row).Hidden Then
                                Dim position As DiagramRoom.MaisonetteUnitDoorPositions = .Rows(row).Tag

                                ' Rows whose position is absent from the door list keep the False
                                ' value and enabled state from the reset above.
                                If rooms(0).MaisonetteUnitDoorPositionList.ContainsKey(position) Then
                                    .Item(MaisonetteOptionCol.玄関階, row).Enabled = True
                                    .Item(MaisonetteOptionCol.玄関階, row).Value = rooms(0).MaisonetteUnitDoorPositionList(position)
                                    .Item(MaisonetteOptionCol.避難階, row).Enabled = rooms(0).MaisonetteUnitDoorPositionList(position)
                                End If

                            End If
                        Next
                    Else
                        For row = MaisonetteOptionRow.上階 To MaisonetteOptionRow.下階
                            If Not .Rows(row).Hidden Then
                                .Item(MaisonetteOptionCol.玄関階, row).Enabled = False
                                .Item(MaisonetteOptionCol.避難階, row).Enabled = False
                            End If
                        Next
                    End If
                    For row = MaisonetteOptionRow.上階 To MaisonetteOptionRow.下階
                        If Not .Rows(row).Hidden Then
                            Dim position As DiagramRoom.MaisonetteUnitDoorPositions = .Rows(row).Tag

                            ' The 避難階 value is loaded only into enabled cells; cells disabled
                            ' above keep False.
                            If .Item(MaisonetteOptionCol.避難階, row).Enabled Then
                                If CBool(rooms(0).IsGatewayFloorList.ContainsKey(position)) Then
                                    .Item(MaisonetteOptionCol.避難階, row).Value = rooms(0).IsExitFloorList(position)
                                End If
                            End If

                            If CBool(rooms(0).IsGatewayFloorList.ContainsKey(position)) Then
                                .Item(MaisonetteOptionCol.出入口階, row).Value = rooms(0).IsGatewayFloorList(position)
                            End If

                        End If
                    Next
                Else
                    ' A single non-maisonette unit uses the flat check boxes, which read the 下階玄関
                    ' entries of the exit and gateway dictionaries.
                    maisonetteUnitOptionPanel.Visible = False
                    flatUnitOptionPanel.Visible = True
                    flatUnitOptionCheckBoxes(1).Checked = rooms(0).IsExitFloorList(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関)
                    flatUnitOptionCheckBoxes(2).Checked = rooms(0).IsGatewayFloorList(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関)
                End If
            Else
                ' Both check boxes are cleared so the disabled panel shows no stale state from an
                ' earlier load.
                maisonetteUnitOptionPanel.Enabled = False
                optionSheet.Visible = False
                flatUnitOptionPanel.Enabled = False
                flatUnitOptionCheckBoxes(1).Checked = False
                flatUnitOptionCheckBoxes(2).Checked = False
            End If
            .Redraw = True
        End With
    End Sub

    ''' <summary>
    ''' Mirrors LoadUnitOptions: writes only for exactly one valid unit, taking maisonette values
    ''' from the visible sheet rows or flat values from check boxes 1 and 2.
    ''' </summary>
    Public Shared Sub SaveUnitOptions(ByVal rooms As IEnumerable(Of DiagramRoom), ByVal optionSheet As Sheet, ByVal flatUnitOptionCheckBoxes As Dictionary(Of Integer, CheckBox))
        With optionSheet
            If rooms.Count = 1 AndAlso rooms(0).IsValidUnit Then
                If rooms(0).IsMaisonetteUnit Then
                    Dim position As DiagramRoom.MaisonetteUnitDoorPositions
                    Dim row As MaisonetteOptionRow
                    For row = MaisonetteOptionRow.上階 To MaisonetteOptionRow.下階
                        ' Hidden rows are skipped, so positions beyond the room's drawing-item
                        ' count keep their stored values.
                        If Not .Rows(row).Hidden Then
                            position = DiagramRoom.MaisonetteUnitDoorPositions.None
                            ' The row's Tag supplies the dictionary key, and each dictionary is
                            ' updated only if it already contains that key, so no new positions
                            ' are added.
                            position = .Rows(row).Tag
                            If rooms(0).MaisonetteUnitDoorPositionList.ContainsKey(position) Then
                                rooms(0).MaisonetteUnitDoorPositionList(position) = CBool(.Item(MaisonetteOptionCol.玄関階, row).Value)
                            End If
                            If rooms(0).IsExitFloorList.ContainsKey(position) Then
                                rooms(0).IsExitFloorList(position) = CBool(.Item(MaisonetteOptionCol.避難階, row).Value)
                            End If
                            If rooms(0).IsGatewayFloorList.ContainsKey(position) Then
                                rooms(0).IsGatewayFloorList(position) = CBool(.Item(MaisonetteOptionCol.出入口階, row).Value)
                            End If
                        End If
                    Next
                Else
                    ' Flat units store both flags under the 下階玄関 key, matching what
                    ' LoadUnitOptions reads.
                    rooms(0).IsExitFloorList(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関) = flatUnitOptionCheckBoxes(1).Checked
                    rooms(0).IsGatewayFloorList(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関) = flatUnitOptionCheckBoxes(2).Checked
                End If
            End If

        End With
    End Sub

    ''' <summary>
    ''' Reloads the name list, then shows the name shared by all rooms; unlike the unit fields, a
    ''' room of any other type blanks the text instead of being skipped.
    ''' </summary>
    Public Shared Sub LoadNonUnitRoomName(ByVal rooms As IEnumerable(Of DiagramRoom), ByVal nonUnitRoomNameComboBox As ComboBox, ByVal nonUnitRoomNames As NonUnitRoomNameCollection)
        LoadNonUnitRoomNameList(nonUnitRoomNameComboBox, nonUnitRoomNames)
        Dim text As String = Nothing
        For Each room As DiagramRoom In rooms
            If room.RoomType = DiagramRoom.RoomTypes.住戸以外 Then
                Dim roomName As String = room.NonUnitRoomName
                If text Is Nothing Then
                    text = roomName
                ElseIf roomName <> text Then
                    text = ""
                    Exit For
                End If
            Else
                ' A selection mixing 住戸以外 with other types therefore always shows an empty name.
                text = ""
                Exit For
            End If
        Next
        nonUnitRoomNameComboBox.Text = text
    End Sub

    ''' <summary>
    ''' Clears and refills the items from the common data; also used by the register button to
    ''' refresh the list.
    ''' </summary>
    Public Shared Sub LoadNonUnitRoomNameList(ByVal nonUnitRoomNameComboBox As ComboBox, ByVal nonUnitRoomNames As NonUnitRoomNameCollection)
        nonUnitRoomNameComboBox.Items.Clear()
        Dim text As NonUnitRoomName
        For Each text In nonUnitRoomNames
            nonUnitRoomNameComboBox.Items.Add(text)
        Next
    End Sub

    ''' <summary>
    ''' Writes the name to 住戸以外 rooms only; blank text is written only when exactly one room is
    ''' saved.
    ''' </summary>
    Public Shared Sub SaveNonUnitRoomName(ByVal rooms As IEnumerable(Of DiagramRoom), ByVal nonUnitRoomNameComboBox As ComboBox)
        If nonUnitRoomNameComboBox.Enabled Then
            Dim text As String = nonUnitRoomNameComboBox.Text
            If rooms.Count = 1 OrElse text.Length <> 0 Then
                For Each room As DiagramRoom In rooms
                    If room.RoomType = DiagramRoom.RoomTypes.住戸以外 Then
                        room.NonUnitRoomName = text
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tri-state merge over 空間_屋外 rooms; when there are none, the starting value Checked is what
    ''' the box shows.
    ''' </summary>
    Public Shared Sub LoadNonFrameBorder(ByVal rooms As IEnumerable(Of DiagramRoom), ByVal isNonFrameBorderCheckBox As CheckBox)
        Dim state As CheckState = CheckState.Checked
        Dim firstFlg As Boolean = False
        For Each room As DiagramRoom In rooms
            If room.RoomType = DiagramRoom.RoomTypes.空間_屋外 Then
                Dim roomNonFrameBorder As CheckState = CType(IIf(room.IsNonFrameBorder, 1, 0), CheckState)
                If firstFlg = False Then
                    state = roomNonFrameBorder
                    firstFlg = True
                ElseIf roomNonFrameBorder <> state Then
                    state = CheckState.Indeterminate
                    Exit For
                End If
            End If
        Next
        isNonFrameBorderCheckBox.CheckState = state
    End Sub

    ''' <summary>
    ''' Writes IsNonFrameBorder to 空間_屋外 rooms when the box is enabled and not indeterminate.
    ''' </summary>
    Public Shared Sub SaveNonFrameBorder(ByVal rooms As IEnumerable(Of DiagramRoom), ByVal isNonFrameBorderCheckBox As CheckBox)
        If isNonFrameBorderCheckBox.Enabled Then
            Dim state As CheckState = isNonFrameBorderCheckBox.CheckState
            If state <> CheckState.Indeterminate Then
                For Each room As DiagramRoom In rooms
                    If room.RoomType = DiagramRoom.RoomTypes.空間_屋外 Then
                        room.IsNonFrameBorder = CType(state, Boolean)
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills row 0 of the unit-info sheet from valid units only, using the shared-value rule per
    ''' field; the ValueChanged handler is detached for the writes and reattached at the end.
    ''' </summary>
    Public Shared Sub LoadUnitInfo(ByVal rooms As IEnumerable(Of DiagramRoom), ByVal unitInfoSheet As Sheet, ByVal balconyAreaTypeColDic As Dictionary(Of DiagramRoom.BalconyAreaTypes, Integer), ByVal unitInfoTypeColDic As Dictionary(Of DiagramRoom.UnitInfoTypes, Integer), ByVal unitInfoSheet_ValueChanged As ValueChangedEventHandler)
        With unitInfoSheet
            ' Detaching keeps _unitInfoSheet_ValueChanged from running on each programmatic cell
            ' write while the sheet is half filled.
            RemoveHandler .ValueChanged, unitInfoSheet_ValueChanged

            '住戸情報シート
            '　住戸の床面積
            Dim text As String = Nothing
            ' Floor area: the first valid unit's text is taken, and a differing later value gives
            ' an empty string.
            For Each room As DiagramRoom In rooms
                If room.IsValidUnit Then
                    Dim roomText As String = room.UnitFloorArea
                    If text Is Nothing Then
                        text = roomText
                    ElseIf roomText <> text Then
                        text = ""
                        Exit For
                    End If
                End If
            Next
            .Item(UnitInfoSheetCols.住戸の床面積, 0).Text = text

            '　住戸の居室面積
            Dim roomArea As String = Nothing
            Dim disabledFlg As Boolean = False

            For Each room As DiagramRoom In rooms
                ' If any room, valid unit or not, has 光視7_1 selected, the living-room-area cell is
                ' locked below; the scan stops at the first such room.
                If room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.光視7_1).Selected Then
                    disabledFlg = True
                    Exit For
                End If
            Next

            For Each room As DiagramRoom In rooms
                If room.IsValidUnit Then
                    Dim roomText As String = room.LivingRoomArea
                    If roomArea Is Nothing Then
                        roomArea = roomText
                    ElseIf roomText <> roomArea Then
                        roomArea = ""
                        Exit For
                    End If
                End If
            Next
            ' 明かり台帳から値を繁栄
            If roomArea = "0" Then
                ' Only when all valid units agree on the text 0 is the value taken from the
                ' light-environment data, and only for the first room and only if it has 光視7_1
                ' selected.
                Dim unitDoc As Document = rooms(0).Document

                If unitDoc.UnitLightEnvironment IsNot Nothing Then
                    If rooms(0).EvaluationItemSelectedStates(Belsara.FixedDataObjects.EvaluationItemTypeKeys.光視7_1).Selected Then
                        Dim groups As GroupCollection = rooms(0).Document.UnitLightEnvironment.Groups
                        Dim group As Group
                        Dim i As Integer
                        For Each group In groups
                            Dim dataKey As Belsara.DocumentObjects.DocumentUnitLightEnvironmentKeys
                            Dim value As String
                            Dim allArea As Decimal = 0
                            ' The first group whose UnitList contains the first room is used;
                            ' Activate is called on it before its values are read through the
                            ' document's UnitLightEnvironment.
                            If group.UnitList.Contains(rooms(0)) Then
                                group.Activate()
                                'まず、グループの合計を求める
                                For i = 0 To 12
                                    ' Sums the 居室面積 values for indexes 0 through 12, skipping any
                                    ' that are not numeric; for example 12.5, 8 and a blank give
                                    ' 20.5.
                                    dataKey = group.Document.UnitLightEnvironment.GetDataKey(i, Belsara.DocumentObjects.DocumentUnitLightEnvironmentKeys.居室面積)
                                    value = group.Document.UnitLightEnvironment.GetValue(dataKey)
                                    If IsNumeric(value) Then
                                        allArea += CType(value, Decimal)
                                    End If
                                Next
                                ' A positive sum is written to every room of the group that has
                                ' 光視7_1 selected and is shown in the cell; a zero sum keeps 0.
                                If allArea > 0 Then
                                    '計算が終わったら、該当する住戸の面積にセット
                                    '値を再度出力する
                                    For Each rm As DiagramRoom In group.UnitList
                                        If rm.EvaluationItemSelectedStates(Belsara.FixedDataObjects.EvaluationItemTypeKeys.光視7_1).Selected Then
                                            rm.LivingRoomArea = allArea.ToString
                                        End If
                                    Next
                                    roomArea = allArea.ToString
                                End If
                                ' Stops after the first matching group, whether or not a sum was
                                ' written.
                                Exit For
                            End If
                        Next
                    End If
                End If
            End If


            ' The living-room-area cell gets a thin light-gray border, the merged text, and a lock
            ' with the locked color when 光視7_1 was found; SaveUnitInfo skips a locked cell.
            With .Item(UnitInfoSheetCols.住戸の居室面積, 0)

                Dim boder As GrapeCity.Win.ElTabelleSheet.BorderLine = .GetBorder(Borders.All)
                boder.LineStyle = GrapeCity.Win.ElTabelleSheet.BorderLineStyle.Thin
                boder.Color = Color.LightGray
                .SetBorder(boder, Borders.All)
                .Text = roomArea
                .Lock = disabledFlg
                .BackColor = If(disabledFlg, ZALLALORConstants.LockedCellColor, Color.Transparent)
            End With

            'バルコニー等専用部分の面積
            For Each balconyAreaType As DiagramRoom.BalconyAreaTypes In DiagramRoom.BalconyAreaTypeArray
                ' Each balcony type is merged separately; mixed values give Nothing, not an empty
                ' string as the other fields do.
                text = Nothing
                For Each room As DiagramRoom In rooms
                    If room.IsValidUnit Then
                        Dim roomText As String = room.BalconyAreas(balconyAreaType)
                        If text Is Nothing Then
                            text = roomText
                        ElseIf roomText <> text Then
                            text = Nothing
                            Exit For
                        End If
                    End If
                Next
                .Item(balconyAreaTypeColDic(balconyAreaType), 0).Text = text
                ' The Tag keeps the loaded value so RefreshTotalBalconyArea can tell a cell that
                ' was blank because rooms differed (Tag Nothing) from one that was loaded as a
                ' value.
                .Item(balconyAreaTypeColDic(balconyAreaType), 0).Tag = text
            Next

            '住戸に関する事項:
            Dim state As CheckState
            Dim firstFlg As Boolean
            ' Each unit-info type becomes a tri-state check-box cell by the same merge used for
            ' the flag check boxes.
            For Each unitInfoType As DiagramRoom.UnitInfoTypes In DiagramRoom.UnitInfoTypeArray
                state = CheckState.Unchecked
                firstFlg = False
                For Each room As DiagramRoom In rooms
                    If room.IsValidUnit Then
                        Dim roomState As CheckState = CType(IIf(room.UnitInfos(unitInfoType), 1, 0), CheckState)
                        If firstFlg = False Then
                            state = roomState
                            firstFlg = True
                        ElseIf roomState <> state Then
                            state = CheckState.Indeterminate
                            Exit For
                        End If
                    End If
                Next
                ElTabelleTools.SetCellCheckBoxValue(.Item(unitInfoTypeColDic(unitInfoType), 0),
                 state)
            Next

            ' Reattached only after every cell is written; RefreshTotalBalconyArea must then be
            ' run by the caller, as LoadData does.
            AddHandler .ValueChanged, unitInfoSheet_ValueChanged
        End With
    End Sub

    ''' <summary>
    ''' Writes row 0 back to valid units when the sheet is enabled; blank text is written only when
    ''' one room was loaded and one is saved, and indeterminate check boxes are skipped.
    ''' </summary>
    Public Shared Sub SaveUnitInfo(ByVal rooms As IEnumerable(Of DiagramRoom), ByVal unitInfoSheet As Sheet, ByVal balconyAreaTypeColDic As Dictionary(Of DiagramRoom.BalconyAreaTypes, Integer), ByVal unitInfoTypeColDic As Dictionary(Of DiagramRoom.UnitInfoTypes, Integer), Optional ByVal loadedRoomCount As Integer = 1)
        With unitInfoSheet
            ' A disabled sheet, as set by SetControlEnables, leaves every unit-info value
            ' unchanged.
            If .Enabled Then
                '住戸情報シート
                Dim text As String

                '　住戸の床面積
                text = .Item(UnitInfoSheetCols.住戸の床面積, 0).Text
                ' Blank is ignored unless exactly one room was loaded and is saved, the same as the
                ' other text fields.
                If (rooms.Count = 1 AndAlso loadedRoomCount = 1) OrElse text.Length <> 0 Then
                    For Each room As DiagramRoom In rooms
                        If room.IsValidUnit Then
                            room.UnitFloorArea = text
                        End If
                    Next
                End If

                '　住戸の居室面積
                If Not .Item(UnitInfoSheetCols.住戸の居室面積, 0).Lock Then
                    text = .Item(UnitInfoSheetCols.住戸の居室面積, 0).Text
                    If (rooms.Count = 1 AndAlso loadedRoomCount = 1) OrElse text.Length <> 0 Then
                        For Each room As DiagramRoom In rooms
                            If room.IsValidUnit Then
                                room.LivingRoomArea = text
                            End If
                        Next
                    End If
                End If

                'バルコニー等専用部分の面積
                For Each balconyAreaType As DiagramRoom.BalconyAreaTypes In DiagramRoom.BalconyAreaTypeArray
                    ' Each balcony column is saved on its own, so a multi-room edit may overwrite
                    ' one area type and keep the others.
                    text = .Item(balconyAreaTypeColDic(balconyAreaType), 0).Text
                    If (rooms.Count = 1 AndAlso loadedRoomCount = 1) OrElse text.Length <> 0 Then
                        For Each room As DiagramRoom In rooms
                            If room.IsValidUnit Then
                                room.BalconyAreas(balconyAreaType) = text
                            End If
                        Next
                    End If
                Next

                '住戸に関する事項:
                Dim state As CheckState
                For Each unitInfoType As DiagramRoom.UnitInfoTypes In DiagramRoom.UnitInfoTypeArray
                    ' Indeterminate means the rooms differed and the user left the cell alone, so
                    ' that type is not written.
                    state = ElTabelleTools.GetCellCheckBoxState(.Item(unitInfoTypeColDic(unitInfoType), 0))
                    If state <> CheckState.Indeterminate Then
                        For Each room As DiagramRoom In rooms
                            If room.IsValidUnit Then
                                room.UnitInfos(unitInfoType) = CType(state, Boolean)
                            End If
                        Next
                    End If
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Sums the three balcony cells into the total cell. The total is shown only if at least one
    ''' cell has text and each empty cell has a loaded Tag; for example 3.5, 2 and an empty cell
    ''' with a non-Nothing Tag give 5.5.
    ''' </summary>
    Public Shared Sub RefreshTotalBalconyArea(ByVal sheet As Sheet, ByVal balconyAreaTypeColDic As Dictionary(Of DiagramRoom.BalconyAreaTypes, Integer))
        Dim nullFlg As Boolean = True
        Dim nonNullFlg As Boolean = False

        Dim totalBalconyArea As Decimal = 0
        For Each balconyAreaType As DiagramRoom.BalconyAreaTypes In DiagramRoom.BalconyAreaTypeArray
            Dim cell As Cell = sheet(balconyAreaTypeColDic(balconyAreaType), 0)
            ' Non-empty values are added through ConvertValue.ToDecimal, so each area counts as a
            ' number.
            If cell.Value IsNot Nothing Then
                'Valueにしないと文字として結合されてしまう
                totalBalconyArea += ConvertValue.ToDecimal(cell.Value.ToString)
            End If
            ' An empty cell whose Tag is Nothing came from rooms that disagreed, so its amount is
            ' unknown and the total is left blank.
            If cell.Text.Length = 0 Then
                If cell.Tag Is Nothing Then
                    nullFlg = False
                End If
            Else
                nonNullFlg = True
            End If
        Next
        ' If every cell is empty, nonNullFlg stays False and the total is cleared rather than
        ' shown as 0.
        If nullFlg AndAlso nonNullFlg Then
            sheet(UnitInfoSheetCols.バルコニー等専用部分の面積_合計, 0).Value = totalBalconyArea
        Else
            sheet(UnitInfoSheetCols.バルコニー等専用部分の面積_合計, 0).Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Applies the edit rules: a new, unevaluated project allows full editing driven by the radio
    ''' buttons and flags, while any other state locks most controls and opens only the fields the
    ''' document still allows.
    ''' </summary>
    Protected Sub SetControlEnables()
        ' Full-edit branch: it leaves the OK button as it is; only the other branch sets it.
        If Not Document.Properties.Evaluated AndAlso Document.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then

            _roomTypeOfUnitRadioButton.Enabled = True
            _roomTypeOfNonUnitRoomRadioButton.Enabled = True
            _roomTypeOfSpaceRadioButton.Enabled = True

            ' Unit-only fields follow the 住戸 button, so switching type through the radio handlers
            ' enables or disables them at once.
            _planTypeNameComboBox.Enabled = _roomTypeOfUnitRadioButton.Checked
            _planTypeNameRegistButton.Enabled = _roomTypeOfUnitRadioButton.Checked
            _unitNumberTextBox.Enabled = _roomTypeOfUnitRadioButton.Checked
            _isBuildingNumberCheckBox.Enabled = _roomTypeOfUnitRadioButton.Checked
            ' The building number box stays enabled for an indeterminate flag as well as a checked
            ' one; only a plain Unchecked disables it.
            _buildingNumberComboBox.Enabled = _roomTypeOfUnitRadioButton.Checked AndAlso _isBuildingNumberCheckBox.CheckState <> CheckState.Unchecked
            _isNonEvaluateUnitCheckBox.Enabled = _roomTypeOfUnitRadioButton.Checked
            If _maisonetteUnitDoorPositionPanel.Visible Then
                _maisonetteOptionSheet.Enabled = _roomTypeOfUnitRadioButton.Checked AndAlso Not _isNonEvaluateUnitCheckBox.Checked
            End If
            If _flatUnitOptionPanel.Visible Then
                _isFlatUnitExitFloorCheckBox.Enabled = _roomTypeOfUnitRadioButton.Checked AndAlso Not _isNonEvaluateUnitCheckBox.Checked
                _isFletUnitGateWayCheckBox.Enabled = _roomTypeOfUnitRadioButton.Checked AndAlso Not _isNonEvaluateUnitCheckBox.Checked
            End If

            _nonUnitRoomNameComboBox.Enabled = _roomTypeOfNonUnitRoomRadioButton.Checked
            _nonUnitRoomNameRegistComboBoxButton.Enabled = _roomTypeOfNonUnitRoomRadioButton.Checked

            _isNonFrameBorderCheckBox.Enabled = _roomTypeOfSpaceRadioButton.Checked

            ' The unit-info sheet opens only for 住戸 with the non-evaluate flag exactly Unchecked,
            ' so an indeterminate flag keeps it disabled.
            _unitInfoSheet.Enabled = _roomTypeOfUnitRadioButton.Checked AndAlso _isNonEvaluateUnitCheckBox.CheckState = CheckState.Unchecked

        Else
            '編集可能
            Dim planTypeRegistEnabled As Boolean = False
            Dim buildingUnitEnabled As Boolean = False
            Dim unitInfoEnabled As Boolean = False

            ' In an evaluated document all three flags stay False, locking every field except the
            ' OK button.
            If Not Document.Properties.Evaluated Then
                ' Plan type editing needs all loaded rooms enabled, rooms not yet decided, and for
                ' every room a current ModifyRooms item with no PreviousRoom; a single failing
                ' room disables it.
                If _enabledRooms.Count <> 0 AndAlso _enabledRooms.Count = _rooms.Count AndAlso Not Document.Properties.RoomDecided Then
                    planTypeRegistEnabled = True

                    For Each combineRoom As DiagramRoom In _enabledRooms
                        Dim item As ModifyRoom = Document.ModifyRooms.TryCurrentRoomItem(combineRoom)
                        If item Is Nothing Then
                            planTypeRegistEnabled = False
                            Exit For
                        Else
                            If item.PreviousRoom IsNot Nothing Then
                                planTypeRegistEnabled = False
                                Exit For
                            End If
                        End If
                    Next
                End If

                ' Unit number and building number need the same room conditions but no ModifyRooms
                ' check.
                If _enabledRooms.Count <> 0 AndAlso _enabledRooms.Count = _rooms.Count AndAlso Not Document.Properties.RoomDecided Then
                    buildingUnitEnabled = True
                End If

                unitInfoEnabled = True
            End If
            ' Outside a new project the room type, non-evaluate flag, option controls, non-unit
            ' name and frame-border box can never be edited.
            _roomTypeOfUnitRadioButton.Enabled = False
            _roomTypeOfNonUnitRoomRadioButton.Enabled = False
            _roomTypeOfSpaceRadioButton.Enabled = False

            _planTypeNameComboBox.Enabled = planTypeRegistEnabled
            _planTypeNameRegistButton.Enabled = False
            _unitNumberTextBox.Enabled = buildingUnitEnabled
            _isBuildingNumberCheckBox.Enabled = buildingUnitEnabled
            _buildingNumberComboBox.Enabled = buildingUnitEnabled
            _isNonEvaluateUnitCheckBox.Enabled = False
            If _maisonetteUnitDoorPositionPanel.Visible Then
                _maisonetteOptionSheet.Enabled = False
            End If
            If _flatUnitOptionPanel.Visible Then
                _isFlatUnitExitFloorCheckBox.Enabled = False
                _isFletUnitGateWayCheckBox.Enabled = False
            End If

            _nonUnitRoomNameComboBox.Enabled = False
            _nonUnitRoomNameRegistComboBoxButton.Enabled = False

            _isNonFrameBorderCheckBox.Enabled = False

            _unitInfoSheet.Enabled = unitInfoEnabled

            ' OK stays usable as long as at least one room is enabled, even when every field is
            ' locked.
            _okButton.Enabled = _enabledRooms.Count <> 0
        End If
    End Sub

#Region " コントロールイベント "

    ''' <summary>
    ''' Saves into the enabled rooms only; disabled rooms in the selection are left untouched.
    ''' </summary>
    Private Sub _okButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _okButton.Click
        SaveData(_enabledRooms)
    End Sub

    ''' <summary>
    ''' Each type change re-runs SetControlEnables so fields of the other room types are enabled or
    ''' disabled at once.
    ''' </summary>
    Private Sub _roomTypeOfNonUnitRadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _roomTypeOfNonUnitRoomRadioButton.CheckedChanged
        SetControlEnables()
    End Sub

    Private Sub _roomTypeOfSpaceRadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _roomTypeOfSpaceRadioButton.CheckedChanged
        SetControlEnables()
    End Sub

    Private Sub _roomTypeOfUnitRadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _roomTypeOfUnitRadioButton.CheckedChanged
        SetControlEnables()
    End Sub

    ''' <summary>
    ''' The building number box depends on this flag's state, so enables are recomputed on each
    ''' change.
    ''' </summary>
    Private Sub _isBuildingNumberCheckBox_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _isBuildingNumberCheckBox.CheckStateChanged
        SetControlEnables()
    End Sub

    ''' <summary>
    ''' The option controls and the unit-info sheet depend on this flag, so enables are recomputed
    ''' on each change.
    ''' </summary>
    Private Sub _isNonEvaluateUnitCheckBox_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _isNonEvaluateUnitCheckBox.CheckStateChanged
        SetControlEnables()
    End Sub

    ''' <summary>
    ''' Registers the combo box text as a plan type name through the command and reloads the list
    ''' only when the command reports success.
    ''' </summary>
    Private Sub _planTypeNameRegistButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _planTypeNameRegistButton.Click
        Dim command As New DiagramPlanTypeNameRegistCommand(Nothing, Nothing, Root)
        command.AddPlanTypeName = _planTypeNameComboBox.Text
        command.Click()
        ' The name is cleared from the command after Click, once the command has run.
        command.AddPlanTypeName = ""
        If command.ClickStatus Then
            LoadPlanTypeNameList(_planTypeNameComboBox, Root.ActiveDocument.DiagramRoot.Rooms, Root.CommonData.PlanTypeNames)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the plan type button, for non-unit room names from the common data.
    ''' </summary>
    Private Sub _nonUnitRoomNameRegistComboBoxButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _nonUnitRoomNameRegistComboBoxButton.Click
        Dim command As New DiagramNonUnitRoomNameRegistCommand(Nothing, Nothing, Root)
        command.AddRoomName = _nonUnitRoomNameComboBox.Text
        command.Click()
        command.AddRoomName = ""
        If command.ClickStatus Then
            LoadNonUnitRoomNameList(_nonUnitRoomNameComboBox, Root.CommonData.NonUnitRoomNames)
        End If
    End Sub

    ''' <summary>
    ''' On notification code 10 in one of the six check-box columns, an indeterminate active cell is
    ''' set to False, after which SaveUnitInfo writes that value instead of skipping it.
    ''' </summary>
    Private Sub _unitInfoSheet_CellNotify(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.CellNotifyEventArgs) Handles _unitInfoSheet.CellNotify
        Dim sheet As Sheet = CType(sender, Sheet)

        If e.Name = CType(10, GrapeCity.Win.ElTabelleSheet.CellNotifyEvents) Then
            If _unitInfoTypeColDic.Values.Contains(e.Position.Column) Then
                If ElTabelleTools.GetCellCheckBoxState(sheet.ActiveCell) = CheckState.Indeterminate Then
                    ElTabelleTools.SetCellCheckBoxValue(sheet.ActiveCell, False)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Attached by LoadUnitInfo rather than by Handles; edits in balcony columns recompute the
    ''' total, and other columns are ignored.
    ''' </summary>
    Private Sub _unitInfoSheet_ValueChanged(ByVal sender As System.Object, ByVal e As GrapeCity.Win.ElTabelleSheet.ValueChangedEventArgs)
        Dim sheet As Sheet = CType(sender, Sheet)

        If _balconyAreaTypeColDic.Values.Contains(e.Position.Column) Then
            RefreshTotalBalconyArea(sheet, _balconyAreaTypeColDic)
        End If
    End Sub

    ''' <summary>
    ''' On notification code 11 in the 玄関階 column, the same row's 避難階 cell is enabled only while
    ''' that door flag is True, matching the rule LoadUnitOptions applies on load.
    ''' </summary>
    Private Sub _optionSheet_CellNotify(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.CellNotifyEventArgs) Handles _maisonetteOptionSheet.CellNotify
        If e.Position.Column = MaisonetteOptionCol.玄関階 Then
            If e.Name = CType(11, GrapeCity.Win.ElTabelleSheet.CellNotifyEvents) Then

                With _maisonetteOptionSheet
                    ' Clearing the door flag also resets 避難階 to False, so a row without a door
                    ' never keeps an exit flag.
                    .Item(MaisonetteOptionCol.避難階, e.Position.Row).Enabled = CBool(.ActiveCell.Value)
                    If CBool(.ActiveCell.Value) = False Then
                        .Item(MaisonetteOptionCol.避難階, e.Position.Row).Value = False
                    End If
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the plan type text within 17 bytes as measured by ZALLALORConstants.LenB, trimming on
    ''' every text change.
    ''' </summary>
    Private Sub nameComboBox_TextChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _planTypeNameComboBox.TextChanged
        Dim maxByte As Integer = 17
        Dim str As String = _planTypeNameComboBox.Text

        ' MidB takes the piece starting at byte 17 of length 2, to see whether a double-byte
        ' character straddles the cut.
        If ZALLALORConstants.LenB(str) > maxByte Then
            Dim s1 As String = ZALLALORConstants.MidB(str, maxByte, 2)

            ' If Shift_JIS needs more bytes for that piece than it has characters, it holds a
            ' multi-byte character, so the text is cut to 16 bytes instead of 17 and the caret
            ' placed at the end.
            If System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(s1) <> Len(s1) Then
                _planTypeNameComboBox.Text = ZALLALORConstants.MidB(str, 1, maxByte - 1)
                _planTypeNameComboBox.SelectionStart = maxByte - 1
            Else
                _planTypeNameComboBox.Text = ZALLALORConstants.MidB(str, 1, maxByte)
                _planTypeNameComboBox.SelectionStart = maxByte
            End If

            _planTypeNameComboBox.SelectionLength = 0
        End If
    End Sub
#End Region

End Class
End Namespace
