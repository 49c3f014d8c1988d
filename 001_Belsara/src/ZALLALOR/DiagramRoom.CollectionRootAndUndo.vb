' Keeps a building-plan diagram: a root object owns the drawing page, building numbers, floors,
' rooms and expansion joints, and gives them all the same document. The room collection looks up
' rooms by drawing item or unit number, counts and filters valid units, and returns sorted copies.
' The root writes itself to XML and reads itself back one collection at a time, and importing
' copies another root by passing it through XML. The undo manager stores each XML snapshot, plus
' the document's modify-room list, as compressed bytes in a list with a cursor, so undo and redo
' load one stored state back into the same root.
Namespace ZALLALOR

    ''' <summary>
    ''' Rooms of one diagram, each with its own set of drawing items. The root and building-number
    ''' references are marked NonSerialized, so binary serialization skips them and they are Nothing
    ''' after deserialization until they are set again.
    ''' </summary>
    <Serializable()> _
    Public Class DiagramRoomCollection
        Inherits Belsara.DocumentObjects.DocumentCountKeyCollectionBase(Of DiagramRoomCollection, DiagramRoom)

        <NonSerialized()> Private _diagramRoot As DiagramRoot = Nothing
        <NonSerialized()> Private _buildingNumbers As DiagramBuildingNumberCollection = Nothing

        Public Sub New(ByVal document As Belsara.DocumentObjects.Document, _
                       ByVal diagramRoot As DiagramRoot, ByVal buildingNumbers As DiagramBuildingNumberCollection)

            MyBase.New(document)
            _diagramRoot = diagramRoot
            _buildingNumbers = buildingNumbers
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)

            ' The _disposed guard makes a second call do nothing. Only the root reference is
            ' released here; the base class handles the rest.
            If Not _disposed Then
                If disposing Then
                    _diagramRoot = Nothing
                End If
                MyBase.Dispose(disposing)
            End If
        End Sub

        Public ReadOnly Property DiagramRoot() As DiagramRoot

            Get
                Return _diagramRoot
            End Get
        End Property

        Public ReadOnly Property DrawingPage() As DiagramDrawingPage

            Get
                Return Me.DiagramRoot.DrawingPage
            End Get
        End Property

        Public ReadOnly Property BuildingNumbers() As DiagramBuildingNumberCollection

            Get
                Return _buildingNumbers
            End Get
        End Property
        'DiagramDrawingItemに対応する部屋を返すためのメソッドです｡
        Public Function TryItem(ByVal drawingItem As DiagramDrawingItem) As DiagramRoom
            ' Returns the first room whose DrawingItems contains the given item, or Nothing if no
            ' room owns it. This is a linear scan over every room, and ToItems calls it once for
            ' each drawing item.
            Dim room As DiagramRoom = Nothing

            For Each item As DiagramRoom In Me
                If item.DrawingItems.Contains(drawingItem) Then
                    room = item
                    Exit For
                End If
            Next
            Return room
        End Function

        Public Function ValidUnitCount() As Integer
            ' Passing Nothing removes the floor filter, so this counts valid units on every floor.
            Return Me.ValidUnitCount(Nothing)
        End Function

        Public Function ValidUnitCount(ByVal floor As DiagramFloor) As Integer
            Dim count As Integer = 0
            For Each item As DiagramRoom In Me
                ' The floor is matched by reference, so only rooms that hold this exact floor
                ' instance are counted.
                If floor Is Nothing OrElse item.Floor Is floor Then
                    If item.IsValidUnit() Then
                        count = count + 1
                    End If
                End If
            Next
            Return count
        End Function

        Public Function ValidUnitAndEnabledCount() As Integer
            Dim count As Integer = 0
            For Each item As DiagramRoom In Me
                ' A room counts only if it is a valid unit and is enabled; there is no floor
                ' filter here.
                If item.IsValidUnit() AndAlso item.Enabled Then
                    count = count + 1
                End If
            Next
            Return count
        End Function

        Public Sub RefreshDrawingObject()
            For Each item As DiagramRoom In Me
                item.RefreshDrawingObject()
            Next
        End Sub

        Public Function ToOrderItems() As IEnumerable(Of DiagramRoom)
            ' Sorts a new copy, so the collection's own order stays the same. For example, rooms
            ' stored as B, A come back ordered by CompareUnitNumberTo while the collection still
            ' holds B, A.
            Dim result As List(Of DiagramRoom) = New List(Of DiagramRoom)(Me)
            result.Sort(AddressOf DiagramRoom.CompareUnitNumberTo)
            Return result
        End Function

        Public Function ToOrderByTypeNameItems() As IEnumerable(Of DiagramRoom)
            Dim result As List(Of DiagramRoom) = New List(Of DiagramRoom)(Me)
            result.Sort(AddressOf DiagramRoom.ComparePlanTypeNameTo)
            Return result
        End Function

        ''' <summary>
        ''' Maps drawing items to the rooms that own them. A room is kept once, at the position
        ''' where it first appears. Items that no room owns are dropped, so three items from the
        ''' same room give an array of one room.
        ''' </summary>
        Public Function ToItems(ByVal drawingItems As IEnumerable(Of DiagramDrawingItem)) As DiagramRoom()
            Dim rooms As List(Of DiagramRoom) = New List(Of DiagramRoom)
            Dim room As DiagramRoom

            For Each item As DiagramDrawingItem In drawingItems
                room = Me.TryItem(item)
                If room IsNot Nothing AndAlso Not rooms.Contains(room) Then
                    rooms.Add(room)
                End If
            Next
            Return rooms.ToArray()
        End Function

        Public Function ToValidUnits(ByVal drawingItems As IEnumerable(Of DiagramDrawingItem)) As DiagramRoom()
            Dim items As List(Of DiagramRoom) = New List(Of DiagramRoom)()

            ' ToItems has already removed duplicates, so each valid unit appears at most once
            ' here.
            For Each item As DiagramRoom In Me.ToItems(drawingItems)
                If item.IsValidUnit() Then
                    items.Add(item)
                End If
            Next
            Return items.ToArray()
        End Function

        Public Function ToValidUnits() As DiagramRoom()
            Dim items As List(Of DiagramRoom) = New List(Of DiagramRoom)

            For Each item As DiagramRoom In Me
                If item.IsValidUnit() Then
                    items.Add(item)
                End If
            Next
            Return items.ToArray()
        End Function

        Public Function ToDrawingItems(ByVal rooms As IEnumerable(Of DiagramRoom)) As DiagramDrawingItem()
            Dim items As List(Of DiagramDrawingItem) = New List(Of DiagramDrawingItem)()
            For Each room As DiagramRoom In rooms
                ' Collects the drawing items of every room given, in room order. Items are not
                ' de-duplicated.
                items.AddRange(room.DrawingItems)
            Next
            Return items.ToArray()
        End Function

        Public Function ToValidUnitsEx() As DiagramRoom()
            ' Same list as ToValidUnits(), but ordered by unit number like ToOrderItems.
            Dim items As List(Of DiagramRoom) = ToValidUnits().ToList()
            items.Sort(AddressOf DiagramRoom.CompareUnitNumberTo)
            Return items.ToArray()
        End Function

        ''' <summary>
        ''' Overloads adds this string version next to the base Contains. It matches on the unit
        ''' number that includes the building number, not on the room object.
        ''' </summary>
        Public Overloads Function Contains(ByVal unitNumber As String) As Boolean
            Dim result As Boolean = False
            For Each item As DiagramRoom In Me
                If item.BuildingNumberIncludedUnitNumber = unitNumber Then
                    result = True
                    Exit For
                End If
            Next
            Return result
        End Function

        ''' <summary>
        ''' Returns the first room whose building-number-qualified unit number equals the argument,
        ''' or Nothing. It uses the same comparison as Contains(String).
        ''' </summary>
        Public Function Find(ByVal unitNumber As String) As DiagramRoom
            Dim result As DiagramRoom = Nothing
            For Each item As DiagramRoom In Me
                If item.BuildingNumberIncludedUnitNumber = unitNumber Then
                    result = item
                    Exit For
                End If
            Next
            Return result
        End Function

    End Class

    ''' <summary>
    ''' Owns every part of one diagram and connects them to the document. It serializes them to XML
    ''' in a fixed order and raises Changed when OnChanged is called.
    ''' </summary>
    Public Class DiagramRoot
        Implements IDisposable

        ''' <summary>
        ''' リッチTEXT以外の変更イベント
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Public Event Changed(ByVal sender As Object, ByVal e As EventArgs)

        Private _disposedValue As Boolean = False        ' 重複する呼び出しを検出するには

        Private _document As Belsara.DocumentObjects.Document = Nothing
        Private _drawingPage As DiagramDrawingPage = Nothing
        Private _buildingNumbers As DiagramBuildingNumberCollection = Nothing
        Private _floors As DiagramFloorCollection = Nothing
        Private _rooms As DiagramRoomCollection = Nothing
        Private _expJoints As DiagramExpJointCollection = Nothing
        Private _undoManager As DiagramUndoManager = Nothing

