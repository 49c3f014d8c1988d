Namespace ZALLALOR
Partial Public Class BuildingStructDetail
    Inherits BuildingWorkPageFormBase

    '注意: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'GroupBox2
        '
        Me.GroupBox2.Text = "1-2"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(16, 20)
        Me.Label45.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(65, 12)
        Me.Label45.TabIndex = 359
        Me.Label45.Text = "評価対象外"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label44)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(26, 56)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(13, 10, 10, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(604, 44)
        Me.GroupBox1.TabIndex = 235
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "1-1"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(16, 20)
        Me.Label44.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(65, 12)
        Me.Label44.TabIndex = 359
        Me.Label44.Text = "評価対象外"
        '
        '_displayItemHeaderLabel2
        '
        Me._displayItemHeaderLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._displayItemHeaderLabel2.BackColor = System.Drawing.SystemColors.HotTrack
        Me._displayItemHeaderLabel2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._displayItemHeaderLabel2.Location = New System.Drawing.Point(0, 0)
        Me._displayItemHeaderLabel2.Margin = New System.Windows.Forms.Padding(0)
        Me._displayItemHeaderLabel2.Name = "_displayItemHeaderLabel2"
        Me._displayItemHeaderLabel2.Padding = New System.Windows.Forms.Padding(3)
        Me._displayItemHeaderLabel2.Size = New System.Drawing.Size(640, 18)
        Me._displayItemHeaderLabel2.TabIndex = 133
        Me._displayItemHeaderLabel2.Text = "1-1～1-5 構造の安定"
        '
        '_isolationH12SubCheckBox2
        '
        Me._isolationH12SubCheckBox2.AutoSize = True
        Me._isolationH12SubCheckBox2.Location = New System.Drawing.Point(187, 216)
        Me._isolationH12SubCheckBox2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._isolationH12SubCheckBox2.Name = "_isolationH12SubCheckBox2"
        Me._isolationH12SubCheckBox2.Size = New System.Drawing.Size(55, 16)
        Me._isolationH12SubCheckBox2.TabIndex = 234
        Me._isolationH12SubCheckBox2.Text = "その他"
        Me._isolationH12SubCheckBox2.UseVisualStyleBackColor = False
        '
        '_headerLabel0
        '
        Me._headerLabel0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel0.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel0.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel0.Location = New System.Drawing.Point(14, 28)
        Me._headerLabel0.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._headerLabel0.Name = "_headerLabel0"
        Me._headerLabel0.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel0.Size = New System.Drawing.Size(616, 18)
        Me._headerLabel0.TabIndex = 230
        Me._headerLabel0.Text = "1-1、1-2"
        '
        '_headerLabel1
        '
        Me._headerLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel1.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel1.Location = New System.Drawing.Point(14, 165)
        Me._headerLabel1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._headerLabel1.Name = "_headerLabel1"
        Me._headerLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel1.Size = New System.Drawing.Size(616, 18)
        Me._headerLabel1.TabIndex = 230
        Me._headerLabel1.Text = "1-3　免震建築物"
        '
        '_isolationDocumentCheckBox
        '
        Me._isolationDocumentCheckBox.AutoSize = True
        Me._isolationDocumentCheckBox.Location = New System.Drawing.Point(27, 238)
        Me._isolationDocumentCheckBox.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._isolationDocumentCheckBox.Name = "_isolationDocumentCheckBox"
        Me._isolationDocumentCheckBox.Size = New System.Drawing.Size(286, 16)
        Me._isolationDocumentCheckBox.TabIndex = 233
        Me._isolationDocumentCheckBox.Text = "免震層及び免震材料の維持管理に関する図書の作成"
        Me._isolationDocumentCheckBox.UseVisualStyleBackColor = False
        '
        '_isolationH12CheckBox
        '
        Me._isolationH12CheckBox.AutoSize = True
        Me._isolationH12CheckBox.Location = New System.Drawing.Point(27, 194)
        Me._isolationH12CheckBox.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._isolationH12CheckBox.Name = "_isolationH12CheckBox"
        Me._isolationH12CheckBox.Size = New System.Drawing.Size(315, 16)
        Me._isolationH12CheckBox.TabIndex = 231
        Me._isolationH12CheckBox.Text = "平成12年建設省告示第2009号第1第3号による免震建築物"
        Me._isolationH12CheckBox.UseVisualStyleBackColor = False
        '
        '_isolationH12SubCheckBox1
        '
        Me._isolationH12SubCheckBox1.AutoSize = True
        Me._isolationH12SubCheckBox1.Location = New System.Drawing.Point(53, 216)
        Me._isolationH12SubCheckBox1.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._isolationH12SubCheckBox1.Name = "_isolationH12SubCheckBox1"
        Me._isolationH12SubCheckBox1.Size = New System.Drawing.Size(118, 16)
        Me._isolationH12SubCheckBox1.TabIndex = 232
        Me._isolationH12SubCheckBox1.Text = "大臣認定書の活用"
        Me._isolationH12SubCheckBox1.UseVisualStyleBackColor = False
        '
        '_blockOtherCalcMethodPanel
        '
        Me._blockOtherCalcMethodPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockOtherCalcMethodPanel.Controls.Add(Me.Label24)
        Me._blockOtherCalcMethodPanel.Controls.Add(Me._otherCalcMethodMinisterCheckBox)
        Me._blockOtherCalcMethodPanel.Controls.Add(Me._otherCalcMethodCheckBox5)
        Me._blockOtherCalcMethodPanel.Controls.Add(Me._otherCalcMethodCheckBox4)
        Me._blockOtherCalcMethodPanel.Controls.Add(Me._otherCalcMethodCheckBox3)
        Me._blockOtherCalcMethodPanel.Controls.Add(Me._otherCalcMethodCheckBox2)
        Me._blockOtherCalcMethodPanel.Controls.Add(Me._otherCalcMethodCheckBox1)
        Me._blockOtherCalcMethodPanel.Controls.Add(Me._headerLabel6)
        Me._blockOtherCalcMethodPanel.Location = New System.Drawing.Point(0, 1477)
        Me._blockOtherCalcMethodPanel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._blockOtherCalcMethodPanel.Name = "_blockOtherCalcMethodPanel"
        Me._blockOtherCalcMethodPanel.Size = New System.Drawing.Size(640, 170)
        Me._blockOtherCalcMethodPanel.TabIndex = 269
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(217, 143)
        Me.Label24.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(398, 12)
        Me.Label24.TabIndex = 356
        Me.Label24.Text = "※耐震、耐風、耐積雪のいずれかが等級１の場合は大臣認定書（基準法）選択可"
        '
        '_otherCalcMethodMinisterCheckBox
        '
        Me._otherCalcMethodMinisterCheckBox.AutoSize = True
        Me._otherCalcMethodMinisterCheckBox.Location = New System.Drawing.Point(26, 142)
        Me._otherCalcMethodMinisterCheckBox.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._otherCalcMethodMinisterCheckBox.Name = "_otherCalcMethodMinisterCheckBox"
        Me._otherCalcMethodMinisterCheckBox.Size = New System.Drawing.Size(166, 16)
        Me._otherCalcMethodMinisterCheckBox.TabIndex = 355
        Me._otherCalcMethodMinisterCheckBox.Text = "大臣認定書（基準法）の活用"
        Me._otherCalcMethodMinisterCheckBox.UseVisualStyleBackColor = False
        '
        '_otherCalcMethodCheckBox5
        '
        Me._otherCalcMethodCheckBox5.AutoSize = True
        Me._otherCalcMethodCheckBox5.Location = New System.Drawing.Point(26, 120)
        Me._otherCalcMethodCheckBox5.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._otherCalcMethodCheckBox5.Name = "_otherCalcMethodCheckBox5"
        Me._otherCalcMethodCheckBox5.Size = New System.Drawing.Size(113, 16)
        Me._otherCalcMethodCheckBox5.TabIndex = 354
        Me._otherCalcMethodCheckBox5.Text = "その他の計算方法"
        Me._otherCalcMethodCheckBox5.UseVisualStyleBackColor = False
        '
        '_otherCalcMethodCheckBox4
        '
        Me._otherCalcMethodCheckBox4.AutoSize = True
        Me._otherCalcMethodCheckBox4.Location = New System.Drawing.Point(26, 98)
        Me._otherCalcMethodCheckBox4.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._otherCalcMethodCheckBox4.Name = "_otherCalcMethodCheckBox4"
        Me._otherCalcMethodCheckBox4.Size = New System.Drawing.Size(156, 16)
        Me._otherCalcMethodCheckBox4.TabIndex = 353
        Me._otherCalcMethodCheckBox4.Text = "許容応力度計算（ルート１）"
        Me._otherCalcMethodCheckBox4.UseVisualStyleBackColor = False
        '
        '_otherCalcMethodCheckBox3
        '
        Me._otherCalcMethodCheckBox3.AutoSize = True
        Me._otherCalcMethodCheckBox3.Location = New System.Drawing.Point(26, 76)
        Me._otherCalcMethodCheckBox3.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._otherCalcMethodCheckBox3.Name = "_otherCalcMethodCheckBox3"
        Me._otherCalcMethodCheckBox3.Size = New System.Drawing.Size(168, 16)
        Me._otherCalcMethodCheckBox3.TabIndex = 352
        Me._otherCalcMethodCheckBox3.Text = "許容応力度等計算（ルート２）"
        Me._otherCalcMethodCheckBox3.UseVisualStyleBackColor = False
        '
        '_otherCalcMethodCheckBox2
        '
        Me._otherCalcMethodCheckBox2.AutoSize = True
        Me._otherCalcMethodCheckBox2.Location = New System.Drawing.Point(26, 54)
        Me._otherCalcMethodCheckBox2.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._otherCalcMethodCheckBox2.Name = "_otherCalcMethodCheckBox2"
        Me._otherCalcMethodCheckBox2.Size = New System.Drawing.Size(168, 16)
        Me._otherCalcMethodCheckBox2.TabIndex = 351
        Me._otherCalcMethodCheckBox2.Text = "保有水平耐力計算（ルート３）"
        Me._otherCalcMethodCheckBox2.UseVisualStyleBackColor = False
        '
        '_otherCalcMethodCheckBox1
        '
        Me._otherCalcMethodCheckBox1.AutoSize = True
        Me._otherCalcMethodCheckBox1.Location = New System.Drawing.Point(26, 32)
        Me._otherCalcMethodCheckBox1.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._otherCalcMethodCheckBox1.Name = "_otherCalcMethodCheckBox1"
        Me._otherCalcMethodCheckBox1.Size = New System.Drawing.Size(96, 16)
        Me._otherCalcMethodCheckBox1.TabIndex = 350
        Me._otherCalcMethodCheckBox1.Text = "限界耐力計算"
        Me._otherCalcMethodCheckBox1.UseVisualStyleBackColor = False
        '
        '_headerLabel6
        '
        Me._headerLabel6.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel6.Location = New System.Drawing.Point(13, 0)
        Me._headerLabel6.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel6.Name = "_headerLabel6"
        Me._headerLabel6.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel6.Size = New System.Drawing.Size(616, 18)
        Me._headerLabel6.TabIndex = 269
        Me._headerLabel6.Text = "構造計算方法"
        '
        '_blockOtherCredentialPanel
        '
        Me._blockOtherCredentialPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockOtherCredentialPanel.Controls.Add(Me._headerLabel5)
        Me._blockOtherCredentialPanel.Controls.Add(Me._otherCredentialSnowGroupBox)
        Me._blockOtherCredentialPanel.Controls.Add(Me._otherCredentialWindGroupBox)
        Me._blockOtherCredentialPanel.Controls.Add(Me._otherCredentialDamageGroupBox)
        Me._blockOtherCredentialPanel.Controls.Add(Me._otherCredentialCollapseGroupBox)
        Me._blockOtherCredentialPanel.Location = New System.Drawing.Point(0, 1026)
        Me._blockOtherCredentialPanel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._blockOtherCredentialPanel.Name = "_blockOtherCredentialPanel"
        Me._blockOtherCredentialPanel.Size = New System.Drawing.Size(640, 437)
        Me._blockOtherCredentialPanel.TabIndex = 270
        '
        '_headerLabel5
        '
        Me._headerLabel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel5.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel5.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel5.Location = New System.Drawing.Point(13, 0)
        Me._headerLabel5.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel5.Name = "_headerLabel5"
        Me._headerLabel5.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel5.Size = New System.Drawing.Size(616, 18)
        Me._headerLabel5.TabIndex = 247
        Me._headerLabel5.Text = "認定書等（品確法）の活用"
        '
        '_otherCredentialSnowGroupBox
        '
        Me._otherCredentialSnowGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._otherCredentialSnowGroupBox.Controls.Add(Me.Label21)
        Me._otherCredentialSnowGroupBox.Controls.Add(Me._otherCredentialSnowCheckBox)
        Me._otherCredentialSnowGroupBox.Controls.Add(Me._otherCredentialSnowSubCheckBox3)
        Me._otherCredentialSnowGroupBox.Controls.Add(Me._otherCredentialSnowSubCheckBox2)
        Me._otherCredentialSnowGroupBox.Controls.Add(Me._otherCredentialSnowSubCheckBox1)
        Me._otherCredentialSnowGroupBox.Controls.Add(Me._otherCredentialSnowLabel)
        Me._otherCredentialSnowGroupBox.Controls.Add(Me._otherCredentialSnowTextBox)
        Me._otherCredentialSnowGroupBox.Location = New System.Drawing.Point(26, 340)
        Me._otherCredentialSnowGroupBox.Margin = New System.Windows.Forms.Padding(26, 5, 10, 3)
        Me._otherCredentialSnowGroupBox.Name = "_otherCredentialSnowGroupBox"
        Me._otherCredentialSnowGroupBox.Size = New System.Drawing.Size(603, 96)
        Me._otherCredentialSnowGroupBox.TabIndex = 246
        Me._otherCredentialSnowGroupBox.TabStop = False
        Me._otherCredentialSnowGroupBox.Text = "1-5 耐積雪等級"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(360, 45)
        Me.Label21.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(153, 12)
        Me.Label21.TabIndex = 352
        Me.Label21.Text = "※等級２の場合は特認選択可"
        '
        '_otherCredentialSnowCheckBox
        '
        Me._otherCredentialSnowCheckBox.AutoSize = True
        Me._otherCredentialSnowCheckBox.Location = New System.Drawing.Point(18, 20)
        Me._otherCredentialSnowCheckBox.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._otherCredentialSnowCheckBox.Name = "_otherCredentialSnowCheckBox"
        Me._otherCredentialSnowCheckBox.Size = New System.Drawing.Size(154, 16)
        Me._otherCredentialSnowCheckBox.TabIndex = 351
        Me._otherCredentialSnowCheckBox.Text = "認定書等（品確法）の活用"
        Me._otherCredentialSnowCheckBox.UseVisualStyleBackColor = False
        '
        '_otherCredentialSnowSubCheckBox3
        '
        Me._otherCredentialSnowSubCheckBox3.AutoSize = True
        Me._otherCredentialSnowSubCheckBox3.Location = New System.Drawing.Point(202, 44)
        Me._otherCredentialSnowSubCheckBox3.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._otherCredentialSnowSubCheckBox3.Name = "_otherCredentialSnowSubCheckBox3"
        Me._otherCredentialSnowSubCheckBox3.Size = New System.Drawing.Size(120, 16)
        Me._otherCredentialSnowSubCheckBox3.TabIndex = 350
        Me._otherCredentialSnowSubCheckBox3.Text = "特別評価方法認定"
        Me._otherCredentialSnowSubCheckBox3.UseVisualStyleBackColor = False
        '
        '_otherCredentialSnowSubCheckBox2
        '
        Me._otherCredentialSnowSubCheckBox2.AutoSize = True
        Me._otherCredentialSnowSubCheckBox2.Location = New System.Drawing.Point(122, 44)
        Me._otherCredentialSnowSubCheckBox2.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._otherCredentialSnowSubCheckBox2.Name = "_otherCredentialSnowSubCheckBox2"
        Me._otherCredentialSnowSubCheckBox2.Size = New System.Drawing.Size(72, 16)
        Me._otherCredentialSnowSubCheckBox2.TabIndex = 349
        Me._otherCredentialSnowSubCheckBox2.Text = "型式認定"
        Me._otherCredentialSnowSubCheckBox2.UseVisualStyleBackColor = False
        '
        '_otherCredentialSnowSubCheckBox1
        '
        Me._otherCredentialSnowSubCheckBox1.AutoSize = True
        Me._otherCredentialSnowSubCheckBox1.Location = New System.Drawing.Point(32, 44)
        Me._otherCredentialSnowSubCheckBox1.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._otherCredentialSnowSubCheckBox1.Name = "_otherCredentialSnowSubCheckBox1"
        Me._otherCredentialSnowSubCheckBox1.Size = New System.Drawing.Size(84, 16)
        Me._otherCredentialSnowSubCheckBox1.TabIndex = 348
        Me._otherCredentialSnowSubCheckBox1.Text = "製造者認証"
        Me._otherCredentialSnowSubCheckBox1.UseVisualStyleBackColor = False
        '
        '_otherCredentialSnowLabel
        '
        Me._otherCredentialSnowLabel.AutoSize = True
        Me._otherCredentialSnowLabel.Location = New System.Drawing.Point(32, 68)
        Me._otherCredentialSnowLabel.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._otherCredentialSnowLabel.Name = "_otherCredentialSnowLabel"
        Me._otherCredentialSnowLabel.Size = New System.Drawing.Size(59, 12)
        Me._otherCredentialSnowLabel.TabIndex = 347
        Me._otherCredentialSnowLabel.Text = "認定番号："
        '
        '_otherCredentialSnowTextBox
        '
        Me._otherCredentialSnowTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._otherCredentialSnowTextBox.Location = New System.Drawing.Point(97, 65)
        Me._otherCredentialSnowTextBox.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._otherCredentialSnowTextBox.MaxLength = 30
        Me._otherCredentialSnowTextBox.Name = "_otherCredentialSnowTextBox"
        Me._otherCredentialSnowTextBox.Size = New System.Drawing.Size(180, 19)
        Me._otherCredentialSnowTextBox.TabIndex = 346
        '
        '_otherCredentialWindGroupBox
        '
        Me._otherCredentialWindGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._otherCredentialWindGroupBox.Controls.Add(Me.Label8)
        Me._otherCredentialWindGroupBox.Controls.Add(Me._otherCredentialWindCheckBox)
        Me._otherCredentialWindGroupBox.Controls.Add(Me._otherCredentialWindSubCheckBox3)
        Me._otherCredentialWindGroupBox.Controls.Add(Me._otherCredentialWindSubCheckBox2)
        Me._otherCredentialWindGroupBox.Controls.Add(Me._otherCredentialWindSubCheckBox1)
        Me._otherCredentialWindGroupBox.Controls.Add(Me._otherCredentialWindLabel)
        Me._otherCredentialWindGroupBox.Controls.Add(Me._otherCredentialWindTextBox)
        Me._otherCredentialWindGroupBox.Location = New System.Drawing.Point(26, 236)
        Me._otherCredentialWindGroupBox.Margin = New System.Windows.Forms.Padding(26, 5, 10, 3)
        Me._otherCredentialWindGroupBox.Name = "_otherCredentialWindGroupBox"
        Me._otherCredentialWindGroupBox.Size = New System.Drawing.Size(603, 96)
        Me._otherCredentialWindGroupBox.TabIndex = 245
        Me._otherCredentialWindGroupBox.TabStop = False
        Me._otherCredentialWindGroupBox.Text = "1-4 耐風等級"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(360, 45)
        Me.Label8.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(153, 12)
        Me.Label8.TabIndex = 359
        Me.Label8.Text = "※等級２の場合は特認選択可"
        '
        '_otherCredentialWindCheckBox
        '
        Me._otherCredentialWindCheckBox.AutoSize = True
        Me._otherCredentialWindCheckBox.Location = New System.Drawing.Point(18, 20)
        Me._otherCredentialWindCheckBox.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._otherCredentialWindCheckBox.Name = "_otherCredentialWindCheckBox"
        Me._otherCredentialWindCheckBox.Size = New System.Drawing.Size(154, 16)
        Me._otherCredentialWindCheckBox.TabIndex = 358
        Me._otherCredentialWindCheckBox.Text = "認定書等（品確法）の活用"
        Me._otherCredentialWindCheckBox.UseVisualStyleBackColor = False
        '
        '_otherCredentialWindSubCheckBox3
        '
        Me._otherCredentialWindSubCheckBox3.AutoSize = True
        Me._otherCredentialWindSubCheckBox3.Location = New System.Drawing.Point(202, 44)
        Me._otherCredentialWindSubCheckBox3.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._otherCredentialWindSubCheckBox3.Name = "_otherCredentialWindSubCheckBox3"
        Me._otherCredentialWindSubCheckBox3.Size = New System.Drawing.Size(120, 16)
        Me._otherCredentialWindSubCheckBox3.TabIndex = 357
        Me._otherCredentialWindSubCheckBox3.Text = "特別評価方法認定"
        Me._otherCredentialWindSubCheckBox3.UseVisualStyleBackColor = False
        '
        '_otherCredentialWindSubCheckBox2
        '
        Me._otherCredentialWindSubCheckBox2.AutoSize = True
        Me._otherCredentialWindSubCheckBox2.Location = New System.Drawing.Point(122, 44)
        Me._otherCredentialWindSubCheckBox2.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._otherCredentialWindSubCheckBox2.Name = "_otherCredentialWindSubCheckBox2"
        Me._otherCredentialWindSubCheckBox2.Size = New System.Drawing.Size(72, 16)
        Me._otherCredentialWindSubCheckBox2.TabIndex = 356
        Me._otherCredentialWindSubCheckBox2.Text = "型式認定"
        Me._otherCredentialWindSubCheckBox2.UseVisualStyleBackColor = False
        '
        '_otherCredentialWindSubCheckBox1
        '
        Me._otherCredentialWindSubCheckBox1.AutoSize = True
        Me._otherCredentialWindSubCheckBox1.Location = New System.Drawing.Point(32, 44)
        Me._otherCredentialWindSubCheckBox1.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._otherCredentialWindSubCheckBox1.Name = "_otherCredentialWindSubCheckBox1"
        Me._otherCredentialWindSubCheckBox1.Size = New System.Drawing.Size(84, 16)
        Me._otherCredentialWindSubCheckBox1.TabIndex = 355
        Me._otherCredentialWindSubCheckBox1.Text = "製造者認証"
        Me._otherCredentialWindSubCheckBox1.UseVisualStyleBackColor = False
        '
        '_otherCredentialWindLabel
        '
        Me._otherCredentialWindLabel.AutoSize = True
        Me._otherCredentialWindLabel.Location = New System.Drawing.Point(32, 68)
        Me._otherCredentialWindLabel.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._otherCredentialWindLabel.Name = "_otherCredentialWindLabel"
        Me._otherCredentialWindLabel.Size = New System.Drawing.Size(59, 12)
        Me._otherCredentialWindLabel.TabIndex = 354
        Me._otherCredentialWindLabel.Text = "認定番号："
        '
        '_otherCredentialWindTextBox
        '
        Me._otherCredentialWindTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._otherCredentialWindTextBox.Location = New System.Drawing.Point(97, 65)
        Me._otherCredentialWindTextBox.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._otherCredentialWindTextBox.MaxLength = 30
        Me._otherCredentialWindTextBox.Name = "_otherCredentialWindTextBox"
        Me._otherCredentialWindTextBox.Size = New System.Drawing.Size(180, 19)
        Me._otherCredentialWindTextBox.TabIndex = 353
        '
        '_otherCredentialDamageGroupBox
        '
        Me._otherCredentialDamageGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._otherCredentialDamageGroupBox.Controls.Add(Me.Label4)
        Me._otherCredentialDamageGroupBox.Controls.Add(Me._otherCredentialDamageCheckBox)
        Me._otherCredentialDamageGroupBox.Controls.Add(Me._otherCredentialDamageSubCheckBox3)
        Me._otherCredentialDamageGroupBox.Controls.Add(Me._otherCredentialDamageSubCheckBox2)
        Me._otherCredentialDamageGroupBox.Controls.Add(Me._otherCredentialDamageSubCheckBox1)
        Me._otherCredentialDamageGroupBox.Controls.Add(Me._otherCredentialDamageLabel)
        Me._otherCredentialDamageGroupBox.Controls.Add(Me._otherCredentialDamageTextBox)
        Me._otherCredentialDamageGroupBox.Controls.Add(Me.CheckBox60)
        Me._otherCredentialDamageGroupBox.Location = New System.Drawing.Point(26, 132)
        Me._otherCredentialDamageGroupBox.Margin = New System.Windows.Forms.Padding(26, 5, 10, 3)
        Me._otherCredentialDamageGroupBox.Name = "_otherCredentialDamageGroupBox"
        Me._otherCredentialDamageGroupBox.Size = New System.Drawing.Size(603, 96)
        Me._otherCredentialDamageGroupBox.TabIndex = 244
        Me._otherCredentialDamageGroupBox.TabStop = False
        Me._otherCredentialDamageGroupBox.Text = "1-2 耐震等級 (損傷防止)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(358, 45)
        Me.Label4.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(169, 12)
        Me.Label4.TabIndex = 359
        Me.Label4.Text = "※等級２、３の場合は特認選択可"
        '
        '_otherCredentialDamageCheckBox
        '
        Me._otherCredentialDamageCheckBox.AutoSize = True
        Me._otherCredentialDamageCheckBox.Location = New System.Drawing.Point(16, 20)
        Me._otherCredentialDamageCheckBox.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._otherCredentialDamageCheckBox.Name = "_otherCredentialDamageCheckBox"
        Me._otherCredentialDamageCheckBox.Size = New System.Drawing.Size(154, 16)
        Me._otherCredentialDamageCheckBox.TabIndex = 358
        Me._otherCredentialDamageCheckBox.Text = "認定書等（品確法）の活用"
        Me._otherCredentialDamageCheckBox.UseVisualStyleBackColor = False
        '
        '_otherCredentialDamageSubCheckBox3
        '
        Me._otherCredentialDamageSubCheckBox3.AutoSize = True
        Me._otherCredentialDamageSubCheckBox3.Location = New System.Drawing.Point(200, 44)
        Me._otherCredentialDamageSubCheckBox3.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._otherCredentialDamageSubCheckBox3.Name = "_otherCredentialDamageSubCheckBox3"
        Me._otherCredentialDamageSubCheckBox3.Size = New System.Drawing.Size(120, 16)
        Me._otherCredentialDamageSubCheckBox3.TabIndex = 357
        Me._otherCredentialDamageSubCheckBox3.Text = "特別評価方法認定"
        Me._otherCredentialDamageSubCheckBox3.UseVisualStyleBackColor = False
        '
        '_otherCredentialDamageSubCheckBox2
        '
        Me._otherCredentialDamageSubCheckBox2.AutoSize = True
        Me._otherCredentialDamageSubCheckBox2.Location = New System.Drawing.Point(120, 44)
        Me._otherCredentialDamageSubCheckBox2.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._otherCredentialDamageSubCheckBox2.Name = "_otherCredentialDamageSubCheckBox2"
        Me._otherCredentialDamageSubCheckBox2.Size = New System.Drawing.Size(72, 16)
        Me._otherCredentialDamageSubCheckBox2.TabIndex = 356
        Me._otherCredentialDamageSubCheckBox2.Text = "型式認定"
        Me._otherCredentialDamageSubCheckBox2.UseVisualStyleBackColor = False
        '
        '_otherCredentialDamageSubCheckBox1
        '
        Me._otherCredentialDamageSubCheckBox1.AutoSize = True
        Me._otherCredentialDamageSubCheckBox1.Location = New System.Drawing.Point(30, 44)
        Me._otherCredentialDamageSubCheckBox1.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._otherCredentialDamageSubCheckBox1.Name = "_otherCredentialDamageSubCheckBox1"
        Me._otherCredentialDamageSubCheckBox1.Size = New System.Drawing.Size(84, 16)
        Me._otherCredentialDamageSubCheckBox1.TabIndex = 355
        Me._otherCredentialDamageSubCheckBox1.Text = "製造者認証"
        Me._otherCredentialDamageSubCheckBox1.UseVisualStyleBackColor = False
        '
        '_otherCredentialDamageLabel
        '
        Me._otherCredentialDamageLabel.AutoSize = True
        Me._otherCredentialDamageLabel.Location = New System.Drawing.Point(30, 68)
        Me._otherCredentialDamageLabel.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._otherCredentialDamageLabel.Name = "_otherCredentialDamageLabel"
        Me._otherCredentialDamageLabel.Size = New System.Drawing.Size(59, 12)
        Me._otherCredentialDamageLabel.TabIndex = 354
        Me._otherCredentialDamageLabel.Text = "認定番号："
        '
        '_otherCredentialDamageTextBox
        '
        Me._otherCredentialDamageTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._otherCredentialDamageTextBox.Location = New System.Drawing.Point(95, 65)
        Me._otherCredentialDamageTextBox.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._otherCredentialDamageTextBox.MaxLength = 30
        Me._otherCredentialDamageTextBox.Name = "_otherCredentialDamageTextBox"
        Me._otherCredentialDamageTextBox.Size = New System.Drawing.Size(180, 19)
        Me._otherCredentialDamageTextBox.TabIndex = 353
        '
        'CheckBox60
        '
        Me.CheckBox60.AutoSize = True
        Me.CheckBox60.BackColor = System.Drawing.SystemColors.Window
        Me.CheckBox60.Location = New System.Drawing.Point(402, 96)
        Me.CheckBox60.Margin = New System.Windows.Forms.Padding(3, 3, 13, 3)
        Me.CheckBox60.Name = "CheckBox60"
        Me.CheckBox60.Size = New System.Drawing.Size(67, 16)
        Me.CheckBox60.TabIndex = 136
        Me.CheckBox60.Text = "該当なし"
        Me.CheckBox60.UseVisualStyleBackColor = False
        '
        '_otherCredentialCollapseGroupBox
        '
        Me._otherCredentialCollapseGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._otherCredentialCollapseGroupBox.Controls.Add(Me.Label2)
        Me._otherCredentialCollapseGroupBox.Controls.Add(Me._otherCredentialCollapseCheckBox)
        Me._otherCredentialCollapseGroupBox.Controls.Add(Me._otherCredentialCollapseSubCheckBox3)
        Me._otherCredentialCollapseGroupBox.Controls.Add(Me._otherCredentialCollapseSubCheckBox2)
        Me._otherCredentialCollapseGroupBox.Controls.Add(Me._otherCredentialCollapseSubCheckBox1)
        Me._otherCredentialCollapseGroupBox.Controls.Add(Me._otherCredentialCollapseLabel)
        Me._otherCredentialCollapseGroupBox.Controls.Add(Me._otherCredentialCollapseTextBox)
        Me._otherCredentialCollapseGroupBox.Controls.Add(Me.CheckBox64)
        Me._otherCredentialCollapseGroupBox.Location = New System.Drawing.Point(26, 28)
        Me._otherCredentialCollapseGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 10, 3)
        Me._otherCredentialCollapseGroupBox.Name = "_otherCredentialCollapseGroupBox"
        Me._otherCredentialCollapseGroupBox.Size = New System.Drawing.Size(603, 96)
        Me._otherCredentialCollapseGroupBox.TabIndex = 243
        Me._otherCredentialCollapseGroupBox.TabStop = False
        Me._otherCredentialCollapseGroupBox.Text = "1-1 耐震等級 (倒壊等防止)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(360, 45)
        Me.Label2.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(169, 12)
        Me.Label2.TabIndex = 359
        Me.Label2.Text = "※等級２、３の場合は特認選択可"
        '
        '_otherCredentialCollapseCheckBox
        '
        Me._otherCredentialCollapseCheckBox.AutoSize = True
        Me._otherCredentialCollapseCheckBox.Location = New System.Drawing.Point(18, 20)
        Me._otherCredentialCollapseCheckBox.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._otherCredentialCollapseCheckBox.Name = "_otherCredentialCollapseCheckBox"
        Me._otherCredentialCollapseCheckBox.Size = New System.Drawing.Size(154, 16)
        Me._otherCredentialCollapseCheckBox.TabIndex = 358
        Me._otherCredentialCollapseCheckBox.Text = "認定書等（品確法）の活用"
        Me._otherCredentialCollapseCheckBox.UseVisualStyleBackColor = False
        '
        '_otherCredentialCollapseSubCheckBox3
        '
        Me._otherCredentialCollapseSubCheckBox3.AutoSize = True
        Me._otherCredentialCollapseSubCheckBox3.Location = New System.Drawing.Point(202, 44)
        Me._otherCredentialCollapseSubCheckBox3.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._otherCredentialCollapseSubCheckBox3.Name = "_otherCredentialCollapseSubCheckBox3"
        Me._otherCredentialCollapseSubCheckBox3.Size = New System.Drawing.Size(120, 16)
        Me._otherCredentialCollapseSubCheckBox3.TabIndex = 357
        Me._otherCredentialCollapseSubCheckBox3.Text = "特別評価方法認定"
        Me._otherCredentialCollapseSubCheckBox3.UseVisualStyleBackColor = False
        '
        '_otherCredentialCollapseSubCheckBox2
        '
        Me._otherCredentialCollapseSubCheckBox2.AutoSize = True
        Me._otherCredentialCollapseSubCheckBox2.Location = New System.Drawing.Point(122, 44)
        Me._otherCredentialCollapseSubCheckBox2.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._otherCredentialCollapseSubCheckBox2.Name = "_otherCredentialCollapseSubCheckBox2"
        Me._otherCredentialCollapseSubCheckBox2.Size = New System.Drawing.Size(72, 16)
        Me._otherCredentialCollapseSubCheckBox2.TabIndex = 356
        Me._otherCredentialCollapseSubCheckBox2.Text = "型式認定"
        Me._otherCredentialCollapseSubCheckBox2.UseVisualStyleBackColor = False
        '
        '_otherCredentialCollapseSubCheckBox1
        '
        Me._otherCredentialCollapseSubCheckBox1.AutoSize = True
        Me._otherCredentialCollapseSubCheckBox1.Location = New System.Drawing.Point(32, 44)
        Me._otherCredentialCollapseSubCheckBox1.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._otherCredentialCollapseSubCheckBox1.Name = "_otherCredentialCollapseSubCheckBox1"
        Me._otherCredentialCollapseSubCheckBox1.Size = New System.Drawing.Size(84, 16)
        Me._otherCredentialCollapseSubCheckBox1.TabIndex = 355
        Me._otherCredentialCollapseSubCheckBox1.Text = "製造者認証"
        Me._otherCredentialCollapseSubCheckBox1.UseVisualStyleBackColor = False
        '
        '_otherCredentialCollapseLabel
        '
        Me._otherCredentialCollapseLabel.AutoSize = True
        Me._otherCredentialCollapseLabel.Location = New System.Drawing.Point(32, 68)
        Me._otherCredentialCollapseLabel.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._otherCredentialCollapseLabel.Name = "_otherCredentialCollapseLabel"
        Me._otherCredentialCollapseLabel.Size = New System.Drawing.Size(59, 12)
        Me._otherCredentialCollapseLabel.TabIndex = 354
        Me._otherCredentialCollapseLabel.Text = "認定番号："
        '
        '_otherCredentialCollapseTextBox
        '
        Me._otherCredentialCollapseTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._otherCredentialCollapseTextBox.Location = New System.Drawing.Point(97, 65)
        Me._otherCredentialCollapseTextBox.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._otherCredentialCollapseTextBox.MaxLength = 30
        Me._otherCredentialCollapseTextBox.Name = "_otherCredentialCollapseTextBox"
        Me._otherCredentialCollapseTextBox.Size = New System.Drawing.Size(180, 19)
        Me._otherCredentialCollapseTextBox.TabIndex = 353
        '
        'CheckBox64
        '
        Me.CheckBox64.AutoSize = True
        Me.CheckBox64.BackColor = System.Drawing.SystemColors.Window
        Me.CheckBox64.Location = New System.Drawing.Point(402, 96)
        Me.CheckBox64.Margin = New System.Windows.Forms.Padding(3, 3, 13, 3)
        Me.CheckBox64.Name = "CheckBox64"
        Me.CheckBox64.Size = New System.Drawing.Size(67, 16)
        Me.CheckBox64.TabIndex = 135
        Me.CheckBox64.Text = "該当なし"
        Me.CheckBox64.UseVisualStyleBackColor = False
        '
        '_blockOtherRankPanel
        '
        Me._blockOtherRankPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockOtherRankPanel.Controls.Add(Me.GroupBox3)
        Me._blockOtherRankPanel.Controls.Add(Me._otherRankSnowGroupBox)
        Me._blockOtherRankPanel.Controls.Add(Me._otherRankWindGroupBox)
        Me._blockOtherRankPanel.Controls.Add(Me._headerLabel4)
        Me._blockOtherRankPanel.Controls.Add(Me._otherRankDamageGroupBox)
        Me._blockOtherRankPanel.Controls.Add(Me._otherRankCollapseGroupBox)
        Me._blockOtherRankPanel.Controls.Add(Me._displayItemHeaderLabel1)
        Me._blockOtherRankPanel.Location = New System.Drawing.Point(0, 684)
        Me._blockOtherRankPanel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._blockOtherRankPanel.Name = "_blockOtherRankPanel"
        Me._blockOtherRankPanel.Size = New System.Drawing.Size(640, 330)
        Me._blockOtherRankPanel.TabIndex = 266
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label46)
        Me.GroupBox3.Enabled = False
        Me.GroupBox3.Location = New System.Drawing.Point(26, 160)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(13, 5, 10, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(604, 44)
        Me.GroupBox3.TabIndex = 235
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "1-3"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(16, 20)
        Me.Label46.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(36, 12)
        Me.Label46.TabIndex = 359
        Me.Label46.Text = "その他"
        '
        '_otherRankSnowGroupBox
        '
        Me._otherRankSnowGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._otherRankSnowGroupBox.Controls.Add(Me._otherRankSnowNotApplicableCheckBox)
        Me._otherRankSnowGroupBox.Controls.Add(Me._otherRankSnowCheckBox2)
        Me._otherRankSnowGroupBox.Controls.Add(Me._otherRankSnowCheckBox1)
        Me._otherRankSnowGroupBox.Location = New System.Drawing.Point(26, 264)
        Me._otherRankSnowGroupBox.Margin = New System.Windows.Forms.Padding(13, 5, 10, 3)
        Me._otherRankSnowGroupBox.Name = "_otherRankSnowGroupBox"
        Me._otherRankSnowGroupBox.Size = New System.Drawing.Size(604, 65)
        Me._otherRankSnowGroupBox.TabIndex = 246
        Me._otherRankSnowGroupBox.TabStop = False
        Me._otherRankSnowGroupBox.Text = "1-5 耐積雪等級"
        '
        '_otherRankSnowNotApplicableCheckBox
        '
        Me._otherRankSnowNotApplicableCheckBox.AutoSize = True
        Me._otherRankSnowNotApplicableCheckBox.Location = New System.Drawing.Point(18, 18)
        Me._otherRankSnowNotApplicableCheckBox.Margin = New System.Windows.Forms.Padding(15, 3, 0, 0)
        Me._otherRankSnowNotApplicableCheckBox.Name = "_otherRankSnowNotApplicableCheckBox"
        Me._otherRankSnowNotApplicableCheckBox.Size = New System.Drawing.Size(96, 16)
        Me._otherRankSnowNotApplicableCheckBox.TabIndex = 104
        Me._otherRankSnowNotApplicableCheckBox.Text = "該当区域以外"
        Me._otherRankSnowNotApplicableCheckBox.UseVisualStyleBackColor = False
        '
        '_otherRankSnowCheckBox2
        '
        Me._otherRankSnowCheckBox2.AutoSize = True
        Me._otherRankSnowCheckBox2.Location = New System.Drawing.Point(90, 41)
        Me._otherRankSnowCheckBox2.Margin = New System.Windows.Forms.Padding(15, 3, 0, 0)
        Me._otherRankSnowCheckBox2.Name = "_otherRankSnowCheckBox2"
        Me._otherRankSnowCheckBox2.Size = New System.Drawing.Size(56, 16)
        Me._otherRankSnowCheckBox2.TabIndex = 4
        Me._otherRankSnowCheckBox2.Tag = "1"
        Me._otherRankSnowCheckBox2.Text = "等級１"
        Me._otherRankSnowCheckBox2.UseVisualStyleBackColor = False
        '
        '_otherRankSnowCheckBox1
        '
        Me._otherRankSnowCheckBox1.AutoSize = True
        Me._otherRankSnowCheckBox1.Location = New System.Drawing.Point(18, 41)
        Me._otherRankSnowCheckBox1.Margin = New System.Windows.Forms.Padding(15, 3, 0, 0)
        Me._otherRankSnowCheckBox1.Name = "_otherRankSnowCheckBox1"
        Me._otherRankSnowCheckBox1.Size = New System.Drawing.Size(56, 16)
        Me._otherRankSnowCheckBox1.TabIndex = 3
        Me._otherRankSnowCheckBox1.Tag = "2"
        Me._otherRankSnowCheckBox1.Text = "等級２"
        Me._otherRankSnowCheckBox1.UseVisualStyleBackColor = False
        '
        '_otherRankWindGroupBox
        '
        Me._otherRankWindGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._otherRankWindGroupBox.Controls.Add(Me._otherRankWindCheckBox2)
        Me._otherRankWindGroupBox.Controls.Add(Me._otherRankWindCheckBox1)
        Me._otherRankWindGroupBox.Location = New System.Drawing.Point(26, 212)
        Me._otherRankWindGroupBox.Margin = New System.Windows.Forms.Padding(13, 5, 10, 3)
        Me._otherRankWindGroupBox.Name = "_otherRankWindGroupBox"
        Me._otherRankWindGroupBox.Size = New System.Drawing.Size(604, 44)
        Me._otherRankWindGroupBox.TabIndex = 245
        Me._otherRankWindGroupBox.TabStop = False
        Me._otherRankWindGroupBox.Text = "1-4 耐風等級"
        '
        '_otherRankWindCheckBox2
        '
        Me._otherRankWindCheckBox2.AutoSize = True
        Me._otherRankWindCheckBox2.Location = New System.Drawing.Point(90, 18)
        Me._otherRankWindCheckBox2.Margin = New System.Windows.Forms.Padding(15, 3, 0, 0)
        Me._otherRankWindCheckBox2.Name = "_otherRankWindCheckBox2"
        Me._otherRankWindCheckBox2.Size = New System.Drawing.Size(56, 16)
        Me._otherRankWindCheckBox2.TabIndex = 4
        Me._otherRankWindCheckBox2.Tag = "1"
        Me._otherRankWindCheckBox2.Text = "等級１"
        Me._otherRankWindCheckBox2.UseVisualStyleBackColor = False
        '
        '_otherRankWindCheckBox1
        '
        Me._otherRankWindCheckBox1.AutoSize = True
        Me._otherRankWindCheckBox1.Location = New System.Drawing.Point(18, 18)
        Me._otherRankWindCheckBox1.Margin = New System.Windows.Forms.Padding(15, 3, 0, 0)
        Me._otherRankWindCheckBox1.Name = "_otherRankWindCheckBox1"
        Me._otherRankWindCheckBox1.Size = New System.Drawing.Size(56, 16)
        Me._otherRankWindCheckBox1.TabIndex = 3
        Me._otherRankWindCheckBox1.Tag = "2"
        Me._otherRankWindCheckBox1.Text = "等級２"
        Me._otherRankWindCheckBox1.UseVisualStyleBackColor = False
        '
        '_headerLabel4
        '
        Me._headerLabel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel4.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel4.Location = New System.Drawing.Point(13, 28)
        Me._headerLabel4.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._headerLabel4.Name = "_headerLabel4"
        Me._headerLabel4.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel4.Size = New System.Drawing.Size(616, 18)
        Me._headerLabel4.TabIndex = 230
        Me._headerLabel4.Text = "等級"
        '
        '_otherRankDamageGroupBox
        '
        Me._otherRankDamageGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._otherRankDamageGroupBox.Controls.Add(Me.CheckBox4)
        Me._otherRankDamageGroupBox.Controls.Add(Me._otherRankDamageCheckBox3)
        Me._otherRankDamageGroupBox.Controls.Add(Me._otherRankDamageCheckBox2)
        Me._otherRankDamageGroupBox.Controls.Add(Me._otherRankDamageCheckBox1)
        Me._otherRankDamageGroupBox.Location = New System.Drawing.Point(26, 108)
        Me._otherRankDamageGroupBox.Margin = New System.Windows.Forms.Padding(13, 5, 10, 3)
        Me._otherRankDamageGroupBox.Name = "_otherRankDamageGroupBox"
        Me._otherRankDamageGroupBox.Size = New System.Drawing.Size(604, 44)
        Me._otherRankDamageGroupBox.TabIndex = 244
        Me._otherRankDamageGroupBox.TabStop = False
        Me._otherRankDamageGroupBox.Text = "1-2 耐震等級 (損傷防止)"
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.BackColor = System.Drawing.SystemColors.Window
        Me.CheckBox4.Location = New System.Drawing.Point(402, 96)
        Me.CheckBox4.Margin = New System.Windows.Forms.Padding(3, 3, 13, 3)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(67, 16)
        Me.CheckBox4.TabIndex = 136
        Me.CheckBox4.Text = "該当なし"
        Me.CheckBox4.UseVisualStyleBackColor = False
        '
        '_otherRankDamageCheckBox3
        '
        Me._otherRankDamageCheckBox3.AutoSize = True
        Me._otherRankDamageCheckBox3.Location = New System.Drawing.Point(162, 18)
        Me._otherRankDamageCheckBox3.Margin = New System.Windows.Forms.Padding(15, 3, 0, 0)
        Me._otherRankDamageCheckBox3.Name = "_otherRankDamageCheckBox3"
        Me._otherRankDamageCheckBox3.Size = New System.Drawing.Size(56, 16)
        Me._otherRankDamageCheckBox3.TabIndex = 4
        Me._otherRankDamageCheckBox3.Tag = "1"
        Me._otherRankDamageCheckBox3.Text = "等級１"
        Me._otherRankDamageCheckBox3.UseVisualStyleBackColor = False
        '
        '_otherRankDamageCheckBox2
        '
        Me._otherRankDamageCheckBox2.AutoSize = True
        Me._otherRankDamageCheckBox2.Location = New System.Drawing.Point(90, 18)
        Me._otherRankDamageCheckBox2.Margin = New System.Windows.Forms.Padding(15, 3, 0, 0)
        Me._otherRankDamageCheckBox2.Name = "_otherRankDamageCheckBox2"
        Me._otherRankDamageCheckBox2.Size = New System.Drawing.Size(56, 16)
        Me._otherRankDamageCheckBox2.TabIndex = 3
        Me._otherRankDamageCheckBox2.Tag = "2"
        Me._otherRankDamageCheckBox2.Text = "等級２"
        Me._otherRankDamageCheckBox2.UseVisualStyleBackColor = False
        '
        '_otherRankDamageCheckBox1
        '
        Me._otherRankDamageCheckBox1.AutoSize = True
        Me._otherRankDamageCheckBox1.Location = New System.Drawing.Point(18, 18)
        Me._otherRankDamageCheckBox1.Margin = New System.Windows.Forms.Padding(15, 3, 0, 0)
        Me._otherRankDamageCheckBox1.Name = "_otherRankDamageCheckBox1"
        Me._otherRankDamageCheckBox1.Size = New System.Drawing.Size(56, 16)
        Me._otherRankDamageCheckBox1.TabIndex = 2
        Me._otherRankDamageCheckBox1.Tag = "3"
        Me._otherRankDamageCheckBox1.Text = "等級３"
        Me._otherRankDamageCheckBox1.UseVisualStyleBackColor = False
        '
        '_otherRankCollapseGroupBox
        '
        Me._otherRankCollapseGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._otherRankCollapseGroupBox.Controls.Add(Me.CheckBox3)
        Me._otherRankCollapseGroupBox.Controls.Add(Me._otherRankCollapseCheckBox3)
    End Sub

End Class
End Namespace
