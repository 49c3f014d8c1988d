' Keeps the per-unit evaluation data of a document consistent with the diagram's room model,
' tracks which self-evaluation items changed against saved baselines, and exposes the document's
' sheets and a change-design file name. AdjustmentRooms walks the self-evaluation tables and every
' unit document. It points stale room references at the current room with the same
' building-and-unit number, or drops them, and ends with at most one warning box. Self-evaluation
' data is held in three generations: current, last and sub-last. The Refresh, Import and Clear
' methods copy data between them. GetModifiedSelfEvaluationItems compares current against sub-last
' when sub-last holds building data, otherwise against last, so a baseline must be imported first
' or every displayed building item counts as modified.
Option Explicit On
Imports Belsara.BaseCollections
Imports Belsara.FixedDataObjects
Imports ZALLALOR
Imports Belsara.DocumentObjects.ReportBookIntegration
Imports Belsara.DocumentObjects.DocumentApplicationConstructionOutlineKeys
Imports Belsara.DocumentObjects.DocumentApplicationSummaryKeys
Imports Belsara.DocumentObjects.DocumentApplicationBuildingKeys
Imports Belsara.DocumentObjects.DocumentBuildingStructureKeys

Namespace Belsara.DocumentObjects
  Partial Public Class Document
    Inherits CountKeyObjectItemBase(Of Belsara.DocumentObjects.Documents, Belsara.DocumentObjects.Document)

