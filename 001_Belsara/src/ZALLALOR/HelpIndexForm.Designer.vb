Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HelpIndexForm
    Inherits System.Windows.Forms.Form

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
        Me._topLabel = New System.Windows.Forms.Label
        Me._titleLabel = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        '_topLabel
        '
        Me._topLabel.AutoSize = True
        Me._topLabel.Location = New System.Drawing.Point(12, 30)
        Me._topLabel.Name = "_topLabel"
        Me._topLabel.Size = New System.Drawing.Size(178, 12)
        Me._topLabel.TabIndex = 18
        Me._topLabel.Text = "各処理の操作方法を確認できます。"
        '
        '_titleLabel
        '
        Me._titleLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._titleLabel.BackColor = System.Drawing.SystemColors.Highlight
        Me._titleLabel.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._titleLabel.Location = New System.Drawing.Point(0, 0)
        Me._titleLabel.Name = "_titleLabel"
        Me._titleLabel.Size = New System.Drawing.Size(221, 21)
        Me._titleLabel.TabIndex = 19
        Me._titleLabel.Text = "　操作方法"
        Me._titleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HelpIndexForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(201, 274)
        Me.ControlBox = False
        Me.Controls.Add(Me._titleLabel)
        Me.Controls.Add(Me._topLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "HelpIndexForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _topLabel As System.Windows.Forms.Label
    Friend WithEvents _titleLabel As System.Windows.Forms.Label
End Class
End Namespace
