Namespace ZALLALOR
Partial Class LongTermDeteriorationWooden
    Inherits LongTermWorkPageFormBase

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._workAreaPanel = New System.Windows.Forms.Panel
        Me._mainNewPanel = New System.Windows.Forms.Panel
        Me._blockMainPanel5 = New System.Windows.Forms.Panel
        Me._underfloorHeightGroupBox = New System.Windows.Forms.GroupBox
        Me._underfloorHeightCheckBox2 = New System.Windows.Forms.CheckBox
        Me._underfloorHeightCheckBox1 = New System.Windows.Forms.CheckBox
        Me._underfloorHeightLabel3 = New System.Windows.Forms.Label
        Me._underfloorHeightLabel2 = New System.Windows.Forms.Label
        Me._underfloorHeightLabel1 = New System.Windows.Forms.Label
        Me._underfloorHeightCheckBox = New System.Windows.Forms.CheckBox
        Me._behindHutAreaGroupBox = New System.Windows.Forms.GroupBox
        Me._behindHutAreaCheckBox = New System.Windows.Forms.CheckBox
        Me._underfloorAreaGroupBox = New System.Windows.Forms.GroupBox
        Me._underfloorAreaCheckBox = New System.Windows.Forms.CheckBox
        Me._headerLabel11 = New System.Windows.Forms.Label
        Me._blockMainPanel4 = New System.Windows.Forms.Panel
        Me._atticSpaceVentilationGroupBox = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me._atticSpaceVentilationCheckBox2 = New System.Windows.Forms.CheckBox
        Me._atticSpaceVentilationCheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label64 = New System.Windows.Forms.Label
        Me._underFloorVentilationGroupBox = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me._underFloorVentilationDetailCheckBox3 = New System.Windows.Forms.CheckBox
        Me._underFloorVentilationDetailCheckBox2 = New System.Windows.Forms.CheckBox
        Me._underFloorVentilationDetailCheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me._underFloorVentilationCheckBox = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me._basicInsulationCheckBox = New System.Windows.Forms.CheckBox
        Me._groundDampproofGroupBox = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me._dampproofMethodCheckBox3 = New System.Windows.Forms.CheckBox
        Me._dampproofMethodCheckBox2 = New System.Windows.Forms.CheckBox
        Me._dampproofMethodCheckBox1 = New System.Windows.Forms.CheckBox
        Me._headerLabel10 = New System.Windows.Forms.Label
        Me._headerLabel9 = New System.Windows.Forms.Label
        Me._blockMainPanel3 = New System.Windows.Forms.Panel
        Me._headerLabel7 = New System.Windows.Forms.Label
        Me._headerLabel8 = New System.Windows.Forms.Label
        Me._foundationHeightCheckBox = New System.Windows.Forms.CheckBox
        Me._termiteRepellingGroupBox = New System.Windows.Forms.GroupBox
        Me._termiteRepellingCheckBox1 = New System.Windows.Forms.CheckBox
        Me._termiteRepellingCheckBox2 = New System.Windows.Forms.CheckBox
        Me._termiteRepellingDetailCheckBox3 = New System.Windows.Forms.CheckBox
        Me._termiteRepellingDetailCheckBox2 = New System.Windows.Forms.CheckBox
        Me._termiteRepellingDetailCheckBox1 = New System.Windows.Forms.CheckBox
        Me._blockMainPanel2 = New System.Windows.Forms.Panel
        Me._headerLabel6 = New System.Windows.Forms.Label
        Me._waterproofDressingRoomGroupBox = New System.Windows.Forms.GroupBox
        Me._waterproofDressingRoomCheckBox1 = New System.Windows.Forms.CheckBox
        Me._waterproofDressingRoomCheckBox3 = New System.Windows.Forms.CheckBox
        Me._waterproofDressingRoomCheckBox2 = New System.Windows.Forms.CheckBox
        Me._waterproofBathroomGroupBox = New System.Windows.Forms.GroupBox
        Me._waterproofBathroomCheckBox1 = New System.Windows.Forms.CheckBox
        Me._waterproofBathroomCheckBox3 = New System.Windows.Forms.CheckBox
        Me._waterproofBathroomCheckBox2 = New System.Windows.Forms.CheckBox
        Me._headerLabel5 = New System.Windows.Forms.Label
        Me._preservativeGroupBox = New System.Windows.Forms.GroupBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me._preservativeCheckBox1 = New System.Windows.Forms.CheckBox
        Me._preservativeCheckBox4 = New System.Windows.Forms.CheckBox
        Me._preservativeCheckBox3 = New System.Windows.Forms.CheckBox
        Me._preservativeCheckBox2 = New System.Windows.Forms.CheckBox
        Me._blockMainPanel1 = New System.Windows.Forms.Panel
        Me._headerLabel4 = New System.Windows.Forms.Label
        Me._outerWallStructureGroupBox = New System.Windows.Forms.GroupBox
        Me._outerWallPillarGroupBox = New System.Windows.Forms.GroupBox
        Me._outerWallPillarCheckBox3 = New System.Windows.Forms.CheckBox
        Me._outerWallPillarCheckBox4 = New System.Windows.Forms.CheckBox
        Me._outerWallPillarCheckBox1 = New System.Windows.Forms.CheckBox
        Me._outerWallPillarCheckBox2 = New System.Windows.Forms.CheckBox
        Me._plywoodGroupBox = New System.Windows.Forms.GroupBox
        Me._plywoodCheckBox = New System.Windows.Forms.CheckBox
        Me._foundationGroupBox = New System.Windows.Forms.GroupBox
        Me._foundationCheckBox1 = New System.Windows.Forms.CheckBox
        Me._foundationCheckBox2 = New System.Windows.Forms.CheckBox
        Me._outerWallK3CheckBox = New System.Windows.Forms.CheckBox
        Me._outerWallOtherCheckBox = New System.Windows.Forms.CheckBox
        Me._outerWallStructureCheckBox = New System.Windows.Forms.CheckBox
        Me._headerLabel3 = New System.Windows.Forms.Label
        Me._credentialNumberLabel = New System.Windows.Forms.Label
        Me._credentialNumberTextBox = New System.Windows.Forms.TextBox
        Me._credentialMethodCheckBox2 = New System.Windows.Forms.CheckBox
        Me._credentialMethodCheckBox1 = New System.Windows.Forms.CheckBox
        Me._credentialCheckBox = New System.Windows.Forms.CheckBox
        Me._displayItemHeaderLabel2 = New System.Windows.Forms.Label
        Me._displayItemHeaderLabel1 = New System.Windows.Forms.Label
        Me._mainPanel = New System.Windows.Forms.Panel
        Me._otherCheckBox = New System.Windows.Forms.CheckBox
        Me._headerLabel2 = New System.Windows.Forms.Label
        Me._headerLabel1 = New System.Windows.Forms.Label
        Me._underfloorMeasuresCheckBox3 = New System.Windows.Forms.CheckBox
        Me._underfloorMeasuresCheckBox2 = New System.Windows.Forms.CheckBox
        Me._underfloorMeasuresCheckBox1 = New System.Windows.Forms.CheckBox
        Me._descriptionPanel = New System.Windows.Forms.Panel
        Me._descriptionHeaderLabel = New System.Windows.Forms.Label
        Me._descriptionCheckBox5 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox6 = New System.Windows.Forms.CheckBox
        Me._descriptionTextBox1 = New System.Windows.Forms.TextBox
        Me._descriptionLabel1 = New System.Windows.Forms.Label
        Me._descriptionLabel2 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me._descriptionTextBox2 = New System.Windows.Forms.TextBox
        Me._descriptionCheckBox3 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox4 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox1 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox2 = New System.Windows.Forms.CheckBox
        Me._evaluationCredentialMethodCheckBox3 = New System.Windows.Forms.CheckBox
        Me._evaluationCredentialNumberLabel = New System.Windows.Forms.Label
        Me._evaluationCredentialNumberTextBox = New System.Windows.Forms.TextBox
        Me._evaluationCredentialMethodCheckBox2 = New System.Windows.Forms.CheckBox
        Me._evaluationCredentialMethodCheckBox1 = New System.Windows.Forms.CheckBox
        Me._workAreaPanel.SuspendLayout()
        Me._mainNewPanel.SuspendLayout()
        Me._blockMainPanel5.SuspendLayout()
        Me._underfloorHeightGroupBox.SuspendLayout()
        Me._behindHutAreaGroupBox.SuspendLayout()
        Me._underfloorAreaGroupBox.SuspendLayout()
        Me._blockMainPanel4.SuspendLayout()
        Me._atticSpaceVentilationGroupBox.SuspendLayout()
        Me._underFloorVentilationGroupBox.SuspendLayout()
        Me._groundDampproofGroupBox.SuspendLayout()
        Me._blockMainPanel3.SuspendLayout()
        Me._termiteRepellingGroupBox.SuspendLayout()
        Me._blockMainPanel2.SuspendLayout()
        Me._waterproofDressingRoomGroupBox.SuspendLayout()
        Me._waterproofBathroomGroupBox.SuspendLayout()
        Me._preservativeGroupBox.SuspendLayout()
        Me._blockMainPanel1.SuspendLayout()
        Me._outerWallStructureGroupBox.SuspendLayout()
        Me._outerWallPillarGroupBox.SuspendLayout()
        Me._plywoodGroupBox.SuspendLayout()
        Me._foundationGroupBox.SuspendLayout()
        Me._mainPanel.SuspendLayout()
        Me._descriptionPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.AutoScroll = True
        Me._workAreaPanel.Controls.Add(Me._mainNewPanel)
        Me._workAreaPanel.Controls.Add(Me._displayItemHeaderLabel2)
        Me._workAreaPanel.Controls.Add(Me._displayItemHeaderLabel1)
        Me._workAreaPanel.Controls.Add(Me._mainPanel)
        Me._workAreaPanel.Location = New System.Drawing.Point(7, 7)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(697, 1783)
        Me._workAreaPanel.TabIndex = 184
        '
        '_mainNewPanel
        '
        Me._mainNewPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._mainNewPanel.Controls.Add(Me._evaluationCredentialMethodCheckBox3)
        Me._mainNewPanel.Controls.Add(Me._evaluationCredentialNumberLabel)
        Me._mainNewPanel.Controls.Add(Me._evaluationCredentialNumberTextBox)
        Me._mainNewPanel.Controls.Add(Me._evaluationCredentialMethodCheckBox2)
        Me._mainNewPanel.Controls.Add(Me._evaluationCredentialMethodCheckBox1)
        Me._mainNewPanel.Controls.Add(Me._blockMainPanel5)
        Me._mainNewPanel.Controls.Add(Me._blockMainPanel4)
        Me._mainNewPanel.Controls.Add(Me._blockMainPanel3)
        Me._mainNewPanel.Controls.Add(Me._blockMainPanel2)
        Me._mainNewPanel.Controls.Add(Me._blockMainPanel1)
        Me._mainNewPanel.Controls.Add(Me._headerLabel3)
        Me._mainNewPanel.Controls.Add(Me._credentialNumberLabel)
        Me._mainNewPanel.Controls.Add(Me._credentialNumberTextBox)
        Me._mainNewPanel.Controls.Add(Me._credentialMethodCheckBox2)
        Me._mainNewPanel.Controls.Add(Me._credentialMethodCheckBox1)
        Me._mainNewPanel.Controls.Add(Me._credentialCheckBox)
        Me._mainNewPanel.Location = New System.Drawing.Point(0, 184)
        Me._mainNewPanel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._mainNewPanel.Name = "_mainNewPanel"
        Me._mainNewPanel.Size = New System.Drawing.Size(697, 1599)
        Me._mainNewPanel.TabIndex = 3
        '
        '_blockMainPanel5
        '
        Me._blockMainPanel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockMainPanel5.Controls.Add(Me._underfloorHeightGroupBox)
        Me._blockMainPanel5.Controls.Add(Me._behindHutAreaGroupBox)
        Me._blockMainPanel5.Controls.Add(Me._underfloorAreaGroupBox)
        Me._blockMainPanel5.Controls.Add(Me._headerLabel11)
        Me._blockMainPanel5.Location = New System.Drawing.Point(0, 1386)
        Me._blockMainPanel5.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._blockMainPanel5.Name = "_blockMainPanel5"
        Me._blockMainPanel5.Size = New System.Drawing.Size(697, 213)
        Me._blockMainPanel5.TabIndex = 15
        '
        '_underfloorHeightGroupBox
        '
        Me._underfloorHeightGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._underfloorHeightGroupBox.Controls.Add(Me._underfloorHeightCheckBox2)
        Me._underfloorHeightGroupBox.Controls.Add(Me._underfloorHeightCheckBox1)
        Me._underfloorHeightGroupBox.Controls.Add(Me._underfloorHeightLabel3)
        Me._underfloorHeightGroupBox.Controls.Add(Me._underfloorHeightLabel2)
        Me._underfloorHeightGroupBox.Controls.Add(Me._underfloorHeightLabel1)
        Me._underfloorHeightGroupBox.Controls.Add(Me._underfloorHeightCheckBox)
        Me._underfloorHeightGroupBox.Location = New System.Drawing.Point(26, 136)
        Me._underfloorHeightGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 10, 3)
        Me._underfloorHeightGroupBox.Name = "_underfloorHeightGroupBox"
        Me._underfloorHeightGroupBox.Size = New System.Drawing.Size(660, 65)
        Me._underfloorHeightGroupBox.TabIndex = 3
        Me._underfloorHeightGroupBox.TabStop = False
        Me._underfloorHeightGroupBox.Text = "床下空間の有効高さ"
        '
        '_underfloorHeightCheckBox2
        '
        Me._underfloorHeightCheckBox2.AutoSize = True
        Me._underfloorHeightCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._underfloorHeightCheckBox2.Location = New System.Drawing.Point(406, 40)
        Me._underfloorHeightCheckBox2.Name = "_underfloorHeightCheckBox2"
        Me._underfloorHeightCheckBox2.Size = New System.Drawing.Size(36, 16)
        Me._underfloorHeightCheckBox2.TabIndex = 4
        Me._underfloorHeightCheckBox2.Text = "有"
        Me._underfloorHeightCheckBox2.UseVisualStyleBackColor = False
        '
        '_underfloorHeightCheckBox1
        '
        Me._underfloorHeightCheckBox1.AutoSize = True
        Me._underfloorHeightCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._underfloorHeightCheckBox1.Location = New System.Drawing.Point(354, 40)
        Me._underfloorHeightCheckBox1.Name = "_underfloorHeightCheckBox1"
        Me._underfloorHeightCheckBox1.Size = New System.Drawing.Size(36, 16)
        Me._underfloorHeightCheckBox1.TabIndex = 3
        Me._underfloorHeightCheckBox1.Text = "無"
        Me._underfloorHeightCheckBox1.UseVisualStyleBackColor = False
        '
        '_underfloorHeightLabel3
        '
        Me._underfloorHeightLabel3.AutoSize = True
        Me._underfloorHeightLabel3.Location = New System.Drawing.Point(446, 41)
        Me._underfloorHeightLabel3.Name = "_underfloorHeightLabel3"
        Me._underfloorHeightLabel3.Size = New System.Drawing.Size(11, 12)
        Me._underfloorHeightLabel3.TabIndex = 5
        Me._underfloorHeightLabel3.Text = "）"
        '
        '_underfloorHeightLabel2
        '
        Me._underfloorHeightLabel2.AutoSize = True
        Me._underfloorHeightLabel2.Location = New System.Drawing.Point(331, 41)
        Me._underfloorHeightLabel2.Name = "_underfloorHeightLabel2"
        Me._underfloorHeightLabel2.Size = New System.Drawing.Size(11, 12)
        Me._underfloorHeightLabel2.TabIndex = 2
        Me._underfloorHeightLabel2.Text = "（"
        '
        '_underfloorHeightLabel1
        '
        Me._underfloorHeightLabel1.AutoSize = True
        Me._underfloorHeightLabel1.Location = New System.Drawing.Point(35, 41)
        Me._underfloorHeightLabel1.Name = "_underfloorHeightLabel1"
        Me._underfloorHeightLabel1.Size = New System.Drawing.Size(294, 12)
        Me._underfloorHeightLabel1.TabIndex = 1
        Me._underfloorHeightLabel1.Text = "・点検に支障のない範囲で上記寸法に満たない部分の有無："
        '
        '_underfloorHeightCheckBox
        '
        Me._underfloorHeightCheckBox.AutoSize = True
        Me._underfloorHeightCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._underfloorHeightCheckBox.Location = New System.Drawing.Point(21, 18)
        Me._underfloorHeightCheckBox.Margin = New System.Windows.Forms.Padding(18, 10, 3, 3)
        Me._underfloorHeightCheckBox.Name = "_underfloorHeightCheckBox"
        Me._underfloorHeightCheckBox.Size = New System.Drawing.Size(186, 16)
        Me._underfloorHeightCheckBox.TabIndex = 0
        Me._underfloorHeightCheckBox.Text = "床下空間の有効高さ330mm以上"
        Me._underfloorHeightCheckBox.UseVisualStyleBackColor = False
        '
        '_behindHutAreaGroupBox
        '
        Me._behindHutAreaGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._behindHutAreaGroupBox.Controls.Add(Me._behindHutAreaCheckBox)
        Me._behindHutAreaGroupBox.Location = New System.Drawing.Point(26, 82)
        Me._behindHutAreaGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 10, 3)
        Me._behindHutAreaGroupBox.Name = "_behindHutAreaGroupBox"
        Me._behindHutAreaGroupBox.Size = New System.Drawing.Size(660, 46)
        Me._behindHutAreaGroupBox.TabIndex = 2
        Me._behindHutAreaGroupBox.TabStop = False
        Me._behindHutAreaGroupBox.Text = "小屋裏空間"
        '
        '_behindHutAreaCheckBox
        '
        Me._behindHutAreaCheckBox.AutoSize = True
        Me._behindHutAreaCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._behindHutAreaCheckBox.Location = New System.Drawing.Point(21, 18)
        Me._behindHutAreaCheckBox.Margin = New System.Windows.Forms.Padding(13, 10, 3, 3)
        Me._behindHutAreaCheckBox.Name = "_behindHutAreaCheckBox"
        Me._behindHutAreaCheckBox.Size = New System.Drawing.Size(179, 16)
        Me._behindHutAreaCheckBox.TabIndex = 0
        Me._behindHutAreaCheckBox.Text = "小屋裏空間ごとに点検口を設置"
        Me._behindHutAreaCheckBox.UseVisualStyleBackColor = False
        '
        '_underfloorAreaGroupBox
        '
        Me._underfloorAreaGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._underfloorAreaGroupBox.Controls.Add(Me._underfloorAreaCheckBox)
        Me._underfloorAreaGroupBox.Location = New System.Drawing.Point(26, 28)
        Me._underfloorAreaGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 10, 3)
        Me._underfloorAreaGroupBox.Name = "_underfloorAreaGroupBox"
        Me._underfloorAreaGroupBox.Size = New System.Drawing.Size(660, 46)
        Me._underfloorAreaGroupBox.TabIndex = 1
        Me._underfloorAreaGroupBox.TabStop = False
        Me._underfloorAreaGroupBox.Text = "床下空間"
        '
        '_underfloorAreaCheckBox
        '
        Me._underfloorAreaCheckBox.AutoSize = True
        Me._underfloorAreaCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._underfloorAreaCheckBox.Location = New System.Drawing.Point(21, 18)
        Me._underfloorAreaCheckBox.Margin = New System.Windows.Forms.Padding(13, 10, 3, 3)
        Me._underfloorAreaCheckBox.Name = "_underfloorAreaCheckBox"
        Me._underfloorAreaCheckBox.Size = New System.Drawing.Size(167, 16)
        Me._underfloorAreaCheckBox.TabIndex = 0
        Me._underfloorAreaCheckBox.Text = "床下空間ごとに点検口を設置"
        Me._underfloorAreaCheckBox.UseVisualStyleBackColor = False
        '
        '_headerLabel11
        '
        Me._headerLabel11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel11.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel11.Location = New System.Drawing.Point(13, 0)
        Me._headerLabel11.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me._headerLabel11.Name = "_headerLabel11"
        Me._headerLabel11.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel11.Size = New System.Drawing.Size(684, 18)
        Me._headerLabel11.TabIndex = 0
        Me._headerLabel11.Text = "点検措置"
        '
        '_blockMainPanel4
        '
        Me._blockMainPanel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockMainPanel4.Controls.Add(Me._atticSpaceVentilationGroupBox)
        Me._blockMainPanel4.Controls.Add(Me._underFloorVentilationGroupBox)
        Me._blockMainPanel4.Controls.Add(Me._groundDampproofGroupBox)
        Me._blockMainPanel4.Controls.Add(Me._headerLabel10)
        Me._blockMainPanel4.Controls.Add(Me._headerLabel9)
        Me._blockMainPanel4.Location = New System.Drawing.Point(0, 1093)
        Me._blockMainPanel4.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._blockMainPanel4.Name = "_blockMainPanel4"
        Me._blockMainPanel4.Size = New System.Drawing.Size(697, 287)
        Me._blockMainPanel4.TabIndex = 14
        '
        '_atticSpaceVentilationGroupBox
        '
        Me._atticSpaceVentilationGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._atticSpaceVentilationGroupBox.Controls.Add(Me.Label13)
        Me._atticSpaceVentilationGroupBox.Controls.Add(Me._atticSpaceVentilationCheckBox2)
        Me._atticSpaceVentilationGroupBox.Controls.Add(Me._atticSpaceVentilationCheckBox1)
        Me._atticSpaceVentilationGroupBox.Controls.Add(Me.Label64)
        Me._atticSpaceVentilationGroupBox.Location = New System.Drawing.Point(26, 219)
        Me._atticSpaceVentilationGroupBox.Margin = New System.Windows.Forms.Padding(13, 10, 10, 3)
        Me._atticSpaceVentilationGroupBox.Name = "_atticSpaceVentilationGroupBox"
        Me._atticSpaceVentilationGroupBox.Size = New System.Drawing.Size(660, 66)
        Me._atticSpaceVentilationGroupBox.TabIndex = 4
        Me._atticSpaceVentilationGroupBox.TabStop = False
        Me._atticSpaceVentilationGroupBox.Text = "小屋裏換気"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(392, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(224, 12)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "※いずれにも該当する場合はそれぞれにチェック"
        '
        '_atticSpaceVentilationCheckBox2
        '
        Me._atticSpaceVentilationCheckBox2.AutoSize = True
        Me._atticSpaceVentilationCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._atticSpaceVentilationCheckBox2.Location = New System.Drawing.Point(131, 40)
        Me._atticSpaceVentilationCheckBox2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._atticSpaceVentilationCheckBox2.Name = "_atticSpaceVentilationCheckBox2"
        Me._atticSpaceVentilationCheckBox2.Size = New System.Drawing.Size(235, 16)
        Me._atticSpaceVentilationCheckBox2.TabIndex = 2
        Me._atticSpaceVentilationCheckBox2.Text = "小屋裏 無 （屋根断熱工法・その他の措置）"
        Me._atticSpaceVentilationCheckBox2.UseVisualStyleBackColor = False
        '
        '_atticSpaceVentilationCheckBox1
        '
        Me._atticSpaceVentilationCheckBox1.AutoSize = True
        Me._atticSpaceVentilationCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._atticSpaceVentilationCheckBox1.Location = New System.Drawing.Point(131, 18)
        Me._atticSpaceVentilationCheckBox1.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._atticSpaceVentilationCheckBox1.Name = "_atticSpaceVentilationCheckBox1"
        Me._atticSpaceVentilationCheckBox1.Size = New System.Drawing.Size(167, 16)
        Me._atticSpaceVentilationCheckBox1.TabIndex = 1
        Me._atticSpaceVentilationCheckBox1.Text = "小屋裏 有 （換気措置による）"
        Me._atticSpaceVentilationCheckBox1.UseVisualStyleBackColor = False
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(20, 19)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(105, 12)
        Me.Label64.TabIndex = 0
        Me.Label64.Text = "小屋裏換気の措置："
        '
        '_underFloorVentilationGroupBox
        '
        Me._underFloorVentilationGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._underFloorVentilationGroupBox.Controls.Add(Me.Label12)
        Me._underFloorVentilationGroupBox.Controls.Add(Me.Panel1)
        Me._underFloorVentilationGroupBox.Controls.Add(Me._underFloorVentilationDetailCheckBox3)
        Me._underFloorVentilationGroupBox.Controls.Add(Me._underFloorVentilationDetailCheckBox2)
        Me._underFloorVentilationGroupBox.Controls.Add(Me._underFloorVentilationDetailCheckBox1)
        Me._underFloorVentilationGroupBox.Controls.Add(Me.Label9)
        Me._underFloorVentilationGroupBox.Controls.Add(Me._underFloorVentilationCheckBox)
        Me._underFloorVentilationGroupBox.Controls.Add(Me.Label5)
        Me._underFloorVentilationGroupBox.Controls.Add(Me._basicInsulationCheckBox)
        Me._underFloorVentilationGroupBox.Location = New System.Drawing.Point(26, 82)
        Me._underFloorVentilationGroupBox.Margin = New System.Windows.Forms.Padding(26, 5, 10, 3)
        Me._underFloorVentilationGroupBox.Name = "_underFloorVentilationGroupBox"
        Me._underFloorVentilationGroupBox.Size = New System.Drawing.Size(660, 96)
        Me._underFloorVentilationGroupBox.TabIndex = 2
        Me._underFloorVentilationGroupBox.TabStop = False
        Me._underFloorVentilationGroupBox.Text = "床下換気措置"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(150, 70)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(187, 12)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "※一部基礎断熱工法の場合もチェック"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(26, 62)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(13, 3, 13, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(617, 1)
        Me.Panel1.TabIndex = 6
        '
        '_underFloorVentilationDetailCheckBox3
        '
        Me._underFloorVentilationDetailCheckBox3.AutoSize = True
        Me._underFloorVentilationDetailCheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me._underFloorVentilationDetailCheckBox3.Location = New System.Drawing.Point(211, 40)
        Me._underFloorVentilationDetailCheckBox3.Name = "_underFloorVentilationDetailCheckBox3"
        Me._underFloorVentilationDetailCheckBox3.Size = New System.Drawing.Size(55, 16)
        Me._underFloorVentilationDetailCheckBox3.TabIndex = 4
        Me._underFloorVentilationDetailCheckBox3.Text = "その他"
        Me._underFloorVentilationDetailCheckBox3.UseVisualStyleBackColor = False
        '
        '_underFloorVentilationDetailCheckBox2
        '
        Me._underFloorVentilationDetailCheckBox2.AutoSize = True
        Me._underFloorVentilationDetailCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._underFloorVentilationDetailCheckBox2.Location = New System.Drawing.Point(128, 40)
        Me._underFloorVentilationDetailCheckBox2.Name = "_underFloorVentilationDetailCheckBox2"
        Me._underFloorVentilationDetailCheckBox2.Size = New System.Drawing.Size(67, 16)
        Me._underFloorVentilationDetailCheckBox2.TabIndex = 3
        Me._underFloorVentilationDetailCheckBox2.Text = "ねこ土台"
        Me._underFloorVentilationDetailCheckBox2.UseVisualStyleBackColor = False
        '
        '_underFloorVentilationDetailCheckBox1
        '
        Me._underFloorVentilationDetailCheckBox1.AutoSize = True
        Me._underFloorVentilationDetailCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._underFloorVentilationDetailCheckBox1.Location = New System.Drawing.Point(49, 40)
        Me._underFloorVentilationDetailCheckBox1.Name = "_underFloorVentilationDetailCheckBox1"
        Me._underFloorVentilationDetailCheckBox1.Size = New System.Drawing.Size(60, 16)
        Me._underFloorVentilationDetailCheckBox1.TabIndex = 2
        Me._underFloorVentilationDetailCheckBox1.Text = "換気口"
        Me._underFloorVentilationDetailCheckBox1.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(272, 41)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(11, 12)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "）"
        '
        '_underFloorVentilationCheckBox
        '
        Me._underFloorVentilationCheckBox.AutoSize = True
        Me._underFloorVentilationCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._underFloorVentilationCheckBox.Location = New System.Drawing.Point(26, 18)
        Me._underFloorVentilationCheckBox.Name = "_underFloorVentilationCheckBox"
        Me._underFloorVentilationCheckBox.Size = New System.Drawing.Size(72, 16)
        Me._underFloorVentilationCheckBox.TabIndex = 0
        Me._underFloorVentilationCheckBox.Text = "換気措置"
        Me._underFloorVentilationCheckBox.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(32, 41)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(11, 12)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "（"
        '
        '_basicInsulationCheckBox
        '
        Me._basicInsulationCheckBox.AutoSize = True
        Me._basicInsulationCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._basicInsulationCheckBox.Location = New System.Drawing.Point(26, 69)
        Me._basicInsulationCheckBox.Name = "_basicInsulationCheckBox"
        Me._basicInsulationCheckBox.Size = New System.Drawing.Size(96, 16)
        Me._basicInsulationCheckBox.TabIndex = 7
        Me._basicInsulationCheckBox.Text = "基礎断熱工法"
        Me._basicInsulationCheckBox.UseVisualStyleBackColor = False
        '
        '_groundDampproofGroupBox
        '
        Me._groundDampproofGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._groundDampproofGroupBox.Controls.Add(Me.Label8)
        Me._groundDampproofGroupBox.Controls.Add(Me.Label10)
        Me._groundDampproofGroupBox.Controls.Add(Me.Label7)
        Me._groundDampproofGroupBox.Controls.Add(Me._dampproofMethodCheckBox3)
        Me._groundDampproofGroupBox.Controls.Add(Me._dampproofMethodCheckBox2)
        Me._groundDampproofGroupBox.Controls.Add(Me._dampproofMethodCheckBox1)
        Me._groundDampproofGroupBox.Location = New System.Drawing.Point(26, 28)
        Me._groundDampproofGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 10, 3)
        Me._groundDampproofGroupBox.Name = "_groundDampproofGroupBox"
        Me._groundDampproofGroupBox.Size = New System.Drawing.Size(660, 46)
        Me._groundDampproofGroupBox.TabIndex = 1
        Me._groundDampproofGroupBox.TabStop = False
        Me._groundDampproofGroupBox.Text = "床下地盤面の防湿措置"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(352, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(11, 12)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "）"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(90, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(11, 12)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "（"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(24, 20)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 12)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "防湿方法："
        '
        '_dampproofMethodCheckBox3
        '
        Me._dampproofMethodCheckBox3.AutoSize = True
        Me._dampproofMethodCheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me._dampproofMethodCheckBox3.Location = New System.Drawing.Point(291, 19)
        Me._dampproofMethodCheckBox3.Name = "_dampproofMethodCheckBox3"
        Me._dampproofMethodCheckBox3.Size = New System.Drawing.Size(55, 16)
        Me._dampproofMethodCheckBox3.TabIndex = 4
        Me._dampproofMethodCheckBox3.Text = "その他"
        Me._dampproofMethodCheckBox3.UseVisualStyleBackColor = False
        '
        '_dampproofMethodCheckBox2
        '
        Me._dampproofMethodCheckBox2.AutoSize = True
        Me._dampproofMethodCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._dampproofMethodCheckBox2.Location = New System.Drawing.Point(195, 19)
        Me._dampproofMethodCheckBox2.Name = "_dampproofMethodCheckBox2"
        Me._dampproofMethodCheckBox2.Size = New System.Drawing.Size(83, 16)
        Me._dampproofMethodCheckBox2.TabIndex = 3
        Me._dampproofMethodCheckBox2.Text = "防湿フィルム"
        Me._dampproofMethodCheckBox2.UseVisualStyleBackColor = False
        '
        '_dampproofMethodCheckBox1
        '
        Me._dampproofMethodCheckBox1.AutoSize = True
        Me._dampproofMethodCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._dampproofMethodCheckBox1.Location = New System.Drawing.Point(107, 19)
        Me._dampproofMethodCheckBox1.Name = "_dampproofMethodCheckBox1"
        Me._dampproofMethodCheckBox1.Size = New System.Drawing.Size(74, 16)
        Me._dampproofMethodCheckBox1.TabIndex = 2
        Me._dampproofMethodCheckBox1.Text = "コンクリート"
        Me._dampproofMethodCheckBox1.UseVisualStyleBackColor = False
        '
        '_headerLabel10
        '
        Me._headerLabel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel10.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel10.Location = New System.Drawing.Point(13, 191)
        Me._headerLabel10.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel10.Name = "_headerLabel10"
        Me._headerLabel10.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel10.Size = New System.Drawing.Size(684, 18)
        Me._headerLabel10.TabIndex = 3
        Me._headerLabel10.Text = "小屋裏換気"
        '
        '_headerLabel9
        '
        Me._headerLabel9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel9.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel9.Location = New System.Drawing.Point(13, 0)
        Me._headerLabel9.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me._headerLabel9.Name = "_headerLabel9"
        Me._headerLabel9.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel9.Size = New System.Drawing.Size(684, 18)
        Me._headerLabel9.TabIndex = 0
        Me._headerLabel9.Text = "床下防湿措置等"
        '
        '_blockMainPanel3
        '
        Me._blockMainPanel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockMainPanel3.Controls.Add(Me._headerLabel7)
        Me._blockMainPanel3.Controls.Add(Me._headerLabel8)
        Me._blockMainPanel3.Controls.Add(Me._foundationHeightCheckBox)
        Me._blockMainPanel3.Controls.Add(Me._termiteRepellingGroupBox)
        Me._blockMainPanel3.Location = New System.Drawing.Point(0, 910)
        Me._blockMainPanel3.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._blockMainPanel3.Name = "_blockMainPanel3"
        Me._blockMainPanel3.Size = New System.Drawing.Size(697, 177)
        Me._blockMainPanel3.TabIndex = 13
        '
        '_headerLabel7
        '
        Me._headerLabel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel7.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel7.Location = New System.Drawing.Point(13, 0)
        Me._headerLabel7.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me._headerLabel7.Name = "_headerLabel7"
        Me._headerLabel7.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel7.Size = New System.Drawing.Size(684, 18)
        Me._headerLabel7.TabIndex = 0
        Me._headerLabel7.Text = "地盤"
        '
        '_headerLabel8
        '
        Me._headerLabel8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel8.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel8.Location = New System.Drawing.Point(13, 130)
        Me._headerLabel8.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel8.Name = "_headerLabel8"
        Me._headerLabel8.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel8.Size = New System.Drawing.Size(684, 18)
        Me._headerLabel8.TabIndex = 2
        Me._headerLabel8.Text = "基礎高さ"
        '
        '_foundationHeightCheckBox
        '
        Me._foundationHeightCheckBox.AutoSize = True
        Me._foundationHeightCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._foundationHeightCheckBox.Location = New System.Drawing.Point(26, 158)
        Me._foundationHeightCheckBox.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._foundationHeightCheckBox.Name = "_foundationHeightCheckBox"
        Me._foundationHeightCheckBox.Size = New System.Drawing.Size(303, 16)
        Me._foundationHeightCheckBox.TabIndex = 3
        Me._foundationHeightCheckBox.Text = "地面から基礎上端又は土台下端までの高さが400mm以上"
        Me._foundationHeightCheckBox.UseVisualStyleBackColor = False
        '
        '_termiteRepellingGroupBox
        '
        Me._termiteRepellingGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._termiteRepellingGroupBox.Controls.Add(Me._termiteRepellingCheckBox1)
        Me._termiteRepellingGroupBox.Controls.Add(Me._termiteRepellingCheckBox2)
        Me._termiteRepellingGroupBox.Controls.Add(Me._termiteRepellingDetailCheckBox3)
        Me._termiteRepellingGroupBox.Controls.Add(Me._termiteRepellingDetailCheckBox2)
        Me._termiteRepellingGroupBox.Controls.Add(Me._termiteRepellingDetailCheckBox1)
        Me._termiteRepellingGroupBox.Location = New System.Drawing.Point(26, 28)
        Me._termiteRepellingGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 10, 3)
        Me._termiteRepellingGroupBox.Name = "_termiteRepellingGroupBox"
        Me._termiteRepellingGroupBox.Size = New System.Drawing.Size(660, 89)
        Me._termiteRepellingGroupBox.TabIndex = 1
        Me._termiteRepellingGroupBox.TabStop = False
        Me._termiteRepellingGroupBox.Text = "防蟻処理"
        '
        '_termiteRepellingCheckBox1
        '
        Me._termiteRepellingCheckBox1.AutoSize = True
        Me._termiteRepellingCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._termiteRepellingCheckBox1.Location = New System.Drawing.Point(21, 18)
        Me._termiteRepellingCheckBox1.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._termiteRepellingCheckBox1.Name = "_termiteRepellingCheckBox1"
        Me._termiteRepellingCheckBox1.Size = New System.Drawing.Size(92, 16)
        Me._termiteRepellingCheckBox1.TabIndex = 0
        Me._termiteRepellingCheckBox1.Text = "防蟻措置有り"
        Me._termiteRepellingCheckBox1.UseVisualStyleBackColor = False
        '
        '_termiteRepellingCheckBox2
        '
        Me._termiteRepellingCheckBox2.AutoSize = True
        Me._termiteRepellingCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._termiteRepellingCheckBox2.Location = New System.Drawing.Point(21, 62)
        Me._termiteRepellingCheckBox2.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._termiteRepellingCheckBox2.Name = "_termiteRepellingCheckBox2"
        Me._termiteRepellingCheckBox2.Size = New System.Drawing.Size(84, 16)
        Me._termiteRepellingCheckBox2.TabIndex = 4
        Me._termiteRepellingCheckBox2.Text = "対象区域外"
        Me._termiteRepellingCheckBox2.UseVisualStyleBackColor = False
        '
        '_termiteRepellingDetailCheckBox3
        '
        Me._termiteRepellingDetailCheckBox3.AutoSize = True
        Me._termiteRepellingDetailCheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me._termiteRepellingDetailCheckBox3.Location = New System.Drawing.Point(240, 40)
        Me._termiteRepellingDetailCheckBox3.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me._termiteRepellingDetailCheckBox3.Name = "_termiteRepellingDetailCheckBox3"
        Me._termiteRepellingDetailCheckBox3.Size = New System.Drawing.Size(55, 16)
        Me._termiteRepellingDetailCheckBox3.TabIndex = 3
        Me._termiteRepellingDetailCheckBox3.Text = "その他"
        Me._termiteRepellingDetailCheckBox3.UseVisualStyleBackColor = False
        '
        '_termiteRepellingDetailCheckBox2
        '
        Me._termiteRepellingDetailCheckBox2.AutoSize = True
        Me._termiteRepellingDetailCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._termiteRepellingDetailCheckBox2.Location = New System.Drawing.Point(145, 40)
        Me._termiteRepellingDetailCheckBox2.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me._termiteRepellingDetailCheckBox2.Name = "_termiteRepellingDetailCheckBox2"
        Me._termiteRepellingDetailCheckBox2.Size = New System.Drawing.Size(72, 16)
        Me._termiteRepellingDetailCheckBox2.TabIndex = 2
        Me._termiteRepellingDetailCheckBox2.Text = "土壌処理"
        Me._termiteRepellingDetailCheckBox2.UseVisualStyleBackColor = False
        '
        '_termiteRepellingDetailCheckBox1
        '
        Me._termiteRepellingDetailCheckBox1.AutoSize = True
        Me._termiteRepellingDetailCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._termiteRepellingDetailCheckBox1.Location = New System.Drawing.Point(43, 40)
        Me._termiteRepellingDetailCheckBox1.Margin = New System.Windows.Forms.Padding(40, 3, 3, 3)
        Me._termiteRepellingDetailCheckBox1.Name = "_termiteRepellingDetailCheckBox1"
        Me._termiteRepellingDetailCheckBox1.Size = New System.Drawing.Size(79, 16)
        Me._termiteRepellingDetailCheckBox1.TabIndex = 1
        Me._termiteRepellingDetailCheckBox1.Text = "べた基礎等"
        Me._termiteRepellingDetailCheckBox1.UseVisualStyleBackColor = False
        '
        '_blockMainPanel2
        '
        Me._blockMainPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockMainPanel2.Controls.Add(Me._headerLabel6)
        Me._blockMainPanel2.Controls.Add(Me._waterproofDressingRoomGroupBox)
        Me._blockMainPanel2.Controls.Add(Me._waterproofBathroomGroupBox)
        Me._blockMainPanel2.Controls.Add(Me._headerLabel5)
        Me._blockMainPanel2.Controls.Add(Me._preservativeGroupBox)
        Me._blockMainPanel2.Location = New System.Drawing.Point(0, 528)
        Me._blockMainPanel2.Margin = New System.Windows.Forms.Padding(0, 10, 3, 3)
        Me._blockMainPanel2.Name = "_blockMainPanel2"
        Me._blockMainPanel2.Size = New System.Drawing.Size(697, 375)
        Me._blockMainPanel2.TabIndex = 12
        '
        '_headerLabel6
        '
        Me._headerLabel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel6.Location = New System.Drawing.Point(13, 157)
        Me._headerLabel6.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel6.Name = "_headerLabel6"
        Me._headerLabel6.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel6.Size = New System.Drawing.Size(684, 18)
        Me._headerLabel6.TabIndex = 2
        Me._headerLabel6.Text = "浴室・脱衣室の防水"
        '
        '_waterproofDressingRoomGroupBox
        '
        Me._waterproofDressingRoomGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._waterproofDressingRoomGroupBox.Controls.Add(Me._waterproofDressingRoomCheckBox1)
        Me._waterproofDressingRoomGroupBox.Controls.Add(Me._waterproofDressingRoomCheckBox3)
        Me._waterproofDressingRoomGroupBox.Controls.Add(Me._waterproofDressingRoomCheckBox2)
        Me._waterproofDressingRoomGroupBox.Location = New System.Drawing.Point(26, 283)
        Me._waterproofDressingRoomGroupBox.Margin = New System.Windows.Forms.Padding(26, 5, 10, 3)
        Me._waterproofDressingRoomGroupBox.Name = "_waterproofDressingRoomGroupBox"
        Me._waterproofDressingRoomGroupBox.Size = New System.Drawing.Size(660, 90)
        Me._waterproofDressingRoomGroupBox.TabIndex = 4
        Me._waterproofDressingRoomGroupBox.TabStop = False
        Me._waterproofDressingRoomGroupBox.Text = "脱衣室"
        '
        '_waterproofDressingRoomCheckBox1
        '
        Me._waterproofDressingRoomCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._waterproofDressingRoomCheckBox1.AutoSize = True
        Me._waterproofDressingRoomCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._waterproofDressingRoomCheckBox1.Location = New System.Drawing.Point(21, 18)
        Me._waterproofDressingRoomCheckBox1.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._waterproofDressingRoomCheckBox1.Name = "_waterproofDressingRoomCheckBox1"
        Me._waterproofDressingRoomCheckBox1.Size = New System.Drawing.Size(128, 16)
        Me._waterproofDressingRoomCheckBox1.TabIndex = 0
        Me._waterproofDressingRoomCheckBox1.Text = "防水上有効な仕上げ"
        Me._waterproofDressingRoomCheckBox1.UseVisualStyleBackColor = False
        '
        '_waterproofDressingRoomCheckBox3
        '
        Me._waterproofDressingRoomCheckBox3.AutoSize = True
        Me._waterproofDressingRoomCheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me._waterproofDressingRoomCheckBox3.Location = New System.Drawing.Point(21, 62)
        Me._waterproofDressingRoomCheckBox3.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._waterproofDressingRoomCheckBox3.Name = "_waterproofDressingRoomCheckBox3"
        Me._waterproofDressingRoomCheckBox3.Size = New System.Drawing.Size(55, 16)
        Me._waterproofDressingRoomCheckBox3.TabIndex = 2
        Me._waterproofDressingRoomCheckBox3.Text = "その他"
        Me._waterproofDressingRoomCheckBox3.UseVisualStyleBackColor = False
        '
        '_waterproofDressingRoomCheckBox2
        '
        Me._waterproofDressingRoomCheckBox2.AutoSize = True
        Me._waterproofDressingRoomCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._waterproofDressingRoomCheckBox2.Location = New System.Drawing.Point(21, 40)
        Me._waterproofDressingRoomCheckBox2.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._waterproofDressingRoomCheckBox2.Name = "_waterproofDressingRoomCheckBox2"
        Me._waterproofDressingRoomCheckBox2.Size = New System.Drawing.Size(154, 16)
        Me._waterproofDressingRoomCheckBox2.TabIndex = 1
        Me._waterproofDressingRoomCheckBox2.Text = "外壁軸組等の防腐措置等"
        Me._waterproofDressingRoomCheckBox2.UseVisualStyleBackColor = False
        '
        '_waterproofBathroomGroupBox
        '
        Me._waterproofBathroomGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._waterproofBathroomGroupBox.Controls.Add(Me._waterproofBathroomCheckBox1)
        Me._waterproofBathroomGroupBox.Controls.Add(Me._waterproofBathroomCheckBox3)
        Me._waterproofBathroomGroupBox.Controls.Add(Me._waterproofBathroomCheckBox2)
        Me._waterproofBathroomGroupBox.Location = New System.Drawing.Point(26, 185)
        Me._waterproofBathroomGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 10, 3)
        Me._waterproofBathroomGroupBox.Name = "_waterproofBathroomGroupBox"
        Me._waterproofBathroomGroupBox.Size = New System.Drawing.Size(660, 90)
        Me._waterproofBathroomGroupBox.TabIndex = 3
        Me._waterproofBathroomGroupBox.TabStop = False
        Me._waterproofBathroomGroupBox.Text = "浴室"
        '
        '_waterproofBathroomCheckBox1
        '
        Me._waterproofBathroomCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._waterproofBathroomCheckBox1.AutoSize = True
        Me._waterproofBathroomCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._waterproofBathroomCheckBox1.Location = New System.Drawing.Point(21, 18)
        Me._waterproofBathroomCheckBox1.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._waterproofBathroomCheckBox1.Name = "_waterproofBathroomCheckBox1"
        Me._waterproofBathroomCheckBox1.Size = New System.Drawing.Size(82, 16)
        Me._waterproofBathroomCheckBox1.TabIndex = 0
        Me._waterproofBathroomCheckBox1.Text = "浴室ユニット"
        Me._waterproofBathroomCheckBox1.UseVisualStyleBackColor = False
        '
        '_waterproofBathroomCheckBox3
        '
        Me._waterproofBathroomCheckBox3.AutoSize = True
        Me._waterproofBathroomCheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me._waterproofBathroomCheckBox3.Location = New System.Drawing.Point(21, 62)
        Me._waterproofBathroomCheckBox3.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._waterproofBathroomCheckBox3.Name = "_waterproofBathroomCheckBox3"
        Me._waterproofBathroomCheckBox3.Size = New System.Drawing.Size(55, 16)
        Me._waterproofBathroomCheckBox3.TabIndex = 2
        Me._waterproofBathroomCheckBox3.Text = "その他"
        Me._waterproofBathroomCheckBox3.UseVisualStyleBackColor = False
        '
        '_waterproofBathroomCheckBox2
        '
        Me._waterproofBathroomCheckBox2.AutoSize = True
        Me._waterproofBathroomCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._waterproofBathroomCheckBox2.Location = New System.Drawing.Point(21, 40)
        Me._waterproofBathroomCheckBox2.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._waterproofBathroomCheckBox2.Name = "_waterproofBathroomCheckBox2"
        Me._waterproofBathroomCheckBox2.Size = New System.Drawing.Size(154, 16)
        Me._waterproofBathroomCheckBox2.TabIndex = 1
        Me._waterproofBathroomCheckBox2.Text = "外壁軸組等の防腐措置等"
        Me._waterproofBathroomCheckBox2.UseVisualStyleBackColor = False
        '
        '_headerLabel5
        '
        Me._headerLabel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel5.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel5.Location = New System.Drawing.Point(13, 0)
        Me._headerLabel5.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me._headerLabel5.Name = "_headerLabel5"
        Me._headerLabel5.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel5.Size = New System.Drawing.Size(684, 18)
        Me._headerLabel5.TabIndex = 0
        Me._headerLabel5.Text = "土台"
        '
        '_preservativeGroupBox
        '
        Me._preservativeGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._preservativeGroupBox.Controls.Add(Me.Panel2)
        Me._preservativeGroupBox.Controls.Add(Me._preservativeCheckBox1)
        Me._preservativeGroupBox.Controls.Add(Me._preservativeCheckBox4)
        Me._preservativeGroupBox.Controls.Add(Me._preservativeCheckBox3)
        Me._preservativeGroupBox.Controls.Add(Me._preservativeCheckBox2)
        Me._preservativeGroupBox.Location = New System.Drawing.Point(26, 28)
        Me._preservativeGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 10, 3)
        Me._preservativeGroupBox.Name = "_preservativeGroupBox"
        Me._preservativeGroupBox.Size = New System.Drawing.Size(660, 116)
        Me._preservativeGroupBox.TabIndex = 1
        Me._preservativeGroupBox.TabStop = False
        Me._preservativeGroupBox.Text = "防腐・防蟻処理"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Black
        Me.Panel2.Location = New System.Drawing.Point(21, 38)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(13, 3, 13, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(617, 1)
        Me.Panel2.TabIndex = 1
        '
        '_preservativeCheckBox1
        '
        Me._preservativeCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._preservativeCheckBox1.AutoSize = True
        Me._preservativeCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._preservativeCheckBox1.Location = New System.Drawing.Point(21, 18)
        Me._preservativeCheckBox1.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._preservativeCheckBox1.Name = "_preservativeCheckBox1"
        Me._preservativeCheckBox1.Size = New System.Drawing.Size(168, 16)
        Me._preservativeCheckBox1.TabIndex = 0
        Me._preservativeCheckBox1.Text = "土台に接する外壁下端水切り"
        Me._preservativeCheckBox1.UseVisualStyleBackColor = False
        '
        '_preservativeCheckBox4
        '
        Me._preservativeCheckBox4.AutoSize = True
        Me._preservativeCheckBox4.BackColor = System.Drawing.SystemColors.Control
        Me._preservativeCheckBox4.Location = New System.Drawing.Point(21, 89)
        Me._preservativeCheckBox4.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._preservativeCheckBox4.Name = "_preservativeCheckBox4"
        Me._preservativeCheckBox4.Size = New System.Drawing.Size(55, 16)
        Me._preservativeCheckBox4.TabIndex = 4
        Me._preservativeCheckBox4.Text = "その他"
        Me._preservativeCheckBox4.UseVisualStyleBackColor = False
        '
        '_preservativeCheckBox3
        '
        Me._preservativeCheckBox3.AutoSize = True
        Me._preservativeCheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me._preservativeCheckBox3.Location = New System.Drawing.Point(21, 67)
        Me._preservativeCheckBox3.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._preservativeCheckBox3.Name = "_preservativeCheckBox3"
        Me._preservativeCheckBox3.Size = New System.Drawing.Size(240, 16)
        Me._preservativeCheckBox3.TabIndex = 3
        Me._preservativeCheckBox3.Text = "耐久性区分D1のうち、ヒノキ等の高耐久樹種"
        Me._preservativeCheckBox3.UseVisualStyleBackColor = False
        '
        '_preservativeCheckBox2
        '
        Me._preservativeCheckBox2.AutoSize = True
        Me._preservativeCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._preservativeCheckBox2.Location = New System.Drawing.Point(21, 45)
        Me._preservativeCheckBox2.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._preservativeCheckBox2.Name = "_preservativeCheckBox2"
        Me._preservativeCheckBox2.Size = New System.Drawing.Size(179, 16)
        Me._preservativeCheckBox2.TabIndex = 2
        Me._preservativeCheckBox2.Text = "K3以上の薬剤処理 (工場処理)"
        Me._preservativeCheckBox2.UseVisualStyleBackColor = False
        '
        '_blockMainPanel1
        '
        Me._blockMainPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockMainPanel1.Controls.Add(Me._headerLabel4)
        Me._blockMainPanel1.Controls.Add(Me._outerWallStructureGroupBox)
        Me._blockMainPanel1.Location = New System.Drawing.Point(0, 152)
        Me._blockMainPanel1.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._blockMainPanel1.Name = "_blockMainPanel1"
        Me._blockMainPanel1.Size = New System.Drawing.Size(697, 369)
        Me._blockMainPanel1.TabIndex = 11
        '
        '_headerLabel4
        '
        Me._headerLabel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel4.Location = New System.Drawing.Point(13, 0)
        Me._headerLabel4.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel4.Name = "_headerLabel4"
        Me._headerLabel4.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel4.Size = New System.Drawing.Size(684, 18)
        Me._headerLabel4.TabIndex = 0
        Me._headerLabel4.Text = "外壁の軸組等"
        '
        '_outerWallStructureGroupBox
        '
        Me._outerWallStructureGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._outerWallStructureGroupBox.Controls.Add(Me._outerWallPillarGroupBox)
        Me._outerWallStructureGroupBox.Controls.Add(Me._plywoodGroupBox)
        Me._outerWallStructureGroupBox.Controls.Add(Me._foundationGroupBox)
        Me._outerWallStructureGroupBox.Controls.Add(Me._outerWallK3CheckBox)
        Me._outerWallStructureGroupBox.Controls.Add(Me._outerWallOtherCheckBox)
        Me._outerWallStructureGroupBox.Controls.Add(Me._outerWallStructureCheckBox)
        Me._outerWallStructureGroupBox.Location = New System.Drawing.Point(26, 28)
        Me._outerWallStructureGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._outerWallStructureGroupBox.Name = "_outerWallStructureGroupBox"
        Me._outerWallStructureGroupBox.Size = New System.Drawing.Size(660, 339)
        Me._outerWallStructureGroupBox.TabIndex = 1
        Me._outerWallStructureGroupBox.TabStop = False
        Me._outerWallStructureGroupBox.Text = "外壁の構造等 (地面から1m)"
        '
        '_outerWallPillarGroupBox
        '
        Me._outerWallPillarGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._outerWallPillarGroupBox.Controls.Add(Me._outerWallPillarCheckBox3)
        Me._outerWallPillarGroupBox.Controls.Add(Me._outerWallPillarCheckBox4)
        Me._outerWallPillarGroupBox.Controls.Add(Me._outerWallPillarCheckBox1)
        Me._outerWallPillarGroupBox.Controls.Add(Me._outerWallPillarCheckBox2)
        Me._outerWallPillarGroupBox.Location = New System.Drawing.Point(16, 40)
        Me._outerWallPillarGroupBox.Margin = New System.Windows.Forms.Padding(26, 5, 10, 3)
        Me._outerWallPillarGroupBox.Name = "_outerWallPillarGroupBox"
        Me._outerWallPillarGroupBox.Size = New System.Drawing.Size(631, 112)
        Me._outerWallPillarGroupBox.TabIndex = 1
        Me._outerWallPillarGroupBox.TabStop = False
        Me._outerWallPillarGroupBox.Text = "柱"
        '
        '_outerWallPillarCheckBox3
        '
        Me._outerWallPillarCheckBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._outerWallPillarCheckBox3.AutoSize = True
        Me._outerWallPillarCheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me._outerWallPillarCheckBox3.Location = New System.Drawing.Point(21, 62)
        Me._outerWallPillarCheckBox3.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._outerWallPillarCheckBox3.Name = "_outerWallPillarCheckBox3"
        Me._outerWallPillarCheckBox3.Size = New System.Drawing.Size(285, 16)
        Me._outerWallPillarCheckBox3.TabIndex = 2
        Me._outerWallPillarCheckBox3.Text = "製材、集成材等＋耐久性区分D1＋小径12.0cm以上"
        Me._outerWallPillarCheckBox3.UseVisualStyleBackColor = False
        '
        '_outerWallPillarCheckBox4
        '
        Me._outerWallPillarCheckBox4.AutoSize = True
        Me._outerWallPillarCheckBox4.BackColor = System.Drawing.SystemColors.Control
        Me._outerWallPillarCheckBox4.Location = New System.Drawing.Point(21, 84)
        Me._outerWallPillarCheckBox4.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._outerWallPillarCheckBox4.Name = "_outerWallPillarCheckBox4"
        Me._outerWallPillarCheckBox4.Size = New System.Drawing.Size(240, 16)
        Me._outerWallPillarCheckBox4.TabIndex = 3
        Me._outerWallPillarCheckBox4.Text = "耐久性区分D1のうち、ヒノキ等の高耐久樹種"
        Me._outerWallPillarCheckBox4.UseVisualStyleBackColor = False
        '
        '_outerWallPillarCheckBox1
        '
        Me._outerWallPillarCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._outerWallPillarCheckBox1.AutoSize = True
        Me._outerWallPillarCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._outerWallPillarCheckBox1.Location = New System.Drawing.Point(21, 18)
        Me._outerWallPillarCheckBox1.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._outerWallPillarCheckBox1.Name = "_outerWallPillarCheckBox1"
        Me._outerWallPillarCheckBox1.Size = New System.Drawing.Size(232, 16)
        Me._outerWallPillarCheckBox1.TabIndex = 0
        Me._outerWallPillarCheckBox1.Text = "製材、集成材等＋薬剤処理(現場処理可)"
        Me._outerWallPillarCheckBox1.UseVisualStyleBackColor = False
        '
        '_outerWallPillarCheckBox2
        '
        Me._outerWallPillarCheckBox2.AutoSize = True
        Me._outerWallPillarCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._outerWallPillarCheckBox2.Location = New System.Drawing.Point(21, 40)
        Me._outerWallPillarCheckBox2.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._outerWallPillarCheckBox2.Name = "_outerWallPillarCheckBox2"
        Me._outerWallPillarCheckBox2.Size = New System.Drawing.Size(175, 16)
        Me._outerWallPillarCheckBox2.TabIndex = 1
        Me._outerWallPillarCheckBox2.Text = "製材、集成材等＋小径13.5cm"
        Me._outerWallPillarCheckBox2.UseVisualStyleBackColor = False
        '
        '_plywoodGroupBox
        '
        Me._plywoodGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._plywoodGroupBox.Controls.Add(Me._plywoodCheckBox)
        Me._plywoodGroupBox.Location = New System.Drawing.Point(16, 236)
        Me._plywoodGroupBox.Margin = New System.Windows.Forms.Padding(26, 5, 10, 3)
        Me._plywoodGroupBox.Name = "_plywoodGroupBox"
        Me._plywoodGroupBox.Size = New System.Drawing.Size(631, 46)
        Me._plywoodGroupBox.TabIndex = 3
        Me._plywoodGroupBox.TabStop = False
        Me._plywoodGroupBox.Text = "合板"
        '
        '_plywoodCheckBox
        '
        Me._plywoodCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._plywoodCheckBox.AutoSize = True
        Me._plywoodCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._plywoodCheckBox.Location = New System.Drawing.Point(21, 18)
        Me._plywoodCheckBox.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._plywoodCheckBox.Name = "_plywoodCheckBox"
        Me._plywoodCheckBox.Size = New System.Drawing.Size(222, 16)
        Me._plywoodCheckBox.TabIndex = 0
        Me._plywoodCheckBox.Text = "構造用合板等+薬剤処理 (現場処理可)"
        Me._plywoodCheckBox.UseVisualStyleBackColor = False
        '
        '_foundationGroupBox
        '
        Me._foundationGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._foundationGroupBox.Controls.Add(Me._foundationCheckBox1)
        Me._foundationGroupBox.Controls.Add(Me._foundationCheckBox2)
        Me._foundationGroupBox.Location = New System.Drawing.Point(16, 160)
        Me._foundationGroupBox.Margin = New System.Windows.Forms.Padding(26, 5, 10, 3)
        Me._foundationGroupBox.Name = "_foundationGroupBox"
        Me._foundationGroupBox.Size = New System.Drawing.Size(631, 68)
        Me._foundationGroupBox.TabIndex = 2
        Me._foundationGroupBox.TabStop = False
        Me._foundationGroupBox.Text = "軸材下地材"
        '
        '_foundationCheckBox1
        '
        Me._foundationCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._foundationCheckBox1.AutoSize = True
        Me._foundationCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._foundationCheckBox1.Location = New System.Drawing.Point(21, 18)
        Me._foundationCheckBox1.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._foundationCheckBox1.Name = "_foundationCheckBox1"
        Me._foundationCheckBox1.Size = New System.Drawing.Size(324, 16)
        Me._foundationCheckBox1.TabIndex = 0
        Me._foundationCheckBox1.Text = "製材、集成材等又は構造用合板等+薬剤処理 (現場処理可)"
        Me._foundationCheckBox1.UseVisualStyleBackColor = False
        '
        '_foundationCheckBox2
        '
        Me._foundationCheckBox2.AutoSize = True
        Me._foundationCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._foundationCheckBox2.Location = New System.Drawing.Point(21, 40)
        Me._foundationCheckBox2.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._foundationCheckBox2.Name = "_foundationCheckBox2"
        Me._foundationCheckBox2.Size = New System.Drawing.Size(240, 16)
        Me._foundationCheckBox2.TabIndex = 1
        Me._foundationCheckBox2.Text = "耐久性区分D1のうち、ヒノキ等の高耐久樹種"
        Me._foundationCheckBox2.UseVisualStyleBackColor = False
        '
        '_outerWallK3CheckBox
        '
        Me._outerWallK3CheckBox.AutoSize = True
        Me._outerWallK3CheckBox.Location = New System.Drawing.Point(16, 290)
        Me._outerWallK3CheckBox.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._outerWallK3CheckBox.Name = "_outerWallK3CheckBox"
        Me._outerWallK3CheckBox.Size = New System.Drawing.Size(179, 16)
        Me._outerWallK3CheckBox.TabIndex = 4
        Me._outerWallK3CheckBox.Text = "K3以上の薬剤処理 (工場処理)"
        Me._outerWallK3CheckBox.UseVisualStyleBackColor = True
        '
        '_outerWallOtherCheckBox
        '
        Me._outerWallOtherCheckBox.AutoSize = True
        Me._outerWallOtherCheckBox.Location = New System.Drawing.Point(16, 312)
        Me._outerWallOtherCheckBox.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._outerWallOtherCheckBox.Name = "_outerWallOtherCheckBox"
        Me._outerWallOtherCheckBox.Size = New System.Drawing.Size(55, 16)
        Me._outerWallOtherCheckBox.TabIndex = 5
        Me._outerWallOtherCheckBox.Text = "その他"
        Me._outerWallOtherCheckBox.UseVisualStyleBackColor = True
        '
        '_outerWallStructureCheckBox
        '
        Me._outerWallStructureCheckBox.AutoSize = True
        Me._outerWallStructureCheckBox.Location = New System.Drawing.Point(16, 18)
        Me._outerWallStructureCheckBox.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._outerWallStructureCheckBox.Name = "_outerWallStructureCheckBox"
        Me._outerWallStructureCheckBox.Size = New System.Drawing.Size(357, 16)
        Me._outerWallStructureCheckBox.TabIndex = 0
        Me._outerWallStructureCheckBox.Text = "外壁通気構造等 (真壁構造で90cm以上の軒の出がある場合を含む)"
        Me._outerWallStructureCheckBox.UseVisualStyleBackColor = True
        '
        '_headerLabel3
        '
        Me._headerLabel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel3.Location = New System.Drawing.Point(13, 0)
        Me._headerLabel3.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel3.Name = "_headerLabel3"
        Me._headerLabel3.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel3.Size = New System.Drawing.Size(684, 18)
        Me._headerLabel3.TabIndex = 0
        Me._headerLabel3.Text = "認定書等"
        '
        '_credentialNumberLabel
        '
        Me._credentialNumberLabel.AutoSize = True
        Me._credentialNumberLabel.Location = New System.Drawing.Point(48, 123)
        Me._credentialNumberLabel.Name = "_credentialNumberLabel"
        Me._credentialNumberLabel.Size = New System.Drawing.Size(59, 12)
        Me._credentialNumberLabel.TabIndex = 9
        Me._credentialNumberLabel.Text = "認定番号："
        '
        '_credentialNumberTextBox
        '
        Me._credentialNumberTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._credentialNumberTextBox.Location = New System.Drawing.Point(113, 120)
        Me._credentialNumberTextBox.MaxLength = 30
        Me._credentialNumberTextBox.Name = "_credentialNumberTextBox"
        Me._credentialNumberTextBox.Size = New System.Drawing.Size(180, 19)
        Me._credentialNumberTextBox.TabIndex = 10
        '
        '_credentialMethodCheckBox2
        '
        Me._credentialMethodCheckBox2.AutoSize = True
        Me._credentialMethodCheckBox2.Location = New System.Drawing.Point(178, 98)
        Me._credentialMethodCheckBox2.Name = "_credentialMethodCheckBox2"
        Me._credentialMethodCheckBox2.Size = New System.Drawing.Size(84, 16)
        Me._credentialMethodCheckBox2.TabIndex = 8
        Me._credentialMethodCheckBox2.Text = "同等性証明"
        Me._credentialMethodCheckBox2.UseVisualStyleBackColor = True
        '
        '_credentialMethodCheckBox1
        '
        Me._credentialMethodCheckBox1.AutoSize = True
        Me._credentialMethodCheckBox1.Location = New System.Drawing.Point(50, 98)
        Me._credentialMethodCheckBox1.Name = "_credentialMethodCheckBox1"
        Me._credentialMethodCheckBox1.Size = New System.Drawing.Size(108, 16)
        Me._credentialMethodCheckBox1.TabIndex = 7
        Me._credentialMethodCheckBox1.Text = "型式性能確認書"
        Me._credentialMethodCheckBox1.UseVisualStyleBackColor = True
        '
        '_credentialCheckBox
        '
        Me._credentialCheckBox.AutoSize = True
        Me._credentialCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._credentialCheckBox.Location = New System.Drawing.Point(26, 28)
        Me._credentialCheckBox.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._credentialCheckBox.Name = "_credentialCheckBox"
        Me._credentialCheckBox.Size = New System.Drawing.Size(166, 16)
        Me._credentialCheckBox.TabIndex = 1
        Me._credentialCheckBox.Text = "認定書等（長期優良）の活用"
        Me._credentialCheckBox.UseVisualStyleBackColor = False
        '
        '_displayItemHeaderLabel2
        '
        Me._displayItemHeaderLabel2.AutoSize = True
        Me._displayItemHeaderLabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._displayItemHeaderLabel2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._displayItemHeaderLabel2.Location = New System.Drawing.Point(260, 3)
        Me._displayItemHeaderLabel2.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._displayItemHeaderLabel2.Name = "_displayItemHeaderLabel2"
        Me._displayItemHeaderLabel2.Size = New System.Drawing.Size(435, 12)
        Me._displayItemHeaderLabel2.TabIndex = 1
        Me._displayItemHeaderLabel2.Text = "※性能評価3-1劣化対策が等級3以外の場合はERIホームページの帳票を活用してください"
        '
        '_displayItemHeaderLabel1
        '
        Me._displayItemHeaderLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._displayItemHeaderLabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._displayItemHeaderLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._displayItemHeaderLabel1.Location = New System.Drawing.Point(0, 0)
        Me._displayItemHeaderLabel1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._displayItemHeaderLabel1.Name = "_displayItemHeaderLabel1"
        Me._displayItemHeaderLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._displayItemHeaderLabel1.Size = New System.Drawing.Size(811, 18)
        Me._displayItemHeaderLabel1.TabIndex = 0
        Me._displayItemHeaderLabel1.Text = "1.構造躯体等の劣化対策 木造"
        '
        '_mainPanel
        '
        Me._mainPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._mainPanel.Controls.Add(Me._otherCheckBox)
        Me._mainPanel.Controls.Add(Me._headerLabel2)
        Me._mainPanel.Controls.Add(Me._headerLabel1)
        Me._mainPanel.Controls.Add(Me._underfloorMeasuresCheckBox3)
        Me._mainPanel.Controls.Add(Me._underfloorMeasuresCheckBox2)
        Me._mainPanel.Controls.Add(Me._underfloorMeasuresCheckBox1)
        Me._mainPanel.Location = New System.Drawing.Point(0, 28)
        Me._mainPanel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._mainPanel.Name = "_mainPanel"
        Me._mainPanel.Size = New System.Drawing.Size(697, 151)
        Me._mainPanel.TabIndex = 2
        '
        '_otherCheckBox
        '
        Me._otherCheckBox.AutoSize = True
        Me._otherCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._otherCheckBox.Location = New System.Drawing.Point(26, 132)
        Me._otherCheckBox.Margin = New System.Windows.Forms.Padding(13, 13, 13, 3)
        Me._otherCheckBox.Name = "_otherCheckBox"
        Me._otherCheckBox.Size = New System.Drawing.Size(243, 16)
        Me._otherCheckBox.TabIndex = 5
        Me._otherCheckBox.Text = "3-1　劣化対策等級の設計内容説明書による"
        Me._otherCheckBox.UseVisualStyleBackColor = False
        '
        '_headerLabel2
        '
        Me._headerLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel2.Location = New System.Drawing.Point(13, 101)
        Me._headerLabel2.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel2.Name = "_headerLabel2"
        Me._headerLabel2.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel2.Size = New System.Drawing.Size(684, 18)
        Me._headerLabel2.TabIndex = 4
        Me._headerLabel2.Text = "その他の確認項目"
        '
        '_headerLabel1
        '
        Me._headerLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel1.Location = New System.Drawing.Point(13, 0)
        Me._headerLabel1.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel1.Name = "_headerLabel1"
        Me._headerLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel1.Size = New System.Drawing.Size(684, 18)
        Me._headerLabel1.TabIndex = 0
        Me._headerLabel1.Text = "床下措置・床下空間・小屋裏措置"
        '
        '_underfloorMeasuresCheckBox3
        '
        Me._underfloorMeasuresCheckBox3.AutoSize = True
        Me._underfloorMeasuresCheckBox3.Location = New System.Drawing.Point(26, 72)
        Me._underfloorMeasuresCheckBox3.Name = "_underfloorMeasuresCheckBox3"
        Me._underfloorMeasuresCheckBox3.Size = New System.Drawing.Size(179, 16)
        Me._underfloorMeasuresCheckBox3.TabIndex = 3
        Me._underfloorMeasuresCheckBox3.Text = "小屋裏空間ごとに点検口を設置"
        Me._underfloorMeasuresCheckBox3.UseVisualStyleBackColor = True
        '
        '_underfloorMeasuresCheckBox2
        '
        Me._underfloorMeasuresCheckBox2.AutoSize = True
        Me._underfloorMeasuresCheckBox2.Location = New System.Drawing.Point(26, 50)
        Me._underfloorMeasuresCheckBox2.Name = "_underfloorMeasuresCheckBox2"
        Me._underfloorMeasuresCheckBox2.Size = New System.Drawing.Size(186, 16)
        Me._underfloorMeasuresCheckBox2.TabIndex = 2
        Me._underfloorMeasuresCheckBox2.Text = "床下空間の有効高さ330mm以上"
        Me._underfloorMeasuresCheckBox2.UseVisualStyleBackColor = True
        '
        '_underfloorMeasuresCheckBox1
        '
        Me._underfloorMeasuresCheckBox1.AutoSize = True
        Me._underfloorMeasuresCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._underfloorMeasuresCheckBox1.Location = New System.Drawing.Point(26, 28)
        Me._underfloorMeasuresCheckBox1.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._underfloorMeasuresCheckBox1.Name = "_underfloorMeasuresCheckBox1"
        Me._underfloorMeasuresCheckBox1.Size = New System.Drawing.Size(229, 16)
        Me._underfloorMeasuresCheckBox1.TabIndex = 1
        Me._underfloorMeasuresCheckBox1.Text = "区分けされた床下空間ごとに点検口を設置"
        Me._underfloorMeasuresCheckBox1.UseVisualStyleBackColor = False
        '
        '_descriptionPanel
        '
        Me._descriptionPanel.Controls.Add(Me._descriptionHeaderLabel)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox5)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox6)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel1)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel2)
        Me._descriptionPanel.Controls.Add(Me.Label23)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox3)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox4)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox2)
        Me._descriptionPanel.Location = New System.Drawing.Point(705, 7)
        Me._descriptionPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._descriptionPanel.Name = "_descriptionPanel"
        Me._descriptionPanel.Size = New System.Drawing.Size(201, 155)
        Me._descriptionPanel.TabIndex = 189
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
        Me._descriptionHeaderLabel.TabIndex = 0
        Me._descriptionHeaderLabel.Text = "記載図書"
        '
        '_descriptionCheckBox5
        '
        Me._descriptionCheckBox5.AutoSize = True
        Me._descriptionCheckBox5.Location = New System.Drawing.Point(12, 77)
        Me._descriptionCheckBox5.Margin = New System.Windows.Forms.Padding(12, 5, 3, 3)
        Me._descriptionCheckBox5.Name = "_descriptionCheckBox5"
        Me._descriptionCheckBox5.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox5.TabIndex = 4
        Me._descriptionCheckBox5.Text = "伏図等"
        Me._descriptionCheckBox5.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox6
        '
        Me._descriptionCheckBox6.AutoSize = True
        Me._descriptionCheckBox6.Location = New System.Drawing.Point(87, 77)
        Me._descriptionCheckBox6.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox6.Name = "_descriptionCheckBox6"
        Me._descriptionCheckBox6.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox6.TabIndex = 5
        Me._descriptionCheckBox6.Text = "平面図"
        Me._descriptionCheckBox6.UseVisualStyleBackColor = True
        '
        '_descriptionTextBox1
        '
        Me._descriptionTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox1.Location = New System.Drawing.Point(79, 98)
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
        Me._descriptionLabel2.Location = New System.Drawing.Point(63, 126)
        Me._descriptionLabel2.Name = "_descriptionLabel2"
        Me._descriptionLabel2.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel2.TabIndex = 9
        Me._descriptionLabel2.Text = "2."
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(63, 101)
        Me.Label23.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(13, 12)
        Me.Label23.TabIndex = 7
        Me.Label23.Text = "1."
        '
        '_descriptionTextBox2
        '
        Me._descriptionTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox2.Location = New System.Drawing.Point(79, 123)
        Me._descriptionTextBox2.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox2.Name = "_descriptionTextBox2"
        Me._descriptionTextBox2.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox2.TabIndex = 10
        '
        '_descriptionCheckBox3
        '
        Me._descriptionCheckBox3.AutoSize = True
        Me._descriptionCheckBox3.Location = New System.Drawing.Point(12, 55)
        Me._descriptionCheckBox3.Margin = New System.Windows.Forms.Padding(12, 5, 3, 3)
        Me._descriptionCheckBox3.Name = "_descriptionCheckBox3"
        Me._descriptionCheckBox3.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox3.TabIndex = 2
        Me._descriptionCheckBox3.Text = "断面図"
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
        Me._descriptionCheckBox4.Text = "矩計図"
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
        Me._descriptionCheckBox1.Text = "仕上表"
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
        Me._descriptionCheckBox2.Text = "立面図"
        Me._descriptionCheckBox2.UseVisualStyleBackColor = True
        '
        '_evaluationCredentialMethodCheckBox3
        '
        Me._evaluationCredentialMethodCheckBox3.AutoSize = True
        Me._evaluationCredentialMethodCheckBox3.Location = New System.Drawing.Point(234, 50)
        Me._evaluationCredentialMethodCheckBox3.Name = "_evaluationCredentialMethodCheckBox3"
        Me._evaluationCredentialMethodCheckBox3.Size = New System.Drawing.Size(48, 16)
        Me._evaluationCredentialMethodCheckBox3.TabIndex = 4
        Me._evaluationCredentialMethodCheckBox3.Text = "特認"
        Me._evaluationCredentialMethodCheckBox3.UseVisualStyleBackColor = True
        '
        '_evaluationCredentialNumberLabel
        '
        Me._evaluationCredentialNumberLabel.AutoSize = True
        Me._evaluationCredentialNumberLabel.Location = New System.Drawing.Point(48, 75)
        Me._evaluationCredentialNumberLabel.Name = "_evaluationCredentialNumberLabel"
        Me._evaluationCredentialNumberLabel.Size = New System.Drawing.Size(35, 12)
        Me._evaluationCredentialNumberLabel.TabIndex = 5
        Me._evaluationCredentialNumberLabel.Text = "番号："
        '
        '_evaluationCredentialNumberTextBox
        '
        Me._evaluationCredentialNumberTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._evaluationCredentialNumberTextBox.Location = New System.Drawing.Point(89, 72)
        Me._evaluationCredentialNumberTextBox.MaxLength = 30
        Me._evaluationCredentialNumberTextBox.Name = "_evaluationCredentialNumberTextBox"
        Me._evaluationCredentialNumberTextBox.Size = New System.Drawing.Size(180, 19)
        Me._evaluationCredentialNumberTextBox.TabIndex = 6
        '
        '_evaluationCredentialMethodCheckBox2
        '
        Me._evaluationCredentialMethodCheckBox2.AutoSize = True
        Me._evaluationCredentialMethodCheckBox2.Location = New System.Drawing.Point(136, 50)
        Me._evaluationCredentialMethodCheckBox2.Name = "_evaluationCredentialMethodCheckBox2"
        Me._evaluationCredentialMethodCheckBox2.Size = New System.Drawing.Size(84, 16)
        Me._evaluationCredentialMethodCheckBox2.TabIndex = 3
        Me._evaluationCredentialMethodCheckBox2.Text = "製造者認定"
        Me._evaluationCredentialMethodCheckBox2.UseVisualStyleBackColor = True
        '
        '_evaluationCredentialMethodCheckBox1
        '
        Me._evaluationCredentialMethodCheckBox1.AutoSize = True
        Me._evaluationCredentialMethodCheckBox1.Location = New System.Drawing.Point(50, 50)
        Me._evaluationCredentialMethodCheckBox1.Name = "_evaluationCredentialMethodCheckBox1"
        Me._evaluationCredentialMethodCheckBox1.Size = New System.Drawing.Size(72, 16)
        Me._evaluationCredentialMethodCheckBox1.TabIndex = 2
        Me._evaluationCredentialMethodCheckBox1.Text = "型式認定"
        Me._evaluationCredentialMethodCheckBox1.UseVisualStyleBackColor = True
        '
        'LongTermDeteriorationWooden
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(919, 744)
        Me.Controls.Add(Me._descriptionPanel)
        Me.Controls.Add(Me._workAreaPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "LongTermDeteriorationWooden"
        Me.Text = "LongTermDeterioration"
        Me._workAreaPanel.ResumeLayout(False)
        Me._workAreaPanel.PerformLayout()
        Me._mainNewPanel.ResumeLayout(False)
        Me._mainNewPanel.PerformLayout()
        Me._blockMainPanel5.ResumeLayout(False)
        Me._underfloorHeightGroupBox.ResumeLayout(False)
        Me._underfloorHeightGroupBox.PerformLayout()
        Me._behindHutAreaGroupBox.ResumeLayout(False)
        Me._behindHutAreaGroupBox.PerformLayout()
        Me._underfloorAreaGroupBox.ResumeLayout(False)
        Me._underfloorAreaGroupBox.PerformLayout()
        Me._blockMainPanel4.ResumeLayout(False)
        Me._atticSpaceVentilationGroupBox.ResumeLayout(False)
        Me._atticSpaceVentilationGroupBox.PerformLayout()
        Me._underFloorVentilationGroupBox.ResumeLayout(False)
        Me._underFloorVentilationGroupBox.PerformLayout()
        Me._groundDampproofGroupBox.ResumeLayout(False)
        Me._groundDampproofGroupBox.PerformLayout()
        Me._blockMainPanel3.ResumeLayout(False)
        Me._blockMainPanel3.PerformLayout()
        Me._termiteRepellingGroupBox.ResumeLayout(False)
        Me._termiteRepellingGroupBox.PerformLayout()
        Me._blockMainPanel2.ResumeLayout(False)
        Me._waterproofDressingRoomGroupBox.ResumeLayout(False)
        Me._waterproofDressingRoomGroupBox.PerformLayout()
        Me._waterproofBathroomGroupBox.ResumeLayout(False)
        Me._waterproofBathroomGroupBox.PerformLayout()
        Me._preservativeGroupBox.ResumeLayout(False)
        Me._preservativeGroupBox.PerformLayout()
        Me._blockMainPanel1.ResumeLayout(False)
        Me._outerWallStructureGroupBox.ResumeLayout(False)
        Me._outerWallStructureGroupBox.PerformLayout()
        Me._outerWallPillarGroupBox.ResumeLayout(False)
        Me._outerWallPillarGroupBox.PerformLayout()
        Me._plywoodGroupBox.ResumeLayout(False)
        Me._plywoodGroupBox.PerformLayout()
        Me._foundationGroupBox.ResumeLayout(False)
        Me._foundationGroupBox.PerformLayout()
        Me._mainPanel.ResumeLayout(False)
        Me._mainPanel.PerformLayout()
        Me._descriptionPanel.ResumeLayout(False)
        Me._descriptionPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
