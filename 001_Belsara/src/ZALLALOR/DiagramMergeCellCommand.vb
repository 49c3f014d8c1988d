' Merges each selected block of cells in the diagram editor into a single cell. Enabled gates on
' focus, document state and each block's CanMergeItem. Click first rejects any unit block spanning
' five or more rows, then records undo state and merges every block. In the 新規 project mode it
' only merges drawing items. In other modes each block must be one row high, the base room's data
' is carried into the merged room, and ModifyRooms gets one added record that each removed room's
' record links to. The merged cells become the new selection.
Option Strict On
Option Explicit On 
Imports Belsara.CommandObjects
Imports System.Drawing
Imports Belsara.BaseCollections
Imports Belsara.DocumentObjects

Namespace ZALLALOR

    ''' <summary>
    ''' セルを結合コマンドの処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Class DiagramMergeCellCommand
        Inherits Belsara.CommandObjects.Command

        Private _diagramRoot As DiagramRoot = Nothing
        Private _drawingEditer As DiagramDrawingEditer = Nothing

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="ownerCollection"></param>
        ''' <param name="image"></param>
        ''' <param name="diagramRoot"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal ownerCollection As Belsara.CommandObjects.Commands, ByVal image As Image, ByVal diagramRoot As DiagramRoot, ByVal drawingEditer As DiagramDrawingEditer)
            MyBase.New(ownerCollection, image)
            _diagramRoot = diagramRoot
            _drawingEditer = drawingEditer
        End Sub

        ''' <summary>
        ''' 表示名称を返す
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property Text() As String
            Get
                Return "セルを結合する"
            End Get
        End Property

        ''' <summary>
        ''' コマンドの有効無効
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property Enabled() As Boolean
            Get
                Dim isEnabled As Boolean = False
                ' The editor must have focus, the document must be neither evaluated nor
                ' room-decided, and something must be selected before the blocks are examined.
                If _drawingEditer.Focused AndAlso _
                   _diagramRoot.Document.Properties.Evaluated = False AndAlso _
                   _diagramRoot.Document.Properties.RoomDecided = False AndAlso _
                   _drawingEditer.SelectedItems.Count <> 0 Then
                    isEnabled = True
                    For Each selectedBlock As DiagramDrawingEditer.SelectedBlock In _drawingEditer.SelectedItems.Blocks
                        ' One block that cannot merge disables the whole command, even when the
                        ' other blocks could merge.
                        If selectedBlock.CanMergeItem = False Then
                            isEnabled = False
                            Exit For
                        End If
                        ' Outside the 新規 mode, a block spanning more than one row disables the
                        ' command, so merges there stay within a single row.
                        If _diagramRoot.Document.Properties.ProjectFileMode <> ProjectFileModeKeys.新規 AndAlso _
                        selectedBlock.RowItems.Count <> 1 Then
                            isEnabled = False
                            Exit For
                        End If
                    Next
                End If
                Return isEnabled
            End Get
        End Property

        ''' <summary>
        ''' コマンドをクリック
        ''' </summary>
        ''' <remarks></remarks>
        Public Overrides Sub Click()
            Dim doNotClick As Boolean = False
            Dim selectedBlocks As IEnumerable(Of DiagramDrawingEditer.SelectedBlock) = _drawingEditer.SelectedItems.Blocks

            '選択してあるセルに5階層以上の住戸があるかチェック
            For Each selectedBlock As DiagramDrawingEditer.SelectedBlock In selectedBlocks
                ' The check covers all blocks before anything changes, so one rejected block
                ' cancels the whole merge and no undo record is taken. Example: a unit block with
                ' a RowItems count of 5 exceeds 4 and shows the warning, while one spanning 4 rows
                ' passes.
                Dim roomItem As DiagramRoom = _diagramRoot.Rooms.TryItem(selectedBlock.BaseItem)
                If roomItem.RoomType = DiagramRoom.RoomTypes.住戸 AndAlso _
                   selectedBlock.RowItems.Count > 4 Then
                    MessageBox.Show("5階層以上の住戸は結合できません。", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    doNotClick = True
                    Exit For
                End If
            Next

            If doNotClick = False Then
                ' The undo record is taken only after the check passes and before any block is
                ' merged.
                _diagramRoot.UndoManager.Record(True)

                _drawingEditer.BeginUpdate()
                Dim mergedDrawingItems As New List(Of DiagramDrawingItem)
                If _diagramRoot.Document.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then
                    For Each selectedBlock As DiagramDrawingEditer.SelectedBlock In selectedBlocks
                        mergedDrawingItems.AddRange(_drawingEditer.MergeItem(selectedBlock, False))
                    Next
                Else
                    'adds-rev1.6-start 2010/01/29
                    For Each selectedBlock As DiagramDrawingEditer.SelectedBlock In selectedBlocks
                        ' The base room and the rooms of every item in the block are read before
                        ' MergeItem runs, while the block's original cells still exist.
                        Dim baseRoom As DiagramRoom = _diagramRoot.Rooms.TryItem(selectedBlock.BaseItem)
                        Dim stretchedRooms As DiagramRoom() = _diagramRoot.Rooms.ToItems(selectedBlock.Items)
                        Dim mergedDrawingItem As DiagramDrawingItem() = _drawingEditer.MergeItem(selectedBlock, True)
                        ' Only the first returned item is treated as the merged room, and Import
                        ' copies the base room's data into it.
                        Dim mergedRoom As DiagramRoom = _diagramRoot.Rooms.TryItem(mergedDrawingItem(0))
                        mergedRoom.Import(baseRoom)
                        ' Each block gets one added record pointing at the merged room. Each
                        ' previous room that already has a record is marked as removed by merge,
                        ' loses its current room and is linked to the added record. Rooms with no
                        ' record are skipped.
                        Dim addedModifyRoom As ModifyRoom = _diagramRoot.Document.ModifyRooms.Add()
                        addedModifyRoom.Status = ModifyRoomStatusKeys.結合による追加
                        addedModifyRoom.CurrentRoom = mergedRoom
                        Dim modifyRoom As ModifyRoom
                        For Each room As DiagramRoom In stretchedRooms
                            modifyRoom = _diagramRoot.Document.ModifyRooms.TryCurrentRoomItem(room)
                            If modifyRoom IsNot Nothing Then
                                modifyRoom.Status = ModifyRoomStatusKeys.結合による削除
                                modifyRoom.CurrentRoom = Nothing
                                modifyRoom.RelatedModifyRooms.Add(addedModifyRoom)
                            End If
                        Next
                        mergedDrawingItems.AddRange(mergedDrawingItem)
                    Next
                    'adds-rev1.6-end 2010/01/29
                End If
                ' The first merged cell becomes active, and the selection is replaced with all
                ' merged cells so the result appears selected.
                _drawingEditer.ActiveItem = mergedDrawingItems(0)
                _drawingEditer.SelectedItems.Clear()
                _drawingEditer.SelectedItems.AddRange(mergedDrawingItems)
                _diagramRoot.OnChanged(New EventArgs)

                _drawingEditer.EndUpdate()
            End If
        End Sub

    End Class


End Namespace
