' Models one room of a floor diagram as a set of grid drawing items, and keeps the settings that
' depend on whether it is a 住戸, a 住戸以外 room or a 空間_屋外 space. The floors a room spans are derived
' from its DrawingItems. Three per-floor dictionaries keyed by MaisonetteUnitDoorPositions (door,
' exit and gateway flags) are kept shaped to that floor count by the Reset methods and
' VelifyUnitOptions, which RefreshDrawingObject, LoadXml and AppendXml call when the counts
' disagree. RefreshDrawingObject turns the settings into the text and alignment of the drawing
' items, the comparers order rooms for sorting, and Import, LoadXml and AppendXml copy or
' round-trip the state. Because Floors is read from DrawingItems, DrawingItems must be filled
' before any floor-dependent member is used, which is why LoadXml restores it first.
Option Explicit On

Imports Belsara.BaseCollections
Imports Belsara.DocumentObjects
Imports System.Xml
Imports Belsara.FixedDataObjects
Imports Belsara.Utilitys
Imports C1.Win.C1FlexGrid

Namespace ZALLALOR
''' <summary>
''' Items are keyed by an integer through the base class, and the default ordering used by List.Sort
''' and similar calls goes through CompareUnitNumberTo.
''' </summary>
<Serializable()> _
Public Class DiagramRoom
  Inherits DocumentCountKeyObjectItemBase(Of DiagramRoomCollection, DiagramRoom)
  Implements IComparable(Of DiagramRoom)

#Region "テーブルで使用する定数値"

  ''' <summary>
  ''' The numeric values order rooms in CompareUnitNumberTo and ComparePlanTypeNameTo, with 住戸 first
  ''' and 空間_屋外 last. AppendXml also writes them to XML as integers, so renumbering them changes
  ''' both the sort order and the meaning of saved files.
  ''' </summary>
  Public Enum RoomTypes
    None = 0
    住戸 = 1
    住戸以外 = 2
    空間_屋外 = 3
  End Enum

  ''' <summary>
  ''' Keys that the constructor seeds into BalconyAreas and that the RoomType setter clears. None is
  ''' left out, so the constructor never seeds it.
  ''' </summary>
  Public Shared ReadOnly BalconyAreaTypeArray() As BalconyAreaTypes = New BalconyAreaTypes() _
      {BalconyAreaTypes.a, BalconyAreaTypes.b, BalconyAreaTypes.c}

  Public Enum BalconyAreaTypes
    None = 0
    a
    b
    c
  End Enum

  ''' <summary>
  ''' The six keys seeded into UnitInfos with False. LoadXml only updates keys already present, so a
  ''' type missing from this array is dropped on load.
  ''' </summary>
  Public Shared ReadOnly UnitInfoTypeArray() As UnitInfoTypes = New UnitInfoTypes() _
      {UnitInfoTypes.当該住戸への経路_共用階段, UnitInfoTypes.当該住戸への経路_共用廊下, UnitInfoTypes.当該住戸への経路_エレベーター, UnitInfoTypes.界壁_界床の有無_界壁, UnitInfoTypes.界壁_界床の有無_界床_上階, UnitInfoTypes.界壁_界床の有無_界床_下階}

  Public Enum UnitInfoTypes
    None = 0
    当該住戸への経路_共用階段
    当該住戸への経路_共用廊下
    当該住戸への経路_エレベーター
    界壁_界床の有無_界壁
    界壁_界床の有無_界床_上階
    界壁_界床の有無_界床_下階
  End Enum

  ''' <summary>
  ''' The constructor seeds the four members other than none with False, and AppendXml skips the
  ''' none key when saving.
  ''' </summary>
  Public Enum SpecificMaterialTypes
    none = 0
    トルエン
    キシレン
    エチルベンゼン
    スチレン
  End Enum

  ''' <summary>
  ''' Keys seeded into both MaisonetteFloors and MaisonetteAreas. As with the other arrays, LoadXml
  ''' ignores saved keys that are not seeded here.
  ''' </summary>
  Public Shared ReadOnly MaisonetteTypeArray() As MaisonetteTypes = New MaisonetteTypes() _
      {MaisonetteTypes.a, MaisonetteTypes.b, MaisonetteTypes.c}

  Public Enum MaisonetteTypes
    None = 0
    a
    b
    c
  End Enum
#End Region

  ''' <summary>
  ''' Keys of the three per-floor dictionaries, chosen by floor count: one floor uses 下階玄関, two add
  ''' 上階玄関, three put 中間階玄関 between them, and four use 中間階玄関1 and 中間階玄関2 instead. The values are
  ''' saved as integers, so each member, including 上階玄関 = 99, must keep its number for saved files
  ''' to load.
  ''' </summary>
  Public Enum MaisonetteUnitDoorPositions
    None = 0
    下階玄関 = 1
    中間階玄関 = 2
    中間階玄関1 = 3
    中間階玄関2 = 4
    上階玄関 = 99
  End Enum

#Region "コンストラクタ"

  ''' <summary>
  ''' Seeds every dictionary with its fixed key set and default values, so the getters and XML
  ''' readers have entries to write into; most of them only update keys that already exist. A new
  ''' room has no drawing items, so in either branch below the floor-dependent lists start with the
  ''' single 下階玄関 entry.
  ''' </summary>
  Public Sub New(ByVal ownerCollection As DiagramRoomCollection, ByVal key As Integer)
    MyBase.New(ownerCollection, key)

    ' Each balcony slot starts as an empty string, which TotalBalconyArea and AppendXml treat as
    ' "no value".
    _balconyAreas.Clear()
    For Each balconyAreaType As DiagramRoom.BalconyAreaTypes In DiagramRoom.BalconyAreaTypeArray
      _balconyAreas.Add(balconyAreaType, "")
    Next

    _unitInfos.Clear()
    For Each unitInfoType As DiagramRoom.UnitInfoTypes In DiagramRoom.UnitInfoTypeArray
      _unitInfos.Add(unitInfoType, False)
    Next

    ' Built only when there is an owner, because it reads the active document from Root. A room
    ' made without an owner keeps Nothing here, and IsLongTerm, LoadXml and AppendXml all read
    ' this object.
    If Not ownerCollection Is Nothing Then
      _evaluationItemSelectedStates = New EvaluationItemSelectedStates(Me.Root.ActiveDocument)
    End If
    ' While DrawingItems is still empty, both branches leave the same result: the door list is
    ' {下階玄関: True} and the exit and gateway lists are {下階玄関: False}. The Reset path derives this
    ' from Floors, which needs the owner's floor collection.
    If Not ownerCollection Is Nothing AndAlso _
       Not ownerCollection.DiagramRoot.Floors Is Nothing Then
      Me.ResetMaisonetteUnitDoorPositionList()
      Me.ResetIsGatewayFloorList()
      Me.ResetIsExitFloorList()
    Else
      Me.MaisonetteUnitDoorPositionList.Clear()
      Me.MaisonetteUnitDoorPositionList.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関, True)
      Me.IsGatewayFloorList.Clear()
      Me.IsGatewayFloorList.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関, False)
      Me.IsExitFloorList.Clear()
      Me.IsExitFloorList.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関, False)

    End If

    ' The field initializer has just created this dictionary empty, so no Clear is needed before
    ' these Adds. Dictionary.Add throws on a repeated key.
    _specificMaterials.Add(SpecificMaterialTypes.トルエン, False)
    _specificMaterials.Add(SpecificMaterialTypes.キシレン, False)
    _specificMaterials.Add(SpecificMaterialTypes.エチルベンゼン, False)
    _specificMaterials.Add(SpecificMaterialTypes.スチレン, False)

    ' Floors and areas share the same three keys and both start with empty strings.
    _maisonetteFloors.Clear()
    _maisonetteAreas.Clear()
    For Each maisonetteType As DiagramRoom.MaisonetteTypes In DiagramRoom.MaisonetteTypeArray
      _maisonetteFloors.Add(maisonetteType, "")
      _maisonetteAreas.Add(maisonetteType, "")
    Next
  End Sub

#End Region

#Region "プロパティ"

  ''' <summary>
  ''' These three pass-throughs read OwnerCollection, so they need a room that was created with an
  ''' owner.
  ''' </summary>
  Protected ReadOnly Property DiagramRoot As DiagramRoot
    Get
      Return OwnerCollection.DiagramRoot
    End Get
  End Property

  Protected ReadOnly Property DrawingPage As DiagramDrawingPage
    Get
      Return OwnerCollection.DrawingPage
    End Get
  End Property

  Protected ReadOnly Property BuildingNumbers As DiagramBuildingNumberCollection
    Get
      Return OwnerCollection.BuildingNumbers
    End Get
  End Property

  ''' <summary>
  ''' Per-room selection state for evaluation items. The constructor creates it against the active
  ''' document, and IsLongTerm reads it.
  ''' </summary>
  Private _evaluationItemSelectedStates As EvaluationItemSelectedStates = Nothing
  
  Public ReadOnly Property EvaluationItemSelectedStates() As EvaluationItemSelectedStates
    Get
      Return _evaluationItemSelectedStates
    End Get
  End Property

  ''' <summary>
  ''' Maps each drawing item's row to a DiagramFloor, then walks the diagram's floor collection. The
  ''' result therefore follows that collection's order and lists each floor at most once, however
  ''' many items share a row. Two items on one row give one floor, which is how Floors.Count can
  ''' differ from DrawingItems.Count in RefreshDrawingObject.
  ''' </summary>
  Public ReadOnly Property Floors As DiagramFloor()
    Get
      Dim roomFloors As New List(Of DiagramFloor)
      For Each drawingItem As DiagramDrawingItem In Me.DrawingItems
        roomFloors.Add(OwnerCollection.DiagramRoot.Floors.TryItem(drawingItem.RowItem))
      Next
      Dim result As New List(Of DiagramFloor)
      For Each diagramFloor As DiagramFloor In OwnerCollection.DiagramRoot.Floors
        If roomFloors.Contains(diagramFloor) Then
          result.Add(diagramFloor)
        End If
      Next
      Return result.ToArray
    End Get
  End Property

  ''' <summary>
  ''' Picks the floor holding the unit's entrance. For a 住戸 with two or more drawing items, the
  ''' first flagged position in this order decides: 下階玄関 gives the last floor, 中間階玄関1 index 2, 中間階玄関
  ''' or 中間階玄関2 index 1, and 上階玄関 index 0. With no flag set, or for any other room, the last floor
  ''' is used. Example: four floors with only 中間階玄関1 True give floorArray(2).
  ''' </summary>
  Public ReadOnly Property Floor As DiagramFloor
    Get
      Dim result As DiagramFloor = Nothing
      Dim floorArray As DiagramFloor() = Me.Floors
      If IsMaisonetteUnit() Then
        Dim enableDoorPosition As Boolean = False
        ' A quick scan for any True door flag; without one, the unit falls back to the last floor
        ' just as a single-floor room does.
        For Each keyValue As KeyValuePair(Of MaisonetteUnitDoorPositions, Boolean) In Me.MaisonetteUnitDoorPositionList
          If keyValue.Value Then
            enableDoorPosition = True
            Exit For
          End If
        Next
        If enableDoorPosition Then
          ' Floors must hold at least one entry, and at least three when 中間階玄関1 is the one chosen.
          If Me.MaisonetteUnitDoorPositionList.ContainsKey(MaisonetteUnitDoorPositions.下階玄関) AndAlso _
            Me.MaisonetteUnitDoorPositionList(MaisonetteUnitDoorPositions.下階玄関) = True Then
            result = floorArray(floorArray.Count - 1)
          ElseIf Me.MaisonetteUnitDoorPositionList.ContainsKey(MaisonetteUnitDoorPositions.中間階玄関1) AndAlso _
            Me.MaisonetteUnitDoorPositionList(MaisonetteUnitDoorPositions.中間階玄関1) = True Then
            result = floorArray(2)
          ElseIf (Me.MaisonetteUnitDoorPositionList.ContainsKey(MaisonetteUnitDoorPositions.中間階玄関) AndAlso _
              Me.MaisonetteUnitDoorPositionList(MaisonetteUnitDoorPositions.中間階玄関) = True) OrElse _
            (Me.MaisonetteUnitDoorPositionList.ContainsKey(MaisonetteUnitDoorPositions.中間階玄関2) AndAlso _
              Me.MaisonetteUnitDoorPositionList(MaisonetteUnitDoorPositions.中間階玄関2) = True) Then
            result = floorArray(1)
          ElseIf Me.MaisonetteUnitDoorPositionList.ContainsKey(MaisonetteUnitDoorPositions.上階玄関) AndAlso _
            Me.MaisonetteUnitDoorPositionList(MaisonetteUnitDoorPositions.上階玄関) = True Then
            result = floorArray(0)
          End If
        Else
          result = floorArray(floorArray.Count - 1)
        End If
      Else
        result = floorArray(floorArray.Count - 1)
      End If
      Return result
    End Get
  End Property

  ''' <summary>
  ''' Index 0 of Floors, the same element that Floor returns for 上階玄関. Like FloorOfBottom, it needs
  ''' a non-empty Floors.
  ''' </summary>
  Public ReadOnly Property FloorOfTop As DiagramFloor
    Get
      Dim floorArray As DiagramFloor() = Me.Floors
      Return floorArray(0)
    End Get
  End Property

  Public ReadOnly Property FloorOfBottom As DiagramFloor
    Get
      Dim floorArray As DiagramFloor() = Me.Floors
      Return floorArray(floorArray.Count - 1)
    End Get
  End Property

  ''' <summary>
  ''' The grid cells that make up the room. The attribute excludes them from binary serialization;
  ''' the XML form stores each item as a row and column index, and LoadXml resolves them back.
  ''' </summary>
  <NonSerialized()> Private _drawingItems As New List(Of DiagramDrawingItem)

  Public ReadOnly Property DrawingItems() As List(Of DiagramDrawingItem)
    Get
      Return _drawingItems
    End Get
  End Property

  ''' <summary>
  ''' Returns the first of this room's items that sits in the row of the entrance floor chosen by
  ''' Floor, or Nothing when none does. CompareUnitNumberTo uses its IndexOf as the last
  ''' tie-breaker.
  ''' </summary>
  Public ReadOnly Property DrawingItemOfFloor As DiagramDrawingItem
    Get
      Dim result As DiagramDrawingItem = Nothing
      Dim floorDrawingItems As DiagramDrawingItemCollection = Me.Floor.DrawingRowItem.DrawingItems
      For Each drawingItem As DiagramDrawingItem In Me.DrawingItems
        If floorDrawingItems.Contains(drawingItem) Then
          result = drawingItem
          Exit For
        End If
      Next
      Return result
    End Get
  End Property

