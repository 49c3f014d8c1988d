' Models a diagram drawing page made of rows of drawing items, merged groups of those items, two
' fixed side columns and a fixed bottom row. The page passes itself to its row and merged-item
' collections, so they can call its Protected Friend On methods, which raise the page's public
' events. RefreshAllItemRangeWidth keeps the shared horizontal range wide enough for the fullest
' row, and rescales item locations whenever that range changes. LoadXml and AppendXml read and
' write the range, the side column visibility, the rows and the merged items, using attributes and
' child elements named through ExpTools.GetPropName on the page's properties.
Option Explicit On 
Option Strict On

Imports System.Drawing
Imports System.Xml
Imports Belsara.Utilitys

Namespace ZALLALOR
    <Serializable()> _
    Public Class DiagramDrawingPage

#Region " Constants "

        ''' <summary>
        ''' Default sizes shared by the page and its nested classes. MinRowWidth is derived from two
        ''' of them: 60 × 5 = 300.
        ''' </summary>
        Public Class Constants
            Public Shared ReadOnly DafaultSideFixedColWidth As Double = 60
            Public Shared ReadOnly DafaultBottomFixedRowHeight As Double = 14
            Public Shared ReadOnly DafaultItemWidth As Double = 60
            Public Shared ReadOnly DafaultRowHeight As Double = 48
            Public Shared ReadOnly DefaultRowItemCount As Integer = 5
            Public Shared ReadOnly MinRowWidth As Double = DafaultItemWidth * DefaultRowItemCount
        End Class

#End Region

