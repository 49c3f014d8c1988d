' GroupDocumentBase is a document section whose values are stored per group instead of in one
' dictionary. BaseGetValue, BaseTryGetValue, BaseSetValue and BaseRemoveValue all work on
' _destGroup. That field follows the collection's active group through the ActiveGroupChanged
' handler, so a group must be activated before any value access. AppendXml and LoadXml save the
' groups and a two-level description table. After loading, the Grouping hook lets subclasses
' rebuild group numbering, which is not saved.
Imports System.Xml
Imports Belsara.Utilitys
Imports System.ComponentModel
Namespace Belsara.DocumentObjects
    Public MustInherit Class GroupDocumentBase
        Inherits SimpleDocumentBase
#Region "イベント"
        Public Event ActiveGroupChanged()
#End Region
#Region "変数"

        ''' <summary>
        ''' WithEvents lets the class handle the collection's ActiveGroupChanged event and keep
        ''' _destGroup in step.
        ''' </summary>
        Private WithEvents _groups As GroupCollection = Nothing
        ''' <summary>
        ''' The group that value reads and writes go to. It is set by the event handler or directly
        ''' through DestGroup.
        ''' </summary>
        Private _destGroup As Group = Nothing
#End Region
#Region "コンストラクタ"
        Public Sub New(ByVal document As Document)
            MyBase.New(document)
            _groups = New GroupCollection(_document)
        End Sub
