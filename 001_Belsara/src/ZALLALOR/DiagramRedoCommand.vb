' Redoes the last undone diagram change through the diagram's undo manager. Its enabled state
' comes straight from the manager, and a click redoes the change and then raises the diagram's
' change notification.
Option Strict On
Option Explicit On 
Imports Belsara.CommandObjects
Imports System.Drawing


Namespace ZALLALOR

    ''' <summary>
    ''' やり直しコマンドの処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Class DiagramRedoCommand
        Inherits Belsara.CommandObjects.Command

        Private _diagramRoot As DiagramRoot

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="ownerCollection"></param>
        ''' <param name="image"></param>
        ''' <param name="diagramRoot"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal ownerCollection As Belsara.CommandObjects.Commands, ByVal image As Image, ByVal diagramRoot As DiagramRoot)
            MyBase.New(ownerCollection, image)
            _diagramRoot = diagramRoot
        End Sub

        ''' <summary>
        ''' 表示名称を返す
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property Text() As String
            Get
                Return "やり直し"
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
                ' Enabled mirrors CanRedo, so availability follows the undo manager with no checks
                ' of its own.
                Return _diagramRoot.UndoManager.CanRedo
            End Get
        End Property

        ''' <summary>
        ''' コマンドをクリック
        ''' </summary>
        ''' <remarks></remarks>
        Public Overrides Sub Click()
            _diagramRoot.UndoManager.Redo()
            ' OnChanged runs after Redo so that listeners on the diagram pick up the restored
            ' state.
            _diagramRoot.OnChanged(New EventArgs)
        End Sub

    End Class


End Namespace
