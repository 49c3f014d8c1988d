' Fills in default plan contents for the per-unit fire-safety (smoke and shape), fire-escape,
' fire-rank and row-house elderly-common sections, and upgrades a document that was saved by an
' older version. Each section routine picks qualifying valid units from _diagramRoot.Rooms, puts
' them into the first group whose DataDictionary holds a marker key, and removes them from the
' other groups. If no such group exists, it adds a Fixed group with a 該当なし summary and sets the
' section's 該当なし key. ConvertDocument turns version strings into decimals with
' FormatVersionString, checks them against a supported range, and runs each conversion step whose
' threshold the file predates, oldest first. RefreshUndefinedModifyReasons walks every group of
' every unit document.
Imports System.Windows.Forms
Imports Belsara.Utilitys
Imports Belsara.BaseCollections
Imports Belsara.DataObjects
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects
Imports Belsara.CalculationObjects

Namespace Belsara.DocumentObjects
Partial Public Class Document
    Inherits CountKeyObjectItemBase(Of Documents, Document)

#Region "フィールド定義"
#End Region

#Region "プロパティ定義"
#End Region

#Region "バージョン定数定義"
#End Region

#Region "デフォルトコンテンツ作成メソッド"

    ''' <summary>
    ''' Gathers the valid units that have any exit-floor flag and applies the same regrouping to the
    ''' smoke document and then to the shape document. When no unit qualifies, neither document is
    ''' touched, so existing groups keep their unit lists.
    ''' </summary>
    Private Sub CreateDefaultPlanContents_UnitFireSafety()
        Dim exitUnits As New List(Of ZALLALOR.DiagramRoom)
        For Each room As ZALLALOR.DiagramRoom In _diagramRoot.Rooms
            If room.IsValidUnit() Then
                Dim isExitUnit As Boolean = False
                ' One True door position is enough to make the whole unit an exit unit, so the
                ' loop stops at the first True entry.
                For Each pair As KeyValuePair(Of ZALLALOR.DiagramRoom.MaisonetteUnitDoorPositions, Boolean) In room.IsExitFloorList
                    If pair.Value Then
                        isExitUnit = True
                        Exit For
                    End If
                Next
                If isExitUnit Then
                    exitUnits.Add(room)
                End If
            End If
        Next
        If exitUnits.Count > 0 Then
            With _unitFireSafetySmoke
                ' PrintingFlg stays True for the whole group pass and is set back to False at the
                ' end of this With block.
                .PrintingFlg = True
                Dim targetGroup As Group = Nothing
                For Each unitGroup As Group In .Groups
                    ' Every group is activated before its DataDictionary is read, so after the
                    ' loop the last group iterated is the active one unless a new group is added
                    ' below.
                    unitGroup.Activate()
                    Dim isTargetGroup As Boolean = False
                    ' Key 1 marks a group as a target. Only the first group with this key receives
                    ' the units. Later groups with key 1 are left as they are and are not stripped
                    ' of exit units.
                    If unitGroup.DataDictionary.ContainsKey(1) Then
                        isTargetGroup = True
                        If targetGroup Is Nothing Then
                            targetGroup = unitGroup
                        End If
                    End If
                    ' Groups without key 1 lose every exit unit, so an exit unit ends up listed
                    ' only under key-1 groups.
                    If Not isTargetGroup Then
                        For Each unit As ZALLALOR.DiagramRoom In exitUnits
                            If unitGroup.UnitList.Contains(unit) Then
                                unitGroup.UnitList.Remove(unit)
                            End If
                        Next
                    End If
                Next
                ' Without any key-1 group, a fallback group is added. It is marked Fixed,
                ' summarised as 該当なし, and the document-level 該当なし value is set to "True".
                If targetGroup Is Nothing Then
                    targetGroup = .Groups.Add()
                    targetGroup.Activate()
                    targetGroup.Summary = "該当なし"
                    targetGroup.Fixed = True
                    .SetValue(DocumentUnitFireSafetySmokeKeys.該当なし, "True")
                End If
                ' The Contains check prevents a duplicate entry when a unit already sits in the
                ' reused target group.
                For Each unit As ZALLALOR.DiagramRoom In exitUnits
                    If Not targetGroup.UnitList.Contains(unit) Then
                        targetGroup.UnitList.Add(unit)
                    End If
                Next
                .PrintingFlg = False
            End With
            ' The shape document is regrouped independently with its own 該当なし key. One document
            ' may therefore get a new fallback group while the other reuses an existing key-1
            ' group.
            With _unitFireSafetyShape
                .PrintingFlg = True
                Dim targetGroup As Group = Nothing
                For Each unitGroup As Group In .Groups
                    unitGroup.Activate()
                    Dim isTargetGroup As Boolean = False
                    If unitGroup.DataDictionary.ContainsKey(1) Then
                        isTargetGroup = True
                        If targetGroup Is Nothing Then
                            targetGroup = unitGroup
                        End If
                    End If
                    If Not isTargetGroup Then
                        For Each unit As ZALLALOR.DiagramRoom In exitUnits
                            If unitGroup.UnitList.Contains(unit) Then
                                unitGroup.UnitList.Remove(unit)
                            End If
                        Next
                    End If
                Next
                If targetGroup Is Nothing Then
                    targetGroup = .Groups.Add()
                    targetGroup.Activate()
                    targetGroup.Summary = "該当なし"
                    targetGroup.Fixed = True
                    .SetValue(DocumentUnitFireSafetyShapeKeys.該当なし, "True")
                End If
                For Each unit As ZALLALOR.DiagramRoom In exitUnits
                    If Not targetGroup.UnitList.Contains(unit) Then
                        targetGroup.UnitList.Add(unit)
                    End If
                Next
                .PrintingFlg = False
            End With
        End If
    End Sub

    ''' <summary>
    ''' Uses the same exit-unit selection and regrouping as the fire-safety routine, applied to the
    ''' fire-escape document. The difference is that a newly created fallback group is moved to the
    ''' front of the group list.
    ''' </summary>
    Private Sub CreateDefaultPlanContents_UnitFireEscape()
        Dim exitUnits As New List(Of ZALLALOR.DiagramRoom)
        For Each room As ZALLALOR.DiagramRoom In _diagramRoot.Rooms
            If room.IsValidUnit() Then
                Dim isExitUnit As Boolean = False
                For Each pair As KeyValuePair(Of ZALLALOR.DiagramRoom.MaisonetteUnitDoorPositions, Boolean) In room.IsExitFloorList
                    If pair.Value Then
                        isExitUnit = True
                        Exit For
                    End If
                Next
                If isExitUnit Then
                    exitUnits.Add(room)
                End If
            End If
        Next
        If exitUnits.Count > 0 Then
            With _unitFireEscape
                .PrintingFlg = True
                Dim targetGroup As Group = Nothing
                For Each unitGroup As Group In .Groups
                    unitGroup.Activate()
                    Dim isTargetGroup As Boolean = False
                    If unitGroup.DataDictionary.ContainsKey(1) Then
                        isTargetGroup = True
                        If targetGroup Is Nothing Then
                            targetGroup = unitGroup
                        End If
                    End If
                    If Not isTargetGroup Then
                        For Each unit As ZALLALOR.DiagramRoom In exitUnits
                            If unitGroup.UnitList.Contains(unit) Then
                                unitGroup.UnitList.Remove(unit)
                            End If
                        Next
                    End If
                Next
                If targetGroup Is Nothing Then
                    targetGroup = .Groups.Add()
                    ' When other groups exist, the new group is moved before whatever group is
                    ' First, so it is listed first. With a single group there is nothing to
                    ' reorder.
                    If .Groups.Count > 1 Then
                        targetGroup.MovePositionBefore(.Groups.First())
                    End If
                    targetGroup.Activate()
                    targetGroup.Summary = "該当なし"
                    targetGroup.Fixed = True
                    .SetValue(DocumentUnitFireEscapeKeys.該当なし, "True")
                End If
                For Each unit As ZALLALOR.DiagramRoom In exitUnits
                    If Not targetGroup.UnitList.Contains(unit) Then
                        targetGroup.UnitList.Add(unit)
                    End If
                Next
                .PrintingFlg = False
            End With
        End If
    End Sub

    ''' <summary>
    ''' Runs three passes: mode 2 for units with both the 界壁 and 界床_下階 flags, mode 1 for 界床_下階 only,
    ''' and mode 0 for 界壁 only. The three unit sets never overlap. Groups are matched by
    ''' DataDictionary keys: 100 pairs with 界壁 and 200 pairs with 界床. For example, a unit with both
    ''' flags is handled only in mode 2 and goes to a group holding both 100 and 200.
    ''' </summary>
    Private Sub CreateDefaultPlanContents_UnitFireRank()
        For mode As Integer = 2 To 0 Step -1
            Dim targetUnits As New List(Of ZALLALOR.DiagramRoom)
            For Each room As ZALLALOR.DiagramRoom In _diagramRoot.Rooms
                If room.IsValidUnit() Then
                    Dim isTargetUnit As Boolean = False
                    ' Units with neither flag match no case and are never targets in any pass.
                    Select Case mode
                        Case 0
                            If room.UnitInfos(ZALLALOR.DiagramRoom.UnitInfoTypes.界壁_界床の有無_界壁) AndAlso Not room.UnitInfos(ZALLALOR.DiagramRoom.UnitInfoTypes.界壁_界床の有無_界床_下階) Then
                                isTargetUnit = True
                            End If
                        Case 1
                            If room.UnitInfos(ZALLALOR.DiagramRoom.UnitInfoTypes.界壁_界床の有無_界床_下階) AndAlso Not room.UnitInfos(ZALLALOR.DiagramRoom.UnitInfoTypes.界壁_界床の有無_界壁) Then
                                isTargetUnit = True
                            End If
                        Case 2
                            If room.UnitInfos(ZALLALOR.DiagramRoom.UnitInfoTypes.界壁_界床の有無_界壁) And room.UnitInfos(ZALLALOR.DiagramRoom.UnitInfoTypes.界壁_界床の有無_界床_下階) Then
                                isTargetUnit = True
                            End If
                    End Select
                    If isTargetUnit Then
                        targetUnits.Add(room)
                    End If
                End If
            Next
            With _unitFireRank
                .PrintingFlg = True
                Dim targetGroup As Group = Nothing
                For Each unitGroup As Group In .Groups
                    unitGroup.Activate()
                    Dim isTargetGroup As Boolean = False
                    ' The same split applies to groups. A group with 100 only matches mode 0, one
                    ' with 200 only matches mode 1, and one with both matches mode 2.
                    Select Case mode
                        Case 0
                            If unitGroup.DataDictionary.ContainsKey(100) AndAlso Not unitGroup.DataDictionary.ContainsKey(200) Then
                                isTargetGroup = True
                            End If
                        Case 1
                            If unitGroup.DataDictionary.ContainsKey(200) AndAlso Not unitGroup.DataDictionary.ContainsKey(100) Then
                                isTargetGroup = True
                            End If
                        Case 2
                            If unitGroup.DataDictionary.ContainsKey(100) And unitGroup.DataDictionary.ContainsKey(200) Then
                                isTargetGroup = True
                            End If
                    End Select
                    ' The first matching group in list order becomes this pass's target.
                    If targetGroup Is Nothing And isTargetGroup Then
                        targetGroup = unitGroup
                    End If
                    ' Non-matching groups lose only this pass's units. Units handled in other
                    ' passes stay where they are.
                    If Not isTargetGroup Then
                        For Each unit As ZALLALOR.DiagramRoom In targetUnits
                            If unitGroup.UnitList.Contains(unit) Then
                                unitGroup.UnitList.Remove(unit)
                            End If
                        Next
                    Else
                        ' Every matching group is emptied, including the target, before the target
                        ' is refilled below. This happens even when the pass has no units, so a
                        ' matching group can be left empty.
                        unitGroup.UnitList.Clear()
                    End If
                Next
                ' A pass with no qualifying units creates no fallback group, although the clearing
                ' above has already been applied.
                If targetUnits.Count > 0 Then
                    If targetGroup Is Nothing Then
                        targetGroup = .Groups.Add()
                        targetGroup.Activate()
                        ' Builds the summary from the mode. Mode 0 gives 界壁該当なし, mode 1 gives
                        ' 界床該当なし, and mode 2 joins both parts with ・ as 界壁・界床該当なし.
                        Dim summary As String = ""
                        If mode = 0 Or mode = 2 Then
                            summary = "界壁"
                        End If
                        If mode = 1 Or mode = 2 Then
                            If summary.Length > 0 Then
                                summary &= "・"
                            End If
                            summary &= "界床"
                        End If
                        targetGroup.Summary = summary & "該当なし"
                        targetGroup.Fixed = True
                        ' Mode 2 sets both document keys, 界壁_該当なし and 界床_該当なし. Modes 0 and 1 each
                        ' set one.
                        If mode = 0 Or mode = 2 Then
                            .SetValue(DocumentUnitFireRankKeys.界壁_該当なし, "True")
                        End If
                        If mode = 1 Or mode = 2 Then
                            .SetValue(DocumentUnitFireRankKeys.界床_該当なし, "True")
                        End If
                    End If
                    For Each unit As ZALLALOR.DiagramRoom In targetUnits
                        If Not targetGroup.UnitList.Contains(unit) Then
                            targetGroup.UnitList.Add(unit)
                        End If
                    Next
                End If
                ' PrintingFlg is reset at the end of each pass and set True again at the start of
                ' the next.
                .PrintingFlg = False
            End With
        Next
    End Sub

    ''' <summary>
    ''' Acts only when the building type equals 長屋. In that case every valid unit is a target and is
    ''' gathered into the key-1 group of the elderly-common document.
    ''' </summary>
    Private Sub CreateDefaultPlanContents_UnitOldPersonCommon()
        ' Compares the stored string value with the enum member's name text, so the stored value
        ' must match ResidentialTypeKeys.長屋.ToString() exactly.
        Dim isRowHouse As Boolean = (_applicationBuilding.GetValue(DocumentApplicationBuildingKeys.建て方) = ResidentialTypeKeys.長屋.ToString())
        If Not isRowHouse Then
            Return
        End If
        Dim targetUnits As New List(Of ZALLALOR.DiagramRoom)
        For Each room As ZALLALOR.DiagramRoom In _diagramRoot.Rooms
            If room.IsValidUnit() Then
                targetUnits.Add(room)
            End If
        Next
        ' With no valid units, the document is left unchanged.
        If targetUnits.Count > 0 Then
            With _unitOldPersonCommon
                .PrintingFlg = True
                Dim targetGroup As Group = Nothing
                For Each unitGroup As Group In .Groups
                    unitGroup.Activate()
                    Dim isTargetGroup As Boolean = False
                    If unitGroup.DataDictionary.ContainsKey(1) Then
                        isTargetGroup = True
                        If targetGroup Is Nothing Then
                            targetGroup = unitGroup
                        End If
                    End If
                    If Not isTargetGroup Then
                        For Each unit As ZALLALOR.DiagramRoom In targetUnits
                            If unitGroup.UnitList.Contains(unit) Then
                                unitGroup.UnitList.Remove(unit)
                            End If
                        Next
                    End If
                Next
                If targetGroup Is Nothing Then
                    targetGroup = .Groups.Add()
                    ' As in the fire-escape routine, a newly created fallback group is placed at
                    ' the front when other groups exist.
                    If .Groups.Count > 1 Then
                        targetGroup.MovePositionBefore(.Groups.First())
                    End If
                    targetGroup.Activate()
                    targetGroup.Summary = "該当なし"
                    targetGroup.Fixed = True
                    .SetValue(DocumentUnitOldPersonCommonKeys.該当なし, "True")
                End If
                For Each unit As ZALLALOR.DiagramRoom In targetUnits
                    If Not targetGroup.UnitList.Contains(unit) Then
                        targetGroup.UnitList.Add(unit)
                    End If
                Next
                .PrintingFlg = False
            End With
        End If
    End Sub

    ''' <summary>
    ''' Builds a comparable digit string by concatenating the dot-separated parts without dots. Only
    ''' the last part is reformatted: if numeric it is padded to at least two digits. For example,
    ''' "2.00.0002" gives "2" &amp; "00" &amp; "02" = "20002", and "2.00.0000" gives "20000".
    ''' </summary>
    Public Function FormatVersionString(ByVal version As String) As String
        Dim result As String = ""
        ' A string with no dots yields one element, which is treated as the last part and padded,
        ' so "5" becomes "05". A non-numeric last part is appended as it stands.
        Dim values As String() = Split(version, ".")
        For i As Integer = 0 To values.Count - 1
            Dim val As String = values(i)
            If i = values.Count - 1 Then
                If IsNumeric(val) Then
                    result &= CDec(val).ToString("00")
                Else
                    result &= val
                End If
            Else
                result &= val
            End If
        Next
        Return result
    End Function

    'バージョン変更時のコンバート処理
    Protected Function ConvertDocument(ByVal version As String) As ConvertResultKeys
        ' A file saved by the running version needs no conversion and reports success immediately.
        If version = Application.ProductVersion Then
            Return ConvertResultKeys.コンバート成功
        End If
        Dim result As ConvertResultKeys = ConvertResultKeys.コンバートに失敗
        ' Both the file version and the bounds go through FormatVersionString, so they are
        ' compared as decimals such as 20000 against 20002.
        Dim fromVersion As Decimal = ConvertValue.ToDecimal(FormatVersionString(version))
        Dim minSupportVersion As Decimal = ConvertValue.ToDecimal(FormatVersionString(Document.Version_2_00_0000))
        Dim maxSupportVersion As Decimal = ConvertValue.ToDecimal(FormatVersionString(Document.Version_2_00_0002))
        ' The upper bound is raised to the running product version when that is newer. Any file
        ' from the minimum version up to the current build is then accepted.
        If ConvertValue.ToDecimal(FormatVersionString(Application.ProductVersion)) > maxSupportVersion Then
            maxSupportVersion = ConvertValue.ToDecimal(FormatVersionString(Application.ProductVersion))
        End If
        ' Inside the range, each step runs when the file predates its threshold. A very old file
        ' runs every applicable step in this top-to-bottom order, and later steps see the results
        ' of earlier ones.
        If fromVersion >= minSupportVersion AndAlso _
           fromVersion <= maxSupportVersion Then
            ' The two 1.x thresholds become numbers by dropping their dots rather than through
            ' FormatVersionString.
            If fromVersion < ConvertValue.ToDecimal(Document.Version_1_0_0_6.Replace(".", "")) Then
                ConvertMaisonetteOptions_Version1207()
            End If
            If fromVersion < ConvertValue.ToDecimal(Document.Version_1_1_0_0.Replace(".", "")) Then
                ConvertDocument_Version_2_00_0000()
            End If
            If fromVersion < ConvertValue.ToDecimal(FormatVersionString(Document.Version_2_01_0000)) Then
                ConvertDocument_Version_2_01_0000()
            End If
            If fromVersion < ConvertValue.ToDecimal(FormatVersionString(Document.Version_2_01_0003)) Then
                ConvertDocument_Version_2_01_0003()
            End If
            ' コンバート成功
            result = ConvertResultKeys.コンバート成功
        Else
            ' Outside the range, a file below the minimum reports 旧バージョン. Anything above the upper
            ' bound reports バージョン違い, and no conversion runs.
            If fromVersion < minSupportVersion Then
                '旧バージョン
                result = ConvertResultKeys.旧バージョン
            Else
                'バージョン違い
                result = ConvertResultKeys.バージョン違い
            End If
        End If

        Return result
    End Function

    '界壁・界床接地判定オプションが住戸単位になる改定での旧バージョンコンバート
    Protected Sub ConvertMaisonetteOptions_Version1207()
        ' Moves the older single per-room flags (IsGatewayFloor, IsExitFloor and
        ' MaisonetteUnitDoorPosition) into the per-position lists. Only valid units of type 住戸 are
        ' touched.
        If Not DiagramRoot Is Nothing AndAlso DiagramRoot.Rooms.ToValidUnits.Count > 0 Then
            For Each room As ZALLALOR.DiagramRoom In DiagramRoot.Rooms.ToValidUnits
                If room.RoomType = ZALLALOR.DiagramRoom.RoomTypes.住戸 Then
                    If room.IsMaisonetteUnit Then
                        ' The keys are copied to an array first, so the loop can assign entries of
                        ' the same list while iterating over it.
                        Dim positionNames As Array = room.MaisonetteUnitDoorPositionList.Keys.ToArray
                        For Each position As ZALLALOR.DiagramRoom.MaisonetteUnitDoorPositions In positionNames
                            ' Only the position equal to MaisonetteUnitDoorPosition becomes True
                            ' and every other position becomes False. The gateway and exit flags
                            ' are then copied only onto that position.
                            room.MaisonetteUnitDoorPositionList(position) = (position = room.MaisonetteUnitDoorPosition)
                            If room.MaisonetteUnitDoorPositionList(position) AndAlso room.IsGatewayFloor Then
                                ' These lines only set True. They never clear a position that is
                                ' already True in IsGatewayFloorList or IsExitFloorList.
                                room.IsGatewayFloorList(position) = True
                            End If
                            If room.MaisonetteUnitDoorPositionList(position) AndAlso room.IsExitFloor Then
                                room.IsExitFloorList(position) = True
                            End If
                        Next
                    Else
                        ' A non-maisonette unit keeps its gateway and exit flags under the 下階玄関
                        ' position only.
                        room.IsGatewayFloorList(ZALLALOR.DiagramRoom.MaisonetteUnitDoorPositions.下階玄関) = room.IsGatewayFloor
                        room.IsExitFloorList(ZALLALOR.DiagramRoom.MaisonetteUnitDoorPositions.下階玄関) = room.IsExitFloor
                    End If
                    ' Each converted room is redrawn, and then every floor is redrawn after the
                    ' loop so the drawing matches the new per-position flags.
                    room.RefreshDrawingObject()
                End If
            Next
            For Each floor As ZALLALOR.DiagramFloor In DiagramRoot.Floors
                floor.RefreshDrawingObject()
            Next
        End If
    End Sub

    '改訂Ver.1.20に向けたストラクチャの改定に対する旧バージョンコンバート
    Protected Sub ConvertDocument_Version_2_00_0000()
        ' Under the old thermal standard, all groups of the unit thermal-insulation document are
        ' discarded.
        If _properties.ThermalStandardMode = ThermalStandardModeKeys.旧基準 Then
            UnitThermalInsulation.Groups.Clear()
        End If
        ' Rebuilds the document-level evaluation selections. The four sound items 音8_1 to 音8_4
        ' take their values from the matching application-summary flags. 温熱5_2 is left unchanged
        ' by its empty case, and every other item is set to selected.
        For Each state As EvaluationItemSelectedState In EvaluationItemSelectedStates
            Select Case state.Key
                Case EvaluationItemTypeKeys.音8_1
                    state.Selected = ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.性能表示項目_重量床)
                Case EvaluationItemTypeKeys.音8_2
                    state.Selected = ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.性能表示項目_軽量床)
                Case EvaluationItemTypeKeys.音8_3
                    state.Selected = ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.性能表示項目_界壁)
                Case EvaluationItemTypeKeys.音8_4
                    state.Selected = ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.性能表示項目_外壁開口部)
                Case EvaluationItemTypeKeys.温熱5_2
                Case Else
                    state.Selected = True
            End Select
        Next
        ' Each valid unit's selections are then overwritten with the document-level values just
        ' computed, so all valid units start out identical.
        If Not DiagramRoot Is Nothing AndAlso DiagramRoot.Rooms.ToValidUnits.Count > 0 Then
            For Each room As ZALLALOR.DiagramRoom In DiagramRoot.Rooms.ToValidUnits
                For Each state As EvaluationItemSelectedState In EvaluationItemSelectedStates
                    room.EvaluationItemSelectedStates(state.Key).Selected = state.Selected
                Next
            Next
            ' The living-room area in the light-environment document is recalculated only when
            ' that document exists and already has groups.
            If Not Me.UnitLightEnvironment Is Nothing AndAlso _
               Me.UnitLightEnvironment.Groups.Count > 0 Then
                Me.UnitLightEnvironment.SetLivingRoomArea(False, "")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Performs only the living-room area recalculation, guarded by the same conditions: valid
    ''' units exist and the light-environment document has groups.
    ''' </summary>
    Protected Sub ConvertDocument_Version_2_00_0009()
        If Not DiagramRoot Is Nothing AndAlso DiagramRoot.Rooms.ToValidUnits.Count > 0 AndAlso _
           Not Me.UnitLightEnvironment Is Nothing AndAlso _
           Me.UnitLightEnvironment.Groups.Count > 0 Then
            Me.UnitLightEnvironment.SetLivingRoomArea(False, "")
        End If
    End Sub

    ''' <summary>
    ''' For each group of the two thermal documents, when a simplified-calculation option is set,
    ''' the matching performance-standard option is also set to "True". The original option is not
    ''' cleared.
    ''' </summary>
    Protected Sub ConvertDocument_Version_2_00_0012()
        If Not UnitThermalInsulation Is Nothing Then
            For Each group As Group In UnitThermalInsulation.Groups
                ' The group is activated first because the values are read and written through
                ' group.Document rather than through the group itself.
                group.Activate()
                If group.Document.UnitThermalInsulation.GetBoolValue(DocumentUnitThermalInsulationKeys.新基準_適用基準_簡易計算法) Then
                    group.Document.UnitThermalInsulation.SetValue(DocumentUnitThermalInsulationKeys.新基準_適用基準_性能基準, "True")
                End If
            Next
        End If
        If Not UnitThermalPrimaryEnergy Is Nothing Then
            For Each group As Group In UnitThermalPrimaryEnergy.Groups
                group.Activate()
                If group.Document.UnitThermalPrimaryEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_外皮_簡易計算法) Then
                    group.Document.UnitThermalPrimaryEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準1_外皮_性能基準, "True")
                End If
                ' The second energy standard follows the same rule: the 設計施工指針の本則 option also
                ' turns on that standard's 性能基準 option.
                If group.Document.UnitThermalPrimaryEnergy.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_外皮_適用する基準_設計施工指針の本則) Then
                    group.Document.UnitThermalPrimaryEnergy.SetValue(DocumentUnitThermalPrimaryEnergyKeys.基準2_外皮_適用する基準_性能基準, "True")
                End If
            Next
        End If
        If Not DiagramRoot Is Nothing AndAlso DiagramRoot.Rooms.ToValidUnits.Count > 0 AndAlso _
           Not Me.UnitLightEnvironment Is Nothing AndAlso _
           Me.UnitLightEnvironment.Groups.Count > 0 Then
            Me.UnitLightEnvironment.SetLivingRoomArea(False, "")
        End If
    End Sub

    ''' <summary>
    ''' Delegates entirely to ClearLongTerm with True.
    ''' </summary>
    Protected Sub ConvertDocument_Version_2_01_0000()
        Me.ClearLongTerm(True)
    End Sub

    ''' <summary>
    ''' Adds the 長期要否 and 長期不適 selection entries to every room that lacks them, not only to valid
    ''' units. Invalid units get False, and valid units copy the document-level selection for the
    ''' same key. Rooms that already have an entry are left unchanged.
    ''' </summary>
    Protected Sub ConvertDocument_Version_2_01_0003()
        Dim key As EvaluationItemTypeKeys = EvaluationItemTypeKeys.長期要否
        If Not _diagramRoot Is Nothing AndAlso _diagramRoot.Rooms.Count > 0 Then
            For Each room As ZALLALOR.DiagramRoom In _diagramRoot.Rooms
                ' The key is reset at the start of each room because it was switched to 長期不適
                ' during the previous iteration.
                key = EvaluationItemTypeKeys.長期要否
                If Not room.EvaluationItemSelectedStates.Contains(key) Then
                    room.EvaluationItemSelectedStates.Add(key)
                    If Not room.IsValidUnit() Then
                        room.EvaluationItemSelectedStates(key).Selected = False
                    Else
                        room.EvaluationItemSelectedStates(key).Selected = _evaluationItemSelectedStates(key).Selected
                    End If
                End If
                key = EvaluationItemTypeKeys.長期不適
                If Not room.EvaluationItemSelectedStates.Contains(key) Then
                    room.EvaluationItemSelectedStates.Add(key)
                    If Not room.IsValidUnit() Then
                        room.EvaluationItemSelectedStates(key).Selected = False
                    Else
                        room.EvaluationItemSelectedStates(key).Selected = _evaluationItemSelectedStates(key).Selected
                    End If
                End If
            Next
        End If
    End Sub

    Protected Sub ConvertDocument_Version_1_30_0000()
    End Sub

    Protected Sub ConvertDocument_Version_1_00_0001()
    End Sub

    ''' <summary>
    ''' Walks every group of every unit document and calls RefreshUndefinedReasons on each group's
    ''' ModifyReasons.
    ''' </summary>
    Public Sub RefreshUndefinedModifyReasons()
        For Each groupDocument As GroupDocumentBase In Me.UnitDocuments.Values
            For Each group As Group In groupDocument.Groups
                group.ModifyReasons.RefreshUndefinedReasons()
            Next
        Next
    End Sub

#End Region

End Class
End Namespace
