Namespace ZALLALOR
Partial Class BuildingStructDetail
    Inherits ZALLALOR.BuildingWorkPageFormBase

    '注意: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BuildingStructDetail))
        Me._otherRankCollapseGroupBox.Controls.Add(Me._otherRankCollapseCheckBox2)
        Me._otherRankCollapseGroupBox.Controls.Add(Me._otherRankCollapseCheckBox1)
        Me._otherRankCollapseGroupBox.Location = New System.Drawing.Point(26, 56)
        Me._otherRankCollapseGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 10, 3)
        Me._otherRankCollapseGroupBox.Name = "_otherRankCollapseGroupBox"
        Me._otherRankCollapseGroupBox.Size = New System.Drawing.Size(604, 44)
        Me._otherRankCollapseGroupBox.TabIndex = 243
        Me._otherRankCollapseGroupBox.TabStop = False
        Me._otherRankCollapseGroupBox.Text = "1-1 耐震等級 (倒壊等防止)"
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.BackColor = System.Drawing.SystemColors.Window
        Me.CheckBox3.Location = New System.Drawing.Point(402, 96)
        Me.CheckBox3.Margin = New System.Windows.Forms.Padding(3, 3, 13, 3)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(67, 16)
        Me.CheckBox3.TabIndex = 135
        Me.CheckBox3.Text = "該当なし"
        Me.CheckBox3.UseVisualStyleBackColor = False
        '
        '_otherRankCollapseCheckBox3
        '
        Me._otherRankCollapseCheckBox3.AutoSize = True
        Me._otherRankCollapseCheckBox3.Location = New System.Drawing.Point(162, 18)
        Me._otherRankCollapseCheckBox3.Margin = New System.Windows.Forms.Padding(15, 3, 0, 0)
        Me._otherRankCollapseCheckBox3.Name = "_otherRankCollapseCheckBox3"
        Me._otherRankCollapseCheckBox3.Size = New System.Drawing.Size(56, 16)
        Me._otherRankCollapseCheckBox3.TabIndex = 115
        Me._otherRankCollapseCheckBox3.Tag = "1"
        Me._otherRankCollapseCheckBox3.Text = "等級１"
        Me._otherRankCollapseCheckBox3.UseVisualStyleBackColor = False
        '
        '_otherRankCollapseCheckBox2
        '
        Me._otherRankCollapseCheckBox2.AutoSize = True
        Me._otherRankCollapseCheckBox2.Location = New System.Drawing.Point(90, 18)
        Me._otherRankCollapseCheckBox2.Margin = New System.Windows.Forms.Padding(15, 3, 0, 0)
        Me._otherRankCollapseCheckBox2.Name = "_otherRankCollapseCheckBox2"
        Me._otherRankCollapseCheckBox2.Size = New System.Drawing.Size(56, 16)
        Me._otherRankCollapseCheckBox2.TabIndex = 114
        Me._otherRankCollapseCheckBox2.Tag = "2"
        Me._otherRankCollapseCheckBox2.Text = "等級２"
        Me._otherRankCollapseCheckBox2.UseVisualStyleBackColor = False
        '
        '_otherRankCollapseCheckBox1
        '
        Me._otherRankCollapseCheckBox1.AutoSize = True
        Me._otherRankCollapseCheckBox1.Location = New System.Drawing.Point(18, 18)
        Me._otherRankCollapseCheckBox1.Margin = New System.Windows.Forms.Padding(15, 3, 0, 0)
        Me._otherRankCollapseCheckBox1.Name = "_otherRankCollapseCheckBox1"
        Me._otherRankCollapseCheckBox1.Size = New System.Drawing.Size(56, 16)
        Me._otherRankCollapseCheckBox1.TabIndex = 113
        Me._otherRankCollapseCheckBox1.Tag = "3"
        Me._otherRankCollapseCheckBox1.Text = "等級３"
        Me._otherRankCollapseCheckBox1.UseVisualStyleBackColor = False
        '
        '_displayItemHeaderLabel1
        '
        Me._displayItemHeaderLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._displayItemHeaderLabel1.BackColor = System.Drawing.SystemColors.HotTrack
        Me._displayItemHeaderLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._displayItemHeaderLabel1.Location = New System.Drawing.Point(0, 0)
        Me._displayItemHeaderLabel1.Margin = New System.Windows.Forms.Padding(0)
        Me._displayItemHeaderLabel1.Name = "_displayItemHeaderLabel1"
        Me._displayItemHeaderLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._displayItemHeaderLabel1.Size = New System.Drawing.Size(640, 18)
        Me._displayItemHeaderLabel1.TabIndex = 132
        Me._displayItemHeaderLabel1.Text = "1-1～1-5 構造の安定"
        '
        '_groundTabPage
        '
        Me._groundTabPage.AutoScroll = True
        Me._groundTabPage.Controls.Add(Me._containerGroundPanel)
        Me._groundTabPage.Controls.Add(Me.Label13)
        Me._groundTabPage.Location = New System.Drawing.Point(4, 22)
        Me._groundTabPage.Margin = New System.Windows.Forms.Padding(0)
        Me._groundTabPage.Name = "_groundTabPage"
        Me._groundTabPage.Size = New System.Drawing.Size(674, 764)
        Me._groundTabPage.TabIndex = 1
        Me._groundTabPage.Text = "地盤、基礎"
        Me._groundTabPage.UseVisualStyleBackColor = True
        '
        '_containerGroundPanel
        '
        Me._containerGroundPanel.BackColor = System.Drawing.SystemColors.Control
        Me._containerGroundPanel.Controls.Add(Me._groundSurveyMethodLabel1)
        Me._containerGroundPanel.Controls.Add(Me._groundSurveyMethodComboBox1)
        Me._containerGroundPanel.Controls.Add(Me._groundSurveyMethodTextBox2)
        Me._containerGroundPanel.Controls.Add(Me._displayItemHeaderLabel4)
        Me._containerGroundPanel.Controls.Add(Me._groundSurveyMethodComboBox2)
        Me._containerGroundPanel.Controls.Add(Me.Label5)
        Me._containerGroundPanel.Controls.Add(Me._groundSurveyMethodTextBox1)
        Me._containerGroundPanel.Controls.Add(Me._pileCheckBox)
        Me._containerGroundPanel.Controls.Add(Me._groundSurveyMethodLabel2)
        Me._containerGroundPanel.Controls.Add(Me._blockImprovePanel)
        Me._containerGroundPanel.Controls.Add(Me._blockGroundPanel)
        Me._containerGroundPanel.Controls.Add(Me._displayItemHeaderLabel5)
        Me._containerGroundPanel.Controls.Add(Me._groundCheckBox)
        Me._containerGroundPanel.Controls.Add(Me._displayItemHeaderLabel3)
        Me._containerGroundPanel.Controls.Add(Me._improveCheckBox)
        Me._containerGroundPanel.Controls.Add(Me._blockPilePanel)
        Me._containerGroundPanel.Location = New System.Drawing.Point(6, 6)
        Me._containerGroundPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._containerGroundPanel.Name = "_containerGroundPanel"
        Me._containerGroundPanel.Size = New System.Drawing.Size(640, 1304)
        Me._containerGroundPanel.TabIndex = 142
        '
        '_groundSurveyMethodLabel1
        '
        Me._groundSurveyMethodLabel1.AutoSize = True
        Me._groundSurveyMethodLabel1.Location = New System.Drawing.Point(11, 29)
        Me._groundSurveyMethodLabel1.Name = "_groundSurveyMethodLabel1"
        Me._groundSurveyMethodLabel1.Size = New System.Drawing.Size(13, 12)
        Me._groundSurveyMethodLabel1.TabIndex = 248
        Me._groundSurveyMethodLabel1.Text = "1."
        '
        '_groundSurveyMethodComboBox1
        '
        Me._groundSurveyMethodComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._groundSurveyMethodComboBox1.FormattingEnabled = True
        Me._groundSurveyMethodComboBox1.Location = New System.Drawing.Point(30, 26)
        Me._groundSurveyMethodComboBox1.Name = "_groundSurveyMethodComboBox1"
        Me._groundSurveyMethodComboBox1.Size = New System.Drawing.Size(200, 20)
        Me._groundSurveyMethodComboBox1.TabIndex = 202
        '
        '_groundSurveyMethodTextBox2
        '
        Me._groundSurveyMethodTextBox2.Enabled = False
        Me._groundSurveyMethodTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._groundSurveyMethodTextBox2.Location = New System.Drawing.Point(260, 52)
        Me._groundSurveyMethodTextBox2.Name = "_groundSurveyMethodTextBox2"
        Me._groundSurveyMethodTextBox2.Size = New System.Drawing.Size(200, 19)
        Me._groundSurveyMethodTextBox2.TabIndex = 205
        '
        '_displayItemHeaderLabel4
        '
        Me._displayItemHeaderLabel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._displayItemHeaderLabel4.BackColor = System.Drawing.SystemColors.HotTrack
        Me._displayItemHeaderLabel4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._displayItemHeaderLabel4.Location = New System.Drawing.Point(0, 803)
        Me._displayItemHeaderLabel4.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._displayItemHeaderLabel4.Name = "_displayItemHeaderLabel4"
        Me._displayItemHeaderLabel4.Padding = New System.Windows.Forms.Padding(3)
        Me._displayItemHeaderLabel4.Size = New System.Drawing.Size(640, 18)
        Me._displayItemHeaderLabel4.TabIndex = 136
        Me._displayItemHeaderLabel4.Text = "杭の許容支持力　(1-6) (1-7)"
        '
        '_groundSurveyMethodComboBox2
        '
        Me._groundSurveyMethodComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._groundSurveyMethodComboBox2.FormattingEnabled = True
        Me._groundSurveyMethodComboBox2.Location = New System.Drawing.Point(260, 26)
        Me._groundSurveyMethodComboBox2.Name = "_groundSurveyMethodComboBox2"
        Me._groundSurveyMethodComboBox2.Size = New System.Drawing.Size(200, 20)
        Me._groundSurveyMethodComboBox2.TabIndex = 204
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.SystemColors.HotTrack
        Me.Label5.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(3)
        Me.Label5.Size = New System.Drawing.Size(640, 18)
        Me.Label5.TabIndex = 177
        Me.Label5.Text = "地盤の調査方法等　(1-6) (1-7)"
        '
        '_groundSurveyMethodTextBox1
        '
        Me._groundSurveyMethodTextBox1.Enabled = False
        Me._groundSurveyMethodTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._groundSurveyMethodTextBox1.Location = New System.Drawing.Point(30, 52)
        Me._groundSurveyMethodTextBox1.Name = "_groundSurveyMethodTextBox1"
        Me._groundSurveyMethodTextBox1.Size = New System.Drawing.Size(200, 19)
        Me._groundSurveyMethodTextBox1.TabIndex = 203
        '
        '_pileCheckBox
        '
        Me._pileCheckBox.AutoSize = True
        Me._pileCheckBox.Location = New System.Drawing.Point(0, 826)
        Me._pileCheckBox.Margin = New System.Windows.Forms.Padding(13, 5, 3, 0)
        Me._pileCheckBox.Name = "_pileCheckBox"
        Me._pileCheckBox.Padding = New System.Windows.Forms.Padding(13, 0, 0, 0)
        Me._pileCheckBox.Size = New System.Drawing.Size(119, 16)
        Me._pileCheckBox.TabIndex = 220
        Me._pileCheckBox.Text = "杭の許容支持力"
        Me._pileCheckBox.UseVisualStyleBackColor = False
        '
        '_groundSurveyMethodLabel2
        '
        Me._groundSurveyMethodLabel2.AutoSize = True
        Me._groundSurveyMethodLabel2.Location = New System.Drawing.Point(241, 29)
        Me._groundSurveyMethodLabel2.Margin = New System.Windows.Forms.Padding(8, 0, 3, 0)
        Me._groundSurveyMethodLabel2.Name = "_groundSurveyMethodLabel2"
        Me._groundSurveyMethodLabel2.Size = New System.Drawing.Size(13, 12)
        Me._groundSurveyMethodLabel2.TabIndex = 248
        Me._groundSurveyMethodLabel2.Text = "2."
        '
        '_blockImprovePanel
        '
        Me._blockImprovePanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockImprovePanel.Controls.Add(Me._improveGroupBox)
        Me._blockImprovePanel.Controls.Add(Me._improveGroupBox2)
        Me._blockImprovePanel.Location = New System.Drawing.Point(0, 474)
        Me._blockImprovePanel.Margin = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me._blockImprovePanel.Name = "_blockImprovePanel"
        Me._blockImprovePanel.Size = New System.Drawing.Size(640, 319)
        Me._blockImprovePanel.TabIndex = 144
        '
        '_improveGroupBox
        '
        Me._improveGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._improveGroupBox.Controls.Add(Me._improveMethodTextBox2)
        Me._improveGroupBox.Controls.Add(Me._improveMethodTextBox1)
        Me._improveGroupBox.Controls.Add(Me.Label10)
        Me._improveGroupBox.Controls.Add(Me._improveMethodComboBox2)
        Me._improveGroupBox.Controls.Add(Me._improveMethodComboBox1)
        Me._improveGroupBox.Controls.Add(Me._improveMethodLabel2)
        Me._improveGroupBox.Controls.Add(Me._improveModeCheckBox2)
        Me._improveGroupBox.Controls.Add(Me._improveModeCheckBox1)
        Me._improveGroupBox.Controls.Add(Me._improveMethodLabel1)
        Me._improveGroupBox.Controls.Add(Me.Label7)
        Me._improveGroupBox.Controls.Add(Me.Label49)
        Me._improveGroupBox.Controls.Add(Me._improveModeTextBox2)
        Me._improveGroupBox.Controls.Add(Me._improveModeTextBox1)
        Me._improveGroupBox.Location = New System.Drawing.Point(13, 10)
        Me._improveGroupBox.Margin = New System.Windows.Forms.Padding(13, 10, 10, 3)
        Me._improveGroupBox.Name = "_improveGroupBox"
        Me._improveGroupBox.Size = New System.Drawing.Size(616, 130)
        Me._improveGroupBox.TabIndex = 245
        Me._improveGroupBox.TabStop = False
        Me._improveGroupBox.Text = "杭状改良地盤"
        '
        '_improveMethodTextBox2
        '
        Me._improveMethodTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._improveMethodTextBox2.Location = New System.Drawing.Point(374, 95)
        Me._improveMethodTextBox2.Name = "_improveMethodTextBox2"
        Me._improveMethodTextBox2.Size = New System.Drawing.Size(200, 19)
        Me._improveMethodTextBox2.TabIndex = 209
        '
        '_improveMethodTextBox1
        '
        Me._improveMethodTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._improveMethodTextBox1.Location = New System.Drawing.Point(144, 95)
        Me._improveMethodTextBox1.Name = "_improveMethodTextBox1"
        Me._improveMethodTextBox1.Size = New System.Drawing.Size(200, 19)
        Me._improveMethodTextBox1.TabIndex = 207
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(16, 72)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(83, 12)
        Me.Label10.TabIndex = 250
        Me.Label10.Text = "地盤改良方法："
        '
        '_improveMethodComboBox2
        '
        Me._improveMethodComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._improveMethodComboBox2.FormattingEnabled = True
        Me._improveMethodComboBox2.Location = New System.Drawing.Point(374, 69)
        Me._improveMethodComboBox2.Name = "_improveMethodComboBox2"
        Me._improveMethodComboBox2.Size = New System.Drawing.Size(200, 20)
        Me._improveMethodComboBox2.TabIndex = 208
        '
        '_improveMethodComboBox1
        '
        Me._improveMethodComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._improveMethodComboBox1.FormattingEnabled = True
        Me._improveMethodComboBox1.Location = New System.Drawing.Point(144, 69)
        Me._improveMethodComboBox1.Name = "_improveMethodComboBox1"
        Me._improveMethodComboBox1.Size = New System.Drawing.Size(200, 20)
        Me._improveMethodComboBox1.TabIndex = 206
        '
        '_improveMethodLabel2
        '
        Me._improveMethodLabel2.AutoSize = True
        Me._improveMethodLabel2.Location = New System.Drawing.Point(355, 72)
        Me._improveMethodLabel2.Margin = New System.Windows.Forms.Padding(8, 0, 3, 0)
        Me._improveMethodLabel2.Name = "_improveMethodLabel2"
        Me._improveMethodLabel2.Size = New System.Drawing.Size(13, 12)
        Me._improveMethodLabel2.TabIndex = 248
        Me._improveMethodLabel2.Text = "2."
        '
        '_improveModeCheckBox2
        '
        Me._improveModeCheckBox2.AutoSize = True
        Me._improveModeCheckBox2.Location = New System.Drawing.Point(16, 46)
        Me._improveModeCheckBox2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._improveModeCheckBox2.Name = "_improveModeCheckBox2"
        Me._improveModeCheckBox2.Size = New System.Drawing.Size(90, 16)
        Me._improveModeCheckBox2.TabIndex = 212
        Me._improveModeCheckBox2.Text = "許容支持力："
        Me._improveModeCheckBox2.UseVisualStyleBackColor = False
        '
        '_improveModeCheckBox1
        '
        Me._improveModeCheckBox1.AutoSize = True
        Me._improveModeCheckBox1.Location = New System.Drawing.Point(16, 21)
        Me._improveModeCheckBox1.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._improveModeCheckBox1.Name = "_improveModeCheckBox1"
        Me._improveModeCheckBox1.Size = New System.Drawing.Size(102, 16)
        Me._improveModeCheckBox1.TabIndex = 212
        Me._improveModeCheckBox1.Text = "許容支持力度："
        Me._improveModeCheckBox1.UseVisualStyleBackColor = False
        '
        '_improveMethodLabel1
        '
        Me._improveMethodLabel1.AutoSize = True
        Me._improveMethodLabel1.Location = New System.Drawing.Point(125, 72)
        Me._improveMethodLabel1.Name = "_improveMethodLabel1"
        Me._improveMethodLabel1.Size = New System.Drawing.Size(13, 12)
        Me._improveMethodLabel1.TabIndex = 248
        Me._improveMethodLabel1.Text = "1."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(200, 47)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(154, 12)
        Me.Label7.TabIndex = 246
        Me.Label7.Text = "[kN/本]　※整数未満切り捨て"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(200, 22)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(154, 12)
        Me.Label49.TabIndex = 246
        Me.Label49.Text = "[kN/㎡]　※整数未満切り捨て"
        '
        '_improveModeTextBox2
        '
        Me._improveModeTextBox2.Enabled = False
        Me._improveModeTextBox2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._improveModeTextBox2.Location = New System.Drawing.Point(127, 44)
        Me._improveModeTextBox2.Name = "_improveModeTextBox2"
        Me._improveModeTextBox2.Size = New System.Drawing.Size(67, 19)
        Me._improveModeTextBox2.TabIndex = 201
        Me._improveModeTextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_improveModeTextBox1
        '
        Me._improveModeTextBox1.Enabled = False
        Me._improveModeTextBox1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._improveModeTextBox1.Location = New System.Drawing.Point(127, 19)
        Me._improveModeTextBox1.Name = "_improveModeTextBox1"
        Me._improveModeTextBox1.Size = New System.Drawing.Size(67, 19)
        Me._improveModeTextBox1.TabIndex = 201
        Me._improveModeTextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_improveGroupBox2
        '
        Me._improveGroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._improveGroupBox2.Controls.Add(Me._improveFormCheckBox4)
        Me._improveGroupBox2.Controls.Add(Me._improveFormCheckBox3)
        Me._improveGroupBox2.Controls.Add(Me._improveFormTextBox)
        Me._improveGroupBox2.Controls.Add(Me._improveFormCheckBox2)
        Me._improveGroupBox2.Controls.Add(Me._improveFormCheckBox1)
        Me._improveGroupBox2.Controls.Add(Me.Label51)
        Me._improveGroupBox2.Controls.Add(Me._improveStructureMethodTextBox)
        Me._improveGroupBox2.Controls.Add(Me._improveStructureMethodCheckBox2)
        Me._improveGroupBox2.Controls.Add(Me._improveStructureMethodCheckBox1)
        Me._improveGroupBox2.Controls.Add(Me.Label52)
        Me._improveGroupBox2.Location = New System.Drawing.Point(13, 148)
        Me._improveGroupBox2.Margin = New System.Windows.Forms.Padding(13, 5, 10, 3)
        Me._improveGroupBox2.Name = "_improveGroupBox2"
        Me._improveGroupBox2.Size = New System.Drawing.Size(616, 169)
        Me._improveGroupBox2.TabIndex = 179
        Me._improveGroupBox2.TabStop = False
        Me._improveGroupBox2.Text = "直接基礎"
        '
        '_improveFormCheckBox4
        '
        Me._improveFormCheckBox4.AutoSize = True
        Me._improveFormCheckBox4.Location = New System.Drawing.Point(127, 135)
        Me._improveFormCheckBox4.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._improveFormCheckBox4.Name = "_improveFormCheckBox4"
        Me._improveFormCheckBox4.Size = New System.Drawing.Size(55, 16)
        Me._improveFormCheckBox4.TabIndex = 218
        Me._improveFormCheckBox4.Text = "その他"
        Me._improveFormCheckBox4.UseVisualStyleBackColor = False
        '
        '_improveFormCheckBox3
        '
        Me._improveFormCheckBox3.AutoSize = True
        Me._improveFormCheckBox3.Location = New System.Drawing.Point(127, 113)
        Me._improveFormCheckBox3.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._improveFormCheckBox3.Name = "_improveFormCheckBox3"
        Me._improveFormCheckBox3.Size = New System.Drawing.Size(72, 16)
        Me._improveFormCheckBox3.TabIndex = 217
        Me._improveFormCheckBox3.Text = "独立基礎"
        Me._improveFormCheckBox3.UseVisualStyleBackColor = False
        '
        '_improveFormTextBox
        '
        Me._improveFormTextBox.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._improveFormTextBox.Location = New System.Drawing.Point(188, 133)
        Me._improveFormTextBox.Name = "_improveFormTextBox"
        Me._improveFormTextBox.Size = New System.Drawing.Size(246, 19)
        Me._improveFormTextBox.TabIndex = 219
        '
        '_improveFormCheckBox2
        '
        Me._improveFormCheckBox2.AutoSize = True
        Me._improveFormCheckBox2.Location = New System.Drawing.Point(127, 91)
        Me._improveFormCheckBox2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._improveFormCheckBox2.Name = "_improveFormCheckBox2"
        Me._improveFormCheckBox2.Size = New System.Drawing.Size(67, 16)
        Me._improveFormCheckBox2.TabIndex = 216
        Me._improveFormCheckBox2.Text = "べた基礎"
        Me._improveFormCheckBox2.UseVisualStyleBackColor = False
        '
        '_improveFormCheckBox1
        '
        Me._improveFormCheckBox1.AutoSize = True
        Me._improveFormCheckBox1.Location = New System.Drawing.Point(127, 69)
        Me._improveFormCheckBox1.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._improveFormCheckBox1.Name = "_improveFormCheckBox1"
        Me._improveFormCheckBox1.Size = New System.Drawing.Size(60, 16)
        Me._improveFormCheckBox1.TabIndex = 215
        Me._improveFormCheckBox1.Text = "布基礎"
        Me._improveFormCheckBox1.UseVisualStyleBackColor = False
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(18, 70)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(69, 12)
        Me.Label51.TabIndex = 181
        Me.Label51.Text = "基礎の形式："
        '
        '_improveStructureMethodTextBox
        '
        Me._improveStructureMethodTextBox.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._improveStructureMethodTextBox.Location = New System.Drawing.Point(188, 38)
        Me._improveStructureMethodTextBox.Name = "_improveStructureMethodTextBox"
        Me._improveStructureMethodTextBox.Size = New System.Drawing.Size(246, 19)
        Me._improveStructureMethodTextBox.TabIndex = 214
        '
        '_improveStructureMethodCheckBox2
        '
        Me._improveStructureMethodCheckBox2.AutoSize = True
        Me._improveStructureMethodCheckBox2.Location = New System.Drawing.Point(127, 40)
        Me._improveStructureMethodCheckBox2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._improveStructureMethodCheckBox2.Name = "_improveStructureMethodCheckBox2"
        Me._improveStructureMethodCheckBox2.Size = New System.Drawing.Size(55, 16)
        Me._improveStructureMethodCheckBox2.TabIndex = 213
        Me._improveStructureMethodCheckBox2.Text = "その他"
        Me._improveStructureMethodCheckBox2.UseVisualStyleBackColor = False
        '
        '_improveStructureMethodCheckBox1
        '
        Me._improveStructureMethodCheckBox1.AutoSize = True
        Me._improveStructureMethodCheckBox1.Location = New System.Drawing.Point(127, 18)
        Me._improveStructureMethodCheckBox1.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._improveStructureMethodCheckBox1.Name = "_improveStructureMethodCheckBox1"
        Me._improveStructureMethodCheckBox1.Size = New System.Drawing.Size(110, 16)
        Me._improveStructureMethodCheckBox1.TabIndex = 212
        Me._improveStructureMethodCheckBox1.Text = "鉄筋コンクリート造"
        Me._improveStructureMethodCheckBox1.UseVisualStyleBackColor = False
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(18, 19)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(93, 12)
        Me.Label52.TabIndex = 177
        Me.Label52.Text = "基礎の構造方法："
        '
        '_blockGroundPanel
        '
        Me._blockGroundPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockGroundPanel.Controls.Add(Me._groundGroupBox)
        Me._blockGroundPanel.Controls.Add(Me._directGroundGroupBox)
        Me._blockGroundPanel.Location = New System.Drawing.Point(0, 128)
        Me._blockGroundPanel.Margin = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me._blockGroundPanel.Name = "_blockGroundPanel"
        Me._blockGroundPanel.Size = New System.Drawing.Size(640, 289)
        Me._blockGroundPanel.TabIndex = 144
        '
        '_groundGroupBox
        '
        Me._groundGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._groundGroupBox.Controls.Add(Me._groundImproveTextBox2)
        Me._groundGroupBox.Controls.Add(Me._groundImproveTextBox1)
        Me._groundGroupBox.Controls.Add(Me.Label11)
        Me._groundGroupBox.Controls.Add(Me._groundImproveComboBox2)
        Me._groundGroupBox.Controls.Add(Me._groundImproveComboBox1)
        Me._groundGroupBox.Controls.Add(Me._groundImproveLabel2)
        Me._groundGroupBox.Controls.Add(Me._groundImproveLabel1)
        Me._groundGroupBox.Controls.Add(Me.Label9)
        Me._groundGroupBox.Controls.Add(Me.Label6)
        Me._groundGroupBox.Controls.Add(Me._groundTextBox)
        Me._groundGroupBox.Location = New System.Drawing.Point(13, 10)
        Me._groundGroupBox.Margin = New System.Windows.Forms.Padding(13, 10, 10, 3)
        Me._groundGroupBox.Name = "_groundGroupBox"
        Me._groundGroupBox.Size = New System.Drawing.Size(616, 100)
        Me._groundGroupBox.TabIndex = 245
        Me._groundGroupBox.TabStop = False
        Me._groundGroupBox.Text = "地盤の許容応力度"
        '
        '_groundImproveTextBox2
        '
        Me._groundImproveTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._groundImproveTextBox2.Location = New System.Drawing.Point(374, 70)
        Me._groundImproveTextBox2.Name = "_groundImproveTextBox2"
        Me._groundImproveTextBox2.Size = New System.Drawing.Size(200, 19)
        Me._groundImproveTextBox2.TabIndex = 209
        '
        '_groundImproveTextBox1
        '
        Me._groundImproveTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._groundImproveTextBox1.Location = New System.Drawing.Point(144, 70)
        Me._groundImproveTextBox1.Name = "_groundImproveTextBox1"
        Me._groundImproveTextBox1.Size = New System.Drawing.Size(200, 19)
        Me._groundImproveTextBox1.TabIndex = 207
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(16, 47)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(83, 12)
        Me.Label11.TabIndex = 250
        Me.Label11.Text = "地盤改良方法："
        '
        '_groundImproveComboBox2
        '
        Me._groundImproveComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._groundImproveComboBox2.FormattingEnabled = True
        Me._groundImproveComboBox2.Location = New System.Drawing.Point(374, 44)
        Me._groundImproveComboBox2.Name = "_groundImproveComboBox2"
        Me._groundImproveComboBox2.Size = New System.Drawing.Size(200, 20)
        Me._groundImproveComboBox2.TabIndex = 208
        '
        '_groundImproveComboBox1
        '
        Me._groundImproveComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._groundImproveComboBox1.FormattingEnabled = True
        Me._groundImproveComboBox1.Location = New System.Drawing.Point(144, 44)
        Me._groundImproveComboBox1.Name = "_groundImproveComboBox1"
        Me._groundImproveComboBox1.Size = New System.Drawing.Size(200, 20)
        Me._groundImproveComboBox1.TabIndex = 206
        '
        '_groundImproveLabel2
        '
        Me._groundImproveLabel2.AutoSize = True
        Me._groundImproveLabel2.Location = New System.Drawing.Point(355, 47)
        Me._groundImproveLabel2.Margin = New System.Windows.Forms.Padding(8, 0, 3, 0)
        Me._groundImproveLabel2.Name = "_groundImproveLabel2"
        Me._groundImproveLabel2.Size = New System.Drawing.Size(13, 12)
        Me._groundImproveLabel2.TabIndex = 248
        Me._groundImproveLabel2.Text = "2."
        '
        '_groundImproveLabel1
        '
        Me._groundImproveLabel1.AutoSize = True
        Me._groundImproveLabel1.Location = New System.Drawing.Point(125, 47)
        Me._groundImproveLabel1.Name = "_groundImproveLabel1"
        Me._groundImproveLabel1.Size = New System.Drawing.Size(13, 12)
        Me._groundImproveLabel1.TabIndex = 248
        Me._groundImproveLabel1.Text = "1."
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(200, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(154, 12)
        Me.Label9.TabIndex = 246
        Me.Label9.Text = "[kN/㎡]　※整数未満切り捨て"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(105, 12)
        Me.Label6.TabIndex = 245
        Me.Label6.Text = "地盤の許容応力度："
        '
        '_groundTextBox
        '
        Me._groundTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._groundTextBox.Location = New System.Drawing.Point(127, 19)
        Me._groundTextBox.Name = "_groundTextBox"
        Me._groundTextBox.Size = New System.Drawing.Size(67, 19)
        Me._groundTextBox.TabIndex = 201
        Me._groundTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_directGroundGroupBox
        '
        Me._directGroundGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._directGroundGroupBox.Controls.Add(Me._groundFormCheckBox4)
        Me._directGroundGroupBox.Controls.Add(Me._groundFormCheckBox3)
        Me._directGroundGroupBox.Controls.Add(Me._groundFormTextBox)
        Me._directGroundGroupBox.Controls.Add(Me._groundFormCheckBox2)
        Me._directGroundGroupBox.Controls.Add(Me._groundFormCheckBox1)
        Me._directGroundGroupBox.Controls.Add(Me.Label20)
        Me._directGroundGroupBox.Controls.Add(Me._structureMethodTextBox)
        Me._directGroundGroupBox.Controls.Add(Me._structureMethodCheckBox2)
        Me._directGroundGroupBox.Controls.Add(Me._structureMethodCheckBox1)
        Me._directGroundGroupBox.Controls.Add(Me.Label23)
        Me._directGroundGroupBox.Location = New System.Drawing.Point(13, 118)
        Me._directGroundGroupBox.Margin = New System.Windows.Forms.Padding(13, 5, 10, 3)
        Me._directGroundGroupBox.Name = "_directGroundGroupBox"
        Me._directGroundGroupBox.Size = New System.Drawing.Size(616, 169)
        Me._directGroundGroupBox.TabIndex = 179
        Me._directGroundGroupBox.TabStop = False
        Me._directGroundGroupBox.Text = "直接基礎"
        '
        '_groundFormCheckBox4
        '
        Me._groundFormCheckBox4.AutoSize = True
        Me._groundFormCheckBox4.Location = New System.Drawing.Point(127, 135)
        Me._groundFormCheckBox4.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._groundFormCheckBox4.Name = "_groundFormCheckBox4"
        Me._groundFormCheckBox4.Size = New System.Drawing.Size(55, 16)
        Me._groundFormCheckBox4.TabIndex = 218
        Me._groundFormCheckBox4.Text = "その他"
        Me._groundFormCheckBox4.UseVisualStyleBackColor = False
        '
        '_groundFormCheckBox3
        '
        Me._groundFormCheckBox3.AutoSize = True
        Me._groundFormCheckBox3.Location = New System.Drawing.Point(127, 113)
        Me._groundFormCheckBox3.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._groundFormCheckBox3.Name = "_groundFormCheckBox3"
        Me._groundFormCheckBox3.Size = New System.Drawing.Size(72, 16)
        Me._groundFormCheckBox3.TabIndex = 217
        Me._groundFormCheckBox3.Text = "独立基礎"
        Me._groundFormCheckBox3.UseVisualStyleBackColor = False
        '
        '_groundFormTextBox
        '
        Me._groundFormTextBox.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._groundFormTextBox.Location = New System.Drawing.Point(188, 133)
        Me._groundFormTextBox.Name = "_groundFormTextBox"
        Me._groundFormTextBox.Size = New System.Drawing.Size(246, 19)
        Me._groundFormTextBox.TabIndex = 219
        '
        '_groundFormCheckBox2
        '
        Me._groundFormCheckBox2.AutoSize = True
        Me._groundFormCheckBox2.Location = New System.Drawing.Point(127, 91)
        Me._groundFormCheckBox2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._groundFormCheckBox2.Name = "_groundFormCheckBox2"
        Me._groundFormCheckBox2.Size = New System.Drawing.Size(67, 16)
        Me._groundFormCheckBox2.TabIndex = 216
        Me._groundFormCheckBox2.Text = "べた基礎"
        Me._groundFormCheckBox2.UseVisualStyleBackColor = False
        '
        '_groundFormCheckBox1
        '
        Me._groundFormCheckBox1.AutoSize = True
        Me._groundFormCheckBox1.Location = New System.Drawing.Point(127, 69)
        Me._groundFormCheckBox1.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._groundFormCheckBox1.Name = "_groundFormCheckBox1"
        Me._groundFormCheckBox1.Size = New System.Drawing.Size(60, 16)
        Me._groundFormCheckBox1.TabIndex = 215
        Me._groundFormCheckBox1.Text = "布基礎"
        Me._groundFormCheckBox1.UseVisualStyleBackColor = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(18, 70)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(69, 12)
        Me.Label20.TabIndex = 181
        Me.Label20.Text = "基礎の形式："
        '
        '_structureMethodTextBox
        '
        Me._structureMethodTextBox.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._structureMethodTextBox.Location = New System.Drawing.Point(188, 38)
        Me._structureMethodTextBox.Name = "_structureMethodTextBox"
        Me._structureMethodTextBox.Size = New System.Drawing.Size(246, 19)
        Me._structureMethodTextBox.TabIndex = 214
        '
        '_structureMethodCheckBox2
        '
        Me._structureMethodCheckBox2.AutoSize = True
        Me._structureMethodCheckBox2.Location = New System.Drawing.Point(127, 40)
        Me._structureMethodCheckBox2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._structureMethodCheckBox2.Name = "_structureMethodCheckBox2"
        Me._structureMethodCheckBox2.Size = New System.Drawing.Size(55, 16)
        Me._structureMethodCheckBox2.TabIndex = 213
        Me._structureMethodCheckBox2.Text = "その他"
        Me._structureMethodCheckBox2.UseVisualStyleBackColor = False
        '
        '_structureMethodCheckBox1
        '
        Me._structureMethodCheckBox1.AutoSize = True
        Me._structureMethodCheckBox1.Location = New System.Drawing.Point(127, 18)
        Me._structureMethodCheckBox1.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._structureMethodCheckBox1.Name = "_structureMethodCheckBox1"
        Me._structureMethodCheckBox1.Size = New System.Drawing.Size(110, 16)
        Me._structureMethodCheckBox1.TabIndex = 212
        Me._structureMethodCheckBox1.Text = "鉄筋コンクリート造"
        Me._structureMethodCheckBox1.UseVisualStyleBackColor = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(18, 19)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(93, 12)
        Me.Label23.TabIndex = 177
        Me.Label23.Text = "基礎の構造方法："
        '
        '_displayItemHeaderLabel5
        '
        Me._displayItemHeaderLabel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._displayItemHeaderLabel5.BackColor = System.Drawing.SystemColors.HotTrack
        Me._displayItemHeaderLabel5.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._displayItemHeaderLabel5.Location = New System.Drawing.Point(0, 428)
        Me._displayItemHeaderLabel5.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._displayItemHeaderLabel5.Name = "_displayItemHeaderLabel5"
        Me._displayItemHeaderLabel5.Padding = New System.Windows.Forms.Padding(3)
        Me._displayItemHeaderLabel5.Size = New System.Drawing.Size(640, 18)
        Me._displayItemHeaderLabel5.TabIndex = 136
        Me._displayItemHeaderLabel5.Text = "杭状改良地盤の許容支持力度又は許容支持力　(1-6) (1-7)"
        '
        '_groundCheckBox
        '
        Me._groundCheckBox.AutoSize = True
        Me._groundCheckBox.Location = New System.Drawing.Point(0, 107)
        Me._groundCheckBox.Margin = New System.Windows.Forms.Padding(0, 5, 13, 0)
        Me._groundCheckBox.Name = "_groundCheckBox"
        Me._groundCheckBox.Padding = New System.Windows.Forms.Padding(13, 0, 0, 0)
        Me._groundCheckBox.Size = New System.Drawing.Size(131, 16)
        Me._groundCheckBox.TabIndex = 200
        Me._groundCheckBox.Text = "地盤の許容応力度"
        Me._groundCheckBox.UseVisualStyleBackColor = False
        '
        '_displayItemHeaderLabel3
        '
        Me._displayItemHeaderLabel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._displayItemHeaderLabel3.BackColor = System.Drawing.SystemColors.HotTrack
        Me._displayItemHeaderLabel3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._displayItemHeaderLabel3.Location = New System.Drawing.Point(0, 84)
        Me._displayItemHeaderLabel3.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._displayItemHeaderLabel3.Name = "_displayItemHeaderLabel3"
        Me._displayItemHeaderLabel3.Padding = New System.Windows.Forms.Padding(3)
        Me._displayItemHeaderLabel3.Size = New System.Drawing.Size(640, 18)
        Me._displayItemHeaderLabel3.TabIndex = 177
        Me._displayItemHeaderLabel3.Text = "地盤の許容応力度　(1-6) (1-7)"
        '
        '_improveCheckBox
        '
        Me._improveCheckBox.AutoSize = True
        Me._improveCheckBox.Location = New System.Drawing.Point(0, 451)
        Me._improveCheckBox.Margin = New System.Windows.Forms.Padding(13, 5, 3, 0)
        Me._improveCheckBox.Name = "_improveCheckBox"
        Me._improveCheckBox.Padding = New System.Windows.Forms.Padding(13, 0, 0, 0)
        Me._improveCheckBox.Size = New System.Drawing.Size(109, 16)
        Me._improveCheckBox.TabIndex = 220
        Me._improveCheckBox.Text = "杭状改良地盤"
        Me._improveCheckBox.UseVisualStyleBackColor = False
        '
        '_blockPilePanel
        '
        Me._blockPilePanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockPilePanel.Controls.Add(Me._pileBearingCapacityGroupBox)
        Me._blockPilePanel.Controls.Add(Me._pileFoundationGroupBox)
        Me._blockPilePanel.Location = New System.Drawing.Point(0, 848)
        Me._blockPilePanel.Margin = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me._blockPilePanel.Name = "_blockPilePanel"
        Me._blockPilePanel.Size = New System.Drawing.Size(640, 406)
        Me._blockPilePanel.TabIndex = 145
        '
        '_pileBearingCapacityGroupBox
        '
        Me._pileBearingCapacityGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._pileBearingCapacityGroupBox.Controls.Add(Me._pileBearingCapacitySheet)
        Me._pileBearingCapacityGroupBox.Controls.Add(Me.Label1)
        Me._pileBearingCapacityGroupBox.Controls.Add(Me.Label41)
        Me._pileBearingCapacityGroupBox.Controls.Add(Me.Label19)
        Me._pileBearingCapacityGroupBox.Controls.Add(Me.Label37)
        Me._pileBearingCapacityGroupBox.Location = New System.Drawing.Point(13, 12)
        Me._pileBearingCapacityGroupBox.Margin = New System.Windows.Forms.Padding(13, 10, 10, 3)
        Me._pileBearingCapacityGroupBox.Name = "_pileBearingCapacityGroupBox"
        Me._pileBearingCapacityGroupBox.Size = New System.Drawing.Size(616, 70)
        Me._pileBearingCapacityGroupBox.TabIndex = 147
        Me._pileBearingCapacityGroupBox.TabStop = False
        Me._pileBearingCapacityGroupBox.Text = "杭の許容支持力"
        '
        '_pileBearingCapacitySheet
        '
        Me._pileBearingCapacitySheet.AutoSize = True
        Me._pileBearingCapacitySheet.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._pileBearingCapacitySheet.Data = CType(resources.GetObject("_pileBearingCapacitySheet.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._pileBearingCapacitySheet.Enabled = False
        Me._pileBearingCapacitySheet.Location = New System.Drawing.Point(127, 18)
        Me._pileBearingCapacitySheet.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me._pileBearingCapacitySheet.Name = "_pileBearingCapacitySheet"
        Me._pileBearingCapacitySheet.Size = New System.Drawing.Size(104, 40)
        Me._pileBearingCapacitySheet.TabIndex = 221
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(237, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 12)
        Me.Label1.TabIndex = 160
        Me.Label1.Text = "[kN/本]"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(288, 41)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(106, 12)
        Me.Label41.TabIndex = 159
        Me.Label41.Text = "※整数未満切り捨て"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(288, 21)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(297, 12)
        Me.Label19.TabIndex = 159
        Me.Label19.Text = "※全ての支持力が同じ場合は、最低値欄に入力してください。"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(18, 21)
        Me.Label37.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(93, 12)
        Me.Label37.TabIndex = 159
        Me.Label37.Text = "杭の許容支持力："
        '
        '_pileFoundationGroupBox
        '
        Me._pileFoundationGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._pileFoundationGroupBox.Controls.Add(Me._pileImagePanel)
        Me._pileFoundationGroupBox.Controls.Add(Me.Label32)
        Me._pileFoundationGroupBox.Controls.Add(Me._pileSheet)
        Me._pileFoundationGroupBox.Controls.Add(Me._pileFoundationMethodCheckBox2)
        Me._pileFoundationGroupBox.Controls.Add(Me._pileFoundationMethodCheckBox1)
        Me._pileFoundationGroupBox.Controls.Add(Me.Label27)
        Me._pileFoundationGroupBox.Controls.Add(Me._pileFoundationTypeCheckBox2)
        Me._pileFoundationGroupBox.Controls.Add(Me.Label3)
        Me._pileFoundationGroupBox.Controls.Add(Me.Label42)
        Me._pileFoundationGroupBox.Controls.Add(Me.Label40)
        Me._pileFoundationGroupBox.Controls.Add(Me._pileFoundationTypeCheckBox1)
        Me._pileFoundationGroupBox.Controls.Add(Me.Label26)
        Me._pileFoundationGroupBox.Location = New System.Drawing.Point(13, 90)
        Me._pileFoundationGroupBox.Margin = New System.Windows.Forms.Padding(13, 5, 10, 3)
        Me._pileFoundationGroupBox.Name = "_pileFoundationGroupBox"
        Me._pileFoundationGroupBox.Size = New System.Drawing.Size(616, 302)
        Me._pileFoundationGroupBox.TabIndex = 146
        Me._pileFoundationGroupBox.TabStop = False
        Me._pileFoundationGroupBox.Text = "杭基礎"
        '
        '_pileImagePanel
        '
        Me._pileImagePanel.AutoSize = True
        Me._pileImagePanel.BackColor = System.Drawing.SystemColors.Window
        Me._pileImagePanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me._pileImagePanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._pileImagePanel.Location = New System.Drawing.Point(270, 18)
        Me._pileImagePanel.Margin = New System.Windows.Forms.Padding(13, 3, 8, 6)
        Me._pileImagePanel.Name = "_pileImagePanel"
        Me._pileImagePanel.Size = New System.Drawing.Size(440, 250)
        Me._pileImagePanel.TabIndex = 231
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(18, 67)
        Me.Label32.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(65, 12)
        Me.Label32.TabIndex = 177
        Me.Label32.Text = "杭径・杭長："
        '
        '_pileSheet
        '
        Me._pileSheet.AutoSize = True
        Me._pileSheet.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._pileSheet.Data = CType(resources.GetObject("_pileSheet.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._pileSheet.Enabled = False
        Me._pileSheet.Location = New System.Drawing.Point(16, 84)
        Me._pileSheet.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._pileSheet.Name = "_pileSheet"
        Me._pileSheet.Size = New System.Drawing.Size(238, 94)
        Me._pileSheet.TabIndex = 230
        '
        '_pileFoundationMethodCheckBox2
        '
        Me._pileFoundationMethodCheckBox2.AutoSize = True
        Me._pileFoundationMethodCheckBox2.Location = New System.Drawing.Point(190, 42)
        Me._pileFoundationMethodCheckBox2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._pileFoundationMethodCheckBox2.Name = "_pileFoundationMethodCheckBox2"
    End Sub

End Class
End Namespace