#Region " AllItemRangeWidth "
        ''' <summary>
        ''' Starts at MinRowWidth (300). After that it is changed only by RefreshAllItemRangeWidth,
        ''' or by LoadXml, which stores the XML value without rescaling any item.
        ''' </summary>
        Private _allItemRangeWidth As Double = Constants.MinRowWidth

        Public ReadOnly Property AllItemRangeWidth() As Double
            Get
                Return Me._allItemRangeWidth
            End Get
        End Property

        ''' <summary>
        ''' Sets the range width from the row with the most non-empty items, never going below
        ''' MinRowWidth. Item locations are scaled by the ratio of the new width to the old one, so
        ''' each item keeps its relative place across the range.
        ''' </summary>
        Public Sub RefreshAllItemRangeWidth()
            Dim value As Double
            Dim maxCount As Integer = 0
            Dim colCount As Integer

            For Each row As DiagramDrawingRowItem In Me.RowItems
                colCount = 0
                For Each item As DiagramDrawingItem In row.DrawingItems
                    ' Empty items are not counted toward the widest row, but the loop below still
                    ' rescales them.
                    If Not item.IsEmpty Then
                        colCount += 1
                    End If
                Next
                maxCount = Math.Max(maxCount, colCount)
            Next
            ' Example: if the fullest row has 7 non-empty items, 60 × 7 = 420 exceeds 300, so the
            ' range becomes 420. With 4 items, 240 is below 300, so the minimum of 300 is used.
            value = Math.Max(Constants.MinRowWidth, Constants.DafaultItemWidth * maxCount)
            If value <> Me._allItemRangeWidth Then
                ' Going from 300 to 420 gives a factor of 1.4, so an item at location 100 moves to
                ' 140. The loop covers every item in every row, empty ones included.
                Dim factor As Double = value / Me._allItemRangeWidth
                For Each row As DiagramDrawingRowItem In Me.RowItems
                    For Each item As DiagramDrawingItem In row.DrawingItems
                        item.Location *= factor
                    Next
                Next
                Me._allItemRangeWidth = value
            End If
            ' Rows are refreshed whether or not the width changed.
            Me.RowItems.Refresh()
        End Sub

#End Region

#Region " LeftRowFixedColInfo "
        Private _leftRowFixedColInfo As FixedColInfo = Nothing
        Public ReadOnly Property LeftRowFixedColInfo() As FixedColInfo
            Get
                Return _leftRowFixedColInfo
            End Get
        End Property
#End Region

#Region " RightRowFixedColInfo "
        Private _rightRowFixedColInfo As FixedColInfo = Nothing
        Public ReadOnly Property RightRowFixedColInfo() As FixedColInfo
            Get
                Return _rightRowFixedColInfo
            End Get
        End Property
#End Region

#Region " BottomFixedRowItem "
        Private _bottomFixedRowItem As FixedRowItem = Nothing
        Public ReadOnly Property BottomFixedRowItem() As FixedRowItem
            Get
                Return _bottomFixedRowItem
            End Get
        End Property
#End Region

#Region " MergedItems "

        Private _mergedItems As DiagramDrawingMergedItemCollection = Nothing
        Public ReadOnly Property MergedItems() As DiagramDrawingMergedItemCollection
            Get
                Return _mergedItems
            End Get
        End Property
#End Region

#Region " RowItems "
        Private _rowItems As DiagramDrawingRowItemCollection = Nothing

        Public ReadOnly Property RowItems() As DiagramDrawingRowItemCollection
            Get
                Return Me._rowItems
            End Get
        End Property

        Public ReadOnly Property BottomRowItem() As DiagramDrawingRowItem
            Get
                ' An empty page has no bottom row, so Nothing is returned instead of indexing
                ' position -1.
                If RowItems.Count <= 0 Then Return Nothing
                Return RowItems(RowItems.Count - 1)
            End Get
        End Property

#End Region

        ''' <summary>
        ''' Returns True as soon as any row's DrawingItems holds the item. Merged groups are not
        ''' consulted.
        ''' </summary>
        Public Function Contains(ByVal drawingItem As DiagramDrawingItem) As Boolean
            For Each row As DiagramDrawingRowItem In RowItems
                If row.DrawingItems.Contains(drawingItem) Then Return True
            Next
            Return False
        End Function

        Public Function GetItem(ByVal rowIndex As Integer, ByVal colIndex As Integer) As DiagramDrawingItem
            Dim item As DiagramDrawingItem = Nothing
            ' A row index outside the row collection yields Nothing instead of throwing.
            If rowIndex >= 0 AndAlso rowIndex < Me.RowItems.Count Then
                For Each drawingItem As DiagramDrawingItem In RowItems(rowIndex).DrawingItems
                    ' Returns the first item in the row, in collection order, whose
                    ' ContainsColIndex accepts the column. Falls through to Nothing when no item
                    ' does.
                    If drawingItem.ContainsColIndex(colIndex) Then Return drawingItem
                Next
            End If
            Return item
        End Function

#Region " Events "

#Region " ItemAdding "

        Public Event ItemAdding(ByVal sender As Object, ByVal e As DiagramDrawingItemAddingEventArgs)

        Protected Friend Sub OnItemAdding(ByVal e As DiagramDrawingItemAddingEventArgs)
            RaiseEvent ItemAdding(Me, e)
        End Sub

#End Region

#Region " ItemAdded "

        Public Event ItemAdded(ByVal sender As Object, ByVal e As DiagramDrawingItemAddedEventArgs)

        Protected Friend Sub OnItemAdded(ByVal e As DiagramDrawingItemAddedEventArgs)
            RaiseEvent ItemAdded(Me, e)
        End Sub

#End Region

#Region " ItemRemoving "

        Public Event ItemRemoving(ByVal sender As Object, ByVal e As DiagramDrawingItemInfoEventArgs)

        Protected Friend Sub OnItemRemoving(ByVal e As DiagramDrawingItemInfoEventArgs)
            RaiseEvent ItemRemoving(Me, e)
        End Sub

#End Region

#Region " ItemRemoved "

        Public Event ItemRemoved(ByVal sender As Object, ByVal e As EventArgs)

        Protected Friend Sub OnItemRemoved(ByVal e As EventArgs)
            RaiseEvent ItemRemoved(Me, e)
        End Sub

#End Region

#Region " ItemLocationChanged "

        Public Event ItemLocationChanged(ByVal sender As Object, ByVal e As DiagramDrawingItemInfoEventArgs)

        Protected Friend Sub OnItemLocationChanged(ByVal e As DiagramDrawingItemInfoEventArgs)
            RaiseEvent ItemLocationChanged(Me, e)
        End Sub

#End Region

#Region " RowItemAdding "

        Public Event RowItemAdding(ByVal sender As Object, ByVal e As DiagramDrawingRowItemAddingEventArgs)

        Protected Friend Sub OnRowItemAdding(ByVal e As DiagramDrawingRowItemAddingEventArgs)
            RaiseEvent RowItemAdding(Me, e)
        End Sub

#End Region

#Region " RowItemAdded "

        Public Event RowItemAdded(ByVal sender As Object, ByVal e As DiagramDrawingRowItemAddedEventArgs)

        Protected Friend Sub OnRowItemAdded(ByVal e As DiagramDrawingRowItemAddedEventArgs)
            RaiseEvent RowItemAdded(Me, e)
        End Sub

#End Region

#Region " RowItemRemoving "

        Public Event RowItemRemoving(ByVal sender As Object, ByVal e As DiagramDrawingRowItemInfoEventArgs)

        Protected Friend Sub OnRowItemRemoving(ByVal e As DiagramDrawingRowItemInfoEventArgs)
            RaiseEvent RowItemRemoving(Me, e)
        End Sub

#End Region

#Region " RowItemRemoved "

        Public Event RowItemRemoved(ByVal sender As Object, ByVal e As EventArgs)

        Protected Friend Sub OnRowItemRemoved(ByVal e As EventArgs)
            RaiseEvent RowItemRemoved(Me, e)
        End Sub

#End Region

#Region " MergeItemAdding "

        ''' <summary>
        ''' Raised by DiagramDrawingMergedItemCollection.Add before the item enters the list, and so
        ''' also for each item its LoadXml adds.
        ''' </summary>
        Public Event MergeItemAdding(ByVal sender As Object, ByVal e As DiagramDrawingMergeItemEventArgs)

        Protected Friend Sub OnMergeItemAdding(ByVal e As DiagramDrawingMergeItemEventArgs)
            RaiseEvent MergeItemAdding(Me, e)
        End Sub

#End Region

#Region " MergeItemRemoving "

        ''' <summary>
        ''' Raised by the merged-item collection's Remove, RemoveAt and Clear before its list
        ''' changes. Clear raises it once for each item it held.
        ''' </summary>
        Public Event MergeItemRemoving(ByVal sender As Object, ByVal e As DiagramDrawingMergeItemEventArgs)

        Protected Friend Sub OnMergeItemRemoving(ByVal e As DiagramDrawingMergeItemEventArgs)
            RaiseEvent MergeItemRemoving(Me, e)
        End Sub

#End Region

#End Region

        ''' <summary>
        ''' Each collection receives this page as its owner, which is how their changes reach the On
        ''' methods. All four parts are created here and are not reassigned anywhere in this class.
        ''' </summary>
        Public Sub New()
            _rowItems = New DiagramDrawingRowItemCollection(Me)
            _leftRowFixedColInfo = New FixedColInfo()
            _rightRowFixedColInfo = New FixedColInfo()
            _bottomFixedRowItem = New FixedRowItem()
            _mergedItems = New DiagramDrawingMergedItemCollection(Me)
        End Sub

#Region " FixedColInfo "
        ''' <summary>
        ''' Holds the visibility of a fixed side column. Its width is not stored; it always reads
        ''' the 60 default.
        ''' </summary>
        Public Class FixedColInfo

            Public Sub New()
            End Sub

            Private _visible As Boolean = True
            Public Property Visible() As Boolean
                Get
                    Return Me._visible
                End Get
                Set(ByVal value As Boolean)
                    Me._visible = value
                End Set
            End Property

            Public ReadOnly Property Width() As Double
                Get
                    Return Constants.DafaultSideFixedColWidth
                End Get
            End Property

            Public Overridable Sub LoadXml(ByVal parent As XmlElement)
                ' Reads a Boolean attribute named through the Visible property, which is the same
                ' name AppendXml writes.
                Me._visible = XmlTools.GetAttributeValueBoolean(parent, ExpTools.GetPropName(Function() Me.Visible))
            End Sub

            Public Overridable Sub AppendXml(ByVal parent As XmlElement)
                XmlTools.AppendAttribute(parent, ExpTools.GetPropName(Function() Me.Visible), Me.Visible)
            End Sub

        End Class
#End Region

#Region " FixedRowItem "
        ''' <summary>
        ''' The fixed bottom row, with its annotations and a height that defaults to 14. The page's
        ''' LoadXml and AppendXml do not include it, so it keeps its current state across a load.
        ''' </summary>
        Public Class FixedRowItem

            Public Sub New()
            End Sub

            Private _annotations As New DiagramDrawingAnnotationCollection
            Public ReadOnly Property Annotations() As DiagramDrawingAnnotationCollection
                Get
                    Return Me._annotations
                End Get
            End Property

            Private _height As Double = Constants.DafaultBottomFixedRowHeight
            Public Property Height() As Double
                Get
                    Return Me._height
                End Get
                Set(ByVal value As Double)
                    Me._height = value
                End Set
            End Property

        End Class
#End Region

        Public Overridable Sub LoadXml(ByVal parent As XmlElement)
            ' The stored width is assigned straight to the field, so the rescaling done by
            ' RefreshAllItemRangeWidth is not applied here.
            Me._allItemRangeWidth = XmlTools.GetAttributeValueDouble(parent, ExpTools.GetPropName(Function() Me.AllItemRangeWidth))
            ' The side column elements are fetched with the XmlElement indexer, which returns the
            ' first child element with that name.
            Me.LeftRowFixedColInfo.LoadXml(parent(ExpTools.GetPropName(Function() Me.LeftRowFixedColInfo)))
            Me.RightRowFixedColInfo.LoadXml(parent(ExpTools.GetPropName(Function() Me.RightRowFixedColInfo)))
            ' Both collections are cleared first, so a missing RowItems or MergedItems element
            ' leaves them empty instead of keeping earlier content. Rows are loaded before merged
            ' items, the same order AppendXml writes them in.
            RowItems.Clear()
            If XmlTools.ContainsChildElement(parent, ExpTools.GetPropName(Function() Me.RowItems)) Then
                RowItems.LoadXml(parent(ExpTools.GetPropName(Function() Me.RowItems)))
            End If
            MergedItems.Clear()
            If XmlTools.ContainsChildElement(parent, ExpTools.GetPropName(Function() Me.MergedItems)) Then
                MergedItems.LoadXml(parent(ExpTools.GetPropName(Function() Me.MergedItems)))
            End If
        End Sub

        Public Overridable Sub AppendXml(ByVal parent As XmlElement)
            ' Each name comes from ExpTools.GetPropName on the same property that LoadXml passes,
            ' so written and read names stay paired.
            XmlTools.AppendAttribute(parent, ExpTools.GetPropName(Function() Me.AllItemRangeWidth), Me.AllItemRangeWidth)
            Me.LeftRowFixedColInfo.AppendXml(XmlTools.AppendElement(parent, ExpTools.GetPropName(Function() Me.LeftRowFixedColInfo)))
            Me.RightRowFixedColInfo.AppendXml(XmlTools.AppendElement(parent, ExpTools.GetPropName(Function() Me.RightRowFixedColInfo)))
            ' An empty collection writes no element at all. LoadXml checks ContainsChildElement
            ' and treats a missing element as an empty collection.
            If RowItems.Count <> 0 Then
                RowItems.AppendXml(XmlTools.AppendElement(parent, ExpTools.GetPropName(Function() Me.RowItems)))
            End If
            If MergedItems.Count <> 0 Then
                MergedItems.AppendXml(XmlTools.AppendElement(parent, ExpTools.GetPropName(Function() Me.MergedItems)))
            End If
        End Sub

    End Class

End Namespace
