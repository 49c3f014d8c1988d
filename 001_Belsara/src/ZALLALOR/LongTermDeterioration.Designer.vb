Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LongTermDeterioration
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._workAreaPanel = New System.Windows.Forms.Panel
        Me._mainTab = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me._nonConstructionTypeMessageLinkLabel = New System.Windows.Forms.LinkLabel
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me._descriptionPanel = New System.Windows.Forms.Panel
        Me._descriptionCheckBox3 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox4 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox1 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox2 = New System.Windows.Forms.CheckBox
        Me._descriptionHeaderLabel = New System.Windows.Forms.Label
        Me._descriptionTextBox1 = New System.Windows.Forms.TextBox
        Me._descriptionLabel1 = New System.Windows.Forms.Label
        Me._descriptionLabel2 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me._descriptionTextBox2 = New System.Windows.Forms.TextBox
        Me._workAreaPanel.SuspendLayout()
        Me._mainTab.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me._descriptionPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.AutoScroll = True
        Me._workAreaPanel.Controls.Add(Me._mainTab)
        Me._workAreaPanel.Location = New System.Drawing.Point(12, 12)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(625, 546)
        Me._workAreaPanel.TabIndex = 0
        '
        '_mainTab
        '
        Me._mainTab.Controls.Add(Me.TabPage1)
        Me._mainTab.Controls.Add(Me.TabPage2)
        Me._mainTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me._mainTab.Location = New System.Drawing.Point(0, 0)
        Me._mainTab.Name = "_mainTab"
        Me._mainTab.SelectedIndex = 0
        Me._mainTab.Size = New System.Drawing.Size(625, 546)
        Me._mainTab.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me._nonConstructionTypeMessageLinkLabel)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(617, 520)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        '_nonConstructionTypeMessageLinkLabel
        '
        Me._nonConstructionTypeMessageLinkLabel.AutoSize = True
        Me._nonConstructionTypeMessageLinkLabel.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me._nonConstructionTypeMessageLinkLabel.Location = New System.Drawing.Point(22, 26)
        Me._nonConstructionTypeMessageLinkLabel.Name = "_nonConstructionTypeMessageLinkLabel"
        Me._nonConstructionTypeMessageLinkLabel.Size = New System.Drawing.Size(373, 12)
        Me._nonConstructionTypeMessageLinkLabel.TabIndex = 2
        Me._nonConstructionTypeMessageLinkLabel.TabStop = True
        Me._nonConstructionTypeMessageLinkLabel.Text = "※「申請書の作成-建築物に関する事項」で、建物の構造を選択してください。"
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(617, 520)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        '_descriptionPanel
        '
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox3)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox4)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionHeaderLabel)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel1)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel2)
        Me._descriptionPanel.Controls.Add(Me.Label6)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox2)
        Me._descriptionPanel.Location = New System.Drawing.Point(640, 34)
        Me._descriptionPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._descriptionPanel.Name = "_descriptionPanel"
        Me._descriptionPanel.Size = New System.Drawing.Size(201, 131)
        Me._descriptionPanel.TabIndex = 187
        '
        '_descriptionCheckBox3
        '
        Me._descriptionCheckBox3.AutoSize = True
        Me._descriptionCheckBox3.Location = New System.Drawing.Point(12, 55)
        Me._descriptionCheckBox3.Margin = New System.Windows.Forms.Padding(12, 5, 3, 3)
        Me._descriptionCheckBox3.Name = "_descriptionCheckBox3"
        Me._descriptionCheckBox3.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox3.TabIndex = 2
        Me._descriptionCheckBox3.Text = "矩計図"
        Me._descriptionCheckBox3.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox4
        '
        Me._descriptionCheckBox4.AutoSize = True
        Me._descriptionCheckBox4.Location = New System.Drawing.Point(87, 55)
        Me._descriptionCheckBox4.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox4.Name = "_descriptionCheckBox4"
        Me._descriptionCheckBox4.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox4.TabIndex = 3
        Me._descriptionCheckBox4.Text = "構造図"
        Me._descriptionCheckBox4.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox1
        '
        Me._descriptionCheckBox1.AutoSize = True
        Me._descriptionCheckBox1.Location = New System.Drawing.Point(12, 33)
        Me._descriptionCheckBox1.Margin = New System.Windows.Forms.Padding(12, 5, 3, 3)
        Me._descriptionCheckBox1.Name = "_descriptionCheckBox1"
        Me._descriptionCheckBox1.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox1.TabIndex = 0
        Me._descriptionCheckBox1.Text = "仕様書"
        Me._descriptionCheckBox1.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox2
        '
        Me._descriptionCheckBox2.AutoSize = True
        Me._descriptionCheckBox2.Location = New System.Drawing.Point(87, 33)
        Me._descriptionCheckBox2.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox2.Name = "_descriptionCheckBox2"
        Me._descriptionCheckBox2.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox2.TabIndex = 1
        Me._descriptionCheckBox2.Text = "平面図"
        Me._descriptionCheckBox2.UseVisualStyleBackColor = True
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
        '_descriptionTextBox1
        '
        Me._descriptionTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox1.Location = New System.Drawing.Point(79, 77)
        Me._descriptionTextBox1.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox1.Name = "_descriptionTextBox1"
        Me._descriptionTextBox1.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox1.TabIndex = 6
        '
        '_descriptionLabel1
        '
        Me._descriptionLabel1.AutoSize = True
        Me._descriptionLabel1.Location = New System.Drawing.Point(12, 80)
        Me._descriptionLabel1.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._descriptionLabel1.Name = "_descriptionLabel1"
        Me._descriptionLabel1.Size = New System.Drawing.Size(36, 12)
        Me._descriptionLabel1.TabIndex = 4
        Me._descriptionLabel1.Text = "その他"
        '
        '_descriptionLabel2
        '
        Me._descriptionLabel2.AutoSize = True
        Me._descriptionLabel2.Location = New System.Drawing.Point(63, 105)
        Me._descriptionLabel2.Name = "_descriptionLabel2"
        Me._descriptionLabel2.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel2.TabIndex = 7
        Me._descriptionLabel2.Text = "2."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(63, 80)
        Me.Label6.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 12)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "1."
        '
        '_descriptionTextBox2
        '
        Me._descriptionTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox2.Location = New System.Drawing.Point(79, 102)
        Me._descriptionTextBox2.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox2.Name = "_descriptionTextBox2"
        Me._descriptionTextBox2.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox2.TabIndex = 8
        '
        'LongTermDeterioration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(843, 568)
        Me.Controls.Add(Me._descriptionPanel)
        Me.Controls.Add(Me._workAreaPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "LongTermDeterioration"
        Me.Text = "LongTermDeteriotation"
        Me._workAreaPanel.ResumeLayout(False)
        Me._mainTab.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me._descriptionPanel.ResumeLayout(False)
        Me._descriptionPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents _mainTab As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
    Friend WithEvents _nonConstructionTypeMessageLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents _descriptionPanel As System.Windows.Forms.Panel
    Friend WithEvents _descriptionCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents _descriptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox2 As System.Windows.Forms.TextBox
End Class
End Namespace