#End Region

#Region "ユニットの設定内容"

#Region "common"

  Private _roomType As RoomTypes = RoomTypes.住戸
  
  ''' <summary>
  ''' Changing the type wipes the settings that only make sense for other types, so stale unit data
  ''' is neither saved nor drawn once the room stops being a 住戸.
  ''' </summary>
  Public Property RoomType() As RoomTypes
    Get
      Return _roomType
    End Get
    Set(ByVal value As RoomTypes)
      ' Setting the same type returns before anything is cleared.
      If value = _roomType Then
        Exit Property
      End If
      ' Leaving 住戸 collapses the three per-floor lists to a single 下階玄関 entry set to False; the
      ' constructor sets the door entry True instead. RefreshDrawingObject reshapes these lists to
      ' match Floors once the room is a 住戸 with two or more items again.
      If value <> RoomTypes.住戸 Then
        Me.PlanTypeName = ""
        Me.UnitNumber = ""
        Me.IsBuildingNumber = False
        Me.BuildingNumber = Nothing
        Me.IsNonEvaluateUnit = False
        Me.MaisonetteUnitDoorPositionList.Clear()
        Me.MaisonetteUnitDoorPositionList.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関, False)
        Me.IsGatewayFloorList.Clear()
        Me.IsGatewayFloorList.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関, False)
        Me.IsExitFloorList.Clear()
        Me.IsExitFloorList.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関, False)
        Me.UnitFloorArea = ""

        For Each balconyAreaType As DiagramRoom.BalconyAreaTypes In DiagramRoom.BalconyAreaTypeArray
          Me.BalconyAreas(balconyAreaType) = ""
        Next

        For Each unitInfoType As DiagramRoom.UnitInfoTypes In DiagramRoom.UnitInfoTypeArray
          Me.UnitInfos(unitInfoType) = False
        Next

      End If

      ' These two tests also run when the new type is 住戸. So switching from 住戸以外 to 住戸 clears
      ' NonUnitRoomName, and any type other than 空間_屋外 puts IsNonFrameBorder's stored value back
      ' to its default True.
      If value <> RoomTypes.住戸以外 Then
        Me.NonUnitRoomName = ""
      End If
      If value <> RoomTypes.空間_屋外 Then
        Me.IsNonFrameBorder = True
      End If

      _roomType = value
    End Set
  End Property

  Private _isBuildingNumber As Boolean = False
  
  Public Property IsBuildingNumber() As Boolean
    Get
      Return _isBuildingNumber
    End Get
    Set(ByVal value As Boolean)
      _isBuildingNumber = value
    End Set
  End Property

  ''' <summary>
  ''' Excluded from binary serialization. The XML form saves it as its index in BuildingNumbers, and
  ''' LoadXml looks it up again.
  ''' </summary>
  <NonSerialized()> Private _buildingNumber As DiagramBuildingNumber = Nothing
  
  Public Property BuildingNumber() As DiagramBuildingNumber
    Get
      Return _buildingNumber
    End Get
    Set(ByVal Value As DiagramBuildingNumber)
      _buildingNumber = Value
    End Set
  End Property

  Private _isNonEvaluateUnit As Boolean = False
  
  Public Property IsNonEvaluateUnit() As Boolean
    Get
      Return _isNonEvaluateUnit
    End Get
    Set(ByVal value As Boolean)
      _isNonEvaluateUnit = value
    End Set
  End Property

  Private _planTypeName As String = ""
  
  Public Property PlanTypeName() As String
    Get
      Return _planTypeName
    End Get
    Set(ByVal value As String)
      _planTypeName = value
    End Set
  End Property

  Private _derivedPlanTypeName As String = ""

  Public Property DerivedPlanTypeName() As String
    Get
      Return _derivedPlanTypeName
    End Get
    Set(ByVal value As String)
      _derivedPlanTypeName = value
    End Set
  End Property

  Private _unitNumber As String = ""
  
  Public Property UnitNumber() As String
    Get
      Return _unitNumber
    End Get
    Set(ByVal value As String)
      _unitNumber = value
    End Set
  End Property

  Private _maisonetteUnitDoorPosition As MaisonetteUnitDoorPositions = MaisonetteUnitDoorPositions.下階玄関

  ''' <summary>
  ''' The getter corrects the stored position for the current number of drawing items through
  ''' ToValidMaisonetteUnitDoorPosition. The setter stores whatever it is given, and LoadXml writes
  ''' the field directly.
  ''' </summary>
  Public Property MaisonetteUnitDoorPosition() As MaisonetteUnitDoorPositions
    Get
      Return ToValidMaisonetteUnitDoorPosition(_maisonetteUnitDoorPosition)
    End Get
    Set(ByVal Value As MaisonetteUnitDoorPositions)
      _maisonetteUnitDoorPosition = Value
    End Set
  End Property
  
  ''' <summary>
  ''' Door flags, one entry per floor keyed by position. RefreshDrawingObject and Floor treat the
  ''' entries whose value is True as entrance floors. The setter replaces the dictionary object,
  ''' while the Reset methods and VelifyUnitOptions clear and refill the current one in place.
  ''' </summary>
  Private _maisonetteUnitDoorPositionList As New Dictionary(Of MaisonetteUnitDoorPositions, Boolean)
  
  Public Property MaisonetteUnitDoorPositionList() As Dictionary(Of MaisonetteUnitDoorPositions, Boolean)
    Get
      Return _maisonetteUnitDoorPositionList
    End Get
    Set(ByVal value As Dictionary(Of MaisonetteUnitDoorPositions, Boolean))
      _maisonetteUnitDoorPositionList = value
    End Set
  End Property

  Private _isExitFloor As Boolean = False
  
  ''' <summary>
  ''' Reads as False and ignores writes unless IsValidUnit holds. The stored value therefore
  ''' survives while the room is non-evaluated or not a 住戸, and shows again once the room qualifies.
  ''' </summary>
  Public Property IsExitFloor() As Boolean
    Get
      Dim result As Boolean = False
      If IsValidUnit() Then
        result = _isExitFloor
      End If
      Return result
    End Get
    Set(ByVal Value As Boolean)
      If IsValidUnit() Then
        _isExitFloor = Value
      End If
    End Set
  End Property

  ''' <summary>
  ''' Per-floor exit flags with the same key layout as MaisonetteUnitDoorPositionList.
  ''' ResetIsExitFloorList fills every entry with False.
  ''' </summary>
  Private _isExitFloorList As New Dictionary(Of MaisonetteUnitDoorPositions, Boolean)

  Public Property IsExitFloorList() As Dictionary(Of MaisonetteUnitDoorPositions, Boolean)
    Get
      Return _isExitFloorList
    End Get
    Set(ByVal value As Dictionary(Of MaisonetteUnitDoorPositions, Boolean))
      _isExitFloorList = value
    End Set
  End Property

  Private _isGatewayFloor As Boolean = False
  
  ''' <summary>
  ''' Gated by IsValidUnit in the same way as IsExitFloor.
  ''' </summary>
  Public Property IsGatewayFloor() As Boolean
    Get
      Dim result As Boolean = False
      If IsValidUnit() Then
        result = _isGatewayFloor
      End If
      Return result
    End Get
    Set(ByVal value As Boolean)
      If IsValidUnit() Then
        _isGatewayFloor = value
      End If
    End Set
  End Property

  ''' <summary>
  ''' Per-floor gateway flags; their key set follows the same floor-count rules as IsExitFloorList.
  ''' </summary>
  Private _isGatewayFloorList As New Dictionary(Of MaisonetteUnitDoorPositions, Boolean)

  Public Property IsGatewayFloorList() As Dictionary(Of MaisonetteUnitDoorPositions, Boolean)
    Get
      Return _isGatewayFloorList
    End Get
    Set(ByVal value As Dictionary(Of MaisonetteUnitDoorPositions, Boolean))
      _isGatewayFloorList = value
    End Set
  End Property

  Private _nonUnitRoomName As String = ""
  
  Public Property NonUnitRoomName() As String
    Get
      Return _nonUnitRoomName
    End Get
    Set(ByVal value As String)
      _nonUnitRoomName = value
    End Set
  End Property

  Private _isNonFrameBorder As Boolean = True
  
  ''' <summary>
  ''' Only a 空間_屋外 room reports the stored flag; every other type reads False. RefreshDrawingObject
  ''' uses this flag to blank the room's drawing items.
  ''' </summary>
  Public Property IsNonFrameBorder() As Boolean
    Get
      If RoomType = RoomTypes.空間_屋外 Then
        Return _isNonFrameBorder
      Else
        Return False
      End If
    End Get
    Set(ByVal value As Boolean)
      _isNonFrameBorder = value
    End Set
  End Property

  ''' <summary>
  ''' Display label. A 住戸 gets the building number text in front of UnitNumber only when
  ''' IsBuildingNumber is set and a building number is assigned; for example, building text "A" and
  ''' unit "101" give "A101". A 住戸以外 room shows its name, and 空間_屋外 gives an empty string.
  ''' </summary>
  Public ReadOnly Property Text() As String
    Get
      Dim result As String = ""
      Select Case RoomType
        Case RoomTypes.住戸
          If IsBuildingNumber AndAlso BuildingNumber IsNot Nothing Then
            result = BuildingNumber.Text & UnitNumber
          Else
            result = UnitNumber
          End If
        Case RoomTypes.住戸以外
          result = NonUnitRoomName
        Case RoomTypes.空間_屋外
      End Select
      Return result
    End Get
  End Property

#End Region

#Region "DiagramDrawingItem"

  Private _enabled As Boolean = True
  
  ''' <summary>
  ''' Pushes a change down to every drawing item. An unchanged value returns early, so the items are
  ''' not touched. LoadXml sets the field directly and so does not update the items.
  ''' </summary>
  Public Property Enabled() As Boolean
    Get
      Return _enabled
    End Get
    Set(ByVal value As Boolean)
      If _enabled = value Then
        Exit Property
      End If
      _enabled = value
      For Each drawingItem As DiagramDrawingItem In Me.DrawingItems
        drawingItem.Enabled = value
      Next
    End Set
  End Property

#End Region

#Region "Unit"

  Private _unitFloorArea As String = ""
  
  Public Property UnitFloorArea() As String
    Get
      Return _unitFloorArea
    End Get
    Set(ByVal value As String)
      _unitFloorArea = value
    End Set
  End Property

  Private _livingRoomArea As String = ""
  
  Public Property LivingRoomArea() As String
    Get
      Return _livingRoomArea
    End Get
    Set(ByVal value As String)
      _livingRoomArea = value
    End Set
  End Property

  Private _balconyAreas As New Dictionary(Of BalconyAreaTypes, String)
  
  Public ReadOnly Property BalconyAreas() As Dictionary(Of BalconyAreaTypes, String)
    Get
      Return _balconyAreas
    End Get
  End Property

  ''' <summary>
  ''' Adds up the non-empty balcony entries with ConvertValue.ToDecimal and returns the sum as
  ''' Decimal.ToString text. If every entry is empty, the result stays an empty string rather than a
  ''' number.
  ''' </summary>
  Public ReadOnly Property TotalBalconyArea() As String
    Get
      Dim result As String = ""
      For Each balconyArea As KeyValuePair(Of BalconyAreaTypes, String) In Me.BalconyAreas
        If balconyArea.Value.Length <> 0 Then
          result = Decimal.Add(ConvertValue.ToDecimal(result), ConvertValue.ToDecimal(balconyArea.Value)).ToString
        End If
      Next
      Return result
    End Get
  End Property

  Private _unitInfos As New Dictionary(Of UnitInfoTypes, Boolean)
  
  Public ReadOnly Property UnitInfos() As Dictionary(Of UnitInfoTypes, Boolean)
    Get
      Return _unitInfos
    End Get
  End Property

  Private _specificMaterials As New Dictionary(Of SpecificMaterialTypes, Boolean)

  Public Property SpecificMaterials() As Dictionary(Of SpecificMaterialTypes, Boolean)
    Get
      Return _specificMaterials
    End Get
    Set(ByVal value As Dictionary(Of SpecificMaterialTypes, Boolean))
      _specificMaterials = value
    End Set
  End Property

  Private _longTermArea As String = ""
  
  Public Property LongTermArea() As String
    Get
      Return _longTermArea
    End Get
    Set(ByVal value As String)
      _longTermArea = value
    End Set
  End Property

  Private _maisonetteFloors As New Dictionary(Of MaisonetteTypes, String)
  
  Public ReadOnly Property MaisonetteFloors() As Dictionary(Of MaisonetteTypes, String)
    Get
      Return _maisonetteFloors
    End Get
  End Property

  Private _maisonetteAreas As New Dictionary(Of MaisonetteTypes, String)
  
  Public ReadOnly Property MaisonetteAreas() As Dictionary(Of MaisonetteTypes, String)
    Get
      Return _maisonetteAreas
    End Get
  End Property

