Namespace ZALLALOR
Partial Class UnitThermal
    Inherits UnitWorkPageFormBase

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._workAreaPanel = New System.Windows.Forms.Panel()
        Me._blockHeatBridgePanel = New System.Windows.Forms.Panel()
        Me._heatBridgeGroupBox = New System.Windows.Forms.GroupBox()
        Me._heatBridgeCheckBox5 = New System.Windows.Forms.CheckBox()
        Me._heatBridgeCheckBox4 = New System.Windows.Forms.CheckBox()
        Me._multiSelectableLabel3 = New System.Windows.Forms.Label()
        Me._heatBridgeTextBox = New System.Windows.Forms.TextBox()
        Me._heatBridgeLabel = New System.Windows.Forms.Label()
        Me._heatBridgeCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._heatBridgeCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._heatBridgeCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._headerLabel5 = New System.Windows.Forms.Label()
        Me._blockCredentialPanel = New System.Windows.Forms.Panel()
        Me._credentialNumberTextBox = New System.Windows.Forms.TextBox()
        Me._headerLabel1 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me._licenseTitleLabel = New System.Windows.Forms.Label()
        Me._credentialPartCheckBox = New System.Windows.Forms.CheckBox()
        Me._credentialCheckBox = New System.Windows.Forms.CheckBox()
        Me._licenseCheckBox = New System.Windows.Forms.CheckBox()
        Me._credentialMethodCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._credentialMethodCheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me._credentialMethodCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._blockNewStandardPanel = New System.Windows.Forms.Panel()
        Me._headerLabel6 = New System.Windows.Forms.Label()
        Me._newStandardCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._newStandardCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._newStandardCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._blockRankPanel = New System.Windows.Forms.Panel()
        Me._rankGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox()
        Me._blockVapourBarrierPanel = New System.Windows.Forms.Panel()
        Me._vapourBarrierGroupBox = New System.Windows.Forms.GroupBox()
        Me._vapourBarrierCheckBox5 = New System.Windows.Forms.CheckBox()
        Me._vapourBarrierCheckBox4 = New System.Windows.Forms.CheckBox()
        Me._multiSelectableLabel = New System.Windows.Forms.Label()
        Me._vapourBarrierTextBox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._vapourBarrierCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._vapourBarrierCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._vapourBarrierCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._blockHeatInsulatorPanel = New System.Windows.Forms.Panel()
        Me._heatInsulatorCheckBox = New System.Windows.Forms.CheckBox()
        Me._heatInsulatorLabel = New System.Windows.Forms.Label()
        Me._blockAeratedZonePanel = New System.Windows.Forms.Panel()
        Me._aeratedZoneGroupBox = New System.Windows.Forms.GroupBox()
        Me._aeratedZoneCheckBox5 = New System.Windows.Forms.CheckBox()
        Me._multiSelectableLabel2 = New System.Windows.Forms.Label()
        Me._aeratedZoneCheckBox4 = New System.Windows.Forms.CheckBox()
        Me._aeratedZoneTextBox = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me._aeratedZoneCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._aeratedZoneCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._aeratedZoneCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._blockCondensationPanel = New System.Windows.Forms.Panel()
        Me._headerLabel4 = New System.Windows.Forms.Label()
        Me._fiberHeatInsulatorCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me._blockNewStandard2ndPanel = New System.Windows.Forms.Panel()
        Me._matchConditinGroupBox = New System.Windows.Forms.GroupBox()
        Me._matchConditinCheckBox = New System.Windows.Forms.CheckBox()
        Me._heatThroughBodyGroupBox = New System.Windows.Forms.GroupBox()
        Me._heatThroughBodyCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._heatThroughBodyCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._blockNewStandard2ndGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me._newStandardOtherDivisionCheckBox4 = New System.Windows.Forms.CheckBox()
        Me._newStandardOtherDivisionCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._newStandardOtherDivisionCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._newStandardOtherDivisionCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._blockNewStandard1stPanel = New System.Windows.Forms.Panel()
        Me._blockNewStandard1stGroupBox = New System.Windows.Forms.GroupBox()
        Me._uaLabel = New System.Windows.Forms.Label()
        Me._newStandardηATextBox = New System.Windows.Forms.TextBox()
        Me._newStandardUATextBox = New System.Windows.Forms.TextBox()
        Me._showηACheckBox = New System.Windows.Forms.CheckBox()
        Me._showUACheckBox = New System.Windows.Forms.CheckBox()
        Me._newStandardηACheckBox = New System.Windows.Forms.CheckBox()
        Me._newStandardUACheckBox = New System.Windows.Forms.CheckBox()
        Me._blockAreaPanel = New System.Windows.Forms.Panel()
        Me._areaGroupBox = New System.Windows.Forms.GroupBox()
        Me._referZoneAreaButton = New System.Windows.Forms.Button()
        Me._areaCheckBox8 = New System.Windows.Forms.CheckBox()
        Me._areaCheckBox7 = New System.Windows.Forms.CheckBox()
        Me._areaCheckBox6 = New System.Windows.Forms.CheckBox()
        Me._areaCheckBox5 = New System.Windows.Forms.CheckBox()
        Me._areaCheckBox4 = New System.Windows.Forms.CheckBox()
        Me._areaCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._areaCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._areaCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._dummyLabel = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me._descriptionPanel = New System.Windows.Forms.Panel()
        Me._descriptionLabel3 = New System.Windows.Forms.Label()
        Me._descriptionLabel2 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._descriptionLabel1 = New System.Windows.Forms.Label()
        Me._descriptionTextBox3 = New System.Windows.Forms.TextBox()
        Me._descriptionTextBox2 = New System.Windows.Forms.TextBox()
        Me._descriptionTextBox1 = New System.Windows.Forms.TextBox()
        Me._descriptionCheckBox8 = New System.Windows.Forms.CheckBox()
        Me._descriptionCheckBox7 = New System.Windows.Forms.CheckBox()
        Me._descriptionCheckBox4 = New System.Windows.Forms.CheckBox()
        Me._descriptionCheckBox6 = New System.Windows.Forms.CheckBox()
        Me._descriptionCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._descriptionCheckBox5 = New System.Windows.Forms.CheckBox()
        Me._descriptionCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._descriptionCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._descriptionHeaderLabel = New System.Windows.Forms.Label()
        Me._workAreaPanel.SuspendLayout()
        Me._blockHeatBridgePanel.SuspendLayout()
        Me._heatBridgeGroupBox.SuspendLayout()
        Me._blockCredentialPanel.SuspendLayout()
        Me._blockNewStandardPanel.SuspendLayout()
        Me._blockRankPanel.SuspendLayout()
        Me._blockVapourBarrierPanel.SuspendLayout()
        Me._vapourBarrierGroupBox.SuspendLayout()
        Me._blockHeatInsulatorPanel.SuspendLayout()
        Me._blockAeratedZonePanel.SuspendLayout()
        Me._aeratedZoneGroupBox.SuspendLayout()
        Me._blockCondensationPanel.SuspendLayout()
        Me._blockNewStandard2ndPanel.SuspendLayout()
        Me._matchConditinGroupBox.SuspendLayout()
        Me._heatThroughBodyGroupBox.SuspendLayout()
        Me._blockNewStandard2ndGroupBox.SuspendLayout()
        Me._blockNewStandard1stPanel.SuspendLayout()
        Me._blockNewStandard1stGroupBox.SuspendLayout()
        Me._blockAreaPanel.SuspendLayout()
        Me._areaGroupBox.SuspendLayout()
        Me._descriptionPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.Controls.Add(Me._blockHeatBridgePanel)
        Me._workAreaPanel.Controls.Add(Me._blockCredentialPanel)
        Me._workAreaPanel.Controls.Add(Me._blockNewStandardPanel)
        Me._workAreaPanel.Controls.Add(Me._blockRankPanel)
        Me._workAreaPanel.Controls.Add(Me._blockVapourBarrierPanel)
        Me._workAreaPanel.Controls.Add(Me._blockHeatInsulatorPanel)
        Me._workAreaPanel.Controls.Add(Me._blockAeratedZonePanel)
        Me._workAreaPanel.Controls.Add(Me._blockCondensationPanel)
        Me._workAreaPanel.Controls.Add(Me._blockNewStandard2ndPanel)
        Me._workAreaPanel.Controls.Add(Me._blockNewStandard1stPanel)
        Me._workAreaPanel.Controls.Add(Me._blockAreaPanel)
        Me._workAreaPanel.Controls.Add(Me._dummyLabel)
        Me._workAreaPanel.Controls.Add(Me.Label8)
        Me._workAreaPanel.Location = New System.Drawing.Point(12, 10)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(536, 2000)
        Me._workAreaPanel.TabIndex = 2
        '
        '_blockHeatBridgePanel
        '
        Me._blockHeatBridgePanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockHeatBridgePanel.Controls.Add(Me._heatBridgeGroupBox)
        Me._blockHeatBridgePanel.Controls.Add(Me._headerLabel5)
        Me._blockHeatBridgePanel.Location = New System.Drawing.Point(0, 1171)
        Me._blockHeatBridgePanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockHeatBridgePanel.Name = "_blockHeatBridgePanel"
        Me._blockHeatBridgePanel.Size = New System.Drawing.Size(536, 155)
        Me._blockHeatBridgePanel.TabIndex = 39
        '
        '_heatBridgeGroupBox
        '
        Me._heatBridgeGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._heatBridgeGroupBox.Controls.Add(Me._heatBridgeCheckBox5)
        Me._heatBridgeGroupBox.Controls.Add(Me._heatBridgeCheckBox4)
        Me._heatBridgeGroupBox.Controls.Add(Me._multiSelectableLabel3)
        Me._heatBridgeGroupBox.Controls.Add(Me._heatBridgeTextBox)
        Me._heatBridgeGroupBox.Controls.Add(Me._heatBridgeLabel)
        Me._heatBridgeGroupBox.Controls.Add(Me._heatBridgeCheckBox3)
        Me._heatBridgeGroupBox.Controls.Add(Me._heatBridgeCheckBox2)
        Me._heatBridgeGroupBox.Controls.Add(Me._heatBridgeCheckBox1)
        Me._heatBridgeGroupBox.Location = New System.Drawing.Point(26, 38)
        Me._heatBridgeGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._heatBridgeGroupBox.Name = "_heatBridgeGroupBox"
        Me._heatBridgeGroupBox.Size = New System.Drawing.Size(499, 116)
        Me._heatBridgeGroupBox.TabIndex = 72
        Me._heatBridgeGroupBox.TabStop = False
        Me._heatBridgeGroupBox.Text = "熱橋部対策"
        '
        '_heatBridgeCheckBox5
        '
        Me._heatBridgeCheckBox5.AutoSize = True
        Me._heatBridgeCheckBox5.Location = New System.Drawing.Point(260, 65)
        Me._heatBridgeCheckBox5.Name = "_heatBridgeCheckBox5"
        Me._heatBridgeCheckBox5.Size = New System.Drawing.Size(48, 16)
        Me._heatBridgeCheckBox5.TabIndex = 82
        Me._heatBridgeCheckBox5.Text = "特認"
        Me._heatBridgeCheckBox5.UseVisualStyleBackColor = True
        '
        '_heatBridgeCheckBox4
        '
        Me._heatBridgeCheckBox4.AutoSize = True
        Me._heatBridgeCheckBox4.Location = New System.Drawing.Point(185, 65)
        Me._heatBridgeCheckBox4.Name = "_heatBridgeCheckBox4"
        Me._heatBridgeCheckBox4.Size = New System.Drawing.Size(72, 16)
        Me._heatBridgeCheckBox4.TabIndex = 81
        Me._heatBridgeCheckBox4.Text = "型式認定"
        Me._heatBridgeCheckBox4.UseVisualStyleBackColor = True
        '
        '_multiSelectableLabel3
        '
        Me._multiSelectableLabel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._multiSelectableLabel3.BackColor = System.Drawing.Color.Green
        Me._multiSelectableLabel3.ForeColor = System.Drawing.Color.White
        Me._multiSelectableLabel3.Location = New System.Drawing.Point(424, 0)
        Me._multiSelectableLabel3.Name = "_multiSelectableLabel3"
        Me._multiSelectableLabel3.Size = New System.Drawing.Size(69, 16)
        Me._multiSelectableLabel3.TabIndex = 76
        Me._multiSelectableLabel3.Text = "複数選択可"
        Me._multiSelectableLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_heatBridgeTextBox
        '
        Me._heatBridgeTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._heatBridgeTextBox.Location = New System.Drawing.Point(100, 84)
        Me._heatBridgeTextBox.MaxLength = 30
        Me._heatBridgeTextBox.Name = "_heatBridgeTextBox"
        Me._heatBridgeTextBox.Size = New System.Drawing.Size(160, 19)
        Me._heatBridgeTextBox.TabIndex = 71
        '
        '_heatBridgeLabel
        '
        Me._heatBridgeLabel.AutoSize = True
        Me._heatBridgeLabel.Location = New System.Drawing.Point(35, 87)
        Me._heatBridgeLabel.Name = "_heatBridgeLabel"
        Me._heatBridgeLabel.Size = New System.Drawing.Size(59, 12)
        Me._heatBridgeLabel.TabIndex = 70
        Me._heatBridgeLabel.Text = "認定番号："
        '
        '_heatBridgeCheckBox3
        '
        Me._heatBridgeCheckBox3.AutoSize = True
        Me._heatBridgeCheckBox3.Location = New System.Drawing.Point(18, 62)
        Me._heatBridgeCheckBox3.Name = "_heatBridgeCheckBox3"
        Me._heatBridgeCheckBox3.Size = New System.Drawing.Size(86, 16)
        Me._heatBridgeCheckBox3.TabIndex = 69
        Me._heatBridgeCheckBox3.Text = "項目3(排他)"
        Me._heatBridgeCheckBox3.UseVisualStyleBackColor = True
        '
        '_heatBridgeCheckBox2
        '
        Me._heatBridgeCheckBox2.AutoSize = True
        Me._heatBridgeCheckBox2.Location = New System.Drawing.Point(18, 40)
        Me._heatBridgeCheckBox2.Name = "_heatBridgeCheckBox2"
        Me._heatBridgeCheckBox2.Size = New System.Drawing.Size(86, 16)
        Me._heatBridgeCheckBox2.TabIndex = 69
        Me._heatBridgeCheckBox2.Text = "項目2(排他)"
        Me._heatBridgeCheckBox2.UseVisualStyleBackColor = True
        '
        '_heatBridgeCheckBox1
        '
        Me._heatBridgeCheckBox1.AutoSize = True
        Me._heatBridgeCheckBox1.Location = New System.Drawing.Point(18, 18)
        Me._heatBridgeCheckBox1.Name = "_heatBridgeCheckBox1"
        Me._heatBridgeCheckBox1.Size = New System.Drawing.Size(86, 16)
        Me._heatBridgeCheckBox1.TabIndex = 69
        Me._heatBridgeCheckBox1.Text = "項目1(排他)"
        Me._heatBridgeCheckBox1.UseVisualStyleBackColor = True
        '
        '_headerLabel5
        '
        Me._headerLabel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel5.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel5.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel5.Location = New System.Drawing.Point(13, 10)
        Me._headerLabel5.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel5.Name = "_headerLabel5"
        Me._headerLabel5.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel5.Size = New System.Drawing.Size(512, 18)
        Me._headerLabel5.TabIndex = 25
        Me._headerLabel5.Text = "熱橋部対策"
        '
        '_blockCredentialPanel
        '
        Me._blockCredentialPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockCredentialPanel.Controls.Add(Me._credentialNumberTextBox)
        Me._blockCredentialPanel.Controls.Add(Me._headerLabel1)
        Me._blockCredentialPanel.Controls.Add(Me.Label11)
        Me._blockCredentialPanel.Controls.Add(Me._licenseTitleLabel)
        Me._blockCredentialPanel.Controls.Add(Me._credentialPartCheckBox)
        Me._blockCredentialPanel.Controls.Add(Me._credentialCheckBox)
        Me._blockCredentialPanel.Controls.Add(Me._licenseCheckBox)
        Me._blockCredentialPanel.Controls.Add(Me._credentialMethodCheckBox3)
        Me._blockCredentialPanel.Controls.Add(Me._credentialMethodCheckBox2)
        Me._blockCredentialPanel.Controls.Add(Me.Label9)
        Me._blockCredentialPanel.Controls.Add(Me._credentialMethodCheckBox1)
        Me._blockCredentialPanel.Location = New System.Drawing.Point(0, 0)
        Me._blockCredentialPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockCredentialPanel.Name = "_blockCredentialPanel"
        Me._blockCredentialPanel.Size = New System.Drawing.Size(536, 150)
        Me._blockCredentialPanel.TabIndex = 29
        '
        '_credentialNumberTextBox
        '
        Me._credentialNumberTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._credentialNumberTextBox.Location = New System.Drawing.Point(107, 106)
        Me._credentialNumberTextBox.MaxLength = 30
        Me._credentialNumberTextBox.Name = "_credentialNumberTextBox"
        Me._credentialNumberTextBox.Size = New System.Drawing.Size(160, 19)
        Me._credentialNumberTextBox.TabIndex = 2
        '
        '_headerLabel1
        '
        Me._headerLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel1.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel1.Location = New System.Drawing.Point(13, 10)
        Me._headerLabel1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._headerLabel1.Name = "_headerLabel1"
        Me._headerLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel1.Size = New System.Drawing.Size(512, 18)
        Me._headerLabel1.TabIndex = 25
        Me._headerLabel1.Text = "認定書等"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(42, 84)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 12)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "認定方法："
        '
        '_licenseTitleLabel
        '
        Me._licenseTitleLabel.AutoSize = True
        Me._licenseTitleLabel.Location = New System.Drawing.Point(42, 132)
        Me._licenseTitleLabel.Name = "_licenseTitleLabel"
        Me._licenseTitleLabel.Size = New System.Drawing.Size(59, 12)
        Me._licenseTitleLabel.TabIndex = 1
        Me._licenseTitleLabel.Text = "認定書等："
        '
        '_credentialPartCheckBox
        '
        Me._credentialPartCheckBox.AutoSize = True
        Me._credentialPartCheckBox.Location = New System.Drawing.Point(26, 60)
        Me._credentialPartCheckBox.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._credentialPartCheckBox.Name = "_credentialPartCheckBox"
        Me._credentialPartCheckBox.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me._credentialPartCheckBox.Size = New System.Drawing.Size(226, 16)
        Me._credentialPartCheckBox.TabIndex = 24
        Me._credentialPartCheckBox.Text = "認定書等(品確法)の活用(住宅の部分)"
        Me._credentialPartCheckBox.UseVisualStyleBackColor = True
        '
        '_credentialCheckBox
        '
        Me._credentialCheckBox.AutoSize = True
        Me._credentialCheckBox.Location = New System.Drawing.Point(26, 36)
        Me._credentialCheckBox.Margin = New System.Windows.Forms.Padding(26, 8, 3, 3)
        Me._credentialCheckBox.Name = "_credentialCheckBox"
        Me._credentialCheckBox.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me._credentialCheckBox.Size = New System.Drawing.Size(192, 16)
        Me._credentialCheckBox.TabIndex = 24
        Me._credentialCheckBox.Text = "認定書等(品確法)の活用(住宅)"
        Me._credentialCheckBox.UseVisualStyleBackColor = True
        '
        '_licenseCheckBox
        '
        Me._licenseCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._licenseCheckBox.AutoEllipsis = True
        Me._licenseCheckBox.Location = New System.Drawing.Point(107, 131)
        Me._licenseCheckBox.Name = "_licenseCheckBox"
        Me._licenseCheckBox.Size = New System.Drawing.Size(408, 16)
        Me._licenseCheckBox.TabIndex = 0
        Me._licenseCheckBox.Text = "結露対策防止を含んだ型式認定書を取得している"
        Me._licenseCheckBox.UseVisualStyleBackColor = True
        '
        '_credentialMethodCheckBox3
        '
        Me._credentialMethodCheckBox3.AutoSize = True
        Me._credentialMethodCheckBox3.Location = New System.Drawing.Point(275, 83)
        Me._credentialMethodCheckBox3.Name = "_credentialMethodCheckBox3"
        Me._credentialMethodCheckBox3.Size = New System.Drawing.Size(48, 16)
        Me._credentialMethodCheckBox3.TabIndex = 0
        Me._credentialMethodCheckBox3.Text = "特認"
        Me._credentialMethodCheckBox3.UseVisualStyleBackColor = True
        '
        '_credentialMethodCheckBox2
        '
        Me._credentialMethodCheckBox2.AutoSize = True
        Me._credentialMethodCheckBox2.Location = New System.Drawing.Point(197, 83)
        Me._credentialMethodCheckBox2.Name = "_credentialMethodCheckBox2"
        Me._credentialMethodCheckBox2.Size = New System.Drawing.Size(72, 16)
        Me._credentialMethodCheckBox2.TabIndex = 0
        Me._credentialMethodCheckBox2.Text = "型式認定"
        Me._credentialMethodCheckBox2.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(42, 109)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 12)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "認定番号："
        '
        '_credentialMethodCheckBox1
        '
        Me._credentialMethodCheckBox1.AutoSize = True
        Me._credentialMethodCheckBox1.Location = New System.Drawing.Point(107, 83)
        Me._credentialMethodCheckBox1.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me._credentialMethodCheckBox1.Name = "_credentialMethodCheckBox1"
        Me._credentialMethodCheckBox1.Size = New System.Drawing.Size(84, 16)
        Me._credentialMethodCheckBox1.TabIndex = 0
        Me._credentialMethodCheckBox1.Text = "製造者認証"
        Me._credentialMethodCheckBox1.UseVisualStyleBackColor = True
        '
        '_blockNewStandardPanel
        '
        Me._blockNewStandardPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockNewStandardPanel.Controls.Add(Me._headerLabel6)
        Me._blockNewStandardPanel.Controls.Add(Me._newStandardCheckBox1)
        Me._blockNewStandardPanel.Controls.Add(Me._newStandardCheckBox2)
        Me._blockNewStandardPanel.Controls.Add(Me._newStandardCheckBox3)
        Me._blockNewStandardPanel.Location = New System.Drawing.Point(0, 301)
        Me._blockNewStandardPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockNewStandardPanel.Name = "_blockNewStandardPanel"
        Me._blockNewStandardPanel.Size = New System.Drawing.Size(536, 85)
        Me._blockNewStandardPanel.TabIndex = 32
        '
        '_headerLabel6
        '
        Me._headerLabel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel6.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel6.Location = New System.Drawing.Point(13, 10)
        Me._headerLabel6.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._headerLabel6.Name = "_headerLabel6"
        Me._headerLabel6.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel6.Size = New System.Drawing.Size(512, 18)
        Me._headerLabel6.TabIndex = 25
        Me._headerLabel6.Text = "適用する基準"
        '
        '_newStandardCheckBox1
        '
        Me._newStandardCheckBox1.AutoSize = True
        Me._newStandardCheckBox1.Location = New System.Drawing.Point(26, 36)
        Me._newStandardCheckBox1.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._newStandardCheckBox1.Name = "_newStandardCheckBox1"
        Me._newStandardCheckBox1.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._newStandardCheckBox1.Size = New System.Drawing.Size(77, 16)
        Me._newStandardCheckBox1.TabIndex = 24
        Me._newStandardCheckBox1.Text = "性能基準"
        Me._newStandardCheckBox1.UseVisualStyleBackColor = True
        '
        '_newStandardCheckBox2
        '
        Me._newStandardCheckBox2.AutoSize = True
        Me._newStandardCheckBox2.Location = New System.Drawing.Point(134, 36)
        Me._newStandardCheckBox2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me._newStandardCheckBox2.Name = "_newStandardCheckBox2"
        Me._newStandardCheckBox2.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._newStandardCheckBox2.Size = New System.Drawing.Size(209, 16)
        Me._newStandardCheckBox2.TabIndex = 24
        Me._newStandardCheckBox2.Text = "設計・施工指針の本則(簡易計算法)"
        Me._newStandardCheckBox2.UseVisualStyleBackColor = True
        Me._newStandardCheckBox2.Visible = False
        '
        '_newStandardCheckBox3
        '
        Me._newStandardCheckBox3.AutoSize = True
        Me._newStandardCheckBox3.Location = New System.Drawing.Point(26, 60)
        Me._newStandardCheckBox3.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me._newStandardCheckBox3.Name = "_newStandardCheckBox3"
        Me._newStandardCheckBox3.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._newStandardCheckBox3.Size = New System.Drawing.Size(77, 16)
        Me._newStandardCheckBox3.TabIndex = 24
        Me._newStandardCheckBox3.Text = "仕様基準"
        Me._newStandardCheckBox3.UseVisualStyleBackColor = True
        '
        '_blockRankPanel
        '
        Me._blockRankPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockRankPanel.Controls.Add(Me._rankGroupCheckBox)
        Me._blockRankPanel.Location = New System.Drawing.Point(0, 160)
        Me._blockRankPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockRankPanel.Name = "_blockRankPanel"
        Me._blockRankPanel.Size = New System.Drawing.Size(536, 63)
        Me._blockRankPanel.TabIndex = 30
        '
        '_rankGroupCheckBox
        '
        Me._rankGroupCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._rankGroupCheckBox.AutoHeight = False
        Me._rankGroupCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._rankGroupCheckBox.Exclusive = True
        Me._rankGroupCheckBox.FixedColumnPitch = False
        Me._rankGroupCheckBox.GroupBoxText = "等級"
        Me._rankGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.RowPriority
        Me._rankGroupCheckBox.ItemHeight = 17
        Me._rankGroupCheckBox.ItemSpace = 5
        Me._rankGroupCheckBox.ItemVerticalSpace = 5
        Me._rankGroupCheckBox.Location = New System.Drawing.Point(13, 10)
        Me._rankGroupCheckBox.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me._rankGroupCheckBox.MaxColumns = 1
        Me._rankGroupCheckBox.MaximumColumnSpan = 0
        Me._rankGroupCheckBox.MaxRows = 1
        Me._rankGroupCheckBox.Name = "_rankGroupCheckBox"
        Me._rankGroupCheckBox.NonItemText = "選択可能な項目がありません"
        Me._rankGroupCheckBox.RowMode = False
        Me._rankGroupCheckBox.ShowGroupBox = True
        Me._rankGroupCheckBox.Size = New System.Drawing.Size(512, 52)
        Me._rankGroupCheckBox.TabIndex = 21
        Me._rankGroupCheckBox.Updatable = True
        '
        '_blockVapourBarrierPanel
        '
        Me._blockVapourBarrierPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockVapourBarrierPanel.Controls.Add(Me._vapourBarrierGroupBox)
        Me._blockVapourBarrierPanel.Location = New System.Drawing.Point(0, 1001)
        Me._blockVapourBarrierPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockVapourBarrierPanel.Name = "_blockVapourBarrierPanel"
        Me._blockVapourBarrierPanel.Size = New System.Drawing.Size(536, 128)
        Me._blockVapourBarrierPanel.TabIndex = 36
        '
        '_vapourBarrierGroupBox
        '
        Me._vapourBarrierGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._vapourBarrierGroupBox.Controls.Add(Me._vapourBarrierCheckBox5)
        Me._vapourBarrierGroupBox.Controls.Add(Me._vapourBarrierCheckBox4)
        Me._vapourBarrierGroupBox.Controls.Add(Me._multiSelectableLabel)
        Me._vapourBarrierGroupBox.Controls.Add(Me._vapourBarrierTextBox)
        Me._vapourBarrierGroupBox.Controls.Add(Me.Label1)
        Me._vapourBarrierGroupBox.Controls.Add(Me._vapourBarrierCheckBox3)
        Me._vapourBarrierGroupBox.Controls.Add(Me._vapourBarrierCheckBox2)
        Me._vapourBarrierGroupBox.Controls.Add(Me._vapourBarrierCheckBox1)
        Me._vapourBarrierGroupBox.Location = New System.Drawing.Point(26, 10)
        Me._vapourBarrierGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._vapourBarrierGroupBox.Name = "_vapourBarrierGroupBox"
        Me._vapourBarrierGroupBox.Size = New System.Drawing.Size(499, 116)
        Me._vapourBarrierGroupBox.TabIndex = 0
        Me._vapourBarrierGroupBox.TabStop = False
        Me._vapourBarrierGroupBox.Text = "防湿層の設置"
        '
        '_vapourBarrierCheckBox5
        '
        Me._vapourBarrierCheckBox5.AutoSize = True
        Me._vapourBarrierCheckBox5.Location = New System.Drawing.Point(259, 64)
        Me._vapourBarrierCheckBox5.Name = "_vapourBarrierCheckBox5"
        Me._vapourBarrierCheckBox5.Size = New System.Drawing.Size(48, 16)
        Me._vapourBarrierCheckBox5.TabIndex = 80
        Me._vapourBarrierCheckBox5.Text = "特認"
        Me._vapourBarrierCheckBox5.UseVisualStyleBackColor = True
        '
        '_vapourBarrierCheckBox4
        '
        Me._vapourBarrierCheckBox4.AutoSize = True
        Me._vapourBarrierCheckBox4.Location = New System.Drawing.Point(184, 64)
        Me._vapourBarrierCheckBox4.Name = "_vapourBarrierCheckBox4"
        Me._vapourBarrierCheckBox4.Size = New System.Drawing.Size(72, 16)
        Me._vapourBarrierCheckBox4.TabIndex = 79
        Me._vapourBarrierCheckBox4.Text = "型式認定"
        Me._vapourBarrierCheckBox4.UseVisualStyleBackColor = True
        '
        '_multiSelectableLabel
        '
        Me._multiSelectableLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._multiSelectableLabel.BackColor = System.Drawing.Color.Green
        Me._multiSelectableLabel.ForeColor = System.Drawing.Color.White
        Me._multiSelectableLabel.Location = New System.Drawing.Point(424, 0)
        Me._multiSelectableLabel.Name = "_multiSelectableLabel"
        Me._multiSelectableLabel.Size = New System.Drawing.Size(69, 16)
        Me._multiSelectableLabel.TabIndex = 76
        Me._multiSelectableLabel.Text = "複数選択可"
        Me._multiSelectableLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_vapourBarrierTextBox
        '
        Me._vapourBarrierTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._vapourBarrierTextBox.Location = New System.Drawing.Point(100, 84)
        Me._vapourBarrierTextBox.MaxLength = 30
        Me._vapourBarrierTextBox.Name = "_vapourBarrierTextBox"
        Me._vapourBarrierTextBox.Size = New System.Drawing.Size(160, 19)
        Me._vapourBarrierTextBox.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(35, 87)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "認定番号："
        '
        '_vapourBarrierCheckBox3
        '
        Me._vapourBarrierCheckBox3.AutoSize = True
        Me._vapourBarrierCheckBox3.Location = New System.Drawing.Point(18, 62)
        Me._vapourBarrierCheckBox3.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me._vapourBarrierCheckBox3.Name = "_vapourBarrierCheckBox3"
        Me._vapourBarrierCheckBox3.Size = New System.Drawing.Size(138, 16)
        Me._vapourBarrierCheckBox3.TabIndex = 0
        Me._vapourBarrierCheckBox3.Text = "認定書(品確法)の活用"
        Me._vapourBarrierCheckBox3.UseVisualStyleBackColor = True
        '
        '_vapourBarrierCheckBox2
        '
        Me._vapourBarrierCheckBox2.AutoSize = True
        Me._vapourBarrierCheckBox2.Location = New System.Drawing.Point(18, 40)
        Me._vapourBarrierCheckBox2.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me._vapourBarrierCheckBox2.Name = "_vapourBarrierCheckBox2"
        Me._vapourBarrierCheckBox2.Size = New System.Drawing.Size(218, 16)
        Me._vapourBarrierCheckBox2.TabIndex = 0
        Me._vapourBarrierCheckBox2.Text = "除外規定適用(添付図書に内容を記載)"
        Me._vapourBarrierCheckBox2.UseVisualStyleBackColor = True
        '
        '_vapourBarrierCheckBox1
        '
        Me._vapourBarrierCheckBox1.AutoSize = True
        Me._vapourBarrierCheckBox1.Location = New System.Drawing.Point(18, 18)
        Me._vapourBarrierCheckBox1.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me._vapourBarrierCheckBox1.Name = "_vapourBarrierCheckBox1"
        Me._vapourBarrierCheckBox1.Size = New System.Drawing.Size(94, 16)
        Me._vapourBarrierCheckBox1.TabIndex = 0
        Me._vapourBarrierCheckBox1.Text = "防湿層の設置"
        Me._vapourBarrierCheckBox1.UseVisualStyleBackColor = True
        '
        '_blockHeatInsulatorPanel
        '
        Me._blockHeatInsulatorPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockHeatInsulatorPanel.Controls.Add(Me._heatInsulatorCheckBox)
        Me._blockHeatInsulatorPanel.Controls.Add(Me._heatInsulatorLabel)
        Me._blockHeatInsulatorPanel.Location = New System.Drawing.Point(0, 1135)
        Me._blockHeatInsulatorPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockHeatInsulatorPanel.Name = "_blockHeatInsulatorPanel"
        Me._blockHeatInsulatorPanel.Size = New System.Drawing.Size(536, 28)
        Me._blockHeatInsulatorPanel.TabIndex = 37
        '
        '_heatInsulatorCheckBox
        '
        Me._heatInsulatorCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._heatInsulatorCheckBox.AutoEllipsis = True
        Me._heatInsulatorCheckBox.Location = New System.Drawing.Point(118, 8)
        Me._heatInsulatorCheckBox.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._heatInsulatorCheckBox.Name = "_heatInsulatorCheckBox"
        Me._heatInsulatorCheckBox.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me._heatInsulatorCheckBox.Size = New System.Drawing.Size(399, 16)
        Me._heatInsulatorCheckBox.TabIndex = 24
        Me._heatInsulatorCheckBox.Text = "躯体面に断熱材を全面密着（内断熱工法の場合のみ）"
        Me._heatInsulatorCheckBox.UseVisualStyleBackColor = True
        '
        '_heatInsulatorLabel
        '
        Me._heatInsulatorLabel.AutoSize = True
        Me._heatInsulatorLabel.Location = New System.Drawing.Point(26, 9)
        Me._heatInsulatorLabel.Margin = New System.Windows.Forms.Padding(26, 5, 3, 0)
        Me._heatInsulatorLabel.Name = "_heatInsulatorLabel"
        Me._heatInsulatorLabel.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._heatInsulatorLabel.Size = New System.Drawing.Size(86, 12)
        Me._heatInsulatorLabel.TabIndex = 23
        Me._heatInsulatorLabel.Text = "断熱材の施工："
        '
        '_blockAeratedZonePanel
        '
        Me._blockAeratedZonePanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockAeratedZonePanel.Controls.Add(Me._aeratedZoneGroupBox)
        Me._blockAeratedZonePanel.Location = New System.Drawing.Point(0, 862)
        Me._blockAeratedZonePanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockAeratedZonePanel.Name = "_blockAeratedZonePanel"
        Me._blockAeratedZonePanel.Size = New System.Drawing.Size(536, 128)
        Me._blockAeratedZonePanel.TabIndex = 36
        '
        '_aeratedZoneGroupBox
        '
        Me._aeratedZoneGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._aeratedZoneGroupBox.Controls.Add(Me._aeratedZoneCheckBox5)
        Me._aeratedZoneGroupBox.Controls.Add(Me._multiSelectableLabel2)
        Me._aeratedZoneGroupBox.Controls.Add(Me._aeratedZoneCheckBox4)
        Me._aeratedZoneGroupBox.Controls.Add(Me._aeratedZoneTextBox)
        Me._aeratedZoneGroupBox.Controls.Add(Me.Label5)
        Me._aeratedZoneGroupBox.Controls.Add(Me._aeratedZoneCheckBox3)
        Me._aeratedZoneGroupBox.Controls.Add(Me._aeratedZoneCheckBox2)
        Me._aeratedZoneGroupBox.Controls.Add(Me._aeratedZoneCheckBox1)
        Me._aeratedZoneGroupBox.Location = New System.Drawing.Point(26, 10)
        Me._aeratedZoneGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._aeratedZoneGroupBox.Name = "_aeratedZoneGroupBox"
        Me._aeratedZoneGroupBox.Size = New System.Drawing.Size(499, 116)
        Me._aeratedZoneGroupBox.TabIndex = 0
        Me._aeratedZoneGroupBox.TabStop = False
        Me._aeratedZoneGroupBox.Text = "通気層の設置"
        '
        '_aeratedZoneCheckBox5
        '
        Me._aeratedZoneCheckBox5.AutoSize = True
        Me._aeratedZoneCheckBox5.Location = New System.Drawing.Point(260, 64)
        Me._aeratedZoneCheckBox5.Name = "_aeratedZoneCheckBox5"
        Me._aeratedZoneCheckBox5.Size = New System.Drawing.Size(48, 16)
        Me._aeratedZoneCheckBox5.TabIndex = 78
        Me._aeratedZoneCheckBox5.Text = "特認"
        Me._aeratedZoneCheckBox5.UseVisualStyleBackColor = True
        '
        '_multiSelectableLabel2
        '
        Me._multiSelectableLabel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._multiSelectableLabel2.BackColor = System.Drawing.Color.Green
        Me._multiSelectableLabel2.ForeColor = System.Drawing.Color.White
        Me._multiSelectableLabel2.Location = New System.Drawing.Point(424, 0)
        Me._multiSelectableLabel2.Name = "_multiSelectableLabel2"
        Me._multiSelectableLabel2.Size = New System.Drawing.Size(69, 16)
        Me._multiSelectableLabel2.TabIndex = 76
        Me._multiSelectableLabel2.Text = "複数選択可"
        Me._multiSelectableLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_aeratedZoneCheckBox4
        '
        Me._aeratedZoneCheckBox4.AutoSize = True
        Me._aeratedZoneCheckBox4.Location = New System.Drawing.Point(185, 64)
        Me._aeratedZoneCheckBox4.Name = "_aeratedZoneCheckBox4"
        Me._aeratedZoneCheckBox4.Size = New System.Drawing.Size(72, 16)
        Me._aeratedZoneCheckBox4.TabIndex = 77
        Me._aeratedZoneCheckBox4.Text = "型式認定"
        Me._aeratedZoneCheckBox4.UseVisualStyleBackColor = True
        '
        '_aeratedZoneTextBox
        '
        Me._aeratedZoneTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._aeratedZoneTextBox.Location = New System.Drawing.Point(100, 84)
        Me._aeratedZoneTextBox.MaxLength = 30
        Me._aeratedZoneTextBox.Name = "_aeratedZoneTextBox"
        Me._aeratedZoneTextBox.Size = New System.Drawing.Size(160, 19)
        Me._aeratedZoneTextBox.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(35, 87)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 12)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "認定番号："
        '
        '_aeratedZoneCheckBox3
        '
        Me._aeratedZoneCheckBox3.AutoSize = True
        Me._aeratedZoneCheckBox3.Location = New System.Drawing.Point(18, 62)
        Me._aeratedZoneCheckBox3.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me._aeratedZoneCheckBox3.Name = "_aeratedZoneCheckBox3"
        Me._aeratedZoneCheckBox3.Size = New System.Drawing.Size(138, 16)
        Me._aeratedZoneCheckBox3.TabIndex = 0
        Me._aeratedZoneCheckBox3.Text = "認定書(品確法)の活用"
        Me._aeratedZoneCheckBox3.UseVisualStyleBackColor = True
        '
        '_aeratedZoneCheckBox2
        '
        Me._aeratedZoneCheckBox2.AutoSize = True
        Me._aeratedZoneCheckBox2.Location = New System.Drawing.Point(18, 40)
        Me._aeratedZoneCheckBox2.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me._aeratedZoneCheckBox2.Name = "_aeratedZoneCheckBox2"
        Me._aeratedZoneCheckBox2.Size = New System.Drawing.Size(218, 16)
        Me._aeratedZoneCheckBox2.TabIndex = 0
        Me._aeratedZoneCheckBox2.Text = "除外規定適用(添付図書に内容を記載)"
        Me._aeratedZoneCheckBox2.UseVisualStyleBackColor = True
        '
        '_aeratedZoneCheckBox1
        '
        Me._aeratedZoneCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._aeratedZoneCheckBox1.AutoEllipsis = True
        Me._aeratedZoneCheckBox1.Location = New System.Drawing.Point(18, 18)
        Me._aeratedZoneCheckBox1.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me._aeratedZoneCheckBox1.Name = "_aeratedZoneCheckBox1"
        Me._aeratedZoneCheckBox1.Size = New System.Drawing.Size(475, 16)
        Me._aeratedZoneCheckBox1.TabIndex = 0
        Me._aeratedZoneCheckBox1.Text = "通気層の設置(繊維系断熱材を使用する場合は防風層を設置)"
        Me._aeratedZoneCheckBox1.UseVisualStyleBackColor = True
        '
        '_blockCondensationPanel
        '
        Me._blockCondensationPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockCondensationPanel.Controls.Add(Me._headerLabel4)
        Me._blockCondensationPanel.Controls.Add(Me._fiberHeatInsulatorCheckBox)
        Me._blockCondensationPanel.Controls.Add(Me.Label4)
        Me._blockCondensationPanel.Location = New System.Drawing.Point(0, 796)
        Me._blockCondensationPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockCondensationPanel.Name = "_blockCondensationPanel"
        Me._blockCondensationPanel.Size = New System.Drawing.Size(536, 55)
        Me._blockCondensationPanel.TabIndex = 35
        '
        '_headerLabel4
        '
        Me._headerLabel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel4.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel4.Location = New System.Drawing.Point(13, 9)
        Me._headerLabel4.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._headerLabel4.Name = "_headerLabel4"
        Me._headerLabel4.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel4.Size = New System.Drawing.Size(512, 18)
        Me._headerLabel4.TabIndex = 28
        Me._headerLabel4.Text = "結露防止対策"
        '
        '_fiberHeatInsulatorCheckBox
        '
        Me._fiberHeatInsulatorCheckBox.AutoSize = True
        Me._fiberHeatInsulatorCheckBox.Location = New System.Drawing.Point(120, 35)
        Me._fiberHeatInsulatorCheckBox.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._fiberHeatInsulatorCheckBox.Name = "_fiberHeatInsulatorCheckBox"
        Me._fiberHeatInsulatorCheckBox.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me._fiberHeatInsulatorCheckBox.Size = New System.Drawing.Size(156, 16)
        Me._fiberHeatInsulatorCheckBox.TabIndex = 27
        Me._fiberHeatInsulatorCheckBox.Text = "繊維系断熱材等の使用 "
        Me._fiberHeatInsulatorCheckBox.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(26, 36)
        Me.Label4.Margin = New System.Windows.Forms.Padding(26, 5, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.Label4.Size = New System.Drawing.Size(88, 12)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "繊維系断熱材："
        '
        '_blockNewStandard2ndPanel
        '
        Me._blockNewStandard2ndPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockNewStandard2ndPanel.Controls.Add(Me._matchConditinGroupBox)
        Me._blockNewStandard2ndPanel.Controls.Add(Me._heatThroughBodyGroupBox)
        Me._blockNewStandard2ndPanel.Controls.Add(Me._blockNewStandard2ndGroupBox)
        Me._blockNewStandard2ndPanel.Location = New System.Drawing.Point(0, 551)
        Me._blockNewStandard2ndPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockNewStandard2ndPanel.Name = "_blockNewStandard2ndPanel"
        Me._blockNewStandard2ndPanel.Size = New System.Drawing.Size(536, 234)
        Me._blockNewStandard2ndPanel.TabIndex = 33
        '
        '_matchConditinGroupBox
        '
        Me._matchConditinGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._matchConditinGroupBox.Controls.Add(Me._matchConditinCheckBox)
        Me._matchConditinGroupBox.Location = New System.Drawing.Point(26, 7)
        Me._matchConditinGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._matchConditinGroupBox.Name = "_matchConditinGroupBox"
        Me._matchConditinGroupBox.Size = New System.Drawing.Size(499, 42)
        Me._matchConditinGroupBox.TabIndex = 73
        Me._matchConditinGroupBox.TabStop = False
        Me._matchConditinGroupBox.Text = "適用条件"
        '
        '_matchConditinCheckBox
        '
        Me._matchConditinCheckBox.AutoSize = True
        Me._matchConditinCheckBox.Location = New System.Drawing.Point(6, 18)
        Me._matchConditinCheckBox.Name = "_matchConditinCheckBox"
        Me._matchConditinCheckBox.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._matchConditinCheckBox.Size = New System.Drawing.Size(338, 16)
        Me._matchConditinCheckBox.TabIndex = 69
        Me._matchConditinCheckBox.Text = "住戸の過半が外気等に接しておらず、開口部比率が基準に適合"
        Me._matchConditinCheckBox.UseVisualStyleBackColor = True
        '
        '_heatThroughBodyGroupBox
        '
        Me._heatThroughBodyGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._heatThroughBodyGroupBox.Controls.Add(Me._heatThroughBodyCheckBox2)
        Me._heatThroughBodyGroupBox.Controls.Add(Me._heatThroughBodyCheckBox1)
        Me._heatThroughBodyGroupBox.Location = New System.Drawing.Point(26, 56)
        Me._heatThroughBodyGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._heatThroughBodyGroupBox.Name = "_heatThroughBodyGroupBox"
        Me._heatThroughBodyGroupBox.Size = New System.Drawing.Size(499, 66)
        Me._heatThroughBodyGroupBox.TabIndex = 73
        Me._heatThroughBodyGroupBox.TabStop = False
        Me._heatThroughBodyGroupBox.Text = "躯体の断熱"
        '
        '_heatThroughBodyCheckBox2
        '
        Me._heatThroughBodyCheckBox2.AutoSize = True
        Me._heatThroughBodyCheckBox2.Location = New System.Drawing.Point(6, 40)
        Me._heatThroughBodyCheckBox2.Name = "_heatThroughBodyCheckBox2"
        Me._heatThroughBodyCheckBox2.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._heatThroughBodyCheckBox2.Size = New System.Drawing.Size(137, 16)
        Me._heatThroughBodyCheckBox2.TabIndex = 69
        Me._heatThroughBodyCheckBox2.Text = "熱抵抗値基準を適用"
        Me._heatThroughBodyCheckBox2.UseVisualStyleBackColor = True
        '
        '_heatThroughBodyCheckBox1
        '
        Me._heatThroughBodyCheckBox1.AutoSize = True
        Me._heatThroughBodyCheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._heatThroughBodyCheckBox1.Name = "_heatThroughBodyCheckBox1"
        Me._heatThroughBodyCheckBox1.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._heatThroughBodyCheckBox1.Size = New System.Drawing.Size(137, 16)
        Me._heatThroughBodyCheckBox1.TabIndex = 69
        Me._heatThroughBodyCheckBox1.Text = "熱貫流率基準を適用"
        Me._heatThroughBodyCheckBox1.UseVisualStyleBackColor = True
        '
        '_blockNewStandard2ndGroupBox
        '
        Me._blockNewStandard2ndGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockNewStandard2ndGroupBox.Controls.Add(Me.Label3)
        Me._blockNewStandard2ndGroupBox.Controls.Add(Me._newStandardOtherDivisionCheckBox4)
        Me._blockNewStandard2ndGroupBox.Controls.Add(Me._newStandardOtherDivisionCheckBox3)
        Me._blockNewStandard2ndGroupBox.Controls.Add(Me._newStandardOtherDivisionCheckBox2)
        Me._blockNewStandard2ndGroupBox.Controls.Add(Me._newStandardOtherDivisionCheckBox1)
        Me._blockNewStandard2ndGroupBox.Location = New System.Drawing.Point(26, 129)
        Me._blockNewStandard2ndGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._blockNewStandard2ndGroupBox.Name = "_blockNewStandard2ndGroupBox"
        Me._blockNewStandard2ndGroupBox.Size = New System.Drawing.Size(499, 101)
        Me._blockNewStandard2ndGroupBox.TabIndex = 73
        Me._blockNewStandard2ndGroupBox.TabStop = False
        Me._blockNewStandard2ndGroupBox.Text = "開口部比率の区分"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(82, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(356, 12)
        Me.Label3.TabIndex = 71
        Me.Label3.Text = "※設計住宅性能評価の申請が平成28年4月1日以降の場合に利用可能"
        '
        '_newStandardOtherDivisionCheckBox4
        '
        Me._newStandardOtherDivisionCheckBox4.AutoSize = True
        Me._newStandardOtherDivisionCheckBox4.Location = New System.Drawing.Point(6, 81)
        Me._newStandardOtherDivisionCheckBox4.Name = "_newStandardOtherDivisionCheckBox4"
        Me._newStandardOtherDivisionCheckBox4.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._newStandardOtherDivisionCheckBox4.Size = New System.Drawing.Size(77, 16)
        Me._newStandardOtherDivisionCheckBox4.TabIndex = 70
        Me._newStandardOtherDivisionCheckBox4.Text = "区分 (に)"
        Me._newStandardOtherDivisionCheckBox4.UseVisualStyleBackColor = True
        '
        '_newStandardOtherDivisionCheckBox3
        '
        Me._newStandardOtherDivisionCheckBox3.AutoSize = True
        Me._newStandardOtherDivisionCheckBox3.Location = New System.Drawing.Point(6, 60)
        Me._newStandardOtherDivisionCheckBox3.Name = "_newStandardOtherDivisionCheckBox3"
        Me._newStandardOtherDivisionCheckBox3.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._newStandardOtherDivisionCheckBox3.Size = New System.Drawing.Size(78, 16)
        Me._newStandardOtherDivisionCheckBox3.TabIndex = 69
        Me._newStandardOtherDivisionCheckBox3.Text = "区分 (は)"
        Me._newStandardOtherDivisionCheckBox3.UseVisualStyleBackColor = True
        '
        '_newStandardOtherDivisionCheckBox2
        '
        Me._newStandardOtherDivisionCheckBox2.AutoSize = True
        Me._newStandardOtherDivisionCheckBox2.Location = New System.Drawing.Point(6, 39)
        Me._newStandardOtherDivisionCheckBox2.Name = "_newStandardOtherDivisionCheckBox2"
        Me._newStandardOtherDivisionCheckBox2.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._newStandardOtherDivisionCheckBox2.Size = New System.Drawing.Size(77, 16)
        Me._newStandardOtherDivisionCheckBox2.TabIndex = 69
        Me._newStandardOtherDivisionCheckBox2.Text = "区分 (ろ)"
        Me._newStandardOtherDivisionCheckBox2.UseVisualStyleBackColor = True
        '
        '_newStandardOtherDivisionCheckBox1
        '
        Me._newStandardOtherDivisionCheckBox1.AutoSize = True
        Me._newStandardOtherDivisionCheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._newStandardOtherDivisionCheckBox1.Name = "_newStandardOtherDivisionCheckBox1"
        Me._newStandardOtherDivisionCheckBox1.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._newStandardOtherDivisionCheckBox1.Size = New System.Drawing.Size(78, 16)
        Me._newStandardOtherDivisionCheckBox1.TabIndex = 69
        Me._newStandardOtherDivisionCheckBox1.Text = "区分 (い)"
        Me._newStandardOtherDivisionCheckBox1.UseVisualStyleBackColor = True
        '
        '_blockNewStandard1stPanel
        '
        Me._blockNewStandard1stPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockNewStandard1stPanel.Controls.Add(Me._blockNewStandard1stGroupBox)
        Me._blockNewStandard1stPanel.Location = New System.Drawing.Point(0, 416)
        Me._blockNewStandard1stPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockNewStandard1stPanel.Name = "_blockNewStandard1stPanel"
        Me._blockNewStandard1stPanel.Size = New System.Drawing.Size(536, 122)
        Me._blockNewStandard1stPanel.TabIndex = 33
        '
        '_blockNewStandard1stGroupBox
        '
        Me._blockNewStandard1stGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockNewStandard1stGroupBox.Controls.Add(Me._uaLabel)
        Me._blockNewStandard1stGroupBox.Controls.Add(Me._newStandardηATextBox)
        Me._blockNewStandard1stGroupBox.Controls.Add(Me._newStandardUATextBox)
        Me._blockNewStandard1stGroupBox.Controls.Add(Me._showηACheckBox)
        Me._blockNewStandard1stGroupBox.Controls.Add(Me._showUACheckBox)
        Me._blockNewStandard1stGroupBox.Controls.Add(Me._newStandardηACheckBox)
        Me._blockNewStandard1stGroupBox.Controls.Add(Me._newStandardUACheckBox)
        Me._blockNewStandard1stGroupBox.Location = New System.Drawing.Point(26, 10)
        Me._blockNewStandard1stGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._blockNewStandard1stGroupBox.Name = "_blockNewStandard1stGroupBox"
        Me._blockNewStandard1stGroupBox.Size = New System.Drawing.Size(499, 111)
        Me._blockNewStandard1stGroupBox.TabIndex = 73
        Me._blockNewStandard1stGroupBox.TabStop = False
        Me._blockNewStandard1stGroupBox.Text = "建築主判断基準"
        '
        '_uaLabel
        '
        Me._uaLabel.AutoSize = True
        Me._uaLabel.Location = New System.Drawing.Point(261, 41)
        Me._uaLabel.Name = "_uaLabel"
        Me._uaLabel.Size = New System.Drawing.Size(47, 12)
        Me._uaLabel.TabIndex = 71
        Me._uaLabel.Text = "W/(㎡K)"
        '
        '_newStandardηATextBox
        '
        Me._newStandardηATextBox.Location = New System.Drawing.Point(195, 82)
        Me._newStandardηATextBox.Name = "_newStandardηATextBox"
        Me._newStandardηATextBox.Size = New System.Drawing.Size(60, 19)
        Me._newStandardηATextBox.TabIndex = 70
        Me._newStandardηATextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_newStandardUATextBox
        '
        Me._newStandardUATextBox.Location = New System.Drawing.Point(195, 38)
        Me._newStandardUATextBox.Name = "_newStandardUATextBox"
        Me._newStandardUATextBox.Size = New System.Drawing.Size(60, 19)
        Me._newStandardUATextBox.TabIndex = 70
        Me._newStandardUATextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_showηACheckBox
        '
        Me._showηACheckBox.AutoSize = True
        Me._showηACheckBox.Location = New System.Drawing.Point(22, 84)
        Me._showηACheckBox.Name = "_showηACheckBox"
        Me._showηACheckBox.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._showηACheckBox.Size = New System.Drawing.Size(171, 16)
        Me._showηACheckBox.TabIndex = 69
        Me._showηACheckBox.Text = "ηAの値を評価書に表示する"
        Me._showηACheckBox.UseVisualStyleBackColor = True
        '
        '_showUACheckBox
        '
        Me._showUACheckBox.AutoSize = True
        Me._showUACheckBox.Location = New System.Drawing.Point(22, 40)
        Me._showUACheckBox.Name = "_showUACheckBox"
        Me._showUACheckBox.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._showUACheckBox.Size = New System.Drawing.Size(167, 16)
        Me._showUACheckBox.TabIndex = 69
        Me._showUACheckBox.Text = "UAの値を評価書に表示する"
        Me._showUACheckBox.UseVisualStyleBackColor = True
        '
        '_newStandardηACheckBox
        '
        Me._newStandardηACheckBox.AutoSize = True
        Me._newStandardηACheckBox.Location = New System.Drawing.Point(6, 62)
        Me._newStandardηACheckBox.Name = "_newStandardηACheckBox"
        Me._newStandardηACheckBox.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._newStandardηACheckBox.Size = New System.Drawing.Size(261, 16)
        Me._newStandardηACheckBox.TabIndex = 69
        Me._newStandardηACheckBox.Text = "冷房期の平均日射熱取得率ηAの基準に適合"
        Me._newStandardηACheckBox.UseVisualStyleBackColor = True
        '
        '_newStandardUACheckBox
        '
        Me._newStandardUACheckBox.AutoSize = True
        Me._newStandardUACheckBox.Location = New System.Drawing.Point(6, 18)
        Me._newStandardUACheckBox.Name = "_newStandardUACheckBox"
        Me._newStandardUACheckBox.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._newStandardUACheckBox.Size = New System.Drawing.Size(211, 16)
        Me._newStandardUACheckBox.TabIndex = 69
        Me._newStandardUACheckBox.Text = "外皮平均熱貫流率UAの基準に適合"
        Me._newStandardUACheckBox.UseVisualStyleBackColor = True
        '
        '_blockAreaPanel
        '
        Me._blockAreaPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockAreaPanel.Controls.Add(Me._areaGroupBox)
        Me._blockAreaPanel.Location = New System.Drawing.Point(0, 227)
        Me._blockAreaPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockAreaPanel.Name = "_blockAreaPanel"
        Me._blockAreaPanel.Size = New System.Drawing.Size(536, 68)
        Me._blockAreaPanel.TabIndex = 31
        '
        '_areaGroupBox
        '
        Me._areaGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._areaGroupBox.Controls.Add(Me._referZoneAreaButton)
        Me._areaGroupBox.Controls.Add(Me._areaCheckBox8)
        Me._areaGroupBox.Controls.Add(Me._areaCheckBox7)
        Me._areaGroupBox.Controls.Add(Me._areaCheckBox6)
        Me._areaGroupBox.Controls.Add(Me._areaCheckBox5)
        Me._areaGroupBox.Controls.Add(Me._areaCheckBox4)
        Me._areaGroupBox.Controls.Add(Me._areaCheckBox3)
        Me._areaGroupBox.Controls.Add(Me._areaCheckBox2)
        Me._areaGroupBox.Controls.Add(Me._areaCheckBox1)
        Me._areaGroupBox.Location = New System.Drawing.Point(14, 3)
        Me._areaGroupBox.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me._areaGroupBox.Name = "_areaGroupBox"
        Me._areaGroupBox.Size = New System.Drawing.Size(511, 57)
        Me._areaGroupBox.TabIndex = 27
        Me._areaGroupBox.TabStop = False
        Me._areaGroupBox.Text = "地域："
        '
        '_referZoneAreaButton
        '
        Me._referZoneAreaButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._referZoneAreaButton.Location = New System.Drawing.Point(426, 14)
        Me._referZoneAreaButton.Name = "_referZoneAreaButton"
        Me._referZoneAreaButton.Size = New System.Drawing.Size(77, 23)
        Me._referZoneAreaButton.TabIndex = 31
        Me._referZoneAreaButton.Text = "地域選択..."
        Me._referZoneAreaButton.UseVisualStyleBackColor = True
        '
        '_areaCheckBox8
        '
        Me._areaCheckBox8.AutoSize = True
        Me._areaCheckBox8.Location = New System.Drawing.Point(344, 18)
        Me._areaCheckBox8.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._areaCheckBox8.Name = "_areaCheckBox8"
        Me._areaCheckBox8.Size = New System.Drawing.Size(32, 16)
        Me._areaCheckBox8.TabIndex = 29
        Me._areaCheckBox8.Text = "８"
        Me._areaCheckBox8.UseVisualStyleBackColor = True
        '
        '_areaCheckBox7
        '
        Me._areaCheckBox7.AutoSize = True
        Me._areaCheckBox7.Location = New System.Drawing.Point(297, 18)
        Me._areaCheckBox7.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._areaCheckBox7.Name = "_areaCheckBox7"
        Me._areaCheckBox7.Size = New System.Drawing.Size(32, 16)
        Me._areaCheckBox7.TabIndex = 29
        Me._areaCheckBox7.Text = "７"
        Me._areaCheckBox7.UseVisualStyleBackColor = True
        '
        '_areaCheckBox6
        '
        Me._areaCheckBox6.AutoSize = True
        Me._areaCheckBox6.Location = New System.Drawing.Point(250, 18)
        Me._areaCheckBox6.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._areaCheckBox6.Name = "_areaCheckBox6"
        Me._areaCheckBox6.Size = New System.Drawing.Size(32, 16)
        Me._areaCheckBox6.TabIndex = 30
        Me._areaCheckBox6.Text = "６"
        Me._areaCheckBox6.UseVisualStyleBackColor = True
        '
        '_areaCheckBox5
        '
        Me._areaCheckBox5.AutoSize = True
        Me._areaCheckBox5.Location = New System.Drawing.Point(203, 18)
        Me._areaCheckBox5.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._areaCheckBox5.Name = "_areaCheckBox5"
        Me._areaCheckBox5.Size = New System.Drawing.Size(32, 16)
        Me._areaCheckBox5.TabIndex = 28
        Me._areaCheckBox5.Text = "５"
        Me._areaCheckBox5.UseVisualStyleBackColor = True
        '
        '_areaCheckBox4
        '
        Me._areaCheckBox4.AutoSize = True
        Me._areaCheckBox4.Location = New System.Drawing.Point(156, 18)
        Me._areaCheckBox4.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._areaCheckBox4.Name = "_areaCheckBox4"
        Me._areaCheckBox4.Size = New System.Drawing.Size(32, 16)
        Me._areaCheckBox4.TabIndex = 27
        Me._areaCheckBox4.Text = "４"
        Me._areaCheckBox4.UseVisualStyleBackColor = True
        '
        '_areaCheckBox3
        '
        Me._areaCheckBox3.AutoSize = True
        Me._areaCheckBox3.Location = New System.Drawing.Point(109, 18)
        Me._areaCheckBox3.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._areaCheckBox3.Name = "_areaCheckBox3"
        Me._areaCheckBox3.Size = New System.Drawing.Size(32, 16)
        Me._areaCheckBox3.TabIndex = 25
        Me._areaCheckBox3.Text = "３"
        Me._areaCheckBox3.UseVisualStyleBackColor = True
        '
        '_areaCheckBox2
        '
        Me._areaCheckBox2.AutoSize = True
        Me._areaCheckBox2.Location = New System.Drawing.Point(62, 18)
        Me._areaCheckBox2.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._areaCheckBox2.Name = "_areaCheckBox2"
        Me._areaCheckBox2.Size = New System.Drawing.Size(32, 16)
        Me._areaCheckBox2.TabIndex = 26
        Me._areaCheckBox2.Text = "２"
        Me._areaCheckBox2.UseVisualStyleBackColor = True
        '
        '_areaCheckBox1
        '
        Me._areaCheckBox1.AutoSize = True
        Me._areaCheckBox1.Location = New System.Drawing.Point(15, 18)
        Me._areaCheckBox1.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._areaCheckBox1.Name = "_areaCheckBox1"
        Me._areaCheckBox1.Size = New System.Drawing.Size(32, 16)
        Me._areaCheckBox1.TabIndex = 23
        Me._areaCheckBox1.Text = "１"
        Me._areaCheckBox1.UseVisualStyleBackColor = True
        '
        '_dummyLabel
        '
        Me._dummyLabel.AutoSize = True
        Me._dummyLabel.BackColor = System.Drawing.Color.Red
        Me._dummyLabel.Location = New System.Drawing.Point(665, 919)
        Me._dummyLabel.Name = "_dummyLabel"
        Me._dummyLabel.Size = New System.Drawing.Size(130, 12)
        Me._dummyLabel.TabIndex = 28
        Me._dummyLabel.Text = "AutoScroll制御用dummy"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.SystemColors.Control
        Me.Label8.Location = New System.Drawing.Point(3, 1100)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3, 5, 0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(137, 12)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "スクロール領域確保用ダミー"
        '
        '_descriptionPanel
        '
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel3)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel2)
        Me._descriptionPanel.Controls.Add(Me.Label2)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel1)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox3)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox8)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox7)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox4)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox6)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox3)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox5)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionHeaderLabel)
        Me._descriptionPanel.Location = New System.Drawing.Point(551, 10)
        Me._descriptionPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._descriptionPanel.Name = "_descriptionPanel"
        Me._descriptionPanel.Size = New System.Drawing.Size(201, 306)
        Me._descriptionPanel.TabIndex = 83
        '
        '_descriptionLabel3
        '
        Me._descriptionLabel3.AutoSize = True
        Me._descriptionLabel3.Location = New System.Drawing.Point(10, 280)
        Me._descriptionLabel3.Name = "_descriptionLabel3"
        Me._descriptionLabel3.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel3.TabIndex = 13
        Me._descriptionLabel3.Text = "3."
        '
        '_descriptionLabel2
        '
        Me._descriptionLabel2.AutoSize = True
        Me._descriptionLabel2.Location = New System.Drawing.Point(10, 255)
        Me._descriptionLabel2.Name = "_descriptionLabel2"
        Me._descriptionLabel2.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel2.TabIndex = 11
        Me._descriptionLabel2.Text = "2."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 230)
        Me.Label2.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 12)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "1."
        '
        '_descriptionLabel1
        '
        Me._descriptionLabel1.AutoSize = True
        Me._descriptionLabel1.Location = New System.Drawing.Point(10, 212)
        Me._descriptionLabel1.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._descriptionLabel1.Name = "_descriptionLabel1"
        Me._descriptionLabel1.Size = New System.Drawing.Size(94, 12)
        Me._descriptionLabel1.TabIndex = 8
        Me._descriptionLabel1.Text = "その他の記載図書"
        '
        '_descriptionTextBox3
        '
        Me._descriptionTextBox3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox3.Location = New System.Drawing.Point(26, 277)
        Me._descriptionTextBox3.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox3.Name = "_descriptionTextBox3"
        Me._descriptionTextBox3.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox3.TabIndex = 14
        '
        '_descriptionTextBox2
        '
        Me._descriptionTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox2.Location = New System.Drawing.Point(26, 252)
        Me._descriptionTextBox2.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox2.Name = "_descriptionTextBox2"
        Me._descriptionTextBox2.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox2.TabIndex = 12
        '
        '_descriptionTextBox1
        '
        Me._descriptionTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox1.Location = New System.Drawing.Point(26, 227)
        Me._descriptionTextBox1.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox1.Name = "_descriptionTextBox1"
        Me._descriptionTextBox1.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox1.TabIndex = 10
        '
        '_descriptionCheckBox8
        '
        Me._descriptionCheckBox8.AutoSize = True
        Me._descriptionCheckBox8.Location = New System.Drawing.Point(12, 187)
        Me._descriptionCheckBox8.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox8.Name = "_descriptionCheckBox8"
        Me._descriptionCheckBox8.Size = New System.Drawing.Size(84, 16)
        Me._descriptionCheckBox8.TabIndex = 7
        Me._descriptionCheckBox8.Text = "断熱範囲図"
        Me._descriptionCheckBox8.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox7
        '
        Me._descriptionCheckBox7.AutoSize = True
        Me._descriptionCheckBox7.Location = New System.Drawing.Point(12, 165)
        Me._descriptionCheckBox7.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox7.Name = "_descriptionCheckBox7"
        Me._descriptionCheckBox7.Size = New System.Drawing.Size(84, 16)
        Me._descriptionCheckBox7.TabIndex = 6
        Me._descriptionCheckBox7.Text = "温熱係数表"
        Me._descriptionCheckBox7.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox4
        '
        Me._descriptionCheckBox4.AutoSize = True
        Me._descriptionCheckBox4.Location = New System.Drawing.Point(12, 99)
        Me._descriptionCheckBox4.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox4.Name = "_descriptionCheckBox4"
        Me._descriptionCheckBox4.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox4.TabIndex = 3
        Me._descriptionCheckBox4.Text = "矩計図"
        Me._descriptionCheckBox4.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox6
        '
        Me._descriptionCheckBox6.AutoSize = True
        Me._descriptionCheckBox6.Location = New System.Drawing.Point(12, 143)
        Me._descriptionCheckBox6.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox6.Name = "_descriptionCheckBox6"
        Me._descriptionCheckBox6.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox6.TabIndex = 5
        Me._descriptionCheckBox6.Text = "計算書"
        Me._descriptionCheckBox6.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox3
        '
        Me._descriptionCheckBox3.AutoSize = True
        Me._descriptionCheckBox3.Location = New System.Drawing.Point(12, 77)
        Me._descriptionCheckBox3.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox3.Name = "_descriptionCheckBox3"
        Me._descriptionCheckBox3.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox3.TabIndex = 2
        Me._descriptionCheckBox3.Text = "立面図"
        Me._descriptionCheckBox3.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox5
        '
        Me._descriptionCheckBox5.AutoSize = True
        Me._descriptionCheckBox5.Location = New System.Drawing.Point(12, 121)
        Me._descriptionCheckBox5.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox5.Name = "_descriptionCheckBox5"
        Me._descriptionCheckBox5.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox5.TabIndex = 4
        Me._descriptionCheckBox5.Text = "建具表"
        Me._descriptionCheckBox5.UseVisualStyleBackColor = True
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
        'UnitThermal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(889, 964)
        Me.Controls.Add(Me._descriptionPanel)
        Me.Controls.Add(Me._workAreaPanel)
        Me.Name = "UnitThermal"
        Me.Text = "UnitThermalEnergySavingRank"
        Me._workAreaPanel.ResumeLayout(False)
        Me._workAreaPanel.PerformLayout()
        Me._blockHeatBridgePanel.ResumeLayout(False)
        Me._heatBridgeGroupBox.ResumeLayout(False)
        Me._heatBridgeGroupBox.PerformLayout()
        Me._blockCredentialPanel.ResumeLayout(False)
        Me._blockCredentialPanel.PerformLayout()
        Me._blockNewStandardPanel.ResumeLayout(False)
        Me._blockNewStandardPanel.PerformLayout()
        Me._blockRankPanel.ResumeLayout(False)
        Me._blockVapourBarrierPanel.ResumeLayout(False)
        Me._vapourBarrierGroupBox.ResumeLayout(False)
        Me._vapourBarrierGroupBox.PerformLayout()
        Me._blockHeatInsulatorPanel.ResumeLayout(False)
        Me._blockHeatInsulatorPanel.PerformLayout()
        Me._blockAeratedZonePanel.ResumeLayout(False)
        Me._aeratedZoneGroupBox.ResumeLayout(False)
        Me._aeratedZoneGroupBox.PerformLayout()
        Me._blockCondensationPanel.ResumeLayout(False)
        Me._blockCondensationPanel.PerformLayout()
        Me._blockNewStandard2ndPanel.ResumeLayout(False)
        Me._matchConditinGroupBox.ResumeLayout(False)
        Me._matchConditinGroupBox.PerformLayout()
        Me._heatThroughBodyGroupBox.ResumeLayout(False)
        Me._heatThroughBodyGroupBox.PerformLayout()
        Me._blockNewStandard2ndGroupBox.ResumeLayout(False)
        Me._blockNewStandard2ndGroupBox.PerformLayout()
        Me._blockNewStandard1stPanel.ResumeLayout(False)
        Me._blockNewStandard1stGroupBox.ResumeLayout(False)
        Me._blockNewStandard1stGroupBox.PerformLayout()
        Me._blockAreaPanel.ResumeLayout(False)
        Me._areaGroupBox.ResumeLayout(False)
        Me._areaGroupBox.PerformLayout()
        Me._descriptionPanel.ResumeLayout(False)
        Me._descriptionPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