#End Region
#Region "プロパティ"
        Public Property ActiveGroup As Group
            Get
                Return _groups.ActiveGroup
            End Get
            Set(ByVal value As Group)
                ' Setting Nothing raises no collection event, so _destGroup keeps the previous
                ' group. A group outside the collection is ignored.
                If value Is Nothing Then
                    _groups.ActiveGroup = Nothing
                ElseIf _groups.Contains(value) Then
                    value.Activate()
                End If
            End Set
        End Property
        ''' <summary>
        ''' Requires an active group. With none set, reading Key on Nothing throws.
        ''' </summary>
        Public ReadOnly Property ActiveGroupKey As Integer
            Get
                Return ActiveGroup.Key
            End Get
        End Property
        ''' <summary>
        ''' Returns the section's own dictionary, not the active group's. Per-group values are in
        ''' Group.DataDictionary.
        ''' </summary>
        Overrides ReadOnly Property DataDictionary() As Dictionary(Of Integer, String)
            Get
                Return _dataDictionary
            End Get
        End Property
        ''' <summary>
        ''' Each source group is appended as a new group with a key from Groups.Add(), then its data
        ''' is copied. Groups already here are kept. The description table is replaced by a copy
        ''' whose inner dictionaries are new objects, so later edits to one document do not reach
        ''' the other.
        ''' </summary>
        Public Overrides Sub Import(ByVal source As SimpleDocumentBase)
            With CType(source, GroupDocumentBase)
                For Each aGroup In .Groups
                    Dim Sectiongroup As Group = CType(Groups.Add(), Group)
                    Sectiongroup.Import(aGroup)
                Next
            End With
            'desc
            'Import
            _descriptions.Clear()
            For Each iKVP As KeyValuePair(Of DescriptionGroupKeys, Dictionary(Of DescriptionItemKeys, String)) In source.Descriptions
                Dim newDesc As New Dictionary(Of DescriptionItemKeys, String)
                _descriptions.Add(iKVP.Key, newDesc)
                For Each iSubKVP As KeyValuePair(Of DescriptionItemKeys, String) In iKVP.Value
                    newDesc.Add(iSubKVP.Key, iSubKVP.Value)
                Next
            Next

        End Sub
        ''' <summary>
        ''' Clears only the active group's values and requires an active group.
        ''' </summary>
        Public Overrides Sub Clear()
            'Active グループのデータをクリア
            ActiveGroup.DataDictionary.Clear()
        End Sub
        Overridable ReadOnly Property Groups As GroupCollection
            Get
                Return _groups
            End Get
        End Property
        ''' <summary>
        ''' Returns the first group, in collection order, whose UnitList holds the room, or Nothing
        ''' if no group does.
        ''' </summary>
        Public Function FindRoom(ByVal room As ZALLALOR.DiagramRoom) As Group
            Dim group As Group = Nothing
            For Each itemItem As Group In _groups
                If itemItem.UnitList.Contains(room) Then
                    group = itemItem
                    Exit For
                End If
            Next
            Return group
        End Function
        ''' <summary>
        ''' Child elements are handled by name. Groups are created under their stored key and then
        ''' filled. Description entries are added into _descriptions(key), which expects an entry
        ''' for each stored group key to exist already.
        ''' </summary>
        Overrides Sub LoadXml(ByVal parent As XmlElement)
            Dim childNode As XmlElement
            Dim numberStr As String
            Dim group As Group
            Dim keyValue As Integer
            'グループ
            For Each childNode In parent.ChildNodes
                'ノードの種類
                numberStr = childNode.Name
                Select Case numberStr
                    'グループ
                    Case Document.XmlNodeName.Groups
                        For Each targetElement As Xml.XmlElement In childNode.ChildNodes
                            'キーの取得
                            keyValue = CType(targetElement.GetAttribute(_keyHeader), Integer)
                            'グループの取得・追加
                            group = _groups.Add(keyValue)
                            group.LoadXml(targetElement)
                        Next
                        '記載事項
                    Case Document.XmlNodeName.記載図書
                        Dim key As DescriptionGroupKeys
                        For Each targetElement As Xml.XmlElement In childNode.ChildNodes
                            key = CType(targetElement.GetAttribute(_keyHeader), Integer)
                            For Each keyNode As Xml.XmlAttribute In targetElement.Attributes
                                If keyNode.Name = _keyHeader Then Continue For
                                ' The attribute name without its _valueHeader prefix is the item
                                ' key. An element keyed 2 with an attribute named _valueHeader &
                                ' "7" adds item 7 under group 2.
                                Dim skey As DescriptionItemKeys = CType(keyNode.Name.Substring(_valueHeader.Length), Integer)
                                _descriptions(key).Add(skey, keyNode.Value)
                            Next
                        Next
                End Select
            Next
            ' グループ番号の整理は保存されないので、読み込んだ設計内容から求め直す
            Grouping()
        End Sub
        ''' <summary>
        ''' Writes the Groups element, then one _descriptionHeader element per description group,
        ''' with the group key as an attribute and each item as a prefix-plus-number attribute. This
        ''' mirrors LoadXml's parsing.
        ''' </summary>
        Overrides Sub AppendXml(ByVal parent As XmlElement)
            'Groups
            Dim groupsElement = XmlTools.AppendElement(parent, Document.XmlNodeName.Groups)
            _groups.AppendXml(groupsElement)
            '記載事項
            Dim descEL As XmlElement
            descEL = XmlTools.AppendElement(parent, Document.XmlNodeName.記載図書)
            For Each iKVP As KeyValuePair(Of DescriptionGroupKeys, Dictionary(Of DescriptionItemKeys, String)) In _descriptions
                Dim anElement As XmlElement = XmlTools.AppendElement(descEL, _descriptionHeader)
                XmlTools.AppendAttribute(anElement, _keyHeader, CInt(iKVP.Key).ToString)
                For Each iSubKVP As KeyValuePair(Of DescriptionItemKeys, String) In iKVP.Value
                    XmlTools.AppendAttribute(anElement, _valueHeader & CInt(iSubKVP.Key).ToString, iSubKVP.Value)
                Next
            Next

        End Sub
        Property DestGroup As Group
            Get
                Return _destGroup
            End Get
            Set(ByVal value As Group)
                _destGroup = value
            End Set
        End Property

        ''' <summary>
        ''' Does nothing here. Subclasses override it to rebuild group numbering, and LoadXml calls
        ''' it after every load.
        ''' </summary>
        Overridable Sub Grouping()

        End Sub

        ''' <summary>
        ''' TryGetValue leaves value as Nothing on a miss, so it is reset to "". A missing key
        ''' therefore reads as an empty string.
        ''' </summary>
        Overrides Function BaseGetValue(ByVal key As Integer) As String
            Dim value As String = ""
            If _destGroup.DataDictionary.TryGetValue(key, value) = False Then
                value = ""
            End If
            Return value
        End Function
        Overrides Function BaseTryGetValue(ByVal key As Integer, ByRef value As String) As Boolean
            Return _destGroup.DataDictionary.TryGetValue(key, value)
        End Function
        ''' <summary>
        ''' An empty value after CutLastCRLF removes the key rather than storing "". Stored values
        ''' are therefore never empty, which keeps BaseGetValue's "" meaning "absent".
        ''' </summary>
        Overrides Sub BaseSetValue(ByVal key As Integer, ByVal value As String)
            With _destGroup.DataDictionary
                value = CutLastCRLF(value)
                If value.Length > 0 Then
                    If .ContainsKey(key) Then .Item(key) = value _
                    Else .Add(key, value)
                Else
                    If .ContainsKey(key) Then .Remove(key)
                End If
            End With
        End Sub
        Overrides Sub BaseRemoveValue(ByVal key As Integer)
            With _destGroup.DataDictionary
                If .ContainsKey(key) Then .Remove(key)
            End With
        End Sub
#End Region

        ''' <summary>
        ''' Moves the value target to the newly active group before any listener runs. The
        ''' document-level event is held back while PrintingFlg is set.
        ''' </summary>
        Private Sub _groups_ActiveGroupChanged(sender As Object, e As EventArgs) Handles _groups.ActiveGroupChanged
            _destGroup = _groups.ActiveGroup
            If PrintingFlg = False Then RaiseEvent ActiveGroupChanged()
        End Sub
    End Class


End Namespace
