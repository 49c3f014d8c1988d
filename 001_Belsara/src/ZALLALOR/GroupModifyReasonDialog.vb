Imports Belsara.DocumentObjects

Namespace ZALLALOR
Public Class GroupModifyReasonDialog
    Inherits Belsara.DialogObjects.DialogBase

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent 呼び出しの後で初期化を追加します。
        _modifyReasonRadioButton1.Tag = GroupModifyReasonKeys.入力ミス
        _modifyReasonRadioButton2.Tag = GroupModifyReasonKeys.設計変更
        _modifyReasonRadioButton3.Tag = GroupModifyReasonKeys.その他
    End Sub

    Public Property ModifyReason() As GroupModifyReasonKeys
        Get
            ' The first checked radio button found in Controls order decides the result. With none
            ' checked, the getter falls back to None.
            Dim radioButton As RadioButton = Nothing
            ' Only direct children of the form are searched. A radio button moved into a panel or
            ' group box would be missed.
            For Each button As Control In Me.Controls
                If TypeOf button Is RadioButton Then
                    If DirectCast(button, RadioButton).Checked Then
                        radioButton = DirectCast(button, RadioButton)
                        Exit For
                    End If
                End If
            Next
            If radioButton IsNot Nothing Then
                ' The Tag must hold a GroupModifyReasonKeys value, as assigned in the constructor,
                ' or this cast fails.
                Return DirectCast(radioButton.Tag, GroupModifyReasonKeys)
            End If
            Return GroupModifyReasonKeys.None
        End Get
        Set(ByVal value As GroupModifyReasonKeys)
            For Each button As Control In Me.Controls
                If TypeOf button Is RadioButton Then
                    ' None unchecks every button. There is no Exit For here, so all of them are
                    ' cleared.
                    If value = GroupModifyReasonKeys.None Then
                        DirectCast(button, RadioButton).Checked = False
                    ElseIf CInt(button.Tag) = value Then
                        DirectCast(button, RadioButton).Checked = True
                        Exit For
                    End If
                End If
            Next
            ' Called after the loop so the text box and OK button match the new selection even
            ' when no CheckedChanged fired, for example when that value was already selected.
            RefreshEnabled()
        End Set
    End Property

    Public Property OtherText() As String
        Get
            ' Text typed under reason 3 is dropped once another reason is chosen.
            If Me._modifyReasonRadioButton3.Checked Then
                Return Me._otherTextBox.Text
            Else
                Return ""
            End If
        End Get
        Set(ByVal value As String)
            ' TextChanged does not fire when the text is unchanged, so this explicit call keeps
            ' the enabled state right in that case too.
            Me._otherTextBox.Text = value
            RefreshEnabled()
        End Set
    End Property

    ''' <summary>
    ''' Recomputes enabled state from the current selection and text. It is called from both
    ''' property setters, from Shown and from every change handler.
    ''' </summary>
    Private Sub RefreshEnabled()
        Me._otherTextBox.Enabled = Me._modifyReasonRadioButton3.Checked
        ' And binds tighter than OrElse. OK is enabled when reason 1 or 2 is checked, or when
        ' reason 3 is checked and the text is not empty; reason 3 with an empty box leaves OK
        ' disabled.
        If Me._modifyReasonRadioButton1.Checked OrElse Me._modifyReasonRadioButton2.Checked _
        OrElse Me._modifyReasonRadioButton3.Checked And Me._otherTextBox.Text.Length > 0 Then
            Me._okButton.Enabled = True
        Else
            Me._okButton.Enabled = False
        End If
    End Sub

    Private Sub GroupModifyReasonDialog_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' OK would otherwise keep its enabled state when neither property was set before showing.
        RefreshEnabled()
    End Sub

    Private Sub _okButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _okButton.Click
        ' Setting DialogResult before Close lets a ShowDialog caller see OK and then read
        ' ModifyReason and OtherText.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub _cancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cancelButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub OnModifyReasonRadioButton_CheckedChanged(ByVal sender As Object, _
                                                         ByVal e As System.EventArgs) Handles _modifyReasonRadioButton1.CheckedChanged, _
                                                                                              _modifyReasonRadioButton2.CheckedChanged, _
                                                                                              _modifyReasonRadioButton3.CheckedChanged
        ' One handler serves all three buttons. Switching reasons raises it for both the unchecked
        ' and the checked button, so the state is recomputed twice.
        RefreshEnabled()
    End Sub

    Private Sub _otherTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _otherTextBox.TextChanged
        ' Under reason 3, OK turns on as soon as text is entered and off again when the box is
        ' cleared.
        RefreshEnabled()
    End Sub
End Class
End Namespace
