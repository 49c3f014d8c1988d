' Represents one floor row of a diagram. It links a collection entry to a drawing row item, finds
' the rooms whose drawing items sit in that row, and combines or sets their exit-floor and
' gateway-floor flags. It also writes the floor labels and symbol annotations onto the row's left
' and right fixed columns. DrawingRowItem must be attached before AllRooms, ColumnCount or
' RefreshDrawingObject are used. LoadXml attaches it from a stored row index, and each property
' setter that changes what is shown ends by calling RefreshDrawingObject.
Imports System.Xml
Imports System.Linq.Expressions
Imports System.Drawing

Imports Belsara.Win.ElTabelleSheet
Imports Belsara.Win.ElTabelleSheet.GrapeCity.Win.SpreadSheet
Imports Belsara.DocumentObjects
Imports Belsara.BaseCollections
Imports Belsara.Utilitys


Namespace ZALLALOR
''' <summary>
''' The row link is excluded from binary serialization. The XML methods below store it as a row
''' index instead.
''' </summary>
<Serializable()> _
Public Class DiagramFloor
    Inherits DocumentDataCountKeyObjectItemBase(Of DiagramFloorCollection, DiagramFloor)

    Public Sub New(ByVal ownerCollection As DiagramFloorCollection, ByVal key As Integer)
        MyBase.New(ownerCollection, key)
    End Sub

