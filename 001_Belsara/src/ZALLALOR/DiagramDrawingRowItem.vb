' Represents one row of a diagram drawing page, holding a rounded height, a left and a right fixed
' column item, and a collection of drawing items that belong to this row. The row takes its width
' and position from the collection that owns it, so it must be built with that collection. LoadXml
' and AppendXml mirror each other. Height is an attribute, and the two fixed column items are
' child elements named after their properties. Drawing items are written only when the row has
' some, and they are read back only when their element exists.
Imports Belsara.Utilitys.XmlTools

Namespace ZALLALOR
    <Serializable()> _
    Public Class DiagramDrawingRowItem

        ''' <summary>
        ''' Creates both fixed column items and the drawing item collection up front, with this row
        ''' as the collection's owner; the XML constructor depends on them existing before LoadXml
        ''' fills them in.
        ''' </summary>
        Public Sub New(ByVal ownerCollection As DiagramDrawingRowItemCollection)
            Me._ownerCollection = ownerCollection


            Me._leftFixedColItem = New FixedColItem
            Me._rightFixedColItem = New FixedColItem

            Me._drawingItems = New DiagramDrawingItemCollection(Me)
        End Sub

        Public Sub New(ByVal ownerCollection As DiagramDrawingRowItemCollection, ByVal parent As System.Xml.XmlElement)
            Me.New(ownerCollection)

            LoadXml(parent)
        End Sub

        ''' <summary>
        ''' Width and IndexOf read through this link, and it is not carried through binary
        ''' serialization, so a deserialized row has no owner until one is set.
        ''' </summary>
        <NonSerialized()> _
        Private _ownerCollection As DiagramDrawingRowItemCollection = Nothing
        Protected Friend ReadOnly Property OwnerCollection() As DiagramDrawingRowItemCollection
            Get
                Return Me._ownerCollection
            End Get
        End Property

        Private _height As Double = DiagramDrawingPage.Constants.DafaultRowHeight
        Public Property Height() As Double
            Set(ByVal value As Double)
                ' Stores the value rounded to two decimals, so 12.3456 becomes 12.35; LoadXml
                ' writes the field directly and skips this rounding.
                Me._height = Math.Round(value, 2)
            End Set
            Get
                Return Me._height
            End Get
        End Property

        ''' <summary>
        ''' Text for a fixed column at the row's left or right edge; only Text is read and written
        ''' by its XML methods, the annotations are not.
        ''' </summary>
        Public Class FixedColItem
            Public Sub New()

            End Sub
            Private _text As String = ""
            Public Property Text() As String
                Set(ByVal value As String)
                    Me._text = value
                End Set
                Get
                    Return Me._text
                End Get
            End Property

            Public Overrides Function ToString() As String
                Return Me.Text
            End Function

            Public Overridable Sub LoadXml(ByVal parent As System.Xml.XmlElement)
                Me._text = GetAttributeValueString(parent, ExpTools.GetPropName(Function() Text))
            End Sub
            Public Overridable Sub AppendXml(ByVal parent As System.Xml.XmlElement)
                AppendAttribute(parent, ExpTools.GetPropName(Function() Text), Me.Text)
            End Sub

            Private _annotations As New DiagramDrawingAnnotationCollection
            Public ReadOnly Property Annotations() As DiagramDrawingAnnotationCollection
                Get
                    Return Me._annotations
                End Get
            End Property


        End Class

        Private _leftFixedColItem As FixedColItem = Nothing
        Public ReadOnly Property LeftFixedColItem() As FixedColItem
            Get
                Return Me._leftFixedColItem
            End Get
        End Property
        Private _rightFixedColItem As FixedColItem = Nothing
        Public ReadOnly Property RightFixedColItem() As FixedColItem
            Get
                Return Me._rightFixedColItem
            End Get
        End Property

        Private WithEvents _drawingItems As DiagramDrawingItemCollection = Nothing
        Public ReadOnly Property DrawingItems() As DiagramDrawingItemCollection
            Get
                Return Me._drawingItems
            End Get
        End Property

        ''' <summary>
        ''' Every row reports the same width, the one its owner collection takes from the page.
        ''' </summary>
        Public ReadOnly Property Width() As Double
            Get
                Return Me._ownerCollection.Width
            End Get
        End Property

        ''' <summary>
        ''' A linear search of the owner's list, giving -1 when the row is not in it.
        ''' </summary>
        Public ReadOnly Property IndexOf() As Integer
            Get
                Return OwnerCollection.IndexOf(Me)
            End Get
        End Property

        Public Overridable Sub LoadXml(ByVal parent As System.Xml.XmlElement)
            Me._height = GetAttributeValueDouble(parent, ExpTools.GetPropName(Function() Height))

            ' Both fixed column child elements must be present, because the indexer gives Nothing
            ' for a missing child and LoadXml then reads from it.
            Me._leftFixedColItem.LoadXml(parent(ExpTools.GetPropName(Function() LeftFixedColItem)))
            Me._rightFixedColItem.LoadXml(parent(ExpTools.GetPropName(Function() RightFixedColItem)))

            ' The drawing items element is optional, matching AppendXml, which leaves it out for
            ' an empty row; when it is absent, the current items are left untouched.
            If ContainsChildElement(parent, ExpTools.GetPropName(Function() DrawingItems)) Then
                Me._drawingItems.LoadXml(parent(ExpTools.GetPropName(Function() DrawingItems)))
            End If
        End Sub

        Public Overridable Sub AppendXml(ByVal parent As System.Xml.XmlElement)
            AppendAttribute(parent, ExpTools.GetPropName(Function() Height), Me.Height)

            Me.LeftFixedColItem.AppendXml(AppendElement(parent, ExpTools.GetPropName(Function() LeftFixedColItem)))
            Me.RightFixedColItem.AppendXml(AppendElement(parent, ExpTools.GetPropName(Function() RightFixedColItem)))

            ' The Integer count converts to Boolean, so any non-zero count writes the element.
            If Me.DrawingItems.Count Then
                Me.DrawingItems.AppendXml(AppendElement(parent, ExpTools.GetPropName(Function() DrawingItems)))
            End If
        End Sub


    End Class


End Namespace
