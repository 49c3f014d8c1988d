' Decides when the merge-and-split cell command is available, using only the project document's
' properties. It overrides just the label and the enabled state, so a click runs the base
' Command's Click.
Option Strict On
Option Explicit On 
Imports Belsara.CommandObjects
Imports System.Drawing
Imports Belsara.DocumentObjects
Imports System.Windows.Forms

Namespace ZALLALOR

    ''' <summary>
    ''' セル編集コマンドの処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Class DiagramCellEditCommand
        Inherits Belsara.CommandObjects.Command

        Private _document As Document = Nothing

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="ownerCollection"></param>
        ''' <param name="image"></param>
        ''' <param name="document"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal ownerCollection As Belsara.CommandObjects.Commands, ByVal image As Image, ByVal document As Document)
            MyBase.New(ownerCollection, image)

            _document = document
        End Sub

        ''' <summary>
        ''' 表示名称を返す
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property Text() As String
            Get
                ' The label contains a line feed, so it is shown on two lines.
                Return "セルの結合" & vbLf & "・分割"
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
                Dim isEnabled As Boolean = True
                ' Three checks run in order: the two construction modes, then the evaluated flag,
                ' then the room-decided flag. Any one of them disables the command. Only when all
                ' three pass does the initial True reach the return.
                If _document.Properties.ProjectFileMode = ProjectFileModeKeys.建設 OrElse _
                   _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
                    '建設時には無効
                    Return False
                End If

                If _document.Properties.Evaluated = True Then
                    Return False
                End If

                If _document.Properties.RoomDecided = True Then
                    Return False
                End If

                Return isEnabled
            End Get
        End Property

    End Class


End Namespace
