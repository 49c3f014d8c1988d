' Opens the unit information dialog for the rooms behind the current selection and records the
' change for undo. Enabled needs at least one floor and a non-empty selection. Click snapshots
' state through the undo manager, maps the selected drawing items to rooms, and shows the dialog.
' On OK it registers the record and raises the diagram's change notification.
Option Strict On
Option Explicit On 
Imports Belsara.CommandObjects
Imports System.Drawing
Imports Belsara.BaseCollections

Namespace ZALLALOR

    ''' <summary>
    ''' 住戸情報コマンドの処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Class DiagramCellPropertyCommand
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
                Return "住戸情報"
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
                ' Both conditions must hold, so a selection without floors, or floors without a
                ' selection, leaves the command disabled.
                If _diagramRoot.Floors.Count > 0 AndAlso _
                    _drawingEditer.SelectedItems.Count <> 0 Then
                    isEnabled = True
                End If

                Return isEnabled
            End Get
        End Property

        ''' <summary>
        ''' コマンドをクリック
        ''' </summary>
        ''' <remarks></remarks>
        Public Overrides Sub Click()
            ' Record runs before the dialog opens, so the state from before any edit the dialog
            ' makes is captured.
            _diagramRoot.UndoManager.Record()
            _drawingEditer.Select()
            Dim rooms As DiagramRoom() = _diagramRoot.Rooms.ToItems(_drawingEditer.SelectedItems)

            Dim dialog As New DiagramCellPropertyDialog(_diagramRoot.Document.Root, rooms)
            ' RegistRecord and OnChanged run only on OK, so a cancelled dialog neither registers
            ' the recorded state nor notifies listeners.
            If dialog.ShowDialog() = DialogResult.OK Then
                _diagramRoot.UndoManager.RegistRecord()
                _diagramRoot.OnChanged(New EventArgs)
            End If

            ' The dialog is disposed whatever the result, because a form shown with ShowDialog is
            ' not disposed when it closes.
            dialog.Dispose()
        End Sub

    End Class


End Namespace
