' Lets diagram annotations paint themselves into grid cells, and lets the user drag the boundary
' between two diagram items in a C1FlexGrid to resize them. Mouse moves call Search, which
' hit-tests item right edges and switches the split cursor on or off. BeginResizing then snapshots
' the column boundaries, works out the pixel limits and draws the first guide line. Resizing moves
' that line with snapping and clamping, and EndResizing hands the final position to Reflect, which
' rewrites item locations in the page's RowItems. _hitTestInfo from Search must be set before
' BeginResizing, and _colLocations and _resizeRange from BeginResizing are read by Resizing and
' Reflect.
Namespace ZALLALOR
    <Serializable()> _
    Public Class DiagramDrawingAnnotation
        ''' <summary>
        ''' Read-only context for drawing one cell: the editor, the target Graphics, the grid row
        ''' and column, and the cell's rectangle.
        ''' </summary>
        Public Class DrawArgs
            Public ReadOnly Editer As DiagramDrawingEditer
            Public ReadOnly Graphics As Graphics
            Public ReadOnly Row As Integer
            Public ReadOnly Col As Integer
            Public ReadOnly CellRectangle As Rectangle
            Public Sub New(ByVal editer As DiagramDrawingEditer, ByVal graphics As Graphics, ByVal row As Integer, ByVal col As Integer, ByVal cellRectangle As Rectangle)
                Me.Editer = editer
                Me.Graphics = graphics
                Me.Row = row
                Me.Col = col
                Me.CellRectangle = cellRectangle
            End Sub
        End Class
        ''' <summary>
        ''' The base implementation draws nothing, so an annotation only paints if a subclass
        ''' overrides this.
        ''' </summary>
        Public Overridable Sub Draw(ByVal d As DrawArgs)
        End Sub
    End Class

    <Serializable()> _
    Public Class DiagramDrawingAnnotationCollection
        Inherits List(Of DiagramDrawingAnnotation)
        ''' <summary>
        ''' Draws every annotation in list order with the same arguments, so later entries paint
        ''' over earlier ones.
        ''' </summary>
        Public Sub Draw(ByVal d As DiagramDrawingAnnotation.DrawArgs)
            For Each i As DiagramDrawingAnnotation In Me
                i.Draw(d)
            Next
        End Sub
    End Class
    Partial Public Class DiagramDrawingColResizing
        Private _isCursorMode As Boolean = False
        Private _isResizing As Boolean = False
        Private _drawingEditer As DiagramDrawingEditer = Nothing
        Private _grid As C1.Win.C1FlexGrid.C1FlexGrid = Nothing
        ''' <summary>
        ''' Created lazily by DrawResizeLine and disposed in EndResizing, so it lives only for the
        ''' length of one drag.
        ''' </summary>
        Private _graphics As Graphics = Nothing
        ''' <summary>
        ''' Set by Search and frozen during a drag; BeginResizing, Resizing and Reflect all read the
        ''' boundary it holds.
        ''' </summary>
        Private _hitTestInfo As HitTestInfo = Nothing
        Private _resizeRange As ResizeRange = Nothing
        ''' <summary>
        ''' Pixel x of the grabbed boundary when the drag began, taken from _colLocations.
        ''' </summary>
        Private _baseLineX As Integer = 0
        ''' <summary>
        ''' Start point of the last guide line drawn; its X is both the strip erased on the next
        ''' move and the final position applied by EndResizing.
        ''' </summary>
        Private _activeLinePoint1 As Point = Nothing
        Private _activeLinePoint2 As Point = Nothing
        ''' <summary>
        ''' Left edge of each column in grid client pixels, captured at BeginResizing and used for
        ''' snapping and for mapping the final x back to a column index.
        ''' </summary>
        Private _colLocations As List(Of Integer)

        Public Sub New(ByVal drawingEditer As DiagramDrawingEditer)
            _drawingEditer = drawingEditer
            _grid = drawingEditer.Grid
        End Sub

        Public Property IsCursorMode() As Boolean
            Get
                Return _isCursorMode
            End Get
            Set(ByVal value As Boolean)
                ' The cursor is touched only on a real change, so repeated mouse moves with the
                ' same result do not reset it.
                If _isCursorMode <> value Then
                    If value Then
                        _grid.Cursor = Cursors.VSplit
                    Else
                        _grid.Cursor = Nothing
                    End If
                    _isCursorMode = value
                End If
            End Set
        End Property
        Public ReadOnly Property IsResizing() As Boolean
            Get
                Return _isResizing
            End Get
        End Property
        Public Sub Search(ByVal mouseLocation As Point, ByVal allItemRange As C1.Win.C1FlexGrid.CellRange)
            ' While dragging, the hit test is not redone, so the boundary grabbed at BeginResizing
            ' is the one that gets applied.
            If Not IsResizing Then
                _hitTestInfo = HitTest(mouseLocation, allItemRange)
                If Not _hitTestInfo.IsEmpty Then
                    IsCursorMode = True
                Else
                    IsCursorMode = False
                End If
            End If
        End Sub
        Protected Function HitTest(ByVal mouseLocation As Point, ByVal allItemRange As C1.Win.C1FlexGrid.CellRange) As HitTestInfo
            Dim hit As New HitTestInfo(mouseLocation, allItemRange)
            Dim gridHitInfo As C1.Win.C1FlexGrid.HitTestInfo = _grid.HitTest(mouseLocation)
            ' Outside every grid area the result stays empty, which turns the split cursor off.
            If gridHitInfo.Type <> C1.Win.C1FlexGrid.HitTestTypeEnum.None Then
                Dim leftSideCol As Integer = -1
                Dim row As Integer = -1
                ' Finds the row whose vertical span holds the mouse, checking the visible rows
                ' plus one more but never past the bottom of the defined range. The LeftCol column
                ' is used because every column in a row shares the same top and bottom.
                For i As Integer = _grid.TopRow To Math.Min(allItemRange.BottomRow, _grid.BottomRow + 1)
                    Dim rect As Rectangle = _grid.GetCellRect(i, _grid.LeftCol)
                    If mouseLocation.Y >= rect.Top AndAlso mouseLocation.Y < rect.Bottom Then
                        row = i
                        Exit For
                    End If
                Next
                If row >= 0 Then
                    Dim candidateColList As New List(Of Integer)
                    ' A visible column j is a candidate only if it is the rightmost column of its
                    ' item range in this row and the item at j or at j+1 is non-empty. The empty
                    ' If branch accepts a non-empty left item; otherwise an empty or missing right
                    ' item skips the column, so a boundary between two empty cells cannot be
                    ' grabbed.
                    For j As Integer = _grid.LeftCol To _grid.RightCol
                        Dim range = _drawingEditer.GetItemRange(row, j)
                        If range.IsValid AndAlso range.RightCol = j Then
                            Dim item = _drawingEditer.GetItem(row, j + 0)
                            Dim nextItem = If(j + 1 < _grid.Cols.Count, _drawingEditer.GetItem(row, j + 1), Nothing)
                            If (item IsNot Nothing AndAlso Not item.IsEmpty) Then
                            ElseIf nextItem Is Nothing OrElse nextItem.IsEmpty Then
                                Continue For
                            End If
                            candidateColList.Add(j)
                        End If
                    Next
                    ' Keeps the candidate whose right edge is nearest the mouse, inside a window
                    ' from 5 px left to 3 px right of that edge. With the edge at 100, a mouse x
                    ' of 97 gives distance 3 and is accepted, while x 104 is ignored.
                    Dim dist As Integer = Integer.MaxValue
                    For Each c In candidateColList
                        Dim rect As Rectangle = _grid.GetCellRect(row, c)
                        If mouseLocation.X >= rect.Right - 5 AndAlso mouseLocation.X <= rect.Right + 3 Then
                            Dim d = Math.Abs(rect.Right - mouseLocation.X)
                            If d < dist Then
                                dist = d
                                leftSideCol = c
                            End If
                        End If
                    Next
                End If
                ' Both values must be found; otherwise LeftSideCol stays Integer.MinValue and
                ' IsEmpty reports no hit.
                If row >= 0 AndAlso leftSideCol >= 0 Then
                    hit.LeftSideCol = leftSideCol
                    hit.Row = row
                End If
            End If
            Return hit
        End Function
        Protected Function CreateResizeRange(ByVal hitTestInfo As HitTestInfo, ByVal drawingEditer As DiagramDrawingEditer, ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid) As ResizeRange
            ' Starts with open limits; each target row can only raise the left limit (max) or
            ' lower the right limit (min), so the line stays inside the tightest row.
            Dim newRange As New ResizeRange(0, Integer.MaxValue)
            ' A target row with no item beside the boundary uses this as its limit, which pins the
            ' line at its current position on that side.
            Dim activeX As Integer = grid.GetCellRect(hitTestInfo.Row, hitTestInfo.LeftSideCol).Right - 1
            ' The smallest gap, in pixels, a non-empty item must keep; it is at least 2 px.
            Dim itemSpanWidth As Integer = Math.Max(drawingEditer.ToPixcelX(1.5), 2)
            Dim selected As Boolean = False
            ' When either item beside the boundary is selected, other rows whose selected items
            ' share the same boundary are resized together with the hit row.
            If drawingEditer.SelectedItems.Contains(drawingEditer.GetItem(hitTestInfo.Row, hitTestInfo.LeftSideCol + 0)) _
                OrElse drawingEditer.SelectedItems.Contains(drawingEditer.GetItem(hitTestInfo.Row, hitTestInfo.LeftSideCol + 1)) Then
                selected = True
            End If
            '定義域の範囲をすべて走査する
            For row As Integer = hitTestInfo.AllItemRange.TopRow To hitTestInfo.AllItemRange.BottomRow
                Dim isTargetRow As Boolean = False
                If row = hitTestInfo.Row Then
                    isTargetRow = True
                ElseIf selected Then
                    Dim leftItem = drawingEditer.GetItem(row, hitTestInfo.LeftSideCol + 0)
                    Dim rightItem = drawingEditer.GetItem(row, hitTestInfo.LeftSideCol + 1)
                    If drawingEditer.SelectedItems.Contains(leftItem) OrElse drawingEditer.SelectedItems.Contains(rightItem) Then
                        Dim leftHitItemRange = drawingEditer.GetItemRange(leftItem)
                        Dim rightHitItemRange = drawingEditer.GetItemRange(rightItem)
                        ' AndAlso binds tighter than OrElse, so this means: the left item ends at
                        ' LeftSideCol, or the right item starts at LeftSideCol+1.
                        If leftHitItemRange.IsValid AndAlso leftHitItemRange.RightCol = hitTestInfo.LeftSideCol + 0 _
                            OrElse rightHitItemRange.IsValid AndAlso rightHitItemRange.LeftCol = hitTestInfo.LeftSideCol + 1 Then
                            isTargetRow = True
                        End If
                    End If
                End If
                'セル定義域のうち、ヒットした列と、その右側の列の両方を含む「行」のセルについて処理
                If isTargetRow Then
                    newRange.Rows.Add(row)

                    'ヒットした列(LeftSideCol)のセル定義域の左座標に縛りがあるか記録する
                    Dim leftItemRange = drawingEditer.GetItemRange(row, hitTestInfo.LeftSideCol + 0)
                    Dim leftItem = drawingEditer.GetItem(leftItemRange.TopRow, leftItemRange.LeftCol)
                    Dim limitLeftX As Integer = activeX
                    If leftItem IsNot Nothing Then
                        Dim leftItemRect As Rectangle = grid.GetCellRect(leftItemRange.TopRow, leftItemRange.LeftCol)
                        ' An empty item at the left edge of the defined range may shrink to zero
                        ' width, while any other item keeps itemSpanWidth. With the item's left
                        ' edge at 40 and a span of 3, the limit is 39 in the first case and 42 in
                        ' the second.
                        If leftItemRange.LeftCol = hitTestInfo.AllItemRange.LeftCol AndAlso leftItem.IsEmpty Then
                            limitLeftX = leftItemRect.Left - 1
                        Else
                            limitLeftX = leftItemRect.Left - 1 + itemSpanWidth
                        End If
                    End If
                    If limitLeftX > newRange.LimitLeftX Then
                        newRange.LimitLeftX = limitLeftX
                    End If

                    'ヒットした列(LeftSideCol)の右隣の列(LeftSideCol+1)のセル定義域の右座標に縛りがあるか記録する
                    Dim rightItemRange = drawingEditer.GetItemRange(row, hitTestInfo.LeftSideCol + 1)
                    Dim rightItem = drawingEditer.GetItem(rightItemRange.TopRow, rightItemRange.LeftCol)
                    Dim limitRightX As Integer = activeX
                    If rightItem IsNot Nothing Then
                        Dim rightItemRect As Rectangle = grid.GetCellRect(rightItemRange.TopRow, rightItemRange.LeftCol)
                        ' Mirrors the left case: an empty last item may collapse to zero width,
                        ' and any other item keeps itemSpanWidth from its right edge.
                        If rightItemRange.RightCol = hitTestInfo.AllItemRange.RightCol AndAlso rightItem.IsEmpty Then
                            limitRightX = rightItemRect.Right - 1
                        Else
                            limitRightX = rightItemRect.Right - 1 - itemSpanWidth
                        End If
                    End If
                    If limitRightX < newRange.LimitRightX Then
                        newRange.LimitRightX = limitRightX
                    End If
                End If
            Next
            Return newRange
        End Function
        Public Sub BeginResizing()
            If Not _isResizing Then
                _colLocations = GetColLocations()
                ' Entry LeftSideCol+1 is the left edge of the next column, which is the right edge
                ' of the hit column, so the line starts on the grabbed boundary.
                _baseLineX = _colLocations(_hitTestInfo.LeftSideCol + 1)
                _resizeRange = CreateResizeRange(_hitTestInfo, _drawingEditer, _grid)
                ' isFirst is True because there is no earlier line to erase yet.
                DrawResizeLine(_baseLineX, True)
                _isResizing = True
            End If
        End Sub
        ''' <summary>
        ''' Builds running left edges where entry i is the left of column i and the last entry is
        ''' the right of the last column. Hidden columns add zero width, so they share a boundary
        ''' value. With widths 50, 0 (hidden), 30 and ScrollPosition.X of 0, the result is -1, 49,
        ''' 49, 79.
        ''' </summary>
        Protected Function GetColLocations() As List(Of Integer)
            Dim array As New List(Of Integer)
            array.Add(0)
            For i As Integer = 0 To _grid.Cols.Count - 1
                If _grid.Cols(i).Visible Then
                    array.Add(array(array.Count - 1) + _grid.Cols(i).Width)
                Else
                    array.Add(array(array.Count - 1) + 0)
                End If
            Next
            ' The -1 lines these values up with the Right - 1 used for activeX in
            ' CreateResizeRange.
            Dim scrollPosX As Integer = _grid.ScrollPosition.X - 1
            For i As Integer = 0 To array.Count - 1
                array(i) += scrollPosX
            Next
            Return array
        End Function
        Public Sub Resizing(ByVal mouseLocation As Point)
            ' Moves the base line by the mouse's travel since the press. With a base of 99, a
            ' press at x 100 and the mouse now at 112, x is 111.
            Dim editingX As Integer = _baseLineX + mouseLocation.X
            Dim x As Integer = editingX - _hitTestInfo.BaseMouseLocation.X
            '近いセルの境界線に吸着します。
            For Each l In _colLocations
                If Math.Abs(x - l) <= 4 Then
                    x = l
                    Exit For
                End If
            Next
            'その前にサイズ変更範囲の制限をかける
            If x < _resizeRange.LimitLeftX Then
                x = _resizeRange.LimitLeftX
            End If
            If x > _resizeRange.LimitRightX Then
                x = _resizeRange.LimitRightX
            End If
            DrawResizeLine(x)
        End Sub
        Protected Sub DrawResizeLine(ByVal x As Integer)
            DrawResizeLine(x, False)
        End Sub
        ''' <summary>
        ''' サイズ変更中の縦線を x の位置に描く。isFirst でなければ前回の線の部分を再描画して消す。
        ''' </summary>
        Protected Sub DrawResizeLine(ByVal x As Integer, ByVal isFirst As Boolean)
            If _graphics Is Nothing Then _graphics = _grid.CreateGraphics()
            If Not isFirst Then
                ' Erases the previous line by repainting a 3-px strip centred on it. Update forces
                ' that repaint now, before the new line is drawn straight onto the grid's
                ' Graphics, outside any Paint.
                _grid.Invalidate(New Rectangle(_activeLinePoint1.X - 1, 0, 3, _grid.ClientSize.Height))
                _grid.Update()
            End If
            _activeLinePoint1 = New Point(x, 0)
            _activeLinePoint2 = New Point(x, _grid.ClientSize.Height)
            _graphics.DrawLine(Pens.Black, _activeLinePoint1, _activeLinePoint2)
        End Sub
        Public Function EndResizing() As Boolean
            Dim isReflect As Boolean = False
            If IsResizing Then
                ' The position applied is the last line actually drawn, which has already been
                ' snapped and clamped.
                isReflect = Reflect(_baseLineX, _activeLinePoint1.X, _hitTestInfo, _resizeRange)
                ' A full repaint removes the guide line and shows the new layout.
                _grid.Invalidate()
                _grid.Update()
                If _graphics IsNot Nothing Then
                    _graphics.Dispose()
                    _graphics = Nothing
                End If
                _isResizing = False
            End If
            Return isReflect
        End Function
        Protected Function Reflect(ByVal beforeX As Integer, ByVal afterX As Integer, ByVal hitTestInfo As HitTestInfo, ByVal resizeRange As ResizeRange) As Boolean
            Dim isReflect As Boolean = False
            If afterX <> beforeX Then
                ' Index of the grabbed boundary within the page's ColLocations. With
                ' AllItemRange.LeftCol 2 and LeftSideCol 4, the index is 3.
                Dim hitItemIndex As Integer = hitTestInfo.LeftSideCol - hitTestInfo.AllItemRange.LeftCol + 1
                Dim defaultLeftItemLocation As Double = _drawingEditer.DrawingPage.RowItems.ColLocations(hitItemIndex)
                ' Default new location: the stored location plus the pixel drag converted by
                ' ToPointX.
                Dim leftItemLocation As Double = defaultLeftItemLocation + _drawingEditer.ToPointX(afterX - beforeX)
                ' If the line ended exactly on a column boundary, as after a snap, that boundary's
                ' stored location is used instead, so the items line up exactly. IndexOf returns
                ' the first match, so a hidden column's shared boundary maps to the lower index.
                Dim targetItemIndexRaw As Integer = _colLocations.IndexOf(afterX) - hitTestInfo.AllItemRange.LeftCol
                If targetItemIndexRaw >= 0 Then
                    leftItemLocation = _drawingEditer.DrawingPage.RowItems.ColLocations(targetItemIndexRaw)
                End If
                If afterX < beforeX Then '縮小
                    ' Shrinking needs the hit column to lie inside the defined range.
                    If hitTestInfo.LeftSideCol >= hitTestInfo.AllItemRange.LeftCol Then
                        '定義域の全行について
                        For Each row In resizeRange.Rows
                            'ヒットした列のカーソル方向に余白がある場合
                            Dim leftItem = _drawingEditer.GetItem(row, hitTestInfo.LeftSideCol)
                            If leftItem IsNot Nothing Then
                                Dim leftItemRange = _drawingEditer.GetItemRange(row, hitTestInfo.LeftSideCol)
                                ' When the boundary reaches 0 or less, an empty first item of the
                                ' row is removed instead of keeping a zero-width item.
                                If leftItemLocation <= 0 Then
                                    If leftItemRange.LeftCol = hitTestInfo.AllItemRange.LeftCol AndAlso leftItem.IsEmpty Then
                                        ' RowItems is indexed relative to the range, so grid row
                                        ' minus AllItemRange.TopRow picks the row's items.
                                        Dim rowItem As DiagramDrawingRowItem = _drawingEditer.DrawingPage.RowItems(row - hitTestInfo.AllItemRange.TopRow)
                                        Dim index As Integer = 0
                                        Dim target = rowItem.DrawingItems(index)
                                        rowItem.DrawingItems.Remove(target)
                                    End If
                                End If
                            End If
                            Dim rightItem As DiagramDrawingItem
                            ' If the hit column is the last one in the range, there is no right
                            ' item to move, so a new item starting at the new location is appended
                            ' to the row.
                            If hitTestInfo.LeftSideCol + 1 > hitTestInfo.AllItemRange.RightCol Then
                                Dim rowItem As DiagramDrawingRowItem = _drawingEditer.DrawingPage.RowItems(row - hitTestInfo.AllItemRange.TopRow)
                                rightItem = New DiagramDrawingItem(rowItem.DrawingItems, leftItemLocation, True)
                                rowItem.DrawingItems.Add(rightItem)
                            Else
                                rightItem = _drawingEditer.GetItem(row, hitTestInfo.LeftSideCol + 1)
                                If rightItem IsNot Nothing Then rightItem.Location = leftItemLocation
                            End If
                        Next
                        ' Refresh runs once, after every affected row has been updated.
                        _drawingEditer.DrawingPage.RowItems.Refresh()
                        isReflect = True
                    End If
                ElseIf afterX > beforeX Then '拡大
                    ' Growing needs a column to the right of the hit column inside the range.
                    If hitTestInfo.LeftSideCol < hitTestInfo.AllItemRange.RightCol Then
                        '定義域の全行について
                        For Each row In resizeRange.Rows
                            'ヒットした列の右隣の列について
                            Dim rightItem = _drawingEditer.GetItem(row, hitTestInfo.LeftSideCol + 1)
                            If rightItem IsNot Nothing Then
                                Dim rightItemRange = _drawingEditer.GetItemRange(row, hitTestInfo.LeftSideCol + 1)
                                ' When the boundary reaches or passes AllItemRangeWidth and the
                                ' right item is the empty last item, that last item is removed and
                                ' its location is left alone.
                                If leftItemLocation >= _drawingEditer.DrawingPage.AllItemRangeWidth Then
                                    If rightItemRange.RightCol = hitTestInfo.AllItemRange.RightCol AndAlso rightItem.IsEmpty Then
                                        Dim rowItem As DiagramDrawingRowItem = _drawingEditer.DrawingPage.RowItems(row - hitTestInfo.AllItemRange.TopRow)
                                        Dim lastIndex As Integer = rowItem.DrawingItems.Count - 1
                                        Dim lastItem = rowItem.DrawingItems(lastIndex)
                                        rowItem.DrawingItems.Remove(lastItem)
                                        Continue For
                                    End If
                                End If
                                rightItem.Location = leftItemLocation
                            End If
                            ' When the boundary lies left of the defined range, a new item at
                            ' location 0 is inserted at index 0, which shifts the row's existing
                            ' items up by one index.
                            If hitTestInfo.LeftSideCol < hitTestInfo.AllItemRange.LeftCol Then
                                Dim rowItem As DiagramDrawingRowItem = _drawingEditer.DrawingPage.RowItems(row - hitTestInfo.AllItemRange.TopRow)
                                Dim leftItem As DiagramDrawingItem = New DiagramDrawingItem(rowItem.DrawingItems, 0, True)
                                rowItem.DrawingItems.Insert(0, leftItem)
                                leftItem.Location = 0
                            End If
                        Next
                        ' As in the shrink branch, RowItems is refreshed only once, after every
                        ' row in resizeRange.Rows has been changed.
                        _drawingEditer.DrawingPage.RowItems.Refresh()
                        isReflect = True
                    End If
                End If
            End If
            Return isReflect
        End Function
        ''' <summary>
        ''' Holds the mouse position at the press and the defined range; LeftSideCol and Row keep
        ''' Integer.MinValue until HitTest fills them.
        ''' </summary>
        Protected Class HitTestInfo
            Private _baseMouseLocation As Point = Nothing
            Private _allItemRange As C1.Win.C1FlexGrid.CellRange = Nothing
            Private _leftSideCol As Integer = Integer.MinValue
            Private _row As Integer = Integer.MinValue
            Public Sub New(ByVal mouseLocation As Point, ByVal allItemRange As C1.Win.C1FlexGrid.CellRange)
                _baseMouseLocation = mouseLocation
                _allItemRange = allItemRange
            End Sub
            Public ReadOnly Property BaseMouseLocation() As Point
                Get
                    Return _baseMouseLocation
                End Get
            End Property
            Public ReadOnly Property AllItemRange() As C1.Win.C1FlexGrid.CellRange
                Get
                    Return _allItemRange
                End Get
            End Property
            ''' <summary>
            ''' Only LeftSideCol is checked, because HitTest always sets it together with Row.
            ''' </summary>
            Public Function IsEmpty() As Boolean
                If _leftSideCol <> Integer.MinValue _
                Then Return False
                Return True
            End Function
            Public Property LeftSideCol() As Integer
                Get
                    Return _leftSideCol
                End Get
                Set(ByVal value As Integer)
                    _leftSideCol = value
                End Set
            End Property
            Public Property Row() As Integer
                Get
                    Return _row
                End Get
                Set(ByVal value As Integer)
                    _row = value
                End Set
            End Property
        End Class
        ''' <summary>
        ''' The grid rows that move together, plus the pixel bounds the guide line is clamped to.
        ''' </summary>
        Protected Class ResizeRange
            ''' <summary>
            ''' Filled by CreateResizeRange with every target row, and walked by Reflect to update
            ''' each row's items.
            ''' </summary>
            Private _rows As New List(Of Integer)
            Private _limitLeftX As Integer = 0
            Private _limitRightX As Integer = 0
            Public Sub New(ByVal limitLeftX As Integer, ByVal limitRightX As Integer)
                _limitLeftX = limitLeftX
                _limitRightX = limitRightX
            End Sub
            Public ReadOnly Property Rows() As List(Of Integer)
                Get
                    Return _rows
                End Get
            End Property
            Public Property LimitLeftX() As Integer
                Get
                    Return _limitLeftX
                End Get
                Set(ByVal value As Integer)
                    _limitLeftX = value
                End Set
            End Property
            Public Property LimitRightX() As Integer
                Get
                    Return _limitRightX
                End Get
                Set(ByVal value As Integer)
                    _limitRightX = value
                End Set
            End Property
        End Class
    End Class
End Namespace
