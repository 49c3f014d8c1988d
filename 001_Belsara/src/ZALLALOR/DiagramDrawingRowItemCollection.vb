' Keeps the ordered rows of a page and derives a column grid shared by all of them. Every distinct
' drawing item location in any row, plus the row width, becomes a sorted column boundary, and the
' gaps between boundaries are the column widths. Both lists are built lazily and cached. Only
' Refresh clears them, and LoadXml calls it, so other edits need an explicit Refresh. Add, Insert
' and Remove raise the page's before and after notifications around the list change; Insert and
' Remove also drop merged items tied to an affected row's drawing items.
Imports Belsara.Utilitys.XmlTools

Namespace ZALLALOR
    <Serializable()> _
    Public Class DiagramDrawingRowItemCollection
        Implements IList(Of DiagramDrawingRowItem)


        Public Sub New(ByVal page As DiagramDrawingPage)
            Me._page = page
        End Sub

        <NonSerialized()> _
        Private _page As DiagramDrawingPage = Nothing
        Protected Friend ReadOnly Property Page() As DiagramDrawingPage
            Get
                Return _page
            End Get
        End Property

        Private _items As New List(Of DiagramDrawingRowItem)
        Protected ReadOnly Property Items() As List(Of DiagramDrawingRowItem)
            Get
                Return Me._items
            End Get
        End Property

        Public Class PointCollection
            Inherits List(Of Double)
        End Class

        ''' <summary>
        ''' The dictionary acts as a set with exact Double equality, so nearly equal locations
        ''' become separate boundaries. Example: row A items at 0 and 50, row B items at 0 and 30,
        ''' width 100, gives boundaries 0, 30, 50, 100.
        ''' </summary>
        Private _colLocations As PointCollection = Nothing
        Public ReadOnly Property ColLocations() As PointCollection
            Get
                If Me._colLocations Is Nothing Then
                    Me._colLocations = New PointCollection
                    Dim dirl As New Dictionary(Of Double, Double)
                    For Each item As DiagramDrawingRowItem In Me
                        For Each drawingItem As DiagramDrawingItem In item.DrawingItems
                            If dirl.ContainsKey(drawingItem.Location) = False Then
                                dirl.Add(drawingItem.Location, drawingItem.Location)
                            End If
                        Next
                        If dirl.ContainsKey(item.Width) = False Then
                            dirl.Add(item.Width, item.Width)
                        End If
                    Next
                    ' Dictionary value order is not sorted order, so the Sort that follows is
                    ' needed for the widths and indexes built on this list.
                    Me._colLocations.AddRange(dirl.Values)
                    Me._colLocations.Sort()
                End If
                Return Me._colLocations
            End Get
        End Property

        ''' <summary>
        ''' Differences of consecutive boundaries: 0, 30, 50, 100 gives 30, 20, 50. There is always
        ''' one fewer width than boundaries, and none when there are fewer than two boundaries.
        ''' </summary>
        Private _colWidths As PointCollection = Nothing
        Public ReadOnly Property ColWidths() As PointCollection
            Get
                If Me._colWidths Is Nothing Then
                    Me._colWidths = New PointCollection
                    For i = 0 To Me.ColLocations.Count - 2
                        Me._colWidths.Add(Me.ColLocations(i + 1) - Me.ColLocations(i))
                    Next
                End If
                Return Me._colWidths
            End Get
        End Property
        ''' <summary>
        ''' Sums widths from colIndex1 through colIndex2, inclusive at both ends; with widths 30,
        ''' 20, 50, the call (1, 2) returns 70. A reversed range returns 0, and an index past the
        ''' list throws.
        ''' </summary>
        Public Function GetColWidth(ByVal colIndex1 As Integer, ByVal colIndex2 As Integer) As Double
            Dim length As Double = 0

            For i = colIndex1 To colIndex2
                length += Me.ColWidths(i)
            Next

            Return length
        End Function
        Public ReadOnly Property ColCount() As Integer
            Get
                Return Me.ColWidths.Count
            End Get
        End Property
        ''' <summary>
        ''' Gives -1 when the item's location is not a cached boundary, for example when the cache
        ''' was built before the item moved.
        ''' </summary>
        Protected Friend Function GetColIndex(ByVal item As DiagramDrawingItem) As Integer
            Return Me.ColLocations.IndexOf(item.Location)
        End Function
        ''' <summary>
        ''' Counts the columns an item spans, up to the next item's boundary in the same row, or up
        ''' to the last boundary for the row's last item. With boundaries 0, 30, 50, 100 and a row
        ''' holding items at 0 and 50, the item at 0 spans 2 - 0 = 2 and the item at 50 spans 3 - 2
        ''' = 1.
        ''' </summary>
        Protected Friend Function GetColCount(ByVal item As DiagramDrawingItem) As Integer
            Dim index2 As Integer = 0
            Dim index As Integer = item.IndexOf
            If index < item.OwnerCollection.Count - 1 Then
                index2 = GetColIndex(item.OwnerCollection(index + 1))
            Else
                index2 = Me.ColLocations.Count - 1
            End If
            Dim colCount As Integer = index2 - GetColIndex(item)

            Return colCount
        End Function

        Public ReadOnly Property Width() As Double
            Get
                Return Me._page.AllItemRangeWidth
            End Get
        End Property

        ''' <summary>
        ''' Drops both caches so the next read rebuilds them from the current rows; call it after
        ''' changing rows, item locations or the page width.
        ''' </summary>
        Public Sub Refresh()
            Me._colLocations = Nothing
            Me._colWidths = Nothing
        End Sub

        Public Function Add() As DiagramDrawingRowItem
            Dim item As New DiagramDrawingRowItem(Me)
            Me.Add(item, Nothing)
            Return item
        End Function
        Public Sub Add(ByVal item As DiagramDrawingRowItem) Implements IList(Of DiagramDrawingRowItem).Add
            Me.Add(item, Nothing)
        End Sub
        ''' <summary>
        ''' The page is told before and after the row enters the list; both notifications carry the
        ''' same row and argument.
        ''' </summary>
        Public Sub Add(ByVal item As DiagramDrawingRowItem, ByVal argument As Object)
            Me.Page.OnRowItemAdding(New DiagramDrawingRowItemAddingEventArgs(item, argument))

            Me.Items.Add(item)

            Me.Page.OnRowItemAdded(New DiagramDrawingRowItemAddingEventArgs(item, argument))

        End Sub

        Public Sub Insert(ByVal index As Integer, ByVal item As DiagramDrawingRowItem) Implements IList(Of DiagramDrawingRowItem).Insert
            Me.Insert(index, item, Nothing)
        End Sub
        Public Sub Insert(ByVal index As Integer, ByVal item As DiagramDrawingRowItem, ByVal argument As Object)
            Me.Page.OnRowItemAdding(New DiagramDrawingRowItemAddingEventArgs(item, argument))

            ' Only when inserting between existing rows, merged items linked to the drawing items
            ' of the row just above the insertion point are removed. Inserting at index 0 or at
            ' the end removes none.
            If index > 0 AndAlso index < Items.Count Then
                For Each drawingItem As DiagramDrawingItem In Me.Items(index - 1).DrawingItems
                    Dim mergedItem As DiagramDrawingMergedItem = Me.Page.MergedItems.TryItem(drawingItem)
                    If mergedItem IsNot Nothing Then
                        mergedItem.OwnerCollection.Remove(mergedItem)
                    End If
                Next
            End If

            Me.Items.Insert(index, item)

            Me.Page.OnRowItemAdded(New DiagramDrawingRowItemAddingEventArgs(item, argument))
        End Sub



        Public ReadOnly Property Count() As Integer Implements ICollection(Of DiagramDrawingRowItem).Count
            Get
                Return Me.Items.Count
            End Get
        End Property

        Public Sub Clear() Implements ICollection(Of DiagramDrawingRowItem).Clear
            ' Always removes index 0, once per row, so that each row goes through Remove with its
            ' cleanup and notifications.
            For i = Count - 1 To 0 Step -1
                Me.RemoveAt(0)
            Next
        End Sub

        Default Public Property Item(ByVal index As Integer) As DiagramDrawingRowItem Implements IList(Of DiagramDrawingRowItem).Item
            Get
                Return Me.Items(index)
            End Get
            Set(ByVal value As DiagramDrawingRowItem)
                ' Replaces the row directly, with no notifications, merged item cleanup or cache
                ' refresh.
                Me.Items(index) = value
            End Set
        End Property

        Public Function Contains(ByVal item As DiagramDrawingRowItem) As Boolean Implements ICollection(Of DiagramDrawingRowItem).Contains
            Return Me.Items.Contains(item)
        End Function

        Public Sub CopyTo(ByVal array() As DiagramDrawingRowItem, ByVal arrayIndex As Integer) Implements ICollection(Of DiagramDrawingRowItem).CopyTo
            Me.Items.CopyTo(array, arrayIndex)
        End Sub

        Private ReadOnly Property IsReadOnly() As Boolean Implements ICollection(Of DiagramDrawingRowItem).IsReadOnly
            Get
                Return False
            End Get
        End Property

        Public Function IndexOf(ByVal item As DiagramDrawingRowItem) As Integer Implements IList(Of DiagramDrawingRowItem).IndexOf
            Return Me.Items.IndexOf(item)
        End Function

        Public Sub RemoveAt(ByVal index As Integer) Implements IList(Of DiagramDrawingRowItem).RemoveAt
            Me.Remove(Me.Items(index))
        End Sub

        ''' <summary>
        ''' The order is: drop merged items tied to this row's drawing items, notify removing, clear
        ''' the row's drawing items, take it out of the list, notify removed, then recompute the
        ''' page's item range width. These steps run even when the row was not in the list, in which
        ''' case the result is False.
        ''' </summary>
        Public Function Remove(ByVal item As DiagramDrawingRowItem) As Boolean Implements ICollection(Of DiagramDrawingRowItem).Remove
            For Each drawingItem As DiagramDrawingItem In item.DrawingItems
                Dim mergedItem As DiagramDrawingMergedItem = Me.Page.MergedItems.TryItem(drawingItem)
                If mergedItem IsNot Nothing Then
                    mergedItem.OwnerCollection.Remove(mergedItem)
                End If
            Next

            Me.Page.OnRowItemRemoving(New DiagramDrawingRowItemInfoEventArgs(item))
            item.DrawingItems.Clear()
            Dim result As Boolean = Me.Items.Remove(item)
            Me.Page.OnRowItemRemoved(New EventArgs)
            Me.Page.RefreshAllItemRangeWidth()
            Return result
        End Function

        Public Function GetEnumerator() As System.Collections.Generic.IEnumerator(Of DiagramDrawingRowItem) Implements IEnumerable(Of DiagramDrawingRowItem).GetEnumerator
            Return Me.Items.GetEnumerator
        End Function

        Private Function System_Collections_IEnumerable_GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Items.GetEnumerator
        End Function

        ''' <summary>
        ''' Clears existing rows through Remove, builds one row from each child named "Item", and
        ''' then refreshes the column caches. The loop casts every child node to XmlElement, so the
        ''' parent is expected to hold only elements.
        ''' </summary>
        Public Overridable Sub LoadXml(ByVal parent As System.Xml.XmlElement)
            Me.Clear()

            For Each node As System.Xml.XmlElement In parent.ChildNodes
                If node.Name = "Item" Then
                    Me.Add(New DiagramDrawingRowItem(Me, node))
                End If
            Next

            Me.Refresh()
        End Sub
        ''' <summary>
        ''' Writes one "Item" child per row in list order, the order LoadXml restores.
        ''' </summary>
        Public Overridable Sub AppendXml(ByVal parent As System.Xml.XmlElement)
            For Each item As DiagramDrawingRowItem In Me
                item.AppendXml(AppendElement(parent, "Item"))
            Next
        End Sub
    End Class
End Namespace
