' Group represents one group of diagram rooms together with a dictionary of numbered text values,
' a creation status, a summary and an editable flag. Import copies another group's data, looking
' up each room again in this document's room collection. AppendXml writes the values as
' "Value<key>" attributes and the rooms as "Units<n>" attributes, and LoadXml reads them back.
' Number is the group's position in its owner collection plus one, and GroupColor depends on
' Number. Activate makes this group the owner collection's active group, which in turn moves the
' document's edit target to it.
Imports System.ComponentModel
Imports System.Drawing
Imports Belsara.Utilitys
Imports Belsara.BaseCollections


Namespace Belsara.DocumentObjects

    Public Class Group
        Inherits DocumentDataCountKeyObjectItemBase(Of GroupCollection, Group)
#Region "定数"
        ''' <summary>
        ''' Prefix for the data attribute names. LoadXml strips exactly this many characters to
        ''' recover the integer key, so "Value12" becomes key 12.
        ''' </summary>
        Private Const _valueHeader As String = "Value"
        ''' <summary>
        ''' Prefix for the room attribute names. On load only the attribute value (the room key) is
        ''' read and the name is ignored.
        ''' </summary>
        Private Const _unitsHeader As String = "Units"
#End Region
#Region "変数"
        Private _dataDictionary As Dictionary(Of Integer, String) = Nothing
        Private _modifyReasons As GroupModifyReasonCollection = Nothing
        ''' <summary>
        ''' Rooms belonging to this group, kept without duplicates by AddRooms and LoadXml.
        ''' </summary>
        Private _unitList As List(Of ZALLALOR.DiagramRoom) = Nothing
        ''' <summary>
        ''' Held only in memory: neither Import nor the XML methods touch it.
        ''' </summary>
        Private _tag As Object = Nothing
        Private _arrangedGroupNumber As Integer = 0
        Private _fixed As Boolean = False
        Private _status As GroupCreationTypeKeys = GroupCreationTypeKeys.None

        Private _summary As String = ""
        Private _editable As Boolean = True
        Private _renameSummaryFlag As Boolean = False
#End Region
#Region "コンストラクタ"
        ''' <summary>
        ''' ownerCollection must not be Nothing, because its Document is used to build the
        ''' modify-reason collection.
        ''' </summary>
        Public Sub New(ByVal ownerCollection As GroupCollection, ByVal key As Integer)
            MyBase.New(ownerCollection, key)
            _dataDictionary = New Dictionary(Of Integer, String)
            _unitList = New List(Of ZALLALOR.DiagramRoom)
            _modifyReasons = New GroupModifyReasonCollection(ownerCollection.Document)
        End Sub
