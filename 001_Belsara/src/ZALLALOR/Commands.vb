' Defines menu and toolbar commands for the plan diagram editor: splitting selected cells across
' their rows, removing vertical merges, maisonette entrance options, and setting room types and
' plan type names. Each class derives from Command and keeps the DiagramRoot,
' DiagramDrawingEditer, Document or Root it works on, as passed to its constructor. Some commands
' work out Enabled live from document properties and the current selection. Others work out
' Enabled, and the rooms they will act on, in Initialize and then return cached fields, so
' Initialize has to run before Enabled, Visible, Checked or Click are used. Commands that change
' the diagram take an undo record first and finish by raising OnChanged on the DiagramRoot.
Imports Belsara.CommandObjects
Imports System.Drawing
Imports System.Windows.Forms
Imports Belsara.DocumentObjects
Imports Belsara.BaseCollections

Namespace ZALLALOR

    ''' <summary>
    ''' セルを横方向に分割するコマンドを実現するクラスです。
    ''' </summary>
    ''' <remarks></remarks>
    Public Class DiagramDivideCellCommand
        Inherits Command

        '' 平面図ルート
        Private _diagramRoot As DiagramRoot = Nothing
        '' ページ編集クラス
        Private _drawingEditer As DiagramDrawingEditer = Nothing

        ''' <summary>
        ''' 新しいインスタンスを生成します。
        ''' </summary>
        Public Sub New(ByVal ownerCollection As Commands, ByVal image As Image, ByVal diagramRoot As DiagramRoot, ByVal drawingEditer As DiagramDrawingEditer)
            MyBase.New(ownerCollection, image)
            ' Both references are kept for the command's lifetime; Enabled and Click read the
            ' document state and the current selection through them on every call, so nothing
            ' about the selection is cached in this class.
            _diagramRoot = diagramRoot
            _drawingEditer = drawingEditer
        End Sub

        ''' <summary>
        ''' このコマンドのタイトルを取得します。
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property Text() As String
            Get
                Return "セルを横方向に分割する"
            End Get
        End Property

        ''' <summary>
        ''' このコマンドの有効状態を取得します。
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property Enabled() As Boolean
            Get
                ' Starts disabled, and only the final Else branch can turn it on, so 建設 and 変更建設
                ' modes, an evaluated document, or a document with RoomDecided set all keep the
                ' command off whatever is selected.
                Dim result As Boolean = False
                If _diagramRoot.Document.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.建設 Or _diagramRoot.Document.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.変更建設 Then
                    '// 何もしない
                ElseIf _diagramRoot.Document.Properties.Evaluated = True Then
                    '// 何もしない
                ElseIf _diagramRoot.Document.Properties.RoomDecided = True Then
                    '// 何もしない
                Else
                    '// 選択されている室が1つだけの場合有効
                    If _drawingEditer.SelectedItems.Blocks.Count = 1 Then
                        ' Exactly one selected block enables it; zero or several blocks leave it
                        ' disabled.
                        result = True
                        ' Outside 新規 mode, each selected room must also be drawn by at most one
                        ' drawing item; the first room with two or more turns the result back off
                        ' and ends the scan.
                        If _diagramRoot.Document.Properties.ProjectFileMode <> Belsara.DocumentObjects.ProjectFileModeKeys.新規 Then
                            '// 一般の場合は全てのブロックに図形が1つしか含まれていない場合のみ有効
                            For Each room As DiagramRoom In _diagramRoot.Rooms.ToItems(_drawingEditer.SelectedItems)
                                If room.DrawingItems.Count >= 2 Then
                                    result = False
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                End If
                Return result
            End Get
        End Property

        ''' <summary>
        ''' コマンドをクリックされた時に実行する処理を記述します。
        ''' </summary>
        ''' <remarks></remarks>
        Public Overrides Sub Click()
            ' Undo state is recorded before the dialog opens, and it is registered by RegistRecord
            ' only after the user confirms with OK, so cancelling leaves the document untouched.
            _diagramRoot.UndoManager.Record()
            _drawingEditer.Select()
            ' The rooms behind the current selection are resolved once and used both to fill the
            ' dialog and to find the drawing items to split.
            Dim rooms() As DiagramRoom = _diagramRoot.Rooms.ToItems(_drawingEditer.SelectedItems)
            Dim dialog As New DiagramCellDivideDialog(_diagramRoot.Document.Root, rooms)
            If dialog.ShowDialog() = DialogResult.OK Then
                _diagramRoot.UndoManager.RegistRecord()
                _drawingEditer.BeginUpdate()
                ' Number of cells that each row's selection is divided into, as chosen in the
                ' dialog.
                Dim cut As Integer = dialog.CellDivideCount
                '' 分割されるセルの幅は、各行の選択されたセルを集計し行ごとに異なる値が設定されます。
                Dim drawingItems As New List(Of DiagramDrawingItem)(_diagramRoot.Rooms.ToDrawingItems(rooms))
                Dim newItems As New List(Of DiagramDrawingItem)
                '' 統合されている場合は、統合を解除する
                For Each di As DiagramDrawingItem In drawingItems
                    ' Any merge covering a selected item is dissolved first, so the split works on
                    ' plain cells.
                    Dim mi As DiagramDrawingMergedItem = _drawingEditer.DrawingPage.MergedItems.TryItem(di)
                    If mi IsNot Nothing Then
                        mi.OwnerCollection.Remove(mi)
                    End If
                Next

                '' 選択されている要素の行を取得します。
                Dim selectItemRows As New List(Of DiagramDrawingRowItem)
                ' Collects each distinct row once, in the order its first selected item appears,
                ' so the split is done row by row.
                For Each selItem As DiagramDrawingItem In drawingItems
                    If selectItemRows.Contains(selItem.RowItem) = False Then
                        selectItemRows.Add(selItem.RowItem)
                    End If
                Next

                For Each rowItem As DiagramDrawingRowItem In selectItemRows
                    ' For each row, the selected items are gathered together with the sum of their
                    ' widths, which is the span the new cells share equally.
                    Dim totalSizeValue As Double = 0
                    Dim targetItems As New List(Of DiagramDrawingItem)
                    For Each drawingItem As DiagramDrawingItem In drawingItems
                        If drawingItem.RowItem Is rowItem Then
                            targetItems.Add(drawingItem)
                            totalSizeValue += drawingItem.Width
                        End If
                    Next
                    ' Sorted by the items' own comparison, so index 0 gives the starting location
                    ' and index, and the last item serves as the template for the new cells.
                    targetItems.Sort()
                    Dim lastItem As DiagramDrawingItem = targetItems(targetItems.Count - 1)
                    Dim ownerCollection As DiagramDrawingItemCollection = lastItem.OwnerCollection
                    ' Room of the last item, passed as the source room whenever a new item is
                    ' inserted in this row.
                    Dim lastRoom As DiagramRoom = _diagramRoot.Rooms.TryItem(lastItem)
                    ' The start location and collection index of the first selected item anchor
                    ' every new cell in the row.
                    Dim orgItemLocation As Double = targetItems(0).Location
                    Dim startIndex As Integer = targetItems(0).IndexOf

                    ' Example: two selected cells of width 30 starting at 100 with cut = 3 give a
                    ' total of 60, so the cells sit at 100, 120 and 140 and are placed at
                    ' startIndex, startIndex + 1 and startIndex + 2.
                    For i As Integer = 0 To cut - 1
                        ' The i-th existing selected item, if there is one, is paired with the
                        ' i-th cell; once i passes the number of selected items, the pair is
                        ' Nothing.
                        Dim newItem As DiagramDrawingItem = If(i < targetItems.Count, targetItems(i), Nothing)
                        Dim newItemRoom As DiagramRoom = If(newItem IsNot Nothing, _diagramRoot.Rooms.TryItem(newItem), Nothing)
                        ' Double arithmetic: each cell starts i/cut of the way across the row's
                        ' selected span, so with cut = 1 only i = 0 runs and the cell stays at the
                        ' first item's location.
                        Dim newLocation As Double = orgItemLocation + (totalSizeValue * i / cut)
                        Dim plusIndex As Integer = startIndex + i
                        ' In 新規 mode, existing items are reused in place: the first keeps its
                        ' location, later ones are moved, and only cells beyond the existing count
                        ' are created as copies of the last item. In the example above, the second
                        ' cell moves to 120 and a third is created at 140.
                        If _diagramRoot.Document.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.新規 Then
                            If newItem IsNot Nothing Then
                                If i >= 1 Then
                                    newItem.Location = newLocation
                                End If
                            Else
                                Dim diagramItem As New DiagramDrawingItem(ownerCollection, lastItem)
                                diagramItem.Location = newLocation
                                ' In 新規 mode the inserted copy takes lastRoom as its source, and
                                ' no ModifyRoom record is written.
                                ownerCollection.Insert(plusIndex, diagramItem, New DiagramCreater.SourceRoomArgument(lastRoom))
                                newItems.Add(diagramItem)
                            End If
                        Else
                            ' In the other modes, every cell is created new and the old items are
                            ' removed after the loop, so each step can be tracked through
                            ' ModifyRoom records.
                            Dim relatedModifyRoom As Belsara.DocumentObjects.ModifyRoom = Nothing
                            If newItemRoom IsNot Nothing Then
                                ' The ModifyRoom whose current room is the paired old room is
                                ' detached from it and marked 分割による削除.
                                relatedModifyRoom = _diagramRoot.Document.ModifyRooms.TryCurrentRoomItem(newItemRoom)
                                If relatedModifyRoom IsNot Nothing Then
                                    relatedModifyRoom.CurrentRoom = Nothing
                                    relatedModifyRoom.Status = ModifyRoomStatusKeys.分割による削除
                                End If
                            End If
                            ' Each new cell copies the last item at the computed location;
                            ' inserting at startIndex + i puts the new cells ahead of the old
                            ' ones, which shift right until they are removed below.
                            Dim diagramItem As New DiagramDrawingItem(ownerCollection, lastItem)
                            diagramItem.Location = newLocation
                            ownerCollection.Insert(plusIndex, diagramItem, New DiagramCreater.SourceRoomArgument(lastRoom))

                            newItems.Add(diagramItem)

                            ' The room is looked up after insertion; when none is found for the
                            ' new item, no unit number is copied and no ModifyRoom is added.
                            Dim newRoom As DiagramRoom = _diagramRoot.Rooms.TryItem(diagramItem)

                            If newRoom IsNot Nothing Then
                                If newItemRoom IsNot Nothing Then
                                    ' The unit number carries over from the paired old room; cells
                                    ' with no paired old room keep whatever number the new room
                                    ' already had.
                                    newRoom.UnitNumber = newItemRoom.UnitNumber
                                End If

                                ' Each new room gets a ModifyRoom marked 分割による追加, which is listed
                                ' under the paired old room's record when one exists, linking the
                                ' split result to where it came from.
                                Dim modifyItem As Belsara.DocumentObjects.ModifyRoom = _diagramRoot.Document.ModifyRooms.Add
                                modifyItem.CurrentRoom = newRoom
                                modifyItem.Status = ModifyRoomStatusKeys.分割による追加
                                If relatedModifyRoom IsNot Nothing Then
                                    relatedModifyRoom.RelatedModifyRooms.Add(modifyItem)
                                End If
                            End If

                        End If

                    Next

                    ' Old items are removed only outside 新規 mode: first their room, then their
                    ' style membership, and finally the item itself.
                    If _diagramRoot.Document.Properties.ProjectFileMode <> Belsara.DocumentObjects.ProjectFileModeKeys.新規 Then
                        '' 既存の項目は削除する
                        For Each di As DiagramDrawingItem In targetItems
                            ' The old room is dropped from Rooms; its ModifyRoom record was
                            ' already detached from it in the loop above.
                            Dim oldItemRoom As DiagramRoom = _diagramRoot.Rooms.TryItem(di)
                            If oldItemRoom IsNot Nothing Then
                                _diagramRoot.Rooms.Remove(oldItemRoom)
                            End If
                            '// スタイルがある場合、一覧から削除します。
                            Dim ds As DiagramDrawingStyle = _drawingEditer.DrawingStyles.TryItem(di)
                            ' The item is also taken out of its style's DrawingItems list, so the
                            ' style keeps no reference to an item that is about to leave the page.
                            If ds IsNot Nothing Then
                                ds.DrawingItems.Remove(di)
                            End If
                            di.OwnerCollection.Remove(di)
                        Next
                    End If
                Next
                '// サイズを透過します
                _drawingEditer.DrawingPage.RefreshAllItemRangeWidth()
                '// カーソルを先頭に移動します。
                Dim topDrawingItem As DiagramDrawingItem = Nothing
                ' The cursor goes to the first original item still in its collection. In 新規 mode
                ' that is normally the first selected item; in the other modes the originals are
                ' gone, so the first new item is used instead.
                For Each targetedDrawingItem In drawingItems
                    If targetedDrawingItem.OwnerCollection.Contains(targetedDrawingItem) Then
                        topDrawingItem = targetedDrawingItem
                        Exit For
                    End If
                Next
                If topDrawingItem Is Nothing AndAlso newItems.Count <> 0 Then
                    '// 1つもなかった場合は新規作成された項目の先頭に移動する
                    topDrawingItem = newItems(0)
                End If
                ' This is Nothing when no original item survives and no item was created.
                _drawingEditer.ActiveItem = topDrawingItem

                '// 選択を解除します。
                _drawingEditer.SelectedItems.Clear()
                ' The selection is rebuilt from the surviving originals plus every created item,
                ' so the whole result of the split is selected.
                For Each targetedDrawingItem In drawingItems
                    If targetedDrawingItem.OwnerCollection.Contains(targetedDrawingItem) Then
                        _drawingEditer.SelectedItems.Add(targetedDrawingItem)
                    End If
                Next
                _drawingEditer.SelectedItems.AddRange(newItems)
                ' The change notification and EndUpdate run only on the OK path, matching the
                ' BeginUpdate above.
                _diagramRoot.OnChanged(New EventArgs)
                _drawingEditer.EndUpdate()
            End If
            ' The dialog is disposed whether or not the split ran.
            dialog.Dispose()
        End Sub

    End Class

    ''' <summary>
    ''' 縦方向の結合の解除コマンドを実現するクラスです。
    ''' </summary>
    ''' <remarks></remarks>
    Public Class DiagramUnMergeCellCommand
        Inherits Command

        '' 平面図ルート
        Private _diagramRoot As DiagramRoot = Nothing
        '' ページ編集クラス
        Private _drawingEditer As DiagramDrawingEditer = Nothing

        ''' <summary>
        ''' 新しいインスタンスを生成します。
        ''' </summary>
        Public Sub New(ByVal ownerCollection As Commands, ByVal image As Image, ByVal diagramRoot As DiagramRoot, ByVal drawingEditer As DiagramDrawingEditer)
            MyBase.New(ownerCollection, image)
            _diagramRoot = diagramRoot
            _drawingEditer = drawingEditer
        End Sub

        ''' <summary>
        ''' このコマンドのタイトルを取得します。
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property Text() As String
            Get
                Return "セルの縦方向の結合を解除する"
            End Get
        End Property

        ''' <summary>
        ''' このコマンドの実行可能状態を取得します。
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overloads Overrides ReadOnly Property Enabled() As Boolean
            Get
                ' Requires editor focus, an unevaluated document and 新規 mode; after that, one
                ' selected item that is inside any merged range is enough to enable the command.
                Dim result As Boolean = False
                If _drawingEditer.Focused = True AndAlso _diagramRoot.Document.Properties.Evaluated = False AndAlso _diagramRoot.Document.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.新規 Then
                    '// 1つでも結合されたブロックが選択されていれば有効
                    For Each drawingItem As DiagramDrawingItem In _drawingEditer.SelectedItems
                        If _drawingEditer.DrawingPage.MergedItems.Contains(drawingItem) Then
                            result = True
                            Exit For
                        End If
                    Next
                End If
                Return result
            End Get
        End Property

        ''' <summary>
        ''' クリックされた場合に実行する処理を記述します。
        ''' </summary>
        ''' <remarks></remarks>
        Public Overrides Sub Click()
            ' Undo is recorded before the change, which is applied at once with no confirmation
            ' step.
            _diagramRoot.UndoManager.Record(True)
            For Each drawingItem As DiagramDrawingItem In _drawingEditer.SelectedItems
                ' Each selected item's merge, if it has one, is removed from its owning
                ' collection; items outside any merge are skipped.
                Dim mitem As DiagramDrawingMergedItem = _drawingEditer.DrawingPage.MergedItems.TryItem(drawingItem)
                If mitem IsNot Nothing Then
                    mitem.OwnerCollection.Remove(mitem)
                End If
            Next
            '// サイズを透過します
            _drawingEditer.DrawingPage.RefreshAllItemRangeWidth()
            _diagramRoot.OnChanged(New EventArgs)
        End Sub

    End Class

    ''' <summary>
    ''' メゾネット住戸の設定メニューコマンドを実現するクラスです。
    ''' </summary>
    ''' <remarks></remarks>
    Public Class DiagramMaisonetteUnitCommand
        Inherits Command

        '' 書類
        Private _document As Document = Nothing

        ''' <summary>
        ''' 新しいインスタンスを生成します。
        ''' </summary>
        ''' <param name="ownerCollection">所有するコマンドの集合体を指定します。</param>
        ''' <param name="image">ボタン上に表示するイメージを指定します。</param>
        ''' <param name="document">書類を指定します。</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal ownerCollection As Commands, ByVal image As Image, ByVal document As Document)
            MyBase.New(ownerCollection, image)
            _document = document
        End Sub

        ''' <summary>
        ''' タイトルを取得します。
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property Text() As String
            Get
                ' The vbLf breaks the title into two lines.
                Return "メゾネット住戸" & vbLf & "の設定"
            End Get
        End Property

        ''' <summary>
        ''' コマンドの実行可能状態を取得します。
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property Enabled() As Boolean
            Get
                ' Disabled for an evaluated document and in every mode other than 新規; otherwise it
                ' is enabled regardless of the selection.
                If _document.Properties.Evaluated = True Then
                    Return False
                End If
                If _document.Properties.ProjectFileMode <> ProjectFileModeKeys.新規 Then
                    Return False
                End If
                Return True
            End Get
        End Property

    End Class

    ''' <summary>
    ''' メゾネット位置設定メニューコマンドを実現するクラスです。
    ''' </summary>
    ''' <remarks></remarks>
    Public Class DiagramMaisonetteUnitDoorPosSetCommand
        Inherits Command

        '' 平面図ルート
        Private _diagramRoot As DiagramRoot = Nothing
        '' ページ編集クラス
        Private _drawingEditer As DiagramDrawingEditer = Nothing

        ''' <summary>
        ''' The entrance position this instance represents; Text, the enabled and visible rules, and
        ''' the flag that Click toggles are all keyed on this value.
        ''' </summary>
        Private _maisonetteUnitDoorPosition As DiagramRoom.MaisonetteUnitDoorPositions = DiagramRoom.MaisonetteUnitDoorPositions.None

        '// 有効かどうかを表します。
        Private _enabled As Boolean = False
        '// 表示されるかどうかを表します。
        Private _visible As Boolean = False
        '// チェックされているかどうかを表します。
        Private _checked As Boolean = False
        '// 住戸が格納されます。
        Private _unitRooms As List(Of DiagramRoom) = Nothing

        ''' <summary>
        ''' 新しいインスタンスを生成します。
        ''' </summary>
        ''' <param name="ownerCollection"></param>
        ''' <param name="image"></param>
        ''' <param name="diagramRoot"></param>
        ''' <param name="drawingEditer">ページ編集クラス</param>
        ''' <param name="maisonetteUnitDoorPosition"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal ownerCollection As Commands, ByVal image As Image, ByVal diagramRoot As DiagramRoot, ByVal drawingEditer As DiagramDrawingEditer, ByVal maisonetteUnitDoorPosition As DiagramRoom.MaisonetteUnitDoorPositions)
            MyBase.New(ownerCollection, image)
            _diagramRoot = diagramRoot
            _drawingEditer = drawingEditer
            _maisonetteUnitDoorPosition = maisonetteUnitDoorPosition
        End Sub

        ''' <summary>
        ''' 初期化します。
        ''' </summary>
        ''' <remarks></remarks>
        Public Overrides Sub Initialize()
            ' State is rebuilt from scratch on each Initialize; Enabled, Visible and Checked only
            ' return these fields, so they reflect the selection as of the last call.
            _enabled = False
            _visible = False
            _checked = False
            '// 選択されている住戸について、メゾネット分割タイプを判定します。
            _unitRooms = New List(Of DiagramRoom)
            ' Unit rooms are gathered only while the editor has focus; without focus the list
            ' stays empty and the unselected branch below applies.
            If _drawingEditer.Focused = True Then
                For Each room As DiagramRoom In _diagramRoot.Rooms.ToItems(_drawingEditer.SelectedItems)
                    If room.RoomType = DiagramRoom.RoomTypes.住戸 Then
                        _unitRooms.Add(room)
                    End If
                Next
            End If
            ' Both a non-empty list and DiagramRoom.CanEditMaisonetteUnitDoorPosition must pass;
            ' the first unit room then stands for the whole selection when drawing items are
            ' counted.
            If _unitRooms.Count <> 0 AndAlso DiagramRoom.CanEditMaisonetteUnitDoorPosition(_unitRooms) = True Then
                '// 住戸選択時
                Select Case _maisonetteUnitDoorPosition
                    Case DiagramRoom.MaisonetteUnitDoorPositions.下階玄関
                        _enabled = True
                        _visible = True
                    Case DiagramRoom.MaisonetteUnitDoorPositions.上階玄関
                        ' 上階玄関 is always shown in this branch, but it is enabled only when there
                        ' are two or more drawing items.
                        _visible = True
                        '// 描画項目が2つ以上
                        If _unitRooms(0).DrawingItems.Count >= 2 Then
                            _enabled = True
                        End If
                    Case DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関
                        '// 描画項目が3つ
                        If _unitRooms(0).DrawingItems.Count = 3 Then
                            _enabled = True
                            _visible = True
                        End If
                    Case DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関1, DiagramRoom.MaisonetteUnitDoorPositions.中間階玄関2
                        '// 描画項目が4つ以上
                        If _unitRooms(0).DrawingItems.Count >= 4 Then
                            _enabled = True
                            _visible = True
                        End If
                End Select
                ' Checked mirrors the first unit room's flag for this position; when that room has
                ' no entry for the position, Checked stays False.
                If _unitRooms(0).MaisonetteUnitDoorPositionList.ContainsKey(_maisonetteUnitDoorPosition) = True Then
                    _checked = _unitRooms(0).MaisonetteUnitDoorPositionList(_maisonetteUnitDoorPosition)
                End If
            Else
                ' With no editable unit selected, only 下階玄関 and 上階玄関 are shown, both disabled, and
                ' the other positions stay hidden.
                Select Case _maisonetteUnitDoorPosition
                    Case DiagramRoom.MaisonetteUnitDoorPositions.下階玄関, DiagramRoom.MaisonetteUnitDoorPositions.上階玄関
                        '// 住戸未選択時
                        _visible = True
                End Select
            End If
        End Sub

        ''' <summary>
        ''' タイトルを取得します。
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property Text() As String
            Get
                ' The title is derived from the position value through DiagramRoom.
                Return DiagramRoom.ToMaisonetteUnitDoorPositionName(_maisonetteUnitDoorPosition)
            End Get
        End Property

        ''' <summary>
        ''' コマンドの実行可能状態を取得します。
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property Enabled() As Boolean
            Get
                Return _enabled
            End Get
        End Property

        ''' <summary>
        ''' 表示状態を取得します。
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property Visible() As Boolean
            Get
                Return _visible
            End Get
        End Property

        ''' <summary>
        ''' チェック状態を取得します。
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property Checked() As Boolean
            Get
                Return _checked
            End Get
        End Property

        ''' <summary>
        ''' メニューコマンドがクリックされたときの処理を記述します。
        ''' </summary>
        ''' <remarks></remarks>
        Public Overrides Sub Click()
            ' Click relies on _unitRooms from the last Initialize. It flips this position's flag
            ' on every collected unit room that has an entry for it, each from that room's own
            ' current value, so rooms whose flags differed still differ afterwards.
            _diagramRoot.UndoManager.Record(True)
            For Each room As DiagramRoom In _unitRooms
                If room.MaisonetteUnitDoorPositionList.ContainsKey(_maisonetteUnitDoorPosition) = True Then
                    room.MaisonetteUnitDoorPositionList(_maisonetteUnitDoorPosition) = Not room.MaisonetteUnitDoorPositionList(_maisonetteUnitDoorPosition)
                End If
            Next
            _diagramRoot.OnChanged(New EventArgs)
        End Sub

    End Class

    ''' <summary>
    ''' Overrides only Text and Enabled, with the same Enabled rule as the maisonette unit command:
    ''' off once the document is evaluated or outside 新規 mode.
    ''' </summary>
    Public Class DiagramNonUnitRoomCommand
        Inherits Command

        '' 書類
        Private _document As Document = Nothing

        ''' <summary>
        ''' 新しいインスタンスを生成します。
        ''' </summary>
        ''' <param name="ownerCollection">所有するコマンドの集合体を指定します。</param>
        ''' <param name="image">ボタン上に表示するイメージを指定します。</param>
        ''' <param name="document">書類を指定します。</param>
        Public Sub New(ByVal ownerCollection As Commands, ByVal image As Image, ByVal document As Document)
            MyBase.New(ownerCollection, image)
            _document = document
        End Sub

        ''' <summary>
        ''' タイトルを取得します。
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property Text() As String
            Get
                Return "住戸以外" & vbLf & "の選択"
            End Get
        End Property

        ''' <summary>
        ''' コマンドの実行可能状態を取得します。
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property Enabled() As Boolean
            Get
                If _document.Properties.Evaluated = True Then
                    Return False
                End If
                If _document.Properties.ProjectFileMode <> ProjectFileModeKeys.新規 Then
                    Return False
                End If
                Return True
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Any change is made by DiagramNonUnitRoomSettingDialog; this class only registers the undo
    ''' record and raises OnChanged when that dialog returns OK.
    ''' </summary>
    Public Class DiagramNonUnitRoomSettingCommand
        Inherits Command

        Private _diagramRoot As DiagramRoot = Nothing
        Private _drawingEditer As DiagramDrawingEditer = Nothing

        Private _enabled As Boolean = False
        Private _rooms() As DiagramRoom = Nothing

        Public Sub New(ByVal ownerCollection As Commands, ByVal image As Image, ByVal diagramRoot As DiagramRoot, ByVal drawingEditer As DiagramDrawingEditer)
            MyBase.New(ownerCollection, image)
            _diagramRoot = diagramRoot
            _drawingEditer = drawingEditer
        End Sub

        Public Overrides Sub Initialize()
            ' Unlike the neighbouring commands, every selected room is taken, whatever its type
            ' and whether or not the editor has focus; the command is enabled when at least one
            ' room is found.
            _rooms = _diagramRoot.Rooms.ToItems(_drawingEditer.SelectedItems)
            _enabled = _rooms.Count() <> 0
        End Sub

        Public Overrides ReadOnly Property Text() As String
            Get
                Return "住戸以外の室にする"
            End Get
        End Property

        Public Overrides ReadOnly Property Enabled() As Boolean
            Get
                Return _enabled
            End Get
        End Property

        Public Overrides Sub Click()
            ' Undo is recorded up front and registered only on OK, as in the split command.
            _diagramRoot.UndoManager.Record()
            _drawingEditer.Select()
            Dim dialog As New DiagramNonUnitRoomSettingDialog(_diagramRoot.Document.Root, _rooms)
            If dialog.ShowDialog = DialogResult.OK Then
                _diagramRoot.UndoManager.RegistRecord()
                _diagramRoot.OnChanged(New EventArgs)
            End If
            dialog.Dispose()
        End Sub

    End Class

    ''' <summary>
    ''' Turns the selected rooms into 空間_屋外 rooms directly through
    ''' DiagramCellPropertyDialog.SaveRoomType, without showing a dialog.
    ''' </summary>
    Public Class DiagramSpaceRoomSettingCommand
        Inherits Command

        Private _diagramRoot As DiagramRoot = Nothing

        Private _drawingEditer As DiagramDrawingEditer = Nothing
        Private _enabled As Boolean = False
        Private _rooms As List(Of DiagramRoom) = Nothing

        Public Sub New(ByVal ownerCollection As Commands, ByVal image As Image, ByVal diagramRoot As DiagramRoot, ByVal drawingEditer As DiagramDrawingEditer)
            MyBase.New(ownerCollection, image)
            _diagramRoot = diagramRoot
            _drawingEditer = drawingEditer
        End Sub

        Public Overrides Sub Initialize()
            ' Only rooms that are not already 空間_屋外 are collected, and only while the editor has
            ' focus, so the command is disabled when nothing would change.
            _rooms = New List(Of DiagramRoom)
            If _drawingEditer.Focused Then
                For Each room As DiagramRoom In _diagramRoot.Rooms.ToItems(_drawingEditer.SelectedItems)
                    If room.RoomType <> DiagramRoom.RoomTypes.空間_屋外 Then
                        _rooms.Add(room)
                    End If
                Next
            End If
            _enabled = _rooms.Count <> 0
        End Sub

        Public Overrides ReadOnly Property Text() As String
            Get
                Return "空間(屋外)にする"
            End Get
        End Property

        Public Overrides ReadOnly Property Enabled() As Boolean
            Get
                Return _enabled
            End Get
        End Property

        Public Overrides Sub Click()
            ' Acts on the list from the last Initialize; undo is recorded first because the type
            ' change is applied at once.
            _diagramRoot.UndoManager.Record(True)
            DiagramCellPropertyDialog.SaveRoomType(_rooms, DiagramRoom.RoomTypes.空間_屋外)
            _diagramRoot.OnChanged(New EventArgs)
        End Sub

    End Class

    ''' <summary>
    ''' Mirror of the outdoor space command: selected rooms that are not 住戸 are set back to 住戸.
    ''' </summary>
    Public Class DiagramUnitRoomSettingCommand
        Inherits Command

        Private _diagramRoot As DiagramRoot = Nothing
        Private _drawingEditer As DiagramDrawingEditer = Nothing

        Private _enabled As Boolean = False
        Private _rooms As List(Of DiagramRoom) = Nothing

        Public Sub New(ByVal ownerCollection As Commands, ByVal image As Image, ByVal diagramRoot As DiagramRoot, ByVal drawingEditer As DiagramDrawingEditer)
            MyBase.New(ownerCollection, image)
            _diagramRoot = diagramRoot
            _drawingEditer = drawingEditer
        End Sub

        Public Overrides Sub Initialize()
            ' Collects the selected rooms whose type is not 住戸 while the editor has focus; an
            ' empty list disables the command.
            _rooms = New List(Of DiagramRoom)
            If _drawingEditer.Focused Then
                For Each room As DiagramRoom In _diagramRoot.Rooms.ToItems(_drawingEditer.SelectedItems)
                    If room.RoomType <> DiagramRoom.RoomTypes.住戸 Then
                        _rooms.Add(room)
                    End If
                Next
            End If
            _enabled = _rooms.Count <> 0
        End Sub

        Public Overrides ReadOnly Property Text() As String
            Get
                Return "住戸に戻す"
            End Get
        End Property

        Public Overrides ReadOnly Property Enabled() As Boolean
            Get
                Return _enabled
            End Get
        End Property

        Public Overrides Sub Click()
            _diagramRoot.UndoManager.Record(True)
            DiagramCellPropertyDialog.SaveRoomType(_rooms, DiagramRoom.RoomTypes.住戸)
            _diagramRoot.OnChanged(New EventArgs)
        End Sub

    End Class

    ''' <summary>
    ''' Opens the non-unit room name registration dialog with the Root and AddRoomName; Enabled is
    ''' left to the base class, and the dialog result is not checked.
    ''' </summary>
    Public Class DiagramNonUnitRoomNameRegistCommand
        Inherits Command

        Private _root As Root = Nothing
        Public Sub New(ByVal ownerCollection As Commands, ByVal image As Image, ByVal root As Root)
            MyBase.New(ownerCollection, image)
            _root = root
        End Sub

        Public Overrides ReadOnly Property Text() As String
            Get
                Return "住戸以外の室名の登録"
            End Get
        End Property

        ''' <summary>
        ''' Set before Click to hand a room name to the dialog.
        ''' </summary>
        Private _addRoomName As String = ""

        Public Property AddRoomName() As String
            Get
                Return _addRoomName
            End Get
            Set(ByVal value As String)
                _addRoomName = value
            End Set
        End Property

        Public Overrides Sub Click()
            ' No undo record is taken and OnChanged is not raised here.
            Dim dialog As New DiagramNonUnitRoomNameRegistDialog(_root, _addRoomName)
            dialog.ShowDialog()
            dialog.Dispose()
        End Sub

    End Class

    ''' <summary>
    ''' Refreshes a drop-down menu of plan type names for the selected unit rooms, keeping one
    ''' DiagramPlanTypeNameSetCommand in each menu item's Tag and adding or removing items so the
    ''' menu matches the name list.
    ''' </summary>
    Public Class DiagramPlanTypeNameCommand
        Inherits Command

        Private _diagramRoot As DiagramRoot = Nothing
        Private _drawingEditer As DiagramDrawingEditer = Nothing

        Private _root As Root = Nothing
        ''' <summary>
        ''' Menu whose drop-down items are brought into line on each Click; new items are wired to
        ''' the shared handler below.
        ''' </summary>
        Private _planTypeNamesSetMenuItem As ToolStripMenuItem = Nothing
        Private _toolButtonAndMenuClickEventHandler As EventHandler = Nothing

        Public Sub New(ByVal ownerCollection As Commands, ByVal image As Image, ByVal diagramRoot As DiagramRoot, ByVal drawingEditer As DiagramDrawingEditer, ByVal root As Root, ByVal planTypeNamesSetMenuItem As ToolStripMenuItem, ByVal toolButtonAndMenuClickEventHandler As EventHandler)
            MyBase.New(ownerCollection, image)
            _diagramRoot = diagramRoot
            _drawingEditer = drawingEditer
            _root = root
            _planTypeNamesSetMenuItem = planTypeNamesSetMenuItem
            _toolButtonAndMenuClickEventHandler = toolButtonAndMenuClickEventHandler
        End Sub

        Public Overrides ReadOnly Property Enabled() As Boolean
            Get
                ' Uses the same mode, evaluation and RoomDecided gates as the split command but
                ' has no selection requirement, since the selection is checked in Click.
                If _diagramRoot.Document.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.建設 Or _diagramRoot.Document.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.変更建設 Then
                    '// 何もしない1
                    Return False
                ElseIf _diagramRoot.Document.Properties.Evaluated = True Then
                    '// 何もしない2
                    Return False
                ElseIf _diagramRoot.Document.Properties.RoomDecided = True Then
                    '// 何もしない3
                    Return False
                End If
                Return True
            End Get
        End Property

        Public Overrides Sub Click()
            ' Only 住戸 rooms in the selection are used; when there are none, the menu is left as it
            ' was.
            Dim rooms As New List(Of DiagramRoom)
            Dim room As DiagramRoom
            For Each room In _diagramRoot.Rooms.ToItems(_drawingEditer.SelectedItems)
                If room.RoomType = DiagramRoom.RoomTypes.住戸 Then
                    rooms.Add(room)
                End If
            Next
            If rooms.Count = 0 Then Exit Sub

            ' The names come from the diagram's rooms together with the common plan type name list
            ' held in Root.CommonData.
            Dim planTypeNames As IEnumerable(Of String) = DiagramCellPropertyDialog.GetPlanTypeNames(_diagramRoot.Rooms, _root.CommonData.PlanTypeNames)
            ' The drop-down is resized to the name count. Example: with 2 items and 4 names, 2 new
            ' items are added; with 5 items and 3 names, the first 2 are removed, leaving 3.
            If _planTypeNamesSetMenuItem.DropDownItems.Count < planTypeNames.Count Then
                For i As Integer = 1 To planTypeNames.Count - _planTypeNamesSetMenuItem.DropDownItems.Count
                    Dim mi As New ToolStripMenuItem()
                    ' Each added item gets the shared click handler once, when it is created;
                    ' reused items keep the handler they already have.
                    AddHandler mi.Click, _toolButtonAndMenuClickEventHandler
                    _planTypeNamesSetMenuItem.DropDownItems.Add(mi)
                Next
            Else
                For i As Integer = 1 To _planTypeNamesSetMenuItem.DropDownItems.Count - planTypeNames.Count
                    ' Always removes index 0; the surviving items are relabelled in the loop
                    ' below, so their text does not depend on which items were removed.
                    _planTypeNamesSetMenuItem.DropDownItems.RemoveAt(0)
                Next
            End If
            ' The current plan type name of the unit rooms; the item whose text equals it is
            ' checked and all others are unchecked.
            Dim roomTypeName As String = DiagramCellPropertyDialog.LoadPlanTypeName(rooms)
            For i As Integer = 0 To planTypeNames.Count - 1
                Dim mi As ToolStripMenuItem = DirectCast(_planTypeNamesSetMenuItem.DropDownItems(i), ToolStripMenuItem)
                ' Each item's command is created on first use and kept in Tag, then refreshed on
                ' every Click with the current name and rooms.
                Dim pc As DiagramPlanTypeNameSetCommand = TryCast(mi.Tag, DiagramPlanTypeNameSetCommand)
                If pc Is Nothing Then
                    pc = New DiagramPlanTypeNameSetCommand(Nothing, Nothing, _diagramRoot, _drawingEditer)
                    mi.Tag = pc
                End If
                pc.Text = planTypeNames(i)
                pc.Rooms = rooms
                ' Text and Checked are assigned only when they differ from the current value.
                If mi.Text <> pc.Text Then
                    mi.Text = pc.Text
                End If
                If mi.Text = roomTypeName Then
                    If mi.Checked = False Then
                        mi.Checked = True
                    End If
                Else
                    If mi.Checked = True Then
                        mi.Checked = False
                    End If
                End If
            Next
        End Sub

    End Class

    ''' <summary>
    ''' Works out at Initialize which selected rooms may have their plan type name set; this class
    ''' overrides no Click and exposes only Text and the cached Enabled.
    ''' </summary>
    Public Class DiagramPlanTypeNamesSetCommand
        Inherits Command

        Private _diagramRoot As DiagramRoot = Nothing
        Private _drawingEditer As DiagramDrawingEditer = Nothing

        Private _enabled As Boolean = False
        Private _rooms As List(Of DiagramRoom) = Nothing

        Public Sub New(ByVal ownerCollection As Commands, ByVal image As Image, ByVal diagramRoot As DiagramRoot, ByVal drawingEditer As DiagramDrawingEditer)
            MyBase.New(ownerCollection, image)
            _diagramRoot = diagramRoot
            _drawingEditer = drawingEditer
        End Sub

        Public Overrides Sub Initialize()
            _rooms = New List(Of DiagramRoom)
            ' Nothing is collected once the document is evaluated.
            If _diagramRoot.Document.Properties.Evaluated = False Then
                If _diagramRoot.Document.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.新規 Then
                    ' In 新規 mode, the selected 住戸 rooms qualify.
                    For Each room As DiagramRoom In _diagramRoot.Rooms.ToItems(_drawingEditer.SelectedItems)
                        If room.RoomType = DiagramRoom.RoomTypes.住戸 Then
                            _rooms.Add(room)
                        End If
                    Next
                Else
                    ' In the other modes, every selected item must be enabled, rooms must not be
                    ' decided, and every selected room needs a ModifyRoom that has it as its
                    ' current room and no PreviousRoom; one failing room rejects the whole
                    ' selection.
                    If _drawingEditer.SelectedItems.IsAllEnabled Then
                        '' 選択されている項目がすべて有効であることを確認します。
                        '// 補正済みでは無いこと・・・補正時に確認を実施しておりスルーされます。
                        If _diagramRoot.Document.Properties.RoomDecided = False Then
                            Dim results As DiagramRoom() = _diagramRoot.Rooms.ToItems(_drawingEditer.SelectedItems)
                            Dim enabled As Boolean = True
                            For Each room As DiagramRoom In results
                                Dim mry As Belsara.DocumentObjects.ModifyRoom = _diagramRoot.ModifyRooms.TryCurrentRoomItem(room)
                                If mry Is Nothing Then
                                    enabled = False
                                    Exit For
                                ElseIf mry.PreviousRoom IsNot Nothing Then
                                    enabled = False
                                    Exit For
                                End If
                            Next
                            ' When all checks pass, every selected room is added, whatever its
                            ' room type.
                            If enabled Then
                                '// 確認が完了
                                _rooms.AddRange(results)
                            End If
                        End If
                    End If
                End If
            End If
            ' Enabled when the list ends up non-empty.
            _enabled = _rooms.Count <> 0
        End Sub

        Public Overrides ReadOnly Property Text() As String
            Get
                Return "設計タイプ名の設定"
            End Get
        End Property

        Public Overrides ReadOnly Property Enabled() As Boolean
            Get
                Return _enabled
            End Get
        End Property

    End Class

End Namespace
