' Doubles the diagram editor's zoom, capped at the editor's maximum. GetNextZoom computes the
' target, and both Enabled and Click use it. The command therefore disables itself once doubling
' can no longer change the zoom.
Option Strict On
Option Explicit On 
Imports Belsara.CommandObjects
Imports System.Drawing

Namespace ZALLALOR

    ''' <summary>
    ''' ズームインコマンドの処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Class DiagramZoomInCommand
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
                Return "ズームイン"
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
                ' Zooming needs a drawing page with at least one row item.
                If _drawingEditer.DrawingPage.RowItems.Count > 0 Then
                    ' At MaxZoom the capped next value equals the current zoom, so the command
                    ' turns off at the cap.
                    If GetNextZoom() <> _drawingEditer.Zoom Then
                        isEnabled = True
                    End If
                End If

                Return isEnabled
            End Get
        End Property

        ''' <summary>
        ''' 次の拡大率を返す
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Protected Function GetNextZoom() As Double
            Dim zoom As Double

            ' The doubled value is rounded to two decimals and clamped to MaxZoom. Example: 50
            ' gives 100 and 100 gives 200. A doubled value above MaxZoom becomes MaxZoom, so the
            ' last step can be smaller than a doubling.
            zoom = CDbl(System.Math.Round(_drawingEditer.Zoom * 2, 2))
            If zoom > DiagramDrawingEditer.Constants.MaxZoom Then
                zoom = DiagramDrawingEditer.Constants.MaxZoom
            End If


            Return zoom
        End Function

        ''' <summary>
        ''' コマンドをクリック
        ''' </summary>
        ''' <remarks></remarks>
        Public Overrides Sub Click()
            ' Applies the same value that Enabled compared against.
            _drawingEditer.Zoom = GetNextZoom()
        End Sub


    End Class


End Namespace
