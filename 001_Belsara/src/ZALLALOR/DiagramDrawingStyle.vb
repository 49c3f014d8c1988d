Namespace ZALLALOR
    ''' <summary>
    ''' Normal and disabled colours, hatch and border for the drawing items listed in DrawingItems.
    ''' </summary>
    <Serializable()> _
    Public Class DiagramDrawingStyle
        ''' <summary>
        ''' Chains through the five-argument constructor into the six-argument one, so every
        ''' constructor of this class ends in the same assignment block.
        ''' </summary>
        Public Sub New()
            ' Defaults: window colours, no hatch colour, horizontal hatch, frame border on.
            Me.New(System.Drawing.SystemColors.Window, System.Drawing.SystemColors.WindowText, System.Drawing.Color.Empty, Drawing2D.HatchStyle.Horizontal, True)
        End Sub
        ''' <summary>
        ''' Passing Nothing fails at once, because the source's BackColor is read before anything is
        ''' assigned. The new style gets its own empty item list, so adding items to it never
        ''' changes the source.
        ''' </summary>
        Public Sub New(ByVal style As DiagramDrawingStyle)
            ' Copies only BackColor, TextColor and IsFrameBorder. The hatch is reset. The disabled
            ' values take the source's normal colours, not its disabled ones. Drawing items are
            ' not copied.
            Me.New(style.BackColor, style.TextColor, System.Drawing.Color.Empty, Drawing2D.HatchStyle.Horizontal, style.IsFrameBorder)
        End Sub
        ''' <summary>
        ''' Gives an empty hatch colour and a horizontal hatch. DiagramDrawingStyleCollection.Add
        ''' builds its styles with this overload.
        ''' </summary>
        Public Sub New(ByVal backColor As Color, ByVal textColor As Color, ByVal isFrameBorder As Boolean)
            Me.New(backColor, textColor, System.Drawing.Color.Empty, Drawing2D.HatchStyle.Horizontal, isFrameBorder)
        End Sub
        ''' <summary>
        ''' Always turns the frame border on. Use the five-argument overload to turn it off.
        ''' </summary>
        Public Sub New(ByVal backColor As Color, ByVal textColor As Color, ByVal hatchColor As System.Drawing.Color, ByVal hatchStyle As Drawing2D.HatchStyle)
            Me.New(backColor, textColor, hatchColor, hatchStyle, True)
        End Sub
        Public Sub New(ByVal backColor As Color, ByVal textColor As Color, ByVal hatchColor As System.Drawing.Color, ByVal hatchStyle As Drawing2D.HatchStyle, ByVal isFrameBorder As Boolean)
            Me.New(backColor, textColor, hatchColor, hatchStyle, isFrameBorder, Nothing)
        End Sub
        ''' <summary>
        ''' All other overloads arrive here. For example, New(Red, Black, True) stores Red and Black
        ''' as both the normal and the disabled colours, Color.Empty as both hatch colours, and an
        ''' empty item list.
        ''' </summary>
        Public Sub New(ByVal backColor As Color, ByVal textColor As Color, ByVal hatchColor As System.Drawing.Color, ByVal hatchStyle As Drawing2D.HatchStyle, ByVal isFrameBorder As Boolean, ByVal drawingItems() As DiagramDrawingItem)
            Me.BackColor = backColor
            Me.TextColor = textColor
            Me.HatchColor = hatchColor
            Me.HatchStyle = hatchStyle
            ' The disabled values start equal to the normal ones. Set them afterwards to make them
            ' differ.
            Me.DisabledBackColor = backColor
            Me.DisabledTextColor = textColor
            Me.DisabledHatchColor = hatchColor
            Me.DisabledHatchStyle = hatchStyle
            Me.IsFrameBorder = isFrameBorder

            ' Nothing leaves the item list empty.
            If drawingItems IsNot Nothing Then
                ' AddRange copies the array's references into this style's own list, so changing
                ' the array later does not change the list. An empty array adds nothing.
                Me.DrawingItems.AddRange(drawingItems)
            End If
        End Sub
        ''' <summary>
        ''' Every constructor overwrites this initial value, so Color.Empty survives only if it is
        ''' passed in.
        ''' </summary>
        Private _backColor As System.Drawing.Color = System.Drawing.Color.Empty
        Public Property BackColor() As System.Drawing.Color
            Get
                Return _backColor
            End Get
            Set(ByVal value As System.Drawing.Color)
                _backColor = value
            End Set
        End Property
        Private _textColor As System.Drawing.Color = System.Drawing.Color.Empty
        Public Property TextColor() As System.Drawing.Color
            Get
                Return _textColor
            End Get
            Set(ByVal value As System.Drawing.Color)
                _textColor = value
            End Set
        End Property
        Private _hatchColor As System.Drawing.Color = System.Drawing.Color.Empty
        Public Property HatchColor() As System.Drawing.Color
            Get
                Return _hatchColor
            End Get
            Set(ByVal value As System.Drawing.Color)
                _hatchColor = value
            End Set
        End Property
        ''' <summary>
        ''' Horizontal matches the hatch style that the constructors pass when none is given.
        ''' </summary>
        Private _hatchStyle As System.Drawing.Drawing2D.HatchStyle = System.Drawing.Drawing2D.HatchStyle.Horizontal
        Public Property HatchStyle() As System.Drawing.Drawing2D.HatchStyle
            Get
                Return _hatchStyle
            End Get
            Set(ByVal value As System.Drawing.Drawing2D.HatchStyle)
                _hatchStyle = value
            End Set
        End Property


        ''' <summary>
        ''' The disabled fields are independent copies. If BackColor is set to Blue after
        ''' construction, DisabledBackColor keeps the colour given to the constructor.
        ''' </summary>
        Private _disabledBackColor As System.Drawing.Color = System.Drawing.Color.Empty
        Public Property DisabledBackColor() As System.Drawing.Color
            Get
                Return _disabledBackColor
            End Get
            Set(ByVal value As System.Drawing.Color)
                _disabledBackColor = value
            End Set
        End Property
        Private _disabledTextColor As System.Drawing.Color = System.Drawing.Color.Empty
        Public Property DisabledTextColor() As System.Drawing.Color
            Get
                Return _disabledTextColor
            End Get
            Set(ByVal value As System.Drawing.Color)
                _disabledTextColor = value
            End Set
        End Property
        Private _disabledHatchColor As System.Drawing.Color = System.Drawing.Color.Empty
        Public Property DisabledHatchColor() As System.Drawing.Color
            Get
                Return _disabledHatchColor
            End Get
            Set(ByVal value As System.Drawing.Color)
                _disabledHatchColor = value
            End Set
        End Property
        Private _disabledHatchStyle As System.Drawing.Drawing2D.HatchStyle = System.Drawing.Drawing2D.HatchStyle.Horizontal
        Public Property DisabledHatchStyle() As System.Drawing.Drawing2D.HatchStyle
            Get
                Return _disabledHatchStyle
            End Get
            Set(ByVal value As System.Drawing.Drawing2D.HatchStyle)
                _disabledHatchStyle = value
            End Set
        End Property

        ''' <summary>
        ''' Only the four-argument constructor forces True. The other overloads take the value from
        ''' their caller or from the source style.
        ''' </summary>
        Private _isFrameBorder As Boolean = True
        Public Property IsFrameBorder() As Boolean
            Get
                Return Me._isFrameBorder
            End Get
            Set(ByVal value As Boolean)
                Me._isFrameBorder = value
            End Set
        End Property

        ''' <summary>
        ''' Nothing stops one item from being listed in several styles. TryItem then returns the
        ''' earliest of them.
        ''' </summary>
        Private _drawingItems As New System.Collections.Generic.List(Of DiagramDrawingItem)
        ''' <summary>
        ''' Returns the live list, not a copy. Callers add and remove items through it, and that
        ''' directly changes what DiagramDrawingStyleCollection.TryItem finds. The list itself
        ''' cannot be replaced.
        ''' </summary>
        Public ReadOnly Property DrawingItems() As System.Collections.Generic.List(Of DiagramDrawingItem)
            Get
                Return Me._drawingItems
            End Get
        End Property

    End Class

    ''' <summary>
    ''' An ordered list of styles. Order matters because TryItem returns the first style that
    ''' matches.
    ''' </summary>
    <Serializable()> _
    Public Class DiagramDrawingStyleCollection
        Implements IEnumerable(Of DiagramDrawingStyle)

        Private _items As New System.Collections.Generic.List(Of DiagramDrawingStyle)

        ''' <summary>
        ''' Removes the styles from the collection only. Each style keeps its own DrawingItems list.
        ''' </summary>
        Public Sub Clear()
            Me._items.Clear()
        End Sub
        Public ReadOnly Property Count() As Integer
            Get
                Return Me._items.Count
            End Get
        End Property
        ''' <summary>
        ''' No duplicate check: the same style can be added twice.
        ''' </summary>
        Public Sub Add(ByVal item As DiagramDrawingStyle)
            Me._items.Add(item)
        End Sub
        ''' <summary>
        ''' foreColor becomes TextColor.
        ''' </summary>
        Public Function Add(ByVal backColor As Color, ByVal foreColor As Color, ByVal isFrameBorder As Boolean) As DiagramDrawingStyle
            ' The new style starts with no drawing items, so TryItem cannot return it until items
            ' are added to its DrawingItems.
            Dim item As New DiagramDrawingStyle(backColor, foreColor, isFrameBorder)
            Me._items.Add(item)
            Return item
        End Function
        ''' <summary>
        ''' List.Contains uses DiagramDrawingStyle's equality. The class declares no Equals
        ''' override, so a separate style with the same colours is not treated as contained.
        ''' </summary>
        Public Function Contains(ByVal item As DiagramDrawingStyle) As Boolean
            Return Me._items.Contains(item)
        End Function
        ''' <summary>
        ''' Linear search in insertion order. Returns Nothing when no style lists the item.
        ''' </summary>
        Public Function TryItem(ByVal drawingItem As DiagramDrawingItem) As DiagramDrawingStyle
            ' Starting with Nothing is what makes a search with no match return Nothing, including
            ' on an empty collection.
            Dim style As DiagramDrawingStyle = Nothing
            For Each item As DiagramDrawingStyle In Me._items
                ' Whether two items match depends on DiagramDrawingItem's equality. For example,
                ' if style A lists X, and style B lists X and Y, then TryItem(X) returns A and
                ' TryItem(Y) returns B.
                If item.DrawingItems.Contains(drawingItem) Then
                    style = item
                    ' Leaving the loop at the first match is what makes the earliest-added style
                    ' win when an item is listed in several styles.
                    Exit For
                End If
            Next
            Return style
        End Function

        ''' <summary>
        ''' Hands out the inner list's enumerator. Adding or clearing styles during a For Each loop
        ''' makes that enumerator throw InvalidOperationException on its next step.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.Generic.IEnumerator(Of DiagramDrawingStyle) Implements System.Collections.Generic.IEnumerable(Of DiagramDrawingStyle).GetEnumerator
            Return Me._items.GetEnumerator
        End Function
        ''' <summary>
        ''' The non-generic interface gets the same enumerator, so loops without a type argument
        ''' visit the styles in the same order.
        ''' </summary>
        Private Function System_Collections_IEnumerable_GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me._items.GetEnumerator
        End Function

    End Class

End Namespace
