' Paints tool strip buttons, drop-down buttons, labels, menu items and strip backgrounds with
' gradients, one-pixel borders and an inset highlight frame, on top of
' ToolStripProfessionalRenderer. The color table passed to the constructor feeds whatever the base
' methods still draw. The text and image overrides shift content by one pixel when an item is
' pressed, so the label and icon move together. IsLongTerm switches the ToolStripButton gradient
' between a blue and an orange palette.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace ZALLALOR
''' <summary>
''' 自定义绘画类
''' </summary>
Public Class CustomizedRenderer : Inherits ToolStripProfessionalRenderer

#Region " Fields "

    ''' <summary>
    ''' This is the right-and-down shift applied to pressed images. It matches the +1 added to text
    ''' offsets in OnRenderItemText.
    ''' </summary>
    Private Const _buttonPressedOffsetX As Integer = 1
    Private Const _buttonPressedOffsetY As Integer = 1

    ''' <summary>
    ''' These fields start with the same values IsLongTerm sets for False. Within this class only
    ''' OnRenderButtonBackground reads them; drop-down buttons use fixed colors.
    ''' </summary>
    Private _gradientBegin As Color = SystemColors.GradientInactiveCaption
    Private _gradientEnd As Color = Color.FromArgb(125, 165, 224)
    Private _selectedGradientEnd As Color = Color.LightBlue
    Private _pressedGradientBegin As Color = SystemColors.Highlight
    Private _pressedGradientEnd As Color = Color.DarkBlue

#End Region

#Region " Constructers/Destructer "

    Public Sub New(ByVal ct As ProfessionalColorTable)
        MyBase.New(ct)
    End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' Write-only. True selects white to light orange with orange pressed colors; False restores
    ''' the blue defaults. Repaint the strip for the change to show.
    ''' </summary>
    Public WriteOnly Property IsLongTerm() As Boolean
        Set(ByVal value As Boolean)
            _gradientBegin = If(value, Color.White, SystemColors.GradientInactiveCaption)
            _gradientEnd = If(value, Color.FromArgb(255, 223, 156), Color.FromArgb(125, 165, 224))
            _selectedGradientEnd = If(value, Color.Orange, Color.LightBlue)
            _pressedGradientBegin = If(value, Color.Orange, SystemColors.Highlight)
            _pressedGradientEnd = If(value, Color.DarkOrange, Color.DarkBlue)
        End Set
    End Property

#End Region

#Region " Methods "


    ''' <summary>
    ''' 自定义背景事件处理程序
    ''' </summary>
    Protected Overrides Sub OnRenderToolStripBackground(ByVal e As ToolStripRenderEventArgs)

        ' The base paint runs first and is then covered: the fill over AffectedBounds replaces its
        ' background with flat Control.
        MyBase.OnRenderToolStripBackground(e)

        Dim rc As New Rectangle(Point.Empty, e.ConnectedArea.Size)

        ' 填充背景
        Using br As New SolidBrush(SystemColors.Control)
            e.Graphics.FillRectangle(br, e.AffectedBounds)
        End Using

        'bottom line
        Using pen As New Pen(SystemColors.ControlDark)
            ' The separator line is two pixels above the bottom and is drawn only for horizontal
            ' overflow strips whose Tag is Nothing. Setting any Tag suppresses it.
            If e.ToolStrip.LayoutStyle = ToolStripLayoutStyle.HorizontalStackWithOverflow AndAlso _
                e.ToolStrip.Tag Is Nothing Then
                e.Graphics.DrawLine(pen, e.AffectedBounds.Left, e.AffectedBounds.Bottom - 2, _
                    e.AffectedBounds.Right, e.AffectedBounds.Bottom - 2)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' 自定义DropDownButtonBackground事件处理程序
    ''' </summary>
    Protected Overrides Sub OnRenderDropDownButtonBackground(ByVal e As ToolStripItemRenderEventArgs)

        Dim bk As Boolean = False

        MyBase.OnRenderDropDownButtonBackground(e)

        Dim g As Graphics = e.Graphics
        Dim rc As New Rectangle(Point.Empty, e.Item.Size)
        Dim colorBegin As Color = SystemColors.GradientInactiveCaption
        Dim colorEnd As Color = Color.FromArgb(125, 165, 224)

        ' The item must be a ToolStripDropDownButton, or CType throws.
        Dim dropDownButton As ToolStripDropDownButton = CType(e.Item, ToolStripDropDownButton)
        ' Precedence: hovered gives WhiteSmoke to light orange; pressed but not hovered gives
        ' Highlight to DarkBlue; otherwise the default blue gradient applies. Disabled always
        ' gives White to LightGray.
        If dropDownButton.Enabled Then
            If dropDownButton.Selected And bk Then
                colorBegin = Color.LightBlue
            ElseIf dropDownButton.Selected Then
                colorBegin = Color.WhiteSmoke
                colorEnd = Color.FromArgb(255, 203, 136)
            ElseIf dropDownButton.Pressed Then
                colorBegin = SystemColors.Highlight
                colorEnd = Color.DarkBlue
            End If
        Else
            colorBegin = Color.White
            colorEnd = Color.LightGray
        End If

        Using br As New LinearGradientBrush(rc, colorBegin, colorEnd, LinearGradientMode.Vertical)
            g.FillRectangle(br, rc)
        End Using

        '' Border
        Dim pn As Pen = If(dropDownButton.Selected, SystemPens.HotTrack, SystemPens.ControlDark)
        Dim nMinus As Integer = 1

        g.DrawLine(pn, rc.X, rc.Y, rc.Width - 1, rc.Y)
        g.DrawLine(pn, rc.X, rc.Y, rc.X, rc.Height - 1)
        g.DrawLine(pn, rc.X + rc.Width - 1, rc.Y, rc.X + rc.Width - 1, _
            rc.Height - 1)

        ' 下方没有按钮时画底边
        Dim tsb As ToolStripButton = TryCast(dropDownButton.Owner.GetItemAt(dropDownButton.Bounds.X, _
            dropDownButton.Bounds.Bottom + 1), ToolStripButton)
        ' The bottom edge is skipped when another button sits directly below, so stacked buttons
        ' share one line. The probe looks one pixel below the button in owner coordinates. An item
        ' there that is not a ToolStripButton counts as no button.
        If tsb Is Nothing Then
            g.DrawLine(pn, rc.X, rc.Height - 1, rc.X + rc.Width - 1, rc.Height - 1)
        End If
        '组成五角的坐标
        Dim ptList As New List(Of Point)
        ptList.Add(New Point(rc.X + 1, rc.Y + 1))
        ptList.Add(New Point(rc.X + rc.Width - 2, rc.Y + 1))
        ptList.Add(New Point(rc.X + rc.Width - 2, rc.Y + rc.Height - 2))
        ptList.Add(New Point(rc.X + 1, rc.Y + rc.Height - 2))
        ptList.Add(New Point(rc.X + 1, rc.Y + 1))
        g.DrawPolygon(If(dropDownButton.Pressed, SystemPens.ControlDark, Pens.WhiteSmoke), _
                            ptList.ToArray())

    End Sub
     
    ''' <summary>
    ''' 自定义MenuItemBackground事件处理程序
    ''' </summary>
    Protected Overrides Sub OnRenderMenuItemBackground(ByVal e As ToolStripItemRenderEventArgs)
        ' Only the selected state is customized, drawn over the base paint.
        MyBase.OnRenderMenuItemBackground(e)
        If e.Item.Selected Then

            Dim rc As New Rectangle(e.Item.ContentRectangle.Left, e.Item.ContentRectangle.Top, _
                                    e.Item.ContentRectangle.Width, e.Item.ContentRectangle.Height)

            Using br As New SolidBrush(Color.FromArgb(200, 225, 255))
                e.Graphics.FillRectangle(br, rc)
            End Using
            ' The outline starts one pixel above the content area and is one pixel taller. It also
            ' covers the row just above the fill.
            rc = New Rectangle(e.Item.ContentRectangle.Left, e.Item.ContentRectangle.Top - 1, _
                            e.Item.ContentRectangle.Width, e.Item.ContentRectangle.Height + 1)
            Using br As New Pen(SystemColors.MenuHighlight)
                e.Graphics.DrawRectangle(br, rc)
            End Using

        End If
    End Sub


    ''' <summary>
    ''' Occurs when the ToolStripRenderer.OnRenderLabelBackground(System.Windows.Forms.ToolStripItemRenderEven(...)
    ''' </summary>
    Protected Overrides Sub OnRenderLabelBackground(ByVal e As ToolStripItemRenderEventArgs)
        ' A label with text gets a flat ControlDarkDark block. OnRenderItemText then draws the
        ' text in HighlightText on it. An empty label falls back to the base paint.
        If e.Item.Text.Length > 0 Then
            Dim _rect As New Rectangle(Point.Empty, e.Item.Size)
            Using bg As New SolidBrush(SystemColors.ControlDarkDark)
                e.Graphics.FillRectangle(bg, e.Item.ContentRectangle)
            End Using
        Else
            MyBase.OnRenderLabelBackground(e)
        End If
    End Sub
    ''' <summary>
    ''' 自定义OnRenderItemBackground事件处理程序
    ''' </summary>
    Protected Overrides Sub OnRenderItemBackground(ByVal e As ToolStripItemRenderEventArgs)
        MyBase.OnRenderItemBackground(e)
    End Sub

    ''' <summary>
    ''' 自定义RenderItemText事件处理程序
    ''' </summary>
    Protected Overrides Sub OnRenderItemText(ByVal e As ToolStripItemTextRenderEventArgs)

        ' Branches are tested in order: ToolStripButton, ToolStripLabel, ToolStripDropDownButton,
        ' ToolStripMenuItem. Any other item type gets the base text rendering.
        If TypeOf (e.Item) Is ToolStripButton Then

            Dim nOfsx As Integer = 4
            Dim nOfsy As Integer = 0

            ' Vertical strips indent button text 10 pixels instead of 4. Pressing adds 1 to both
            ' axes, so a pressed vertical button draws at TextRectangle.X+11, Y+1.
            If e.ToolStrip.LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow Then nOfsx = 10

            Dim tsb As ToolStripButton = CType(e.Item, ToolStripButton)

            If tsb.Pressed = True Then
                nOfsx += 1 : nOfsy += 1
            End If

            If tsb.Enabled Then

                ' Checked text is white to stay readable on the dark pressed gradient used for
                ' checked buttons. Unchecked text uses the item's ForeColor, and disabled text is
                ' DarkGray.
                If tsb.Checked = True Then

                    e.Graphics.DrawString(tsb.Text, tsb.Font, Brushes.White, _
                    e.TextRectangle.X + nOfsx, e.TextRectangle.Y + nOfsy)

                Else

                    Using br As New SolidBrush(e.Item.ForeColor)
                        e.Graphics.DrawString(tsb.Text, tsb.Font, br, _
                                     e.TextRectangle.X + nOfsx, e.TextRectangle.Y + nOfsy)

                    End Using
                End If
            Else
                Using br As New SolidBrush(Color.DarkGray)
                    e.Graphics.DrawString(tsb.Text, tsb.Font, br, _
                                  e.TextRectangle.X + nOfsx, e.TextRectangle.Y + nOfsy)

                End Using
            End If
        ElseIf TypeOf (e.Item) Is ToolStripLabel Then

            Using br As New SolidBrush(SystemColors.HighlightText)
                e.Graphics.DrawString(e.Item.Text, e.Item.Font, br, _
                    e.TextRectangle.X + 6, e.TextRectangle.Y)

            End Using

        ElseIf TypeOf (e.Item) Is ToolStripDropDownButton Then
            Dim textColor As Color = SystemColors.ControlText

            If e.Item.Selected Then

            ElseIf e.Item.Pressed Then
                ' Pressed-but-not-hovered text uses HighlightText to contrast with the
                ' Highlight-to-DarkBlue fill chosen in OnRenderDropDownButtonBackground.
                textColor = SystemColors.HighlightText

            End If

            Using br As New SolidBrush(textColor)
                e.Graphics.DrawString(e.Item.Text, e.Item.Font, br, e.TextRectangle.X + 6, e.TextRectangle.Y)
            End Using


        ElseIf TypeOf (e.Item) Is ToolStripMenuItem Then
            Dim foreColor As Color = SystemColors.ControlText

            If e.Item.Enabled = False Then
                foreColor = SystemColors.GrayText
            ElseIf e.Item.Selected Then
                foreColor = SystemColors.MenuText

            End If

            Using br As New SolidBrush(foreColor)

                Dim stringSize As System.Drawing.SizeF = e.Graphics.MeasureString(e.Item.Text, e.Item.Font)

                ' The text is centered vertically by hand, plus 1. Example: TextRectangle height
                ' 22 and measured height 15.4: CInt gives 15, (22-15)\2 = 3, so the text draws at
                ' Top+4.
                e.Graphics.DrawString(e.Item.Text, e.Item.Font, br, e.TextRectangle.Left, e.TextRectangle.Top + (e.TextRectangle.Height - CInt(stringSize.Height)) \ 2 + 1)

            End Using

        Else
            MyBase.OnRenderItemText(e)
        End If

    End Sub
     
    ''' <summary>
    ''' 自定义ToolstripButton的RenderBackground事件处理程序
    ''' </summary>
    Protected Overrides Sub OnRenderButtonBackground(ByVal e As ToolStripItemRenderEventArgs)
        ' Image-only buttons keep the stock professional background. All other buttons get the
        ' custom gradient and frames.
        If e.Item.DisplayStyle = ToolStripItemDisplayStyle.Image Then
            MyBase.OnRenderButtonBackground(e)
            Return
        End If

        Dim g As Graphics = e.Graphics
        Dim rc As New Rectangle(Point.Empty, e.Item.Size)
        Dim colorBegin As Color = _gradientBegin
        Dim colorEnd As Color = _gradientEnd

        ' The item must be a ToolStripButton, or CType throws.
        Dim tsb As ToolStripButton = CType(e.Item, ToolStripButton)
        If tsb.Enabled Then
            ' Hovered and checked keep the palette's begin color and switch the end to
            ' _selectedGradientEnd. Hovered alone gives WhiteSmoke to light orange. Pressed or
            ' checked gives the palette's pressed gradient.
            If tsb.Selected And tsb.Checked Then
                colorEnd = _selectedGradientEnd
            ElseIf tsb.Selected Then
                colorBegin = Color.WhiteSmoke
                colorEnd = Color.FromArgb(255, 203, 136)
            ElseIf tsb.Pressed OrElse tsb.Checked Then
                colorBegin = _pressedGradientBegin
                colorEnd = _pressedGradientEnd
            End If
        Else
            colorBegin = Color.White
            colorEnd = Color.LightGray
        End If

        Using br As New LinearGradientBrush(rc, colorBegin, colorEnd, LinearGradientMode.Vertical)
            g.FillRectangle(br, rc)
        End Using

        '' Border
        Dim pn As Pen = If(tsb.Selected, SystemPens.HotTrack, SystemPens.ControlDark)
        Dim nMinus As Integer = 1

        g.DrawLine(pn, rc.X, rc.Y, rc.Width - 1, rc.Y)
        g.DrawLine(pn, rc.X, rc.Y, rc.X, rc.Height - 1)
        g.DrawLine(pn, rc.X + rc.Width - 1, rc.Y, rc.X + rc.Width - 1, _
            rc.Height - 1)

        ' 下方没有按钮时画底边
        Dim tsb2 As ToolStripButton = TryCast(tsb.Owner.GetItemAt(tsb.Bounds.X, _
            tsb.Bounds.Bottom + 1), ToolStripButton)
        If tsb2 Is Nothing Then
            g.DrawLine(pn, rc.X, rc.Height - 1, rc.X + rc.Width - 1, rc.Height - 1)
        End If

        Dim ptList As New List(Of Point)
        ptList.Add(New Point(rc.X + 1, rc.Y + 1))
        ptList.Add(New Point(rc.X + rc.Width - 2, rc.Y + 1))
        ptList.Add(New Point(rc.X + rc.Width - 2, rc.Y + rc.Height - 2))
        ptList.Add(New Point(rc.X + 1, rc.Y + rc.Height - 2))
        ptList.Add(New Point(rc.X + 1, rc.Y + 1))

        g.DrawPolygon(If(tsb.Pressed, SystemPens.ControlDark, Pens.WhiteSmoke), ptList.ToArray())

    End Sub
    ''' <summary>
    ''' 自定义ItemImage事件处理程序
    ''' </summary>
    Protected Overrides Sub OnRenderItemImage(ByVal e As ToolStripItemImageRenderEventArgs)

        ' モーションの、右斜め下へのオフセット
        If Not (e.Image Is Nothing) AndAlso e.Item.Pressed Then
            ' The image is drawn directly at the shifted rectangle instead of through the base, so
            ' the icon moves in step with the text offset. Unpressed or imageless items use the
            ' base drawing.
            Dim rc As Rectangle = e.ImageRectangle
            rc.Offset(_buttonPressedOffsetX, _buttonPressedOffsetY)
            e.Graphics.DrawImage(e.Image, rc)

        Else
            MyBase.OnRenderItemImage(e)

        End If
    End Sub

#End Region

End Class

End Namespace
