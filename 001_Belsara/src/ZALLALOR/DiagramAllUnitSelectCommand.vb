' Selects every valid unit on the diagram in one step. Enabled reads the count of valid units from
' the diagram's room collection. Click maps those units to drawing items, keeps or moves the
' active cell, and replaces the editor's selection with them. Every editor change sits between
' BeginUpdate and EndUpdate, so the editor gets one batched update.
Option Strict On
Option Explicit On 
Imports Belsara.CommandObjects
Imports System.Drawing


Namespace ZALLALOR

    ''' <summary>
    ''' 全住戸の選択コマンドの処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Class DiagramAllUnitSelectCommand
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
                Return "全住戸の選択"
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
                ' Only valid units count, so a diagram that has rooms but no valid units leaves
                ' the command disabled.
                If _diagramRoot.Rooms.ValidUnitCount > 0 Then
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
            _drawingEditer.BeginUpdate()
            _drawingEditer.Select()
            ' The units come from ToValidUnits and are mapped to drawing items, so the new
            ' selection holds just the valid unit cells.
            Dim drawingItems As DiagramDrawingItem() = _diagramRoot.Rooms.ToDrawingItems(_diagramRoot.Rooms.ToValidUnits)
            ' An active cell that is already a unit cell stays active. Otherwise the first unit
            ' cell becomes active, and with no unit cells the active cell is left unchanged.
            If drawingItems.Contains(_drawingEditer.ActiveItem) = False AndAlso _
                drawingItems.Count <> 0 Then
                _drawingEditer.ActiveItem = drawingItems(0)
            End If
            _drawingEditer.SelectedItems.Clear()
            _drawingEditer.SelectedItems.AddRange(drawingItems)
            ' Invalidate forces a repaint so the new selection is drawn.
            _drawingEditer.Invalidate()
            _drawingEditer.EndUpdate()
        End Sub

    End Class

End Namespace
