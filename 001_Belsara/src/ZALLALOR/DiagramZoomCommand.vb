' Drives the zoom combo box of the diagram editor. A fixed list of DiagramZoomItem entries, four
' percentages and two fit modes, fills the combo box once. Choosing an entry sets either the
' editor's numeric zoom or its zoom mode, and typing a value and pressing Enter sets a numeric
' zoom directly. GetActiveZoomItem maps the editor's current state back to an entry, for both the
' combo box selection and the command's Text. When no entry matches, Text falls back to the raw
' percentage. DiagramZoomItem holds one entry: a label plus either a percentage or a fit mode.
Option Strict On
Option Explicit On 
Imports Belsara.CommandObjects
Imports System.Drawing
Imports System.Windows.Forms
Imports ZALLALOR
Imports Belsara.Utilitys


Namespace ZALLALOR

    ''' <summary>
    ''' ズームコマンドの処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Class DiagramZoomCommand
        Inherits Belsara.CommandObjects.Command

        Private _drawingEditer As DiagramDrawingEditer = Nothing

        ''' <summary>
        ''' List order is the order shown in the combo box and the order in which lookups find their
        ''' first match.
        ''' </summary>
        Private _zoomItems As New List(Of DiagramZoomItem)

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

            _zoomItems.Clear()
            _zoomItems.Add(New DiagramZoomItem("200%", 200))
            _zoomItems.Add(New DiagramZoomItem("100%", 100))
            _zoomItems.Add(New DiagramZoomItem("75%", 75))
            _zoomItems.Add(New DiagramZoomItem("50%", 50))
            ' Fit-mode entries use the mode constructor, so their Zoom is 0 and only their mode
            ' matters.
            _zoomItems.Add(New DiagramZoomItem("幅に合わせる", DiagramDrawingEditer.ZoomModes.幅に合わせる))
            _zoomItems.Add(New DiagramZoomItem("全体表示", DiagramDrawingEditer.ZoomModes.全体表示))

        End Sub


        Public Overrides ReadOnly Property Text() As String
            Get
                ' A custom zoom such as 150 matches no entry, so the text becomes "150%". In a fit
                ' mode the entry's label is shown instead.
                Dim displayText As String = ""
                Dim activeZoomItem As DiagramZoomItem = GetActiveZoomItem()
                If activeZoomItem IsNot Nothing Then
                    displayText = activeZoomItem.Text
                Else
                    displayText = _drawingEditer.Zoom.ToString & "%"
                End If

                Return displayText
            End Get
        End Property


        Public Overrides ReadOnly Property ToolTipText() As String
            Get
                Return "表示拡大率"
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
                ' A drawing page with no row items disables zooming.
                If _drawingEditer.DrawingPage.RowItems.Count > 0 Then
                    isEnabled = True
                End If

                Return isEnabled
            End Get
        End Property

        Public Overrides Sub InitializeComboBox(comboBox As System.Windows.Forms.ToolStripComboBox)
            MyBase.InitializeComboBox(comboBox)

            ' Items are added only while the combo box is empty, so calling this again does not
            ' duplicate the list.
            If comboBox.Items.Count = 0 Then
                Dim zoomItem As DiagramZoomItem
                For Each zoomItem In _zoomItems
                    comboBox.Items.Add(zoomItem)
                Next
                ' SelectedItem becomes Nothing when the current zoom matches no entry.
                comboBox.SelectedItem = GetActiveZoomItem()
            End If
        End Sub

        Public Overrides Sub SelectedItem(item As Object)
            Dim zoomItem As DiagramZoomItem = TryCast(item, DiagramZoomItem)
            If zoomItem IsNot Nothing Then
                ' A percentage entry changes only Zoom, and a fit-mode entry changes only
                ' ZoomMode. When the editor already has that value, nothing is set and focus does
                ' not move.
                If zoomItem.ZoomMode = DiagramDrawingEditer.ZoomModes.通常 Then
                    If _drawingEditer.Zoom <> zoomItem.Zoom Then
                        _drawingEditer.Zoom = zoomItem.Zoom
                        ' Select moves focus from the combo box back to the editor.
                        _drawingEditer.Select()
                    End If
                Else
                    If _drawingEditer.ZoomMode <> zoomItem.ZoomMode Then
                        _drawingEditer.ZoomMode = zoomItem.ZoomMode
                        _drawingEditer.Select()
                    End If
                End If
            End If
        End Sub


        ''' <summary>
        ''' Enterキー入力時処理
        ''' </summary>
        ''' <remarks></remarks>
        Public Overrides Sub EnterKeyDown(text As String)
            Dim exists As Boolean = False
            Dim zoomItem As DiagramZoomItem
            For Each zoomItem In _zoomItems
                ' Text that equals an entry's label, such as "100%" or a fit-mode label, is not
                ' parsed here. Focus still returns to the editor.
                If zoomItem.Text = text Then
                    exists = True
                    Exit For
                End If
            Next
            If exists = False Then
                If text IsNot Nothing AndAlso text.Length <> 0 Then
                    _drawingEditer.Zoom = ConvertValue.ToDouble(text)
                End If
            End If
            _drawingEditer.Select()
        End Sub

        ''' <summary>
        ''' 現在の拡大率と同じコンボボックスの項目を返す
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Protected Function GetActiveZoomItem() As DiagramZoomItem
            Dim activeZoomItem As DiagramZoomItem = Nothing
            ' In the two fit modes the entry is matched by mode; in any other mode it is matched
            ' by percentage. Nothing is returned when no entry matches.
            Select Case _drawingEditer.ZoomMode
                Case DiagramDrawingEditer.ZoomModes.幅に合わせる, DiagramDrawingEditer.ZoomModes.全体表示
                    For Each zoomItem As DiagramZoomItem In _zoomItems
                        If zoomItem.ZoomMode = _drawingEditer.ZoomMode Then
                            activeZoomItem = zoomItem
                            Exit For
                        End If
                    Next
                Case Else
                    For Each zoomItem As DiagramZoomItem In _zoomItems
                        If zoomItem.Zoom = _drawingEditer.Zoom Then
                            activeZoomItem = zoomItem
                            Exit For
                        End If
                    Next
            End Select

            Return activeZoomItem
        End Function

    End Class

    ''' <summary>
    ''' ズームコンボボックスに追加する項目
    ''' </summary>
    ''' <remarks></remarks>
    Public Class DiagramZoomItem

        Private _text As String = ""
        Private _zoomMode As DiagramDrawingEditer.ZoomModes = DiagramDrawingEditer.ZoomModes.通常
        Private _zoom As Integer = 100

        ''' <summary>
        ''' Builds a fit-mode entry whose Zoom is 0.
        ''' </summary>
        Public Sub New(ByVal text As String, ByVal zoomMode As DiagramDrawingEditer.ZoomModes)
            Me.New(text, zoomMode, 0)
        End Sub

        ''' <summary>
        ''' Builds a percentage entry with mode 通常, the mode SelectedItem treats as a numeric zoom.
        ''' </summary>
        Public Sub New(ByVal text As String, ByVal zoom As Integer)
            Me.New(text, DiagramDrawingEditer.ZoomModes.通常, zoom)
        End Sub

        Protected Sub New(ByVal text As String, ByVal zoomMode As DiagramDrawingEditer.ZoomModes, ByVal zoom As Integer)
            _text = text
            _zoomMode = zoomMode
            _zoom = zoom
        End Sub

        Public ReadOnly Property Text() As String
            Get
                Return _text
            End Get
        End Property

        Public ReadOnly Property ZoomMode() As DiagramDrawingEditer.ZoomModes
            Get
                Return _zoomMode
            End Get
        End Property

        Public ReadOnly Property Zoom() As Integer
            Get
                Return _zoom
            End Get
        End Property

        ''' <summary>
        ''' The combo box shows each entry through ToString, so the label is what the user sees.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Text
        End Function

    End Class

End Namespace
