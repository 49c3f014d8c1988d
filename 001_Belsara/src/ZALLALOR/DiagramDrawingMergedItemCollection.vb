' Keeps the merged items of one diagram drawing page in a list. Add, Remove and Clear first call
' the page's OnMergeItemAdding or OnMergeItemRemoving, and only then change the list. A merged
' item groups drawing items, so looking up a drawing item means searching each group's
' DrawingItems. When reading XML, the collection is cleared and one merged item is added for each
' Item child element; when writing, one Item element is emitted for each merged item, in list
' order.
Imports System.Xml
Imports Belsara.Utilitys

Namespace ZALLALOR
    <Serializable()> _
    Public Class DiagramDrawingMergedItemCollection
        Implements IEnumerable(Of DiagramDrawingMergedItem)

        ''' <summary>
        ''' The owning page is marked NonSerialized, so it is not carried along when the collection
        ''' is serialized. Every member that raises an event goes through it.
        ''' </summary>
        <NonSerialized()> _
        Private _page As DiagramDrawingPage = Nothing
        Private _items As New List(Of DiagramDrawingMergedItem)

        Public Sub New(ByVal page As DiagramDrawingPage)
            _page = page
        End Sub

        Public ReadOnly Property Page() As DiagramDrawingPage
            Get
                Return _page
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Public Function Contains(ByVal item As DiagramDrawingMergedItem) As Boolean
            Return _items.Contains(item)
        End Function

        ''' <summary>
        ''' Scans every merged item without stopping at the first match, and returns True if any
        ''' group lists the drawing item.
        ''' </summary>
        Public Function Contains(ByVal drawingItem As DiagramDrawingItem) As Boolean
            Dim result As Boolean = False
            For Each mergedItem As DiagramDrawingMergedItem In _items
                If mergedItem.DrawingItems.Contains(drawingItem) Then
                    result = True
                End If
            Next
            Return result
        End Function

        Default Public Property Item(ByVal index As Integer) As DiagramDrawingMergedItem
            Get
                Return _items(index)
            End Get
            Set(ByVal value As DiagramDrawingMergedItem)
                ' The setter replaces the entry directly, so no adding or removing event is raised
                ' for either the old or the new item.
                _items(index) = value
            End Set
        End Property

        Public Sub Clear()
            ' Handlers run while the list is being enumerated, so a handler that changes this
            ' collection makes the enumeration throw.
            For Each mergedItem As DiagramDrawingMergedItem In Me
                Page.OnMergeItemRemoving(New DiagramDrawingMergeItemEventArgs(mergedItem))
            Next
            _items.Clear()
        End Sub

        Public Sub Add(ByVal item As DiagramDrawingMergedItem)
            Page.OnMergeItemAdding(New DiagramDrawingMergeItemEventArgs(item))
            _items.Add(item)
        End Sub

        Public Function Add(ByVal rowItems As IEnumerable(Of DiagramDrawingItem)) As DiagramDrawingMergedItem
            Dim mergedItem As New DiagramDrawingMergedItem(Me, rowItems)
            Add(mergedItem)
            Return mergedItem
        End Function

        Public Function Remove(ByVal item As DiagramDrawingMergedItem) As Boolean
            ' The removing event fires before the list changes, even when the item is not in the
            ' list; the return value tells whether anything was removed.
            Page.OnMergeItemRemoving(New DiagramDrawingMergeItemEventArgs(item))
            Return _items.Remove(item)
        End Function

        Public Sub RemoveAt(ByVal index As Integer)
            ' An out-of-range index throws from the list indexer before any event is raised.
            Remove(_items(index))
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of DiagramDrawingMergedItem) Implements IEnumerable(Of DiagramDrawingMergedItem).GetEnumerator
            Return _items.GetEnumerator()
        End Function

        Private Function IEnumerable_GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
        End Function

        Public Function ToArray() As DiagramDrawingMergedItem()
            Return _items.ToArray()
        End Function

        Public Function IndexOf(ByVal item As DiagramDrawingMergedItem) As Integer
            Return _items.IndexOf(item)
        End Function

        ''' <summary>
        ''' Returns the first merged item, in list order, whose DrawingItems contain the drawing
        ''' item, or Nothing when no group holds it.
        ''' </summary>
        Public ReadOnly Property TryItem(ByVal drawingItem As DiagramDrawingItem) As DiagramDrawingMergedItem
            Get
                For Each mergedItem As DiagramDrawingMergedItem In Me
                    If mergedItem.DrawingItems.Contains(drawingItem) Then Return mergedItem
                Next
                Return Nothing
            End Get
        End Property

        Public Overridable Sub LoadXml(ByVal parent As XmlElement)
            ' Clear raises a removing event for each existing item before the XML items are added.
            ' Each new item goes through Add, so adding events fire too, and child elements with
            ' other names are skipped.
            Clear()
            For Each element As XmlElement In parent.ChildNodes
                If element.Name = "Item" Then
                    Add(New DiagramDrawingMergedItem(Me, element))
                End If
            Next
        End Sub

        Public Overridable Sub AppendXml(ByVal parent As XmlElement)
            For Each mergedItem As DiagramDrawingMergedItem In Me
                mergedItem.AppendXml(XmlTools.AppendElement(parent, "Item"))
            Next
        End Sub

    End Class

End Namespace
