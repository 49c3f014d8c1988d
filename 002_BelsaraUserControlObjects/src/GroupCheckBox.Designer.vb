''' <summary>
''' グループ・チェックボックス・コントロール
''' </summary>
''' <remarks>
''' </remarks>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class GroupCheckBox
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._nonItemMessageLabel = New System.Windows.Forms.Label()
        Me._groupBox = New System.Windows.Forms.GroupBox()
        Me._containerPanel = New System.Windows.Forms.Panel()
        Me._groupBox.SuspendLayout
        Me._containerPanel.SuspendLayout
        Me.SuspendLayout
        '
        '_nonItemMessageLabel
        '
        Me._nonItemMessageLabel.AutoSize = true
        Me._nonItemMessageLabel.Location = New System.Drawing.Point(13, 5)
        Me._nonItemMessageLabel.Name = "_nonItemMessageLabel"
        Me._nonItemMessageLabel.Size = New System.Drawing.Size(144, 12)
        Me._nonItemMessageLabel.TabIndex = 0
        Me._nonItemMessageLabel.Text = "選択可能な項目がありません"
        Me._nonItemMessageLabel.Visible = false
        '
        '_groupBox
        '
        Me._groupBox.BackColor = System.Drawing.Color.Transparent
        Me._groupBox.Controls.Add(Me._containerPanel)
        Me._groupBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me._groupBox.Location = New System.Drawing.Point(0, 0)
        Me._groupBox.Name = "_groupBox"
        Me._groupBox.Padding = New System.Windows.Forms.Padding(5, 3, 5, 5)
        Me._groupBox.Size = New System.Drawing.Size(276, 69)
        Me._groupBox.TabIndex = 1
        Me._groupBox.TabStop = false
        Me._groupBox.Text = "GroupBox"
        '
        '_containerPanel
        '
        Me._containerPanel.Controls.Add(Me._nonItemMessageLabel)
        Me._containerPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._containerPanel.Location = New System.Drawing.Point(5, 15)
        Me._containerPanel.Name = "_containerPanel"
        Me._containerPanel.Padding = New System.Windows.Forms.Padding(10, 5, 10, 5)
        Me._containerPanel.Size = New System.Drawing.Size(266, 49)
        Me._containerPanel.TabIndex = 1
        '
        'GroupCheckBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 12!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me._groupBox)
        Me.Name = "GroupCheckBox"
        Me.Size = New System.Drawing.Size(276, 69)
        Me._groupBox.ResumeLayout(false)
        Me._containerPanel.ResumeLayout(false)
        Me._containerPanel.PerformLayout
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents _nonItemMessageLabel As System.Windows.Forms.Label
    Friend WithEvents _groupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _containerPanel As System.Windows.Forms.Panel
End Class