#Region "プロパティ"

    ''' <summary>
    ''' True only when floors above ground, evaluated unit count and structure are all above zero.
    ''' From After221001 on, if the summary requires long-term structure confirmation, the
    ''' building must also hold the 区分所有住宅の該当 entry.
    ''' </summary>
    Public ReadOnly Property IsApplicationInputted() As Boolean
      Get
        Dim blnFlg As Boolean = False
        If _applicationBuilding.GetIntValue(地上) > 0 AndAlso _
           _applicationBuilding.GetIntValue(評価対象戸数) > 0 AndAlso _
           _applicationBuilding.GetIntValue(構造) > 0 Then
          blnFlg = True
          ' The ContainsKey test runs before GetBoolValue, so a summary without the confirmation
          ' entry leaves the result True even from After221001 on.
          If _properties.TimingOfApplication >= TimingOfApplicationKeys.After221001 AndAlso _
             _applicationSummary.DataDictionary.ContainsKey(DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否) AndAlso _
             _applicationSummary.GetBoolValue(長期使用構造等であることの確認の要否) AndAlso _
             Not _applicationBuilding.DataDictionary.ContainsKey(DocumentApplicationBuildingKeys.区分所有住宅の該当) Then
            blnFlg = False
          End If
        End If
        Return blnFlg
      End Get
    End Property


#End Region

    ''' <summary>
    ''' Reconciles every stored room reference with _diagramRoot.Rooms after the room model has
    ''' changed. Self-evaluation tables and group unit lists get stale rooms rebound by
    ''' building-and-unit number or removed. Renewal entries get their room-number lists filtered
    ''' and their type names rebuilt. Four unit documents also drop units whose plan type or floor
    ''' count no longer matches their design. The flags raised along the way decide the single
    ''' warning shown at the end.
    ''' </summary>
    Public Sub AdjustmentRooms()
      Dim i As Integer
      Dim j As Integer
      Dim message As String = ""
      Dim flgNeedWarningLommLimitation As Boolean = False
      Dim flgNeedWarningNumberOfFlorors As Boolean = False
      Dim flgNeedWarningPlanType As Boolean = False
      Dim strTmp As String
      Dim sary() As String
      Dim strCopy As String
      Dim intCount As Integer
      Dim intRoomNumber As Integer
      Dim flgNeedWarning As Boolean
      Dim typeNames As List(Of String)
      Dim strPlanTypeName As String
      Dim flgDeleted As Boolean = False
      Dim flgNone As Boolean
      Dim room As DiagramRoom

      ' Manual index loop: after RemoveAt the next table shifts into slot i, so i advances only
      ' when the current table is kept.
      i = 0
      Do While i <= _selfEvaluationTables.Count - 1
        With _selfEvaluationTables.ItemAt(i)
          flgDeleted = False
          ' A table with no room can't be rebound and is removed outright.
          If .Room Is Nothing Then
            flgDeleted = True
          End If
          If flgDeleted = False Then
            ' A room object no longer in the collection is looked up again by its
            ' building-and-unit number. When that lookup returns nothing, the table is deleted and
            ' the unit-assignment warning is raised.
            If Not _diagramRoot.Rooms.Contains(.Room) Then
              room = _diagramRoot.Rooms.Find(.Room.BuildingNumberIncludedUnitNumber)
              If Not room Is Nothing Then
                .Room = room
              Else
                flgDeleted = True
              End If
            End If
          End If
          If flgDeleted Then
            _selfEvaluationTables.RemoveAt(i)
            flgNeedWarningLommLimitation = True
          Else
            i += 1
          End If
        End With
      Loop
      For Each v As GroupDocumentBase In _unitDocuments.Values
        With v
          If TypeOf v Is DocumentUnitRenewal Then
            Dim renewalDocument As DocumentUnitRenewal = CType(v, DocumentUnitRenewal)
            With renewalDocument
              ' 設計内容数 is the count of renewal design entries. Each entry stores a comma-separated
              ' list of room numbers under 住戸Key and a floor count under 層数.
              intCount = .GetIntValue(DocumentUnitRenewalKeys.設計内容数)
              For i = 0 To intCount - 1
                strTmp = .GetValue(.GetDataKey(i, DocumentUnitRenewalKeys.住戸Key, 0))
                ' For example "101,,abc,205" splits into four parts. The empty part and "abc" are
                ' skipped without raising any flag. 101 and 205 are checked against the room
                ' model.
                sary = strTmp.Split(","c)
                strCopy = ""
                ' intRoomNumber holds the entry's floor count (層数), not a room number. Each listed
                ' room's Floors.Count must equal it.
                intRoomNumber = .GetIntValue(.GetDataKey(i, DocumentUnitRenewalKeys.層数, 0))
                ' Plan type names of the rooms kept, distinct and in first-seen order, become the
                ' entry's タイプ名.
                typeNames = New List(Of String)
                For j = 0 To sary.Count - 1
                  ' The upper bound of the enclosing For was fixed when that loop began, so
                  ' reusing intCount as the parse target doesn't change how many design entries
                  ' are visited.
                  intCount = 0
                  If sary(j) <> "" Then
                    If Integer.TryParse(sary(j), intCount) Then
                      flgNeedWarning = False
                      ' A number is kept only if it names an existing room that is a 住戸, is not a
                      ' non-evaluated unit, and has the entry's floor count. A floor mismatch also
                      ' raises the floor-count warning. Every other failure raises only the
                      ' unit-assignment warning.
                      If _diagramRoot.Rooms.Contains(intCount) Then
                        If _diagramRoot.Rooms.Item(intCount).RoomType <> DiagramRoom.RoomTypes.住戸 Then
                          flgNeedWarning = True
                        Else
                          If _diagramRoot.Rooms.Item(intCount).IsNonEvaluateUnit Then
                            flgNeedWarning = True
                          Else
                            room = _diagramRoot.Rooms.Item(intCount)
                            If room.Floors.Count <> intRoomNumber Then
                              flgNeedWarning = True
                              flgNeedWarningNumberOfFlorors = True
                            Else
                              If typeNames.Contains(room.PlanTypeName) = False Then
                                typeNames.Add(room.PlanTypeName)
                              End If
                            End If
                          End If
                        End If
                      Else
                        flgNeedWarning = True
                      End If
                      If flgNeedWarning = False Then
                        ' Rebuilds the list from kept numbers only. With "101,205" where 205 fails
                        ' a check, the stored value becomes "101". If every number fails, it
                        ' becomes "".
                        If strCopy.Length > 0 Then strCopy &= ","
                        strCopy &= intCount.ToString
                      Else
                        flgNeedWarningLommLimitation = True
                      End If
                    End If
                  End If
                Next
                ' The filtered list overwrites the stored one even when nothing was dropped.
                .SetValue(.GetDataKey(i, DocumentUnitRenewalKeys.住戸Key, 0), strCopy)
                strPlanTypeName = ""
                For Each strTmp In typeNames
                  If strPlanTypeName.Length > 0 Then strPlanTypeName &= ","
                  strPlanTypeName &= strTmp
                Next
                .SetValue(.GetDataKey(i, DocumentUnitRenewalKeys.タイプ名, 0), strPlanTypeName)
              Next i
            End With
          Else
            ' Non-renewal documents: each group's unit list drops rooms that are not evaluated 住戸.
            ' Stale references are rebound by building-and-unit number, and rooms that can't be
            ' found are removed. Either kind of removal raises the unit-assignment warning.
            For Each o As Belsara.DocumentObjects.Group In v.Groups
              With o
                flgNone = False
                Dim diagramRoomNewST As DiagramRoom
                j = 0
                Do While j <= .UnitList.Count - 1
                  room = .UnitList.Item(j)
                  flgNone = False
                  ' Or does not short-circuit, so IsNonEvaluateUnit is read even for non-住戸 rooms.
                  If Not (room.RoomType = DiagramRoom.RoomTypes.住戸) Or room.IsNonEvaluateUnit Then
                    flgNone = True
                  End If
                  If flgNone = False Then
                    If Not _diagramRoot.Rooms.Contains(room) Then
                      diagramRoomNewST = _diagramRoot.Rooms.Find(room.BuildingNumberIncludedUnitNumber)
                      If Not diagramRoomNewST Is Nothing Then
                        ' The list slot is replaced in place, and the rebound room is kept.
                        .UnitList.Item(j) = diagramRoomNewST
                      Else
                        flgNone = True
                      End If
                    End If
                  End If
                  If flgNone Then
                    .UnitList.RemoveAt(j)
                    flgNeedWarningLommLimitation = True
                  Else
                    j += 1
                  End If
                Loop
              End With
            Next

            '光視環境
            If TypeOf v Is DocumentUnitLightEnvironment Then
              ' PrintingFlg is set to True for the whole per-group pass and set back to False once
              ' every group has been handled.
              v.PrintingFlg = True
              For Each unitGroup As Group In v.Groups
                ' The group is activated before the document's Offset value is read, and the value
                ' is read afresh for each group. Units whose PlanTypeName differs from it are
                ' removed with the plan-type warning.
                unitGroup.Activate()
                strPlanTypeName = CType(v, DocumentUnitLightEnvironment).GetValue(DocumentUnitLightEnvironmentKeys.Offset)
                flgNone = False
                i = 0
                Do While i <= unitGroup.UnitList.Count - 1
                  room = unitGroup.UnitList.Item(i)
                  flgNone = False
                  If Not (room.RoomType = DiagramRoom.RoomTypes.住戸) Or room.IsNonEvaluateUnit Then
                    flgNone = True
                  End If
                  If flgNone = False Then
                    If room.PlanTypeName <> strPlanTypeName Then
                      flgNone = True
                      flgNeedWarningPlanType = True
                    End If
                  End If
                  If flgNone Then
                    ' Removals in this pass and the next three set only the plan-type or
                    ' floor-count flags, not the unit-assignment flag.
                    unitGroup.UnitList.RemoveAt(i)
                  Else
                    i += 1
                  End If
                Loop
              Next
              v.PrintingFlg = False
            End If

            '防犯対策
            If TypeOf v Is DocumentUnitSecurity Then
              v.PrintingFlg = True
              For Each unitGroup As Group In v.Groups
                unitGroup.Activate()
                ' i is reused here as the required floor count, read per activated group from
                ' オフセット_区分. Units with any other Floors.Count are removed with the floor-count
                ' warning.
                i = CType(v, DocumentUnitSecurity).GetIntValue(DocumentUnitSecurityKeys.オフセット_区分)
                flgNone = False
                j = 0
                Do While j <= unitGroup.UnitList.Count - 1
                  room = unitGroup.UnitList.Item(j)
                  flgNone = False
                  If Not (room.RoomType = DiagramRoom.RoomTypes.住戸) Or room.IsNonEvaluateUnit Then
                    flgNone = True
                  End If
                  If flgNone = False Then
                    If room.Floors.Count <> i Then
                      flgNone = True
                      flgNeedWarningNumberOfFlorors = True
                    End If
                  End If
                  If flgNone Then
                    unitGroup.UnitList.RemoveAt(j)
                  Else
                    j += 1
                  End If
                Loop
              Next
              v.PrintingFlg = False
            End If


            If TypeOf v Is DocumentUnitSoundHeavyFloor Then
              v.PrintingFlg = True
              For Each unitGroup As Group In v.Groups
                unitGroup.Activate()
                ' Heavy-floor sound groups keep only units whose PlanTypeName equals the group's
                ' 設計タイプ名.
                strPlanTypeName = CType(v, DocumentUnitSoundHeavyFloor).GetValue(DocumentUnitSoundHeavyFloorKeys.設計タイプ名)
                flgNone = False
                i = 0
                Do While i <= unitGroup.UnitList.Count - 1
                  room = unitGroup.UnitList.Item(i)
                  flgNone = False
                  If Not (room.RoomType = DiagramRoom.RoomTypes.住戸) Or room.IsNonEvaluateUnit Then
                    flgNone = True
                  End If
                  If flgNone = False Then
                    If room.PlanTypeName <> strPlanTypeName Then
                      flgNone = True
                      flgNeedWarningPlanType = True
                    End If
                  End If
                  If flgNone Then
                    unitGroup.UnitList.RemoveAt(i)
                  Else
                    i += 1
                  End If
                Loop
              Next
              v.PrintingFlg = False
            End If

            If TypeOf v Is DocumentUnitSoundLightFloor Then
              v.PrintingFlg = True
              For Each unitGroup As Group In v.Groups
                unitGroup.Activate()
                ' Light-floor sound groups apply the same plan-type filter, using their own
                ' 設計タイプ名.
                strPlanTypeName = CType(v, DocumentUnitSoundLightFloor).GetValue(DocumentUnitSoundLightFloorKeys.設計タイプ名)
                flgNone = False
                i = 0
                Do While i <= unitGroup.UnitList.Count - 1
                  room = unitGroup.UnitList.Item(i)
                  flgNone = False
                  If Not (room.RoomType = DiagramRoom.RoomTypes.住戸) Or room.IsNonEvaluateUnit Then
                    flgNone = True
                  End If
                  If flgNone = False Then
                    If room.PlanTypeName <> strPlanTypeName Then
                      flgNone = True
                      flgNeedWarningPlanType = True
                    End If
                  End If
                  If flgNone Then
                    unitGroup.UnitList.RemoveAt(i)
                  Else
                    i += 1
                  End If
                Loop
              Next
              v.PrintingFlg = False
            End If
          End If
        End With
      Next
      ' Later assignments overwrite earlier ones, so only one message shows. The floor-count
      ' message wins over the plan-type message, which wins over the unit-assignment message.
      If flgNeedWarningLommLimitation Then
        message = "住戸情報が変更されたため、該当住戸への" & vbCrLf & _
                     "設計内容説明書の割り当てを解除しました。"
      End If

      If flgNeedWarningPlanType Then
        message = "設計タイプが変更されたため、該当住戸への" & vbCrLf & _
                     "光視環境および音環境(選択)の設計内容割り当てを解除しました。"
      End If
      If flgNeedWarningNumberOfFlorors Then
        message = "メゾネット住戸の階層数が変更されたため、該当住戸への" & vbCrLf & _
                     "更新対策および防犯対策の設計内容割り当てを解除しました。"
      End If
      ' The box appears only when at least one flag was raised. It is a modal WinForms message
      ' captioned with the product name.
      If message.Length > 0 Then
        MessageBox.Show(message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      End If
    End Sub

#Region "自己評価表シートからの書き戻し"
    ''' <summary>
    ''' Refreshes the current building table and the per-room tables. Which sheet they read from is
    ''' decided by those classes.
    ''' </summary>
    Public Sub RefreshSelfEvaluationTables()
      _selfEvaluationTableBuilding.Refresh()
      _selfEvaluationTables.Refresh()
    End Sub

    ''' <summary>
    ''' Copies the current generation into the last-saved baseline, which
    ''' GetModifiedSelfEvaluationItems falls back to when sub-last is empty.
    ''' </summary>
    Public Sub RefreshLastSelfEvaluationTables()
      _lastSelfEvaluationTableBuilding.Import(_selfEvaluationTableBuilding)
      _lastSelfEvaluationTables.Import(_selfEvaluationTables)
    End Sub

    ''' <summary>
    ''' Empties the sub-last generation, so later comparisons use the last baseline again.
    ''' </summary>
    Public Sub ClearSubLastSeilEvaluationTables()
      _subLastSelfEvaluationTableBuilding.Clear()
      _subLastSelfEvaluationTables.Clear()
    End Sub

    ''' <summary>
    ''' Copies the current generation into sub-last, which then takes priority as the comparison
    ''' baseline.
    ''' </summary>
    Public Sub RefreshSubLastSelfEvaluationTables()
      _subLastSelfEvaluationTableBuilding.Import(_selfEvaluationTableBuilding)
      _subLastSelfEvaluationTables.Import(_selfEvaluationTables)
    End Sub

    ''' <summary>
    ''' Only the building dictionary is tested. Sub-last counts as empty when it has no building
    ''' entries, whatever its per-room tables hold.
    ''' </summary>
    Public Function IsEmptySubLastSelfEvaluationTables() As Boolean
      Return (_subLastSelfEvaluationTableBuilding.DataDictionary.Count = 0)
    End Function

    ''' <summary>
    ''' Returns display texts of the work pages whose self-evaluation values differ from the
    ''' baseline. Keys are unique WorkPageKeys held in a SortedList, so each page appears once and
    ''' the result is ordered by key. An added room is reported under key 0. Rooms present only in
    ''' the baseline are not reported.
    ''' </summary>
    Public Function GetModifiedSelfEvaluationItems() As String()
      Dim modifiedItems As New SortedList(Of Integer, String)
      Dim checkedRooms As New List(Of DiagramRoom)
      Dim flgSound As Boolean = _applicationSummary.IsSoundChecked
      Dim targetBuilding As SelfEvaluationTableBuilding = _
        If(IsEmptySubLastSelfEvaluationTables, _lastSelfEvaluationTableBuilding, _subLastSelfEvaluationTableBuilding)
      Dim targetRooms As SelfEvaluationTableCollection = _
        If(IsEmptySubLastSelfEvaluationTables, _lastSelfEvaluationTables, _subLastSelfEvaluationTables)
      Dim workPageKey As WorkPageKeys
      Dim key As SelfEvaluationBuildingItemKeys
      Dim targetRoom As SelfEvaluationTable, currentTable As SelfEvaluationTable
      ' A building key missing from the baseline counts as modified. Only work pages listed in
      ' FixedDatas.DisplayItemTypes are reported.
      For Each key In _selfEvaluationTableBuilding.DataDictionary.Keys
        workPageKey = _selfEvaluationTableBuilding.GetWorkPageKeyFromSelfEvaluationBuildingItemKey(key)
        If modifiedItems.ContainsKey(workPageKey) = False Then
          If targetBuilding.DataDictionary.ContainsKey(key) Then
            If targetBuilding.DataDictionary.Count = 0 OrElse _
                _selfEvaluationTableBuilding.DataDictionary(key) <> targetBuilding.DataDictionary(key) Then
              If FixedDatas.DisplayItemTypes.Contains(workPageKey) Then modifiedItems.Add(workPageKey, FixedDatas.DisplayItemTypes.Item(workPageKey).Text)
            End If
          Else
            If FixedDatas.DisplayItemTypes.Contains(workPageKey) Then modifiedItems.Add(workPageKey, FixedDatas.DisplayItemTypes.Item(workPageKey).Text)
          End If
        End If
      Next

      For Each currentTable In _selfEvaluationTables
        ' Rooms are matched by room through Find. A current table with no counterpart adds the
        ' single "住戸が追加されました" entry.
        targetRoom = targetRooms.Find(currentTable.Room)
        If targetRoom Is Nothing Then
          If modifiedItems.ContainsKey(0) = False Then modifiedItems.Add(0, "住戸が追加されました")
        Else
          Dim selfEvaluationKey As SelfEvaluationItemKeys
          ' Every SelfEvaluationItemKeys value is walked except the ones listed next. Those
          ' identify or number the row, or hold 長期_適否, and never mark a page as modified.
          For Each selfEvaluationKey In [Enum].GetValues(GetType(SelfEvaluationItemKeys))
            Dim isCheckedTarget As Boolean = False
            workPageKey = WorkPageKeys.None
            Select Case selfEvaluationKey
              Case SelfEvaluationItemKeys.None, SelfEvaluationItemKeys.長期_適否,
                 SelfEvaluationItemKeys.No, SelfEvaluationItemKeys.住戸番号, SelfEvaluationItemKeys.タイプ, SelfEvaluationItemKeys.住戸番号, SelfEvaluationItemKeys.住戸番号
              Case Else
                workPageKey = currentTable.GetWorkPageKeyFromSelfEvaluationItemKey(selfEvaluationKey)
                Select Case workPageKey
                  ' Work pages from 住戸_音_重量床 upward are compared only when the summary's sound
                  ' option is checked. All lower pages are always compared.
                  Case Is >= WorkPageKeys.住戸_音_重量床
                    isCheckedTarget = flgSound
                  Case Else
                    isCheckedTarget = True
                End Select
            End Select
            If isCheckedTarget Then
              If modifiedItems.ContainsKey(workPageKey) = False Then
                If targetRooms.Count = 0 OrElse
                    currentTable.GetValue(selfEvaluationKey) <> targetRoom.GetValue(selfEvaluationKey) Then
                  If FixedDatas.DisplayItemTypes.Contains(workPageKey) Then modifiedItems.Add(workPageKey, FixedDatas.DisplayItemTypes.Item(workPageKey).Text)
                End If
              End If
            End If
          Next
        End If
      Next

      Return modifiedItems.Values.ToArray
    End Function

    ''' <summary>
    ''' Returns True when both collections have the same count and every table in tables2 has a
    ''' table for the same room in tables1 with an equal Key. The first mismatch ends the loop. Two
    ''' empty collections compare as equal.
    ''' </summary>
    Public Function CompareSelfEvaluationTables(ByVal tables1 As SelfEvaluationTableCollection, ByVal tables2 As SelfEvaluationTableCollection) As Boolean
      Dim targetRoom As SelfEvaluationTable
      CompareSelfEvaluationTables = True
      If tables1.Count <> tables2.Count Then
        CompareSelfEvaluationTables = False
      Else
        For Each table As SelfEvaluationTable In tables2
          targetRoom = tables1.Find(table.Room)
          If targetRoom Is Nothing Then
            CompareSelfEvaluationTables = False
            Exit For
          Else
            If targetRoom.Key <> table.Key Then
              CompareSelfEvaluationTables = False
              Exit For
            End If
          End If
        Next
      End If
    End Function
#End Region

#Region "シート"
    ''' <summary>
    ''' Each sheet accessor in this region only returns its backing field; none has a setter.
    ''' </summary>
    Public ReadOnly Property ApplicationConstructionOutline() As DocumentApplicationConstructionOutline
      Get
        Return _applicationConstructionOutline
      End Get
    End Property
    Public ReadOnly Property ApplicationChangeOutline() As DocumentApplicationChangeOutline
      Get
        Return _applicationChangeOutline
      End Get
    End Property
    Public ReadOnly Property ApplicationSummary() As DocumentApplicationSummary
      Get
        Return _applicationSummary
      End Get
    End Property
    Public ReadOnly Property ApplicationBuilding() As DocumentApplicationBuilding
      Get
        Return _applicationBuilding
      End Get
    End Property
    Public ReadOnly Property ApplicationLiquefaction() As DocumentApplicationLiquefaction
      Get
        Return _applicationLiquefaction
      End Get
    End Property
    ''' <summary>
    ''' The room model that AdjustmentRooms reconciles the stored room references against.
    ''' </summary>
    Public ReadOnly Property DiagramRoot() As ZALLALOR.DiagramRoot
      Get
        Return _diagramRoot
      End Get
    End Property
    Public ReadOnly Property BuildingStructureReinforceConcrete() As DocumentBuildingStructure
      Get
        Return _buildingStructureReinforcedConcrete
      End Get
    End Property
    Public ReadOnly Property BuildingStructureSteel() As DocumentBuildingStructure
      Get
        Return _buildingStructureSteel
      End Get
    End Property
    Public ReadOnly Property BuildingStructureWooden() As DocumentBuildingStructure
      Get
        Return _buildingStructureWooden
      End Get
    End Property
    Public ReadOnly Property BuildingFire() As DocumentBuildingFire
      Get
        Return _buildingFire
      End Get
    End Property
    Public ReadOnly Property BuildingDeterioration() As DocumentBuildingDeterioration
      Get
        Return _buildingDeterioration
      End Get
    End Property
    Public ReadOnly Property BuildingMaintenance() As DocumentBuildingMaintenance
      Get
        Return _buildingMaintenance
      End Get
    End Property
    Public ReadOnly Property BuildingRenewal() As DocumentBuildingRenewal
      Get
        Return _buildingRenewal
      End Get
    End Property
    Public ReadOnly Property UnitFireSensorAlarm() As DocumentUnitFireSensorAlarm
      Get
        Return _unitFireSensorAlarm
      End Get
    End Property
    Public ReadOnly Property UnitFireSensorAlarmOther() As DocumentUnitFireSensorAlarmOther
      Get
        Return _unitFireSensorAlarmOther
      End Get
    End Property
    Public ReadOnly Property UnitFireSafetySmoke() As DocumentUnitFireSafetySmoke
      Get
        Return _unitFireSafetySmoke
      End Get
    End Property
    Public ReadOnly Property UnitFireSafetyShape() As DocumentUnitFireSafetyShape
      Get
        Return _unitFireSafetyShape
      End Get
    End Property
    Public ReadOnly Property UnitFireEscape() As DocumentUnitFireEscape
      Get
        Return _unitFireEscape
      End Get
    End Property
    Public ReadOnly Property UnitFireRank() As DocumentUnitFireRank
      Get
        Return _unitFireRank
      End Get
    End Property
    Public ReadOnly Property UnitMaintenance() As DocumentUnitMaintenance
      Get
        Return _unitMaintenance
      End Get
    End Property
    Public ReadOnly Property UnitThermalInsulation() As DocumentUnitThermalInsulation
      Get
        Return _unitThermalInsulation
      End Get
    End Property
    Public ReadOnly Property UnitThermalPrimaryEnergy() As DocumentUnitThermalPrimaryEnergy
      Get
        Return _unitThermalPrimaryEnergy
      End Get
    End Property
    Public ReadOnly Property UnitAirFormaldehyde() As DocumentUnitAirFormaldehyde
      Get
        Return _unitAirFormaldehyde
      End Get
    End Property
    Public ReadOnly Property UnitAirVentilation() As DocumentUnitAirVentilation
      Get
        Return _unitAirVentilation
      End Get
    End Property
    Public ReadOnly Property UnitRenewal() As DocumentUnitRenewal
      Get
        Return _unitRenewal
      End Get
    End Property
    Public ReadOnly Property UnitLightEnvironment() As DocumentUnitLightEnvironment
      Get
        Return _unitLightEnvironment
      End Get
    End Property
    Public ReadOnly Property UnitOldPersonExclusive() As DocumentUnitOldPersonExclusive
      Get
        Return _unitOldPersonExclusive
      End Get
    End Property
    Public ReadOnly Property UnitOldPersonCommon() As DocumentUnitOldPersonCommon
      Get
        Return _unitOldPersonCommon
      End Get
    End Property
    Public ReadOnly Property UnitSecurity() As DocumentUnitSecurity
      Get
        Return _unitSecurity
      End Get
    End Property
    Public ReadOnly Property UnitSoundHeavyFloor() As DocumentUnitSoundHeavyFloor
      Get
        Return _unitSoundHeavyFloor
      End Get
    End Property
    Public ReadOnly Property UnitSoundLightFloor() As DocumentUnitSoundLightFloor
      Get
        Return _unitSoundLightFloor
      End Get
    End Property
    Public ReadOnly Property UnitSoundWall() As DocumentUnitSoundWall
      Get
        Return _unitSoundWall
      End Get
    End Property
    Public ReadOnly Property UnitSoundOpening() As DocumentUnitSoundOpening
      Get
        Return _unitSoundOpening
      End Get
    End Property
    Public ReadOnly Property Openings() As OpeningCollection
      Get
        Return _openings
      End Get
    End Property
    Public ReadOnly Property LongTermDeterioration() As DocumentLongTermDeterioration
      Get
        Return _longTermDeterioration
      End Get
    End Property
    Public ReadOnly Property LongTermEarthquake() As DocumentLongTermEarthquake
      Get
        Return _longTermEarthquake
      End Get
    End Property
    Public ReadOnly Property LongTermVariability() As DocumentLongTermVariability
      Get
        Return _longTermVariability
      End Get
    End Property
    Public ReadOnly Property LongTermMaintenance() As DocumentLongTermMaintenance
      Get
        Return _longTermMaintenance
      End Get
    End Property
    Public ReadOnly Property LongTermOldPerson() As DocumentLongTermOldPerson
      Get
        Return _longTermOldPerson
      End Get
    End Property
    Public ReadOnly Property LongTermEco() As DocumentLongTermEco
      Get
        Return _longTermEco
      End Get
    End Property
    Public ReadOnly Property LongTermApplication() As DocumentLongTermApplication
      Get
        Return _longTermApplication
      End Get
    End Property
    Public ReadOnly Property LongTermForGovernment() As DocumentLongTermForGovernment
      Get
        Return _longTermForGovernment
      End Get
    End Property
    ''' <summary>
    ''' The three building tables and three per-room collections below are the current, last and
    ''' sub-last generations used by the refresh and comparison methods above.
    ''' </summary>
    Public ReadOnly Property SelfEvaluationTableBuilding() As SelfEvaluationTableBuilding
      Get
        Return _selfEvaluationTableBuilding
      End Get
    End Property
    Public ReadOnly Property LastSelfEvaluationTableBuilding() As SelfEvaluationTableBuilding
      Get
        Return _lastSelfEvaluationTableBuilding
      End Get
    End Property
    Public ReadOnly Property SubLastSelfEvaluationTableBuilding() As SelfEvaluationTableBuilding
      Get
        Return _subLastSelfEvaluationTableBuilding
      End Get
    End Property
    Public ReadOnly Property SelfEvaluationTables() As SelfEvaluationTableCollection
      Get
        Return _selfEvaluationTables
      End Get
    End Property
    Public ReadOnly Property LastSelfEvaluationTables() As SelfEvaluationTableCollection
      Get
        Return _lastSelfEvaluationTables
      End Get
    End Property
    Public ReadOnly Property SubLastSelfEvaluationTables() As SelfEvaluationTableCollection
      Get
        Return _subLastSelfEvaluationTables
      End Get
    End Property
    Public ReadOnly Property RevisionHistories() As RevisionHistoryCollection
      Get
        Return _revisionHistories
      End Get
    End Property
    Public ReadOnly Property ModifyRooms() As ModifyRoomCollection
      Get
        Return _modifyRooms
      End Get
    End Property
#End Region

#Region "一般"
    ''' <summary>
    ''' Builds "&lt;directory&gt;\&lt;subject&gt;_変更設計&lt;n&gt;回目&lt;extension&gt;" beside the
    ''' current file. The default number -1 means the document's ModifyCount. For example, with
    ''' ModifyCount 2 and subject "A", the name is "A_変更設計2回目" plus DefaultFileExtension. An empty
    ''' subject becomes "無題".
    ''' </summary>
    Public Function GetModifyDesignFileName(Optional ByVal number As Integer = -1) As String
      Dim strAns As String = ""
      Dim Ans As Integer = 0
      If number = -1 Then
        number = _properties.ModifyCount
      End If
      ' A path no longer than the extension itself counts as unsaved, and the method returns an
      ' empty string.
      If _filePath.Length > Document.DefaultFileExtension.Length Then
        Dim strPath As String = System.IO.Path.GetDirectoryName(_filePath)
        Dim strName As String = _properties.SubjectName
        If strName.Length = 0 Then strName = "無題"
        strAns = System.IO.Path.Combine(strPath, strName)
        strAns = strAns & "_変更設計" & number.ToString & "回目" & Document.DefaultFileExtension
      End If
      Return strAns
    End Function

#End Region

  End Class
End Namespace