#Region "プロパティー"
    Protected ReadOnly Property DiagramRoot() As DiagramRoot
        Get
            Return Me.OwnerCollection.DiagramRoot
        End Get
    End Property

    Protected ReadOnly Property DrawingPage() As DiagramDrawingPage
        Get
            Return Me.OwnerCollection.DrawingPage
        End Get
    End Property

    ''' <summary>
    ''' Not carried through binary serialization. LoadXml rebuilds it from the DrawingPage.RowItems
    ''' index saved by AppendXml.
    ''' </summary>
    <NonSerialized()> _
    Private _drawingRowItem As DiagramDrawingRowItem = Nothing
    Public Property DrawingRowItem() As DiagramDrawingRowItem
        Get
            Return _drawingRowItem
        End Get
        Set(ByVal value As DiagramDrawingRowItem)
            _drawingRowItem = value
        End Set
    End Property

	''' <summary>
	''' フロアに含まれる室 の配列 (すべて)
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	Public ReadOnly Property AllRooms() As DiagramRoom()
		Get
			' Looks up a room for each drawing item in this row through Rooms.TryItem and skips
			' items that have no room. Rooms that span several floors are included even when
			' another floor owns them.
			Dim rm As New List(Of DiagramRoom)
			For Each di As DiagramDrawingItem In Me.DrawingRowItem.DrawingItems
				Dim r As DiagramRoom = Me.DiagramRoot.Rooms.TryItem(di)
				If r IsNot Nothing Then
					rm.Add(r)
				End If
			Next
			Return rm.ToArray
		End Get
	End Property

    ''' <summary>
    ''' フロアに所属する室 の配列
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property BelongRooms() As DiagramRoom()
        Get
            Dim rm As New List(Of DiagramRoom)
            ' Narrows AllRooms to rooms whose Floor is this instance. A multi-floor room appears
            ' under every row it touches but belongs to only one floor.
            For Each r As DiagramRoom In Me.AllRooms
                If r.Floor Is Me Then
                    rm.Add(r)
                End If
            Next
            Return rm.ToArray
        End Get
    End Property

    ''' <summary>
    ''' Stored and persisted on its own. Nothing shown keeps it in step with the index of
    ''' DrawingRowItem.
    ''' </summary>
    Private _rowIndex As Integer = 0
    Public Property RowIndex() As Integer
        Get
            Return _rowIndex
        End Get
        Set(ByVal value As Integer)
            _rowIndex = value
        End Set
    End Property

	Public Overrides Property Text() As String
		Get
			Return MyBase.Text
		End Get
		Set(ByVal value As String)
			' Redraws only on a real change and only when a row is attached. Because SubText falls
			' back to Text, both side labels pick up the new value.
			If MyBase.Text <> value Then
				MyBase.Text = value
				If Me.DrawingRowItem IsNot Nothing Then
					Me.RefreshDrawingObject()
				End If
			End If
		End Set
	End Property

    ''' <summary>
    ''' Nothing means the right-hand label simply follows Text.
    ''' </summary>
    Private _subText As String = Nothing
    ''' <summary>
    ''' 図面枠 右側に表示する階名
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SubText() As String
        Get
            If _subText IsNot Nothing Then Return _subText
            Return Me.Text
        End Get
        Set(ByVal value As String)
            If _subText <> value Then
				' Storing Nothing when the value equals Text keeps the label linked. For example,
				' with Text "3", setting SubText to "3" stores Nothing, and a later Text of "4"
				' makes SubText "4" as well.
				If value = Me.Text Then
					_subText = Nothing
				Else
					_subText = value
				End If

                If Me.DrawingRowItem IsNot Nothing Then
                    Me.RefreshDrawingObject()
                End If
            End If
        End Set
    End Property

    Public ReadOnly Property Number() As String
        Get
            Dim str As String = ""
            Dim num As Integer = 0
            ' The returned position and the length written into num become the Substring start and
            ' length. When no numeric label is found, the result is an empty string.
            Dim idx As Integer = TextTools.GetFirstIndexLabelPosition(Me.Text, TextTools.IndexLabelTypes.Num, num)
            If idx >= 0 Then
                str = Me.Text.Substring(idx, num)
            End If
            Return str
        End Get
    End Property

	Public Property ColumnCount() As Integer
		Get
			Return Me.DrawingRowItem.DrawingItems.Count
		End Get
		Set(ByVal value As Integer)
			Dim oldValue As Integer = Me.ColumnCount
			' Counts below 1 and unchanged counts are ignored, so a row always keeps at least one
			' column.
			If oldValue = value OrElse value < 1 Then Exit Property
			Dim delta As Integer = Math.Abs(value - oldValue)
			If value > oldValue Then
				For i As Integer = 0 To delta - 1
					' New columns are appended at the end with a value of 0.0.
					Me.DrawingRowItem.DrawingItems.Add(0.0)
				Next
			Else
				Dim cntr As Integer = 0
				' Shrinking first removes empty items from the end backwards, then removes
				' whatever is still owed from the end regardless of content. For example, with 5
				' items where items 1 and 4 are empty, setting 2 gives a delta of 3. Items 4 and 1
				' go first, then the last remaining item (originally 3) goes, leaving items 0 and
				' 2.
				For j As Integer = Me.DrawingRowItem.DrawingItems.Count - 1 To 0 Step -1
					If cntr >= delta Then
						Exit For
					End If

					If Me.DrawingRowItem.DrawingItems(j).IsEmpty Then
						Me.DrawingRowItem.DrawingItems.RemoveAt(j)
						cntr += 1
					End If
				Next
				For j As Integer = Me.DrawingRowItem.DrawingItems.Count - 1 To 0 Step -1
					If cntr >= delta Then
						Exit For
					End If

					Me.DrawingRowItem.DrawingItems.RemoveAt(j)
					cntr += 1
				Next
			End If
			' After any resize, item widths are recomputed first, then the items are spaced
			' evenly, and then the joints are redrawn to match the new layout.
			Me.DrawingPage.RefreshAllItemRangeWidth()
			Me.DrawingRowItem.DrawingItems.EqualSpacingLocation()
            Me.DiagramRoot.ExpJoints.RefreshDrawingObject()
        End Set
    End Property

	Public ReadOnly Property ValidUnitCount() As Integer
		Get
			Return Me.DiagramRoot.Rooms.ValidUnitCount(Me)
		End Get
	End Property

	Public Property ExitFloorCheckState() As CheckState
		Get
			' Only rooms of type 住戸 take part. The first one sets the result, and any later room
			' that disagrees makes the state Indeterminate and stops the scan. With no such rooms,
			' the result is Unchecked.
			Dim ret As CheckState = CheckState.Unchecked
			Dim bCheck As Boolean = False

			Dim ary As New List(Of DiagramRoom.MaisonetteUnitDoorPositions)
			For Each r As DiagramRoom In Me.AllRooms
				If r.RoomType = DiagramRoom.RoomTypes.住戸 Then
					ary.Clear()
					' Builds the door positions from top to bottom for a room spanning 1 to 4
					' floors. This floor's index within r.Floors then picks its position: for a
					' 2-floor room, where this floor is Floors(1), it picks 下階玄関. The room must
					' span 1 to 4 floors and include this floor, or ary(idx) throws.
					Select Case r.Floors.Count
						Case 1
							ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関)
						Case 2
							ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.上階玄関)
							ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関)
						Case 3
							ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.上階玄関)
							ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関)
							ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関)
						Case 4
							ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.上階玄関)
							ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関2)
							ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関1)
							ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関)
					End Select


					Dim idx As Integer = Array.IndexOf(r.Floors, Me)

					Dim v As CheckState = CheckState.Unchecked
					' For a maisonette unit, the floor counts as an exit only if a door exists at
					' that position and the exit flag there is set. Otherwise only the exit flag
					' is used.
					If r.IsMaisonetteUnit Then
						If r.MaisonetteUnitDoorPositionList.ContainsKey(ary(idx)) AndAlso _
							r.MaisonetteUnitDoorPositionList(ary(idx)) AndAlso _
							r.IsExitFloorList(ary(idx)) Then
							v = CheckState.Checked
						Else
							v = CheckState.Unchecked
						End If
					Else
						v = If(r.IsExitFloorList(ary(idx)), CheckState.Checked, CheckState.Unchecked)
					End If

					If Not bCheck Then
						ret = v
						bCheck = True
					ElseIf v <> ret Then
						ret = CheckState.Indeterminate
						Exit For
					End If
				End If
			Next
			Return ret
		End Get
		Set(ByVal value As CheckState)
			' Indeterminate cannot be applied, so it is ignored. Checked and Unchecked are written
			' to every 住戸 room in the row.
			If value = CheckState.Indeterminate Then Exit Property

			Dim ary As New List(Of DiagramRoom.MaisonetteUnitDoorPositions)
			For Each r As DiagramRoom In Me.AllRooms
				If r.RoomType = DiagramRoom.RoomTypes.住戸 Then
					ary.Clear()
					Select Case r.Floors.Count
						Case 1
							ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関)
						Case 2
							ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.上階玄関)
							ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関)
						Case 3
							ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.上階玄関)
							ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関)
							ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関)
						Case 4
							ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.上階玄関)
							ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関2)
							ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関1)
							ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関)
					End Select


					Dim idx As Integer = Array.IndexOf(r.Floors, Me)

					If r.IsMaisonetteUnit Then
						' A maisonette position without a door is always stored as not being an
						' exit, even when Checked is requested.
						r.IsExitFloorList(ary(idx)) = (r.MaisonetteUnitDoorPositionList(ary(idx)) AndAlso (value = CheckState.Checked))
					Else
						r.IsExitFloorList(ary(idx)) = (value = CheckState.Checked)
					End If
				End If
			Next

			' Redraws so the exit-floor symbol follows the new flags.
			Me.RefreshDrawingObject()
		End Set
	End Property

    Public Property GatewayFloorCheckState() As CheckState
        Get
            Dim ret As CheckState = CheckState.Unchecked
            Dim bCheck As Boolean = False

            Dim ary As New List(Of DiagramRoom.MaisonetteUnitDoorPositions)
            For Each r As DiagramRoom In Me.AllRooms
                If r.RoomType = DiagramRoom.RoomTypes.住戸 Then
                    ary.Clear()
                    Select Case r.Floors.Count
                        Case 1
                            ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関)
                        Case 2
                            ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.上階玄関)
                            ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関)
                        Case 3
                            ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.上階玄関)
                            ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関)
                            ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関)
                        Case 4
                            ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.上階玄関)
                            ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関2)
                            ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関1)
                            ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関)
                    End Select


                    Dim idx As Integer = Array.IndexOf(r.Floors, Me)

                    Dim v As CheckState = CheckState.Unchecked
                    ' A missing key counts as unchecked. Unlike the exit-floor state, door
                    ' positions of maisonette units play no part here.
                    If r.IsGatewayFloorList.ContainsKey(ary(idx)) _
                    AndAlso r.IsGatewayFloorList(ary(idx)) Then
                        v = CheckState.Checked
                    Else
                        v = CheckState.Unchecked
                    End If

                    If Not bCheck Then
                        ret = v
                        bCheck = True
                    ElseIf v <> ret Then
                        ret = CheckState.Indeterminate
                        Exit For
                    End If
                End If
            Next
            Return ret
        End Get
        Set(ByVal value As CheckState)
            If value = CheckState.Indeterminate Then Exit Property

            Dim ary As New List(Of DiagramRoom.MaisonetteUnitDoorPositions)
            For Each r As DiagramRoom In Me.AllRooms
                If r.RoomType = DiagramRoom.RoomTypes.住戸 Then
                    ary.Clear()
                    Select Case r.Floors.Count
                        Case 1
                            ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関)
                        Case 2
                            ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.上階玄関)
                            ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関)
                        Case 3
                            ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.上階玄関)
                            ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関)
                            ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関)
                        Case 4
                            ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.上階玄関)
                            ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関2)
                            ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関1)
                            ary.Add(DiagramRoom.MaisonetteUnitDoorPositions.下階玄関)
                    End Select


                    Dim idx As Integer = Array.IndexOf(r.Floors, Me)

                    ' Sets the gateway flag directly, with no door condition, for every 住戸 room
                    ' that touches this floor.
                    r.IsGatewayFloorList(ary(idx)) = (value = CheckState.Checked)
                End If
            Next

            Me.RefreshDrawingObject()
        End Set
    End Property
#End Region

	Public Sub RefreshDrawingObject()
		' Clears the old annotations first so that repeated refreshes do not stack symbols.
		Me.DrawingRowItem.LeftFixedColItem.Annotations.Clear()
		Me.DrawingRowItem.RightFixedColItem.Annotations.Clear()

		Me.DrawingRowItem.LeftFixedColItem.Text = Me.Text & " ▽"
		Me.DrawingRowItem.RightFixedColItem.Text = "▽ " & Me.SubText

		' Indeterminate counts as set, so the symbol shows when any room is marked. Sizes are in
		' base-cell units: width is 80% of the side column and height is a quarter of the row,
		' centred horizontally. For example, a 100×40 base gives w 80, h 10 and x 10, with the
		' exit symbol at y 2 and the gateway symbol below it at y 13.
		If Me._ownerCollection.ShowRefugeSimbol AndAlso Me.ExitFloorCheckState <> CheckState.Unchecked Then
			Dim baseSize As New SizeF(DiagramDrawingPage.Constants.DafaultSideFixedColWidth, DiagramDrawingPage.Constants.DafaultRowHeight)
			Dim font As Font = New Font("MS UI Gothic", 10.0F)
			Dim w As Single = CSng(DiagramDrawingPage.Constants.DafaultSideFixedColWidth * 8 / 10)
			Dim h As Single = CSng(DiagramDrawingPage.Constants.DafaultRowHeight / 4)
			Dim r As New RectangleF((baseSize.Width - w) / 2.0F, CInt(h * 0.2), w, h)
			Dim ta As New TextAnnotation("避難階", font, r, Color.White, Color.DarkGreen, baseSize)
			Me.DrawingRowItem.LeftFixedColItem.Annotations.Add(ta)
		End If
        If Me._ownerCollection.ShowGatewaySimbol AndAlso Me.GatewayFloorCheckState <> CheckState.Unchecked Then
            Dim baseSize As New SizeF(DiagramDrawingPage.Constants.DafaultSideFixedColWidth, DiagramDrawingPage.Constants.DafaultRowHeight)
            Dim font As Font = New Font("MS UI Gothic", 10.0F)
            Dim w As Single = CSng(DiagramDrawingPage.Constants.DafaultSideFixedColWidth * 8 / 10)
            Dim h As Single = CSng(DiagramDrawingPage.Constants.DafaultRowHeight / 4)
            Dim r As New RectangleF((baseSize.Width - w) / 2.0F, CInt(h * 1.3), w, h)
            Dim ta As New TextAnnotation("出入口階", font, r, Color.White, Color.DarkRed, baseSize)
            Me.DrawingRowItem.LeftFixedColItem.Annotations.Add(ta)
        End If
    End Sub

    Public Overrides Sub Import(ByVal item As DiagramFloor)
        MyBase.Import(item)
        ' Copies the raw field, not SubText, so an imported floor whose label followed Text keeps
        ' following it.
        Me._subText = item._subText
    End Sub

    ''' <summary>
    ''' Attribute names come from property names through ExpTools, so renaming a property changes
    ''' the attribute name expected in stored XML.
    ''' </summary>
    Public Overrides Sub LoadXml(ByVal parent As System.Xml.XmlElement)
        MyBase.LoadXml(parent)
        Me._drawingRowItem = Nothing
        Dim rowitemindex As Integer = XmlTools.GetAttributeValueInteger(parent, ExpTools.GetPropName(Of DiagramDrawingRowItem)(Function() Me.DrawingRowItem))
        If rowitemindex >= 0 Then
            ' Resolves the row by index, so the page's RowItems must already be loaded. A negative
            ' index leaves the floor without a row.
            Me._drawingRowItem = Me.DrawingPage.RowItems(rowitemindex)
        End If
        Me._rowIndex = XmlTools.GetAttributeValueInteger(parent, ExpTools.GetPropName(Of Integer)(Function() RowIndex))

		Me._subText = Nothing
		If XmlTools.ContainsAttribute(parent, ExpTools.GetPropName(Of String)(Function() SubText)) Then
			Me._subText = XmlTools.GetAttributeValueString(parent, ExpTools.GetPropName(Of String)(Function() SubText))
		End If

		' When the FlVisible attribute is present, an "F" suffix is added to Text and to a
		' non-empty SubText. Length is used as a Boolean, so zero counts as False. The field is
		' written directly, so no redraw happens, and AppendXml never writes this attribute, so a
		' later save and load does not add the suffix again.
		If XmlTools.ContainsAttribute(parent, "FlVisible") Then
			_Text &= "F"
			If _subText IsNot Nothing AndAlso _subText.Length Then
				_subText &= "F"
			End If
		End If
	End Sub

	Public Overrides Sub AppendXml(ByVal parent As System.Xml.XmlElement)
        MyBase.AppendXml(parent)
        If Me.DrawingRowItem IsNot Nothing Then
            ' The row is saved by its index and omitted when no row is attached. SubText is saved
            ' only when it differs from Text, which keeps the fallback link.
            XmlTools.AppendAttribute(parent, ExpTools.GetPropName(Of DiagramDrawingRowItem)(Function() Me.DrawingRowItem), Me.DrawingRowItem.IndexOf)
        End If
        XmlTools.AppendAttribute(parent, ExpTools.GetPropName(Of Integer)(Function() RowIndex), Me.RowIndex)
        If Me._subText IsNot Nothing Then
            XmlTools.AppendAttribute(parent, ExpTools.GetPropName(Of String)(Function() SubText), Me._subText)
        End If
    End Sub

    ''' <summary>
    ''' A filled box with centred text whose rectangle is stored relative to BaseCellSize and scaled
    ''' to the real cell at draw time.
    ''' </summary>
    Public Class TextAnnotation
        Inherits DiagramDrawingAnnotation

        Public Sub New()
        End Sub
        Public Sub New(ByVal text As String, ByVal font As Font, ByVal rectangle As RectangleF, ByVal foreColor As Color, ByVal backColor As Color, ByVal baseCellSize As SizeF)
            Me._text = text
            Me._font = font
            Me._rectangle = rectangle
            Me._foreColor = foreColor
            Me._backColor = backColor
            Me._baseCellSize = baseCellSize
        End Sub

        Private _text As String = ""
        Public Property Text() As String
            Get
                Return Me._text
            End Get
            Set(ByVal value As String)
                Me._text = value
            End Set
        End Property

        Private _font As Font = Nothing
        Public Property Font() As Font
            Get
                Return Me._font
            End Get
            Set(ByVal value As Font)
                Me._font = value
            End Set
        End Property

        Private _rectangle As New RectangleF
        Public Property Rectangle() As RectangleF
            Get
                Return Me._rectangle
            End Get
            Set(ByVal value As RectangleF)
                Me._rectangle = value
            End Set
        End Property

        Private _foreColor As Color = Color.Empty
        Public Property ForeColor() As Color
            Get
                Return Me._foreColor
            End Get
            Set(ByVal value As Color)
                Me._foreColor = value
            End Set
        End Property

        Private _backColor As Color = Color.Empty
        Public Property BackColor() As Color
            Get
                Return Me._backColor
            End Get
            Set(ByVal value As Color)
                Me._backColor = value
            End Set
        End Property

        Private _baseCellSize As SizeF
        Public Property BaseCellSize() As SizeF
            Get
                Return Me._baseCellSize
            End Get
            Set(ByVal value As SizeF)
                Me._baseCellSize = value
            End Set
        End Property

        Public Overrides Sub Draw(ByVal d As DrawArgs)
            ' Uses one scale, the smaller of the two axis ratios, so the box keeps its shape. For
            ' example, a 100×40 base drawn in a 200×60 cell gives ratios of 2 and 1.5, so the
            ' scale is 1.5.
            Dim scaleX As Double = d.CellRectangle.Width / Me.BaseCellSize.Width
            Dim scaleY As Double = d.CellRectangle.Height / Me.BaseCellSize.Height
            Dim scale As Double = Math.Min(scaleX, scaleY)
            Dim rect As New Rectangle(CInt(Me.Rectangle.X * scale), CInt(Me.Rectangle.Y * scale), CInt(Me.Rectangle.Width * scale), CInt(Me.Rectangle.Height * scale))
            rect.Offset(d.CellRectangle.Location)
            Dim drawForeBrush As New SolidBrush(If(Me.ForeColor.IsEmpty, Me.ForeColor, Me.ForeColor))
            Dim drawBackBrush As New SolidBrush(If(Me.BackColor.IsEmpty, Me.BackColor, Me.BackColor))

            d.Graphics.FillRectangle(drawBackBrush, rect.X, rect.Y, rect.Width, rect.Height)
            ' The font is shrunk to fit the scaled box at the editor's zoom. The text is then
            ' centred using the measured size less 2 in each direction.
            Dim drawFont As Font = DiagramDrawingEditer.GetShrinkToFitFont(d.Graphics, Me.Font, rect.Size, Me.Text, d.Editer.Zoom)
            Dim drawStrSize As SizeF = d.Graphics.MeasureString(Me.Text, drawFont)
            d.Graphics.DrawString(Me.Text, drawFont, drawForeBrush, rect.X + CInt(((rect.Width - (drawStrSize.Width - 2)) / 2)), rect.Y + CInt(((rect.Height - (drawStrSize.Height - 2)) / 2)))
            drawForeBrush.Dispose()
            drawBackBrush.Dispose()
        End Sub

        Public Overrides Function ToString() As String
            Return Me.Text
        End Function

	End Class

End Class
End Namespace
