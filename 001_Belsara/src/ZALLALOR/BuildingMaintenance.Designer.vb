Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BuildingMaintenance
	Inherits ZALLALOR.BuildingWorkPageFormBase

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
		Me._workAreaPanel = New System.Windows.Forms.Panel()
		Me._rankGroupBox = New System.Windows.Forms.GroupBox()
		Me._rankCheckBox3 = New System.Windows.Forms.CheckBox()
		Me._rankCheckBox2 = New System.Windows.Forms.CheckBox()
		Me._rankCheckBox1 = New System.Windows.Forms.CheckBox()
		Me._displayItemHeaderLabel1 = New System.Windows.Forms.Label()
		Me._notApplicableCheckBox = New System.Windows.Forms.CheckBox()
		Me._blockRank3Panel = New System.Windows.Forms.Panel()
		Me._pipeRepairCheckBox1 = New System.Windows.Forms.CheckBox()
		Me._pipeRepairCheckBox2 = New System.Windows.Forms.CheckBox()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.Label11 = New System.Windows.Forms.Label()
		Me._headerLabel8 = New System.Windows.Forms.Label()
		Me._sidePipeCheckBox2 = New System.Windows.Forms.CheckBox()
		Me._sidePipeCheckBox1 = New System.Windows.Forms.CheckBox()
		Me.Label65 = New System.Windows.Forms.Label()
		Me.Label66 = New System.Windows.Forms.Label()
		Me._headerLabel7 = New System.Windows.Forms.Label()
		Me._blockMainPanel = New System.Windows.Forms.Panel()
		Me.Label8 = New System.Windows.Forms.Label()
		Me._pipePropertyCheckBox2 = New System.Windows.Forms.CheckBox()
		Me._pipePropertyCheckBox1 = New System.Windows.Forms.CheckBox()
		Me.Label64 = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me._inspectJointCheckBox = New System.Windows.Forms.CheckBox()
		Me._headerLabel5 = New System.Windows.Forms.Label()
		Me._headerLabel4 = New System.Windows.Forms.Label()
		Me._undergroundCheckBox = New System.Windows.Forms.CheckBox()
		Me._headerLabel3 = New System.Windows.Forms.Label()
		Me._headerLabel2 = New System.Windows.Forms.Label()
		Me._commonPipeCheckBox = New System.Windows.Forms.CheckBox()
		Me._headerLabel1 = New System.Windows.Forms.Label()
		Me.GroupBox39 = New System.Windows.Forms.GroupBox()
		Me._multiSelectableLabel2 = New System.Windows.Forms.Label()
		Me._pipeCleaningCheckBox1 = New System.Windows.Forms.CheckBox()
		Me._pipeCleaningCheckBox2 = New System.Windows.Forms.CheckBox()
		Me.Label62 = New System.Windows.Forms.Label()
		Me.Label61 = New System.Windows.Forms.Label()
		Me._descriptionPanel = New System.Windows.Forms.Panel()
		Me._descriptionCheckBox4 = New System.Windows.Forms.CheckBox()
		Me._descriptionCheckBox5 = New System.Windows.Forms.CheckBox()
		Me._descriptionCheckBox1 = New System.Windows.Forms.CheckBox()
		Me._descriptionCheckBox2 = New System.Windows.Forms.CheckBox()
		Me._descriptionCheckBox6 = New System.Windows.Forms.CheckBox()
		Me._descriptionLabel3 = New System.Windows.Forms.Label()
		Me._descriptionCheckBox3 = New System.Windows.Forms.CheckBox()
		Me._descriptionHeaderLabel = New System.Windows.Forms.Label()
		Me._descriptionTextBox1 = New System.Windows.Forms.TextBox()
		Me._descriptionLabel1 = New System.Windows.Forms.Label()
		Me._descriptionLabel2 = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me._descriptionTextBox2 = New System.Windows.Forms.TextBox()
		Me._descriptionTextBox3 = New System.Windows.Forms.TextBox()
		Me._workAreaPanel.SuspendLayout()
		Me._rankGroupBox.SuspendLayout()
		Me._blockRank3Panel.SuspendLayout()
		Me._blockMainPanel.SuspendLayout()
		Me.GroupBox39.SuspendLayout()
		Me._descriptionPanel.SuspendLayout()
		Me.SuspendLayout()
		'
		'_workAreaPanel
		'
		Me._workAreaPanel.AutoScroll = True
		Me._workAreaPanel.Controls.Add(Me._rankGroupBox)
		Me._workAreaPanel.Controls.Add(Me._displayItemHeaderLabel1)
		Me._workAreaPanel.Controls.Add(Me._notApplicableCheckBox)
		Me._workAreaPanel.Controls.Add(Me._blockRank3Panel)
		Me._workAreaPanel.Controls.Add(Me._blockMainPanel)
		Me._workAreaPanel.Location = New System.Drawing.Point(7, 7)
		Me._workAreaPanel.Name = "_workAreaPanel"
		Me._workAreaPanel.Size = New System.Drawing.Size(640, 662)
		Me._workAreaPanel.TabIndex = 184
		'
		'_rankGroupBox
		'
		Me._rankGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._rankGroupBox.Controls.Add(Me._rankCheckBox3)
		Me._rankGroupBox.Controls.Add(Me._rankCheckBox2)
		Me._rankGroupBox.Controls.Add(Me._rankCheckBox1)
		Me._rankGroupBox.Location = New System.Drawing.Point(13, 57)
		Me._rankGroupBox.Margin = New System.Windows.Forms.Padding(13, 10, 10, 3)
		Me._rankGroupBox.Name = "_rankGroupBox"
		Me._rankGroupBox.Size = New System.Drawing.Size(616, 42)
		Me._rankGroupBox.TabIndex = 223
		Me._rankGroupBox.TabStop = False
		Me._rankGroupBox.Text = "等級"
		'
		'_rankCheckBox3
		'
		Me._rankCheckBox3.AutoSize = True
		Me._rankCheckBox3.BackColor = System.Drawing.SystemColors.Control
		Me._rankCheckBox3.Location = New System.Drawing.Point(159, 18)
		Me._rankCheckBox3.Margin = New System.Windows.Forms.Padding(3, 13, 13, 3)
		Me._rankCheckBox3.Name = "_rankCheckBox3"
		Me._rankCheckBox3.Size = New System.Drawing.Size(56, 16)
		Me._rankCheckBox3.TabIndex = 116
		Me._rankCheckBox3.Tag = "1"
		Me._rankCheckBox3.Text = "等級１"
		Me._rankCheckBox3.UseVisualStyleBackColor = False
		'
		'_rankCheckBox2
		'
		Me._rankCheckBox2.AutoSize = True
		Me._rankCheckBox2.BackColor = System.Drawing.SystemColors.Control
		Me._rankCheckBox2.Location = New System.Drawing.Point(87, 18)
		Me._rankCheckBox2.Margin = New System.Windows.Forms.Padding(3, 13, 13, 3)
		Me._rankCheckBox2.Name = "_rankCheckBox2"
		Me._rankCheckBox2.Size = New System.Drawing.Size(56, 16)
		Me._rankCheckBox2.TabIndex = 114
		Me._rankCheckBox2.Tag = "2"
		Me._rankCheckBox2.Text = "等級２"
		Me._rankCheckBox2.UseVisualStyleBackColor = False
		'
		'_rankCheckBox1
		'
		Me._rankCheckBox1.AutoSize = True
		Me._rankCheckBox1.BackColor = System.Drawing.SystemColors.Control
		Me._rankCheckBox1.Location = New System.Drawing.Point(15, 18)
		Me._rankCheckBox1.Margin = New System.Windows.Forms.Padding(3, 13, 13, 3)
		Me._rankCheckBox1.Name = "_rankCheckBox1"
		Me._rankCheckBox1.Size = New System.Drawing.Size(56, 16)
		Me._rankCheckBox1.TabIndex = 113
		Me._rankCheckBox1.Tag = "3"
		Me._rankCheckBox1.Text = "等級３"
		Me._rankCheckBox1.UseVisualStyleBackColor = False
		'
		'_displayItemHeaderLabel1
		'
		Me._displayItemHeaderLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._displayItemHeaderLabel1.BackColor = System.Drawing.SystemColors.HotTrack
		Me._displayItemHeaderLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._displayItemHeaderLabel1.Location = New System.Drawing.Point(0, 0)
		Me._displayItemHeaderLabel1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
		Me._displayItemHeaderLabel1.Name = "_displayItemHeaderLabel1"
		Me._displayItemHeaderLabel1.Padding = New System.Windows.Forms.Padding(3)
		Me._displayItemHeaderLabel1.Size = New System.Drawing.Size(640, 18)
		Me._displayItemHeaderLabel1.TabIndex = 222
		Me._displayItemHeaderLabel1.Text = "4-2 維持管理対策等級 (共用配管)"
		'
		'_notApplicableCheckBox
		'
		Me._notApplicableCheckBox.AutoSize = True
		Me._notApplicableCheckBox.BackColor = System.Drawing.SystemColors.Control
		Me._notApplicableCheckBox.Location = New System.Drawing.Point(13, 28)
		Me._notApplicableCheckBox.Margin = New System.Windows.Forms.Padding(13, 10, 13, 3)
		Me._notApplicableCheckBox.Name = "_notApplicableCheckBox"
		Me._notApplicableCheckBox.Size = New System.Drawing.Size(67, 16)
		Me._notApplicableCheckBox.TabIndex = 221
		Me._notApplicableCheckBox.Text = "該当なし"
		Me._notApplicableCheckBox.UseVisualStyleBackColor = False
		'
		'_blockRank3Panel
		'
		Me._blockRank3Panel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._blockRank3Panel.Controls.Add(Me._pipeRepairCheckBox1)
		Me._blockRank3Panel.Controls.Add(Me._pipeRepairCheckBox2)
		Me._blockRank3Panel.Controls.Add(Me.Label10)
		Me._blockRank3Panel.Controls.Add(Me.Label11)
		Me._blockRank3Panel.Controls.Add(Me._headerLabel8)
		Me._blockRank3Panel.Controls.Add(Me._sidePipeCheckBox2)
		Me._blockRank3Panel.Controls.Add(Me._sidePipeCheckBox1)
		Me._blockRank3Panel.Controls.Add(Me.Label65)
		Me._blockRank3Panel.Controls.Add(Me.Label66)
		Me._blockRank3Panel.Controls.Add(Me._headerLabel7)
		Me._blockRank3Panel.Location = New System.Drawing.Point(0, 498)
		Me._blockRank3Panel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
		Me._blockRank3Panel.Name = "_blockRank3Panel"
		Me._blockRank3Panel.Size = New System.Drawing.Size(640, 155)
		Me._blockRank3Panel.TabIndex = 184
		'
		'_pipeRepairCheckBox1
		'
		Me._pipeRepairCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._pipeRepairCheckBox1.AutoEllipsis = True
		Me._pipeRepairCheckBox1.BackColor = System.Drawing.SystemColors.Control
		Me._pipeRepairCheckBox1.Location = New System.Drawing.Point(111, 109)
		Me._pipeRepairCheckBox1.Margin = New System.Windows.Forms.Padding(13, 10, 3, 3)
		Me._pipeRepairCheckBox1.Name = "_pipeRepairCheckBox1"
		Me._pipeRepairCheckBox1.Size = New System.Drawing.Size(519, 16)
		Me._pipeRepairCheckBox1.TabIndex = 263
		Me._pipeRepairCheckBox1.Text = "専用部分に立ち入らないで補修できる位置に露出又は補修可能な開口を持つＰＳに設置"
		Me._pipeRepairCheckBox1.UseVisualStyleBackColor = False
		'
		'_pipeRepairCheckBox2
		'
		Me._pipeRepairCheckBox2.AutoSize = True
		Me._pipeRepairCheckBox2.BackColor = System.Drawing.SystemColors.Control
		Me._pipeRepairCheckBox2.Location = New System.Drawing.Point(111, 133)
		Me._pipeRepairCheckBox2.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
		Me._pipeRepairCheckBox2.Name = "_pipeRepairCheckBox2"
		Me._pipeRepairCheckBox2.Size = New System.Drawing.Size(288, 16)
		Me._pipeRepairCheckBox2.TabIndex = 264
		Me._pipeRepairCheckBox2.Text = "構造躯体及び仕上材に影響を及ぼすことなく補修できる"
		Me._pipeRepairCheckBox2.UseVisualStyleBackColor = False
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.Location = New System.Drawing.Point(26, 134)
		Me.Label10.Margin = New System.Windows.Forms.Padding(26, 10, 3, 0)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(59, 12)
		Me.Label10.TabIndex = 262
		Me.Label10.Text = "補修措置："
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.Location = New System.Drawing.Point(26, 110)
		Me.Label11.Margin = New System.Windows.Forms.Padding(26, 10, 3, 0)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(59, 12)
		Me.Label11.TabIndex = 261
		Me.Label11.Text = "設置位置："
		'
		'_headerLabel8
		'
		Me._headerLabel8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._headerLabel8.BackColor = System.Drawing.SystemColors.Highlight
		Me._headerLabel8.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._headerLabel8.Location = New System.Drawing.Point(13, 81)
		Me._headerLabel8.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
		Me._headerLabel8.Name = "_headerLabel8"
		Me._headerLabel8.Padding = New System.Windows.Forms.Padding(3)
		Me._headerLabel8.Size = New System.Drawing.Size(616, 18)
		Me._headerLabel8.TabIndex = 260
		Me._headerLabel8.Text = "配管補修の措置"
		'
		'_sidePipeCheckBox2
		'
		Me._sidePipeCheckBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._sidePipeCheckBox2.BackColor = System.Drawing.SystemColors.Control
		Me._sidePipeCheckBox2.Location = New System.Drawing.Point(111, 52)
		Me._sidePipeCheckBox2.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
		Me._sidePipeCheckBox2.Name = "_sidePipeCheckBox2"
		Me._sidePipeCheckBox2.Size = New System.Drawing.Size(519, 16)
		Me._sidePipeCheckBox2.TabIndex = 259
		Me._sidePipeCheckBox2.Text = "人通孔その他人が到達できる経路が設けられている"
		Me._sidePipeCheckBox2.UseVisualStyleBackColor = False
		'
		'_sidePipeCheckBox1
		'
		Me._sidePipeCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._sidePipeCheckBox1.AutoEllipsis = True
		Me._sidePipeCheckBox1.BackColor = System.Drawing.SystemColors.Control
		Me._sidePipeCheckBox1.Location = New System.Drawing.Point(111, 28)
		Me._sidePipeCheckBox1.Margin = New System.Windows.Forms.Padding(13, 10, 3, 3)
		Me._sidePipeCheckBox1.Name = "_sidePipeCheckBox1"
		Me._sidePipeCheckBox1.Size = New System.Drawing.Size(519, 16)
		Me._sidePipeCheckBox1.TabIndex = 258
		Me._sidePipeCheckBox1.Text = "給水管、排水管、給湯管及びガス管の横主管が共用部分に設けられている"
		Me._sidePipeCheckBox1.UseVisualStyleBackColor = False
		'
		'Label65
		'
		Me.Label65.AutoSize = True
		Me.Label65.Location = New System.Drawing.Point(26, 53)
		Me.Label65.Name = "Label65"
		Me.Label65.Size = New System.Drawing.Size(59, 12)
		Me.Label65.TabIndex = 257
		Me.Label65.Text = "到達経路："
		'
		'Label66
		'
		Me.Label66.AutoSize = True
		Me.Label66.Location = New System.Drawing.Point(26, 29)
		Me.Label66.Name = "Label66"
		Me.Label66.Size = New System.Drawing.Size(59, 12)
		Me.Label66.TabIndex = 256
		Me.Label66.Text = "設置位置："
		'
		'_headerLabel7
		'
		Me._headerLabel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._headerLabel7.BackColor = System.Drawing.SystemColors.Highlight
		Me._headerLabel7.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._headerLabel7.Location = New System.Drawing.Point(13, 0)
		Me._headerLabel7.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
		Me._headerLabel7.Name = "_headerLabel7"
		Me._headerLabel7.Padding = New System.Windows.Forms.Padding(3)
		Me._headerLabel7.Size = New System.Drawing.Size(616, 18)
		Me._headerLabel7.TabIndex = 255
		Me._headerLabel7.Text = "横主管の設置位置"
		'
		'_blockMainPanel
		'
		Me._blockMainPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._blockMainPanel.Controls.Add(Me.Label8)
		Me._blockMainPanel.Controls.Add(Me._pipePropertyCheckBox2)
		Me._blockMainPanel.Controls.Add(Me._pipePropertyCheckBox1)
		Me._blockMainPanel.Controls.Add(Me.Label64)
		Me._blockMainPanel.Controls.Add(Me.Label7)
		Me._blockMainPanel.Controls.Add(Me._inspectJointCheckBox)
		Me._blockMainPanel.Controls.Add(Me._headerLabel5)
		Me._blockMainPanel.Controls.Add(Me._headerLabel4)
		Me._blockMainPanel.Controls.Add(Me._undergroundCheckBox)
		Me._blockMainPanel.Controls.Add(Me._headerLabel3)
		Me._blockMainPanel.Controls.Add(Me._headerLabel2)
		Me._blockMainPanel.Controls.Add(Me._commonPipeCheckBox)
		Me._blockMainPanel.Controls.Add(Me._headerLabel1)
		Me._blockMainPanel.Controls.Add(Me.GroupBox39)
		Me._blockMainPanel.Location = New System.Drawing.Point(0, 102)
		Me._blockMainPanel.Margin = New System.Windows.Forms.Padding(0)
		Me._blockMainPanel.Name = "_blockMainPanel"
		Me._blockMainPanel.Size = New System.Drawing.Size(640, 370)
		Me._blockMainPanel.TabIndex = 182
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.Location = New System.Drawing.Point(26, 349)
		Me.Label8.Margin = New System.Windows.Forms.Padding(26, 0, 3, 0)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(59, 12)
		Me.Label8.TabIndex = 239
		Me.Label8.Text = "設置状態："
		'
		'_pipePropertyCheckBox2
		'
		Me._pipePropertyCheckBox2.AutoSize = True
		Me._pipePropertyCheckBox2.BackColor = System.Drawing.SystemColors.Control
		Me._pipePropertyCheckBox2.Location = New System.Drawing.Point(111, 348)
		Me._pipePropertyCheckBox2.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
		Me._pipePropertyCheckBox2.Name = "_pipePropertyCheckBox2"
		Me._pipePropertyCheckBox2.Size = New System.Drawing.Size(187, 16)
		Me._pipePropertyCheckBox2.TabIndex = 238
		Me._pipePropertyCheckBox2.Text = "たわみ、抜け等が生じないよう設置"
		Me._pipePropertyCheckBox2.UseVisualStyleBackColor = False
		'
		'_pipePropertyCheckBox1
		'
		Me._pipePropertyCheckBox1.AutoSize = True
		Me._pipePropertyCheckBox1.BackColor = System.Drawing.SystemColors.Control
		Me._pipePropertyCheckBox1.Location = New System.Drawing.Point(111, 324)
		Me._pipePropertyCheckBox1.Margin = New System.Windows.Forms.Padding(13, 10, 3, 3)
		Me._pipePropertyCheckBox1.Name = "_pipePropertyCheckBox1"
		Me._pipePropertyCheckBox1.Size = New System.Drawing.Size(157, 16)
		Me._pipePropertyCheckBox1.TabIndex = 237
		Me._pipePropertyCheckBox1.Text = "排水管の内面が平滑である"
		Me._pipePropertyCheckBox1.UseVisualStyleBackColor = False
		'
		'Label64
		'
		Me.Label64.AutoSize = True
		Me.Label64.Location = New System.Drawing.Point(26, 325)
		Me.Label64.Margin = New System.Windows.Forms.Padding(26, 0, 3, 0)
		Me.Label64.Name = "Label64"
		Me.Label64.Size = New System.Drawing.Size(69, 12)
		Me.Label64.TabIndex = 236
		Me.Label64.Text = "内面の仕様："
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.Location = New System.Drawing.Point(26, 268)
		Me.Label7.Margin = New System.Windows.Forms.Padding(26, 0, 3, 0)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(141, 12)
		Me.Label7.TabIndex = 235
		Me.Label7.Text = "主要接合部等の点検措置："
		'
		'_inspectJointCheckBox
		'
		Me._inspectJointCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._inspectJointCheckBox.AutoEllipsis = True
		Me._inspectJointCheckBox.BackColor = System.Drawing.SystemColors.Control
		Me._inspectJointCheckBox.Location = New System.Drawing.Point(174, 267)
		Me._inspectJointCheckBox.Margin = New System.Windows.Forms.Padding(13, 10, 3, 3)
		Me._inspectJointCheckBox.Name = "_inspectJointCheckBox"
		Me._inspectJointCheckBox.Size = New System.Drawing.Size(456, 16)
		Me._inspectJointCheckBox.TabIndex = 234
		Me._inspectJointCheckBox.Text = "給水管、排水管、給湯管及びガス管の主要接合部等の点検措置等の確保"
		Me._inspectJointCheckBox.UseVisualStyleBackColor = False
		'
		'_headerLabel5
		'
		Me._headerLabel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._headerLabel5.BackColor = System.Drawing.SystemColors.Highlight
		Me._headerLabel5.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._headerLabel5.Location = New System.Drawing.Point(13, 296)
		Me._headerLabel5.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
		Me._headerLabel5.Name = "_headerLabel5"
		Me._headerLabel5.Padding = New System.Windows.Forms.Padding(3)
		Me._headerLabel5.Size = New System.Drawing.Size(616, 18)
		Me._headerLabel5.TabIndex = 233
		Me._headerLabel5.Text = "排水管の性状等"
		'
		'_headerLabel4
		'
		Me._headerLabel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._headerLabel4.BackColor = System.Drawing.SystemColors.Highlight
		Me._headerLabel4.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._headerLabel4.Location = New System.Drawing.Point(13, 239)
		Me._headerLabel4.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
		Me._headerLabel4.Name = "_headerLabel4"
		Me._headerLabel4.Padding = New System.Windows.Forms.Padding(3)
		Me._headerLabel4.Size = New System.Drawing.Size(616, 18)
		Me._headerLabel4.TabIndex = 232
		Me._headerLabel4.Text = "配管点検口"
		'
		'_undergroundCheckBox
		'
		Me._undergroundCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._undergroundCheckBox.AutoSize = True
		Me._undergroundCheckBox.BackColor = System.Drawing.SystemColors.Control
		Me._undergroundCheckBox.Location = New System.Drawing.Point(26, 93)
		Me._undergroundCheckBox.Margin = New System.Windows.Forms.Padding(13, 10, 3, 3)
		Me._undergroundCheckBox.Name = "_undergroundCheckBox"
		Me._undergroundCheckBox.Size = New System.Drawing.Size(165, 16)
		Me._undergroundCheckBox.TabIndex = 230
		Me._undergroundCheckBox.Text = "配管上のコンクリート打設無し"
		Me._undergroundCheckBox.UseVisualStyleBackColor = False
		'
		'_headerLabel3
		'
		Me._headerLabel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._headerLabel3.BackColor = System.Drawing.SystemColors.Highlight
		Me._headerLabel3.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._headerLabel3.Location = New System.Drawing.Point(13, 122)
		Me._headerLabel3.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
		Me._headerLabel3.Name = "_headerLabel3"
		Me._headerLabel3.Padding = New System.Windows.Forms.Padding(3)
		Me._headerLabel3.Size = New System.Drawing.Size(616, 18)
		Me._headerLabel3.TabIndex = 226
		Me._headerLabel3.Text = "共用排水管"
		'
		'_headerLabel2
		'
		Me._headerLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._headerLabel2.BackColor = System.Drawing.SystemColors.Highlight
		Me._headerLabel2.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._headerLabel2.Location = New System.Drawing.Point(13, 65)
		Me._headerLabel2.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
		Me._headerLabel2.Name = "_headerLabel2"
		Me._headerLabel2.Padding = New System.Windows.Forms.Padding(3)
		Me._headerLabel2.Size = New System.Drawing.Size(616, 18)
		Me._headerLabel2.TabIndex = 223
		Me._headerLabel2.Text = "地中埋設管"
		'
		'_commonPipeCheckBox
		'
		Me._commonPipeCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._commonPipeCheckBox.AutoSize = True
		Me._commonPipeCheckBox.BackColor = System.Drawing.SystemColors.Control
		Me._commonPipeCheckBox.Location = New System.Drawing.Point(26, 36)
		Me._commonPipeCheckBox.Margin = New System.Windows.Forms.Padding(13, 8, 3, 3)
		Me._commonPipeCheckBox.Name = "_commonPipeCheckBox"
		Me._commonPipeCheckBox.Size = New System.Drawing.Size(339, 16)
		Me._commonPipeCheckBox.TabIndex = 221
		Me._commonPipeCheckBox.Text = "コンクリート内への埋め込み無し(モルタル、コンクリートブロックを含む)"
		Me._commonPipeCheckBox.UseVisualStyleBackColor = False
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
		Me._headerLabel1.Size = New System.Drawing.Size(616, 18)
		Me._headerLabel1.TabIndex = 219
		Me._headerLabel1.Text = "共用配管"
		'
		'GroupBox39
		'
		Me.GroupBox39.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.GroupBox39.Controls.Add(Me._multiSelectableLabel2)
		Me.GroupBox39.Controls.Add(Me._pipeCleaningCheckBox1)
		Me.GroupBox39.Controls.Add(Me._pipeCleaningCheckBox2)
		Me.GroupBox39.Controls.Add(Me.Label62)
		Me.GroupBox39.Controls.Add(Me.Label61)
		Me.GroupBox39.Location = New System.Drawing.Point(26, 150)
		Me.GroupBox39.Margin = New System.Windows.Forms.Padding(26, 10, 10, 3)
		Me.GroupBox39.Name = "GroupBox39"
		Me.GroupBox39.Size = New System.Drawing.Size(603, 76)
		Me.GroupBox39.TabIndex = 209
		Me.GroupBox39.TabStop = False
		Me.GroupBox39.Text = "排水管の清掃措置"
		'
		'_multiSelectableLabel2
		'
		Me._multiSelectableLabel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._multiSelectableLabel2.BackColor = System.Drawing.Color.Green
		Me._multiSelectableLabel2.ForeColor = System.Drawing.Color.White
		Me._multiSelectableLabel2.Location = New System.Drawing.Point(456, 0)
		Me._multiSelectableLabel2.Margin = New System.Windows.Forms.Padding(3, 0, 8, 0)
		Me._multiSelectableLabel2.Name = "_multiSelectableLabel2"
		Me._multiSelectableLabel2.Size = New System.Drawing.Size(136, 16)
		Me._multiSelectableLabel2.TabIndex = 240
		Me._multiSelectableLabel2.Text = "全ての基準に適合すること"
		Me._multiSelectableLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'_pipeCleaningCheckBox1
		'
		Me._pipeCleaningCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._pipeCleaningCheckBox1.AutoEllipsis = True
		Me._pipeCleaningCheckBox1.BackColor = System.Drawing.SystemColors.Control
		Me._pipeCleaningCheckBox1.Location = New System.Drawing.Point(148, 23)
		Me._pipeCleaningCheckBox1.Margin = New System.Windows.Forms.Padding(13, 8, 3, 3)
		Me._pipeCleaningCheckBox1.Name = "_pipeCleaningCheckBox1"
		Me._pipeCleaningCheckBox1.Size = New System.Drawing.Size(449, 16)
		Me._pipeCleaningCheckBox1.TabIndex = 239
		Me._pipeCleaningCheckBox1.Text = "屋上階又は最上階、最下階及び3階以内おきの中間階又は15ｍ以内毎に設置"
		Me._pipeCleaningCheckBox1.UseVisualStyleBackColor = False
		'
		'_pipeCleaningCheckBox2
		'
		Me._pipeCleaningCheckBox2.AutoSize = True
		Me._pipeCleaningCheckBox2.BackColor = System.Drawing.SystemColors.Control
		Me._pipeCleaningCheckBox2.Location = New System.Drawing.Point(148, 47)
		Me._pipeCleaningCheckBox2.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
		Me._pipeCleaningCheckBox2.Name = "_pipeCleaningCheckBox2"
		Me._pipeCleaningCheckBox2.Size = New System.Drawing.Size(276, 16)
		Me._pipeCleaningCheckBox2.TabIndex = 238
		Me._pipeCleaningCheckBox2.Text = "15ｍ以内毎に設置（清掃に支障が生じる場合を除く）"
		Me._pipeCleaningCheckBox2.UseVisualStyleBackColor = False
		'
		'Label62
		'
		Me.Label62.AutoSize = True
		Me.Label62.Location = New System.Drawing.Point(16, 48)
		Me.Label62.Name = "Label62"
		Me.Label62.Size = New System.Drawing.Size(93, 12)
		Me.Label62.TabIndex = 237
		Me.Label62.Text = "横主管の掃除口："
		'
		'Label61
		'
		Me.Label61.AutoSize = True
		Me.Label61.Location = New System.Drawing.Point(16, 24)
		Me.Label61.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
		Me.Label61.Name = "Label61"
		Me.Label61.Size = New System.Drawing.Size(105, 12)
		Me.Label61.TabIndex = 236
		Me.Label61.Text = "共用立管の掃除口："
		'
		'_descriptionPanel
		'
		Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox4)
		Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox5)
		Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox1)
		Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox2)
		Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox6)
		Me._descriptionPanel.Controls.Add(Me._descriptionLabel3)
		Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox3)
		Me._descriptionPanel.Controls.Add(Me._descriptionHeaderLabel)
		Me._descriptionPanel.Controls.Add(Me._descriptionTextBox1)
		Me._descriptionPanel.Controls.Add(Me._descriptionLabel1)
		Me._descriptionPanel.Controls.Add(Me._descriptionLabel2)
		Me._descriptionPanel.Controls.Add(Me.Label6)
		Me._descriptionPanel.Controls.Add(Me._descriptionTextBox2)
		Me._descriptionPanel.Controls.Add(Me._descriptionTextBox3)
		Me._descriptionPanel.Location = New System.Drawing.Point(650, 7)
		Me._descriptionPanel.Margin = New System.Windows.Forms.Padding(0)
		Me._descriptionPanel.Name = "_descriptionPanel"
		Me._descriptionPanel.Size = New System.Drawing.Size(201, 178)
		Me._descriptionPanel.TabIndex = 185
		'
		'_descriptionCheckBox4
		'
		Me._descriptionCheckBox4.AutoSize = True
		Me._descriptionCheckBox4.Location = New System.Drawing.Point(87, 55)
		Me._descriptionCheckBox4.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
		Me._descriptionCheckBox4.Name = "_descriptionCheckBox4"
		Me._descriptionCheckBox4.Size = New System.Drawing.Size(60, 16)
		Me._descriptionCheckBox4.TabIndex = 3
		Me._descriptionCheckBox4.Text = "矩計図"
		Me._descriptionCheckBox4.UseVisualStyleBackColor = True
		'
		'_descriptionCheckBox5
		'
		Me._descriptionCheckBox5.AutoSize = True
		Me._descriptionCheckBox5.Location = New System.Drawing.Point(12, 77)
		Me._descriptionCheckBox5.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
		Me._descriptionCheckBox5.Name = "_descriptionCheckBox5"
		Me._descriptionCheckBox5.Size = New System.Drawing.Size(60, 16)
		Me._descriptionCheckBox5.TabIndex = 4
		Me._descriptionCheckBox5.Text = "構造図"
		Me._descriptionCheckBox5.UseVisualStyleBackColor = True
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
		Me._descriptionCheckBox2.Text = "配置図"
		Me._descriptionCheckBox2.UseVisualStyleBackColor = True
		'
		'_descriptionCheckBox6
		'
		Me._descriptionCheckBox6.AutoSize = True
		Me._descriptionCheckBox6.Location = New System.Drawing.Point(87, 77)
		Me._descriptionCheckBox6.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
		Me._descriptionCheckBox6.Name = "_descriptionCheckBox6"
		Me._descriptionCheckBox6.Size = New System.Drawing.Size(60, 16)
		Me._descriptionCheckBox6.TabIndex = 5
		Me._descriptionCheckBox6.Text = "設備図"
		Me._descriptionCheckBox6.UseVisualStyleBackColor = True
		'
		'_descriptionLabel3
		'
		Me._descriptionLabel3.AutoSize = True
		Me._descriptionLabel3.Location = New System.Drawing.Point(63, 152)
		Me._descriptionLabel3.Name = "_descriptionLabel3"
		Me._descriptionLabel3.Size = New System.Drawing.Size(13, 12)
		Me._descriptionLabel3.TabIndex = 11
		Me._descriptionLabel3.Text = "3."
		'
		'_descriptionCheckBox3
		'
		Me._descriptionCheckBox3.AutoSize = True
		Me._descriptionCheckBox3.Location = New System.Drawing.Point(12, 55)
		Me._descriptionCheckBox3.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
		Me._descriptionCheckBox3.Name = "_descriptionCheckBox3"
		Me._descriptionCheckBox3.Size = New System.Drawing.Size(60, 16)
		Me._descriptionCheckBox3.TabIndex = 2
		Me._descriptionCheckBox3.Text = "平面図"
		Me._descriptionCheckBox3.UseVisualStyleBackColor = True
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
		Me._descriptionHeaderLabel.Text = "記載図書"
		'
		'_descriptionTextBox1
		'
		Me._descriptionTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
		Me._descriptionTextBox1.Location = New System.Drawing.Point(79, 99)
		Me._descriptionTextBox1.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
		Me._descriptionTextBox1.Name = "_descriptionTextBox1"
		Me._descriptionTextBox1.Size = New System.Drawing.Size(80, 19)
		Me._descriptionTextBox1.TabIndex = 8
		'
		'_descriptionLabel1
		'
		Me._descriptionLabel1.AutoSize = True
		Me._descriptionLabel1.Location = New System.Drawing.Point(12, 102)
		Me._descriptionLabel1.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
		Me._descriptionLabel1.Name = "_descriptionLabel1"
		Me._descriptionLabel1.Size = New System.Drawing.Size(36, 12)
		Me._descriptionLabel1.TabIndex = 6
		Me._descriptionLabel1.Text = "その他"
		'
		'_descriptionLabel2
		'
		Me._descriptionLabel2.AutoSize = True
		Me._descriptionLabel2.Location = New System.Drawing.Point(63, 127)
		Me._descriptionLabel2.Name = "_descriptionLabel2"
		Me._descriptionLabel2.Size = New System.Drawing.Size(13, 12)
		Me._descriptionLabel2.TabIndex = 9
		Me._descriptionLabel2.Text = "2."
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.Location = New System.Drawing.Point(63, 102)
		Me.Label6.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(13, 12)
		Me.Label6.TabIndex = 7
		Me.Label6.Text = "1."
		'
		'_descriptionTextBox2
		'
		Me._descriptionTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
		Me._descriptionTextBox2.Location = New System.Drawing.Point(79, 124)
		Me._descriptionTextBox2.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
		Me._descriptionTextBox2.Name = "_descriptionTextBox2"
		Me._descriptionTextBox2.Size = New System.Drawing.Size(80, 19)
		Me._descriptionTextBox2.TabIndex = 10
		'
		'_descriptionTextBox3
		'
		Me._descriptionTextBox3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
		Me._descriptionTextBox3.Location = New System.Drawing.Point(79, 149)
		Me._descriptionTextBox3.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
		Me._descriptionTextBox3.Name = "_descriptionTextBox3"
		Me._descriptionTextBox3.Size = New System.Drawing.Size(80, 19)
		Me._descriptionTextBox3.TabIndex = 12
		'
		'BuildingMaintenance
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(860, 864)
		Me.Controls.Add(Me._descriptionPanel)
		Me.Controls.Add(Me._workAreaPanel)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
		Me.Name = "BuildingMaintenance"
		Me.Text = "BuildingMaintenance"
		Me._workAreaPanel.ResumeLayout(False)
		Me._workAreaPanel.PerformLayout()
		Me._rankGroupBox.ResumeLayout(False)
		Me._rankGroupBox.PerformLayout()
		Me._blockRank3Panel.ResumeLayout(False)
		Me._blockRank3Panel.PerformLayout()
		Me._blockMainPanel.ResumeLayout(False)
		Me._blockMainPanel.PerformLayout()
		Me.GroupBox39.ResumeLayout(False)
		Me.GroupBox39.PerformLayout()
		Me._descriptionPanel.ResumeLayout(False)
		Me._descriptionPanel.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
    Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
	Friend WithEvents _blockMainPanel As System.Windows.Forms.Panel
    Friend WithEvents GroupBox39 As System.Windows.Forms.GroupBox
    Friend WithEvents _headerLabel1 As System.Windows.Forms.Label
    Friend WithEvents _undergroundCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel3 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel2 As System.Windows.Forms.Label
    Friend WithEvents _commonPipeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _pipeCleaningCheckBox1 As System.Windows.Forms.CheckBox
	Friend WithEvents _pipeCleaningCheckBox2 As System.Windows.Forms.CheckBox
	Friend WithEvents Label62 As System.Windows.Forms.Label
	Friend WithEvents Label61 As System.Windows.Forms.Label
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents _inspectJointCheckBox As System.Windows.Forms.CheckBox
	Friend WithEvents _headerLabel5 As System.Windows.Forms.Label
	Friend WithEvents _headerLabel4 As System.Windows.Forms.Label
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents _pipePropertyCheckBox2 As System.Windows.Forms.CheckBox
	Friend WithEvents _pipePropertyCheckBox1 As System.Windows.Forms.CheckBox
	Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents _blockRank3Panel As System.Windows.Forms.Panel
    Friend WithEvents _pipeRepairCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _pipeRepairCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel8 As System.Windows.Forms.Label
    Friend WithEvents _sidePipeCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _sidePipeCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel7 As System.Windows.Forms.Label
    Friend WithEvents _rankGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _rankCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _rankCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _rankCheckBox1 As System.Windows.Forms.CheckBox
	Friend WithEvents _displayItemHeaderLabel1 As System.Windows.Forms.Label
	Friend WithEvents _notApplicableCheckBox As System.Windows.Forms.CheckBox
	Friend WithEvents _descriptionPanel As System.Windows.Forms.Panel
	Friend WithEvents _descriptionCheckBox1 As System.Windows.Forms.CheckBox
	Friend WithEvents _descriptionCheckBox2 As System.Windows.Forms.CheckBox
	Friend WithEvents _descriptionCheckBox4 As System.Windows.Forms.CheckBox
	Friend WithEvents _descriptionCheckBox5 As System.Windows.Forms.CheckBox
	Friend WithEvents _descriptionCheckBox6 As System.Windows.Forms.CheckBox
	Friend WithEvents _descriptionLabel3 As System.Windows.Forms.Label
	Friend WithEvents _descriptionCheckBox3 As System.Windows.Forms.CheckBox
	Friend WithEvents _descriptionHeaderLabel As System.Windows.Forms.Label
	Friend WithEvents _descriptionTextBox1 As System.Windows.Forms.TextBox
	Friend WithEvents _descriptionLabel1 As System.Windows.Forms.Label
	Friend WithEvents _descriptionLabel2 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents _descriptionTextBox2 As System.Windows.Forms.TextBox
	Friend WithEvents _descriptionTextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents _multiSelectableLabel2 As System.Windows.Forms.Label

End Class
End Namespace