#End Region
#Region "メソッド"
        ''' <summary>
        ''' Replaces units and data with the source's, but rooms are resolved by
        ''' BuildingNumberIncludedUnitNumber in this document's DiagramRoot. Source rooms with no
        ''' match are silently dropped, so the copy can hold fewer rooms than the source.
        ''' </summary>
        Public Overrides Sub Import(ByVal item As Group)
            MyBase.Import(item)
            _summary = item.Summary
            _status = item.Status
            _fixed = item.Fixed
            _arrangedGroupNumber = item.ArrangedGroupNumber
            _editable = item.Editable
            'UnitList
            _unitList.Clear()
            For Each unit As ZALLALOR.DiagramRoom In item.UnitList
                If _ownerCollection.Document.DiagramRoot.Rooms.Contains(unit.BuildingNumberIncludedUnitNumber) Then
                    _unitList.Add(_ownerCollection.Document.DiagramRoot.Rooms.Find(unit.BuildingNumberIncludedUnitNumber))
                End If
            Next
            'DataDictionary
            _dataDictionary.Clear()
            For Each descriptionData In item.DataDictionary
                _dataDictionary.Add(descriptionData.Key, descriptionData.Value)
            Next
        End Sub 'Import
        ''' <summary>
        ''' With resetFlag True (the default) the list is emptied first. Otherwise the new rooms are
        ''' appended. Rooms already present are skipped, so passing r1, r1 adds r1 once.
        ''' </summary>
        Public Sub AddRooms(ByVal selectedValidUnits() As ZALLALOR.DiagramRoom, Optional ByVal resetFlag As Boolean = True)
            If resetFlag = True Then
                _unitList.Clear()
            End If
            For Each unit As ZALLALOR.DiagramRoom In selectedValidUnits
                If _unitList.Contains(unit) = False Then
                    _unitList.Add(unit)
                End If
            Next
        End Sub
        ''' <summary>
        ''' Maps the document's project file mode to the matching creation type. With no owner
        ''' collection the status falls back to 新規設計. A mode not listed leaves the status unchanged.
        ''' </summary>
        Public Sub SetActiveStatus()
            If _ownerCollection IsNot Nothing Then
                Select Case _ownerCollection.Document.Properties.ProjectFileMode
                    Case ProjectFileModeKeys.新規
                        _status = GroupCreationTypeKeys.新規設計
                    Case ProjectFileModeKeys.変更
                        _status = GroupCreationTypeKeys.変更設計
                    Case ProjectFileModeKeys.建設
                        _status = GroupCreationTypeKeys.建設評価
                    Case ProjectFileModeKeys.変更建設
                        _status = GroupCreationTypeKeys.変更建設
                End Select
            Else
                _status = GroupCreationTypeKeys.新規設計
            End If
        End Sub
        ''' <summary>
        ''' Joins the distinct PlanTypeName values in list order. Rooms with types A, B, A give
        ''' "A,B", and an empty list gives "".
        ''' </summary>
        Public Function GetIncludedUnitsTypeName() As String
            Dim unitTypeList As New List(Of String)
            Dim unitTypeName As String = ""

            For Each target In _unitList
                If unitTypeList.Contains(target.PlanTypeName) = False Then
                    unitTypeList.Add(target.PlanTypeName)
                    If unitTypeName.Length > 0 Then unitTypeName &= ","
                    unitTypeName &= target.PlanTypeName
                End If
            Next
            Return unitTypeName
        End Function
#End Region
#Region "プロパティ"
        Public Property Status As GroupCreationTypeKeys
            Get
                Return _status
            End Get
            Set(ByVal value As GroupCreationTypeKeys)
                _status = value
            End Set
        End Property

        Public ReadOnly Property UnitList As List(Of ZALLALOR.DiagramRoom)
            Get
                Return _unitList
            End Get
        End Property
        Public ReadOnly Property DataDictionary As Dictionary(Of Integer, String)
            Get
                Return _dataDictionary
            End Get
        End Property
        Public ReadOnly Property ModifyReasons As GroupModifyReasonCollection
            Get
                Return _modifyReasons
            End Get
        End Property
        ''' <summary>
        ''' Derived from position rather than stored, so it changes when groups ahead of this one
        ''' are removed or reordered. An IndexOf of 0 gives Number 1.
        ''' </summary>
        Public ReadOnly Property Number As Integer
            Get
                Return MyBase.IndexOf + 1
            End Get
        End Property
        Public Property Editable As Boolean
            Get
                Return _editable
            End Get
            Set(value As Boolean)
                _editable = value
            End Set
        End Property
        ''' <summary>
        ''' Shadows hides the base Clear, so only calls made through a Group-typed reference reach
        ''' it. Summary, status and flags are kept.
        ''' </summary>
        Public Overridable Shadows Sub Clear()
            _unitList.Clear()
            _dataDictionary.Clear()
            _modifyReasons.Clear()
        End Sub
        Public Property ArrangedGroupNumber As Integer
            Get
                Return _arrangedGroupNumber
            End Get
            Set(value As Integer)
                _arrangedGroupNumber = value
            End Set
        End Property
        Public Property Fixed As Boolean
            Get
                Return _fixed
            End Get
            Set(value As Boolean)
                _fixed = value
            End Set
        End Property
        ''' <summary>
        ''' Joins the values in the dictionary's enumeration order with commas, ignoring keys. For
        ''' example {1:"x", 3:"y"} gives "x,y".
        ''' </summary>
        Public Function GetCombinedGroupData() As String
            Dim text As String = ""
            For Each itemItem As KeyValuePair(Of Integer, String) In _dataDictionary
                If text.Length > 0 Then text &= ","
                text &= itemItem.Value
            Next
            Return text
        End Function
        ''' <summary>
        ''' The color is keyed by Number, so a group takes a different color when its position
        ''' changes. SystemColors.ControlText is used when the config has no entry.
        ''' </summary>
        Public ReadOnly Property GroupColor As Color
            Get
                If _ownerCollection.Root.AppConfig.GroupColorInformations.ContainsKey(Number) Then
                    Return _ownerCollection.Root.AppConfig.GroupColorInformations(Number).DisplayColor
                Else
                    Return SystemColors.ControlText
                End If
            End Get
        End Property
        Public Property Summary As String
            Get
                Return _summary
            End Get
            Set(ByVal value As String)
                _summary = value
            End Set
        End Property
        Public Property Tag As Object
            Get
                Return _tag
            End Get
            Set(ByVal value As Object)
                _tag = value
            End Set
        End Property
        Public Property RenameSummaryFlag As Boolean
            Get
                Return _renameSummaryFlag
            End Get
            Set(ByVal value As Boolean)
                _renameSummaryFlag = value
            End Set
        End Property

#End Region
#Region "メソッド"
        Public Sub Activate()
            MyBase._ownerCollection.ActiveGroup = Me
        End Sub
        ''' <summary>記載事項辞書が一致しているかどうか？</summary>
        ''' <param name="cancelKeys">比較を行わない項目のキー</param>
        Public Overridable Function EqualDataDictionary(target As Group, Optional cancelKeys As List(Of Integer) = Nothing) As Boolean
            Dim result As Boolean = True
            ' Different counts cannot match, so the key-by-key checks are skipped.
            If DataDictionary.Count <> target.DataDictionary.Count Then
                result = False
            Else
                Dim masterKeys As New List(Of Integer)
                For Each data As KeyValuePair(Of Integer, String) In DataDictionary
                    masterKeys.Add(data.Key)
                    If cancelKeys Is Nothing OrElse cancelKeys.Contains(data.Key) = False Then
                        If target.DataDictionary.ContainsKey(data.Key) Then
                            If data.Value <> target.DataDictionary(data.Key) Then
                                result = False
                                Exit For
                            End If
                        Else
                            result = False
                            Exit For
                        End If
                    End If
                Next
                ' The first loop only checks this group's keys. This pass catches target keys this
                ' group lacks.
                For Each data As KeyValuePair(Of Integer, String) In target.DataDictionary
                    If masterKeys.Contains(data.Key) = False Then
                        result = False
                        Exit For
                    End If
                Next
            End If
            Return result
        End Function
        Public Overrides Function ToString() As String
            ' Produces text such as "2<TAB>North" for list display.
            Return Number.ToString & vbTab & Summary
        End Function

        ''' <summary>
        ''' Writes the attributes onto the same element as the base class, then adds Values and
        ''' Units child elements, then the modify reasons.
        ''' </summary>
        Overrides Sub AppendXml(ByVal parent As System.Xml.XmlElement)
            MyBase.AppendXml(parent)

            'Summary
            XmlTools.AppendAttribute(parent, "Summary", _summary)

            'Status
            XmlTools.AppendAttribute(parent, "Status", CInt(_status).ToString)

            'Editable
            XmlTools.AppendAttribute(parent, "Editable", _editable.ToString)

            'Values の追加
            Dim valuesNode As Xml.XmlElement = XmlTools.AppendElement(parent, Document.XmlNodeName.Values)
            'value
            For Each dataItem As KeyValuePair(Of Integer, String) In _dataDictionary
                XmlTools.AppendAttribute(valuesNode, _valueHeader & dataItem.Key.ToString, dataItem.Value)
            Next
            'Units の追加
            Dim unitsNode As Xml.XmlElement = XmlTools.AppendElement(parent, Document.XmlNodeName.Units)
            For Each unit In _unitList
                ' The attribute name comes from the room's own position plus one, and the value is
                ' its key. A room at IndexOf 2 with Key 17 is written as Units3="17".
                XmlTools.AppendAttribute(unitsNode, _unitsHeader & (unit.IndexOf + 1).ToString, unit.Key.ToString)
            Next
            'ModifyReasons
            _modifyReasons.AppendXml(parent)
        End Sub
        ''' <summary>
        ''' Adds to the existing dictionary and room list without clearing them first.
        ''' </summary>
        Public Overrides Sub LoadXml(ByVal parent As Xml.XmlElement)
            MyBase.LoadXml(parent)

            'Summary
            _summary = XmlTools.GetAttributeValue(parent, "Summary", "")
            'Status
            '2016.11.8以前のデータとの互換のため、0の場合は新規設計とみなす。
            _status = XmlTools.GetAttributeValueInteger(parent, "Status")
            ' A stored 0, or a value equal to None, is treated as 新規設計.
            If _status = 0 Or _status = GroupCreationTypeKeys.None Then
                _status = GroupCreationTypeKeys.新規設計
            End If
            'DataEditable
            Dim attributeText As String = XmlTools.GetAttributeValue(parent, "Editable", "")
            If attributeText.Length = 0 Then
                '2018.4.12以前のデータとの互換のため、
                '属性値が存在しない場合、編集可能とみなす。
                _editable = True
            Else
                ' TryParse sets the output to False when parsing fails, so the value is reset to
                ' True afterwards.
                If Boolean.TryParse(attributeText, _editable) = False Then
                    '変換ができない場合は編集可能とみなす
                    _editable = True
                End If
            End If
            'Values
            'DataDictionary
            Dim valuesNode As Xml.XmlElement = XmlTools.GetChildElement(parent, Document.XmlNodeName.Values)
            For Each valueItem As Xml.XmlAttribute In valuesNode.Attributes
                ' Drops the "Value" prefix from the attribute name, so "Value12" gives key 12. A
                ' name whose remainder is not numeric makes the CType conversion throw.
                Dim key As Integer = CType(valueItem.Name.Substring(_valueHeader.Length), Integer)
                _dataDictionary.Add(key, valueItem.Value)
            Next

            'Units の読込
            Dim unitsNode As Xml.XmlElement = XmlTools.GetChildElement(parent, Document.XmlNodeName.Units)
            For Each unitItem As Xml.XmlAttribute In unitsNode.Attributes
                Dim unitKey As Integer = CType(unitItem.Value, Integer)
                ' Room keys that are not in DiagramRoot.Rooms are skipped. A room that is already
                ' listed is not added again.
                If _ownerCollection.Document.DiagramRoot.Rooms.Contains(unitKey) Then
                    Dim target As ZALLALOR.DiagramRoom = _ownerCollection.Document.DiagramRoot.Rooms(unitKey)
                    If _unitList.Contains(target) = False Then _unitList.Add(target)
                End If
            Next
            'ModifyReasons
            _modifyReasons.LoadXml(parent)
        End Sub

#End Region
    End Class

End Namespace
