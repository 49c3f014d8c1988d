Namespace Belsara.DialogObjects
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InputDecreaseValueDialog
    Inherits DialogBase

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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._okButton = New System.Windows.Forms.Button
        Me._cancelButton = New System.Windows.Forms.Button
        Me._receiptNumberLabel = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me._decreaseValueNumericUpDown = New System.Windows.Forms.NumericUpDown
        CType(Me._decreaseValueNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_okButton
        '
        Me._okButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._okButton.Location = New System.Drawing.Point(57, 67)
        Me._okButton.Name = "_okButton"
        Me._okButton.Size = New System.Drawing.Size(100, 23)
        Me._okButton.TabIndex = 3
        Me._okButton.Text = "設定して閉じる"
        Me._okButton.UseVisualStyleBackColor = True
        '
        '_cancelButton
        '
        Me._cancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._cancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me._cancelButton.Location = New System.Drawing.Point(163, 67)
        Me._cancelButton.Margin = New System.Windows.Forms.Padding(3, 16, 0, 0)
        Me._cancelButton.Name = "_cancelButton"
        Me._cancelButton.Size = New System.Drawing.Size(75, 23)
        Me._cancelButton.TabIndex = 4
        Me._cancelButton.Text = "キャンセル"
        Me._cancelButton.UseVisualStyleBackColor = True
        '
        '_receiptNumberLabel
        '
        Me._receiptNumberLabel.AutoSize = True
        Me._receiptNumberLabel.Location = New System.Drawing.Point(14, 19)
        Me._receiptNumberLabel.Margin = New System.Windows.Forms.Padding(5, 10, 3, 0)
        Me._receiptNumberLabel.Name = "_receiptNumberLabel"
        Me._receiptNumberLabel.Size = New System.Drawing.Size(93, 12)
        Me._receiptNumberLabel.TabIndex = 0
        Me._receiptNumberLabel.Text = "低減値の初期値："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(156, 19)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 10, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(11, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "%"
        '
        '_decreaseValueNumericUpDown
        '
        Me._decreaseValueNumericUpDown.Location = New System.Drawing.Point(113, 17)
        Me._decreaseValueNumericUpDown.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me._decreaseValueNumericUpDown.Name = "_decreaseValueNumericUpDown"
        Me._decreaseValueNumericUpDown.Size = New System.Drawing.Size(35, 19)
        Me._decreaseValueNumericUpDown.TabIndex = 1
        '
        'InputDecreaseValueDialog
        '
        Me.AcceptButton = Me._okButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me._cancelButton
        Me.ClientSize = New System.Drawing.Size(247, 99)
        Me.Controls.Add(Me._decreaseValueNumericUpDown)
        Me.Controls.Add(Me._okButton)
        Me.Controls.Add(Me._cancelButton)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me._receiptNumberLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "InputDecreaseValueDialog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "低減値の設定"
        CType(Me._decreaseValueNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _okButton As System.Windows.Forms.Button
    Friend WithEvents _cancelButton As System.Windows.Forms.Button
    Friend WithEvents _receiptNumberLabel As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _decreaseValueNumericUpDown As System.Windows.Forms.NumericUpDown
End Class
End Namespace