#End Region

#End Region

  ''' <summary>
  ''' 長期化工事要否の判定
  ''' </summary>
  ''' <param name="enableSelfEvaluation">自社評価を含めるか否か</param>
  ''' <returns>True:長期化工事要否 / False:長期化工事不要</returns>
  Public Function IsLongTerm(Optional ByVal enableSelfEvaluation As Boolean = False) As Boolean
    ' The evaluation item 長期要否 must exist and be selected; otherwise the result is False.
    If Not EvaluationItemSelectedStates.Contains(EvaluationItemTypeKeys.長期要否) OrElse Not _
       EvaluationItemSelectedStates(EvaluationItemTypeKeys.長期要否).Selected Then
      Return False
    End If

    ' A missing 長期不適 item, or one that is selected, also gives False.
    If Not EvaluationItemSelectedStates.Contains(EvaluationItemTypeKeys.長期不適) OrElse _
       EvaluationItemSelectedStates(EvaluationItemTypeKeys.長期不適).Selected Then
      Return False
    End If

    ' 維持4_4 joins the test only when the caller asks for self evaluation and the document's
    ' TimingOfApplication is at or past the key compared here. In that case a missing or selected
    ' 維持4_4 gives False.
    If enableSelfEvaluation AndAlso Me.Root.ActiveDocument.Properties.TimingOfApplication >= TimingOfApplicationKeys.After221001 Then
      If Not EvaluationItemSelectedStates.Contains(EvaluationItemTypeKeys.維持4_4) OrElse _
         EvaluationItemSelectedStates(EvaluationItemTypeKeys.維持4_4).Selected Then
        Return False
      End If
    End If

    Return True
  End Function

  ''' <summary>
  ''' True only for a 住戸 that is not marked IsNonEvaluateUnit. This gates IsExitFloor and
  ''' IsGatewayFloor.
  ''' </summary>
  Public Function IsValidUnit() As Boolean
    If Me.RoomType <> RoomTypes.住戸 OrElse Me.IsNonEvaluateUnit Then
      Return False
    End If
    Return True
  End Function

  ''' <summary>
  ''' Counts drawing items, not floors, so a 住戸 made of two items on one row also counts as a
  ''' maisonette here.
  ''' </summary>
  Public Function IsMaisonetteUnit() As Boolean
    Dim result As Boolean = False
    If Me.RoomType = RoomTypes.住戸 AndAlso Me.DrawingItems.Count >= 2 Then
      result = True
    End If
    Return result
  End Function

  ''' <summary>
  ''' Corrects a door position to one that exists for the current item count. With no items the
  ''' result is None, with one item it is always 下階玄関, and with two or more any middle position
  ''' missing for that count is moved. Example: 中間階玄関2 on three items becomes 中間階玄関, and 中間階玄関 on
  ''' four items becomes 中間階玄関1. Counts above four, and positions not listed, pass through
  ''' unchanged.
  ''' </summary>
  Public Function ToValidMaisonetteUnitDoorPosition(ByVal doorPosition As MaisonetteUnitDoorPositions) As MaisonetteUnitDoorPositions
    Dim result As MaisonetteUnitDoorPositions = MaisonetteUnitDoorPositions.None
    If DrawingItems.Count = 1 Then
      result = MaisonetteUnitDoorPositions.下階玄関
    ElseIf DrawingItems.Count >= 2 Then
      result = doorPosition
      Select Case result
        Case MaisonetteUnitDoorPositions.中間階玄関
          Select Case DrawingItems.Count
            Case 2
              result = MaisonetteUnitDoorPositions.上階玄関
            Case 4
              result = MaisonetteUnitDoorPositions.中間階玄関1
          End Select
        Case MaisonetteUnitDoorPositions.中間階玄関1, MaisonetteUnitDoorPositions.中間階玄関2
          Select Case DrawingItems.Count
            Case 2
              result = MaisonetteUnitDoorPositions.上階玄関
            Case 3
              result = MaisonetteUnitDoorPositions.中間階玄関
          End Select
      End Select
    End If
    Return result
  End Function

  ''' <summary>
  ''' Unlike Text, this ignores IsBuildingNumber and RoomType. It adds the prefix whenever a
  ''' building number with non-empty text is assigned, and it reads the raw field _unitNumber.
  ''' </summary>
  Public ReadOnly Property BuildingNumberIncludedUnitNumber As String
    Get
      Dim result As String = _unitNumber
      If Not Me.BuildingNumber Is Nothing AndAlso Me.BuildingNumber.Text.Length > 0 Then
        result = Me.BuildingNumber.Text & result
      End If
      Return result
    End Get
  End Property

  ''' <summary>
  ''' Returns the label for a position; None and any value not listed give an empty string.
  ''' </summary>
  Public Shared Function ToMaisonetteUnitDoorPositionName(ByVal doorPosition As MaisonetteUnitDoorPositions) As String
    Dim result As String = ""
    Select Case doorPosition
      Case MaisonetteUnitDoorPositions.下階玄関
        result = "下階玄関"
      Case MaisonetteUnitDoorPositions.中間階玄関
        result = "中間階玄関"
      Case MaisonetteUnitDoorPositions.中間階玄関1
        result = "中間階玄関(1)"
      Case MaisonetteUnitDoorPositions.中間階玄関2
        result = "中間階玄関(2)"
      Case MaisonetteUnitDoorPositions.上階玄関
        result = "上階玄関"
    End Select
    Return result
  End Function

  ''' <summary>
  ''' True only when at least one room is given, every room has two to four drawing items, and all
  ''' rooms share the same count. Example: counts 3 and 3 give True, and 3 and 4 give False. An
  ''' empty sequence gives False because result starts False.
  ''' </summary>
  Public Shared Function CanEditMaisonetteUnitDoorPosition(ByVal rooms As IEnumerable(Of DiagramRoom)) As Boolean
    Dim result As Boolean = False
    Dim drawingItemsCount As Integer = 0
    For Each room As DiagramRoom In rooms
      If room.DrawingItems.Count < 2 OrElse room.DrawingItems.Count > 4 Then
        result = False
        Exit For
      End If
      If drawingItemsCount = 0 Then
        drawingItemsCount = room.DrawingItems.Count
        result = True
      ElseIf room.DrawingItems.Count <> drawingItemsCount Then
        result = False
        Exit For
      End If
    Next
    Return result
  End Function

  ''' <summary>
  ''' The default ordering delegates to CompareUnitNumberTo.
  ''' </summary>
  Public Function CompareTo(ByVal other As DiagramRoom) As Integer Implements IComparable(Of DiagramRoom).CompareTo
    Return DiagramRoom.CompareUnitNumberTo(Me, other)
  End Function

  ''' <summary>
  ''' Orders rooms by RoomType value first. Two 住戸 rooms are then ordered: rooms without a building
  ''' number first, then by building number IndexOf, then by UnitNumber through
  ''' TextTools.CompareNumberTo, then by entrance floor, and finally by the entrance-floor drawing
  ''' item. Two rooms of the same non-住戸 type compare equal, and a Nothing room2 gives 0.
  ''' </summary>
  Public Shared Function CompareUnitNumberTo(ByVal room1 As DiagramRoom, ByVal room2 As DiagramRoom) As Integer
    Dim result As Integer = 0
    If room2 IsNot Nothing Then
      If room1.RoomType < room2.RoomType Then
        result = -1
      ElseIf room1.RoomType > room2.RoomType Then
        result = 1
      ElseIf room1.RoomType = RoomTypes.住戸 Then
        ' The building number is compared whenever one is assigned, even when IsBuildingNumber is
        ' False, so this order can differ from what Text shows.
        If room1.BuildingNumber Is Nothing AndAlso room2.BuildingNumber IsNot Nothing Then
          result = -1
        ElseIf room1.BuildingNumber IsNot Nothing AndAlso room2.BuildingNumber Is Nothing Then
          result = 1
        ElseIf (room1.BuildingNumber IsNot Nothing) AndAlso room1.BuildingNumber.IndexOf < room2.BuildingNumber.IndexOf Then
          result = -1
        ElseIf (room1.BuildingNumber IsNot Nothing) AndAlso room1.BuildingNumber.IndexOf > room2.BuildingNumber.IndexOf Then
          result = 1
        Else
          result = TextTools.CompareNumberTo(room1.UnitNumber, room2.UnitNumber)
          If result = 0 Then
            ' A higher floor IndexOf sorts first here, the reverse of the other tests; the item
            ' tie-break below goes back to ascending order.
            If room1.Floor.IndexOf > room2.Floor.IndexOf Then
              result = -1
            ElseIf room1.Floor.IndexOf < room2.Floor.IndexOf Then
              result = 1
            Else
              ' Reaching this test needs DrawingItemOfFloor to be non-Nothing for both rooms.
              If room1.DrawingItemOfFloor.IndexOf < room2.DrawingItemOfFloor.IndexOf Then
                result = -1
              ElseIf room1.DrawingItemOfFloor.IndexOf > room2.DrawingItemOfFloor.IndexOf Then
                result = 1
              End If
            End If
          End If
        End If
      End If
    End If
    Return result
  End Function

  ''' <summary>
  ''' Uses the same RoomType and building number ordering as CompareUnitNumberTo, but then orders 住戸
  ''' rooms by PlanTypeName. Equal plan names fall back to the full unit number comparison.
  ''' </summary>
  Public Shared Function ComparePlanTypeNameTo(ByVal room1 As DiagramRoom, ByVal room2 As DiagramRoom) As Integer
    Dim result As Integer = 0
    If room2 IsNot Nothing Then
      If room1.RoomType < room2.RoomType Then
        result = -1
      ElseIf room1.RoomType > room2.RoomType Then
        result = 1
      ElseIf room1.RoomType = RoomTypes.住戸 Then
        If room1.BuildingNumber Is Nothing AndAlso room2.BuildingNumber IsNot Nothing Then
          result = -1
        ElseIf room1.BuildingNumber IsNot Nothing AndAlso room2.BuildingNumber Is Nothing Then
          result = 1
        ElseIf (room1.BuildingNumber IsNot Nothing) AndAlso room1.BuildingNumber.IndexOf < room2.BuildingNumber.IndexOf Then
          result = -1
        ElseIf (room1.BuildingNumber IsNot Nothing) AndAlso room1.BuildingNumber.IndexOf > room2.BuildingNumber.IndexOf Then
          result = 1
        Else
          result = TextTools.CompareNumberTo(room1.PlanTypeName, room2.PlanTypeName)
          If result = 0 Then
            ' CompareUnitNumberTo repeats the type and building number checks, which are already
            ' equal here, and then goes on to unit number, floor and item.
            result = CompareUnitNumberTo(room1, room2)
          End If
        End If
      End If
    End If
    Return result
  End Function

  ''' <summary>
  ''' Rebuilds the exit list for the current floor count with every flag False, discarding earlier
  ''' values. Zero or one floor gives 下階玄関 only; two add 上階玄関; three add 中間階玄関 between them; four
  ''' use 中間階玄関1 and 中間階玄関2. Five or more floors leave the list empty.
  ''' </summary>
  Private Sub ResetIsExitFloorList()
    Me.IsExitFloorList.Clear()
    Select Case Me.Floors.Count
      Case 0, 1
        Me.IsExitFloorList.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関, False)
      Case 2
        Me.IsExitFloorList.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関, False)
        Me.IsExitFloorList.Add(DiagramRoom.MaisonetteUnitDoorPositions.上階玄関, False)
      Case 3
        Me.IsExitFloorList.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関, False)
        Me.IsExitFloorList.Add(DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関, False)
        Me.IsExitFloorList.Add(DiagramRoom.MaisonetteUnitDoorPositions.上階玄関, False)
      Case 4
        Me.IsExitFloorList.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関, False)
        Me.IsExitFloorList.Add(DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関1, False)
        Me.IsExitFloorList.Add(DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関2, False)
        Me.IsExitFloorList.Add(DiagramRoom.MaisonetteUnitDoorPositions.上階玄関, False)
    End Select
  End Sub

  ''' <summary>
  ''' Same key layout as ResetIsExitFloorList, with every gateway flag False.
  ''' </summary>
  Private Sub ResetIsGatewayFloorList()
    Me.IsGatewayFloorList.Clear()
    Select Case Me.Floors.Count
      Case 0, 1
        Me.IsGatewayFloorList.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関, False)
      Case 2
        Me.IsGatewayFloorList.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関, False)
        Me.IsGatewayFloorList.Add(DiagramRoom.MaisonetteUnitDoorPositions.上階玄関, False)
      Case 3
        Me.IsGatewayFloorList.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関, False)
        Me.IsGatewayFloorList.Add(DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関, False)
        Me.IsGatewayFloorList.Add(DiagramRoom.MaisonetteUnitDoorPositions.上階玄関, False)
      Case 4
        Me.IsGatewayFloorList.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関, False)
        Me.IsGatewayFloorList.Add(DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関1, False)
        Me.IsGatewayFloorList.Add(DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関2, False)
        Me.IsGatewayFloorList.Add(DiagramRoom.MaisonetteUnitDoorPositions.上階玄関, False)
    End Select
  End Sub

  ''' <summary>
  ''' Same key layout again, but 下階玄関 starts True, so a freshly shaped unit has its entrance on the
  ''' last element of Floors.
  ''' </summary>
  Private Sub ResetMaisonetteUnitDoorPositionList()
    Me.MaisonetteUnitDoorPositionList.Clear()
    Select Case Me.Floors.Count
      Case 0, 1
        Me.MaisonetteUnitDoorPositionList.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関, True)
      Case 2
        Me.MaisonetteUnitDoorPositionList.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関, True)
        Me.MaisonetteUnitDoorPositionList.Add(DiagramRoom.MaisonetteUnitDoorPositions.上階玄関, False)
      Case 3
        Me.MaisonetteUnitDoorPositionList.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関, True)
        Me.MaisonetteUnitDoorPositionList.Add(DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関, False)
        Me.MaisonetteUnitDoorPositionList.Add(DiagramRoom.MaisonetteUnitDoorPositions.上階玄関, False)
      Case 4
        Me.MaisonetteUnitDoorPositionList.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関, True)
        Me.MaisonetteUnitDoorPositionList.Add(DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関1, False)
        Me.MaisonetteUnitDoorPositionList.Add(DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関2, False)
        Me.MaisonetteUnitDoorPositionList.Add(DiagramRoom.MaisonetteUnitDoorPositions.上階玄関, False)
    End Select
  End Sub

  ''' <summary>
  ''' Rewrites the text, alignment and emptiness of every drawing item from the room settings. For a
  ''' 住戸 it first brings the per-floor lists into shape. It then puts the label (unit text and plan
  ''' type on two lines) on the entrance item and a "(玄)" marker on each further entrance. A 住戸以外
  ''' room gets its name on a middle item, and a 空間_屋外 space gets no text.
  ''' </summary>
  Public Sub RefreshDrawingObject()
    If Me.DrawingItems.Count = 0 Then
      Exit Sub
    End If

    ' The index mapping below expects this sorted order to line up with Floors, with index 0
    ' matching FloorOfTop and the last index matching the bottom floor, because Floor uses the
    ' same mapping on the floor array.
    Me.DrawingItems.Sort()

    For Each drawingItem As DiagramDrawingItem In Me.DrawingItems
      drawingItem.Texts.Clear()
      drawingItem.TextAlign = TextAlignEnum.CenterCenter
      ' Items of a 空間_屋外 space with IsNonFrameBorder set are marked empty. Every other case clears
      ' that mark, so a type change shows on the next refresh.
      If Me.RoomType = RoomTypes.空間_屋外 AndAlso Me.IsNonFrameBorder Then
        drawingItem.IsEmpty = True
      Else
        drawingItem.IsEmpty = False
      End If
    Next

    Select Case Me.RoomType
      Case RoomTypes.住戸
        Dim firstItemIndex As Integer = 0
        Dim maisonetteDoorPositions As New List(Of MaisonetteUnitDoorPositions)
        Dim maisonettePrefix As String = ""
        ' Two or more items take the maisonette path; a single item takes the Else branch further
        ' down.
        If Me.DrawingItems.Count >= 2 Then
          ' When each item is on its own floor, any list still holding the single entry left by
          ' the constructor or the RoomType setter is rebuilt from scratch for the full floor
          ' count.
          If Me.Floors.Count = Me.DrawingItems.Count Then
            If Me.MaisonetteUnitDoorPositionList.Count = 1 Then
              Me.ResetMaisonetteUnitDoorPositionList()
            End If
            If Me.IsGatewayFloorList.Count = 1 Then
              Me.ResetIsGatewayFloorList()
            End If
            If Me.IsExitFloorList.Count = 1 Then
              Me.ResetIsExitFloorList()
            End If
          End If
          ' Any list whose size still disagrees with Floors is reshaped by VelifyUnitOptions,
          ' which keeps the flags of positions that still exist. This happens, for example, after
          ' items are added to or removed from an existing maisonette.
          If Me.Floors.Count <> Me.MaisonetteUnitDoorPositionList.Count Then
            ' 復旧処理
            Me.VelifyUnitOptions("MaisonetteUnitDoorPositionList")
          End If
          If Me.Floors.Count <> Me.IsExitFloorList.Count Then
            ' 復旧処理
            Me.VelifyUnitOptions("IsExitFloorList")
          End If
          If Me.Floors.Count <> Me.IsGatewayFloorList.Count Then
            ' 復旧処理
            Me.VelifyUnitOptions("IsGatewayFloorList")
          End If
          ' Collects the positions flagged as entrances in the dictionary's enumeration order. The
          ' first one receives the main label and the rest get "(玄)".
          For Each doorPosition As KeyValuePair(Of MaisonetteUnitDoorPositions, Boolean) In Me.MaisonetteUnitDoorPositionList
            If doorPosition.Value Then
              maisonetteDoorPositions.Add(doorPosition.Key)
            End If
          Next
          ' -1 means no entrance has been found yet. The mapping matches Floor's: 上階玄関 goes to
          ' item 0, 中間階玄関 and 中間階玄関2 to item 1, 中間階玄関1 to item 2, and 下階玄関 to the last item.
          firstItemIndex = -1
          If maisonetteDoorPositions.Count > 0 Then
            Select Case maisonetteDoorPositions(0)
              Case MaisonetteUnitDoorPositions.上階玄関
                firstItemIndex = 0
              Case MaisonetteUnitDoorPositions.中間階玄関, MaisonetteUnitDoorPositions.中間階玄関2
                firstItemIndex = 1
              Case MaisonetteUnitDoorPositions.中間階玄関1
                firstItemIndex = 2
              Case MaisonetteUnitDoorPositions.下階玄関
                firstItemIndex = Me.DrawingItems.Count - 1
            End Select

            ' Each extra entrance adds a "(玄)" text to its own item. Example: on two items with
            ' both 下階玄関 and 上階玄関 True, whichever the enumeration yields first gets the label and
            ' the other item gets "(玄)".
            If maisonetteDoorPositions.Count > 1 Then
              Dim secondItemIndex As Integer = -1
              Dim doorDrawingItem As DiagramDrawingItem
              For index As Integer = 1 To maisonetteDoorPositions.Count - 1
                Select Case maisonetteDoorPositions(index)
                  Case MaisonetteUnitDoorPositions.上階玄関
                    secondItemIndex = 0
                  Case MaisonetteUnitDoorPositions.中間階玄関, MaisonetteUnitDoorPositions.中間階玄関2
                    secondItemIndex = 1
                  Case MaisonetteUnitDoorPositions.中間階玄関1
                    secondItemIndex = 2
                  Case MaisonetteUnitDoorPositions.下階玄関
                    secondItemIndex = Me.DrawingItems.Count - 1
                End Select
                If secondItemIndex > -1 Then
                  doorDrawingItem = Me.DrawingItems(secondItemIndex)
                  doorDrawingItem.Texts.Add("(玄)")
                End If
              Next
            End If
          End If
          ' With no entrance flagged, the label falls back to the last item and gets no prefix.
          ' Otherwise the "(玄) " prefix marks the labelled item as an entrance as well.
          If firstItemIndex = -1 Then
            firstItemIndex = Me.DrawingItems.Count - 1
          Else
            maisonettePrefix = "(玄) "
          End If
        Else
          ' A single item on one floor: any list left with several entries from an earlier
          ' multi-floor shape is rebuilt to the single 下階玄関 entry.
          If Me.Floors.Count = 1 Then
            If Me.MaisonetteUnitDoorPositionList.Count <> 1 Then
              Me.ResetMaisonetteUnitDoorPositionList()
            End If
            If Me.IsExitFloorList.Count <> 1 Then
              ' 復旧処理
              Me.ResetIsExitFloorList()
            End If
            If Me.IsGatewayFloorList.Count <> 1 Then
              ' 復旧処理
              Me.ResetIsGatewayFloorList()
            End If
          End If
        End If
        Dim unitNumberText As String
        ' Blank parts become a single space so that the two-line label keeps both lines. Text
        ' already includes the building number when that applies.
        If Me.Text.Length <> 0 Then
          unitNumberText = Me.Text
        Else
          unitNumberText = " "
        End If
        If Me.IsMaisonetteUnit() Then
          unitNumberText = maisonettePrefix & unitNumberText
        End If
        Dim unitType As String
        If Me.PlanTypeName.Length <> 0 Then
          unitType = Me.PlanTypeName
        Else
          unitType = " "
        End If
        Dim drawingItem As DiagramDrawingItem
        drawingItem = Me.DrawingItems(firstItemIndex)
        ' Example: unit text "101", plan type "A", three items with 中間階玄関 True. Item 1 receives
        ' "(玄) 101" and "A" separated by a line feed.
        drawingItem.Texts.Add(unitNumberText & vbLf & unitType)

        ' A derived plan name that is set and differs from PlanTypeName adds a second label to the
        ' same item, with that name on the second line.
        If Me.DerivedPlanTypeName.Length <> 0 AndAlso _
           Me.DerivedPlanTypeName <> Me.PlanTypeName Then
          drawingItem.Texts.Add(unitNumberText & vbLf & Me.DerivedPlanTypeName)
        End If

      Case RoomTypes.住戸以外
        ' Chooses the middle item. An odd count uses the centre item; an even count uses the upper
        ' of the two central items, aligned to its bottom. Example: three items give index 1,
        ' centred; four give index 1 with CenterBottom.
        Dim topItemIndex As Integer = Me.DrawingItems.Count \ 2
        If Me.DrawingItems.Count Mod 2 = 0 Then
          topItemIndex -= 1
          Me.DrawingItems(topItemIndex).TextAlign = TextAlignEnum.CenterBottom
        End If
        Me.DrawingItems(topItemIndex).Texts.Add(Me.Text)

      Case RoomTypes.空間_屋外

    End Select
  End Sub

  ''' <summary>
  ''' Copies this room's settings from sourceItem on top of what the base class imports. The three
  ''' per-floor lists only take values for keys this room already has, so their shape still follows
  ''' this room's own floors. The area, info and maisonette dictionaries are replaced with the
  ''' source's entries. Drawing items are not taken from sourceItem in this method.
  ''' </summary>
  Public Overrides Sub Import(ByVal sourceItem As DiagramRoom)
    MyBase.Import(sourceItem)

    Me._roomType = sourceItem._roomType
    Me._planTypeName = sourceItem._planTypeName
    Me._derivedPlanTypeName = sourceItem._derivedPlanTypeName
    Me._unitNumber = sourceItem._unitNumber
    Me._isBuildingNumber = sourceItem._isBuildingNumber
    Me._buildingNumber = sourceItem._buildingNumber
    Me._isNonEvaluateUnit = sourceItem._isNonEvaluateUnit
    Me._nonUnitRoomName = sourceItem._nonUnitRoomName
    Me._isNonFrameBorder = sourceItem._isNonFrameBorder

    For Each doorPositionItem As KeyValuePair(Of MaisonetteUnitDoorPositions, Boolean) In sourceItem.MaisonetteUnitDoorPositionList
      If Me._maisonetteUnitDoorPositionList.ContainsKey(doorPositionItem.Key) Then
        Me._maisonetteUnitDoorPositionList(doorPositionItem.Key) = doorPositionItem.Value
      End If
    Next
    For Each exitFloorItem As KeyValuePair(Of MaisonetteUnitDoorPositions, Boolean) In sourceItem.IsExitFloorList
      If Me._isExitFloorList.ContainsKey(exitFloorItem.Key) Then
        Me._isExitFloorList(exitFloorItem.Key) = exitFloorItem.Value
      End If
    Next
    For Each gatewayFloorItem As KeyValuePair(Of MaisonetteUnitDoorPositions, Boolean) In sourceItem.IsGatewayFloorList
      If Me._isGatewayFloorList.ContainsKey(gatewayFloorItem.Key) Then
        Me._isGatewayFloorList(gatewayFloorItem.Key) = gatewayFloorItem.Value
      End If
    Next
    Me._unitFloorArea = sourceItem._unitFloorArea

    ' Cleared before copying so that the result holds exactly the source's keys; a plain Add
    ' without Clear would throw on the seeded keys.
    Me._balconyAreas.Clear()
    For Each balconyArea As KeyValuePair(Of BalconyAreaTypes, String) In sourceItem._balconyAreas
      Me._balconyAreas.Add(balconyArea.Key, balconyArea.Value)
    Next

    Me._unitInfos.Clear()
    For Each unitInfo As KeyValuePair(Of UnitInfoTypes, Boolean) In sourceItem._unitInfos
      Me._unitInfos.Add(unitInfo.Key, unitInfo.Value)
    Next

    Me._longTermArea = sourceItem._longTermArea

    Me._maisonetteFloors.Clear()
    For Each maisonetteFloor As KeyValuePair(Of MaisonetteTypes, String) In sourceItem._maisonetteFloors
      Me._maisonetteFloors.Add(maisonetteFloor.Key, maisonetteFloor.Value)
    Next

    Me._maisonetteAreas.Clear()
    For Each maisonetteArea As KeyValuePair(Of MaisonetteTypes, String) In sourceItem._maisonetteAreas
      Me._maisonetteAreas.Add(maisonetteArea.Key, maisonetteArea.Value)
    Next

    ' Assigned through the property so that the drawing items follow, unless the value is already
    ' equal.
    Me.Enabled = sourceItem.Enabled
  End Sub

#Region "ＸＭＬ"

  ''' <summary>
  ''' Restores the room from the element written by AppendXml. Drawing items come first because
  ''' Floors, and with it the count checks on the per-floor lists, is derived from them. Enabled
  ''' defaults to True when its attribute is absent, and MaisonetteUnitDoorPosition keeps its
  ''' current value.
  ''' </summary>
  Public Overrides Sub LoadXml(ByVal parent As XmlElement)
    MyBase.LoadXml(parent)

    ' Each Item names a row index and a column index on DrawingPage. The room reuses those
    ' existing drawing items rather than creating new ones.
    Me.DrawingItems.Clear()
    Dim xmlElement_DrawingItems As XmlElement = XmlTools.GetChildElement(parent, ExpTools.GetPropName(Function() Me.DrawingItems))
    If xmlElement_DrawingItems IsNot Nothing Then
      For Each xmlDrawingItem As XmlElement In xmlElement_DrawingItems.ChildNodes
        Dim rowIndex As Integer
        Dim colIndex As Integer
        If xmlDrawingItem.Name = "Item" Then
          rowIndex = XmlTools.GetAttributeValueInteger(xmlDrawingItem, "RowIndex")
          colIndex = XmlTools.GetAttributeValueInteger(xmlDrawingItem, "ColIndex")
          Me.DrawingItems.Add(Me.DrawingPage.RowItems(rowIndex).DrawingItems(colIndex))
        End If
      Next
    End If
    ' RoomType is stored as its integer value and assigned to the field directly, so none of the
    ' setter's clearing runs during load.
    Me._roomType = XmlTools.GetAttributeValueInteger(parent, ExpTools.GetPropName(Function() Me.RoomType))
    Me._planTypeName = XmlTools.GetAttributeValueString(parent, ExpTools.GetPropName(Function() Me.PlanTypeName))
    Me._derivedPlanTypeName = XmlTools.GetAttributeValueString(parent, ExpTools.GetPropName(Function() Me.DerivedPlanTypeName))

    Me._unitNumber = XmlTools.GetAttributeValueString(parent, ExpTools.GetPropName(Function() Me.UnitNumber))
    Me._isBuildingNumber = XmlTools.GetAttributeValueBoolean(parent, ExpTools.GetPropName(Function() Me.IsBuildingNumber))
    Me._buildingNumber = Nothing
    ' The building number is resolved only when the flag is set and the saved index falls inside
    ' BuildingNumbers; otherwise it stays Nothing.
    If Me._isBuildingNumber Then
      Dim prop_BuildingNumber As String = ExpTools.GetPropName(Function() Me.BuildingNumber)
      If XmlTools.ContainsAttribute(parent, prop_BuildingNumber) Then
        Dim buildingNumberIndex As Integer = XmlTools.GetAttributeValueInteger(parent, prop_BuildingNumber)
        If buildingNumberIndex >= 0 AndAlso _
           buildingNumberIndex < Me.BuildingNumbers.Count Then
          Me._buildingNumber = Me.BuildingNumbers.ItemAt(buildingNumberIndex)
        End If
      End If
    End If

    Me._isNonEvaluateUnit = XmlTools.GetAttributeValueBoolean(parent, ExpTools.GetPropName(Function() Me.IsNonEvaluateUnit))
    Dim prop_MaisonetteUnitDoorPosition As String
    prop_MaisonetteUnitDoorPosition = ExpTools.GetPropName(Function() Me.MaisonetteUnitDoorPosition)
    If XmlTools.ContainsAttribute(parent, prop_MaisonetteUnitDoorPosition) Then
      Me._maisonetteUnitDoorPosition = XmlTools.GetAttributeValueInteger(parent, prop_MaisonetteUnitDoorPosition)
    End If


    Dim xmlElement_MaisonetteUnitDoorPositionList As XmlElement = XmlTools.GetChildElement(parent, ExpTools.GetPropName(Function() Me.MaisonetteUnitDoorPositionList))
    If xmlElement_MaisonetteUnitDoorPositionList IsNot Nothing Then
      ' Saved entries overwrite or add to the dictionary seeded by the constructor. The size check
      ' below then reshapes it to the floor count, keeping saved values for positions that still
      ' exist. The door list is saved only for maisonettes, so other rooms keep the constructor's
      ' entry.
      For Each xmlMaisonetteUnitDoorPositionItem As XmlElement In xmlElement_MaisonetteUnitDoorPositionList.ChildNodes
        If xmlMaisonetteUnitDoorPositionItem.Name = "Item" Then
          Dim key As DiagramRoom.MaisonetteUnitDoorPositions = XmlTools.GetAttributeValueInteger(xmlMaisonetteUnitDoorPositionItem, "Key")
          If Me.MaisonetteUnitDoorPositionList.ContainsKey(key) Then
            Me.MaisonetteUnitDoorPositionList(key) = XmlTools.GetAttributeValueBoolean(xmlMaisonetteUnitDoorPositionItem, "Value")
          Else
            Me.MaisonetteUnitDoorPositionList.Add(key, XmlTools.GetAttributeValueBoolean(xmlMaisonetteUnitDoorPositionItem, "Value"))
          End If
        End If
      Next
    End If
    If Me.MaisonetteUnitDoorPositionList.Count <> Me.Floors.Count Then
      ' 復旧処理
      Me.VelifyUnitOptions("MaisonetteUnitDoorPositionList")

    End If

    ' Written to the field directly, so the IsValidUnit gate on the property does not apply while
    ' loading; the same holds for _isGatewayFloor.
    Me._isExitFloor = XmlTools.GetAttributeValueBoolean(parent, ExpTools.GetPropName(Function() Me.IsExitFloor))

    Dim xmlElement_ExitFloorList As XmlElement = XmlTools.GetChildElement(parent, ExpTools.GetPropName(Function() Me.IsExitFloorList))
    If xmlElement_ExitFloorList IsNot Nothing Then
      For Each xmlExitFloorItem As XmlElement In xmlElement_ExitFloorList.ChildNodes
        If xmlExitFloorItem.Name = "Item" Then
          Dim key As DiagramRoom.MaisonetteUnitDoorPositions = XmlTools.GetAttributeValueInteger(xmlExitFloorItem, "Key")
          If Me.IsExitFloorList.ContainsKey(key) Then
            Me.IsExitFloorList(key) = XmlTools.GetAttributeValueBoolean(xmlExitFloorItem, "Value")
          Else
            Me.IsExitFloorList.Add(key, XmlTools.GetAttributeValueBoolean(xmlExitFloorItem, "Value"))
          End If
        End If
      Next
    End If
    If Me.IsExitFloorList.Count <> Me.Floors.Count Then
      ' 復旧処理
      Me.VelifyUnitOptions("IsExitFloorList")
    End If

    Me._isGatewayFloor = XmlTools.GetAttributeValueBoolean(parent, ExpTools.GetPropName(Function() Me.IsGatewayFloor))

    Dim xmlElement_GatewayFloorList As XmlElement = XmlTools.GetChildElement(parent, ExpTools.GetPropName(Function() Me.IsGatewayFloorList))
    If xmlElement_GatewayFloorList IsNot Nothing Then
      For Each xmlGatewayFloorItem As XmlElement In xmlElement_GatewayFloorList.ChildNodes
        If xmlGatewayFloorItem.Name = "Item" Then
          Dim key As DiagramRoom.MaisonetteUnitDoorPositions = XmlTools.GetAttributeValueInteger(xmlGatewayFloorItem, "Key")
          If Me.IsGatewayFloorList.ContainsKey(key) Then
            Me.IsGatewayFloorList(key) = XmlTools.GetAttributeValueBoolean(xmlGatewayFloorItem, "Value")
          Else
            Me.IsGatewayFloorList.Add(key, XmlTools.GetAttributeValueBoolean(xmlGatewayFloorItem, "Value"))
          End If
        End If
      Next
    End If
    If Me.IsGatewayFloorList.Count <> Me.Floors.Count Then
      ' 復旧処理
      Me.VelifyUnitOptions("IsGatewayFloorList")
    End If

    Me._nonUnitRoomName = XmlTools.GetAttributeValueString(parent, ExpTools.GetPropName(Function() Me.NonUnitRoomName))
    Me._isNonFrameBorder = XmlTools.GetAttributeValueBoolean(parent, ExpTools.GetPropName(Function() Me.IsNonFrameBorder))

    Me._unitFloorArea = XmlTools.GetAttributeValueString(parent, ExpTools.GetPropName(Function() Me.UnitFloorArea))

    Dim xmlElement_BalconyAreas As XmlElement = XmlTools.GetChildElement(parent, ExpTools.GetPropName(Function() Me.BalconyAreas))
    If xmlElement_BalconyAreas IsNot Nothing Then
      ' Only keys seeded by the constructor are updated. AppendXml writes just the non-empty
      ' balcony values, so absent keys keep their empty default.
      For Each xmlBalconyAreaItem As XmlElement In xmlElement_BalconyAreas.ChildNodes
        If xmlBalconyAreaItem.Name = "Item" Then
          Dim key As BalconyAreaTypes = XmlTools.GetAttributeValueInteger(xmlBalconyAreaItem, "Key")
          If Me.BalconyAreas.ContainsKey(key) Then
            Me.BalconyAreas(key) = XmlTools.GetAttributeValueString(xmlBalconyAreaItem, "Value")
          End If
        End If
      Next
    End If


    Dim xmlElement_UnitInfos As XmlElement = XmlTools.GetChildElement(parent, ExpTools.GetPropName(Function() Me.UnitInfos))
    If xmlElement_UnitInfos IsNot Nothing Then
      ' Likewise only seeded keys are updated; since only True flags are saved, the rest stay
      ' False.
      For Each xmlUnitInfoItem As XmlElement In xmlElement_UnitInfos.ChildNodes
        If xmlUnitInfoItem.Name = "Item" Then
          Dim key As UnitInfoTypes = XmlTools.GetAttributeValueInteger(xmlUnitInfoItem, "Key")
          If Me.UnitInfos.ContainsKey(key) Then
            Me.UnitInfos(key) = XmlTools.GetAttributeValueBoolean(xmlUnitInfoItem, "Value")
          End If
        End If
      Next
    End If

    ' AppendXml writes Enabled only when it is False, so an absent attribute means True. The field
    ' is set directly, so drawing items are not updated here.
    Me._enabled = True
    If XmlTools.ContainsAttribute(parent, ExpTools.GetPropName(Function() Me.Enabled)) Then
      Me._enabled = XmlTools.GetAttributeValueBoolean(parent, ExpTools.GetPropName(Function() Me.Enabled))
    End If

    Me._livingRoomArea = XmlTools.GetAttributeValueString(parent, ExpTools.GetPropName(Function() Me.LivingRoomArea))

    Dim xmlElement_EvaluationItemSelectedStates As XmlElement = XmlTools.GetChildElement(parent, ExpTools.GetPropName(Function() Me.EvaluationItemSelectedStates))
    If xmlElement_EvaluationItemSelectedStates IsNot Nothing Then
      For Each xmlEvaluationItemSelectedStateItem As XmlElement In xmlElement_EvaluationItemSelectedStates.ChildNodes
        If xmlEvaluationItemSelectedStateItem.Name = "Item" Then
          Dim evaluationItemTypeKey As EvaluationItemTypeKeys = XmlTools.GetAttributeValueInteger(xmlEvaluationItemSelectedStateItem, "Key")
          ' Keys missing from the state collection are first added with their saved Selected
          ' value; then the collection's own LoadXml reads the same element.
          If Not EvaluationItemSelectedStates.Contains(evaluationItemTypeKey) Then
            With EvaluationItemSelectedStates.Add(evaluationItemTypeKey)
              .Selected = XmlTools.GetAttributeValueBoolean(xmlEvaluationItemSelectedStateItem, ExpTools.GetPropName(Function() .Selected))
            End With
          End If
        End If
      Next
      Me.EvaluationItemSelectedStates.LoadXml(xmlElement_EvaluationItemSelectedStates)
    End If

    Dim xmlElement_SpecificMaterials As XmlElement = XmlTools.GetChildElement(parent, ExpTools.GetPropName(Function() Me.SpecificMaterials))
    If xmlElement_SpecificMaterials IsNot Nothing Then
      ' Unlike the balcony and info readers, this loop also adds keys that were not seeded.
      For Each xmlSpecificMaterialItem As XmlElement In xmlElement_SpecificMaterials.ChildNodes
        If xmlSpecificMaterialItem.Name = "Item" Then
          Dim key As SpecificMaterialTypes = XmlTools.GetAttributeValueInteger(xmlSpecificMaterialItem, "Key")
          If Me.SpecificMaterials.ContainsKey(key) Then
            Me.SpecificMaterials(key) = XmlTools.GetAttributeValueBoolean(xmlSpecificMaterialItem, "Value")
          Else
            Me.SpecificMaterials.Add(key, XmlTools.GetAttributeValueBoolean(xmlSpecificMaterialItem, "Value"))
          End If
        End If
      Next
    End If

    Me._longTermArea = XmlTools.GetAttributeValueString(parent, ExpTools.GetPropName(Function() Me.LongTermArea))

    Dim xmlElement_MaisonetteFloors As XmlElement = XmlTools.GetChildElement(parent, ExpTools.GetPropName(Function() Me.MaisonetteFloors))
    If xmlElement_MaisonetteFloors IsNot Nothing Then
      ' Floors and areas update only seeded keys. AppendXml omits empty values, so those keys keep
      ' the empty default.
      For Each xmlMaisonetteFloorItem As XmlElement In xmlElement_MaisonetteFloors.ChildNodes
        If xmlMaisonetteFloorItem.Name = "Item" Then
          Dim key As MaisonetteTypes = XmlTools.GetAttributeValueInteger(xmlMaisonetteFloorItem, "Key")
          If Me.MaisonetteFloors.ContainsKey(key) Then
            Me.MaisonetteFloors(key) = XmlTools.GetAttributeValueString(xmlMaisonetteFloorItem, "Value")
          End If
        End If
      Next
    End If

    Dim xmlElement_MaisonetteAreas As XmlElement = XmlTools.GetChildElement(parent, ExpTools.GetPropName(Function() Me.MaisonetteAreas))
    If xmlElement_MaisonetteAreas IsNot Nothing Then
      For Each xmlMaisonetteAreaItem As XmlElement In xmlElement_MaisonetteAreas.ChildNodes
        If xmlMaisonetteAreaItem.Name = "Item" Then
          Dim key As MaisonetteTypes = XmlTools.GetAttributeValueInteger(xmlMaisonetteAreaItem, "Key")
          If Me.MaisonetteAreas.ContainsKey(key) Then
            Me.MaisonetteAreas(key) = XmlTools.GetAttributeValueString(xmlMaisonetteAreaItem, "Value")
          End If
        End If
      Next
    End If
  End Sub

  ''' <summary>
  ''' Writes the room so that LoadXml can read it back. Drawing items are saved as row and column
  ''' indexes, the per-floor lists are reshaped to Floors before saving, and several dictionaries
  ''' save only their non-default entries. Saving can therefore change the lists in memory through
  ''' VelifyUnitOptions.
  ''' </summary>
  Public Overrides Sub AppendXml(ByVal parent As XmlElement)
    MyBase.AppendXml(parent)

    ' Omitted when the room has no items, in which case LoadXml leaves DrawingItems empty.
    If Me.DrawingItems.Count <> 0 Then
      Dim xmlElement_DrawingItems As XmlElement = XmlTools.AppendElement(parent, ExpTools.GetPropName(Function() Me.DrawingItems))
      For Each drawingItem As DiagramDrawingItem In Me.DrawingItems
        Dim xmlElement_DrawingItem As XmlElement = XmlTools.AppendElement(xmlElement_DrawingItems, "Item")
        XmlTools.AppendAttribute(xmlElement_DrawingItem, "RowIndex", drawingItem.RowItem.IndexOf, True)
        XmlTools.AppendAttribute(xmlElement_DrawingItem, "ColIndex", drawingItem.IndexOf, True)
      Next
    End If
    XmlTools.AppendAttribute(parent, ExpTools.GetPropName(Function() Me.RoomType), CInt(Me.RoomType))
    XmlTools.AppendAttribute(parent, ExpTools.GetPropName(Function() Me.PlanTypeName), Me.PlanTypeName)
    XmlTools.AppendAttribute(parent, ExpTools.GetPropName(Function() Me.DerivedPlanTypeName), Me.DerivedPlanTypeName)
    XmlTools.AppendAttribute(parent, ExpTools.GetPropName(Function() Me.UnitNumber), Me.UnitNumber)
    XmlTools.AppendAttribute(parent, ExpTools.GetPropName(Function() Me.IsBuildingNumber), Me.IsBuildingNumber)
    ' The building number is written as its IndexOf only when the flag is on and one is assigned.
    ' LoadXml checks that index against BuildingNumbers.
    If Me.IsBuildingNumber AndAlso Me.BuildingNumber IsNot Nothing Then
      XmlTools.AppendAttribute(parent, ExpTools.GetPropName(Function() Me.BuildingNumber), Me.BuildingNumber.IndexOf, True)
    End If
    XmlTools.AppendAttribute(parent, ExpTools.GetPropName(Function() Me.IsNonEvaluateUnit), Me.IsNonEvaluateUnit)


    ' The door list is saved only for a maisonette 住戸, while the exit and gateway lists below are
    ' saved for every room.
    If Me.IsMaisonetteUnit Then
      If Me.MaisonetteUnitDoorPositionList.Count <> Me.Floors.Count Then
        ' 復旧処理
        Me.VelifyUnitOptions("MaisonetteUnitDoorPositionList")

      End If
      Dim xmlElement_MaisonetteUnitDoorPositionList As XmlElement = parent.OwnerDocument.CreateElement(ExpTools.GetPropName(Function() Me.MaisonetteUnitDoorPositionList))
      For Each maisonetteUnitDoorPositionItem As KeyValuePair(Of MaisonetteUnitDoorPositions, Boolean) In Me.MaisonetteUnitDoorPositionList
        ' None keys are skipped in all three per-floor lists.
        If Not maisonetteUnitDoorPositionItem.Key = DiagramRoom.MaisonetteUnitDoorPositions.None Then
          Dim xmlElement_MaisonetteUnitDoorPositionItem As XmlElement = XmlTools.AppendElement(xmlElement_MaisonetteUnitDoorPositionList, "Item")
          XmlTools.AppendAttribute(xmlElement_MaisonetteUnitDoorPositionItem, "Key", CInt(maisonetteUnitDoorPositionItem.Key))
          XmlTools.AppendAttribute(xmlElement_MaisonetteUnitDoorPositionItem, "Value", maisonetteUnitDoorPositionItem.Value)
        End If
      Next
      XmlTools.AppendElementIsChild(parent, xmlElement_MaisonetteUnitDoorPositionList)
    End If
    If Me.IsExitFloorList.Count <> Me.Floors.Count Then
      ' 復旧処理
      Me.VelifyUnitOptions("IsExitFloorList")
    End If
    Dim xmlElement_ExitFloorList As XmlElement = parent.OwnerDocument.CreateElement(ExpTools.GetPropName(Function() Me.IsExitFloorList))
    For Each exitFloorItem As KeyValuePair(Of MaisonetteUnitDoorPositions, Boolean) In Me.IsExitFloorList
      If Not exitFloorItem.Key = DiagramRoom.MaisonetteUnitDoorPositions.None Then
        Dim xmlElement_ExitFloorItem As XmlElement = XmlTools.AppendElement(xmlElement_ExitFloorList, "Item")
        XmlTools.AppendAttribute(xmlElement_ExitFloorItem, "Key", CInt(exitFloorItem.Key))
        XmlTools.AppendAttribute(xmlElement_ExitFloorItem, "Value", exitFloorItem.Value)
      End If
    Next
    XmlTools.AppendElementIsChild(parent, xmlElement_ExitFloorList)
    If Me.IsGatewayFloorList.Count <> Me.Floors.Count Then
      ' 復旧処理
      Me.VelifyUnitOptions("IsGatewayFloorList")
    End If
    Dim xmlElement_GateWayFloorList As XmlElement = parent.OwnerDocument.CreateElement(ExpTools.GetPropName(Function() Me.IsGatewayFloorList))
    For Each gateWayFloorItem As KeyValuePair(Of MaisonetteUnitDoorPositions, Boolean) In Me.IsGatewayFloorList
      If Not gateWayFloorItem.Key = DiagramRoom.MaisonetteUnitDoorPositions.None Then
        Dim xmlElement_GateWayFloorItem As XmlElement = XmlTools.AppendElement(xmlElement_GateWayFloorList, "Item")
        XmlTools.AppendAttribute(xmlElement_GateWayFloorItem, "Key", CInt(gateWayFloorItem.Key))
        XmlTools.AppendAttribute(xmlElement_GateWayFloorItem, "Value", gateWayFloorItem.Value)
      End If
    Next
    XmlTools.AppendElementIsChild(parent, xmlElement_GateWayFloorList)

    XmlTools.AppendAttribute(parent, ExpTools.GetPropName(Function() Me.NonUnitRoomName), Me.NonUnitRoomName)
    XmlTools.AppendAttribute(parent, ExpTools.GetPropName(Function() Me.IsNonFrameBorder), Me.IsNonFrameBorder)

    XmlTools.AppendAttribute(parent, ExpTools.GetPropName(Function() Me.UnitFloorArea), Me.UnitFloorArea)

    Dim xmlElement_BalconyAreas As XmlElement = parent.OwnerDocument.CreateElement(ExpTools.GetPropName(Function() Me.BalconyAreas))
    For Each balconyArea As KeyValuePair(Of BalconyAreaTypes, String) In Me.BalconyAreas
      ' Only non-empty areas are saved; on load, the missing ones come back as the constructor's
      ' empty default.
      If balconyArea.Value.Length <> 0 Then
        Dim xmlElement_balconyArea As XmlElement = XmlTools.AppendElement(xmlElement_BalconyAreas, "Item")
        XmlTools.AppendAttribute(xmlElement_balconyArea, "Key", CInt(balconyArea.Key))
        XmlTools.AppendAttribute(xmlElement_balconyArea, "Value", balconyArea.Value)
      End If
    Next
    XmlTools.AppendElementIsChild(parent, xmlElement_BalconyAreas)

    Dim xmlElement_UnitInfos As XmlElement = parent.OwnerDocument.CreateElement(ExpTools.GetPropName(Function() Me.UnitInfos))
    For Each unitInfo As KeyValuePair(Of UnitInfoTypes, Boolean) In Me.UnitInfos
      ' Only True flags are written, so the Value attribute here always reads True.
      If unitInfo.Value Then
        Dim xmlElement_UnitInfo As XmlElement = XmlTools.AppendElement(xmlElement_UnitInfos, "Item")
        XmlTools.AppendAttribute(xmlElement_UnitInfo, "Key", CInt(unitInfo.Key))
        XmlTools.AppendAttribute(xmlElement_UnitInfo, "Value", unitInfo.Value)
      End If
    Next
    XmlTools.AppendElementIsChild(parent, xmlElement_UnitInfos)

    ' Written only when False, which is why LoadXml treats an absent attribute as True.
    If Not Me.Enabled Then
      XmlTools.AppendAttribute(parent, ExpTools.GetPropName(Function() Me.Enabled), Me.Enabled, True)
    End If

    XmlTools.AppendAttribute(parent, ExpTools.GetPropName(Function() Me.LivingRoomArea), Me.LivingRoomArea)

    Dim xmlElement_EvaluationItemSelectsStates As XmlElement = parent.OwnerDocument.CreateElement(ExpTools.GetPropName(Function() Me.EvaluationItemSelectedStates))
    Me.EvaluationItemSelectedStates.AppendXml(xmlElement_EvaluationItemSelectsStates)
    XmlTools.AppendElementIsChild(parent, xmlElement_EvaluationItemSelectsStates)

    Dim xmlElement_SpecificMaterials As XmlElement = parent.OwnerDocument.CreateElement(ExpTools.GetPropName(Function() Me.SpecificMaterials))
    For Each specificMaterial As KeyValuePair(Of SpecificMaterialTypes, Boolean) In Me.SpecificMaterials
      ' Every material except none is saved, including those set to False.
      If Not specificMaterial.Key = SpecificMaterialTypes.none Then
        Dim xmlElement_SpecificMaterialItem As XmlElement = XmlTools.AppendElement(xmlElement_SpecificMaterials, "Item")
        XmlTools.AppendAttribute(xmlElement_SpecificMaterialItem, "Key", CInt(specificMaterial.Key))
        XmlTools.AppendAttribute(xmlElement_SpecificMaterialItem, "Value", specificMaterial.Value)
      End If
    Next
    XmlTools.AppendElementIsChild(parent, xmlElement_SpecificMaterials)

    XmlTools.AppendAttribute(parent, ExpTools.GetPropName(Function() Me.LongTermArea), Me.LongTermArea)

    Dim xmlElement_MaisonetteFloors As XmlElement = parent.OwnerDocument.CreateElement(ExpTools.GetPropName(Function() Me.MaisonetteFloors))
    For Each maisonetteFloor As KeyValuePair(Of MaisonetteTypes, String) In Me.MaisonetteFloors
      If maisonetteFloor.Value.Length <> 0 Then
        Dim xmlElement_MaisonetteFloor As XmlElement = XmlTools.AppendElement(xmlElement_MaisonetteFloors, "Item")
        XmlTools.AppendAttribute(xmlElement_MaisonetteFloor, "Key", CInt(maisonetteFloor.Key))
        XmlTools.AppendAttribute(xmlElement_MaisonetteFloor, "Value", maisonetteFloor.Value)
      End If
    Next
    XmlTools.AppendElementIsChild(parent, xmlElement_MaisonetteFloors)

    Dim xmlElement_MaisonetteAreas As XmlElement = parent.OwnerDocument.CreateElement(ExpTools.GetPropName(Function() Me.MaisonetteAreas))
    For Each maisonetteArea As KeyValuePair(Of MaisonetteTypes, String) In Me.MaisonetteAreas
      If maisonetteArea.Value.Length <> 0 Then
        Dim xmlElement_MaisonetteArea As XmlElement = XmlTools.AppendElement(xmlElement_MaisonetteAreas, "Item")
        XmlTools.AppendAttribute(xmlElement_MaisonetteArea, "Key", CInt(maisonetteArea.Key))
        XmlTools.AppendAttribute(xmlElement_MaisonetteArea, "Value", maisonetteArea.Value)
      End If
    Next
    XmlTools.AppendElementIsChild(parent, xmlElement_MaisonetteAreas)
  End Sub

#End Region


  ''' <summary>
  ''' Reshapes one of the three per-floor dictionaries, chosen by name, to the key layout for the
  ''' current floor count, keeping each surviving key's value. Missing keys default to True for 下階玄関
  ''' and False for the rest, in all three lists. Example: {下階玄関: False, 中間階玄関: True, 上階玄関: False}
  ''' on a room now spanning four floors becomes {下階玄関: False, 中間階玄関1: False, 中間階玄関2: False, 上階玄関:
  ''' False}, since the four-floor layout has no 中間階玄関 key.
  ''' </summary>
  Private Sub VelifyUnitOptions(ByVal DictName As String)
    Dim tempDictionary As New Dictionary(Of MaisonetteUnitDoorPositions, Boolean)
    Dim currentDictionary As New Dictionary(Of MaisonetteUnitDoorPositions, Boolean)

    ' An unknown name leaves currentDictionary as the fresh local dictionary, so no list of the
    ' room is changed.
    Select Case DictName
      Case "MaisonetteUnitDoorPositionList"
        currentDictionary = Me.MaisonetteUnitDoorPositionList
      Case "IsExitFloorList"
        currentDictionary = Me.IsExitFloorList
      Case "IsGatewayFloorList"
        currentDictionary = Me.IsGatewayFloorList
    End Select

    ' The old entries are copied out first because the live dictionary is cleared and refilled in
    ' place, which keeps the object that the properties return.
    For Each optionItem As KeyValuePair(Of MaisonetteUnitDoorPositions, Boolean) In currentDictionary
      tempDictionary.Add(optionItem.Key, optionItem.Value)
    Next
    currentDictionary.Clear()

    ' Floor counts of 0 or above 4 match no case and leave the cleared dictionary empty. The Reset
    ' methods differ here: they give 0 floors one 下階玄関 entry.
    Select Case Me.Floors.Count
      Case 1
        If tempDictionary.ContainsKey(MaisonetteUnitDoorPositions.下階玄関) Then
          currentDictionary.Add(MaisonetteUnitDoorPositions.下階玄関, tempDictionary(MaisonetteUnitDoorPositions.下階玄関))
        Else
          currentDictionary.Add(MaisonetteUnitDoorPositions.下階玄関, True)
        End If

      Case 2
        If tempDictionary.ContainsKey(MaisonetteUnitDoorPositions.下階玄関) Then
          currentDictionary.Add(MaisonetteUnitDoorPositions.下階玄関, tempDictionary(MaisonetteUnitDoorPositions.下階玄関))
        Else
          currentDictionary.Add(MaisonetteUnitDoorPositions.下階玄関, True)
        End If
        If tempDictionary.ContainsKey(MaisonetteUnitDoorPositions.上階玄関) Then
          currentDictionary.Add(MaisonetteUnitDoorPositions.上階玄関, tempDictionary(MaisonetteUnitDoorPositions.上階玄関))
        Else
          currentDictionary.Add(MaisonetteUnitDoorPositions.上階玄関, False)
        End If
      Case 3
        If tempDictionary.ContainsKey(MaisonetteUnitDoorPositions.下階玄関) Then
          currentDictionary.Add(MaisonetteUnitDoorPositions.下階玄関, tempDictionary(MaisonetteUnitDoorPositions.下階玄関))
        Else
          currentDictionary.Add(MaisonetteUnitDoorPositions.下階玄関, True)
        End If
        If tempDictionary.ContainsKey(MaisonetteUnitDoorPositions.中間階玄関) Then
          currentDictionary.Add(MaisonetteUnitDoorPositions.中間階玄関, tempDictionary(MaisonetteUnitDoorPositions.中間階玄関))
        Else
          currentDictionary.Add(MaisonetteUnitDoorPositions.中間階玄関, False)
        End If
        If tempDictionary.ContainsKey(MaisonetteUnitDoorPositions.上階玄関) Then
          currentDictionary.Add(MaisonetteUnitDoorPositions.上階玄関, tempDictionary(MaisonetteUnitDoorPositions.上階玄関))
        Else
          currentDictionary.Add(MaisonetteUnitDoorPositions.上階玄関, False)
        End If

      Case 4
        If tempDictionary.ContainsKey(MaisonetteUnitDoorPositions.下階玄関) Then
          currentDictionary.Add(MaisonetteUnitDoorPositions.下階玄関, tempDictionary(MaisonetteUnitDoorPositions.下階玄関))
        Else
          currentDictionary.Add(MaisonetteUnitDoorPositions.下階玄関, True)
        End If
        If tempDictionary.ContainsKey(MaisonetteUnitDoorPositions.中間階玄関1) Then
          currentDictionary.Add(MaisonetteUnitDoorPositions.中間階玄関1, tempDictionary(MaisonetteUnitDoorPositions.中間階玄関1))
        Else
          currentDictionary.Add(MaisonetteUnitDoorPositions.中間階玄関1, False)
        End If
        If tempDictionary.ContainsKey(MaisonetteUnitDoorPositions.中間階玄関2) Then
          currentDictionary.Add(MaisonetteUnitDoorPositions.中間階玄関2, tempDictionary(MaisonetteUnitDoorPositions.中間階玄関2))
        Else
          currentDictionary.Add(MaisonetteUnitDoorPositions.中間階玄関2, False)
        End If
        If tempDictionary.ContainsKey(MaisonetteUnitDoorPositions.上階玄関) Then
          currentDictionary.Add(MaisonetteUnitDoorPositions.上階玄関, tempDictionary(MaisonetteUnitDoorPositions.上階玄関))
        Else
          currentDictionary.Add(MaisonetteUnitDoorPositions.上階玄関, False)
        End If

    End Select

  End Sub
End Class
End Namespace
