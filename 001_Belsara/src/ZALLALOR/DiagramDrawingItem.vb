' Models one row's drawing items and the vertical groups that link items across rows, with the
' event-argument types passed to the owning page when items are added, moved or removed. A
' DiagramDrawingItem lives in a DiagramDrawingItemCollection, which belongs to a
' DiagramDrawingRowItem, whose owner collection belongs to a DiagramDrawingPage; width, column
' span, ordering and event raising all walk this chain, so an item works only once it is attached.
' A DiagramDrawingMergedItem holds items from different rows in top-to-bottom order and is found
' through the page's MergedItems. Each class can load itself from XML and append itself to XML,
' and merged items refer to drawing items by row and position, so rows must be loaded first.
Option Strict On
Option Compare Binary
Option Explicit On

Imports System.Xml
Imports C1.Win.C1FlexGrid
Imports SXU = Belsara.Utilitys.XmlTools

Namespace ZALLALOR

    ''' <summary>
    ''' Event arguments for item closed or moved
    ''' </summary>
    Public Class DiagramDrawingItemInfoEventArgs
        Inherits EventArgs
        ''' <summary>
        ''' The item the event refers to, fixed at construction; the page receives it when an item's
        ''' location changes or before removal.
        ''' </summary>
        Private _item As DiagramDrawingItem = Nothing

        Public Sub New(ByVal item As DiagramDrawingItem)
            _item = item
        End Sub

        ''' <summary>
        ''' Exposes the affected item to handlers; it has no setter, so handlers cannot swap the
        ''' item.
        ''' </summary>
        Public ReadOnly Property Item() As DiagramDrawingItem
            Get
                Return _item
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Event arguments for item added to the collection.
    ''' </summary>
    Public Class DiagramDrawingItemAddedEventArgs
        Inherits DiagramDrawingItemInfoEventArgs
        ''' <summary>
        ''' Caller-supplied context passed through Add or Insert; it is Nothing when the plain list
        ''' overloads are used.
        ''' </summary>
        Private _argument As Object = Nothing

        ''' <summary>
        ''' Keeps the item in the base class and adds only the extra argument.
        ''' </summary>
        Public Sub New(ByVal item As DiagramDrawingItem, ByVal argument As Object)
            ' Item't eitkelleni
            MyBase.New(item)
            _argument = argument
        End Sub

        Public ReadOnly Property Argument() As Object
            Get
                Return _argument
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Event parameters for item added event.
    ''' </summary>
    ''' <remarks>Azonos m¸k.-t ezÈrt maradt¸l.</remarks>
    Public Class DiagramDrawingItemAddingEventArgs
        Inherits DiagramDrawingItemAddedEventArgs

        ''' <summary>
        ''' Adds no members, so the page's before-add and after-add notifications carry the same
        ''' data and are told apart by type alone.
        ''' </summary>
        Public Sub New(item As DiagramDrawingItem _
                       , argument As Object)
            ' ‚t eitkelleni.
            MyBase.New(item, argument)
        End Sub

    End Class

    ''' <summary>
    ''' Event arguments for row item closed or moved
    ''' </summary>
    Public Class DiagramDrawingRowItemInfoEventArgs
        Inherits EventArgs

        ''' <summary>
        ''' The row item the event refers to, set once in the constructor.
        ''' </summary>
        Private _item As DiagramDrawingRowItem

        Public Sub New(item As DiagramDrawingRowItem)
            _item = item
        End Sub

        Public ReadOnly Property Item() As DiagramDrawingRowItem
            Get
                Return _item
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Event arguments for data item added to the collection.
    ''' </summary>
    Public Class DiagramDrawingRowItemAddedEventArgs
        Inherits DiagramDrawingRowItemInfoEventArgs
        ''' <summary>
        ''' Extra context supplied with a row item add; it may be Nothing.
        ''' </summary>
        Private _argument As Object

        ''' <summary>
        ''' Create new instanze of <see cref="T:DiagramDrawingRowItemAddedEventArgs" /> class.
        ''' </summary>
        ''' <param name="item">Added item.</param>
        ''' <param name="argument">Additional informations.</param>
        Public Sub New(item As DiagramDrawingRowItem, argument As Object)
            ' Item Ètadand.
            MyBase.New(item)
            ' Stored as given, with no copying or checking.
            _argument = argument
        End Sub

        ''' <summary>
        ''' Get additional informations. 
        ''' </summary>
        Public ReadOnly Property Argument() As Object
            Get
                Return _argument
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Event parameters for item added event.
    ''' </summary>
    ''' <remarks>Azonos m¸k.-t ezÈrt maradt¸l.</remarks>
    Public Class DiagramDrawingRowItemAddingEventArgs
        Inherits DiagramDrawingRowItemAddedEventArgs

        ''' <summary>
        ''' Create new instanze of <see cref="T:DiagramDrawingRowItemAddingEventArgs" /> class.
        ''' </summary>
        ''' <param name="item">Added item.</param>
        ''' <param name="argument">Additional informations.</param>
        Public Sub New(item As DiagramDrawingRowItem, argument As Object)
            ' Item Ètadand.
            MyBase.New(item, argument)
        End Sub

    End Class

    ''' <summary>
    ''' Event argumentums for merge item.
    ''' </summary>
    Public Class DiagramDrawingMergeItemEventArgs
        Inherits System.EventArgs
        ''' <summary>
        ''' The merged group the event concerns, read back through Item.
        ''' </summary>
        Private _item As DiagramDrawingMergedItem

        ''' <summary>
        ''' Create new instanze of <see cref="T:DiagramDrawingMergeItemEventArgs" /> class.
        ''' </summary>
        ''' <param name="item">Merged item.</param>
        Public Sub New(item As DiagramDrawingMergedItem)
            ' Item Ètadand.
            _item = item
        End Sub

        ''' <summary>
        ''' Returns the merged group given to the constructor.
        ''' </summary>
        Public ReadOnly Property Item() As DiagramDrawingMergedItem
            Get
                Return _item
            End Get
        End Property
    End Class


    ''' <summary>
    ''' Rajzol‚si elem (egy airport, vagy egy r‚gi‚ben).
    ''' </summary>
    <Serializable()>
    Public Class DiagramDrawingItem
        Implements IComparable(Of DiagramDrawingItem)

        ''' <summary>
        ''' Copies only location, emptiness and texts from the source; TextAlign and Enabled start
        ''' at their defaults. The texts are copied into this item's own list, so later edits to
        ''' either list do not affect the other.
        ''' </summary>
        Public Sub New(ownerCollection As DiagramDrawingItemCollection, sourceItem As DiagramDrawingItem)
            Me.New(ownerCollection,
                 sourceItem.Location,
                 sourceItem.IsEmpty,
                 sourceItem.Texts)
        End Sub

        ''' <summary>
        ''' Convenience overload for an item with no text lines.
        ''' </summary>
        Public Sub New(ownerCollection As DiagramDrawingItemCollection, location As Double, isEmpty As Boolean)
            Me.New(ownerCollection, location, isEmpty, Nothing)
        End Sub

        ''' <summary>
        ''' Sets the fields directly rather than through the Location property, so no
        ''' location-changed event is raised and the location is not rounded while the item is
        ''' built.
        ''' </summary>
        Public Sub New(ownerCollection As DiagramDrawingItemCollection _
                       , location As Double _
                       , isEmpty As Boolean _
                       , texts As IEnumerable(Of String))
            ' Init.
            _ownerCollection = ownerCollection
            _location = location
            _isEmpty = isEmpty
            ' Ha van sz”vektor.
            If texts IsNot Nothing Then
                ' A Nothing texts argument leaves the list empty rather than failing.
                _texts.AddRange(texts)
            End If
        End Sub

        ''' <summary>
        ''' The owner must be set before LoadXml, because the loaded item belongs to that collection
        ''' from the start.
        ''' </summary>
        Public Sub New(ownerCollection As DiagramDrawingItemCollection, parent As XmlElement)
            _ownerCollection = ownerCollection
            LoadXml(parent)
        End Sub

        ''' <summary>
        ''' Nested type with no members; nothing in this code refers to it.
        ''' </summary>
        Public Class TextLines

        End Class

        ''' <summary>
        ''' Owner collection.
        ''' </summary>
        <NonSerialized()>
        Private _ownerCollection As DiagramDrawingItemCollection = Nothing
        ''' <summary>
        ''' Owner collection.
        ''' </summary>
        Protected Friend Property OwnerCollection() As DiagramDrawingItemCollection
            Get
                ' Excluded from serialization, so after deserialization this is Nothing until the
                ' setter assigns an owner.
                Return _ownerCollection
            End Get
            Set(value As DiagramDrawingItemCollection)
                _ownerCollection = value
            End Set
        End Property

        ''' <summary>
        ''' Owner page.
        ''' </summary>
        Protected Friend ReadOnly Property Page As DiagramDrawingPage
            Get
                ' Reached through the owner collection, so it fails when the item has no owner
                ' collection.
                Return OwnerCollection.Page
            End Get
        End Property

        ''' <summary>
        ''' Owner row item.
        ''' </summary>
        Protected Friend ReadOnly Property RowItem As DiagramDrawingRowItem
            Get
                ' The row that holds this item, taken from the owner collection.
                Return OwnerCollection.RowItem
            End Get
        End Property

        ''' <summary>
        ''' Get index of <see cref="T:DiagramDrawingItemCollection"/>.
        ''' </summary>
        Public ReadOnly Property IndexOf As Integer
            Get
                ' Zero-based position in the owning collection, or -1 if the collection no longer
                ' holds this item; CompareTo and merged-item XML both use it.
                Return _ownerCollection.IndexOf(Me)
            End Get
        End Property

        ''' <summary>
        ''' Horizontal offset of the item's start within its row, in the same unit as the row's
        ''' Width.
        ''' </summary>
        Private _location As Double = 0.0
        ''' <summary>
        ''' Location of item.
        ''' </summary>
        Public Property Location() As Double
            Get
                Return _location
            End Get
            Set(value As Double)
                ' The value is rounded to two decimals before the comparison, so setting 12.344
                ' when 12.34 is stored changes nothing and raises no event.
                value = Math.Round(value, 2)
                If value <> _location Then
                    _location = value
                    ' Raised only on a real change, and only through the setter; LoadXml and the
                    ' constructors write the field directly and stay silent.
                    Page.OnItemLocationChanged(New DiagramDrawingItemInfoEventArgs(Me))
                End If
            End Set
        End Property

        ''' <summary>
        ''' Get width of item. 
        ''' </summary>
        Public ReadOnly Property Width() As Double
            Get
                ' Derived rather than stored: the distance to the next item's location, or to the
                ' row's end for the last item.
                Return _ownerCollection.GetWidth(Me)
            End Get
        End Property

        ''' <summary>
        ''' Nincs sz”veg.
        ''' </summary>
        Private _isEmpty As Boolean = False
        ''' <summary>
        ''' Item is without label.
        ''' </summary>
        Public Property IsEmpty() As Boolean
            Get
                ' Marks the item as having no label; it is saved and loaded with the item.
                Return _isEmpty
            End Get
            Set(value As Boolean)
                _isEmpty = value
            End Set
        End Property

        ''' <summary>
        ''' Created with the item and never replaced; constructors and LoadXml fill it in place.
        ''' </summary>
        Private _texts As New List(Of String)
        ''' <summary>
        ''' Returns the live list, so callers can add or remove text lines without going through the
        ''' item.
        ''' </summary>
        Public ReadOnly Property Texts As List(Of String)
            Get
                Return _texts
            End Get
        End Property

        ''' <summary>
        ''' Sz”vegillesztÈs
        ''' </summary>
        ''' <remarks>Enumre csak C1.FlexGrid-es hivatkoz·s·ra van.</remarks>
        Private _textAlign As TextAlignEnum = TextAlignEnum.CenterCenter
        ''' <summary>
        ''' Stored as the C1FlexGrid alignment enum and written to XML as a number.
        ''' </summary>
        Public Property TextAlign() As TextAlignEnum
            Get
                Return _textAlign
            End Get
            Set(value As TextAlignEnum)
                _textAlign = value
            End Set
        End Property

        ''' <summary>
        ''' MegjelenÌtett ·llapot.
        ''' </summary>
        Private _enabled As Boolean = True
        ''' <summary>
        ''' Defaults to True; AppendXml writes it only when False, and LoadXml treats a missing
        ''' attribute as True.
        ''' </summary>
        Public Property Enabled() As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
            End Set
        End Property


        ''' <summary>
        ''' Y ir·nyban SorKˆzbe ÈgÙ vonal
        ''' <remarks>MosolÛdik</remarks>
        ''' </summary>
        Public Function IsRowLink() As Boolean
            ' True when the page's merged-item collection reports holding this item, that is, when
            ' the item is linked vertically to items in other rows.
            Return Page.MergedItems.Contains(Me)
        End Function


        ''' <summary>
        ''' Meg adja a fel¸lsı DrawingItem Itemet
        ''' </summary>
        Public ReadOnly Property UpRowLinkItem As DiagramDrawingItem
            Get
                ' Nothing both when the item is unmerged and when it is already the topmost of its
                ' group.
                Dim ret As DiagramDrawingItem = Nothing
                ' Finds the merged group that contains this item, or Nothing if none does.
                Dim mi As DiagramDrawingMergedItem = Page.MergedItems.TryItem(Me)
                If mi IsNot Nothing Then
                    ret = mi.GetUpRowItem(Me)
                End If
                Return ret
            End Get
        End Property


        ''' <summary>
        ''' Meg adja az als DrawingItem ItemjÈt
        ''' </summary>
        Public ReadOnly Property DownRowLinkItem As DiagramDrawingItem
            Get
                Dim ret As DiagramDrawingItem = Nothing
                Dim mi As DiagramDrawingMergedItem = Page.MergedItems.TryItem(Me)
                If mi IsNot Nothing Then
                    ret = mi.GetDownRowItem(Me)
                End If
                Return ret
            End Get
        End Property




        ''' <summary>
        ''' Y ir·nyban SorKˆzbe ÈgÙ vonalak legfelsı ItemjÈnek vizsg·lata
        ''' <remarks>MosolÛdik</remarks>
        ''' </summary>
        Public ReadOnly Property TopRowLinkItem As DiagramDrawingItem
            Get
                ' Unlike UpRowLinkItem, this falls back to the item itself, so an unmerged item is
                ' its own top.
                Dim ret As DiagramDrawingItem = Me
                Dim mi As DiagramDrawingMergedItem = Page.MergedItems.TryItem(Me)
                If mi IsNot Nothing Then
                    ret = mi.TopRowItem
                End If
                Return ret
            End Get
        End Property
        
        ''' <summary>
        ''' Y ir·nyban SorKˆzbe ÈgÙ vonalak legalsÛ ItemjÈnek vizsg·lata
        ''' <remarks>MosolÛdik</remarks>
        ''' </summary>
        Public ReadOnly Property BottomRowLinkItem As DiagramDrawingItem
            Get
                ' Falls back to the item itself when unmerged, to match TopRowLinkItem.
                Dim ret As DiagramDrawingItem = Me
                Dim mi As DiagramDrawingMergedItem = Page.MergedItems.TryItem(Me)
                If mi IsNot Nothing Then
                    ret = mi.BottomRowItem
                End If
                Return ret
            End Get
        End Property
        ''' <summary>
        ''' Y ir·nyban SorKˆzbe ÈgÙ vonalak ¸sszes DrawingItemje
        ''' <remarks>MosolÛdik</remarks>
        ''' </summary>
        Public ReadOnly Property RowLinkItems() As IEnumerable(Of DiagramDrawingItem)
            Get
                ' A new list on each call, so callers can change it without affecting the merged
                ' group.
                Dim ret As New List(Of DiagramDrawingItem)
                Dim mi As DiagramDrawingMergedItem = Page.MergedItems.TryItem(Me)
                If mi IsNot Nothing Then
                    ' The group's items in their stored top-to-bottom order, this item included.
                    ret.AddRange(mi.DrawingItems)
                Else
                    ' An unmerged item forms a group of one, so callers never get an empty result.
                    ret.Add(Me)
                End If
                Return ret
            End Get
        End Property


        ''' <summary>
        ''' Met adja hogy a k‡t DrawingItem metszi e egymast az X ir·nyban
        ''' </summary>
        ''' <remarks>MosolÛdik</remarks>
        Public Function IsColOverlap(targetItem As DiagramDrawingItem) As Boolean
            ' True whenever GetColOverlap finds any shared column.
            Return GetColOverlap(targetItem) IsNot Nothing
        End Function

        ''' <summary>
        ''' Met adja hogy a k‡t DrawingItem metszi e egymast az X ir·nyban
        ''' </summary>
        ''' <remarks>MosolÛdik</remarks>
        Public Function GetColOverlap(targetItem As DiagramDrawingItem) As ColOverlap
            ' Returns the inclusive column range the two items share, or Nothing when they share
            ' none or the target is Nothing; it never returns an empty ColOverlap.
            Dim ret As ColOverlap = Nothing

            If targetItem IsNot Nothing Then

                ' Column indices are looked up through the row's owner collection on each call, so
                ' both items must be attached to rows.
                Dim refLeftIndex = Me.LeftColIndex
                Dim refRightIndex = Me.RightColIndex


                Dim targetLeftIndex = targetItem.LeftColIndex
                Dim targetRightIndex = targetItem.RightColIndex

                ' The target starts inside this item; the overlap runs from the target's left edge
                ' to the nearer right edge. Example: this item spans 2–5 and the target 4–7,
                ' giving 4–5; this item spans 1–8 and the target 3–4, giving 3–4.
                If refLeftIndex <= targetLeftIndex AndAlso refRightIndex >= targetLeftIndex Then
                    ret = New ColOverlap(targetLeftIndex, Math.Min(refRightIndex, targetRightIndex))
                ElseIf refLeftIndex <= targetRightIndex AndAlso refRightIndex >= targetRightIndex Then
                    ret = New ColOverlap(refLeftIndex, targetRightIndex)
                ElseIf refLeftIndex >= targetLeftIndex AndAlso refLeftIndex <= targetRightIndex Then
                    ret = New ColOverlap(refLeftIndex, refRightIndex)
                End If

            End If

            ' Nothing here is the value IsColOverlap relies on to mean no overlap.
            Return ret
        End Function

        ''' <summary>
        ''' Contains col index 
        ''' </summary>
        ''' <param name="colIndex"></param>
        Public Function ContainsColIndex(colIndex As Integer) As Boolean
            ' Inclusive at both ends: an item spanning columns 3–5 contains 3, 4 and 5.
            Return Not colIndex < LeftColIndex AndAlso Not colIndex > RightColIndex

        End Function

        ''' <summary>
        ''' Get left col index.
        ''' </summary>
        Public ReadOnly Property LeftColIndex As Integer
            Get
                ' The first grid column the item occupies, as computed by the row item's owner
                ' collection; this depends on the item's position and is not stored.
                Return _ownerCollection.RowItem.OwnerCollection.GetColIndex(Me)
            End Get
        End Property

        ''' <summary>
        ''' Get right col index.
        ''' </summary>
        Public ReadOnly Property RightColIndex As Integer
            Get
                ' Inclusive last column: an item starting at column 4 and spanning 3 columns ends
                ' at 4 + 3 - 1 = 6.
                Return LeftColIndex + ColCount - 1
            End Get
        End Property

        ''' <summary>
        ''' Get col span of <see cref="T:DiagramDrawingItemCollection"/>.
        ''' </summary>
        Public ReadOnly Property ColCount As Integer
            Get
                ' Number of grid columns the item spans, worked out by the row item's owner
                ' collection.
                Return _ownerCollection.RowItem.OwnerCollection.GetColCount(Me)
            End Get
        End Property

        ''' <summary>
        ''' ¸sszehasonlÌtja az elemeket.
        ''' </summary>
        Public Function CompareTo(other As DiagramDrawingItem) As Integer Implements IComparable(Of DiagramDrawingItem).CompareTo

            ' Orders items by their row's position on the page, then by position within the row;
            ' this is the order List.Sort uses when a merged group is built.
            Dim ret = 0
            ' A Nothing other compares equal, giving 0 rather than placing it first or last.
            If other IsNot Nothing Then
                ' Both items must be attached to rows, because RowItem and IndexOf walk the owner
                ' chain.
                Dim myIndexR = RowItem.IndexOf
                Dim hisIndexR = other.RowItem.IndexOf
                If myIndexR < hisIndexR Then
                    ret = -1
                ElseIf myIndexR > hisIndexR Then
                    ret = 1
                Else ' egyez.
                    ' Only reached when both items are in the same row, so their positions in that
                    ' row decide.
                    Dim myIndex = IndexOf
                    Dim hisIndex = other.IndexOf
                    If myIndex < hisIndex Then
                        ret = -1
                    ElseIf myIndex > hisIndex Then
                        ret = 1
                    End If
                End If
            End If
            ' 0 also results for the same item, or two items whose row and position match.
            Return ret
        End Function


        ''' <summary>
        ''' Inclusive column range shared by two items; -1 on either side marks an empty range.
        ''' </summary>
        Public Class ColOverlap
            ''' <summary>
            ''' The parameterless form starts empty, with both indices -1.
            ''' </summary>
            Public Sub New()
                _leftIndex = -1
                _rightIndex = -1
            End Sub

            ''' <summary>
            ''' The indices are stored as given, without checking that left is not greater than
            ''' right.
            ''' </summary>
            Public Sub New(leftIndex As Integer, rightIndex As Integer)
                _leftIndex = leftIndex
                _rightIndex = rightIndex
            End Sub


            ''' <summary>
            ''' True if either bound is negative, so an overlap with only one side set still counts
            ''' as empty.
            ''' </summary>
            Public ReadOnly Property IsEmpty As Boolean
                Get
                    If LeftIndex < 0 OrElse RightIndex < 0 Then
                        Return True
                    End If

                    Return False
                End Get
            End Property

            ''' <summary>
            ''' Left col index of overlap
            ''' </summary>
            Public Property LeftIndex() As Integer
                Get
                    Return _leftIndex
                End Get
                Set(value As Integer)
                    _leftIndex = value
                End Set
            End Property
            Private _leftIndex As Integer = -1

            ''' <summary>
            ''' Right col index of overlap
            ''' </summary>
            Public Property RightIndex() As Integer
                Get
                    Return _rightIndex
                End Get
                Set(value As Integer)
                    _rightIndex = value

                End Set
            End Property
            Private _rightIndex As Integer = -1
        End Class

        ''' <summary>
        ''' Loads properties from xml element.
        ''' </summary>
        Public Overridable Sub LoadXml(parent As XmlElement)
            ' Fields are written directly, so loading neither rounds the location nor raises a
            ' page event; attribute names come from the property names through
            ' ExpTools.GetPropName.
            _location = SXU.GetAttributeValueDouble(parent, ExpTools.GetPropName(Function() Location))
            _isEmpty = SXU.GetAttributeValueBoolean(parent, ExpTools.GetPropName(Function() IsEmpty))

            ' Cleared first so loading into an existing item replaces its texts instead of adding
            ' to them.
            _texts.Clear()

            ' A single Text attribute on the element wins: it becomes the only text line, and any
            ' Texts child element is then ignored.
            If SXU.ContainsAttribute(parent, "Text") Then
                _texts.Add(SXU.GetAttributeValueString(parent, "Text"))
            Else
                ' Otherwise each Item child of the Texts element adds one line, in document order;
                ' non-element nodes and differently named children are skipped.
                Dim xmlChild = SXU.GetChildElement(parent, ExpTools.GetPropName(Function() Texts))
                If xmlChild IsNot Nothing Then
                    Dim xmlItem As XmlElement
                    For Each xe As XmlNode In xmlChild.ChildNodes
                        xmlItem = TryCast(xe, XmlElement)
                        If xmlItem IsNot Nothing AndAlso xmlItem.Name = "Item" Then
                            _texts.Add(SXU.GetAttributeValueString(xmlItem, "Text"))
                        End If
                    Next
                End If
            End If

            ' Stored as an integer and cast back to the enum without a range check.
            _textAlign = CType(SXU.GetAttributeValueInteger(parent, ExpTools.GetPropName(Function() TextAlign)), TextAlignEnum)

            ' Reset to True before the check, so a missing Enabled attribute always means enabled
            ' even when the item was disabled before loading.
            _enabled = True
            If SXU.ContainsAttribute(parent, ExpTools.GetPropName(Function() Enabled)) Then
                _enabled = SXU.GetAttributeValueBoolean(parent, ExpTools.GetPropName(Function() Enabled))
            End If
        End Sub

        ''' <summary>
        ''' Append properties as child of parent.
        ''' </summary>
        Public Overridable Sub AppendXml(parent As XmlElement)
            ' Location is written as held; the setter has already rounded it to two decimals.
            SXU.AppendAttribute(parent, ExpTools.GetPropName(Function() Location), Location)
            SXU.AppendAttribute(parent, ExpTools.GetPropName(Function() IsEmpty), IsEmpty)

            ' Texts are always written as a Texts element with Item children, never as the single
            ' Text attribute, even for one line; LoadXml reads both forms.
            Dim xmlChild = SXU.AppendElement(parent, ExpTools.GetPropName(Function() Texts))
            For Each text As String In Texts
                Dim xmlItem = SXU.AppendElement(xmlChild, "Item")
                SXU.AppendAttribute(xmlItem, "Text", text)
            Next

            ' Written as the enum's value, which LoadXml reads back as an integer.
            SXU.AppendAttribute(parent, ExpTools.GetPropName(Function() TextAlign), TextAlign)

            ' Written only when False, since LoadXml treats a missing attribute as enabled.
            If Not Enabled Then
                SXU.AppendAttribute(parent, ExpTools.GetPropName(Function() Enabled), Enabled, True)
            End If
        End Sub

    End Class

    ''' <summary>
    ''' Rajzol√°si elemek.
    ''' </summary>
    <Serializable()>
    Public Class DiagramDrawingItemCollection
        Implements IList(Of DiagramDrawingItem)

        ''' <summary>
        ''' The row item is the only link from a collection to its page; Page and every page event
        ''' depend on it.
        ''' </summary>
        Public Sub New(rowItem As DiagramDrawingRowItem)
            _rowItem = rowItem
        End Sub

        ''' <summary>
        ''' List of items.
        ''' </summary>
        Protected ReadOnly Property Items() As List(Of DiagramDrawingItem)
            Get
                Return _items
            End Get
        End Property
        ''' <summary>
        ''' The backing list; its order sets each item's position, its width and its column index.
        ''' </summary>
        Private _items As New List(Of DiagramDrawingItem)

        ''' <summary>
        ''' Owner row item.
        ''' </summary>
        Protected Friend ReadOnly Property RowItem As DiagramDrawingRowItem
            Get
                Return _rowItem
            End Get
        End Property
        ''' <summary>
        ''' Excluded from serialization, so a deserialized collection has no row item and cannot
        ''' reach its page.
        ''' </summary>
        <NonSerialized()>
        Private _rowItem As DiagramDrawingRowItem = Nothing

        ''' <summary>
        ''' Owner page.
        ''' </summary>
        Protected Friend ReadOnly Property Page As DiagramDrawingPage
            Get
                ' Goes from row item to row collection to page, so every add, insert or remove
                ' needs the full chain in place.
                Return RowItem.OwnerCollection.Page
            End Get
        End Property

        ''' <summary>
        ''' Add DrawingItems to row item.
        ''' </summary>
        Public Sub CreateItems(count As Integer)

            ' Each new item is placed at its equal-spacing offset. Example: a row 100 wide with
            ' count 4 gives locations 0, 25, 50 and 75. A count of 0 or less adds nothing.
            For i As Integer = 0 To count - 1
                ' Uses the constructor, which skips rounding, so locations keep full precision
                ' until next set through Location.
                Dim item As New DiagramDrawingItem(Me, GetEqualSpacing(i, count), False)
                Add(item)
            Next

            ' Refresh.
            RowItem.OwnerCollection.Refresh()
        End Sub

        ''' <summary>
        ''' Get width of item.
        ''' </summary>
        Public Function GetWidth(item As DiagramDrawingItem) As Double
            ' Returns 0 when the item is not in this collection.
            Dim ret = 0.0
            Dim index As Integer = IndexOf(item)
            If index >= 0 Then
                ' Ha van item a kˆvetkezıtıl.
                If index < Count - 1 Then
                    ' Width runs to the next item's start. Example: items at 0, 25, 50 and 75 each
                    ' get 25.
                    ret = Me(index + 1).Location - item.Location
                Else
                    ' The last item runs to the row's end: with row width 100 and location 75 the
                    ' result is 25.
                    ret = RowItem.Width - item.Location
                End If
            End If
            Return ret
        End Function

        ''' <summary>
        ''' Get equal spacing width of first grid (for example if grid is separated to mm or separated to percent is different)
        ''' </summary>
        ''' <param name="index">Index of processing location.</param>
        ''' <param name="count">Count of processing locations.</param>
        ''' <returns>Location of offset.</returns>
        Protected Function GetEqualSpacing(index As Integer, count As Integer) As Double
            ' Offset of the index-th of count equal slices of the row width; index 0 is always at
            ' 0. A count of 0 is not guarded here.
            Return index * RowItem.Width / count
        End Function

        ''' <summary>
        ''' Get equal spacing location of first grid (for example if grid is separated to mm or separated to percent is different)
        ''' </summary>
        Public Sub EqualSpacingLocation()
            ' Repositions existing items in list order, using the current Count as the number of
            ' slices.
            Dim index = 0
            For Each item As DiagramDrawingItem In Me
                ' Goes through the Location setter, so values are rounded and each changed item
                ' raises a page event. Example: 3 items in a row 100 wide move to 0, 33.33 and
                ' 66.67.
                item.Location = GetEqualSpacing(index, Count)
                index += 1
            Next

        End Sub


        ''' <summary>
        ''' HozzaAdassa a kollekcihoz Ez az alap fuggveny a tobbi ehhez kepest lett ertelmezve csak neki adtam egy 
        ''' Default erteket a Try-nak
        ''' </summary>
        Public Function Add(location As Double) As DiagramDrawingItem
            ' New items default to having a label.
            Return Add(location, False)
        End Function

        ''' <summary>
        ''' Creates an item owned by this collection and routes it through the event-raising Add.
        ''' </summary>
        Public Function Add(location As Double, isEmpty As Boolean) As DiagramDrawingItem
            Dim ret = New DiagramDrawingItem(Me, location, isEmpty)
            Add(ret)
            Return ret
        End Function

        ''' <summary>
        ''' The ICollection entry point, which passes no extra argument to the page events.
        ''' </summary>
        Public Sub Add(item As DiagramDrawingItem) Implements ICollection(Of DiagramDrawingItem).Add
            Add(item, Nothing)
        End Sub


        ''' <summary>
        ''' HozzaAdassa a kollekcihoz Ez az alap fuggveny a tobbi ehhez kepest lett ertelmezve csak neki adtam egy 
        ''' Default erteket a Try-nak
        ''' </summary>
        Public Sub Add(item As DiagramDrawingItem, argument As Object)
            ' All add overloads end here: the page is told before the list changes and again
            ' after, with the same item and argument.
            Page.OnItemAdding(New DiagramDrawingItemAddingEventArgs(item, argument))

            ' Appends without checking for duplicates or for the item's own owner collection.
            Items.Add(item)

            ' Raised after the item is in the list, so handlers can already read its IndexOf and
            ' Width.
            Page.OnItemAdded(New DiagramDrawingItemAddedEventArgs(item, argument))
        End Sub


        ''' <summary>
        ''' Same as Add, but places the new item at index, which shifts the following items and so
        ''' their widths and column indices.
        ''' </summary>
        Public Function Insert(index As Integer, location As Double) As DiagramDrawingItem
            Return Insert(index, location, False)
        End Function

        ''' <summary>
        ''' Builds the item with this collection as owner before inserting it.
        ''' </summary>
        Public Function Insert(index As Integer, location As Double, isEmpty As Boolean) As DiagramDrawingItem
            Dim ret = New DiagramDrawingItem(Me, location, isEmpty)
            Insert(index, ret)
            Return ret
        End Function

        ''' <summary>
        ''' The IList entry point, with no extra argument for the events.
        ''' </summary>
        Public Sub Insert(index As Integer, item As DiagramDrawingItem) Implements IList(Of DiagramDrawingItem).Insert
            Insert(index, item, Nothing)
        End Sub


        ''' <summary>
        ''' All insert overloads end here; events are raised on each side of the insert, as in Add.
        ''' </summary>
        Public Sub Insert(index As Integer, item As DiagramDrawingItem, argument As Object)
            ' Raised before the list changes, so the item's IndexOf is still -1 for handlers.
            Page.OnItemAdding(New DiagramDrawingItemAddingEventArgs(item, argument))

            Items.Insert(index, item)

            Page.OnItemAdded(New DiagramDrawingItemAddedEventArgs(item, argument))
        End Sub

        ''' <summary>
        ''' Read straight from the list, so it reflects changes made through the indexer too.
        ''' </summary>
        Public ReadOnly Property Count() As Integer Implements ICollection(Of DiagramDrawingItem).Count
            Get
                Return Items.Count
            End Get
        End Property

        ''' <summary>
        ''' Removes items one at a time through Remove, so each removal dissolves its merged group
        ''' and raises its page events.
        ''' </summary>
        Public Sub Clear() Implements ICollection(Of DiagramDrawingItem).Clear

            ' The loop counter only fixes how many removals occur; Count is read once, at the
            ' start.
            For i As Integer = Count - 1 To 0 Step -1
                ' Always removes the first item, since the remaining items move down after each
                ' removal.
                RemoveAt(0)
            Next
        End Sub

        ''' <summary>
        ''' Default member, so the collection can be indexed like an array.
        ''' </summary>
        Default Public Property Item(ByVal index As Integer) As DiagramDrawingItem Implements IList(Of DiagramDrawingItem).Item
            Get
                Return Items(index)
            End Get
            Set(ByVal value As DiagramDrawingItem)
                ' The setter writes the list directly: no page events, and the replaced item's
                ' merged group stays as it was.
                Items(index) = value
            End Set
        End Property

        ''' <summary>
        ''' Reference-based lookup on the list, since DiagramDrawingItem does not override Equals
        ''' here.
        ''' </summary>
        Public Function Contains(item As DiagramDrawingItem) As Boolean Implements ICollection(Of DiagramDrawingItem).Contains
            Return Items.Contains(item)

        End Function

        Public Sub CopyTo(array() As DiagramDrawingItem, arrayIndex As Integer) Implements ICollection(Of DiagramDrawingItem).CopyTo
            Items.CopyTo(array, arrayIndex)

        End Sub

        Private ReadOnly Property ICollection_IsReadOnly As Boolean Implements ICollection(Of DiagramDrawingItem).IsReadOnly
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Returns -1 for an item not in the list; GetWidth and the items' own IndexOf rely on
        ''' that.
        ''' </summary>
        Public Function IndexOf(item As DiagramDrawingItem) As Integer Implements IList(Of DiagramDrawingItem).IndexOf
            Return Items.IndexOf(item)
        End Function

        ''' <summary>
        ''' Goes through Remove so that merge cleanup and events also happen for index-based
        ''' removal.
        ''' </summary>
        Public Sub RemoveAt(index As Integer) Implements IList(Of DiagramDrawingItem).RemoveAt
            ' Throws for an out-of-range index when the list is indexed, before any event is
            ' raised.
            Remove(Items(index))
        End Sub

        ''' <summary>
        ''' ElemekTorlese az adatallomanybol
        ''' </summary>
        Public Function Remove(item As DiagramDrawingItem) As Boolean Implements ICollection(Of DiagramDrawingItem).Remove

            ' The merged group holding this item is found first, so removing one item removes the
            ' whole vertical link it belongs to.
            Dim my = Page.MergedItems.TryItem(item)
            If my IsNot Nothing Then
                ' The group is removed from its own collection, leaving the other items in it
                ' unmerged.
                my.OwnerCollection.Remove(my)
            End If

            ' Raised before the list changes, so handlers still see the item's old position.
            Page.OnItemRemoving(New DiagramDrawingItemInfoEventArgs(item))

            ' False when the item was not in this collection; the events on either side are raised
            ' anyway.
            Dim ret = Items.Remove(item)

            ' The after-removal event carries no item, only empty event arguments.
            Page.OnItemRemoved(New System.EventArgs)

            ' Reports whether the list actually held the item.
            Return ret
        End Function

        Public Function GetEnumerator() As IEnumerator(Of DiagramDrawingItem) Implements IEnumerable(Of DiagramDrawingItem).GetEnumerator
            Return Items.GetEnumerator
        End Function

        Private Function IEnumerable_GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator
        End Function

        ''' <summary>
        ''' Loads properties from xml element. 
        ''' </summary>
        Public Overridable Sub LoadXml(parent As XmlElement)
            ' Goes through Clear, so existing items are removed with their merged groups and
            ' events before loading.
            Clear()

            ' Each child is cast to XmlElement as it is enumerated.
            For Each xmlItem As XmlElement In parent.ChildNodes
                Select Case xmlItem.Name
                    Case "Item"
                        ' Only Item elements become drawing items, in document order, and each
                        ' goes through Add, so the page sees an add event for each.
                        Add(New DiagramDrawingItem(Me, xmlItem))
                End Select
            Next
        End Sub

        ''' <summary>
        ''' Append differences as child of parent.
        ''' </summary>
        Public Overridable Sub AppendXml(parent As XmlElement)
            ' Items are written in list order; merged groups save items by their position here, so
            ' this order must match on reload.
            For Each item As DiagramDrawingItem In Me
                ' Each item writes its attributes onto a new Item element under parent.
                item.AppendXml(SXU.AppendElement(parent, "Item"))
            Next
        End Sub

    End Class

    ''' <summary>
    ''' Összekapcsolt rajzolási elemek
    ''' </summary>
    <Serializable()>
    Public Class DiagramDrawingMergedItem

        ''' <summary>
        ''' Create new instanze.
        ''' </summary>
        Public Sub New(ownerCollection As DiagramDrawingMergedItemCollection, parent As XmlElement)
            ' The owner must be set first, because LoadXml reaches the page through it to resolve
            ' item references.
            _ownerCollection = ownerCollection
            ' Merged-item loading looks items up on the page, so the rows and their drawing items
            ' must already be loaded.
            LoadXml(parent)
        End Sub

        ''' <summary>
        ''' Create new instanze
        ''' </summary>
        Public Sub New(ownerCollection As DiagramDrawingMergedItemCollection, rows As IEnumerable(Of DiagramDrawingItem))
            ' Builds a group from the given items, from any rows.
            _ownerCollection = ownerCollection
            ' The list is a copy of the given items, so later changes to the source do not affect
            ' the group.
            _drawingItems.AddRange(rows)
            ' Sorted with DiagramDrawingItem.CompareTo, by row position then position in the row,
            ' so index 0 is the topmost item; all the up, down, top and bottom lookups depend on
            ' this order.
            _drawingItems.Sort()
        End Sub

        ''' <summary>
        ''' Owner collection.
        ''' </summary>
        Public ReadOnly Property OwnerCollection As DiagramDrawingMergedItemCollection
            Get
                Return _ownerCollection
            End Get
        End Property
        ''' <summary>
        ''' Excluded from serialization, so a deserialized group has no owner and cannot reach its
        ''' page.
        ''' </summary>
        <NonSerialized()>
        Private _ownerCollection As DiagramDrawingMergedItemCollection = Nothing


        Public ReadOnly Property Page As DiagramDrawingPage
            Get
                ' Fails when the group has no owner collection.
                Return _ownerCollection.Page
            End Get
        End Property

        ''' <summary>
        ''' Exposed as IEnumerable, but the live list is returned.
        ''' </summary>
        Public ReadOnly Property DrawingItems As IEnumerable(Of DiagramDrawingItem)
            Get
                Return _drawingItems
            End Get
        End Property
        ''' <summary>
        ''' Ordered from top to bottom once built.
        ''' </summary>
        Private _drawingItems As New List(Of DiagramDrawingItem)

        ''' <summary>
        ''' Returns the item just above in the group, or Nothing when the given item is first or not
        ''' in the group.
        ''' </summary>
        Public Function GetUpRowItem(drawingItem As DiagramDrawingItem) As DiagramDrawingItem
            Dim ret As DiagramDrawingItem = Nothing

            ' Reference lookup in the sorted list; -1 when the item is not in this group.
            Dim index = _drawingItems.IndexOf(drawingItem)
            If index > -1 Then
                ' The first item has nothing above it.
                If index > 0 Then
                    ret = _drawingItems(index - 1)
                End If
            End If

            Return ret
        End Function

        ''' <summary>
        ''' Returns the item just below in the group, or Nothing when the given item is last or not
        ''' in the group.
        ''' </summary>
        Public Function GetDownRowItem(drawingItem As DiagramDrawingItem) As DiagramDrawingItem
            Dim ret As DiagramDrawingItem = Nothing

            Dim index = _drawingItems.IndexOf(drawingItem)
            If index > -1 Then
                ' The last item has nothing below it.
                If index < _drawingItems.Count - 1 Then
                    ret = _drawingItems(index + 1)
                End If
            End If

            Return ret
        End Function

        ''' <summary>
        ''' First item in the sorted list, or Nothing when the group is empty.
        ''' </summary>
        Public ReadOnly Property TopRowItem As DiagramDrawingItem
            Get
                If _drawingItems.Count > 0 Then
                    Return _drawingItems(0)
                End If
                Return Nothing

            End Get
        End Property

        ''' <summary>
        ''' Last item in the sorted list, or Nothing when the group is empty.
        ''' </summary>
        Public ReadOnly Property BottomRowItem As DiagramDrawingItem
            Get
                If _drawingItems.Count > 0 Then
                    Return _drawingItems(_drawingItems.Count - 1)
                End If
                Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' Loads properties from xml element.
        ''' </summary>
        Public Overridable Sub LoadXml(parent As XmlElement)
            ' Cleared so loading replaces the group's members rather than adding to them.
            _drawingItems.Clear()

            ' Members sit under a child element named after DrawingItems; when it is missing the
            ' group stays empty.
            Dim xmlDrawingItems = SXU.GetChildElement(parent, ExpTools.GetPropName(Function() DrawingItems))

            If xmlDrawingItems IsNot Nothing Then
                Dim xmlRowIndex As Integer
                Dim xmlColIndex As Integer
                For Each xe As XmlNode In xmlDrawingItems.ChildNodes
                    Dim xmlItem = TryCast(xe, XmlElement)
                    If xmlItem IsNot Nothing Then

                        Select Case xmlItem.Name
                            Case "Item"
                                ' RowIndex is the row's position on the page and ColIndex is the
                                ' item's position within that row's collection, not its grid
                                ' column.
                                xmlRowIndex = SXU.GetAttributeValueInteger(xmlItem, "RowIndex")
                                xmlColIndex = SXU.GetAttributeValueInteger(xmlItem, "ColIndex")

                                ' Both indices are resolved against the page as it is now and are
                                ' not checked; the items are kept in file order with no re-sort,
                                ' which matches the sorted order they were saved in.
                                _drawingItems.Add(OwnerCollection.Page.RowItems(xmlRowIndex).DrawingItems(xmlColIndex))
                        End Select
                    End If
                Next
            End If

        End Sub

        ''' <summary>
        ''' Append merge items to xml element.
        ''' </summary>
        Public Overridable Sub AppendXml(parent As XmlElement)
            ' An empty group writes nothing at all, not even the DrawingItems element.
            If DrawingItems.Count = 0 Then Exit Sub

            'Append xmlMergeItems.
            Dim xmlItems = SXU.AppendElement(parent, ExpTools.GetPropName(Function() DrawingItems))

            For Each item As DiagramDrawingItem In DrawingItems
                Dim xmlItem = SXU.AppendElement(xmlItems, "Item")

                ' Written as the row's position among the page's rows, which LoadXml uses to index
                ' Page.RowItems.
                SXU.AppendAttribute(xmlItem, "RowIndex", item.RowItem.IndexOf, True)
                ' The item's position in its row collection, not LeftColIndex; reloading gives the
                ' same item only if the row's items keep their order.
                SXU.AppendAttribute(xmlItem, "ColIndex", item.IndexOf, True)
            Next

        End Sub



    End Class
End Namespace