#Region " IDisposable Support "
        ''' <summary>
        ''' Disposes rooms, floors and building numbers, then drops the document reference. The flag
        ''' is set after the If, so a later call does nothing. The drawing page, joints and undo
        ''' manager are not disposed here.
        ''' </summary>
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            If Not Me._disposedValue Then
                If disposing Then

                    _rooms.Dispose()
                    _rooms = Nothing
                    _floors.Dispose()
                    _floors = Nothing
                    _buildingNumbers.Dispose()
                    _buildingNumbers = Nothing
                    _document = Nothing
                End If
            End If
            Me._disposedValue = True
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub
#End Region

        Public Sub New(ByVal document As Belsara.DocumentObjects.Document)
            MyBase.New()

            _document = document

            ' Creation order matters: building numbers must exist before the room collection,
            ' which is given them, and the drawing page before the joint collection. The undo
            ' manager comes last because it keeps a reference to this root.
            _drawingPage = New DiagramDrawingPage()
            ' Hides the fixed right-hand column of the new drawing page.
            _drawingPage.RightRowFixedColInfo.Visible = False
            _buildingNumbers = New DiagramBuildingNumberCollection(document)
            _floors = New DiagramFloorCollection(document, Me)
            _rooms = New DiagramRoomCollection(document, Me, _buildingNumbers)
            _expJoints = New DiagramExpJointCollection(_drawingPage)
            _undoManager = New DiagramUndoManager(Me)
        End Sub

        Public ReadOnly Property Document() As Belsara.DocumentObjects.Document
            Get
                Return _document
            End Get
        End Property

        Public ReadOnly Property DrawingPage() As DiagramDrawingPage
            Get
                Return _drawingPage
            End Get
        End Property

        Public ReadOnly Property BuildingNumbers() As DiagramBuildingNumberCollection
            Get
                Return _buildingNumbers
            End Get
        End Property

        Public ReadOnly Property Floors() As DiagramFloorCollection
            Get
                Return _floors
            End Get
        End Property

        Public ReadOnly Property Rooms() As DiagramRoomCollection
            Get
                Return _rooms
            End Get
        End Property

        Public ReadOnly Property ExpJoints() As DiagramExpJointCollection
            Get
                Return _expJoints
            End Get
        End Property

        Public ReadOnly Property ModifyRooms() As Belsara.DocumentObjects.ModifyRoomCollection
            Get
                ' Comes straight from the document, so undo snapshots (GetXmlString) include the
                ' document's modify-room list along with the diagram.
                Return _document.ModifyRooms
            End Get
        End Property

        Public ReadOnly Property UndoManager() As DiagramUndoManager
            Get
                Return _undoManager
            End Get
        End Property

        Public Function FindRepeatedUnitNumberRoom() As DiagramRoom
            Dim repeatedRoom As DiagramRoom = Nothing

            ' Compares every pair of valid units by Text and returns the first room that shares
            ' its text with another room, or Nothing. With rooms A, B, C where A and C share text,
            ' it returns A. The root is reached through the document, and ToValidUnits is rebuilt
            ' on each pass of the outer loop.
            For Each room1 As DiagramRoom In _document.DiagramRoot.Rooms.ToValidUnits()
                For Each room2 As DiagramRoom In _document.DiagramRoot.Rooms.ToValidUnits()
                    If room1 IsNot room2 AndAlso room1.Text = room2.Text Then
                        repeatedRoom = room1
                        Exit For
                    End If
                Next
                If repeatedRoom IsNot Nothing Then Exit For
            Next
            Return repeatedRoom
        End Function

        Public Sub RemoveNonUseBuildingNumber()

            With Me.BuildingNumbers

                ' Walks backwards so that RemoveAt(i) shifts only entries already visited. A
                ' building number is removed when no room refers to that exact instance.
                For i As Integer = .Count - 1 To 0 Step -1
                    Dim item1 As DiagramBuildingNumber = .ItemAt(i)
                    Dim existsItem As Boolean = False

                    For Each item2 As DiagramRoom In Me.Rooms
                        If item2.BuildingNumber Is item1 Then
                            existsItem = True
                            Exit For
                        End If
                    Next
                    If Not existsItem Then
                        ' When a single entry is left, Clear is called instead of RemoveAt(0).
                        If .Count = 1 Then
                            .Clear()
                        Else
                            .RemoveAt(i)
                        End If
                    End If
                Next
            End With
        End Sub

        Public Sub OnChanged(ByVal e As EventArgs)
            RaiseEvent Changed(Me, e)
        End Sub


#Region "Import)"

        Public Overridable Sub Import(ByVal source As DiagramRoot)
            ' Copies the other root by writing it to a temporary XML element and loading that
            ' element into this root. This root therefore gets new objects built from the XML and
            ' does not share objects with the source.
            Dim document As System.Xml.XmlDocument = Belsara.Utilitys.XmlTools.CreateXmlDocument()
            Dim parent As System.Xml.XmlElement = document.CreateElement("Import")

            document.AppendChild(parent)
            source.AppendXml(parent)
            Me.LoadXml(parent)
        End Sub

        Public Overridable Sub LoadXml(ByVal parent As System.Xml.XmlElement)
            Dim element As System.Xml.XmlElement

            ' Each part is cleared before it looks for its element. If an element is missing,
            ' which AppendXml causes when that part was empty, the part stays empty and keeps none
            ' of its old content.
            Me.DrawingPage.RowItems.Clear()
            element = Belsara.Utilitys.XmlTools.GetChildElement(parent, ExpTools.GetPropName(Function() Me.DrawingPage))
            If element IsNot Nothing Then
                Me.DrawingPage.LoadXml(element)
            End If

            Me.BuildingNumbers.Clear()
            ' Child element names come from the property names, so renaming a property changes the
            ' XML format and stops older XML from loading that part.
            element = Belsara.Utilitys.XmlTools.GetChildElement(parent, ExpTools.GetPropName(Function() Me.BuildingNumbers))
            If element IsNot Nothing Then
                Me.BuildingNumbers.LoadXml(element)
            End If

            Me.Floors.Clear()
            element = Belsara.Utilitys.XmlTools.GetChildElement(parent, ExpTools.GetPropName(Function() Me.Floors))
            If element IsNot Nothing Then
                Me.Floors.LoadXml(element)
            End If

            Me.Rooms.Clear()
            element = Belsara.Utilitys.XmlTools.GetChildElement(parent, ExpTools.GetPropName(Function() Me.Rooms))
            If element IsNot Nothing Then
                Me.Rooms.LoadXml(element)
            End If

            Me.ExpJoints.Clear()
            element = Belsara.Utilitys.XmlTools.GetChildElement(parent, ExpTools.GetPropName(Function() Me.ExpJoints))
            If element IsNot Nothing Then
                Me.ExpJoints.LoadXml(element)
            End If
            ' Refreshing waits until every collection has loaded. Range widths are refreshed
            ' first, so the drawing objects of rooms, floors and joints are rebuilt against the
            ' page's final layout.
            Me.DrawingPage.RefreshAllItemRangeWidth()
            Me.Rooms.RefreshDrawingObject()
            Me.Floors.RefreshDrawingObject()
            Me.ExpJoints.RefreshDrawingObject()
        End Sub

        Public Overridable Sub AppendXml(ByVal parent As System.Xml.XmlElement)
            ' Empty parts write no element. LoadXml handles a missing element by leaving the
            ' cleared part empty.
            If Me.DrawingPage.RowItems.Count <> 0 Then
                Dim element As System.Xml.XmlElement = Belsara.Utilitys.XmlTools.AppendElement(parent, ExpTools.GetPropName(Function() Me.DrawingPage))
                Me.DrawingPage.AppendXml(element)
            End If

            If Me.BuildingNumbers.Count <> 0 Then
                Dim element As System.Xml.XmlElement = Belsara.Utilitys.XmlTools.AppendElement(parent, ExpTools.GetPropName(Function() Me.BuildingNumbers))
                Me.BuildingNumbers.AppendXml(element)
            End If

            If Me.Floors.Count <> 0 Then
                Dim element As System.Xml.XmlElement = Belsara.Utilitys.XmlTools.AppendElement(parent, ExpTools.GetPropName(Function() Me.Floors))
                Me.Floors.AppendXml(element)
            End If

            If Me.Rooms.Count <> 0 Then
                Dim element As System.Xml.XmlElement = Belsara.Utilitys.XmlTools.AppendElement(parent, ExpTools.GetPropName(Function() Me.Rooms))
                Me.Rooms.AppendXml(element)
            End If

            If Me.ExpJoints.Count <> 0 Then
                Dim element As System.Xml.XmlElement = Belsara.Utilitys.XmlTools.AppendElement(parent, ExpTools.GetPropName(Function() Me.ExpJoints))
                Me.ExpJoints.AppendXml(element)
            End If
        End Sub

#End Region

    End Class

    ''' <summary>
    ''' Keeps a linear undo history of compressed XML snapshots. _recordIndex is the number of
    ''' committed states behind the current one. Record captures the state into _recordingBytes, and
    ''' RegistRecord later commits it, which drops any redo entries past the cursor.
    ''' </summary>
    Public Class DiagramUndoManager
        Private _diagramRoot As DiagramRoot = Nothing
        Private _enabled As Boolean = True
        Private _recordItems As List(Of Byte()) = New List(Of Byte())
        Private _recordIndex As Integer = 0
        Private _recordingBytes As Byte() = Nothing
        Sub New(ByVal diagramRoot As DiagramRoot)
            _diagramRoot = diagramRoot
            ' Starts with an empty history and the cursor at zero.
            Clear()
        End Sub

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(ByVal value As Boolean)
                ' While this is False, Record and RegistRecord do nothing and CanUndo and CanRedo
                ' return False. The stored history is kept.
                _enabled = value
            End Set
        End Property

        Public Sub Clear()
            _recordItems.Clear()
            _recordIndex = 0
            _recordingBytes = Nothing
        End Sub

        ''' <summary>
        ''' Undo領域にレコードします
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub Record()
            ' Captures only. The snapshot waits in _recordingBytes until RegistRecord is called.
            Record(False)
        End Sub

        ''' <summary>
        ''' Undo領域にレコードします
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub Record(ByVal isRegist As Boolean)
            If Not Enabled Then Exit Sub

            ' Replaces any capture that was not committed. Calling Record before an edit and
            ' RegistRecord after it commits the state from before the edit.
            _recordingBytes = ToZipBytes(GetXmlString())
            If isRegist Then
                RegistRecord()
            End If
        End Sub

        Public Sub RegistRecord()
            If Not Enabled Then Exit Sub
            ' Does nothing unless a capture is waiting, so a second RegistRecord without a new
            ' Record is ignored.
            If _recordingBytes Is Nothing Then Exit Sub

            ' Removes every entry from the cursor onward, including the current-state entry that
            ' Undo added. For example, with 2 entries and the cursor at 0, both are removed before
            ' the new snapshot is added.
            If _recordIndex < _recordItems.Count Then
                _recordItems.RemoveRange(_recordIndex, _recordItems.Count - _recordIndex)
            End If

            _recordItems.Add(_recordingBytes)
            _recordIndex = _recordIndex + 1
            _recordingBytes = Nothing
        End Sub

        Public Function CanUndo() As Boolean
            If Not Enabled Then Return False
            ' Undo needs a stored entry just before the cursor. At index 0 there is none.
            If Not IsValidRecord(_recordIndex - 1) Then Return False

            Return True
        End Function

        Public Sub Undo()
            If Not CanUndo() Then Exit Sub

            ' When the cursor is at the end of the list, the current state is added first, so Redo
            ' can come back to it. For example, with 1 entry and the cursor at 1, the list becomes
            ' 2 entries, the cursor moves to 0, and entry 0 is loaded.
            If Not IsValidRecord(_recordIndex) Then
                _recordItems.Add(ToZipBytes(GetXmlString()))
            End If

            _recordIndex = _recordIndex - 1
            SetXmlString(ToUnZipString(_recordItems(_recordIndex)))
        End Sub

        Public Function CanRedo() As Boolean
            If Not Enabled Then Return False
            ' Redo needs an entry after the cursor. This entry exists only after Undo has added or
            ' kept later states.
            If Not IsValidRecord(_recordIndex + 1) Then Return False

            Return True
        End Function

        Public Sub Redo()
            If Not CanRedo() Then Exit Sub

            _recordIndex = _recordIndex + 1
            SetXmlString(ToUnZipString(_recordItems(_recordIndex)))
        End Sub

        Protected Function IsValidRecord(ByVal index As Integer) As Boolean
            ' True only for indexes 0 through Count-1, so both -1 and Count are rejected.
            If index < 0 OrElse index >= _recordItems.Count Then Return False

            Return True
        End Function

        Protected Function GetXmlString() As String
            Dim doc As System.Xml.XmlDocument = Belsara.Utilitys.XmlTools.CreateXmlDocument()
            Dim root As System.Xml.XmlElement = doc.CreateElement("UndoBuffer")
            Dim element As System.Xml.XmlElement
            doc.AppendChild(root)

            ' Writes DiagramRoot before ModifyRooms. SetXmlString reads the children in document
            ' order, so the diagram is restored before the modify rooms.
            element = doc.CreateElement("DiagramRoot")
            root.AppendChild(element)
            _diagramRoot.AppendXml(element)

            element = doc.CreateElement("ModifyRooms")
            root.AppendChild(element)
            _diagramRoot.ModifyRooms.AppendXml(element)

            Return doc.OuterXml
        End Function

        Protected Sub SetXmlString(ByVal xmlString As String)
            Dim doc As System.Xml.XmlDocument = New System.Xml.XmlDocument()
            Dim element As System.Xml.XmlElement
            doc.LoadXml(xmlString)
            ' Element names that are not recognized are skipped. The diagram's LoadXml clears its
            ' own parts, while ModifyRooms is cleared here and has its relations rebuilt after it
            ' loads.
            For Each node As System.Xml.XmlNode In doc.DocumentElement.ChildNodes
                element = TryCast(node, System.Xml.XmlElement)
                If element IsNot Nothing Then
                    Select Case element.Name
                        Case "DiagramRoot"
                            _diagramRoot.LoadXml(element)
                        Case "ModifyRooms"
                            _diagramRoot.ModifyRooms.Clear()
                            _diagramRoot.ModifyRooms.LoadXml(element)
                            _diagramRoot.ModifyRooms.RefreshRelations()
                    End Select
                End If
            Next
        End Sub

        Public Shared Function ToZipBytes(ByVal str As String) As Byte()

            ' Writes the text through a StreamWriter into the C1Zip compressing stream, which
            ' writes to the memory stream.
            Dim ms As New IO.MemoryStream()
            Dim zipStream As New C1.C1Zip.C1ZStreamWriter(ms)
            Dim sw As New IO.StreamWriter(zipStream)
            Dim result As Byte()

            sw.Write(str)
            sw.Flush()
            ' Both writers are disposed before ToArray, so all compressed output reaches the
            ' memory stream. ToArray still works on a closed MemoryStream.
            sw.Dispose()
            zipStream.Dispose()
            result = ms.ToArray()
            ms.Dispose()
            Return result
        End Function

        Public Shared Function ToUnZipString(ByVal zipBytes As Byte()) As String

            ' Reverses ToZipBytes by reading the decompressed text through a StreamReader to the
            ' end.
            Dim ms As New IO.MemoryStream(zipBytes)
            Dim zipStream As New C1.C1Zip.C1ZStreamReader(ms)
            Dim sr As New IO.StreamReader(zipStream)
            Dim result As String
            result = sr.ReadToEnd()
            sr.Dispose()
            zipStream.Dispose()
            ms.Dispose()
            Return result
        End Function
    End Class


End Namespace
