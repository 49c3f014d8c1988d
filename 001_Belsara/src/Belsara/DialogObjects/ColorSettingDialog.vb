' Lets the user edit a group's colour settings: a display colour, a print foreground colour, a
' print background colour and a print fill pattern. The three colours live only in the BackColor
' of three picture boxes, which the properties, GetGroupColorInformation and the owner-drawn
' pattern list all read. The constructor seeds those boxes and the pattern list from the
' GroupColorInformation it is given. Colour buttons, or clicks on the boxes, change a colour and
' then repaint the list so its swatches follow the new colours.
Imports ZALLALOR

Namespace Belsara.DialogObjects
Public Class ColorSettingDialog
    Inherits DialogBase

    ''' <summary>
    ''' Holds the GroupColorInformation passed to the constructor; later it is read only to keep its
    ''' fill pattern when the list has no selection.
    ''' </summary>
    Private _colorInfo As GroupColorInformation = Nothing
    ''' <summary>
    ''' One entry of the fill pattern list, pairing the label shown to the user with the pattern key
    ''' it selects.
    ''' </summary>
    Private Class ComboBoxItem
        Public Text As String = ""
        Public FillStyle As FillPatternKeys = FillPatternKeys.None
        Public ForeColor As Color = Color.Black
        Public BackColor As Color = Color.Transparent
        Public Sub New(ByVal textValue As String, ByVal fillStyleValue As FillPatternKeys, ByVal foreColorValue As Color, ByVal backColorValue As Color)
            Me.Text = textValue
            Me.FillStyle = fillStyleValue
            Me.ForeColor = foreColorValue
            Me.BackColor = backColorValue
        End Sub
        ''' <summary>
        ''' The list shows an entry by its label, so this returns only Text.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Me.Text
        End Function
    End Class
    Friend Sub New(ByVal root As ZALLALOR.Root, ByVal gci As GroupColorInformation)
        MyBase.New(root)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'ユーザー定義の初期化を InitializeComponent() 呼び出しのあとに追加します。

        _colorInfo = gci
        ' Box 1 holds the display colour, box 2 the print foreground colour and box 3 the print
        ' background colour.
        _colorPictureBox1.BackColor = gci.DisplayColor
        _colorPictureBox2.BackColor = gci.PrintForeColor
        _colorPictureBox3.BackColor = gci.PrintBackColor
        With Me._fillPatternComboBox
            .Items.Add(New ComboBoxItem("塗りつぶし", FillPatternKeys.Solid, gci.PrintForeColor, gci.PrintBackColor))
            .Items.Add(New ComboBoxItem("透明", FillPatternKeys.Transparent, gci.PrintForeColor, gci.PrintBackColor))

            .Items.Add(New ComboBoxItem("横線", FillPatternKeys.HorizontalLine, gci.PrintForeColor, gci.PrintBackColor))
            .Items.Add(New ComboBoxItem("縦線", FillPatternKeys.VerticalLine, gci.PrintForeColor, gci.PrintBackColor))
            .Items.Add(New ComboBoxItem("斜線(左上-右下)", FillPatternKeys.UpwardDiagonal, gci.PrintForeColor, gci.PrintBackColor))
            .Items.Add(New ComboBoxItem("斜線(左下-右上)", FillPatternKeys.DownwardDiagonal, gci.PrintForeColor, gci.PrintBackColor))
            .Items.Add(New ComboBoxItem("クロス", FillPatternKeys.Cross, gci.PrintForeColor, gci.PrintBackColor))
            .Items.Add(New ComboBoxItem("網掛け", FillPatternKeys.DiagonalCross, gci.PrintForeColor, gci.PrintBackColor))

            ' Selects the entry whose pattern matches the current setting; if none matches (for
            ' example FillPatternKeys.None), the list starts with no selection.
            Dim ci As ComboBoxItem
            For Each ci In .Items
                If ci.FillStyle = gci.PrintFillPattern Then
                    .SelectedItem = ci
                    Exit For
                End If
            Next
        End With

        '' ヘルプトピック
        root.SetHelpTopic(Me, HelpTopicIDs.グループの描画設定)
    End Sub

    ''' <summary>
    ''' Builds a new GroupColorInformation from the current state of the controls rather than
    ''' changing the one given to the constructor.
    ''' </summary>
    Public Function GetGroupColorInformation() As GroupColorInformation
        '' ユーザーの設定を読み取る
        Dim ust As New GroupColorInformation
        ust.DisplayColor = _colorPictureBox1.BackColor
        ust.PrintForeColor = _colorPictureBox2.BackColor
        ust.PrintBackColor = _colorPictureBox3.BackColor
        ' With no selection ci is Nothing, and the pattern passed to the constructor is kept.
        Dim ci As ComboBoxItem = DirectCast(Me._fillPatternComboBox.SelectedItem, ComboBoxItem)
        If ci Is Nothing Then
            ust.PrintFillPattern = _colorInfo.PrintFillPattern
        Else
            ust.PrintFillPattern = ci.FillStyle
        End If

        Return ust
    End Function

    ''' <summary>
    ''' Each colour property reads and writes the matching picture box directly, so setting one also
    ''' changes what GetGroupColorInformation returns.
    ''' </summary>
    Public Property DisplayColor() As Color
        Get
            Return _colorPictureBox1.BackColor
        End Get
        Set(ByVal value As Color)
            _colorPictureBox1.BackColor = value
        End Set
    End Property
    Public Property PrintForeColor() As Color
        Get
            Return _colorPictureBox2.BackColor
        End Get
        Set(ByVal value As Color)
            _colorPictureBox2.BackColor = value
        End Set
    End Property
    Public Property PrintBackColor() As Color
        Get
            Return _colorPictureBox3.BackColor
        End Get
        Set(ByVal value As Color)
            _colorPictureBox3.BackColor = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike GetGroupColorInformation, the getter returns FillPatternKeys.None when the list has
    ''' no selection.
    ''' </summary>
    Public Property PrintFillPattern() As FillPatternKeys
        Get
            If Me._fillPatternComboBox.SelectedItem Is Nothing Then
                Return FillPatternKeys.None
            End If
            Dim ci As ComboBoxItem = DirectCast(Me._fillPatternComboBox.SelectedItem, ComboBoxItem)
            Return ci.FillStyle
        End Get
        Set(ByVal value As FillPatternKeys)
            ' A value that matches no entry leaves the current selection unchanged.
            Dim ci As ComboBoxItem
            With Me._fillPatternComboBox
                For Each ci In .Items
                    If ci.FillStyle = value Then
                        .SelectedItem = ci
                        Exit For
                    End If
                Next
            End With
        End Set
    End Property

    ''' <summary>
    ''' Draws each list entry as a pattern swatch followed by its label, using the colours in boxes
    ''' 2 and 3 at paint time rather than the colours stored in the entry.
    ''' </summary>
    Private Sub _fillPatternComboBox_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles _fillPatternComboBox.DrawItem
        'インデックスの有効性を検証する
        If e.Index < 0 Then
            Return
        End If

        ' Sets the swatch width; the label starts 2 pixels to the right of it.
        Dim colorRectangleWidth As Integer = 80

        '描画する文字列
        Dim ci As ComboBoxItem = DirectCast(Me._fillPatternComboBox.Items(e.Index), ComboBoxItem)
        'フォントの色
        Dim foreColor As Color = Color.Red
        '描画する範囲を少し狭くする
        Dim bounds As Rectangle = e.Bounds
        ' The swatch is 79 pixels wide, one pixel shorter than the entry and moved down one pixel,
        ' which leaves a gap between entries.
        bounds.Width = colorRectangleWidth - 1
        bounds.Height -= 1
        bounds.Y += 1
        '項目が選択されている時は、その背景を描画する
        e.DrawBackground()

        'フィルパターンを描く
        Dim brush As Brush = Nothing
        ' Solid and Transparent are both shown as a plain fill in the print foreground colour;
        ' every other key becomes a hatch in the foreground colour over the background colour.
        If ci.FillStyle = FillPatternKeys.Solid Or ci.FillStyle = FillPatternKeys.Transparent Then
            brush = New SolidBrush(Me._colorPictureBox2.BackColor)
        Else
            brush = New System.Drawing.Drawing2D.HatchBrush( _
                ZALLALORConstants.ConvertFillPatternKeyToHatchStyle(ci.FillStyle), _
                Me._colorPictureBox2.BackColor, Me._colorPictureBox3.BackColor)
        End If
        e.Graphics.FillRectangle(brush, bounds)
        brush.Dispose()
        'テキストを描画する
        Dim sizeF As SizeF = e.Graphics.MeasureString(ci.Text, Me._fillPatternComboBox.Font)
        e.Graphics.DrawString(ci.Text, Me._fillPatternComboBox.Font, SystemBrushes.ControlText, e.Bounds.X + colorRectangleWidth + 2, _
            e.Bounds.Top + (e.Bounds.Height - CLng(sizeF.Height)) \ 2 + 1)

    End Sub

    ''' <summary>
    ''' Handles all three colour buttons. The sender decides which picture box seeds the colour
    ''' dialog and which box receives the result.
    ''' </summary>
    Private Sub _chooseColorButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chooseColorButton1.Click, _chooseColorButton2.Click, _chooseColorButton3.Click
        Dim cd As New ColorDialog
        With cd
            If sender Is _chooseColorButton1 Then
                .Color = _colorPictureBox1.BackColor
            ElseIf sender Is _chooseColorButton2 Then
                .Color = _colorPictureBox2.BackColor
            ElseIf sender Is _chooseColorButton3 Then
                .Color = _colorPictureBox3.BackColor
            End If
            .FullOpen = True
            ' Any result other than OK, such as Cancel, leaves the colours unchanged.
            Dim dr As DialogResult = .ShowDialog()
            If dr = Windows.Forms.DialogResult.OK Then
                If sender Is _chooseColorButton1 Then
                    _colorPictureBox1.BackColor = .Color
                ElseIf sender Is _chooseColorButton2 Then
                    _colorPictureBox2.BackColor = .Color
                ElseIf sender Is _chooseColorButton3 Then
                    _colorPictureBox3.BackColor = .Color
                End If
            End If
            .Dispose()
        End With

        ' Repaints the list so the swatches, which read the picture box colours, show any colour
        ' just chosen.
        _fillPatternComboBox.Refresh()
    End Sub

    ''' <summary>
    ''' Sets the result before closing so the code that showed the dialog can tell OK from Cancel.
    ''' </summary>
    Private Sub _okButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _okButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub _cancelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cancelButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clicking a colour box acts like clicking its button.
    ''' </summary>
    Private Sub OnColorPictureBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _colorPictureBox1.Click, _colorPictureBox2.Click, _colorPictureBox3.Click
        Dim bt As Button = Nothing
        If sender Is _colorPictureBox1 Then
            bt = _chooseColorButton1
        ElseIf sender Is _colorPictureBox2 Then
            bt = _chooseColorButton2
        Else
            bt = _chooseColorButton3
        End If
        bt.PerformClick()
    End Sub

End Class

End Namespace
