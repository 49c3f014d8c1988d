' Runs the diagram editor's whole-column selection for the active cell. The command holds only the
' editor reference and adds no conditions of its own.
Option Strict On
Option Explicit On 
Imports Belsara.CommandObjects
Imports System.Drawing

Namespace ZALLALOR

    ''' <summary>
    ''' 列全体選択コマンドの処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Class DiagramSelectActiveColAllCellCommand
        Inherits Belsara.CommandObjects.Command

        Private _drawingEditer As DiagramDrawingEditer = Nothing

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="ownerCollection"></param>
        ''' <param name="image"></param>
        ''' <param name="drawingEditer"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal ownerCollection As Belsara.CommandObjects.Commands, ByVal image As Image, ByVal drawingEditer As DiagramDrawingEditer)
            MyBase.New(ownerCollection, image)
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
                Return "列全体選択"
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
                ' Always enabled, so the command can be invoked in every state of the editor.
                Return True
            End Get
        End Property

        ''' <summary>
        ''' コマンドをクリック
        ''' </summary>
        ''' <remarks></remarks>
        Public Overrides Sub Click()
            ' The choice of which cells get selected is left entirely to the editor's
            ' SelectActiveColAllCell.
            _drawingEditer.SelectActiveColAllCell()
        End Sub

    End Class


End Namespace
