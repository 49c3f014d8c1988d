' Marks places on a diagram page by item position and draws a marker for each one. Each
' DiagramExpJoint stores only an index into the page's bottom row of drawing items, and that index
' is saved to and read from XML as an attribute named after the ItemIndex property.
' DiagramExpJointCollection first drops joints whose index falls past the end of the bottom row.
' It then rebuilds the bottom fixed row's annotations with one ExpJointAnnotation per joint. Each
' annotation draws a triangle and a label above the referenced item.
Imports Belsara
Imports Belsara.Utilitys

Namespace ZALLALOR
''' <summary>
''' 総漏洩箇所
''' </summary>
<Serializable()> _
Public Class DiagramExpJoint

	Public Sub New(ByVal ownerCollection As DiagramExpJointCollection, ByVal itemIndex As Integer)
		_ownerCollection = ownerCollection
		_itemIndex = itemIndex
	End Sub

	''' <summary>
	''' The owner is set before LoadXml, so a joint built from XML already belongs to its
	''' collection.
	''' </summary>
	Public Sub New(ByVal ownerCollection As DiagramExpJointCollection, ByVal parent As System.Xml.XmlElement)
		_ownerCollection = ownerCollection
		LoadXml(parent)
	End Sub

	''' <summary>
	''' The back-reference is excluded from binary serialization, so after deserialization it stays
	''' Nothing until it is set again.
	''' </summary>
	<NonSerialized()> _
	Private _ownerCollection As DiagramExpJointCollection = Nothing
	Protected Friend Property OwnerCollection() As DiagramExpJointCollection
		Get
			Return _ownerCollection
		End Get
		Set(ByVal value As DiagramExpJointCollection)
			_ownerCollection = value
		End Set
	End Property

	Private _itemIndex As Integer = 0
	Public Property ItemIndex() As Integer
		Get
			Return _itemIndex
		End Get
		Set(ByVal Value As Integer)
			_itemIndex = Value
		End Set
	End Property

	Public Function CreateAnnotation() As ExpJointAnnotation
		Dim ret As New ExpJointAnnotation(Me)
		Return ret
	End Function


	Public Sub LoadXml(ByVal parent As System.Xml.XmlElement)
		' The attribute name comes from the property name, so renaming ItemIndex changes the XML
		' format that is read and written.
		_itemIndex = XmlTools.GetAttributeValueInteger(parent, ExpTools.GetPropName(Function() ItemIndex))
	End Sub

	Public Sub AppendXml(ByVal parent As System.Xml.XmlElement)
		XmlTools.AppendAttribute(parent, ExpTools.GetPropName(Function() ItemIndex), ItemIndex)
	End Sub


	Public Class ExpJointAnnotation
		Inherits DiagramDrawingAnnotation

		Public Sub New(ByVal expJoint As DiagramExpJoint)
			_expJoint = expJoint
		End Sub

		Private _expJoint As DiagramExpJoint = Nothing
		Protected ReadOnly Property ExpJoint() As DiagramExpJoint
			Get
				Return _expJoint
			End Get
		End Property

		Public Overrides Sub Draw(ByVal d As DiagramDrawingAnnotation.DrawArgs)
			Dim scale As Double = d.CellRectangle.Height / DiagramDrawingPage.Constants.DafaultBottomFixedRowHeight
			Dim dirRow As DiagramDrawingRowItem = d.Editer.DrawingPage.BottomRowItem
			Dim itemIndex As Integer = ExpJoint.ItemIndex
			' A negative or too-large index draws nothing instead of throwing.
			If itemIndex < 0 OrElse itemIndex >= dirRow.DrawingItems.Count Then Exit Sub
			Dim dirItem As DiagramDrawingItem = dirRow.DrawingItems(itemIndex)

			' The measured cells run from column 0 up to the column just before the item's left
			' column, so size.Width is the x position of the item's left edge.
			Dim size As Size = DiagramDrawingEditer.GetCellRangePixcelSize(d.Editer.Grid, d.Editer.Grid.GetCellRange(d.Row, 0, d.Row, d.Editer.AllItemRange.LeftCol + dirItem.LeftColIndex - 1))
			Dim h As Integer = size.Height - 1
			Dim pen As New System.Drawing.Pen(Color.Black)
			Dim points As New List(Of Point)

			points.Add(New Point(0, 0))
			' A half-width of 0.577·h (h/√3) gives an equilateral triangle with its apex on top;
			' for h = 20 the points are (0,0), (11,20), (-11,20), (0,0).
			points.Add(New Point(CInt(h * 0.577), h))
			points.Add(New Point(0 - points(1).X, points(1).Y))
			points.Add(New Point(0, 0))

			For i As Integer = 0 To points.Count - 1
				Dim p As Point = points(i)
				p.Offset(size.Width + d.Editer.Grid.ScrollPosition.X - 1, d.CellRectangle.Y)
				points(i) = p
			Next
			' The smoothing mode is saved and restored so that anti-aliasing does not carry over
			' to later drawing on the same Graphics.
			Dim mon As Drawing2D.SmoothingMode = d.Graphics.SmoothingMode
			d.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
			d.Graphics.DrawLines(pen, points.ToArray)
			d.Graphics.SmoothingMode = mon
			pen.Dispose()

			' p2 collects the minimum and p1 the maximum corner, giving the triangle's bounding
			' box.
			Dim p2 As Point = New Point(Integer.MaxValue, Integer.MaxValue)
			Dim p1 As New Point(Integer.MinValue, Integer.MinValue)
			For Each p As Point In points
				If p.X < p2.X Then p2.X = p.X
				If p.Y < p2.Y Then p2.Y = p.Y
				If p.X > p1.X Then p1.X = p.X
				If p.Y > p1.Y Then p1.Y = p.Y
			Next

			Dim rb As New Rectangle(p2.X, p2.Y, p1.X - p2.X, p1.Y - p2.Y)
			Dim txt As String = "expj"
			Dim ft As Font = DiagramDrawingEditer.GetShrinkToFitFont(d.Graphics, d.Editer.Grid.Font, rb.Size, txt, d.Editer.Zoom)
			Dim fsize As SizeF = d.Graphics.MeasureString(txt, ft)
			' The label starts at the box's right edge and is centred vertically, with the
			' measured height reduced by 2 pixels.
			d.Graphics.DrawString(txt, ft, Brushes.Black, rb.Right, rb.Y + CInt((rb.Height - (fsize.Height - 2.0F)) / 2.0F))
		End Sub


	End Class

End Class

''' <summary>
''' 総漏洩箇所コレクション
''' </summary>
<Serializable()> _
Public Class DiagramExpJointCollection
	Inherits System.Collections.Generic.List(Of DiagramExpJoint)
	Public Sub New(ByVal drawingPage As DiagramDrawingPage)
		_drawingPage = drawingPage
	End Sub

	<NonSerialized()> _
	Private _drawingPage As DiagramDrawingPage = Nothing
	Protected ReadOnly Property DrawingPage() As DiagramDrawingPage
		Get
			Return _drawingPage
		End Get
	End Property

	''' <summary>
	''' Returns the first joint with a matching index, or Nothing if there is none.
	''' </summary>
	Public Function TryItem(ByVal itemIndex As Integer) As DiagramExpJoint
		Dim ret As DiagramExpJoint = Nothing
		For Each ej As DiagramExpJoint In Me
			If ej.ItemIndex = itemIndex Then
				ret = ej
				Exit For
			End If
		Next
		Return ret
	End Function

	Public Sub RefreshDrawingObject()

		RefreshNonUseItems()

		' The whole annotation list is cleared, so each refresh rebuilds it from scratch.
		DrawingPage.BottomFixedRowItem.Annotations.Clear()
		For Each ej As DiagramExpJoint In Me
			DrawingPage.BottomFixedRowItem.Annotations.Add(ej.CreateAnnotation())
		Next
	End Sub

	Protected Sub RefreshNonUseItems()
		Dim row As DiagramDrawingRowItem = DrawingPage.BottomRowItem
		' Without a bottom row nothing is pruned.
		If row Is Nothing Then Exit Sub

		' The loop runs backwards so that RemoveAt does not shift entries that have not been
		' checked yet; only indexes at or past the row's item count are removed.
		For i As Integer = Count - 1 To 0 Step -1
			Dim ej As DiagramExpJoint = Me(i)
			If ej.ItemIndex >= row.DrawingItems.Count Then
				RemoveAt(i)
			End If
		Next
	End Sub

	Public Overridable Sub LoadXml(ByVal parent As System.Xml.XmlElement)
		' Loading replaces the contents, and only child elements named "Item" become joints.
		Me.Clear()
		For Each xn As System.Xml.XmlElement In parent.ChildNodes
			If xn.Name = "Item" Then
				Me.Add(New DiagramExpJoint(Me, xn))
			End If
		Next
	End Sub

	Public Overridable Sub AppendXml(ByVal parent As System.Xml.XmlElement)
		For Each ej As DiagramExpJoint In Me
			ej.AppendXml(XmlTools.AppendElement(parent, "Item"))
		Next
	End Sub

End Class
End Namespace
