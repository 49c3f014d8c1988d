Namespace Belsara.DialogObjects
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OutPutPDFDialog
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
    Me._outputButton = New System.Windows.Forms.Button
    Me._cancelButton = New System.Windows.Forms.Button
    Me._infoLabel = New System.Windows.Forms.Label
    Me._fileOpenCheckBox = New System.Windows.Forms.CheckBox
    Me.SuspendLayout()
    '
    '_outputButton
    '
    Me._outputButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me._outputButton.Location = New System.Drawing.Point(226, 73)
    Me._outputButton.Name = "_outputButton"
    Me._outputButton.Size = New System.Drawing.Size(75, 23)
    Me._outputButton.TabIndex = 0
    Me._outputButton.Text = "出力"
    Me._outputButton.UseVisualStyleBackColor = True
    '
    '_cancelButton
    '
    Me._cancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me._cancelButton.Location = New System.Drawing.Point(307, 73)
    Me._cancelButton.Name = "_cancelButton"
    Me._cancelButton.Size = New System.Drawing.Size(75, 23)
    Me._cancelButton.TabIndex = 1
    Me._cancelButton.Text = "キャンセル"
    Me._cancelButton.UseVisualStyleBackColor = True
    '
    '_infoLabel
    '
    Me._infoLabel.AutoSize = True
    Me._infoLabel.Location = New System.Drawing.Point(34, 20)
    Me._infoLabel.Name = "_infoLabel"
    Me._infoLabel.Size = New System.Drawing.Size(211, 24)
    Me._infoLabel.TabIndex = 46
    Me._infoLabel.Text = "PDFファイルの出力を行います。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※出力中はEXCELを起動しないでください。"
    '
    '_fileOpenCheckBox
    '
    Me._fileOpenCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me._fileOpenCheckBox.AutoSize = True
    Me._fileOpenCheckBox.Location = New System.Drawing.Point(47, 73)
    Me._fileOpenCheckBox.Name = "_fileOpenCheckBox"
    Me._fileOpenCheckBox.Size = New System.Drawing.Size(152, 16)
    Me._fileOpenCheckBox.TabIndex = 47
    Me._fileOpenCheckBox.Text = "出力後にPDFファイルを開く"
    Me._fileOpenCheckBox.UseVisualStyleBackColor = True
    '
    'OutPutPDFDialog
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(394, 108)
    Me.Controls.Add(Me._fileOpenCheckBox)
    Me.Controls.Add(Me._infoLabel)
    Me.Controls.Add(Me._cancelButton)
    Me.Controls.Add(Me._outputButton)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "OutPutPDFDialog"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "PDF出力"
    Me.ResumeLayout(False)
    Me.PerformLayout()

	End Sub
  Friend WithEvents _outputButton As System.Windows.Forms.Button
  Friend WithEvents _cancelButton As System.Windows.Forms.Button

  Friend WithEvents _infoLabel As System.Windows.Forms.Label
  Friend WithEvents _fileOpenCheckBox As System.Windows.Forms.CheckBox
End Class
End Namespace
