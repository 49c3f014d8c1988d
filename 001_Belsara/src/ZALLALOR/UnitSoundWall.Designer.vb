Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class UnitSoundWall
    Inherits UnitWorkPageFormBase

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
        Me._block8_3Panel = New System.Windows.Forms.Panel
        Me._wallCredentialTextBox = New System.Windows.Forms.TextBox
        Me._wallCredentialLabel = New System.Windows.Forms.Label
        Me._headerLabel1 = New System.Windows.Forms.Label
        Me._wallRankGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox
        Me._wallIncidentalConditionGroupBox = New System.Windows.Forms.GroupBox
        Me._multiSelectableLabel1 = New System.Windows.Forms.Label
        Me._wallIncidentalConditionCheckBox3 = New System.Windows.Forms.CheckBox
        Me._wallIncidentalConditionCheckBox2 = New System.Windows.Forms.CheckBox
        Me._wallIncidentalConditionCheckBox1 = New System.Windows.Forms.CheckBox
        Me._wallCredentialCheckBox = New System.Windows.Forms.CheckBox
        Me._wallSpecGroupBox = New System.Windows.Forms.GroupBox
        Me._wallSpecCheckBox4 = New System.Windows.Forms.CheckBox
        Me._wallSpecCheckBox3 = New System.Windows.Forms.CheckBox
        Me._wallSpecCheckBox2 = New System.Windows.Forms.CheckBox
        Me._wallSpecCheckBox1 = New System.Windows.Forms.CheckBox
        Me._wallNotApplicableCheckBox = New System.Windows.Forms.CheckBox
        Me._descriptionPanel = New System.Windows.Forms.Panel
        Me._descriptionLabel3 = New System.Windows.Forms.Label
        Me._descriptionLabel2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me._descriptionLabel1 = New System.Windows.Forms.Label
        Me._descriptionTextBox3 = New System.Windows.Forms.TextBox
        Me._descriptionTextBox2 = New System.Windows.Forms.TextBox
        Me._descriptionTextBox1 = New System.Windows.Forms.TextBox
        Me._descriptionCheckBox3 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox2 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox1 = New System.Windows.Forms.CheckBox
        Me._descriptionHeaderLabel = New System.Windows.Forms.Label
        Me._workAreaPanel.SuspendLayout()
        Me._block8_3Panel.SuspendLayout()
        Me._wallIncidentalConditionGroupBox.SuspendLayout()
        Me._wallSpecGroupBox.SuspendLayout()
        Me._descriptionPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.Controls.Add(Me._block8_3Panel)
        Me._workAreaPanel.Location = New System.Drawing.Point(12, 12)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(600, 375)
        Me._workAreaPanel.TabIndex = 2
        '
        '_block8_3Panel
        '
        Me._block8_3Panel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._block8_3Panel.Controls.Add(Me._wallCredentialTextBox)
        Me._block8_3Panel.Controls.Add(Me._wallCredentialLabel)
        Me._block8_3Panel.Controls.Add(Me._headerLabel1)
        Me._block8_3Panel.Controls.Add(Me._wallRankGroupCheckBox)
        Me._block8_3Panel.Controls.Add(Me._wallIncidentalConditionGroupBox)
        Me._block8_3Panel.Controls.Add(Me._wallCredentialCheckBox)
        Me._block8_3Panel.Controls.Add(Me._wallSpecGroupBox)
        Me._block8_3Panel.Controls.Add(Me._wallNotApplicableCheckBox)
        Me._block8_3Panel.Location = New System.Drawing.Point(0, 0)
        Me._block8_3Panel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._block8_3Panel.Name = "_block8_3Panel"
        Me._block8_3Panel.Size = New System.Drawing.Size(600, 358)
        Me._block8_3Panel.TabIndex = 212
        '
        '_wallCredentialTextBox
        '
        Me._wallCredentialTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._wallCredentialTextBox.Location = New System.Drawing.Point(277, 124)
        Me._wallCredentialTextBox.MaxLength = 30
        Me._wallCredentialTextBox.Name = "_wallCredentialTextBox"
        Me._wallCredentialTextBox.Size = New System.Drawing.Size(180, 19)
        Me._wallCredentialTextBox.TabIndex = 218
        '
        '_wallCredentialLabel
        '
        Me._wallCredentialLabel.AutoSize = True
        Me._wallCredentialLabel.Location = New System.Drawing.Point(212, 127)
        Me._wallCredentialLabel.Margin = New System.Windows.Forms.Padding(20, 0, 3, 0)
        Me._wallCredentialLabel.Name = "_wallCredentialLabel"
        Me._wallCredentialLabel.Size = New System.Drawing.Size(59, 12)
        Me._wallCredentialLabel.TabIndex = 217
        Me._wallCredentialLabel.Text = "認定番号："
        '
        '_headerLabel1
        '
        Me._headerLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel1.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel1.Location = New System.Drawing.Point(13, 10)
        Me._headerLabel1.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel1.Name = "_headerLabel1"
        Me._headerLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel1.Size = New System.Drawing.Size(574, 18)
        Me._headerLabel1.TabIndex = 191
        Me._headerLabel1.Text = "界壁の遮音性能"
        '
        '_wallRankGroupCheckBox
        '
        Me._wallRankGroupCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._wallRankGroupCheckBox.AutoHeight = True
        Me._wallRankGroupCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._wallRankGroupCheckBox.Exclusive = True
        Me._wallRankGroupCheckBox.FixedColumnPitch = False
        Me._wallRankGroupCheckBox.GroupBoxText = "等級"
        Me._wallRankGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.Column
        Me._wallRankGroupCheckBox.ItemHeight = 17
        Me._wallRankGroupCheckBox.ItemSpace = 5
        Me._wallRankGroupCheckBox.ItemVerticalSpace = 5
        Me._wallRankGroupCheckBox.Location = New System.Drawing.Point(26, 62)
        Me._wallRankGroupCheckBox.Margin = New System.Windows.Forms.Padding(13, 5, 3, 0)
        Me._wallRankGroupCheckBox.MaxColumns = 1
        Me._wallRankGroupCheckBox.MaximumColumnSpan = 0
        Me._wallRankGroupCheckBox.MaxRows = 1
        Me._wallRankGroupCheckBox.Name = "_wallRankGroupCheckBox"
        Me._wallRankGroupCheckBox.NonItemText = "選択可能な項目がありません"
        Me._wallRankGroupCheckBox.ShowGroupBox = True
        Me._wallRankGroupCheckBox.Size = New System.Drawing.Size(561, 53)
        Me._wallRankGroupCheckBox.TabIndex = 56
        Me._wallRankGroupCheckBox.Updatable = True
        '
        '_wallIncidentalConditionGroupBox
        '
        Me._wallIncidentalConditionGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._wallIncidentalConditionGroupBox.Controls.Add(Me._multiSelectableLabel1)
        Me._wallIncidentalConditionGroupBox.Controls.Add(Me._wallIncidentalConditionCheckBox3)
        Me._wallIncidentalConditionGroupBox.Controls.Add(Me._wallIncidentalConditionCheckBox2)
        Me._wallIncidentalConditionGroupBox.Controls.Add(Me._wallIncidentalConditionCheckBox1)
        Me._wallIncidentalConditionGroupBox.Location = New System.Drawing.Point(26, 267)
        Me._wallIncidentalConditionGroupBox.Name = "_wallIncidentalConditionGroupBox"
        Me._wallIncidentalConditionGroupBox.Size = New System.Drawing.Size(561, 88)
        Me._wallIncidentalConditionGroupBox.TabIndex = 190
        Me._wallIncidentalConditionGroupBox.TabStop = False
        Me._wallIncidentalConditionGroupBox.Text = "付帯条件"
        '
        '_multiSelectableLabel1
        '
        Me._multiSelectableLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._multiSelectableLabel1.BackColor = System.Drawing.Color.Green
        Me._multiSelectableLabel1.ForeColor = System.Drawing.Color.White
        Me._multiSelectableLabel1.Location = New System.Drawing.Point(414, 0)
        Me._multiSelectableLabel1.Margin = New System.Windows.Forms.Padding(3, 0, 8, 0)
        Me._multiSelectableLabel1.Name = "_multiSelectableLabel1"
        Me._multiSelectableLabel1.Size = New System.Drawing.Size(136, 16)
        Me._multiSelectableLabel1.TabIndex = 218
        Me._multiSelectableLabel1.Text = "全ての基準に適合すること"
        Me._multiSelectableLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_wallIncidentalConditionCheckBox3
        '
        Me._wallIncidentalConditionCheckBox3.AutoSize = True
        Me._wallIncidentalConditionCheckBox3.Location = New System.Drawing.Point(6, 62)
        Me._wallIncidentalConditionCheckBox3.Name = "_wallIncidentalConditionCheckBox3"
        Me._wallIncidentalConditionCheckBox3.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._wallIncidentalConditionCheckBox3.Size = New System.Drawing.Size(134, 16)
        Me._wallIncidentalConditionCheckBox3.TabIndex = 4
        Me._wallIncidentalConditionCheckBox3.Text = "第30条の規定に適合"
        Me._wallIncidentalConditionCheckBox3.UseVisualStyleBackColor = True
        '
        '_wallIncidentalConditionCheckBox2
        '
        Me._wallIncidentalConditionCheckBox2.AutoSize = True
        Me._wallIncidentalConditionCheckBox2.Location = New System.Drawing.Point(6, 40)
        Me._wallIncidentalConditionCheckBox2.Name = "_wallIncidentalConditionCheckBox2"
        Me._wallIncidentalConditionCheckBox2.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._wallIncidentalConditionCheckBox2.Size = New System.Drawing.Size(106, 16)
        Me._wallIncidentalConditionCheckBox2.TabIndex = 4
        Me._wallIncidentalConditionCheckBox2.Text = "GL工法としない"
        Me._wallIncidentalConditionCheckBox2.UseVisualStyleBackColor = True
        '
        '_wallIncidentalConditionCheckBox1
        '
        Me._wallIncidentalConditionCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._wallIncidentalConditionCheckBox1.AutoEllipsis = True
        Me._wallIncidentalConditionCheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._wallIncidentalConditionCheckBox1.Name = "_wallIncidentalConditionCheckBox1"
        Me._wallIncidentalConditionCheckBox1.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._wallIncidentalConditionCheckBox1.Size = New System.Drawing.Size(548, 16)
        Me._wallIncidentalConditionCheckBox1.TabIndex = 4
        Me._wallIncidentalConditionCheckBox1.Text = "コンセントボックス等が、当該界壁の両面の対面する位置に欠き込んで設けられていない"
        Me._wallIncidentalConditionCheckBox1.UseVisualStyleBackColor = True
        '
        '_wallCredentialCheckBox
        '
        Me._wallCredentialCheckBox.AutoSize = True
        Me._wallCredentialCheckBox.Location = New System.Drawing.Point(32, 126)
        Me._wallCredentialCheckBox.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._wallCredentialCheckBox.Name = "_wallCredentialCheckBox"
        Me._wallCredentialCheckBox.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._wallCredentialCheckBox.Size = New System.Drawing.Size(157, 16)
        Me._wallCredentialCheckBox.TabIndex = 4
        Me._wallCredentialCheckBox.Text = "認定書等(品確法)の活用"
        Me._wallCredentialCheckBox.UseVisualStyleBackColor = True
        '
        '_wallSpecGroupBox
        '
        Me._wallSpecGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._wallSpecGroupBox.Controls.Add(Me._wallSpecCheckBox4)
        Me._wallSpecGroupBox.Controls.Add(Me._wallSpecCheckBox3)
        Me._wallSpecGroupBox.Controls.Add(Me._wallSpecCheckBox2)
        Me._wallSpecGroupBox.Controls.Add(Me._wallSpecCheckBox1)
        Me._wallSpecGroupBox.Location = New System.Drawing.Point(26, 151)
        Me._wallSpecGroupBox.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me._wallSpecGroupBox.Name = "_wallSpecGroupBox"
        Me._wallSpecGroupBox.Size = New System.Drawing.Size(561, 110)
        Me._wallSpecGroupBox.TabIndex = 190
        Me._wallSpecGroupBox.TabStop = False
        Me._wallSpecGroupBox.Text = "界壁の構造・仕様"
        '
        '_wallSpecCheckBox4
        '
        Me._wallSpecCheckBox4.AutoSize = True
        Me._wallSpecCheckBox4.Location = New System.Drawing.Point(6, 84)
        Me._wallSpecCheckBox4.Name = "_wallSpecCheckBox4"
        Me._wallSpecCheckBox4.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._wallSpecCheckBox4.Size = New System.Drawing.Size(62, 16)
        Me._wallSpecCheckBox4.TabIndex = 5
        Me._wallSpecCheckBox4.Text = "その他"
        Me._wallSpecCheckBox4.UseVisualStyleBackColor = True
        '
        '_wallSpecCheckBox3
        '
        Me._wallSpecCheckBox3.AutoSize = True
        Me._wallSpecCheckBox3.Location = New System.Drawing.Point(6, 62)
        Me._wallSpecCheckBox3.Name = "_wallSpecCheckBox3"
        Me._wallSpecCheckBox3.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._wallSpecCheckBox3.Size = New System.Drawing.Size(271, 16)
        Me._wallSpecCheckBox3.TabIndex = 4
        Me._wallSpecCheckBox3.Text = "普通コンクリート厚さ12cm以上のRC造又はSRC造"
        Me._wallSpecCheckBox3.UseVisualStyleBackColor = True
        '
        '_wallSpecCheckBox2
        '
        Me._wallSpecCheckBox2.AutoSize = True
        Me._wallSpecCheckBox2.Location = New System.Drawing.Point(6, 40)
        Me._wallSpecCheckBox2.Name = "_wallSpecCheckBox2"
        Me._wallSpecCheckBox2.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._wallSpecCheckBox2.Size = New System.Drawing.Size(271, 16)
        Me._wallSpecCheckBox2.TabIndex = 4
        Me._wallSpecCheckBox2.Text = "普通コンクリート厚さ18cm以上のRC造又はSRC造"
        Me._wallSpecCheckBox2.UseVisualStyleBackColor = True
        '
        '_wallSpecCheckBox1
        '
        Me._wallSpecCheckBox1.AutoSize = True
        Me._wallSpecCheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._wallSpecCheckBox1.Name = "_wallSpecCheckBox1"
        Me._wallSpecCheckBox1.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._wallSpecCheckBox1.Size = New System.Drawing.Size(271, 16)
        Me._wallSpecCheckBox1.TabIndex = 4
        Me._wallSpecCheckBox1.Text = "普通コンクリート厚さ26cm以上のRC造又はSRC造"
        Me._wallSpecCheckBox1.UseVisualStyleBackColor = True
        '
        '_wallNotApplicableCheckBox
        '
        Me._wallNotApplicableCheckBox.AutoSize = True
        Me._wallNotApplicableCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._wallNotApplicableCheckBox.Location = New System.Drawing.Point(26, 38)
        Me._wallNotApplicableCheckBox.Margin = New System.Windows.Forms.Padding(26, 10, 13, 3)
        Me._wallNotApplicableCheckBox.Name = "_wallNotApplicableCheckBox"
        Me._wallNotApplicableCheckBox.Size = New System.Drawing.Size(67, 16)
        Me._wallNotApplicableCheckBox.TabIndex = 189
        Me._wallNotApplicableCheckBox.Text = "該当なし"
        Me._wallNotApplicableCheckBox.UseVisualStyleBackColor = False
        '
        '_descriptionPanel
        '
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel3)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel2)
        Me._descriptionPanel.Controls.Add(Me.Label3)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel1)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox3)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox3)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionHeaderLabel)
        Me._descriptionPanel.Location = New System.Drawing.Point(615, 12)
        Me._descriptionPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._descriptionPanel.Name = "_descriptionPanel"
        Me._descriptionPanel.Size = New System.Drawing.Size(201, 196)
        Me._descriptionPanel.TabIndex = 80
        '
        '_descriptionLabel3
        '
        Me._descriptionLabel3.AutoSize = True
        Me._descriptionLabel3.Location = New System.Drawing.Point(10, 171)
        Me._descriptionLabel3.Name = "_descriptionLabel3"
        Me._descriptionLabel3.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel3.TabIndex = 8
        Me._descriptionLabel3.Text = "3."
        '
        '_descriptionLabel2
        '
        Me._descriptionLabel2.AutoSize = True
        Me._descriptionLabel2.Location = New System.Drawing.Point(10, 146)
        Me._descriptionLabel2.Name = "_descriptionLabel2"
        Me._descriptionLabel2.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel2.TabIndex = 6
        Me._descriptionLabel2.Text = "2."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 121)
        Me.Label3.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "1."
        '
        '_descriptionLabel1
        '
        Me._descriptionLabel1.AutoSize = True
        Me._descriptionLabel1.Location = New System.Drawing.Point(10, 103)
        Me._descriptionLabel1.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._descriptionLabel1.Name = "_descriptionLabel1"
        Me._descriptionLabel1.Size = New System.Drawing.Size(94, 12)
        Me._descriptionLabel1.TabIndex = 3
        Me._descriptionLabel1.Text = "その他の記載図書"
        '
        '_descriptionTextBox3
        '
        Me._descriptionTextBox3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox3.Location = New System.Drawing.Point(26, 168)
        Me._descriptionTextBox3.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox3.Name = "_descriptionTextBox3"
        Me._descriptionTextBox3.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox3.TabIndex = 9
        '
        '_descriptionTextBox2
        '
        Me._descriptionTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox2.Location = New System.Drawing.Point(26, 143)
        Me._descriptionTextBox2.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox2.Name = "_descriptionTextBox2"
        Me._descriptionTextBox2.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox2.TabIndex = 7
        '
        '_descriptionTextBox1
        '
        Me._descriptionTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox1.Location = New System.Drawing.Point(26, 118)
        Me._descriptionTextBox1.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox1.Name = "_descriptionTextBox1"
        Me._descriptionTextBox1.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox1.TabIndex = 5
        '
        '_descriptionCheckBox3
        '
        Me._descriptionCheckBox3.AutoSize = True
        Me._descriptionCheckBox3.Location = New System.Drawing.Point(12, 78)
        Me._descriptionCheckBox3.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox3.Name = "_descriptionCheckBox3"
        Me._descriptionCheckBox3.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox3.TabIndex = 2
        Me._descriptionCheckBox3.Text = "設備図"
        Me._descriptionCheckBox3.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox2
        '
        Me._descriptionCheckBox2.AutoSize = True
        Me._descriptionCheckBox2.Location = New System.Drawing.Point(12, 55)
        Me._descriptionCheckBox2.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox2.Name = "_descriptionCheckBox2"
        Me._descriptionCheckBox2.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox2.TabIndex = 1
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
        Me._descriptionCheckBox1.Text = "仕上表"
        Me._descriptionCheckBox1.UseVisualStyleBackColor = True
        '
        '_descriptionHeaderLabel
        '
        Me._descriptionHeaderLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._descriptionHeaderLabel.BackColor = System.Drawing.SystemColors.Highlight
        Me._descriptionHeaderLabel.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._descriptionHeaderLabel.Location = New System.Drawing.Point(0, 10)
        Me._descriptionHeaderLabel.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._descriptionHeaderLabel.Name = "_descriptionHeaderLabel"
        Me._descriptionHeaderLabel.Padding = New System.Windows.Forms.Padding(3)
        Me._descriptionHeaderLabel.Size = New System.Drawing.Size(201, 18)
        Me._descriptionHeaderLabel.TabIndex = 69
        Me._descriptionHeaderLabel.Text = "記載図書 (全グループ共通)"
        '
        'UnitSoundWall
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(825, 727)
        Me.Controls.Add(Me._descriptionPanel)
        Me.Controls.Add(Me._workAreaPanel)
        Me.Name = "UnitSoundWall"
        Me.Text = "UnitSoundWallAndOpening"
        Me._workAreaPanel.ResumeLayout(False)
        Me._block8_3Panel.ResumeLayout(False)
        Me._block8_3Panel.PerformLayout()
        Me._wallIncidentalConditionGroupBox.ResumeLayout(False)
        Me._wallIncidentalConditionGroupBox.PerformLayout()
        Me._wallSpecGroupBox.ResumeLayout(False)
        Me._wallSpecGroupBox.PerformLayout()
        Me._descriptionPanel.ResumeLayout(False)
        Me._descriptionPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
    Friend WithEvents _wallRankGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox
    Friend WithEvents _block8_3Panel As System.Windows.Forms.Panel
    Friend WithEvents _wallNotApplicableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _wallSpecGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _headerLabel1 As System.Windows.Forms.Label
    Friend WithEvents _wallSpecCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _wallSpecCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _wallSpecCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _wallSpecCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _wallIncidentalConditionGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _wallIncidentalConditionCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _wallIncidentalConditionCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _wallIncidentalConditionCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _wallCredentialCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionPanel As System.Windows.Forms.Panel
    Friend WithEvents _descriptionLabel3 As System.Windows.Forms.Label
    Friend WithEvents _descriptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents _descriptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents _wallCredentialTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _wallCredentialLabel As System.Windows.Forms.Label
    Friend WithEvents _multiSelectableLabel1 As System.Windows.Forms.Label

End Class
End Namespace
