' Represents one entry in the document's list of room changes. It ties a room from the backup
' layout (PreviousRoom) to one in the current layout (CurrentRoom), with a status, a two-part
' delivery number, the work pages the entry affects and links to other entries. The owning
' ModifyRoomCollection holds all entries. On save, related entries are written as keys. On load,
' those keys are only gathered into RelationInfo as a comma-separated list, and the collection
' turns them back into RelatedModifyRooms once every entry exists. GetOriginalPreviousRoom follows
' those links upward to the backup room an entry descends from.
Imports Belsara.BaseCollections
Imports Belsara.FixedDataObjects
Imports Belsara.Utilitys
Imports System.Xml
Imports ZALLALOR

Namespace Belsara.DocumentObjects
    Public Class ModifyRoom
        Inherits DocumentDataCountKeyObjectItemBase(Of ModifyRoomCollection, ModifyRoom)

        Private Const _valueHeader As String = "Value"
        ''' <summary>
        ''' Prefix for attribute names under the Units element, giving names such as Unit1 and
        ''' Unit2.
        ''' </summary>
        Private Const _unitsHeader As String = "Unit"
        ''' <summary>
        ''' Prefix for attribute names under the Items element, numbered from Item1 in list order.
        ''' </summary>
        Private Const _itemsHeader As String = "Item"

        Private _tag As Object = Nothing
        Private _baseRoomKey As Integer = 0
        Private _status As ModifyRoomStatusKeys = ModifyRoomStatusKeys.None
        ''' <summary>
        ''' Other entries linked to this one; created empty in the constructor and filled by Import
        ''' or by the collection's RefreshRelations.
        ''' </summary>
        Private _relatedModifyRooms As List(Of ModifyRoom) = Nothing
        ''' <summary>
        ''' The two halves of the delivery number; the setters strip the joining hyphen so
        ''' DeliveryNumber can insert exactly one between them.
        ''' </summary>
        Private _deliveryNumber_High As String = ""
        Private _deliveryNumber_Low As String = ""
        Private _connectedDiagramRoom As DiagramRoom = Nothing
        Private _currentRoom As DiagramRoom = Nothing
        Private _previousRoom As DiagramRoom = Nothing
        Private _modifyItems As List(Of WorkPageKeys) = Nothing
        ''' <summary>
        ''' Comma-separated keys of related entries as read by LoadXml, kept as text because the
        ''' referenced entries may not be loaded yet.
        ''' </summary>
        Private _relationInfo As String = ""

        ''' <summary>
        ''' Both lists are created here, so Import, LoadXml and callers can add to them straight
        ''' away.
        ''' </summary>
        Public Sub New(ByVal ownerCollection As ModifyRoomCollection, ByVal key As Integer)
            MyBase.New(ownerCollection, key)

            _relatedModifyRooms = New List(Of ModifyRoom)
            _modifyItems = New List(Of WorkPageKeys)
        End Sub

        Public Property ConnectedDiagramRoom As DiagramRoom
            Get
                Return _connectedDiagramRoom
            End Get
            Set(ByVal value As DiagramRoom)
                _connectedDiagramRoom = value
            End Set
        End Property

        Public Property CurrentRoom As DiagramRoom
            Get
                Return _currentRoom
            End Get
            Set(ByVal value As DiagramRoom)
                _currentRoom = value
            End Set
        End Property

        Public Property PreviousRoom As DiagramRoom
            Get
                Return _previousRoom
            End Get
            Set(ByVal value As DiagramRoom)
                _previousRoom = value
            End Set
        End Property

        ''' <summary>
        ''' Exposes the live list, so a caller's changes alter this entry's links directly and are
        ''' what AppendXml writes.
        ''' </summary>
        Public ReadOnly Property RelatedModifyRooms As List(Of ModifyRoom)
            Get
                Return _relatedModifyRooms
            End Get
        End Property

        Public Property BaseRoomKey As Integer
            Get
                Return _baseRoomKey
            End Get
            Set(ByVal value As Integer)
                _baseRoomKey = value
            End Set
        End Property

        Public Property Status As ModifyRoomStatusKeys
            Get
                Return _status
            End Get
            Set(ByVal value As ModifyRoomStatusKeys)
                _status = value
            End Set
        End Property

        ''' <summary>
        ''' Joins the halves with one hyphen when either is non-empty. High "12" and Low "3" give
        ''' "12-3"; High "12" with an empty Low gives "12-"; both empty give "" rather than "-".
        ''' </summary>
        Public ReadOnly Property DeliveryNumber As String
            Get
                If (_deliveryNumber_High.Length > 0 Or _deliveryNumber_Low.Length > 0) Then
                    Return _deliveryNumber_High & "-" & _deliveryNumber_Low
                Else
                    Return ""
                End If
            End Get
        End Property

        Public Property DeliveryNumber_High As String
            Get
                Return _deliveryNumber_High
            End Get
            Set(ByVal value As String)
                _deliveryNumber_High = value
                ' Only a value longer than one character loses a trailing hyphen: "12-" becomes
                ' "12", while a lone "-" is kept.
                If (_deliveryNumber_High.Length > 1) Then
                    If (_deliveryNumber_High.Substring(_deliveryNumber_High.Length - 1, 1) = "-") Then
                        _deliveryNumber_High = _deliveryNumber_High.Substring(0, _deliveryNumber_High.Length - 1)
                    End If
                End If
            End Set
        End Property

        Public Property DeliveryNumber_Low As String
            Get
                Return _deliveryNumber_Low
            End Get
            Set(ByVal value As String)
                _deliveryNumber_Low = value
                ' Mirror of the High setter for a leading hyphen: "-3" becomes "3", and a lone "-"
                ' is kept.
                If (_deliveryNumber_Low.Length > 1) Then
                    If (_deliveryNumber_Low.Substring(0, 1) = "-") Then
                        _deliveryNumber_Low = _deliveryNumber_Low.Substring(1)
                    End If
                End If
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

        ''' <summary>
        ''' Work pages touched by this entry; ModifyRoomCollection.Contains and
        ''' GetFirstValidWorkPageCommand search these lists across all entries.
        ''' </summary>
        Public ReadOnly Property ModifyItems As List(Of WorkPageKeys)
            Get
                Return _modifyItems
            End Get
        End Property

        ''' <summary>
        ''' Set only by LoadXml, so for entries built in memory it stays empty and RefreshRelations
        ''' leaves their link list empty.
        ''' </summary>
        Public ReadOnly Property RelationInfo As String
            Get
                Return _relationInfo
            End Get
        End Property

        ''' <summary>履歴台帳に印字するかの判断</summary>
        ''' <value>履歴台帳に異動情報を記載可能な場合True</value>
        ''' <returns>True:印字事項の記載が有効</returns>
        Public ReadOnly Property IsValid As Boolean
            Get
                ' Uses the same four statuses that ModifyRoomCollection.ValidUnits counts; any
                ' other status, including the default None, gives False.
                If (_status = ModifyRoomStatusKeys.通常 Or _
                    _status = ModifyRoomStatusKeys.結合による追加 Or _
                    _status = ModifyRoomStatusKeys.分割による追加 Or _
                    _status = ModifyRoomStatusKeys.住戸番号変更) Then
                    Return True
                Else
                    Return False
                End If
            End Get
        End Property


        ''' <summary>
        ''' Works on the argument mr, not on Me. It returns mr's own PreviousRoom if set. Otherwise
        ''' it finds the first entry in the owner collection whose RelatedModifyRooms contains mr
        ''' and repeats from there. Example: A has PreviousRoom R and lists B, and B lists C;
        ''' passing C returns R. The first parent found decides the result, even if its own chain
        ''' ends in Nothing.
        ''' </summary>
        Public Function GetOriginalPreviousRoom(ByVal mr As ModifyRoom) As DiagramRoom
            'この部屋が直接PreviousRoomを持つ場合
            If (mr.PreviousRoom IsNot Nothing) Then
                Return mr.PreviousRoom
            End If
            For Each tmpModifyRoom As ModifyRoom In _ownerCollection
                If (tmpModifyRoom.RelatedModifyRooms.Contains(mr)) Then
                    Return GetOriginalPreviousRoom(tmpModifyRoom)
                End If
            Next

            ' Reached when mr has no PreviousRoom and no entry in the collection lists it.
            Return Nothing
        End Function

        ''' <summary>
        ''' Copies item's values into this entry. Related entries are copied as references to the
        ''' same ModifyRoom objects, and RelationInfo is not copied. The delivery number halves go
        ''' through their setters again.
        ''' </summary>
        Public Overrides Sub Import(ByVal item As ModifyRoom)
            MyBase.Import(item)

            '代入できる要素は代入する
            PreviousRoom = item.PreviousRoom
            CurrentRoom = item.CurrentRoom
            ConnectedDiagramRoom = item.ConnectedDiagramRoom
            Status = item.Status
            BaseRoomKey = item.BaseRoomKey
            DeliveryNumber_High = item.DeliveryNumber_High
            DeliveryNumber_Low = item.DeliveryNumber_Low

            Tag = item.Tag

            ' Both lists are cleared first, so Import replaces existing links and items instead of
            ' appending to them.
            RelatedModifyRooms.Clear()
            For Each t As ModifyRoom In item.RelatedModifyRooms
                RelatedModifyRooms.Add(t)
            Next

            ModifyItems.Clear()
            For Each t As WorkPageKeys In item.ModifyItems
                ModifyItems.Add(t)
            Next
        End Sub

        ''' <summary>
        ''' Writes Status as its integer value, and each room key only when that room is set.
        ''' ConnectedDiagramRoom, BaseRoomKey and Tag are not part of the XML.
        ''' </summary>
        Public Overrides Sub AppendXml(ByVal parent As System.Xml.XmlElement)
            MyBase.AppendXml(parent)

            Dim unitsElement As XmlElement

            XmlTools.AppendAttribute(parent, "Status", CInt(_status).ToString)

            If (_previousRoom IsNot Nothing) Then
                XmlTools.AppendAttribute(parent, "PreviousRoomKey", _previousRoom.Key.ToString)
            End If

            If (_currentRoom IsNot Nothing) Then
                XmlTools.AppendAttribute(parent, "CurrentRoomKey", _currentRoom.Key.ToString)
            End If
            XmlTools.AppendAttribute(parent, "DeliveryNumber_High", _deliveryNumber_High)
            XmlTools.AppendAttribute(parent, "DeliveryNumber_Low", _deliveryNumber_Low)

            ' Each related entry becomes one attribute whose value is its Key and whose name comes
            ' from its IndexOf plus one; LoadXml reads only the values, not the names.
            unitsElement = XmlTools.AppendElement(parent, Document.XmlNodeName.Units)
            For Each tModifyRoom As ModifyRoom In _relatedModifyRooms
                XmlTools.AppendAttribute(unitsElement, _unitsHeader & (tModifyRoom.IndexOf + 1).ToString, tModifyRoom.Key.ToString)
            Next

            Dim itemsElement As XmlElement = XmlTools.AppendElement(parent, Document.XmlNodeName.Items)
            ' The counter gives Item1, Item2 and so on in list order; each value is the
            ' WorkPageKeys integer.
            Dim itemsCount As Integer = 0
            For Each tItem As WorkPageKeys In _modifyItems
                itemsCount += 1
                XmlTools.AppendAttribute(itemsElement, _itemsHeader & itemsCount.ToString, CInt(tItem).ToString)
            Next
        End Sub

        ''' <summary>
        ''' The two room keys are resolved against different layouts: PreviousRoomKey in
        ''' BackupDiagramRoot and CurrentRoomKey in DiagramRoot. A key not found there leaves the
        ''' field as it was.
        ''' </summary>
        Public Overrides Sub LoadXml(ByVal parent As System.Xml.XmlElement)
            MyBase.LoadXml(parent)

            Dim intValue As Integer

            _status = CType(XmlTools.GetAttributeValueInteger(parent, "Status"), ModifyRoomStatusKeys)
            intValue = XmlTools.GetAttributeValueInteger(parent, "PreviousRoomKey")
            If (_ownerCollection.Document.BackupDiagramRoot.Rooms.Contains(intValue)) Then
                _previousRoom = _ownerCollection.Document.BackupDiagramRoot.Rooms(intValue)
            End If

            intValue = XmlTools.GetAttributeValueInteger(parent, "CurrentRoomKey")
            If (_ownerCollection.Document.DiagramRoot.Rooms.Contains(intValue)) Then
                _currentRoom = _ownerCollection.Document.DiagramRoot.Rooms(intValue)
            End If

            ' Read straight into the fields, so the setters' hyphen trimming does not run on
            ' loaded values.
            _deliveryNumber_High = XmlTools.GetAttributeValueString(parent, "DeliveryNumber_High")
            _deliveryNumber_Low = XmlTools.GetAttributeValueString(parent, "DeliveryNumber_Low")

            ' Related entries may not exist yet, so only their keys are collected here. Unit1="5"
            ' and Unit2="8" give "5,8". Values pass through CInt, so each must be numeric.
            _relationInfo = ""
            Dim unitsElement As XmlElement = XmlTools.GetChildElement(parent, Document.XmlNodeName.Units)
            Dim tmpValue As Integer
            For Each attrib As XmlAttribute In unitsElement.Attributes
                tmpValue = CInt(attrib.Value)
                If (_relationInfo.Length > 0) Then
                    _relationInfo = _relationInfo & ","
                End If
                _relationInfo = _relationInfo & tmpValue.ToString
            Next

            Dim numberValue As Integer
            Dim itemsElement As XmlElement = XmlTools.GetChildElement(parent, Document.XmlNodeName.Items)
            ' Values that do not parse as Integer are skipped; parsed ones are appended to
            ' whatever ModifyItems already holds.
            For Each attrib As XmlAttribute In itemsElement.Attributes
                numberValue = 0
                If (Integer.TryParse(attrib.Value, numberValue)) Then
                    _modifyItems.Add(CType(numberValue, WorkPageKeys))
                End If
            Next

        End Sub
    End Class
End Namespace
