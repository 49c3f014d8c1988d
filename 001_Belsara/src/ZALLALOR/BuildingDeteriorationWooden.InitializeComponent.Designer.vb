Imports Belsara.UserControlObjects

Namespace ZALLALOR
Partial Class BuildingDeteriorationWooden
    Inherits BuildingWorkPageFormBase

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

        Me._workAreaPanel = New System.Windows.Forms.Panel()
        Me._blockMainPanel1point5 = New System.Windows.Forms.Panel()
        Me._headerLabel2 = New System.Windows.Forms.Label()
        Me._outerWallStructureGroupBox = New System.Windows.Forms.GroupBox()
        Me._plywoodGroupBox = New System.Windows.Forms.GroupBox()
        Me._plywoodCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._plywoodCheckBox = New System.Windows.Forms.CheckBox()
        Me._foundationGroupBox = New System.Windows.Forms.GroupBox()
        Me._foundationCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._foundationCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._foundationCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._outerWallK3CheckBox = New System.Windows.Forms.CheckBox()
        Me._outerWallPillarGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox()
        Me._outerWallOtherCheckBox = New System.Windows.Forms.CheckBox()
        Me._outerWallStructureCheckBox = New System.Windows.Forms.CheckBox()
        Me._blockMainPanel3 = New System.Windows.Forms.Panel()
        Me._headerLabel5 = New System.Windows.Forms.Label()
        Me._headerLabel6 = New System.Windows.Forms.Label()
        Me._foundationHeightCheckBox = New System.Windows.Forms.CheckBox()
        Me._termiteRepellingGroupBox = New System.Windows.Forms.GroupBox()
        Me._termiteRepellingCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._termiteRepellingCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._termiteRepellingDetailCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._termiteRepellingDetailCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._termiteRepellingDetailCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._blockMainPanel4 = New System.Windows.Forms.Panel()
        Me._atticSpaceVentilationGroupBox = New System.Windows.Forms.GroupBox()
        Me._atticSpaceVentilationCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._atticSpaceVentilationCheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me._underFloorVentilationGroupBox = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me._underFloorVentilationDetailCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._underFloorVentilationDetailCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._underFloorVentilationDetailCheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me._underFloorVentilationCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me._basicInsulationCheckBox = New System.Windows.Forms.CheckBox()
        Me._groundDampproofGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me._dampproofMethodCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._dampproofMethodCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._dampproofMethodCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._headerLabel8 = New System.Windows.Forms.Label()
        Me._headerLabel7 = New System.Windows.Forms.Label()
        Me._blockMainPanel5 = New System.Windows.Forms.Panel()
        Me._otherStructureMaterialCheckBox = New System.Windows.Forms.CheckBox()
        Me._headerLabel9 = New System.Windows.Forms.Label()
        Me._blockMainPanel2 = New System.Windows.Forms.Panel()
        Me._headerLabel4 = New System.Windows.Forms.Label()
        Me._waterproofDressingRoomGroupBox = New System.Windows.Forms.GroupBox()
        Me._waterproofDressingRoomCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._waterproofDressingRoomCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._waterproofDressingRoomCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._waterproofBathroomGroupBox = New System.Windows.Forms.GroupBox()
        Me._waterproofBathroomCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._waterproofBathroomCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._waterproofBathroomCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._headerLabel3 = New System.Windows.Forms.Label()
        Me._preservativeGroupBox = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me._preservativeCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._preservativeCheckBox4 = New System.Windows.Forms.CheckBox()
        Me._preservativeCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._preservativeCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._topMainPanel1 = New System.Windows.Forms.Panel()
        Me._headerLabel1 = New System.Windows.Forms.Label()
        Me._credentialMethodLabel = New System.Windows.Forms.Label()
        Me._credentialNumberLabel = New System.Windows.Forms.Label()
        Me._credentialNumberTextBox = New System.Windows.Forms.TextBox()
        Me._credentialMethodCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._credentialMethodCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._credentialMethodCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._credentialCheckBox = New System.Windows.Forms.CheckBox()
        Me._displayItemHeaderLabel2 = New System.Windows.Forms.Label()
        Me._rankGroupBox = New System.Windows.Forms.GroupBox()
        Me._rankCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._rankCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._rankCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._descriptionPanel = New System.Windows.Forms.Panel()
        Me._descriptionCheckBox4 = New System.Windows.Forms.CheckBox()
        Me._descriptionCheckBox5 = New System.Windows.Forms.CheckBox()
        Me._descriptionCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._descriptionCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._descriptionLabel3 = New System.Windows.Forms.Label()
        Me._descriptionCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._descriptionHeaderLabel = New System.Windows.Forms.Label()
        Me._descriptionTextBox1 = New System.Windows.Forms.TextBox()
        Me._descriptionLabel1 = New System.Windows.Forms.Label()
        Me._descriptionLabel2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me._descriptionTextBox2 = New System.Windows.Forms.TextBox()
        Me._descriptionTextBox3 = New System.Windows.Forms.TextBox()
        Me._nonOuterWallStructureCheckBox = New System.Windows.Forms.CheckBox()
        Me._workAreaPanel.SuspendLayout()
        Me._blockMainPanel1point5.SuspendLayout()
        Me._outerWallStructureGroupBox.SuspendLayout()
        Me._plywoodGroupBox.SuspendLayout()
        Me._foundationGroupBox.SuspendLayout()
        Me._blockMainPanel3.SuspendLayout()
        Me._termiteRepellingGroupBox.SuspendLayout()
        Me._blockMainPanel4.SuspendLayout()
        Me._atticSpaceVentilationGroupBox.SuspendLayout()
        Me._underFloorVentilationGroupBox.SuspendLayout()
        Me._groundDampproofGroupBox.SuspendLayout()
        Me._blockMainPanel5.SuspendLayout()
        Me._blockMainPanel2.SuspendLayout()
        Me._waterproofDressingRoomGroupBox.SuspendLayout()
        Me._waterproofBathroomGroupBox.SuspendLayout()
        Me._preservativeGroupBox.SuspendLayout()
        Me._topMainPanel1.SuspendLayout()
        Me._rankGroupBox.SuspendLayout()
        Me._descriptionPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.AutoScroll = True
        Me._workAreaPanel.Controls.Add(Me._blockMainPanel1point5)
        Me._workAreaPanel.Controls.Add(Me._blockMainPanel3)
        Me._workAreaPanel.Controls.Add(Me._blockMainPanel4)
        Me._workAreaPanel.Controls.Add(Me._blockMainPanel5)
        Me._workAreaPanel.Controls.Add(Me._blockMainPanel2)
        Me._workAreaPanel.Controls.Add(Me._topMainPanel1)
        Me._workAreaPanel.Location = New System.Drawing.Point(7, 7)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(640, 1200)
        Me._workAreaPanel.TabIndex = 184
        '
        '_blockMainPanel1point5
        '
        Me._blockMainPanel1point5.Controls.Add(Me._headerLabel2)
        Me._blockMainPanel1point5.Controls.Add(Me._outerWallStructureGroupBox)
        Me._blockMainPanel1point5.Location = New System.Drawing.Point(2, 182)
        Me._blockMainPanel1point5.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._blockMainPanel1point5.Name = "_blockMainPanel1point5"
        Me._blockMainPanel1point5.Size = New System.Drawing.Size(621, 487)
        Me._blockMainPanel1point5.TabIndex = 187
        '
        '_headerLabel2
        '
        Me._headerLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel2.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel2.Location = New System.Drawing.Point(13, 0)
        Me._headerLabel2.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel2.Name = "_headerLabel2"
        Me._headerLabel2.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel2.Size = New System.Drawing.Size(597, 18)
        Me._headerLabel2.TabIndex = 240
        Me._headerLabel2.Text = "外壁の軸組等"
        '
        '_outerWallStructureGroupBox
        '
        Me._outerWallStructureGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._outerWallStructureGroupBox.Controls.Add(Me._nonOuterWallStructureCheckBox)
        Me._outerWallStructureGroupBox.Controls.Add(Me._plywoodGroupBox)
        Me._outerWallStructureGroupBox.Controls.Add(Me._foundationGroupBox)
        Me._outerWallStructureGroupBox.Controls.Add(Me._outerWallK3CheckBox)
        Me._outerWallStructureGroupBox.Controls.Add(Me._outerWallPillarGroupCheckBox)
        Me._outerWallStructureGroupBox.Controls.Add(Me._outerWallOtherCheckBox)
        Me._outerWallStructureGroupBox.Controls.Add(Me._outerWallStructureCheckBox)
        Me._outerWallStructureGroupBox.Location = New System.Drawing.Point(26, 28)
        Me._outerWallStructureGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._outerWallStructureGroupBox.Name = "_outerWallStructureGroupBox"
        Me._outerWallStructureGroupBox.Size = New System.Drawing.Size(584, 456)
        Me._outerWallStructureGroupBox.TabIndex = 190
        Me._outerWallStructureGroupBox.TabStop = False
        Me._outerWallStructureGroupBox.Text = "外壁の構造等 (地面から1m)"
        '
        '_plywoodGroupBox
        '
        Me._plywoodGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._plywoodGroupBox.Controls.Add(Me._plywoodCheckBox2)
        Me._plywoodGroupBox.Controls.Add(Me._plywoodCheckBox)
        Me._plywoodGroupBox.Location = New System.Drawing.Point(16, 332)
        Me._plywoodGroupBox.Margin = New System.Windows.Forms.Padding(26, 5, 10, 3)
        Me._plywoodGroupBox.Name = "_plywoodGroupBox"
        Me._plywoodGroupBox.Size = New System.Drawing.Size(555, 68)
        Me._plywoodGroupBox.TabIndex = 239
        Me._plywoodGroupBox.TabStop = False
        Me._plywoodGroupBox.Text = "合板"
        '
        '_plywoodCheckBox2
        '
        Me._plywoodCheckBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._plywoodCheckBox2.AutoSize = True
        Me._plywoodCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._plywoodCheckBox2.Location = New System.Drawing.Point(21, 40)
        Me._plywoodCheckBox2.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._plywoodCheckBox2.Name = "_plywoodCheckBox2"
        Me._plywoodCheckBox2.Size = New System.Drawing.Size(190, 16)
        Me._plywoodCheckBox2.TabIndex = 240
        Me._plywoodCheckBox2.Text = "製材、集成材等＋耐久性区分D1"
        Me._plywoodCheckBox2.UseVisualStyleBackColor = False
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
        Me._plywoodCheckBox.TabIndex = 239
        Me._plywoodCheckBox.Text = "構造用合板等+薬剤処理 (現場処理可)"
        Me._plywoodCheckBox.UseVisualStyleBackColor = False
        '
        '_foundationGroupBox
        '
        Me._foundationGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._foundationGroupBox.Controls.Add(Me._foundationCheckBox3)
        Me._foundationGroupBox.Controls.Add(Me._foundationCheckBox1)
        Me._foundationGroupBox.Controls.Add(Me._foundationCheckBox2)
        Me._foundationGroupBox.Location = New System.Drawing.Point(16, 233)
        Me._foundationGroupBox.Margin = New System.Windows.Forms.Padding(26, 5, 10, 3)
        Me._foundationGroupBox.Name = "_foundationGroupBox"
        Me._foundationGroupBox.Size = New System.Drawing.Size(555, 91)
        Me._foundationGroupBox.TabIndex = 239
        Me._foundationGroupBox.TabStop = False
        Me._foundationGroupBox.Text = "軸材下地材"
        '
        '_foundationCheckBox3
        '
        Me._foundationCheckBox3.AutoSize = True
        Me._foundationCheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me._foundationCheckBox3.Location = New System.Drawing.Point(21, 62)
        Me._foundationCheckBox3.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._foundationCheckBox3.Name = "_foundationCheckBox3"
        Me._foundationCheckBox3.Size = New System.Drawing.Size(190, 16)
        Me._foundationCheckBox3.TabIndex = 240
        Me._foundationCheckBox3.Text = "製材、集成材等＋耐久性区分D1"
        Me._foundationCheckBox3.UseVisualStyleBackColor = False
        Me._foundationCheckBox3.Visible = False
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
        Me._foundationCheckBox1.TabIndex = 239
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
        Me._foundationCheckBox2.TabIndex = 238
        Me._foundationCheckBox2.Text = "耐久性区分D1のうち、ヒノキ等の高耐久樹種"
        Me._foundationCheckBox2.UseVisualStyleBackColor = False
        '
        '_outerWallK3CheckBox
        '
        Me._outerWallK3CheckBox.AutoSize = True
        Me._outerWallK3CheckBox.Location = New System.Drawing.Point(16, 408)
        Me._outerWallK3CheckBox.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._outerWallK3CheckBox.Name = "_outerWallK3CheckBox"
        Me._outerWallK3CheckBox.Size = New System.Drawing.Size(179, 16)
        Me._outerWallK3CheckBox.TabIndex = 0
        Me._outerWallK3CheckBox.Text = "K3以上の薬剤処理 (工場処理)"
        Me._outerWallK3CheckBox.UseVisualStyleBackColor = True
        '
        '_outerWallPillarGroupCheckBox
        '
        Me._outerWallPillarGroupCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._outerWallPillarGroupCheckBox.AutoHeight = False
        Me._outerWallPillarGroupCheckBox.BackColor = System.Drawing.Color.Transparent
        Me._outerWallPillarGroupCheckBox.Exclusive = True
        Me._outerWallPillarGroupCheckBox.FixedColumnPitch = False
        Me._outerWallPillarGroupCheckBox.GroupBoxText = "柱"
        Me._outerWallPillarGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.Column
        Me._outerWallPillarGroupCheckBox.ItemHeight = 17
        Me._outerWallPillarGroupCheckBox.ItemSpace = 5
        Me._outerWallPillarGroupCheckBox.ItemVerticalSpace = 5
        Me._outerWallPillarGroupCheckBox.Location = New System.Drawing.Point(16, 62)
        Me._outerWallPillarGroupCheckBox.Margin = New System.Windows.Forms.Padding(13, 3, 10, 3)
        Me._outerWallPillarGroupCheckBox.MaxColumns = 1
        Me._outerWallPillarGroupCheckBox.MaximumColumnSpan = 0
        Me._outerWallPillarGroupCheckBox.MaxRows = 1
        Me._outerWallPillarGroupCheckBox.Name = "_outerWallPillarGroupCheckBox"
        Me._outerWallPillarGroupCheckBox.NonItemText = "選択可能な項目がありません"
        Me._outerWallPillarGroupCheckBox.RowMode = True
        Me._outerWallPillarGroupCheckBox.ShowGroupBox = True
        Me._outerWallPillarGroupCheckBox.Size = New System.Drawing.Size(555, 163)
        Me._outerWallPillarGroupCheckBox.TabIndex = 238
        Me._outerWallPillarGroupCheckBox.Updatable = True
        '
        '_outerWallOtherCheckBox
        '
        Me._outerWallOtherCheckBox.AutoSize = True
        Me._outerWallOtherCheckBox.Location = New System.Drawing.Point(16, 430)
        Me._outerWallOtherCheckBox.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._outerWallOtherCheckBox.Name = "_outerWallOtherCheckBox"
        Me._outerWallOtherCheckBox.Size = New System.Drawing.Size(55, 16)
        Me._outerWallOtherCheckBox.TabIndex = 0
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
        '_blockMainPanel3
        '
        Me._blockMainPanel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockMainPanel3.Controls.Add(Me._headerLabel5)
        Me._blockMainPanel3.Controls.Add(Me._headerLabel6)
        Me._blockMainPanel3.Controls.Add(Me._foundationHeightCheckBox)
        Me._blockMainPanel3.Controls.Add(Me._termiteRepellingGroupBox)
        Me._blockMainPanel3.Location = New System.Drawing.Point(0, 1065)
        Me._blockMainPanel3.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._blockMainPanel3.Name = "_blockMainPanel3"
        Me._blockMainPanel3.Size = New System.Drawing.Size(555, 178)
        Me._blockMainPanel3.TabIndex = 190
        '
        '_headerLabel5
        '
        Me._headerLabel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel5.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel5.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel5.Location = New System.Drawing.Point(13, 0)
        Me._headerLabel5.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me._headerLabel5.Name = "_headerLabel5"
        Me._headerLabel5.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel5.Size = New System.Drawing.Size(531, 18)
        Me._headerLabel5.TabIndex = 240
        Me._headerLabel5.Text = "地盤"
        '
        '_headerLabel6
        '
        Me._headerLabel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel6.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel6.Location = New System.Drawing.Point(13, 130)
        Me._headerLabel6.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel6.Name = "_headerLabel6"
        Me._headerLabel6.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel6.Size = New System.Drawing.Size(531, 18)
        Me._headerLabel6.TabIndex = 242
        Me._headerLabel6.Text = "基礎高さ"
        '
        '_foundationHeightCheckBox
        '
        Me._foundationHeightCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._foundationHeightCheckBox.AutoSize = True
        Me._foundationHeightCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._foundationHeightCheckBox.Location = New System.Drawing.Point(26, 158)
        Me._foundationHeightCheckBox.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._foundationHeightCheckBox.Name = "_foundationHeightCheckBox"
        Me._foundationHeightCheckBox.Size = New System.Drawing.Size(303, 16)
        Me._foundationHeightCheckBox.TabIndex = 239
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
        Me._termiteRepellingGroupBox.Size = New System.Drawing.Size(518, 89)
        Me._termiteRepellingGroupBox.TabIndex = 239
        Me._termiteRepellingGroupBox.TabStop = False
        Me._termiteRepellingGroupBox.Text = "防蟻処理"
        '
        '_termiteRepellingCheckBox1
        '
        Me._termiteRepellingCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._termiteRepellingCheckBox1.AutoSize = True
        Me._termiteRepellingCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._termiteRepellingCheckBox1.Location = New System.Drawing.Point(21, 18)
        Me._termiteRepellingCheckBox1.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._termiteRepellingCheckBox1.Name = "_termiteRepellingCheckBox1"
        Me._termiteRepellingCheckBox1.Size = New System.Drawing.Size(92, 16)
        Me._termiteRepellingCheckBox1.TabIndex = 239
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
        Me._termiteRepellingCheckBox2.TabIndex = 238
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
        Me._termiteRepellingDetailCheckBox3.TabIndex = 238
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
        Me._termiteRepellingDetailCheckBox2.TabIndex = 238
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
        Me._termiteRepellingDetailCheckBox1.TabIndex = 238
        Me._termiteRepellingDetailCheckBox1.Text = "べた基礎等"
        Me._termiteRepellingDetailCheckBox1.UseVisualStyleBackColor = False
        '
        '_blockMainPanel4
        '
        Me._blockMainPanel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockMainPanel4.Controls.Add(Me._atticSpaceVentilationGroupBox)
        Me._blockMainPanel4.Controls.Add(Me._underFloorVentilationGroupBox)
        Me._blockMainPanel4.Controls.Add(Me._groundDampproofGroupBox)
        Me._blockMainPanel4.Controls.Add(Me._headerLabel8)
        Me._blockMainPanel4.Controls.Add(Me._headerLabel7)
        Me._blockMainPanel4.Location = New System.Drawing.Point(0, 1253)
        Me._blockMainPanel4.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._blockMainPanel4.Name = "_blockMainPanel4"
        Me._blockMainPanel4.Size = New System.Drawing.Size(555, 290)
        Me._blockMainPanel4.TabIndex = 189
        '
        '_atticSpaceVentilationGroupBox
        '
        Me._atticSpaceVentilationGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._atticSpaceVentilationGroupBox.Controls.Add(Me._atticSpaceVentilationCheckBox2)
        Me._atticSpaceVentilationGroupBox.Controls.Add(Me._atticSpaceVentilationCheckBox1)
        Me._atticSpaceVentilationGroupBox.Controls.Add(Me.Label64)
        Me._atticSpaceVentilationGroupBox.Location = New System.Drawing.Point(26, 223)
        Me._atticSpaceVentilationGroupBox.Margin = New System.Windows.Forms.Padding(13, 10, 10, 3)
        Me._atticSpaceVentilationGroupBox.Name = "_atticSpaceVentilationGroupBox"
        Me._atticSpaceVentilationGroupBox.Size = New System.Drawing.Size(518, 66)
        Me._atticSpaceVentilationGroupBox.TabIndex = 252
        Me._atticSpaceVentilationGroupBox.TabStop = False
        Me._atticSpaceVentilationGroupBox.Text = "小屋裏換気"
        '
        '_atticSpaceVentilationCheckBox2
        '
        Me._atticSpaceVentilationCheckBox2.AutoSize = True
        Me._atticSpaceVentilationCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._atticSpaceVentilationCheckBox2.Location = New System.Drawing.Point(131, 40)
        Me._atticSpaceVentilationCheckBox2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._atticSpaceVentilationCheckBox2.Name = "_atticSpaceVentilationCheckBox2"
        Me._atticSpaceVentilationCheckBox2.Size = New System.Drawing.Size(235, 16)
        Me._atticSpaceVentilationCheckBox2.TabIndex = 210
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
        Me._atticSpaceVentilationCheckBox1.TabIndex = 209
        Me._atticSpaceVentilationCheckBox1.Text = "小屋裏 有 （換気措置による）"
        Me._atticSpaceVentilationCheckBox1.UseVisualStyleBackColor = False
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(20, 19)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(105, 12)
        Me.Label64.TabIndex = 203
        Me.Label64.Text = "小屋裏換気の措置："
        '
        '_underFloorVentilationGroupBox
        '
        Me._underFloorVentilationGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._underFloorVentilationGroupBox.Controls.Add(Me.Panel1)
        Me._underFloorVentilationGroupBox.Controls.Add(Me._underFloorVentilationDetailCheckBox3)
        Me._underFloorVentilationGroupBox.Controls.Add(Me._underFloorVentilationDetailCheckBox2)
        Me._underFloorVentilationGroupBox.Controls.Add(Me._underFloorVentilationDetailCheckBox1)
        Me._underFloorVentilationGroupBox.Controls.Add(Me.Label9)
        Me._underFloorVentilationGroupBox.Controls.Add(Me._underFloorVentilationCheckBox)
        Me._underFloorVentilationGroupBox.Controls.Add(Me.Label5)
        Me._underFloorVentilationGroupBox.Controls.Add(Me._basicInsulationCheckBox)
        Me._underFloorVentilationGroupBox.Location = New System.Drawing.Point(26, 86)
        Me._underFloorVentilationGroupBox.Margin = New System.Windows.Forms.Padding(26, 5, 10, 3)
        Me._underFloorVentilationGroupBox.Name = "_underFloorVentilationGroupBox"
        Me._underFloorVentilationGroupBox.Size = New System.Drawing.Size(518, 96)
        Me._underFloorVentilationGroupBox.TabIndex = 251
        Me._underFloorVentilationGroupBox.TabStop = False
        Me._underFloorVentilationGroupBox.Text = "床下換気措置"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(26, 62)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(13, 3, 13, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(475, 1)
        Me.Panel1.TabIndex = 225
        '
        '_underFloorVentilationDetailCheckBox3
        '
        Me._underFloorVentilationDetailCheckBox3.AutoSize = True
        Me._underFloorVentilationDetailCheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me._underFloorVentilationDetailCheckBox3.Location = New System.Drawing.Point(211, 40)
        Me._underFloorVentilationDetailCheckBox3.Name = "_underFloorVentilationDetailCheckBox3"
        Me._underFloorVentilationDetailCheckBox3.Size = New System.Drawing.Size(55, 16)
        Me._underFloorVentilationDetailCheckBox3.TabIndex = 224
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
        Me._underFloorVentilationDetailCheckBox2.TabIndex = 223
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
        Me._underFloorVentilationDetailCheckBox1.TabIndex = 222
        Me._underFloorVentilationDetailCheckBox1.Text = "換気口"
        Me._underFloorVentilationDetailCheckBox1.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(272, 41)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(11, 12)
        Me.Label9.TabIndex = 220
        Me.Label9.Text = "）"
        '
        '_underFloorVentilationCheckBox
        '
        Me._underFloorVentilationCheckBox.AutoSize = True
        Me._underFloorVentilationCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._underFloorVentilationCheckBox.Location = New System.Drawing.Point(26, 18)
        Me._underFloorVentilationCheckBox.Name = "_underFloorVentilationCheckBox"
        Me._underFloorVentilationCheckBox.Size = New System.Drawing.Size(72, 16)
        Me._underFloorVentilationCheckBox.TabIndex = 219
        Me._underFloorVentilationCheckBox.Text = "換気措置"
        Me._underFloorVentilationCheckBox.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(32, 41)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(11, 12)
        Me.Label5.TabIndex = 221
        Me.Label5.Text = "（"
        '
        '_basicInsulationCheckBox
        '
        Me._basicInsulationCheckBox.AutoSize = True
        Me._basicInsulationCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._basicInsulationCheckBox.Location = New System.Drawing.Point(26, 69)
        Me._basicInsulationCheckBox.Name = "_basicInsulationCheckBox"
        Me._basicInsulationCheckBox.Size = New System.Drawing.Size(96, 16)
        Me._basicInsulationCheckBox.TabIndex = 214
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
        Me._groundDampproofGroupBox.Location = New System.Drawing.Point(26, 32)
        Me._groundDampproofGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 10, 3)
        Me._groundDampproofGroupBox.Name = "_groundDampproofGroupBox"
        Me._groundDampproofGroupBox.Size = New System.Drawing.Size(518, 46)
        Me._groundDampproofGroupBox.TabIndex = 250
        Me._groundDampproofGroupBox.TabStop = False
        Me._groundDampproofGroupBox.Text = "床下地盤面の防湿措置"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(352, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(11, 12)
        Me.Label8.TabIndex = 221
        Me.Label8.Text = "）"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(90, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(11, 12)
        Me.Label10.TabIndex = 220
        Me.Label10.Text = "（"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(24, 20)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 12)
        Me.Label7.TabIndex = 219
        Me.Label7.Text = "防湿方法："
        '
        '_dampproofMethodCheckBox3
        '
        Me._dampproofMethodCheckBox3.AutoSize = True
        Me._dampproofMethodCheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me._dampproofMethodCheckBox3.Location = New System.Drawing.Point(291, 19)
        Me._dampproofMethodCheckBox3.Name = "_dampproofMethodCheckBox3"
        Me._dampproofMethodCheckBox3.Size = New System.Drawing.Size(55, 16)
        Me._dampproofMethodCheckBox3.TabIndex = 218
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
        Me._dampproofMethodCheckBox2.TabIndex = 217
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
        Me._dampproofMethodCheckBox1.TabIndex = 216
        Me._dampproofMethodCheckBox1.Text = "コンクリート"
        Me._dampproofMethodCheckBox1.UseVisualStyleBackColor = False
        '
        '_headerLabel8
        '
        Me._headerLabel8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel8.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel8.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel8.Location = New System.Drawing.Point(13, 195)
        Me._headerLabel8.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel8.Name = "_headerLabel8"
        Me._headerLabel8.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel8.Size = New System.Drawing.Size(531, 18)
        Me._headerLabel8.TabIndex = 240
        Me._headerLabel8.Text = "小屋裏換気"
        '
        '_headerLabel7
        '
        Me._headerLabel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel7.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel7.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel7.Location = New System.Drawing.Point(13, 4)
        Me._headerLabel7.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me._headerLabel7.Name = "_headerLabel7"
        Me._headerLabel7.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel7.Size = New System.Drawing.Size(531, 18)
        Me._headerLabel7.TabIndex = 240
        Me._headerLabel7.Text = "床下防湿措置等"
        '
        '_blockMainPanel5
        '
        Me._blockMainPanel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockMainPanel5.Controls.Add(Me._otherStructureMaterialCheckBox)
        Me._blockMainPanel5.Controls.Add(Me._headerLabel9)
        Me._blockMainPanel5.Location = New System.Drawing.Point(0, 1553)
        Me._blockMainPanel5.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._blockMainPanel5.Name = "_blockMainPanel5"
        Me._blockMainPanel5.Size = New System.Drawing.Size(555, 56)
        Me._blockMainPanel5.TabIndex = 187
        '
        '_otherStructureMaterialCheckBox
        '
        Me._otherStructureMaterialCheckBox.AutoSize = True
        Me._otherStructureMaterialCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._otherStructureMaterialCheckBox.Location = New System.Drawing.Point(26, 31)
        Me._otherStructureMaterialCheckBox.Margin = New System.Windows.Forms.Padding(13, 13, 13, 3)
        Me._otherStructureMaterialCheckBox.Name = "_otherStructureMaterialCheckBox"
        Me._otherStructureMaterialCheckBox.Size = New System.Drawing.Size(385, 16)
        Me._otherStructureMaterialCheckBox.TabIndex = 18
        Me._otherStructureMaterialCheckBox.Text = "建築基準法施行令第37条、第41条、第49条及び第80条の2の規定に適合"
        Me._otherStructureMaterialCheckBox.UseVisualStyleBackColor = False
        '
        '_headerLabel9
        '
        Me._headerLabel9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel9.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel9.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel9.Location = New System.Drawing.Point(13, 0)
        Me._headerLabel9.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel9.Name = "_headerLabel9"
        Me._headerLabel9.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel9.Size = New System.Drawing.Size(531, 18)
        Me._headerLabel9.TabIndex = 17
        Me._headerLabel9.Text = "その他の構造部材"
        '
        '_blockMainPanel2
        '
        Me._blockMainPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockMainPanel2.Controls.Add(Me._headerLabel4)
        Me._blockMainPanel2.Controls.Add(Me._waterproofDressingRoomGroupBox)
        Me._blockMainPanel2.Controls.Add(Me._waterproofBathroomGroupBox)
        Me._blockMainPanel2.Controls.Add(Me._headerLabel3)
        Me._blockMainPanel2.Controls.Add(Me._preservativeGroupBox)
        Me._blockMainPanel2.Location = New System.Drawing.Point(0, 679)
        Me._blockMainPanel2.Margin = New System.Windows.Forms.Padding(0, 10, 3, 3)
        Me._blockMainPanel2.Name = "_blockMainPanel2"
        Me._blockMainPanel2.Size = New System.Drawing.Size(555, 375)
        Me._blockMainPanel2.TabIndex = 188
        '
        '_headerLabel4
        '
        Me._headerLabel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel4.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel4.Location = New System.Drawing.Point(13, 157)
        Me._headerLabel4.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel4.Name = "_headerLabel4"
        Me._headerLabel4.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel4.Size = New System.Drawing.Size(531, 18)
        Me._headerLabel4.TabIndex = 240
        Me._headerLabel4.Text = "浴室・脱衣室の防水"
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
        Me._waterproofDressingRoomGroupBox.Size = New System.Drawing.Size(518, 90)
        Me._waterproofDressingRoomGroupBox.TabIndex = 239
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
        Me._waterproofDressingRoomCheckBox1.TabIndex = 239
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
        Me._waterproofDressingRoomCheckBox3.TabIndex = 238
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
        Me._waterproofDressingRoomCheckBox2.TabIndex = 238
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
        Me._waterproofBathroomGroupBox.Size = New System.Drawing.Size(518, 90)
        Me._waterproofBathroomGroupBox.TabIndex = 239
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
        Me._waterproofBathroomCheckBox1.TabIndex = 239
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
        Me._waterproofBathroomCheckBox3.TabIndex = 238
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
        Me._waterproofBathroomCheckBox2.TabIndex = 238
        Me._waterproofBathroomCheckBox2.Text = "外壁軸組等の防腐措置等"
        Me._waterproofBathroomCheckBox2.UseVisualStyleBackColor = False
        '
        '_headerLabel3
        '
        Me._headerLabel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel3.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel3.Location = New System.Drawing.Point(13, 0)
        Me._headerLabel3.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me._headerLabel3.Name = "_headerLabel3"
        Me._headerLabel3.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel3.Size = New System.Drawing.Size(531, 18)
        Me._headerLabel3.TabIndex = 240
        Me._headerLabel3.Text = "土台"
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
        Me._preservativeGroupBox.Size = New System.Drawing.Size(518, 116)
        Me._preservativeGroupBox.TabIndex = 239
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
        Me.Panel2.Size = New System.Drawing.Size(475, 1)
        Me.Panel2.TabIndex = 240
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
        Me._preservativeCheckBox1.TabIndex = 239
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
        Me._preservativeCheckBox4.TabIndex = 238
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
        Me._preservativeCheckBox3.TabIndex = 238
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
        Me._preservativeCheckBox2.TabIndex = 238
        Me._preservativeCheckBox2.Text = "K3以上の薬剤処理 (工場処理)"
        Me._preservativeCheckBox2.UseVisualStyleBackColor = False
        '
        '_topMainPanel1
        '
        Me._topMainPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._topMainPanel1.Controls.Add(Me._headerLabel1)
        Me._topMainPanel1.Controls.Add(Me._credentialMethodLabel)
        Me._topMainPanel1.Controls.Add(Me._credentialNumberLabel)
        Me._topMainPanel1.Controls.Add(Me._credentialNumberTextBox)
        Me._topMainPanel1.Controls.Add(Me._credentialMethodCheckBox3)
        Me._topMainPanel1.Controls.Add(Me._credentialMethodCheckBox2)
        Me._topMainPanel1.Controls.Add(Me._credentialMethodCheckBox1)
        Me._topMainPanel1.Controls.Add(Me._credentialCheckBox)
        Me._topMainPanel1.Controls.Add(Me._displayItemHeaderLabel2)
        Me._topMainPanel1.Controls.Add(Me._rankGroupBox)
        Me._topMainPanel1.Location = New System.Drawing.Point(0, 0)
        Me._topMainPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me._topMainPanel1.Name = "_topMainPanel1"
        Me._topMainPanel1.Size = New System.Drawing.Size(555, 170)
        Me._topMainPanel1.TabIndex = 183
        '
        '_headerLabel1
        '
        Me._headerLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel1.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel1.Location = New System.Drawing.Point(13, 28)
        Me._headerLabel1.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel1.Name = "_headerLabel1"
        Me._headerLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel1.Size = New System.Drawing.Size(531, 18)
        Me._headerLabel1.TabIndex = 239
        Me._headerLabel1.Text = "認定書等"
        '
        '_credentialMethodLabel
        '
        Me._credentialMethodLabel.AutoSize = True
        Me._credentialMethodLabel.Location = New System.Drawing.Point(48, 79)
        Me._credentialMethodLabel.Name = "_credentialMethodLabel"
        Me._credentialMethodLabel.Size = New System.Drawing.Size(59, 12)
        Me._credentialMethodLabel.TabIndex = 238
        Me._credentialMethodLabel.Text = "認定方法："
        '
        '_credentialNumberLabel
        '
        Me._credentialNumberLabel.AutoSize = True
        Me._credentialNumberLabel.Location = New System.Drawing.Point(48, 103)
        Me._credentialNumberLabel.Name = "_credentialNumberLabel"
        Me._credentialNumberLabel.Size = New System.Drawing.Size(59, 12)
        Me._credentialNumberLabel.TabIndex = 237
        Me._credentialNumberLabel.Text = "認定番号："
        '
        '_credentialNumberTextBox
        '
        Me._credentialNumberTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._credentialNumberTextBox.Location = New System.Drawing.Point(113, 100)
        Me._credentialNumberTextBox.MaxLength = 30
        Me._credentialNumberTextBox.Name = "_credentialNumberTextBox"
        Me._credentialNumberTextBox.Size = New System.Drawing.Size(180, 19)
        Me._credentialNumberTextBox.TabIndex = 233
        '
        '_credentialMethodCheckBox3
        '
        Me._credentialMethodCheckBox3.AutoSize = True
        Me._credentialMethodCheckBox3.Location = New System.Drawing.Point(301, 78)
        Me._credentialMethodCheckBox3.Name = "_credentialMethodCheckBox3"
        Me._credentialMethodCheckBox3.Size = New System.Drawing.Size(120, 16)
        Me._credentialMethodCheckBox3.TabIndex = 232
        Me._credentialMethodCheckBox3.Text = "特別評価方法認定"
        Me._credentialMethodCheckBox3.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me._credentialMethodCheckBox3.UseVisualStyleBackColor = True
        '
        '_credentialMethodCheckBox2
        '
        Me._credentialMethodCheckBox2.AutoSize = True
        Me._credentialMethodCheckBox2.Location = New System.Drawing.Point(213, 78)
        Me._credentialMethodCheckBox2.Name = "_credentialMethodCheckBox2"
        Me._credentialMethodCheckBox2.Size = New System.Drawing.Size(72, 16)
        Me._credentialMethodCheckBox2.TabIndex = 231
        Me._credentialMethodCheckBox2.Text = "型式認定"
        Me._credentialMethodCheckBox2.UseVisualStyleBackColor = True
        '
        '_credentialMethodCheckBox1
        '
        Me._credentialMethodCheckBox1.AutoSize = True
        Me._credentialMethodCheckBox1.Location = New System.Drawing.Point(113, 78)
        Me._credentialMethodCheckBox1.Name = "_credentialMethodCheckBox1"
        Me._credentialMethodCheckBox1.Size = New System.Drawing.Size(84, 16)
        Me._credentialMethodCheckBox1.TabIndex = 230
        Me._credentialMethodCheckBox1.Text = "製造者認証"
        Me._credentialMethodCheckBox1.UseVisualStyleBackColor = True
        '
        '_credentialCheckBox
        '
        Me._credentialCheckBox.AutoSize = True
        Me._credentialCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._credentialCheckBox.Location = New System.Drawing.Point(26, 56)
        Me._credentialCheckBox.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._credentialCheckBox.Name = "_credentialCheckBox"
        Me._credentialCheckBox.Size = New System.Drawing.Size(154, 16)
        Me._credentialCheckBox.TabIndex = 229
        Me._credentialCheckBox.Text = "認定書等（品確法）の活用"
        Me._credentialCheckBox.UseVisualStyleBackColor = False
        '
        '_displayItemHeaderLabel2
        '
        Me._displayItemHeaderLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._displayItemHeaderLabel2.BackColor = System.Drawing.SystemColors.HotTrack
        Me._displayItemHeaderLabel2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._displayItemHeaderLabel2.Location = New System.Drawing.Point(0, 0)
        Me._displayItemHeaderLabel2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._displayItemHeaderLabel2.Name = "_displayItemHeaderLabel2"
        Me._displayItemHeaderLabel2.Padding = New System.Windows.Forms.Padding(3)
        Me._displayItemHeaderLabel2.Size = New System.Drawing.Size(555, 18)
        Me._displayItemHeaderLabel2.TabIndex = 210
        Me._displayItemHeaderLabel2.Text = "3-1 劣化対策等級 (構造躯体等) 木造軸組・枠組壁工法"
        '
        '_rankGroupBox
        '
        Me._rankGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._rankGroupBox.Controls.Add(Me._rankCheckBox3)
        Me._rankGroupBox.Controls.Add(Me._rankCheckBox1)
        Me._rankGroupBox.Controls.Add(Me._rankCheckBox2)
        Me._rankGroupBox.Location = New System.Drawing.Point(13, 125)
        Me._rankGroupBox.Margin = New System.Windows.Forms.Padding(13, 10, 10, 3)
        Me._rankGroupBox.Name = "_rankGroupBox"
        Me._rankGroupBox.Size = New System.Drawing.Size(531, 44)
        Me._rankGroupBox.TabIndex = 180
        Me._rankGroupBox.TabStop = False
        Me._rankGroupBox.Text = "等級"
        '
        '_rankCheckBox3
        '
        Me._rankCheckBox3.AutoSize = True
        Me._rankCheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me._rankCheckBox3.Location = New System.Drawing.Point(160, 18)
        Me._rankCheckBox3.Margin = New System.Windows.Forms.Padding(15, 3, 0, 0)
        Me._rankCheckBox3.Name = "_rankCheckBox3"
        Me._rankCheckBox3.Size = New System.Drawing.Size(56, 16)
        Me._rankCheckBox3.TabIndex = 99
        Me._rankCheckBox3.Tag = "1"
        Me._rankCheckBox3.Text = "等級１"
        Me._rankCheckBox3.UseVisualStyleBackColor = False
        '
        '_rankCheckBox1
        '
        Me._rankCheckBox1.AutoSize = True
        Me._rankCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._rankCheckBox1.Location = New System.Drawing.Point(18, 18)
        Me._rankCheckBox1.Margin = New System.Windows.Forms.Padding(15, 3, 0, 0)
        Me._rankCheckBox1.Name = "_rankCheckBox1"
        Me._rankCheckBox1.Size = New System.Drawing.Size(56, 16)
        Me._rankCheckBox1.TabIndex = 96
        Me._rankCheckBox1.Tag = "3"
        Me._rankCheckBox1.Text = "等級３"
        Me._rankCheckBox1.UseVisualStyleBackColor = False
        '
        '_rankCheckBox2
        '
        Me._rankCheckBox2.AutoSize = True
        Me._rankCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._rankCheckBox2.Location = New System.Drawing.Point(89, 18)
        Me._rankCheckBox2.Margin = New System.Windows.Forms.Padding(15, 3, 0, 0)
        Me._rankCheckBox2.Name = "_rankCheckBox2"
        Me._rankCheckBox2.Size = New System.Drawing.Size(56, 16)
        Me._rankCheckBox2.TabIndex = 97
        Me._rankCheckBox2.Tag = "2"
        Me._rankCheckBox2.Text = "等級２"
        Me._rankCheckBox2.UseVisualStyleBackColor = False
        '
        '_descriptionPanel
        '
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox4)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox5)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox2)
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
        Me._descriptionPanel.Size = New System.Drawing.Size(201, 182)
        Me._descriptionPanel.TabIndex = 186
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
        Me._descriptionCheckBox5.Location = New System.Drawing.Point(12, 78)
        Me._descriptionCheckBox5.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox5.Name = "_descriptionCheckBox5"
        Me._descriptionCheckBox5.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox5.TabIndex = 4
        Me._descriptionCheckBox5.Text = "伏図等"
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
        '_descriptionLabel3
        '
        Me._descriptionLabel3.AutoSize = True
        Me._descriptionLabel3.Location = New System.Drawing.Point(63, 153)
        Me._descriptionLabel3.Name = "_descriptionLabel3"
        Me._descriptionLabel3.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel3.TabIndex = 10
        Me._descriptionLabel3.Text = "3."
        '
        '_descriptionCheckBox3
        '
        Me._descriptionCheckBox3.AutoSize = True
        Me._descriptionCheckBox3.Location = New System.Drawing.Point(12, 56)
        Me._descriptionCheckBox3.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox3.Name = "_descriptionCheckBox3"
        Me._descriptionCheckBox3.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox3.TabIndex = 2
        Me._descriptionCheckBox3.Text = "断面図"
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
        Me._descriptionTextBox1.Location = New System.Drawing.Point(79, 100)
        Me._descriptionTextBox1.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox1.Name = "_descriptionTextBox1"
        Me._descriptionTextBox1.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox1.TabIndex = 7
        '
        '_descriptionLabel1
        '
        Me._descriptionLabel1.AutoSize = True
        Me._descriptionLabel1.Location = New System.Drawing.Point(12, 103)
        Me._descriptionLabel1.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._descriptionLabel1.Name = "_descriptionLabel1"
        Me._descriptionLabel1.Size = New System.Drawing.Size(36, 12)
        Me._descriptionLabel1.TabIndex = 5
        Me._descriptionLabel1.Text = "その他"
        '
        '_descriptionLabel2
        '
        Me._descriptionLabel2.AutoSize = True
        Me._descriptionLabel2.Location = New System.Drawing.Point(63, 128)
        Me._descriptionLabel2.Name = "_descriptionLabel2"
        Me._descriptionLabel2.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel2.TabIndex = 8
        Me._descriptionLabel2.Text = "2."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(63, 103)
        Me.Label6.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 12)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "1."
        '
        '_descriptionTextBox2
        '
        Me._descriptionTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox2.Location = New System.Drawing.Point(79, 125)
        Me._descriptionTextBox2.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox2.Name = "_descriptionTextBox2"
        Me._descriptionTextBox2.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox2.TabIndex = 9
        '
        '_descriptionTextBox3
        '
        Me._descriptionTextBox3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox3.Location = New System.Drawing.Point(79, 150)
        Me._descriptionTextBox3.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox3.Name = "_descriptionTextBox3"
        Me._descriptionTextBox3.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox3.TabIndex = 11
        '
        '_nonOuterWallStructureCheckBox
        '
        Me._nonOuterWallStructureCheckBox.AutoSize = True
        Me._nonOuterWallStructureCheckBox.Location = New System.Drawing.Point(16, 40)
        Me._nonOuterWallStructureCheckBox.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._nonOuterWallStructureCheckBox.Name = "_nonOuterWallStructureCheckBox"
        Me._nonOuterWallStructureCheckBox.Size = New System.Drawing.Size(108, 16)
        Me._nonOuterWallStructureCheckBox.TabIndex = 240
        Me._nonOuterWallStructureCheckBox.Text = "通気構造等以外"
        Me._nonOuterWallStructureCheckBox.UseVisualStyleBackColor = True
        '
        'BuildingDeteriorationWooden
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(921, 938)
        Me.Controls.Add(Me._descriptionPanel)
        Me.Controls.Add(Me._workAreaPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "BuildingDeteriorationWooden"
        Me.Text = "BuildingDeterioration"
        Me._workAreaPanel.ResumeLayout(False)
        Me._blockMainPanel1point5.ResumeLayout(False)
        Me._outerWallStructureGroupBox.ResumeLayout(False)
        Me._outerWallStructureGroupBox.PerformLayout()
        Me._plywoodGroupBox.ResumeLayout(False)
        Me._plywoodGroupBox.PerformLayout()
        Me._foundationGroupBox.ResumeLayout(False)
        Me._foundationGroupBox.PerformLayout()
        Me._blockMainPanel3.ResumeLayout(False)
        Me._blockMainPanel3.PerformLayout()
        Me._termiteRepellingGroupBox.ResumeLayout(False)
        Me._termiteRepellingGroupBox.PerformLayout()
        Me._blockMainPanel4.ResumeLayout(False)
        Me._atticSpaceVentilationGroupBox.ResumeLayout(False)
        Me._atticSpaceVentilationGroupBox.PerformLayout()
        Me._underFloorVentilationGroupBox.ResumeLayout(False)
        Me._underFloorVentilationGroupBox.PerformLayout()
        Me._groundDampproofGroupBox.ResumeLayout(False)
        Me._groundDampproofGroupBox.PerformLayout()
        Me._blockMainPanel5.ResumeLayout(False)
        Me._blockMainPanel5.PerformLayout()
        Me._blockMainPanel2.ResumeLayout(False)
        Me._waterproofDressingRoomGroupBox.ResumeLayout(False)
        Me._waterproofDressingRoomGroupBox.PerformLayout()
        Me._waterproofBathroomGroupBox.ResumeLayout(False)
        Me._waterproofBathroomGroupBox.PerformLayout()
        Me._preservativeGroupBox.ResumeLayout(False)
        Me._preservativeGroupBox.PerformLayout()
        Me._topMainPanel1.ResumeLayout(False)
        Me._topMainPanel1.PerformLayout()
        Me._rankGroupBox.ResumeLayout(False)
        Me._rankGroupBox.PerformLayout()
        Me._descriptionPanel.ResumeLayout(False)
        Me._descriptionPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
