Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GroupModifyReasonDialog
    Inherits Belsara.DialogObjects.DialogBase

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナに必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナに必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me._okButton = New System.Windows.Forms.Button
        Me._cancelButton = New System.Windows.Forms.Button
        Me._modifyReasonRadioButton1 = New System.Windows.Forms.RadioButton
        Me._modifyReasonRadioButton2 = New System.Windows.Forms.RadioButton
        Me._modifyReasonRadioButton3 = New System.Windows.Forms.RadioButton
        Me._otherTextBox = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 17)
        Me.Label1.Margin = New System.Windows.Forms.Padding(8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(245, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "修正履歴に表示する変更理由を選択してください。"
        '
        '_okButton
        '
        Me._okButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._okButton.Location = New System.Drawing.Point(174, 130)
        Me._okButton.Name = "_okButton"
        Me._okButton.Size = New System.Drawing.Size(75, 23)
        Me._okButton.TabIndex = 5
        Me._okButton.Text = "OK"
        Me._okButton.UseVisualStyleBackColor = True
        '
        '_cancelButton
        '
        Me._cancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._cancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me._cancelButton.Location = New System.Drawing.Point(255, 130)
        Me._cancelButton.Margin = New System.Windows.Forms.Padding(3, 16, 0, 0)
        Me._cancelButton.Name = "_cancelButton"
        Me._cancelButton.Size = New System.Drawing.Size(75, 23)
        Me._cancelButton.TabIndex = 6
        Me._cancelButton.Text = "キャンセル"
        Me._cancelButton.UseVisualStyleBackColor = True
        '
        '_modifyReasonRadioButton1
        '
        Me._modifyReasonRadioButton1.AutoSize = True
        Me._modifyReasonRadioButton1.Location = New System.Drawing.Point(33, 40)
        Me._modifyReasonRadioButton1.Margin = New System.Windows.Forms.Padding(24, 3, 3, 3)
        Me._modifyReasonRadioButton1.Name = "_modifyReasonRadioButton1"
        Me._modifyReasonRadioButton1.Size = New System.Drawing.Size(97, 16)
        Me._modifyReasonRadioButton1.TabIndex = 1
        Me._modifyReasonRadioButton1.TabStop = True
        Me._modifyReasonRadioButton1.Text = "入力ミスの修正"
        Me._modifyReasonRadioButton1.UseVisualStyleBackColor = True
        '
        '_modifyReasonRadioButton2
        '
        Me._modifyReasonRadioButton2.AutoSize = True
        Me._modifyReasonRadioButton2.Location = New System.Drawing.Point(33, 62)
        Me._modifyReasonRadioButton2.Name = "_modifyReasonRadioButton2"
        Me._modifyReasonRadioButton2.Size = New System.Drawing.Size(122, 16)
        Me._modifyReasonRadioButton2.TabIndex = 2
        Me._modifyReasonRadioButton2.TabStop = True
        Me._modifyReasonRadioButton2.Text = "設計変更による修正"
        Me._modifyReasonRadioButton2.UseVisualStyleBackColor = True
        '
        '_modifyReasonRadioButton3
        '
        Me._modifyReasonRadioButton3.AutoSize = True
        Me._modifyReasonRadioButton3.Location = New System.Drawing.Point(33, 84)
        Me._modifyReasonRadioButton3.Name = "_modifyReasonRadioButton3"
        Me._modifyReasonRadioButton3.Size = New System.Drawing.Size(54, 16)
        Me._modifyReasonRadioButton3.TabIndex = 3
        Me._modifyReasonRadioButton3.TabStop = True
        Me._modifyReasonRadioButton3.Text = "その他"
        Me._modifyReasonRadioButton3.UseVisualStyleBackColor = True
        '
        '_otherTextBox
        '
        Me._otherTextBox.Location = New System.Drawing.Point(93, 83)
        Me._otherTextBox.Name = "_otherTextBox"
        Me._otherTextBox.Size = New System.Drawing.Size(213, 19)
        Me._otherTextBox.TabIndex = 4
        '
        'GroupModifyReasonDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(339, 162)
        Me.Controls.Add(Me._otherTextBox)
        Me.Controls.Add(Me._modifyReasonRadioButton3)
        Me.Controls.Add(Me._modifyReasonRadioButton2)
        Me.Controls.Add(Me._modifyReasonRadioButton1)
        Me.Controls.Add(Me._okButton)
        Me.Controls.Add(Me._cancelButton)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "GroupModifyReasonDialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "変更理由の確認"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _okButton As System.Windows.Forms.Button
    Friend WithEvents _cancelButton As System.Windows.Forms.Button
    Friend WithEvents _modifyReasonRadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents _modifyReasonRadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents _modifyReasonRadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents _otherTextBox As System.Windows.Forms.TextBox
End Class
End Namespace
