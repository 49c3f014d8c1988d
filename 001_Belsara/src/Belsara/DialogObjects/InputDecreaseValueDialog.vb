' Lets the user enter an integer decrease value in a numeric up-down control. A caller can preset
' it through DecreaseValue, show the dialog, and read DecreaseValue back when the result is OK.
Namespace Belsara.DialogObjects
Public Class InputDecreaseValueDialog
    Inherits DialogBase

    ''' <summary>
    ''' Registers this form's help topic with the root after the designer controls exist.
    ''' </summary>
    Public Sub New(ByVal root As ZALLALOR.Root)
        MyBase.New(root)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        root.SetHelpTopic(Me, ZALLALOR.HelpTopicIDs.低減値の設定_光視)
    End Sub

    Public Property DecreaseValue() As Integer
        Get
            Return Me._decreaseValueNumericUpDown.Value
        End Get
        Set(ByVal value As Integer)
            ' A value outside the control's Minimum to Maximum range is ignored, so the previous
            ' value stays.
            If value >= Me._decreaseValueNumericUpDown.Minimum And value <= Me._decreaseValueNumericUpDown.Maximum Then
                Me._decreaseValueNumericUpDown.Value = value
            End If
        End Set
    End Property

    Private Sub _okButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _okButton.Click
        ' Text typed into the control is taken before the result is set, so DecreaseValue reflects
        ' it after OK.
        Me._decreaseValueNumericUpDown.TakeTypedText()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub _cancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cancelButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
End Namespace
