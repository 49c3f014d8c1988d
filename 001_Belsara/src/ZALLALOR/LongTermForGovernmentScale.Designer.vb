Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LongTermForGovernmentScale
    Inherits LongTermWorkPageFormBase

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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._workAreaPanel = New System.Windows.Forms.Panel
        Me._scaleCheckBox3 = New System.Windows.Forms.CheckBox
        Me._scaleCheckBox2 = New System.Windows.Forms.CheckBox
        Me._scaleCheckBox1 = New System.Windows.Forms.CheckBox
        Me._descriptionPanel = New System.Windows.Forms.Panel
        Me._descriptionCheckBox2 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox1 = New System.Windows.Forms.CheckBox
        Me._descriptionTextBox1 = New System.Windows.Forms.TextBox
        Me._descriptionHeaderLabel = New System.Windows.Forms.Label
        Me._descriptionLabel1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me._workAreaPanel.SuspendLayout()
        Me._descriptionPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.AutoScroll = True
        Me._workAreaPanel.Controls.Add(Me._scaleCheckBox3)
        Me._workAreaPanel.Controls.Add(Me._scaleCheckBox2)
        Me._workAreaPanel.Controls.Add(Me._scaleCheckBox1)
        Me._workAreaPanel.Location = New System.Drawing.Point(7, 7)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(544, 86)
        Me._workAreaPanel.TabIndex = 184
        '
        '_scaleCheckBox3
        '
        Me._scaleCheckBox3.AutoSize = True
        Me._scaleCheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me._scaleCheckBox3.Location = New System.Drawing.Point(13, 32)
        Me._scaleCheckBox3.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._scaleCheckBox3.Name = "_scaleCheckBox3"
        Me._scaleCheckBox3.Size = New System.Drawing.Size(403, 16)
        Me._scaleCheckBox3.TabIndex = 242
        Me._scaleCheckBox3.Text = "所管行政庁が別で定める床面積以上　　※所管行政庁が別で定める場合のみ"
        Me._scaleCheckBox3.UseVisualStyleBackColor = False
        '
        '_scaleCheckBox2
        '
        Me._scaleCheckBox2.AutoSize = True
        Me._scaleCheckBox2.Location = New System.Drawing.Point(13, 64)
        Me._scaleCheckBox2.Name = "_scaleCheckBox2"
        Me._scaleCheckBox2.Size = New System.Drawing.Size(369, 16)
        Me._scaleCheckBox2.TabIndex = 241
        Me._scaleCheckBox2.Text = "1の階の床面積が階段部分の床面積を除き40㎡以上（メゾネットの場合）"
        Me._scaleCheckBox2.UseVisualStyleBackColor = True
        '
        '_scaleCheckBox1
        '
        Me._scaleCheckBox1.AutoSize = True
        Me._scaleCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._scaleCheckBox1.Location = New System.Drawing.Point(13, 10)
        Me._scaleCheckBox1.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._scaleCheckBox1.Name = "_scaleCheckBox1"
        Me._scaleCheckBox1.Size = New System.Drawing.Size(319, 16)
        Me._scaleCheckBox1.TabIndex = 240
        Me._scaleCheckBox1.Text = "一戸の床面積の合計（共用部分の床面積を除く）が40㎡以上"
        Me._scaleCheckBox1.UseVisualStyleBackColor = False
        '
        '_descriptionPanel
        '
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionHeaderLabel)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel1)
        Me._descriptionPanel.Controls.Add(Me.Label6)
        Me._descriptionPanel.Location = New System.Drawing.Point(560, 7)
        Me._descriptionPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._descriptionPanel.Name = "_descriptionPanel"
        Me._descriptionPanel.Size = New System.Drawing.Size(201, 86)
        Me._descriptionPanel.TabIndex = 185
        '
        '_descriptionCheckBox2
        '
        Me._descriptionCheckBox2.AutoSize = True
        Me._descriptionCheckBox2.Location = New System.Drawing.Point(87, 33)
        Me._descriptionCheckBox2.Margin = New System.Windows.Forms.Padding(12, 5, 3, 3)
        Me._descriptionCheckBox2.Name = "_descriptionCheckBox2"
        Me._descriptionCheckBox2.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox2.TabIndex = 70
        Me._descriptionCheckBox2.Text = "平面図"
        Me._descriptionCheckBox2.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox1
        '
        Me._descriptionCheckBox1.AutoSize = True
        Me._descriptionCheckBox1.Location = New System.Drawing.Point(12, 33)
        Me._descriptionCheckBox1.Margin = New System.Windows.Forms.Padding(12, 5, 3, 3)
        Me._descriptionCheckBox1.Name = "_descriptionCheckBox1"
        Me._descriptionCheckBox1.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox1.TabIndex = 0
        Me._descriptionCheckBox1.Text = "面積表"
        Me._descriptionCheckBox1.UseVisualStyleBackColor = True
        '
        '_descriptionTextBox1
        '
        Me._descriptionTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox1.Location = New System.Drawing.Point(79, 55)
        Me._descriptionTextBox1.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox1.Name = "_descriptionTextBox1"
        Me._descriptionTextBox1.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox1.TabIndex = 3
        '
        '_descriptionHeaderLabel
        '
        Me._descriptionHeaderLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._descriptionHeaderLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._descriptionHeaderLabel.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._descriptionHeaderLabel.Location = New System.Drawing.Point(0, 10)
        Me._descriptionHeaderLabel.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._descriptionHeaderLabel.Name = "_descriptionHeaderLabel"
        Me._descriptionHeaderLabel.Padding = New System.Windows.Forms.Padding(3)
        Me._descriptionHeaderLabel.Size = New System.Drawing.Size(201, 18)
        Me._descriptionHeaderLabel.TabIndex = 69
        Me._descriptionHeaderLabel.Text = "記載図書"
        '
        '_descriptionLabel1
        '
        Me._descriptionLabel1.AutoSize = True
        Me._descriptionLabel1.Location = New System.Drawing.Point(12, 58)
        Me._descriptionLabel1.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._descriptionLabel1.Name = "_descriptionLabel1"
        Me._descriptionLabel1.Size = New System.Drawing.Size(36, 12)
        Me._descriptionLabel1.TabIndex = 1
        Me._descriptionLabel1.Text = "その他"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(63, 58)
        Me.Label6.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 12)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "1."
        '
        'LongTermForGovernmentScale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(769, 102)
        Me.Controls.Add(Me._descriptionPanel)
        Me.Controls.Add(Me._workAreaPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "LongTermForGovernmentScale"
        Me.Text = "LongTermDeterioration"
        Me._workAreaPanel.ResumeLayout(False)
        Me._workAreaPanel.PerformLayout()
        Me._descriptionPanel.ResumeLayout(False)
        Me._descriptionPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
    Friend WithEvents _scaleCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _scaleCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionPanel As System.Windows.Forms.Panel
    Friend WithEvents _descriptionCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents _descriptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents _descriptionCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _scaleCheckBox3 As System.Windows.Forms.CheckBox
End Class
End Namespace
