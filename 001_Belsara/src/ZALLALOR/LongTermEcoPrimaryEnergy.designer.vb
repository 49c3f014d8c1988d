Namespace ZALLALOR
Partial Class LongTermEcoPrimaryEnergy
    Inherits ZALLALOR.LongTermWorkPageFormBase

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._workAreaPanel = New System.Windows.Forms.Panel()
        Me._blockStd1Panel3 = New System.Windows.Forms.Panel()
        Me._headerLabel10 = New System.Windows.Forms.Label()
        Me._std1AirconGroupBox = New System.Windows.Forms.GroupBox()
        Me._std1AirconCheckBox = New System.Windows.Forms.CheckBox()
        Me._std1VentilationGroupBox = New System.Windows.Forms.GroupBox()
        Me._std1VentilationCheckBox = New System.Windows.Forms.CheckBox()
        Me._std1IlluminationGroupBox = New System.Windows.Forms.GroupBox()
        Me._std1IlluminationCheckBox = New System.Windows.Forms.CheckBox()
        Me._std1EfficientEnergyGroupBox = New System.Windows.Forms.GroupBox()
        Me._std1EfficientEnergyCheckBox = New System.Windows.Forms.CheckBox()
        Me._std1HotWaterSupplyGroupBox = New System.Windows.Forms.GroupBox()
        Me._std1HotWaterSupplyCheckBox = New System.Windows.Forms.CheckBox()
        Me._std1ElevatorGroupBox = New System.Windows.Forms.GroupBox()
        Me._std1ElevatorCheckBox = New System.Windows.Forms.CheckBox()
        Me._blockStd2Panel1 = New System.Windows.Forms.Panel()
        Me._std2OuterWallGroupBox = New System.Windows.Forms.GroupBox()
        Me._std2OuterWallCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._std2OuterWallCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._headerLabel9 = New System.Windows.Forms.Label()
        Me._blockStd1Panel2 = New System.Windows.Forms.Panel()
        Me._headerLabel6 = New System.Windows.Forms.Label()
        Me._headerLabel8 = New System.Windows.Forms.Label()
        Me._std1HotWaterSourceGroupBox = New System.Windows.Forms.GroupBox()
        Me._std1HotWaterSourceCheckBox = New System.Windows.Forms.CheckBox()
        Me._headerLabel7 = New System.Windows.Forms.Label()
        Me._std1HotWaterPipeGroupBox = New System.Windows.Forms.GroupBox()
        Me._std1HotWaterPipeCheckBox = New System.Windows.Forms.CheckBox()
        Me._std1SolarPowerGroupBox = New System.Windows.Forms.GroupBox()
        Me._std1SolarPowerCheckBox = New System.Windows.Forms.CheckBox()
        Me._std1HotWaterTapGroupBox = New System.Windows.Forms.GroupBox()
        Me._std1HotWaterTapCheckBox = New System.Windows.Forms.CheckBox()
        Me._std1LightingGroupBox = New System.Windows.Forms.GroupBox()
        Me._std1LightingCheckBox = New System.Windows.Forms.CheckBox()
        Me._std1HotWaterBathtubGroupBox = New System.Windows.Forms.GroupBox()
        Me._std1HotWaterBathtubCheckBox = New System.Windows.Forms.CheckBox()
        Me._std1CoGenerationGroupBox = New System.Windows.Forms.GroupBox()
        Me._std1CoGenerationCheckBox = New System.Windows.Forms.CheckBox()
        Me._std1HotWaterSolarGroupBox = New System.Windows.Forms.GroupBox()
        Me._std1HotWaterSolarCheckBox = New System.Windows.Forms.CheckBox()
        Me._blockStd1Panel1 = New System.Windows.Forms.Panel()
        Me._std1OuterWallGroupBox = New System.Windows.Forms.GroupBox()
        Me._std1OuterWallCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._std1VentHeatExchangeGroupBox = New System.Windows.Forms.GroupBox()
        Me._std1VentHeatExchangeCheckBox = New System.Windows.Forms.CheckBox()
        Me._std1CoolMethodGroupBox = New System.Windows.Forms.GroupBox()
        Me._std1CoolMethodCheckBox = New System.Windows.Forms.CheckBox()
        Me._std1VentMethodGroupBox = New System.Windows.Forms.GroupBox()
        Me._std1VentMethodCheckBox = New System.Windows.Forms.CheckBox()
        Me._std1HeatMethodGroupBox = New System.Windows.Forms.GroupBox()
        Me._std1HeatMethodCheckBox = New System.Windows.Forms.CheckBox()
        Me._std1RoomAreaGroupBox = New System.Windows.Forms.GroupBox()
        Me._std1RoomAreaCheckBox = New System.Windows.Forms.CheckBox()
        Me._dimensionGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me._dimensionCheckBox3 = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me._dimensionCheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me._dimensionCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._headerLabel5 = New System.Windows.Forms.Label()
        Me._headerLabel4 = New System.Windows.Forms.Label()
        Me._headerLabel3 = New System.Windows.Forms.Label()
        Me._blockStandardPanel = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me._buildingEvalutionCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._buildingEvalutionCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._newStandardCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._buildingEvalutionCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._newStandardCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._headerLabel2 = New System.Windows.Forms.Label()
        Me._blockCredentialPanel = New System.Windows.Forms.Panel()
        Me._credentialNumberTextBox = New System.Windows.Forms.TextBox()
        Me._headerLabel1 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me._credentialPartCheckBox = New System.Windows.Forms.CheckBox()
        Me._credentialCheckBox = New System.Windows.Forms.CheckBox()
        Me._credentialMethodCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._credentialMethodCheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me._credentialMethodCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._displayItemHeaderLabel1 = New System.Windows.Forms.Label()
        Me._descriptionPanel = New System.Windows.Forms.Panel()
        Me._descriptionGroupBox3 = New System.Windows.Forms.GroupBox()
        Me._descriptionCheckBox10 = New System.Windows.Forms.CheckBox()
        Me._descriptionCheckBox11 = New System.Windows.Forms.CheckBox()
        Me._descriptionCheckBox7 = New System.Windows.Forms.CheckBox()
        Me._descriptionCheckBox8 = New System.Windows.Forms.CheckBox()
        Me._descriptionCheckBox9 = New System.Windows.Forms.CheckBox()
        Me._descriptionLabel8 = New System.Windows.Forms.Label()
        Me._descriptionTextBox4 = New System.Windows.Forms.TextBox()
        Me._descriptionLabel7 = New System.Windows.Forms.Label()
        Me._descriptionTextBox5 = New System.Windows.Forms.TextBox()
        Me._descriptionLabel6 = New System.Windows.Forms.Label()
        Me._descriptionGroupBox2 = New System.Windows.Forms.GroupBox()
        Me._descriptionCheckBox4 = New System.Windows.Forms.CheckBox()
        Me._descriptionCheckBox5 = New System.Windows.Forms.CheckBox()
        Me._descriptionCheckBox6 = New System.Windows.Forms.CheckBox()
        Me._descriptionTextBox3 = New System.Windows.Forms.TextBox()
        Me._descriptionLabel5 = New System.Windows.Forms.Label()
        Me._descriptionLabel4 = New System.Windows.Forms.Label()
        Me._descriptionGroupBox1 = New System.Windows.Forms.GroupBox()
        Me._descriptionCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._descriptionCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._descriptionCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._descriptionLabel3 = New System.Windows.Forms.Label()
        Me._descriptionTextBox1 = New System.Windows.Forms.TextBox()
        Me._descriptionLabel2 = New System.Windows.Forms.Label()
        Me._descriptionTextBox2 = New System.Windows.Forms.TextBox()
        Me._descriptionLabel1 = New System.Windows.Forms.Label()
        Me._descriptionHeaderLabel = New System.Windows.Forms.Label()
        Me._workAreaPanel.SuspendLayout()
        Me._blockStd1Panel3.SuspendLayout()
        Me._std1AirconGroupBox.SuspendLayout()
        Me._std1VentilationGroupBox.SuspendLayout()
        Me._std1IlluminationGroupBox.SuspendLayout()
        Me._std1EfficientEnergyGroupBox.SuspendLayout()
        Me._std1HotWaterSupplyGroupBox.SuspendLayout()
        Me._std1ElevatorGroupBox.SuspendLayout()
        Me._blockStd2Panel1.SuspendLayout()
        Me._std2OuterWallGroupBox.SuspendLayout()
        Me._blockStd1Panel2.SuspendLayout()
        Me._std1HotWaterSourceGroupBox.SuspendLayout()
        Me._std1HotWaterPipeGroupBox.SuspendLayout()
        Me._std1SolarPowerGroupBox.SuspendLayout()
        Me._std1HotWaterTapGroupBox.SuspendLayout()
        Me._std1LightingGroupBox.SuspendLayout()
        Me._std1HotWaterBathtubGroupBox.SuspendLayout()
        Me._std1CoGenerationGroupBox.SuspendLayout()
        Me._std1HotWaterSolarGroupBox.SuspendLayout()
        Me._blockStd1Panel1.SuspendLayout()
        Me._std1OuterWallGroupBox.SuspendLayout()
        Me._std1VentHeatExchangeGroupBox.SuspendLayout()
        Me._std1CoolMethodGroupBox.SuspendLayout()
        Me._std1VentMethodGroupBox.SuspendLayout()
        Me._std1HeatMethodGroupBox.SuspendLayout()
        Me._std1RoomAreaGroupBox.SuspendLayout()
        Me._dimensionGroupBox.SuspendLayout()
        Me._blockStandardPanel.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me._blockCredentialPanel.SuspendLayout()
        Me._descriptionPanel.SuspendLayout()
        Me._descriptionGroupBox3.SuspendLayout()
        Me._descriptionGroupBox2.SuspendLayout()
        Me._descriptionGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.AutoScroll = True
        Me._workAreaPanel.Controls.Add(Me._blockStd1Panel3)
        Me._workAreaPanel.Controls.Add(Me._blockStd2Panel1)
        Me._workAreaPanel.Controls.Add(Me._blockStd1Panel2)
        Me._workAreaPanel.Controls.Add(Me._blockStd1Panel1)
        Me._workAreaPanel.Controls.Add(Me._blockStandardPanel)
        Me._workAreaPanel.Controls.Add(Me._blockCredentialPanel)
        Me._workAreaPanel.Controls.Add(Me._displayItemHeaderLabel1)
        Me._workAreaPanel.Location = New System.Drawing.Point(7, 7)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(697, 1824)
        Me._workAreaPanel.TabIndex = 0
        '
        '_blockStd1Panel3
        '
        Me._blockStd1Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockStd1Panel3.Controls.Add(Me._headerLabel10)
        Me._blockStd1Panel3.Controls.Add(Me._std1AirconGroupBox)
        Me._blockStd1Panel3.Controls.Add(Me._std1VentilationGroupBox)
        Me._blockStd1Panel3.Controls.Add(Me._std1IlluminationGroupBox)
        Me._blockStd1Panel3.Controls.Add(Me._std1EfficientEnergyGroupBox)
        Me._blockStd1Panel3.Controls.Add(Me._std1HotWaterSupplyGroupBox)
        Me._blockStd1Panel3.Controls.Add(Me._std1ElevatorGroupBox)
        Me._blockStd1Panel3.Location = New System.Drawing.Point(0, 1488)
        Me._blockStd1Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me._blockStd1Panel3.Name = "_blockStd1Panel3"
        Me._blockStd1Panel3.Size = New System.Drawing.Size(697, 336)
        Me._blockStd1Panel3.TabIndex = 40
        '
        '_headerLabel10
        '
        Me._headerLabel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel10.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel10.Location = New System.Drawing.Point(13, 0)
        Me._headerLabel10.Name = "_headerLabel10"
        Me._headerLabel10.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel10.Size = New System.Drawing.Size(673, 18)
        Me._headerLabel10.TabIndex = 0
        Me._headerLabel10.Text = "共用部　設備機器に係る概要"
        '
        '_std1AirconGroupBox
        '
        Me._std1AirconGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std1AirconGroupBox.Controls.Add(Me._std1AirconCheckBox)
        Me._std1AirconGroupBox.Location = New System.Drawing.Point(15, 28)
        Me._std1AirconGroupBox.Margin = New System.Windows.Forms.Padding(3, 6, 10, 3)
        Me._std1AirconGroupBox.Name = "_std1AirconGroupBox"
        Me._std1AirconGroupBox.Size = New System.Drawing.Size(672, 43)
        Me._std1AirconGroupBox.TabIndex = 1
        Me._std1AirconGroupBox.TabStop = False
        Me._std1AirconGroupBox.Text = "空調設備"
        '
        '_std1AirconCheckBox
        '
        Me._std1AirconCheckBox.AutoSize = True
        Me._std1AirconCheckBox.Location = New System.Drawing.Point(22, 18)
        Me._std1AirconCheckBox.Margin = New System.Windows.Forms.Padding(15, 8, 3, 3)
        Me._std1AirconCheckBox.Name = "_std1AirconCheckBox"
        Me._std1AirconCheckBox.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std1AirconCheckBox.Size = New System.Drawing.Size(158, 16)
        Me._std1AirconCheckBox.TabIndex = 0
        Me._std1AirconCheckBox.Text = "Webプログラム出力票による"
        Me._std1AirconCheckBox.UseVisualStyleBackColor = True
        '
        '_std1VentilationGroupBox
        '
        Me._std1VentilationGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std1VentilationGroupBox.Controls.Add(Me._std1VentilationCheckBox)
        Me._std1VentilationGroupBox.Location = New System.Drawing.Point(15, 78)
        Me._std1VentilationGroupBox.Margin = New System.Windows.Forms.Padding(3, 4, 10, 3)
        Me._std1VentilationGroupBox.Name = "_std1VentilationGroupBox"
        Me._std1VentilationGroupBox.Size = New System.Drawing.Size(672, 43)
        Me._std1VentilationGroupBox.TabIndex = 2
        Me._std1VentilationGroupBox.TabStop = False
        Me._std1VentilationGroupBox.Text = "換気設備"
        '
        '_std1VentilationCheckBox
        '
        Me._std1VentilationCheckBox.AutoSize = True
        Me._std1VentilationCheckBox.Location = New System.Drawing.Point(22, 18)
        Me._std1VentilationCheckBox.Margin = New System.Windows.Forms.Padding(15, 8, 3, 3)
        Me._std1VentilationCheckBox.Name = "_std1VentilationCheckBox"
        Me._std1VentilationCheckBox.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std1VentilationCheckBox.Size = New System.Drawing.Size(158, 16)
        Me._std1VentilationCheckBox.TabIndex = 0
        Me._std1VentilationCheckBox.Text = "Webプログラム出力票による"
        Me._std1VentilationCheckBox.UseVisualStyleBackColor = True
        '
        '_std1IlluminationGroupBox
        '
        Me._std1IlluminationGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std1IlluminationGroupBox.Controls.Add(Me._std1IlluminationCheckBox)
        Me._std1IlluminationGroupBox.Location = New System.Drawing.Point(15, 128)
        Me._std1IlluminationGroupBox.Margin = New System.Windows.Forms.Padding(3, 4, 10, 3)
        Me._std1IlluminationGroupBox.Name = "_std1IlluminationGroupBox"
        Me._std1IlluminationGroupBox.Size = New System.Drawing.Size(672, 43)
        Me._std1IlluminationGroupBox.TabIndex = 3
        Me._std1IlluminationGroupBox.TabStop = False
        Me._std1IlluminationGroupBox.Text = "照明設備"
        '
        '_std1IlluminationCheckBox
        '
        Me._std1IlluminationCheckBox.AutoSize = True
        Me._std1IlluminationCheckBox.Location = New System.Drawing.Point(22, 18)
        Me._std1IlluminationCheckBox.Margin = New System.Windows.Forms.Padding(15, 8, 3, 3)
        Me._std1IlluminationCheckBox.Name = "_std1IlluminationCheckBox"
        Me._std1IlluminationCheckBox.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std1IlluminationCheckBox.Size = New System.Drawing.Size(158, 16)
        Me._std1IlluminationCheckBox.TabIndex = 0
        Me._std1IlluminationCheckBox.Text = "Webプログラム出力票による"
        Me._std1IlluminationCheckBox.UseVisualStyleBackColor = True
        '
        '_std1EfficientEnergyGroupBox
        '
        Me._std1EfficientEnergyGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std1EfficientEnergyGroupBox.Controls.Add(Me._std1EfficientEnergyCheckBox)
        Me._std1EfficientEnergyGroupBox.Location = New System.Drawing.Point(15, 278)
        Me._std1EfficientEnergyGroupBox.Margin = New System.Windows.Forms.Padding(3, 4, 10, 3)
        Me._std1EfficientEnergyGroupBox.Name = "_std1EfficientEnergyGroupBox"
        Me._std1EfficientEnergyGroupBox.Size = New System.Drawing.Size(672, 43)
        Me._std1EfficientEnergyGroupBox.TabIndex = 6
        Me._std1EfficientEnergyGroupBox.TabStop = False
        Me._std1EfficientEnergyGroupBox.Text = "エネルギー利用効率化設備"
        '
        '_std1EfficientEnergyCheckBox
        '
        Me._std1EfficientEnergyCheckBox.AutoSize = True
        Me._std1EfficientEnergyCheckBox.Location = New System.Drawing.Point(22, 18)
        Me._std1EfficientEnergyCheckBox.Margin = New System.Windows.Forms.Padding(15, 8, 3, 3)
        Me._std1EfficientEnergyCheckBox.Name = "_std1EfficientEnergyCheckBox"
        Me._std1EfficientEnergyCheckBox.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std1EfficientEnergyCheckBox.Size = New System.Drawing.Size(158, 16)
        Me._std1EfficientEnergyCheckBox.TabIndex = 0
        Me._std1EfficientEnergyCheckBox.Text = "Webプログラム出力票による"
        Me._std1EfficientEnergyCheckBox.UseVisualStyleBackColor = True
        '
        '_std1HotWaterSupplyGroupBox
        '
        Me._std1HotWaterSupplyGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std1HotWaterSupplyGroupBox.Controls.Add(Me._std1HotWaterSupplyCheckBox)
        Me._std1HotWaterSupplyGroupBox.Location = New System.Drawing.Point(15, 178)
        Me._std1HotWaterSupplyGroupBox.Margin = New System.Windows.Forms.Padding(3, 4, 10, 3)
        Me._std1HotWaterSupplyGroupBox.Name = "_std1HotWaterSupplyGroupBox"
        Me._std1HotWaterSupplyGroupBox.Size = New System.Drawing.Size(672, 43)
        Me._std1HotWaterSupplyGroupBox.TabIndex = 4
        Me._std1HotWaterSupplyGroupBox.TabStop = False
        Me._std1HotWaterSupplyGroupBox.Text = "給湯設備"
        '
        '_std1HotWaterSupplyCheckBox
        '
        Me._std1HotWaterSupplyCheckBox.AutoSize = True
        Me._std1HotWaterSupplyCheckBox.Location = New System.Drawing.Point(22, 18)
        Me._std1HotWaterSupplyCheckBox.Margin = New System.Windows.Forms.Padding(15, 8, 3, 3)
        Me._std1HotWaterSupplyCheckBox.Name = "_std1HotWaterSupplyCheckBox"
        Me._std1HotWaterSupplyCheckBox.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std1HotWaterSupplyCheckBox.Size = New System.Drawing.Size(158, 16)
        Me._std1HotWaterSupplyCheckBox.TabIndex = 0
        Me._std1HotWaterSupplyCheckBox.Text = "Webプログラム出力票による"
        Me._std1HotWaterSupplyCheckBox.UseVisualStyleBackColor = True
        '
        '_std1ElevatorGroupBox
        '
        Me._std1ElevatorGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std1ElevatorGroupBox.Controls.Add(Me._std1ElevatorCheckBox)
        Me._std1ElevatorGroupBox.Location = New System.Drawing.Point(15, 228)
        Me._std1ElevatorGroupBox.Margin = New System.Windows.Forms.Padding(3, 4, 10, 3)
        Me._std1ElevatorGroupBox.Name = "_std1ElevatorGroupBox"
        Me._std1ElevatorGroupBox.Size = New System.Drawing.Size(672, 43)
        Me._std1ElevatorGroupBox.TabIndex = 5
        Me._std1ElevatorGroupBox.TabStop = False
        Me._std1ElevatorGroupBox.Text = "昇降機"
        '
        '_std1ElevatorCheckBox
        '
        Me._std1ElevatorCheckBox.AutoSize = True
        Me._std1ElevatorCheckBox.Location = New System.Drawing.Point(22, 18)
        Me._std1ElevatorCheckBox.Margin = New System.Windows.Forms.Padding(15, 8, 3, 3)
        Me._std1ElevatorCheckBox.Name = "_std1ElevatorCheckBox"
        Me._std1ElevatorCheckBox.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std1ElevatorCheckBox.Size = New System.Drawing.Size(158, 16)
        Me._std1ElevatorCheckBox.TabIndex = 0
        Me._std1ElevatorCheckBox.Text = "Webプログラム出力票による"
        Me._std1ElevatorCheckBox.UseVisualStyleBackColor = True
        '
        '_blockStd2Panel1
        '
        Me._blockStd2Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockStd2Panel1.Controls.Add(Me._std2OuterWallGroupBox)
        Me._blockStd2Panel1.Controls.Add(Me._headerLabel9)
        Me._blockStd2Panel1.Location = New System.Drawing.Point(0, 1372)
        Me._blockStd2Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._blockStd2Panel1.Name = "_blockStd2Panel1"
        Me._blockStd2Panel1.Size = New System.Drawing.Size(697, 110)
        Me._blockStd2Panel1.TabIndex = 39
        '
        '_std2OuterWallGroupBox
        '
        Me._std2OuterWallGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std2OuterWallGroupBox.Controls.Add(Me._std2OuterWallCheckBox1)
        Me._std2OuterWallGroupBox.Controls.Add(Me._std2OuterWallCheckBox2)
        Me._std2OuterWallGroupBox.Location = New System.Drawing.Point(15, 38)
        Me._std2OuterWallGroupBox.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me._std2OuterWallGroupBox.Name = "_std2OuterWallGroupBox"
        Me._std2OuterWallGroupBox.Size = New System.Drawing.Size(672, 70)
        Me._std2OuterWallGroupBox.TabIndex = 71
        Me._std2OuterWallGroupBox.TabStop = False
        Me._std2OuterWallGroupBox.Text = "適用する基準"
        '
        '_std2OuterWallCheckBox1
        '
        Me._std2OuterWallCheckBox1.AutoSize = True
        Me._std2OuterWallCheckBox1.Location = New System.Drawing.Point(22, 20)
        Me._std2OuterWallCheckBox1.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._std2OuterWallCheckBox1.Name = "_std2OuterWallCheckBox1"
        Me._std2OuterWallCheckBox1.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std2OuterWallCheckBox1.Size = New System.Drawing.Size(77, 16)
        Me._std2OuterWallCheckBox1.TabIndex = 24
        Me._std2OuterWallCheckBox1.Text = "性能基準"
        Me._std2OuterWallCheckBox1.UseVisualStyleBackColor = True
        '
        '_std2OuterWallCheckBox2
        '
        Me._std2OuterWallCheckBox2.AutoSize = True
        Me._std2OuterWallCheckBox2.Location = New System.Drawing.Point(22, 42)
        Me._std2OuterWallCheckBox2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me._std2OuterWallCheckBox2.Name = "_std2OuterWallCheckBox2"
        Me._std2OuterWallCheckBox2.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std2OuterWallCheckBox2.Size = New System.Drawing.Size(77, 16)
        Me._std2OuterWallCheckBox2.TabIndex = 28
        Me._std2OuterWallCheckBox2.Text = "仕様基準"
        Me._std2OuterWallCheckBox2.UseVisualStyleBackColor = True
        '
        '_headerLabel9
        '
        Me._headerLabel9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel9.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel9.Location = New System.Drawing.Point(13, 10)
        Me._headerLabel9.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._headerLabel9.Name = "_headerLabel9"
        Me._headerLabel9.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel9.Size = New System.Drawing.Size(673, 18)
        Me._headerLabel9.TabIndex = 25
        Me._headerLabel9.Text = "外皮"
        '
        '_blockStd1Panel2
        '
        Me._blockStd1Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockStd1Panel2.Controls.Add(Me._headerLabel6)
        Me._blockStd1Panel2.Controls.Add(Me._headerLabel8)
        Me._blockStd1Panel2.Controls.Add(Me._std1HotWaterSourceGroupBox)
        Me._blockStd1Panel2.Controls.Add(Me._headerLabel7)
        Me._blockStd1Panel2.Controls.Add(Me._std1HotWaterPipeGroupBox)
        Me._blockStd1Panel2.Controls.Add(Me._std1SolarPowerGroupBox)
        Me._blockStd1Panel2.Controls.Add(Me._std1HotWaterTapGroupBox)
        Me._blockStd1Panel2.Controls.Add(Me._std1LightingGroupBox)
        Me._blockStd1Panel2.Controls.Add(Me._std1HotWaterBathtubGroupBox)
        Me._blockStd1Panel2.Controls.Add(Me._std1CoGenerationGroupBox)
        Me._blockStd1Panel2.Controls.Add(Me._std1HotWaterSolarGroupBox)
        Me._blockStd1Panel2.Location = New System.Drawing.Point(0, 865)
        Me._blockStd1Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me._blockStd1Panel2.Name = "_blockStd1Panel2"
        Me._blockStd1Panel2.Size = New System.Drawing.Size(697, 501)
        Me._blockStd1Panel2.TabIndex = 38
        '
        '_headerLabel6
        '
        Me._headerLabel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel6.Location = New System.Drawing.Point(13, 0)
        Me._headerLabel6.Name = "_headerLabel6"
        Me._headerLabel6.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel6.Size = New System.Drawing.Size(673, 18)
        Me._headerLabel6.TabIndex = 25
        Me._headerLabel6.Text = "給湯"
        '
        '_headerLabel8
        '
        Me._headerLabel8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel8.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel8.Location = New System.Drawing.Point(13, 365)
        Me._headerLabel8.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me._headerLabel8.Name = "_headerLabel8"
        Me._headerLabel8.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel8.Size = New System.Drawing.Size(673, 18)
        Me._headerLabel8.TabIndex = 25
        Me._headerLabel8.Text = "発電"
        '
        '_std1HotWaterSourceGroupBox
        '
        Me._std1HotWaterSourceGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std1HotWaterSourceGroupBox.Controls.Add(Me._std1HotWaterSourceCheckBox)
        Me._std1HotWaterSourceGroupBox.Location = New System.Drawing.Point(15, 28)
        Me._std1HotWaterSourceGroupBox.Margin = New System.Windows.Forms.Padding(3, 6, 10, 3)
        Me._std1HotWaterSourceGroupBox.Name = "_std1HotWaterSourceGroupBox"
        Me._std1HotWaterSourceGroupBox.Size = New System.Drawing.Size(672, 43)
        Me._std1HotWaterSourceGroupBox.TabIndex = 28
        Me._std1HotWaterSourceGroupBox.TabStop = False
        Me._std1HotWaterSourceGroupBox.Text = "給湯熱源機"
        '
        '_std1HotWaterSourceCheckBox
        '
        Me._std1HotWaterSourceCheckBox.AutoSize = True
        Me._std1HotWaterSourceCheckBox.Location = New System.Drawing.Point(22, 18)
        Me._std1HotWaterSourceCheckBox.Margin = New System.Windows.Forms.Padding(15, 8, 3, 3)
        Me._std1HotWaterSourceCheckBox.Name = "_std1HotWaterSourceCheckBox"
        Me._std1HotWaterSourceCheckBox.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std1HotWaterSourceCheckBox.Size = New System.Drawing.Size(158, 16)
        Me._std1HotWaterSourceCheckBox.TabIndex = 0
        Me._std1HotWaterSourceCheckBox.Text = "Webプログラム出力票による"
        Me._std1HotWaterSourceCheckBox.UseVisualStyleBackColor = True
        '
        '_headerLabel7
        '
        Me._headerLabel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel7.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel7.Location = New System.Drawing.Point(13, 283)
        Me._headerLabel7.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me._headerLabel7.Name = "_headerLabel7"
        Me._headerLabel7.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel7.Size = New System.Drawing.Size(673, 18)
        Me._headerLabel7.TabIndex = 25
        Me._headerLabel7.Text = "照明"
        '
        '_std1HotWaterPipeGroupBox
        '
        Me._std1HotWaterPipeGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std1HotWaterPipeGroupBox.Controls.Add(Me._std1HotWaterPipeCheckBox)
        Me._std1HotWaterPipeGroupBox.Location = New System.Drawing.Point(15, 78)
        Me._std1HotWaterPipeGroupBox.Margin = New System.Windows.Forms.Padding(3, 4, 10, 3)
        Me._std1HotWaterPipeGroupBox.Name = "_std1HotWaterPipeGroupBox"
        Me._std1HotWaterPipeGroupBox.Size = New System.Drawing.Size(672, 43)
        Me._std1HotWaterPipeGroupBox.TabIndex = 28
        Me._std1HotWaterPipeGroupBox.TabStop = False
        Me._std1HotWaterPipeGroupBox.Text = "配管"
        '
        '_std1HotWaterPipeCheckBox
        '
        Me._std1HotWaterPipeCheckBox.AutoSize = True
        Me._std1HotWaterPipeCheckBox.Location = New System.Drawing.Point(22, 18)
        Me._std1HotWaterPipeCheckBox.Margin = New System.Windows.Forms.Padding(15, 8, 3, 3)
        Me._std1HotWaterPipeCheckBox.Name = "_std1HotWaterPipeCheckBox"
        Me._std1HotWaterPipeCheckBox.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std1HotWaterPipeCheckBox.Size = New System.Drawing.Size(158, 16)
        Me._std1HotWaterPipeCheckBox.TabIndex = 0
        Me._std1HotWaterPipeCheckBox.Text = "Webプログラム出力票による"
        Me._std1HotWaterPipeCheckBox.UseVisualStyleBackColor = True
        '
        '_std1SolarPowerGroupBox
        '
        Me._std1SolarPowerGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std1SolarPowerGroupBox.Controls.Add(Me._std1SolarPowerCheckBox)
        Me._std1SolarPowerGroupBox.Location = New System.Drawing.Point(15, 393)
        Me._std1SolarPowerGroupBox.Margin = New System.Windows.Forms.Padding(3, 4, 10, 3)
        Me._std1SolarPowerGroupBox.Name = "_std1SolarPowerGroupBox"
        Me._std1SolarPowerGroupBox.Size = New System.Drawing.Size(672, 43)
        Me._std1SolarPowerGroupBox.TabIndex = 28
        Me._std1SolarPowerGroupBox.TabStop = False
        Me._std1SolarPowerGroupBox.Text = "太陽光発電の採用"
        '
        '_std1SolarPowerCheckBox
        '
        Me._std1SolarPowerCheckBox.AutoSize = True
        Me._std1SolarPowerCheckBox.Location = New System.Drawing.Point(22, 18)
        Me._std1SolarPowerCheckBox.Margin = New System.Windows.Forms.Padding(15, 8, 3, 3)
        Me._std1SolarPowerCheckBox.Name = "_std1SolarPowerCheckBox"
        Me._std1SolarPowerCheckBox.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std1SolarPowerCheckBox.Size = New System.Drawing.Size(158, 16)
        Me._std1SolarPowerCheckBox.TabIndex = 0
        Me._std1SolarPowerCheckBox.Text = "Webプログラム出力票による"
        Me._std1SolarPowerCheckBox.UseVisualStyleBackColor = True
        '
        '_std1HotWaterTapGroupBox
        '
        Me._std1HotWaterTapGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std1HotWaterTapGroupBox.Controls.Add(Me._std1HotWaterTapCheckBox)
        Me._std1HotWaterTapGroupBox.Location = New System.Drawing.Point(15, 128)
        Me._std1HotWaterTapGroupBox.Margin = New System.Windows.Forms.Padding(3, 4, 10, 3)
        Me._std1HotWaterTapGroupBox.Name = "_std1HotWaterTapGroupBox"
        Me._std1HotWaterTapGroupBox.Size = New System.Drawing.Size(672, 43)
        Me._std1HotWaterTapGroupBox.TabIndex = 28
        Me._std1HotWaterTapGroupBox.TabStop = False
        Me._std1HotWaterTapGroupBox.Text = "水栓"
        '
        '_std1HotWaterTapCheckBox
        '
        Me._std1HotWaterTapCheckBox.AutoSize = True
        Me._std1HotWaterTapCheckBox.Location = New System.Drawing.Point(22, 18)
        Me._std1HotWaterTapCheckBox.Margin = New System.Windows.Forms.Padding(15, 8, 3, 3)
        Me._std1HotWaterTapCheckBox.Name = "_std1HotWaterTapCheckBox"
        Me._std1HotWaterTapCheckBox.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std1HotWaterTapCheckBox.Size = New System.Drawing.Size(158, 16)
        Me._std1HotWaterTapCheckBox.TabIndex = 0
        Me._std1HotWaterTapCheckBox.Text = "Webプログラム出力票による"
        Me._std1HotWaterTapCheckBox.UseVisualStyleBackColor = True
        '
        '_std1LightingGroupBox
        '
        Me._std1LightingGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std1LightingGroupBox.Controls.Add(Me._std1LightingCheckBox)
        Me._std1LightingGroupBox.Location = New System.Drawing.Point(15, 311)
        Me._std1LightingGroupBox.Margin = New System.Windows.Forms.Padding(3, 4, 10, 3)
        Me._std1LightingGroupBox.Name = "_std1LightingGroupBox"
        Me._std1LightingGroupBox.Size = New System.Drawing.Size(672, 43)
        Me._std1LightingGroupBox.TabIndex = 28
        Me._std1LightingGroupBox.TabStop = False
        Me._std1LightingGroupBox.Text = "照明設備"
        '
        '_std1LightingCheckBox
        '
        Me._std1LightingCheckBox.AutoSize = True
        Me._std1LightingCheckBox.Location = New System.Drawing.Point(22, 18)
        Me._std1LightingCheckBox.Margin = New System.Windows.Forms.Padding(15, 8, 3, 3)
        Me._std1LightingCheckBox.Name = "_std1LightingCheckBox"
        Me._std1LightingCheckBox.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std1LightingCheckBox.Size = New System.Drawing.Size(158, 16)
        Me._std1LightingCheckBox.TabIndex = 0
        Me._std1LightingCheckBox.Text = "Webプログラム出力票による"
        Me._std1LightingCheckBox.UseVisualStyleBackColor = True
        '
        '_std1HotWaterBathtubGroupBox
        '
        Me._std1HotWaterBathtubGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std1HotWaterBathtubGroupBox.Controls.Add(Me._std1HotWaterBathtubCheckBox)
        Me._std1HotWaterBathtubGroupBox.Location = New System.Drawing.Point(15, 178)
        Me._std1HotWaterBathtubGroupBox.Margin = New System.Windows.Forms.Padding(3, 4, 10, 3)
        Me._std1HotWaterBathtubGroupBox.Name = "_std1HotWaterBathtubGroupBox"
        Me._std1HotWaterBathtubGroupBox.Size = New System.Drawing.Size(672, 43)
        Me._std1HotWaterBathtubGroupBox.TabIndex = 28
        Me._std1HotWaterBathtubGroupBox.TabStop = False
        Me._std1HotWaterBathtubGroupBox.Text = "浴槽"
        '
        '_std1HotWaterBathtubCheckBox
        '
        Me._std1HotWaterBathtubCheckBox.AutoSize = True
        Me._std1HotWaterBathtubCheckBox.Location = New System.Drawing.Point(22, 18)
        Me._std1HotWaterBathtubCheckBox.Margin = New System.Windows.Forms.Padding(15, 8, 3, 3)
        Me._std1HotWaterBathtubCheckBox.Name = "_std1HotWaterBathtubCheckBox"
        Me._std1HotWaterBathtubCheckBox.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std1HotWaterBathtubCheckBox.Size = New System.Drawing.Size(158, 16)
        Me._std1HotWaterBathtubCheckBox.TabIndex = 0
        Me._std1HotWaterBathtubCheckBox.Text = "Webプログラム出力票による"
        Me._std1HotWaterBathtubCheckBox.UseVisualStyleBackColor = True
        '
        '_std1CoGenerationGroupBox
        '
        Me._std1CoGenerationGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std1CoGenerationGroupBox.Controls.Add(Me._std1CoGenerationCheckBox)
        Me._std1CoGenerationGroupBox.Location = New System.Drawing.Point(15, 443)
        Me._std1CoGenerationGroupBox.Margin = New System.Windows.Forms.Padding(3, 4, 10, 3)
        Me._std1CoGenerationGroupBox.Name = "_std1CoGenerationGroupBox"
        Me._std1CoGenerationGroupBox.Size = New System.Drawing.Size(672, 43)
        Me._std1CoGenerationGroupBox.TabIndex = 28
        Me._std1CoGenerationGroupBox.TabStop = False
        Me._std1CoGenerationGroupBox.Text = "コージェネレーションシステム"
        '
        '_std1CoGenerationCheckBox
        '
        Me._std1CoGenerationCheckBox.AutoSize = True
        Me._std1CoGenerationCheckBox.Location = New System.Drawing.Point(22, 18)
        Me._std1CoGenerationCheckBox.Margin = New System.Windows.Forms.Padding(15, 8, 3, 3)
        Me._std1CoGenerationCheckBox.Name = "_std1CoGenerationCheckBox"
        Me._std1CoGenerationCheckBox.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std1CoGenerationCheckBox.Size = New System.Drawing.Size(158, 16)
        Me._std1CoGenerationCheckBox.TabIndex = 0
        Me._std1CoGenerationCheckBox.Text = "Webプログラム出力票による"
        Me._std1CoGenerationCheckBox.UseVisualStyleBackColor = True
        '
        '_std1HotWaterSolarGroupBox
        '
        Me._std1HotWaterSolarGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std1HotWaterSolarGroupBox.Controls.Add(Me._std1HotWaterSolarCheckBox)
        Me._std1HotWaterSolarGroupBox.Location = New System.Drawing.Point(15, 228)
        Me._std1HotWaterSolarGroupBox.Margin = New System.Windows.Forms.Padding(3, 4, 10, 3)
        Me._std1HotWaterSolarGroupBox.Name = "_std1HotWaterSolarGroupBox"
        Me._std1HotWaterSolarGroupBox.Size = New System.Drawing.Size(672, 43)
        Me._std1HotWaterSolarGroupBox.TabIndex = 28
        Me._std1HotWaterSolarGroupBox.TabStop = False
        Me._std1HotWaterSolarGroupBox.Text = "太陽熱給湯装置"
        '
        '_std1HotWaterSolarCheckBox
        '
        Me._std1HotWaterSolarCheckBox.AutoSize = True
        Me._std1HotWaterSolarCheckBox.Location = New System.Drawing.Point(22, 18)
        Me._std1HotWaterSolarCheckBox.Margin = New System.Windows.Forms.Padding(15, 8, 3, 3)
        Me._std1HotWaterSolarCheckBox.Name = "_std1HotWaterSolarCheckBox"
        Me._std1HotWaterSolarCheckBox.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std1HotWaterSolarCheckBox.Size = New System.Drawing.Size(158, 16)
        Me._std1HotWaterSolarCheckBox.TabIndex = 0
        Me._std1HotWaterSolarCheckBox.Text = "Webプログラム出力票による"
        Me._std1HotWaterSolarCheckBox.UseVisualStyleBackColor = True
        '
        '_blockStd1Panel1
        '
        Me._blockStd1Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockStd1Panel1.Controls.Add(Me._std1OuterWallGroupBox)
        Me._blockStd1Panel1.Controls.Add(Me._std1VentHeatExchangeGroupBox)
        Me._blockStd1Panel1.Controls.Add(Me._std1CoolMethodGroupBox)
        Me._blockStd1Panel1.Controls.Add(Me._std1VentMethodGroupBox)
        Me._blockStd1Panel1.Controls.Add(Me._std1HeatMethodGroupBox)
        Me._blockStd1Panel1.Controls.Add(Me._std1RoomAreaGroupBox)
        Me._blockStd1Panel1.Controls.Add(Me._dimensionGroupBox)
        Me._blockStd1Panel1.Controls.Add(Me._headerLabel5)
        Me._blockStd1Panel1.Controls.Add(Me._headerLabel4)
        Me._blockStd1Panel1.Controls.Add(Me._headerLabel3)
        Me._blockStd1Panel1.Location = New System.Drawing.Point(0, 339)
        Me._blockStd1Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._blockStd1Panel1.Name = "_blockStd1Panel1"
        Me._blockStd1Panel1.Size = New System.Drawing.Size(697, 520)
        Me._blockStd1Panel1.TabIndex = 37
        '
        '_std1OuterWallGroupBox
        '
        Me._std1OuterWallGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std1OuterWallGroupBox.Controls.Add(Me._std1OuterWallCheckBox1)
        Me._std1OuterWallGroupBox.Location = New System.Drawing.Point(15, 136)
        Me._std1OuterWallGroupBox.Margin = New System.Windows.Forms.Padding(3, 6, 10, 3)
        Me._std1OuterWallGroupBox.Name = "_std1OuterWallGroupBox"
        Me._std1OuterWallGroupBox.Size = New System.Drawing.Size(672, 50)
        Me._std1OuterWallGroupBox.TabIndex = 71
        Me._std1OuterWallGroupBox.TabStop = False
        Me._std1OuterWallGroupBox.Text = "適用する基準"
        '
        '_std1OuterWallCheckBox1
        '
        Me._std1OuterWallCheckBox1.AutoSize = True
        Me._std1OuterWallCheckBox1.Location = New System.Drawing.Point(22, 20)
        Me._std1OuterWallCheckBox1.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._std1OuterWallCheckBox1.Name = "_std1OuterWallCheckBox1"
        Me._std1OuterWallCheckBox1.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std1OuterWallCheckBox1.Size = New System.Drawing.Size(77, 16)
        Me._std1OuterWallCheckBox1.TabIndex = 24
        Me._std1OuterWallCheckBox1.Text = "性能基準"
        Me._std1OuterWallCheckBox1.UseVisualStyleBackColor = True
        '
        '_std1VentHeatExchangeGroupBox
        '
        Me._std1VentHeatExchangeGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std1VentHeatExchangeGroupBox.Controls.Add(Me._std1VentHeatExchangeCheckBox)
        Me._std1VentHeatExchangeGroupBox.Location = New System.Drawing.Point(15, 462)
        Me._std1VentHeatExchangeGroupBox.Margin = New System.Windows.Forms.Padding(3, 4, 10, 3)
        Me._std1VentHeatExchangeGroupBox.Name = "_std1VentHeatExchangeGroupBox"
        Me._std1VentHeatExchangeGroupBox.Size = New System.Drawing.Size(672, 43)
        Me._std1VentHeatExchangeGroupBox.TabIndex = 28
        Me._std1VentHeatExchangeGroupBox.TabStop = False
        Me._std1VentHeatExchangeGroupBox.Text = "熱交換型換気設備"
        '
        '_std1VentHeatExchangeCheckBox
        '
        Me._std1VentHeatExchangeCheckBox.AutoSize = True
        Me._std1VentHeatExchangeCheckBox.Location = New System.Drawing.Point(22, 18)
        Me._std1VentHeatExchangeCheckBox.Margin = New System.Windows.Forms.Padding(15, 8, 3, 3)
        Me._std1VentHeatExchangeCheckBox.Name = "_std1VentHeatExchangeCheckBox"
        Me._std1VentHeatExchangeCheckBox.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std1VentHeatExchangeCheckBox.Size = New System.Drawing.Size(158, 16)
        Me._std1VentHeatExchangeCheckBox.TabIndex = 0
        Me._std1VentHeatExchangeCheckBox.Text = "Webプログラム出力票による"
        Me._std1VentHeatExchangeCheckBox.UseVisualStyleBackColor = True
        '
        '_std1CoolMethodGroupBox
        '
        Me._std1CoolMethodGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std1CoolMethodGroupBox.Controls.Add(Me._std1CoolMethodCheckBox)
        Me._std1CoolMethodGroupBox.Location = New System.Drawing.Point(15, 326)
        Me._std1CoolMethodGroupBox.Margin = New System.Windows.Forms.Padding(3, 4, 10, 3)
        Me._std1CoolMethodGroupBox.Name = "_std1CoolMethodGroupBox"
        Me._std1CoolMethodGroupBox.Size = New System.Drawing.Size(672, 43)
        Me._std1CoolMethodGroupBox.TabIndex = 28
        Me._std1CoolMethodGroupBox.TabStop = False
        Me._std1CoolMethodGroupBox.Text = "冷房方式"
        '
        '_std1CoolMethodCheckBox
        '
        Me._std1CoolMethodCheckBox.AutoSize = True
        Me._std1CoolMethodCheckBox.Location = New System.Drawing.Point(22, 18)
        Me._std1CoolMethodCheckBox.Margin = New System.Windows.Forms.Padding(15, 8, 3, 3)
        Me._std1CoolMethodCheckBox.Name = "_std1CoolMethodCheckBox"
        Me._std1CoolMethodCheckBox.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std1CoolMethodCheckBox.Size = New System.Drawing.Size(158, 16)
        Me._std1CoolMethodCheckBox.TabIndex = 0
        Me._std1CoolMethodCheckBox.Text = "Webプログラム出力票による"
        Me._std1CoolMethodCheckBox.UseVisualStyleBackColor = True
        '
        '_std1VentMethodGroupBox
        '
        Me._std1VentMethodGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std1VentMethodGroupBox.Controls.Add(Me._std1VentMethodCheckBox)
        Me._std1VentMethodGroupBox.Location = New System.Drawing.Point(15, 408)
        Me._std1VentMethodGroupBox.Margin = New System.Windows.Forms.Padding(3, 6, 10, 3)
        Me._std1VentMethodGroupBox.Name = "_std1VentMethodGroupBox"
        Me._std1VentMethodGroupBox.Size = New System.Drawing.Size(672, 43)
        Me._std1VentMethodGroupBox.TabIndex = 28
        Me._std1VentMethodGroupBox.TabStop = False
        Me._std1VentMethodGroupBox.Text = "換気設備方式"
        '
        '_std1VentMethodCheckBox
        '
        Me._std1VentMethodCheckBox.AutoSize = True
        Me._std1VentMethodCheckBox.Location = New System.Drawing.Point(22, 18)
        Me._std1VentMethodCheckBox.Margin = New System.Windows.Forms.Padding(15, 8, 3, 3)
        Me._std1VentMethodCheckBox.Name = "_std1VentMethodCheckBox"
        Me._std1VentMethodCheckBox.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std1VentMethodCheckBox.Size = New System.Drawing.Size(158, 16)
        Me._std1VentMethodCheckBox.TabIndex = 0
        Me._std1VentMethodCheckBox.Text = "Webプログラム出力票による"
        Me._std1VentMethodCheckBox.UseVisualStyleBackColor = True
        '
        '_std1HeatMethodGroupBox
        '
        Me._std1HeatMethodGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std1HeatMethodGroupBox.Controls.Add(Me._std1HeatMethodCheckBox)
        Me._std1HeatMethodGroupBox.Location = New System.Drawing.Point(15, 276)
        Me._std1HeatMethodGroupBox.Margin = New System.Windows.Forms.Padding(3, 6, 10, 3)
        Me._std1HeatMethodGroupBox.Name = "_std1HeatMethodGroupBox"
        Me._std1HeatMethodGroupBox.Size = New System.Drawing.Size(672, 43)
        Me._std1HeatMethodGroupBox.TabIndex = 28
        Me._std1HeatMethodGroupBox.TabStop = False
        Me._std1HeatMethodGroupBox.Text = "暖房方式"
        '
        '_std1HeatMethodCheckBox
        '
        Me._std1HeatMethodCheckBox.AutoSize = True
        Me._std1HeatMethodCheckBox.Location = New System.Drawing.Point(22, 18)
        Me._std1HeatMethodCheckBox.Margin = New System.Windows.Forms.Padding(15, 8, 3, 3)
        Me._std1HeatMethodCheckBox.Name = "_std1HeatMethodCheckBox"
        Me._std1HeatMethodCheckBox.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std1HeatMethodCheckBox.Size = New System.Drawing.Size(158, 16)
        Me._std1HeatMethodCheckBox.TabIndex = 0
        Me._std1HeatMethodCheckBox.Text = "Webプログラム出力票による"
        Me._std1HeatMethodCheckBox.UseVisualStyleBackColor = True
        '
        '_std1RoomAreaGroupBox
        '
        Me._std1RoomAreaGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std1RoomAreaGroupBox.Controls.Add(Me._std1RoomAreaCheckBox)
        Me._std1RoomAreaGroupBox.Location = New System.Drawing.Point(15, 195)
        Me._std1RoomAreaGroupBox.Margin = New System.Windows.Forms.Padding(3, 4, 10, 3)
        Me._std1RoomAreaGroupBox.Name = "_std1RoomAreaGroupBox"
        Me._std1RoomAreaGroupBox.Size = New System.Drawing.Size(672, 42)
        Me._std1RoomAreaGroupBox.TabIndex = 28
        Me._std1RoomAreaGroupBox.TabStop = False
        Me._std1RoomAreaGroupBox.Text = "断熱性能等"
        '
        '_std1RoomAreaCheckBox
        '
        Me._std1RoomAreaCheckBox.AutoSize = True
        Me._std1RoomAreaCheckBox.Location = New System.Drawing.Point(27, 18)
        Me._std1RoomAreaCheckBox.Margin = New System.Windows.Forms.Padding(19, 3, 3, 3)
        Me._std1RoomAreaCheckBox.Name = "_std1RoomAreaCheckBox"
        Me._std1RoomAreaCheckBox.Size = New System.Drawing.Size(153, 16)
        Me._std1RoomAreaCheckBox.TabIndex = 0
        Me._std1RoomAreaCheckBox.Text = "Webプログラム出力票による"
        Me._std1RoomAreaCheckBox.UseVisualStyleBackColor = True
        '
        '_dimensionGroupBox
        '
        Me._dimensionGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._dimensionGroupBox.Controls.Add(Me.Label6)
        Me._dimensionGroupBox.Controls.Add(Me._dimensionCheckBox3)
        Me._dimensionGroupBox.Controls.Add(Me.Label5)
        Me._dimensionGroupBox.Controls.Add(Me._dimensionCheckBox2)
        Me._dimensionGroupBox.Controls.Add(Me.Label4)
        Me._dimensionGroupBox.Controls.Add(Me._dimensionCheckBox1)
        Me._dimensionGroupBox.Location = New System.Drawing.Point(15, 10)
        Me._dimensionGroupBox.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me._dimensionGroupBox.Name = "_dimensionGroupBox"
        Me._dimensionGroupBox.Size = New System.Drawing.Size(672, 87)
        Me._dimensionGroupBox.TabIndex = 28
        Me._dimensionGroupBox.TabStop = False
        Me._dimensionGroupBox.Text = "居室および非居室の面積"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 64)
        Me.Label6.Margin = New System.Windows.Forms.Padding(12, 8, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 12)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "その他の居室の面積："
        '
        '_dimensionCheckBox3
        '
        Me._dimensionCheckBox3.AutoSize = True
        Me._dimensionCheckBox3.Location = New System.Drawing.Point(143, 63)
        Me._dimensionCheckBox3.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me._dimensionCheckBox3.Name = "_dimensionCheckBox3"
        Me._dimensionCheckBox3.Size = New System.Drawing.Size(153, 16)
        Me._dimensionCheckBox3.TabIndex = 0
        Me._dimensionCheckBox3.Text = "Webプログラム出力票による"
        Me._dimensionCheckBox3.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 42)
        Me.Label5.Margin = New System.Windows.Forms.Padding(12, 8, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(81, 12)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "主居室の面積："
        '
        '_dimensionCheckBox2
        '
        Me._dimensionCheckBox2.AutoSize = True
        Me._dimensionCheckBox2.Location = New System.Drawing.Point(143, 41)
        Me._dimensionCheckBox2.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me._dimensionCheckBox2.Name = "_dimensionCheckBox2"
        Me._dimensionCheckBox2.Size = New System.Drawing.Size(153, 16)
        Me._dimensionCheckBox2.TabIndex = 0
        Me._dimensionCheckBox2.Text = "Webプログラム出力票による"
        Me._dimensionCheckBox2.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 20)
        Me.Label4.Margin = New System.Windows.Forms.Padding(12, 5, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 12)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "床面積の合計："
        '
        '_dimensionCheckBox1
        '
        Me._dimensionCheckBox1.AutoSize = True
        Me._dimensionCheckBox1.Location = New System.Drawing.Point(143, 19)
        Me._dimensionCheckBox1.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me._dimensionCheckBox1.Name = "_dimensionCheckBox1"
        Me._dimensionCheckBox1.Size = New System.Drawing.Size(153, 16)
        Me._dimensionCheckBox1.TabIndex = 0
        Me._dimensionCheckBox1.Text = "Webプログラム出力票による"
        Me._dimensionCheckBox1.UseVisualStyleBackColor = True
        '
        '_headerLabel5
        '
        Me._headerLabel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel5.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel5.Location = New System.Drawing.Point(13, 380)
        Me._headerLabel5.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me._headerLabel5.Name = "_headerLabel5"
        Me._headerLabel5.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel5.Size = New System.Drawing.Size(673, 18)
        Me._headerLabel5.TabIndex = 25
        Me._headerLabel5.Text = "換気"
        '
        '_headerLabel4
        '
        Me._headerLabel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel4.Location = New System.Drawing.Point(13, 248)
        Me._headerLabel4.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me._headerLabel4.Name = "_headerLabel4"
        Me._headerLabel4.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel4.Size = New System.Drawing.Size(673, 18)
        Me._headerLabel4.TabIndex = 25
        Me._headerLabel4.Text = "暖冷房"
        '
        '_headerLabel3
        '
        Me._headerLabel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel3.Location = New System.Drawing.Point(14, 108)
        Me._headerLabel3.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me._headerLabel3.Name = "_headerLabel3"
        Me._headerLabel3.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel3.Size = New System.Drawing.Size(673, 18)
        Me._headerLabel3.TabIndex = 25
        Me._headerLabel3.Text = "外皮"
        '
        '_blockStandardPanel
        '
        Me._blockStandardPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockStandardPanel.Controls.Add(Me.GroupBox2)
        Me._blockStandardPanel.Controls.Add(Me._headerLabel2)
        Me._blockStandardPanel.Location = New System.Drawing.Point(0, 153)
        Me._blockStandardPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockStandardPanel.Name = "_blockStandardPanel"
        Me._blockStandardPanel.Size = New System.Drawing.Size(697, 180)
        Me._blockStandardPanel.TabIndex = 36
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me._buildingEvalutionCheckBox1)
        Me.GroupBox2.Controls.Add(Me._buildingEvalutionCheckBox3)
        Me.GroupBox2.Controls.Add(Me._newStandardCheckBox1)
        Me.GroupBox2.Controls.Add(Me._buildingEvalutionCheckBox2)
        Me.GroupBox2.Controls.Add(Me._newStandardCheckBox2)
        Me.GroupBox2.Location = New System.Drawing.Point(15, 38)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(672, 140)
        Me.GroupBox2.TabIndex = 71
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "適用する基準"
        '
        '_buildingEvalutionCheckBox1
        '
        Me._buildingEvalutionCheckBox1.AutoSize = True
        Me._buildingEvalutionCheckBox1.Location = New System.Drawing.Point(36, 42)
        Me._buildingEvalutionCheckBox1.Name = "_buildingEvalutionCheckBox1"
        Me._buildingEvalutionCheckBox1.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._buildingEvalutionCheckBox1.Size = New System.Drawing.Size(80, 16)
        Me._buildingEvalutionCheckBox1.TabIndex = 25
        Me._buildingEvalutionCheckBox1.Text = "住戸評価"
        Me._buildingEvalutionCheckBox1.UseVisualStyleBackColor = True
        '
        '_buildingEvalutionCheckBox3
        '
        Me._buildingEvalutionCheckBox3.AutoSize = True
        Me._buildingEvalutionCheckBox3.Location = New System.Drawing.Point(36, 86)
        Me._buildingEvalutionCheckBox3.Name = "_buildingEvalutionCheckBox3"
        Me._buildingEvalutionCheckBox3.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._buildingEvalutionCheckBox3.Size = New System.Drawing.Size(222, 16)
        Me._buildingEvalutionCheckBox3.TabIndex = 27
        Me._buildingEvalutionCheckBox3.Text = "住棟評価（単位住戸の合計＋共用部）"
        Me._buildingEvalutionCheckBox3.UseVisualStyleBackColor = True
        '
        '_newStandardCheckBox1
        '
        Me._newStandardCheckBox1.AutoSize = True
        Me._newStandardCheckBox1.Location = New System.Drawing.Point(22, 20)
        Me._newStandardCheckBox1.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._newStandardCheckBox1.Name = "_newStandardCheckBox1"
        Me._newStandardCheckBox1.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._newStandardCheckBox1.Size = New System.Drawing.Size(77, 16)
        Me._newStandardCheckBox1.TabIndex = 24
        Me._newStandardCheckBox1.Text = "性能基準"
        Me._newStandardCheckBox1.UseVisualStyleBackColor = True
        '
        '_buildingEvalutionCheckBox2
        '
        Me._buildingEvalutionCheckBox2.AutoSize = True
        Me._buildingEvalutionCheckBox2.Location = New System.Drawing.Point(36, 64)
        Me._buildingEvalutionCheckBox2.Name = "_buildingEvalutionCheckBox2"
        Me._buildingEvalutionCheckBox2.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._buildingEvalutionCheckBox2.Size = New System.Drawing.Size(174, 16)
        Me._buildingEvalutionCheckBox2.TabIndex = 26
        Me._buildingEvalutionCheckBox2.Text = "住棟評価（単位住戸の合計）"
        Me._buildingEvalutionCheckBox2.UseVisualStyleBackColor = True
        '
        '_newStandardCheckBox2
        '
        Me._newStandardCheckBox2.AutoSize = True
        Me._newStandardCheckBox2.Location = New System.Drawing.Point(21, 113)
        Me._newStandardCheckBox2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me._newStandardCheckBox2.Name = "_newStandardCheckBox2"
        Me._newStandardCheckBox2.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._newStandardCheckBox2.Size = New System.Drawing.Size(77, 16)
        Me._newStandardCheckBox2.TabIndex = 28
        Me._newStandardCheckBox2.Text = "仕様基準"
        Me._newStandardCheckBox2.UseVisualStyleBackColor = True
        '
        '_headerLabel2
        '
        Me._headerLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel2.Location = New System.Drawing.Point(13, 10)
        Me._headerLabel2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._headerLabel2.Name = "_headerLabel2"
        Me._headerLabel2.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel2.Size = New System.Drawing.Size(673, 18)
        Me._headerLabel2.TabIndex = 25
        Me._headerLabel2.Text = "基本的事項等"
        '
        '_blockCredentialPanel
        '
        Me._blockCredentialPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockCredentialPanel.Controls.Add(Me._credentialNumberTextBox)
        Me._blockCredentialPanel.Controls.Add(Me._headerLabel1)
        Me._blockCredentialPanel.Controls.Add(Me.Label11)
        Me._blockCredentialPanel.Controls.Add(Me._credentialPartCheckBox)
        Me._blockCredentialPanel.Controls.Add(Me._credentialCheckBox)
        Me._blockCredentialPanel.Controls.Add(Me._credentialMethodCheckBox3)
        Me._blockCredentialPanel.Controls.Add(Me._credentialMethodCheckBox2)
        Me._blockCredentialPanel.Controls.Add(Me.Label9)
        Me._blockCredentialPanel.Controls.Add(Me._credentialMethodCheckBox1)
        Me._blockCredentialPanel.Location = New System.Drawing.Point(0, 17)
        Me._blockCredentialPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockCredentialPanel.Name = "_blockCredentialPanel"
        Me._blockCredentialPanel.Size = New System.Drawing.Size(697, 130)
        Me._blockCredentialPanel.TabIndex = 1
        '
        '_credentialNumberTextBox
        '
        Me._credentialNumberTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._credentialNumberTextBox.Location = New System.Drawing.Point(107, 106)
        Me._credentialNumberTextBox.MaxLength = 30
        Me._credentialNumberTextBox.Name = "_credentialNumberTextBox"
        Me._credentialNumberTextBox.Size = New System.Drawing.Size(160, 19)
        Me._credentialNumberTextBox.TabIndex = 8
        '
        '_headerLabel1
        '
        Me._headerLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel1.Location = New System.Drawing.Point(13, 10)
        Me._headerLabel1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._headerLabel1.Name = "_headerLabel1"
        Me._headerLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel1.Size = New System.Drawing.Size(712, 18)
        Me._headerLabel1.TabIndex = 0
        Me._headerLabel1.Text = "認定書等"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(42, 84)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 12)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "認定方法："
        '
        '_credentialPartCheckBox
        '
        Me._credentialPartCheckBox.AutoSize = True
        Me._credentialPartCheckBox.Location = New System.Drawing.Point(26, 60)
        Me._credentialPartCheckBox.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._credentialPartCheckBox.Name = "_credentialPartCheckBox"
        Me._credentialPartCheckBox.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me._credentialPartCheckBox.Size = New System.Drawing.Size(238, 16)
        Me._credentialPartCheckBox.TabIndex = 2
        Me._credentialPartCheckBox.Text = "認定書等(長期優良)の活用(住宅の部分)"
        Me._credentialPartCheckBox.UseVisualStyleBackColor = True
        '
        '_credentialCheckBox
        '
        Me._credentialCheckBox.AutoSize = True
        Me._credentialCheckBox.Location = New System.Drawing.Point(26, 36)
        Me._credentialCheckBox.Margin = New System.Windows.Forms.Padding(26, 8, 3, 3)
        Me._credentialCheckBox.Name = "_credentialCheckBox"
        Me._credentialCheckBox.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me._credentialCheckBox.Size = New System.Drawing.Size(204, 16)
        Me._credentialCheckBox.TabIndex = 1
        Me._credentialCheckBox.Text = "認定書等(長期優良)の活用(住宅)"
        Me._credentialCheckBox.UseVisualStyleBackColor = True
        '
        '_credentialMethodCheckBox3
        '
        Me._credentialMethodCheckBox3.AutoSize = True
        Me._credentialMethodCheckBox3.Location = New System.Drawing.Point(275, 83)
        Me._credentialMethodCheckBox3.Name = "_credentialMethodCheckBox3"
        Me._credentialMethodCheckBox3.Size = New System.Drawing.Size(48, 16)
        Me._credentialMethodCheckBox3.TabIndex = 6
        Me._credentialMethodCheckBox3.Text = "特認"
        Me._credentialMethodCheckBox3.UseVisualStyleBackColor = True
        '
        '_credentialMethodCheckBox2
        '
        Me._credentialMethodCheckBox2.AutoSize = True
        Me._credentialMethodCheckBox2.Location = New System.Drawing.Point(197, 83)
        Me._credentialMethodCheckBox2.Name = "_credentialMethodCheckBox2"
        Me._credentialMethodCheckBox2.Size = New System.Drawing.Size(72, 16)
        Me._credentialMethodCheckBox2.TabIndex = 5
        Me._credentialMethodCheckBox2.Text = "型式認定"
        Me._credentialMethodCheckBox2.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(42, 109)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 12)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "認定番号："
        '
        '_credentialMethodCheckBox1
        '
        Me._credentialMethodCheckBox1.AutoSize = True
        Me._credentialMethodCheckBox1.Location = New System.Drawing.Point(107, 83)
        Me._credentialMethodCheckBox1.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me._credentialMethodCheckBox1.Name = "_credentialMethodCheckBox1"
        Me._credentialMethodCheckBox1.Size = New System.Drawing.Size(84, 16)
        Me._credentialMethodCheckBox1.TabIndex = 4
        Me._credentialMethodCheckBox1.Text = "製造者認証"
        Me._credentialMethodCheckBox1.UseVisualStyleBackColor = True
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
        Me._displayItemHeaderLabel1.Size = New System.Drawing.Size(697, 18)
        Me._displayItemHeaderLabel1.TabIndex = 0
        Me._displayItemHeaderLabel1.Text = "5-2 一次エネルギー消費量等級"
        '
        '_descriptionPanel
        '
        Me._descriptionPanel.Controls.Add(Me._descriptionGroupBox3)
        Me._descriptionPanel.Controls.Add(Me._descriptionGroupBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionGroupBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionHeaderLabel)
        Me._descriptionPanel.Location = New System.Drawing.Point(705, 7)
        Me._descriptionPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._descriptionPanel.Name = "_descriptionPanel"
        Me._descriptionPanel.Size = New System.Drawing.Size(201, 402)
        Me._descriptionPanel.TabIndex = 1
        '
        '_descriptionGroupBox3
        '
        Me._descriptionGroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._descriptionGroupBox3.Controls.Add(Me._descriptionCheckBox10)
        Me._descriptionGroupBox3.Controls.Add(Me._descriptionCheckBox11)
        Me._descriptionGroupBox3.Controls.Add(Me._descriptionCheckBox7)
        Me._descriptionGroupBox3.Controls.Add(Me._descriptionCheckBox8)
        Me._descriptionGroupBox3.Controls.Add(Me._descriptionCheckBox9)
        Me._descriptionGroupBox3.Controls.Add(Me._descriptionLabel8)
        Me._descriptionGroupBox3.Controls.Add(Me._descriptionTextBox4)
        Me._descriptionGroupBox3.Controls.Add(Me._descriptionLabel7)
        Me._descriptionGroupBox3.Controls.Add(Me._descriptionTextBox5)
        Me._descriptionGroupBox3.Controls.Add(Me._descriptionLabel6)
        Me._descriptionGroupBox3.Location = New System.Drawing.Point(3, 259)
        Me._descriptionGroupBox3.Name = "_descriptionGroupBox3"
        Me._descriptionGroupBox3.Size = New System.Drawing.Size(195, 141)
        Me._descriptionGroupBox3.TabIndex = 3
        Me._descriptionGroupBox3.TabStop = False
        Me._descriptionGroupBox3.Text = "その他"
        '
        '_descriptionCheckBox10
        '
        Me._descriptionCheckBox10.AutoSize = True
        Me._descriptionCheckBox10.Location = New System.Drawing.Point(90, 42)
        Me._descriptionCheckBox10.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox10.Name = "_descriptionCheckBox10"
        Me._descriptionCheckBox10.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox10.TabIndex = 3
        Me._descriptionCheckBox10.Text = "機器表"
        Me._descriptionCheckBox10.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox11
        '
        Me._descriptionCheckBox11.AutoSize = True
        Me._descriptionCheckBox11.Location = New System.Drawing.Point(15, 64)
        Me._descriptionCheckBox11.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox11.Name = "_descriptionCheckBox11"
        Me._descriptionCheckBox11.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox11.TabIndex = 4
        Me._descriptionCheckBox11.Text = "系統図"
        Me._descriptionCheckBox11.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox7
        '
        Me._descriptionCheckBox7.AutoSize = True
        Me._descriptionCheckBox7.Location = New System.Drawing.Point(15, 20)
        Me._descriptionCheckBox7.Margin = New System.Windows.Forms.Padding(12, 5, 3, 3)
        Me._descriptionCheckBox7.Name = "_descriptionCheckBox7"
        Me._descriptionCheckBox7.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox7.TabIndex = 0
        Me._descriptionCheckBox7.Text = "仕上表"
        Me._descriptionCheckBox7.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox8
        '
        Me._descriptionCheckBox8.AutoSize = True
        Me._descriptionCheckBox8.Location = New System.Drawing.Point(90, 20)
        Me._descriptionCheckBox8.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox8.Name = "_descriptionCheckBox8"
        Me._descriptionCheckBox8.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox8.TabIndex = 1
        Me._descriptionCheckBox8.Text = "仕様書"
        Me._descriptionCheckBox8.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox9
        '
        Me._descriptionCheckBox9.AutoSize = True
        Me._descriptionCheckBox9.Location = New System.Drawing.Point(15, 42)
        Me._descriptionCheckBox9.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox9.Name = "_descriptionCheckBox9"
        Me._descriptionCheckBox9.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox9.TabIndex = 2
        Me._descriptionCheckBox9.Text = "平面図"
        Me._descriptionCheckBox9.UseVisualStyleBackColor = True
        '
        '_descriptionLabel8
        '
        Me._descriptionLabel8.AutoSize = True
        Me._descriptionLabel8.Location = New System.Drawing.Point(60, 114)
        Me._descriptionLabel8.Name = "_descriptionLabel8"
        Me._descriptionLabel8.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel8.TabIndex = 8
        Me._descriptionLabel8.Text = "2."
        '
        '_descriptionTextBox4
        '
        Me._descriptionTextBox4.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox4.Location = New System.Drawing.Point(76, 86)
        Me._descriptionTextBox4.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox4.Name = "_descriptionTextBox4"
        Me._descriptionTextBox4.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox4.TabIndex = 7
        '
        '_descriptionLabel7
        '
        Me._descriptionLabel7.AutoSize = True
        Me._descriptionLabel7.Location = New System.Drawing.Point(60, 89)
        Me._descriptionLabel7.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._descriptionLabel7.Name = "_descriptionLabel7"
        Me._descriptionLabel7.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel7.TabIndex = 6
        Me._descriptionLabel7.Text = "1."
        '
        '_descriptionTextBox5
        '
        Me._descriptionTextBox5.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox5.Location = New System.Drawing.Point(76, 111)
        Me._descriptionTextBox5.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox5.Name = "_descriptionTextBox5"
        Me._descriptionTextBox5.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox5.TabIndex = 9
        '
        '_descriptionLabel6
        '
        Me._descriptionLabel6.AutoSize = True
        Me._descriptionLabel6.Location = New System.Drawing.Point(9, 89)
        Me._descriptionLabel6.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._descriptionLabel6.Name = "_descriptionLabel6"
        Me._descriptionLabel6.Size = New System.Drawing.Size(36, 12)
        Me._descriptionLabel6.TabIndex = 5
        Me._descriptionLabel6.Text = "その他"
        '
        '_descriptionGroupBox2
        '
        Me._descriptionGroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._descriptionGroupBox2.Controls.Add(Me._descriptionCheckBox4)
        Me._descriptionGroupBox2.Controls.Add(Me._descriptionCheckBox5)
        Me._descriptionGroupBox2.Controls.Add(Me._descriptionCheckBox6)
        Me._descriptionGroupBox2.Controls.Add(Me._descriptionTextBox3)
        Me._descriptionGroupBox2.Controls.Add(Me._descriptionLabel5)
        Me._descriptionGroupBox2.Controls.Add(Me._descriptionLabel4)
        Me._descriptionGroupBox2.Location = New System.Drawing.Point(3, 159)
        Me._descriptionGroupBox2.Name = "_descriptionGroupBox2"
        Me._descriptionGroupBox2.Size = New System.Drawing.Size(195, 94)
        Me._descriptionGroupBox2.TabIndex = 2
        Me._descriptionGroupBox2.TabStop = False
        Me._descriptionGroupBox2.Text = "外皮"
        '
        '_descriptionCheckBox4
        '
        Me._descriptionCheckBox4.AutoSize = True
        Me._descriptionCheckBox4.Location = New System.Drawing.Point(15, 20)
        Me._descriptionCheckBox4.Margin = New System.Windows.Forms.Padding(12, 5, 3, 3)
        Me._descriptionCheckBox4.Name = "_descriptionCheckBox4"
        Me._descriptionCheckBox4.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox4.TabIndex = 0
        Me._descriptionCheckBox4.Text = "仕上表"
        Me._descriptionCheckBox4.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox5
        '
        Me._descriptionCheckBox5.AutoSize = True
        Me._descriptionCheckBox5.Location = New System.Drawing.Point(90, 20)
        Me._descriptionCheckBox5.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox5.Name = "_descriptionCheckBox5"
        Me._descriptionCheckBox5.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox5.TabIndex = 1
        Me._descriptionCheckBox5.Text = "仕様書"
        Me._descriptionCheckBox5.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox6
        '
        Me._descriptionCheckBox6.AutoSize = True
        Me._descriptionCheckBox6.Location = New System.Drawing.Point(15, 42)
        Me._descriptionCheckBox6.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox6.Name = "_descriptionCheckBox6"
        Me._descriptionCheckBox6.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox6.TabIndex = 2
        Me._descriptionCheckBox6.Text = "平面図"
        Me._descriptionCheckBox6.UseVisualStyleBackColor = True
        '
        '_descriptionTextBox3
        '
        Me._descriptionTextBox3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox3.Location = New System.Drawing.Point(76, 64)
        Me._descriptionTextBox3.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox3.Name = "_descriptionTextBox3"
        Me._descriptionTextBox3.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox3.TabIndex = 5
        '
        '_descriptionLabel5
        '
        Me._descriptionLabel5.AutoSize = True
        Me._descriptionLabel5.Location = New System.Drawing.Point(60, 67)
        Me._descriptionLabel5.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._descriptionLabel5.Name = "_descriptionLabel5"
        Me._descriptionLabel5.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel5.TabIndex = 4
        Me._descriptionLabel5.Text = "1."
        '
        '_descriptionLabel4
        '
        Me._descriptionLabel4.AutoSize = True
        Me._descriptionLabel4.Location = New System.Drawing.Point(9, 67)
        Me._descriptionLabel4.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._descriptionLabel4.Name = "_descriptionLabel4"
        Me._descriptionLabel4.Size = New System.Drawing.Size(36, 12)
        Me._descriptionLabel4.TabIndex = 3
        Me._descriptionLabel4.Text = "その他"
        '
        '_descriptionGroupBox1
        '
        Me._descriptionGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._descriptionGroupBox1.Controls.Add(Me._descriptionCheckBox1)
        Me._descriptionGroupBox1.Controls.Add(Me._descriptionCheckBox2)
        Me._descriptionGroupBox1.Controls.Add(Me._descriptionCheckBox3)
        Me._descriptionGroupBox1.Controls.Add(Me._descriptionLabel3)
        Me._descriptionGroupBox1.Controls.Add(Me._descriptionTextBox1)
        Me._descriptionGroupBox1.Controls.Add(Me._descriptionLabel2)
        Me._descriptionGroupBox1.Controls.Add(Me._descriptionTextBox2)
        Me._descriptionGroupBox1.Controls.Add(Me._descriptionLabel1)
        Me._descriptionGroupBox1.Location = New System.Drawing.Point(3, 34)
        Me._descriptionGroupBox1.Name = "_descriptionGroupBox1"
        Me._descriptionGroupBox1.Size = New System.Drawing.Size(195, 119)
        Me._descriptionGroupBox1.TabIndex = 1
        Me._descriptionGroupBox1.TabStop = False
        Me._descriptionGroupBox1.Text = "基本的事項等"
        '
        '_descriptionCheckBox1
        '
        Me._descriptionCheckBox1.AutoSize = True
        Me._descriptionCheckBox1.Location = New System.Drawing.Point(15, 20)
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
        Me._descriptionCheckBox2.Location = New System.Drawing.Point(90, 20)
        Me._descriptionCheckBox2.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox2.Name = "_descriptionCheckBox2"
        Me._descriptionCheckBox2.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox2.TabIndex = 1
        Me._descriptionCheckBox2.Text = "仕様書"
        Me._descriptionCheckBox2.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox3
        '
        Me._descriptionCheckBox3.AutoSize = True
        Me._descriptionCheckBox3.Location = New System.Drawing.Point(15, 42)
        Me._descriptionCheckBox3.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox3.Name = "_descriptionCheckBox3"
        Me._descriptionCheckBox3.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox3.TabIndex = 2
        Me._descriptionCheckBox3.Text = "面積表"
        Me._descriptionCheckBox3.UseVisualStyleBackColor = True
        '
        '_descriptionLabel3
        '
        Me._descriptionLabel3.AutoSize = True
        Me._descriptionLabel3.Location = New System.Drawing.Point(60, 92)
        Me._descriptionLabel3.Name = "_descriptionLabel3"
        Me._descriptionLabel3.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel3.TabIndex = 6
        Me._descriptionLabel3.Text = "2."
        '
        '_descriptionTextBox1
        '
        Me._descriptionTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox1.Location = New System.Drawing.Point(76, 64)
        Me._descriptionTextBox1.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox1.Name = "_descriptionTextBox1"
        Me._descriptionTextBox1.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox1.TabIndex = 5
        '
        '_descriptionLabel2
        '
        Me._descriptionLabel2.AutoSize = True
        Me._descriptionLabel2.Location = New System.Drawing.Point(60, 67)
        Me._descriptionLabel2.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._descriptionLabel2.Name = "_descriptionLabel2"
        Me._descriptionLabel2.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel2.TabIndex = 4
        Me._descriptionLabel2.Text = "1."
        '
        '_descriptionTextBox2
        '
        Me._descriptionTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox2.Location = New System.Drawing.Point(76, 89)
        Me._descriptionTextBox2.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox2.Name = "_descriptionTextBox2"
        Me._descriptionTextBox2.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox2.TabIndex = 7
        '
        '_descriptionLabel1
        '
        Me._descriptionLabel1.AutoSize = True
        Me._descriptionLabel1.Location = New System.Drawing.Point(9, 67)
        Me._descriptionLabel1.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._descriptionLabel1.Name = "_descriptionLabel1"
        Me._descriptionLabel1.Size = New System.Drawing.Size(36, 12)
        Me._descriptionLabel1.TabIndex = 3
        Me._descriptionLabel1.Text = "その他"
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
        'LongTermEcoPrimaryEnergy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(942, 747)
        Me.Controls.Add(Me._descriptionPanel)
        Me.Controls.Add(Me._workAreaPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "LongTermEcoPrimaryEnergy"
        Me.Text = "LongTermEcoPrimaryEnergy"
        Me._workAreaPanel.ResumeLayout(False)
        Me._blockStd1Panel3.ResumeLayout(False)
        Me._std1AirconGroupBox.ResumeLayout(False)
        Me._std1AirconGroupBox.PerformLayout()
        Me._std1VentilationGroupBox.ResumeLayout(False)
        Me._std1VentilationGroupBox.PerformLayout()
        Me._std1IlluminationGroupBox.ResumeLayout(False)
        Me._std1IlluminationGroupBox.PerformLayout()
        Me._std1EfficientEnergyGroupBox.ResumeLayout(False)
        Me._std1EfficientEnergyGroupBox.PerformLayout()
        Me._std1HotWaterSupplyGroupBox.ResumeLayout(False)
        Me._std1HotWaterSupplyGroupBox.PerformLayout()
        Me._std1ElevatorGroupBox.ResumeLayout(False)
        Me._std1ElevatorGroupBox.PerformLayout()
        Me._blockStd2Panel1.ResumeLayout(False)
        Me._std2OuterWallGroupBox.ResumeLayout(False)
        Me._std2OuterWallGroupBox.PerformLayout()
        Me._blockStd1Panel2.ResumeLayout(False)
        Me._std1HotWaterSourceGroupBox.ResumeLayout(False)
        Me._std1HotWaterSourceGroupBox.PerformLayout()
        Me._std1HotWaterPipeGroupBox.ResumeLayout(False)
        Me._std1HotWaterPipeGroupBox.PerformLayout()
        Me._std1SolarPowerGroupBox.ResumeLayout(False)
        Me._std1SolarPowerGroupBox.PerformLayout()
        Me._std1HotWaterTapGroupBox.ResumeLayout(False)
        Me._std1HotWaterTapGroupBox.PerformLayout()
        Me._std1LightingGroupBox.ResumeLayout(False)
        Me._std1LightingGroupBox.PerformLayout()
        Me._std1HotWaterBathtubGroupBox.ResumeLayout(False)
        Me._std1HotWaterBathtubGroupBox.PerformLayout()
        Me._std1CoGenerationGroupBox.ResumeLayout(False)
        Me._std1CoGenerationGroupBox.PerformLayout()
        Me._std1HotWaterSolarGroupBox.ResumeLayout(False)
        Me._std1HotWaterSolarGroupBox.PerformLayout()
        Me._blockStd1Panel1.ResumeLayout(False)
        Me._std1OuterWallGroupBox.ResumeLayout(False)
        Me._std1OuterWallGroupBox.PerformLayout()
        Me._std1VentHeatExchangeGroupBox.ResumeLayout(False)
        Me._std1VentHeatExchangeGroupBox.PerformLayout()
        Me._std1CoolMethodGroupBox.ResumeLayout(False)
        Me._std1CoolMethodGroupBox.PerformLayout()
        Me._std1VentMethodGroupBox.ResumeLayout(False)
        Me._std1VentMethodGroupBox.PerformLayout()
        Me._std1HeatMethodGroupBox.ResumeLayout(False)
        Me._std1HeatMethodGroupBox.PerformLayout()
        Me._std1RoomAreaGroupBox.ResumeLayout(False)
        Me._std1RoomAreaGroupBox.PerformLayout()
        Me._dimensionGroupBox.ResumeLayout(False)
        Me._dimensionGroupBox.PerformLayout()
        Me._blockStandardPanel.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me._blockCredentialPanel.ResumeLayout(False)
        Me._blockCredentialPanel.PerformLayout()
        Me._descriptionPanel.ResumeLayout(False)
        Me._descriptionGroupBox3.ResumeLayout(False)
        Me._descriptionGroupBox3.PerformLayout()
        Me._descriptionGroupBox2.ResumeLayout(False)
        Me._descriptionGroupBox2.PerformLayout()
        Me._descriptionGroupBox1.ResumeLayout(False)
        Me._descriptionGroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
