' Supplies ProfessionalColorTable colors for tool strips and menus, built from the current system
' colors so they follow the Windows theme. Three-stop gradients center on one system color:
' brightColor lifts the begin stop, the middle stop is the color itself, and darkColor lowers the
' end stop. Selected-button and selected-menu-item colors come from the base table's own values,
' not from these overrides. A renderer constructed with this table, such as CustomizedRenderer,
' reads these properties while painting.
Imports System.Drawing
Imports System.Windows.Forms

Namespace ZALLALOR
''' <summary>
''' 自定义ProfessionalColorTable类
''' </summary>
Public NotInheritable Class CustomizedColorTable : Inherits ProfessionalColorTable
    ''' <summary>
    ''' 获取工具条的渐变颜色的起始颜色
    ''' </summary>
    Public Overrides ReadOnly Property ToolStripGradientBegin() As Color
        Get
            ' If ButtonFace is (240,240,240), brightColor gives (255,255,255) because each channel
            ' is clamped, so the top of the strip is white.
            Return brightColor(SystemColors.ButtonFace)
        End Get
    End Property
    ''' <summary>
    ''' 获取工具条的渐变颜色的中间颜色
    ''' </summary>
    Public Overrides ReadOnly Property ToolStripGradientMiddle() As Color
        Get
            Return SystemColors.ButtonFace
        End Get
    End Property
    ''' <summary>
    ''' 获取工具条的渐变颜色的结束颜色
    ''' </summary>
    Public Overrides ReadOnly Property ToolStripGradientEnd() As Color
        Get
            ' With ButtonFace at (240,240,240) the end stop is (208,208,208), giving a
            ' light-to-dark vertical gradient over the strip.
            Return darkColor(SystemColors.ButtonFace)
        End Get
    End Property
    ''' <summary>
    ''' 获取工具条的边框颜色
    ''' </summary>
    Public Overrides ReadOnly Property ToolStripBorder() As Color
        Get
            ' The border uses the gradient's middle color, so the strip edge blends into its body
            ' instead of standing out as a line.
            Return SystemColors.ButtonFace
        End Get
    End Property
    ''' <summary>
    ''' 获取溢出按钮的渐变颜色的起始颜色
    ''' </summary>
    Public Overrides ReadOnly Property OverflowButtonGradientBegin() As Color
        Get
            ' The overflow button runs Control to ControlDark to ControlDarkDark, so it reads
            ' darker than the strip beside it.
            Return SystemColors.Control
        End Get
    End Property
    ''' <summary>
    ''' 获取溢出按钮的渐变颜色的中间颜色
    ''' </summary>
    Public Overrides ReadOnly Property OverflowButtonGradientMiddle() As Color
        Get
            Return SystemColors.ControlDark
        End Get
    End Property
    ''' <summary>
    ''' 获取溢出按钮的渐变颜色的结束颜色
    ''' </summary>
    Public Overrides ReadOnly Property OverflowButtonGradientEnd() As Color
        Get
            Return SystemColors.ControlDarkDark
        End Get
    End Property
    ''' <summary>
    ''' 获取按钮被选中时使用的渐变颜色的起始颜色
    ''' </summary>
    Public Overrides ReadOnly Property ButtonCheckedGradientBegin() As Color
        Get
            ' The checked-button stops match the pressed-button stops below, so a checked button
            ' and a pressed one look alike.
            Return SystemColors.ControlLight
        End Get
    End Property
    ''' <summary>
    ''' 获取按钮被选中时使用的渐变颜色的中间颜色
    ''' </summary>
    Public Overrides ReadOnly Property ButtonCheckedGradientMiddle() As Color
        Get
            Return SystemColors.Control
        End Get
    End Property
    ''' <summary>
    ''' 获取按钮被选中时使用的渐变颜色的结束颜色
    ''' </summary>
    Public Overrides ReadOnly Property ButtonCheckedGradientEnd() As Color
        Get
            Return SystemColors.ControlDark
        End Get
    End Property
    ''' <summary>
    ''' 获取选中的按钮或菜单的高光颜色
    ''' </summary>
    Public Overrides ReadOnly Property ButtonCheckedHighlight() As Color
        Get
            ' The highlight is brightened Highlight, while the border below stays plain Highlight,
            ' so the border is slightly darker than the fill.
            Return brightColor(SystemColors.Highlight)
        End Get
    End Property
    ''' <summary>
    ''' 获取被选中按钮的边框颜色
    ''' </summary>
    Public Overrides ReadOnly Property ButtonCheckedHighlightBorder() As Color
        Get
            Return SystemColors.Highlight
        End Get
    End Property
    ''' <summary>
    ''' 获取已检查的 System.Windows.Forms.ToolStripMenuItem 的背景颜色
    ''' </summary>
    Public Overrides ReadOnly Property CheckBackground() As Color
        Get
            ' A checked menu item keeps the menu bar color. Only pressing or hovering it switches
            ' to highlight colors.
            Return SystemColors.MenuBar
        End Get
    End Property
    ''' <summary>
    ''' 获取已检查且被选中的 System.Windows.Forms.ToolStripMenuItem 的背景颜色
    ''' </summary>
    Public Overrides ReadOnly Property CheckPressedBackground() As Color
        Get
            Return brightColor(SystemColors.Highlight)
        End Get
    End Property
    ''' <summary>
    ''' 获取已检查且被鼠标指向的 System.Windows.Forms.ToolStripMenuItem 的背景颜色
    ''' </summary>
    Public Overrides ReadOnly Property CheckSelectedBackground() As Color
        Get
            Return SystemColors.MenuHighlight
        End Get
    End Property
    ''' <summary>
    ''' 获取当按钮被按下时使用的渐变颜色的起始颜色
    ''' </summary>
    Public Overrides ReadOnly Property ButtonPressedGradientBegin() As Color
        Get
            ' These are the same Control-based stops as the checked gradient.
            Return SystemColors.ControlLight
        End Get
    End Property
    ''' <summary>
    ''' 获取当按钮被按下时使用的渐变颜色的中间颜色
    ''' </summary>
    Public Overrides ReadOnly Property ButtonPressedGradientMiddle() As Color
        Get
            Return SystemColors.Control
        End Get
    End Property
    ''' <summary>
    ''' 获取当按钮被按下时使用的渐变颜色的结束颜色
    ''' </summary>
    Public Overrides ReadOnly Property ButtonPressedGradientEnd() As Color
        Get
            Return SystemColors.ControlDark
        End Get
    End Property
    ''' <summary>
    ''' 获取按下的按钮的边框颜色
    ''' </summary>
    Public Overrides ReadOnly Property ButtonPressedBorder() As Color
        Get
            ' Pressed and selected borders both use MenuHighlight, so only the fill tells the two
            ' states apart.
            Return SystemColors.MenuHighlight
        End Get
    End Property
    ''' <summary>
    ''' 获取按下的按钮或菜单的高光颜色
    ''' </summary>
    Public Overrides ReadOnly Property ButtonPressedHighlight() As Color
        Get
            Return brightColor(SystemColors.Highlight)
        End Get
    End Property
    ''' <summary>
    ''' 获取按下的按钮或菜单的高光边框颜色
    ''' </summary>
    Public Overrides ReadOnly Property ButtonPressedHighlightBorder() As Color
        Get
            Return SystemColors.Highlight
        End Get
    End Property
    ''' <summary>
    ''' 获取获得焦点的按钮所使用的渐变颜色的起始颜色
    ''' </summary>
    Public Overrides ReadOnly Property ButtonSelectedGradientBegin() As Color
        Get
            ' MyBase returns the base ProfessionalColorTable value, not this class's brightened
            ' ToolStripGradientBegin. A hovered button therefore uses the stock gradient rather
            ' than the strip's own. The same holds for the middle and end stops below.
            Return MyBase.ToolStripGradientBegin
        End Get
    End Property
    ''' <summary>
    ''' 获取获得焦点的按钮所使用的渐变颜色的中间颜色
    ''' </summary>
    Public Overrides ReadOnly Property ButtonSelectedGradientMiddle() As Color
        Get
            Return MyBase.ToolStripGradientMiddle
        End Get
    End Property
    ''' <summary>
    ''' 获取获得焦点的按钮所使用的渐变颜色的结束颜色
    ''' </summary>
    Public Overrides ReadOnly Property ButtonSelectedGradientEnd() As Color
        Get
            Return MyBase.ToolStripGradientEnd
        End Get
    End Property
    ''' <summary>
    ''' 获取获得焦点的按钮的边框颜色
    ''' </summary>
    Public Overrides ReadOnly Property ButtonSelectedBorder() As Color
        Get
            Return SystemColors.MenuHighlight
        End Get
    End Property
    ''' <summary>
    ''' 获取施予获得焦点的按钮的高光颜色
    ''' </summary>
    Public Overrides ReadOnly Property ButtonSelectedHighlight() As Color
        Get
            Return brightColor(SystemColors.Highlight)
        End Get
    End Property
    ''' <summary>
    ''' 获取施予获得焦点的高光边框的按钮的颜色
    ''' </summary>
    Public Overrides ReadOnly Property ButtonSelectedHighlightBorder() As Color
        Get
            Return SystemColors.Highlight
        End Get
    End Property
    ''' <summary>
    ''' 获取 System.Windows.Forms.MenuStrip 背景的渐变颜色的起始颜色
    ''' </summary>
    Public Overrides ReadOnly Property MenuStripGradientBegin() As Color
        Get
            ' The menu strip uses a two-stop gradient, from MenuBar to a copy darkened by 32 per
            ' channel.
            Return SystemColors.MenuBar
        End Get
    End Property
    ''' <summary>
    ''' 获取 System.Windows.Forms.MenuStrip 背景的渐变颜色的结束颜色
    ''' </summary>
    Public Overrides ReadOnly Property MenuStripGradientEnd() As Color
        Get
            Return darkColor(SystemColors.MenuBar)
        End Get
    End Property
    ''' <summary>
    ''' 获取图像边距所使用的渐变颜色的起始颜色
    ''' </summary>
    Public Overrides ReadOnly Property ImageMarginGradientBegin() As Color
        Get
            Return SystemColors.ControlLight
        End Get
    End Property
    ''' <summary>
    ''' 获取图像边距所使用的渐变颜色的中间颜色
    ''' </summary>
    Public Overrides ReadOnly Property ImageMarginGradientMiddle() As Color
        Get
            Return SystemColors.Control
        End Get
    End Property
    ''' <summary>
    ''' 获取图像边距所使用的渐变颜色的结束颜色
    ''' </summary>
    Public Overrides ReadOnly Property ImageMarginGradientEnd() As Color
        Get
            Return SystemColors.ControlDark
        End Get
    End Property
    ''' <summary>
    ''' 获取一个 System.Windows.Forms.ToolStripMenuItem 被展开后所使用的渐变颜色的起始颜色
    ''' </summary>
    Public Overrides ReadOnly Property ImageMarginRevealedGradientBegin() As Color
        Get
            ' The image margin of an opened menu item is a three-stop gradient around Menu,
            ' following the same bright, plain, dark pattern as the strip.
            Return brightColor(SystemColors.Menu)
        End Get
    End Property
    ''' <summary>
    ''' 获取一个 System.Windows.Forms.ToolStripMenuItem 被展开后所使用的渐变颜色的中间颜色
    ''' </summary>
    Public Overrides ReadOnly Property ImageMarginRevealedGradientMiddle() As Color
        Get
            Return SystemColors.Menu
        End Get
    End Property
    ''' <summary>
    ''' 获取一个 System.Windows.Forms.ToolStripMenuItem 被展开后所使用的渐变颜色的结束颜色
    ''' </summary>
    Public Overrides ReadOnly Property ImageMarginRevealedGradientEnd() As Color
        Get
            Return darkColor(SystemColors.Menu)
        End Get
    End Property
    ''' <summary>
    ''' 获取选择的 System.Windows.Forms.ToolStripMenuItem 所使用的渐变颜色的起始颜
    ''' </summary>
    Public Overrides ReadOnly Property MenuItemPressedGradientBegin() As Color
        Get
            ' A pressed top-level menu item repeats the menu bar gradient around MenuBar, so an
            ' opened item blends with the bar it sits on.
            Return brightColor(SystemColors.MenuBar)
        End Get
    End Property
    ''' <summary>
    ''' 获取选择的 System.Windows.Forms.ToolStripMenuItem 所使用的渐变颜色的中间颜
    ''' </summary>
    Public Overrides ReadOnly Property MenuItemPressedGradientMiddle() As Color
        Get
            Return SystemColors.MenuBar
        End Get
    End Property
    ''' <summary>
    ''' 获取选择的 System.Windows.Forms.ToolStripMenuItem 所使用的渐变颜色的结束颜
    ''' </summary>
    Public Overrides ReadOnly Property MenuItemPressedGradientEnd() As Color
        Get
            Return darkColor(SystemColors.MenuBar)
        End Get
    End Property
    ''' <summary>
    ''' 获取被选择的 System.Windows.Forms.ToolStripMenuItem 所用的渐变颜色的起始颜色
    ''' </summary>
    Public Overrides ReadOnly Property MenuItemSelectedGradientBegin() As Color
        Get
            ' Selected menu items also draw from the base table, matching the selected-button
            ' colors above.
            Return MyBase.ToolStripGradientBegin
        End Get
    End Property
    ''' <summary>
    ''' 获取被选择的 System.Windows.Forms.ToolStripMenuItem 所用的渐变颜色的结束颜色
    ''' </summary>
    Public Overrides ReadOnly Property MenuItemSelectedGradientEnd() As Color
        Get
            Return MyBase.ToolStripGradientEnd
        End Get
    End Property
    ''' <summary>
    ''' 获取被选择的 System.Windows.Forms.ToolStripMenuItem 的颜色
    ''' </summary>
    Public Overrides ReadOnly Property MenuItemSelected() As Color
        Get
            Return MyBase.ToolStripGradientMiddle
        End Get
    End Property
    ''' <summary>
    ''' 获取分隔符的较亮颜色
    ''' </summary>
    Public Overrides ReadOnly Property SeparatorLight() As Color
        Get
            ' Separator and grip colors come straight from the Control family, with no brightening
            ' or darkening.
            Return SystemColors.ControlLight
        End Get
    End Property
    ''' <summary>
    ''' 获取分隔符的较深颜色
    ''' </summary>
    Public Overrides ReadOnly Property SeparatorDark() As Color
        Get
            Return SystemColors.ControlDark
        End Get
    End Property
    ''' <summary>
    ''' 获取 System.Windows.Forms.ToolStripGripStyle 的较亮颜色
    ''' </summary>
    Public Overrides ReadOnly Property GripLight() As Color
        Get
            Return SystemColors.ControlLightLight
        End Get
    End Property
    ''' <summary>
    ''' 获取 System.Windows.Forms.ToolStripGripStyle 的较深颜色
    ''' </summary>
    Public Overrides ReadOnly Property GripDark() As Color
        Get
            Return SystemColors.ControlDark
        End Get
    End Property
    
    ''' <summary>
    ''' 用特定颜色提亮
    ''' </summary>
    Private Shared Function brightColor(ByVal srcColor As Color) As Color
        Dim r, g, b As Integer

        r = srcColor.R + 16
        g = srcColor.G + 16
        b = srcColor.B + 16

        Return Color.FromArgb(If(r > 255, 255, r), If(g > 255, 255, g), If(b > 255, 255, b))
    End Function
    ''' <summary>
    ''' 用特定颜色压暗
    ''' </summary>
    Private Shared Function darkColor(ByVal srcColor As Color) As Color
        Dim r, g, b As Integer

        r = If(srcColor.R > 32, srcColor.R - 32, 0)
        g = If(srcColor.G > 32, srcColor.G - 32, 0)
        b = If(srcColor.B > 32, srcColor.B - 32, 0)

        Return Color.FromArgb(r, g, b)
    End Function

End Class
End Namespace
