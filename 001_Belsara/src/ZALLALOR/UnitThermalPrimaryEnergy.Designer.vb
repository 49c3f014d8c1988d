Namespace ZALLALOR
Partial Public Class UnitThermalPrimaryEnergy
    Inherits ZALLALOR.UnitWorkPageFormBase

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._workAreaPanel = New System.Windows.Forms.Panel
        Me._blockStandardPanel = New System.Windows.Forms.Panel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me._newStandardCheckBox1 = New System.Windows.Forms.CheckBox
        Me._showPrimaryEnergyCheckBox = New System.Windows.Forms.CheckBox
        Me._newStandardCheckBox2 = New System.Windows.Forms.CheckBox
        Me._primaryEnergyLabel = New System.Windows.Forms.Label
        Me._primaryEnergyTextBox = New System.Windows.Forms.TextBox
        Me._headerLabel2 = New System.Windows.Forms.Label
        Me._blockRankPanel = New System.Windows.Forms.Panel
        Me._rankGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox
        Me._blockAreaPanel = New System.Windows.Forms.Panel
        Me._areaGroupBox = New System.Windows.Forms.GroupBox
        Me._referZoneAreaButton = New System.Windows.Forms.Button
        Me._areaCheckBox8 = New System.Windows.Forms.CheckBox
        Me._areaCheckBox7 = New System.Windows.Forms.CheckBox
        Me._areaCheckBox6 = New System.Windows.Forms.CheckBox
        Me._areaCheckBox5 = New System.Windows.Forms.CheckBox
        Me._areaCheckBox4 = New System.Windows.Forms.CheckBox
        Me._areaCheckBox3 = New System.Windows.Forms.CheckBox
        Me._areaCheckBox2 = New System.Windows.Forms.CheckBox
        Me._areaCheckBox1 = New System.Windows.Forms.CheckBox
        Me._descriptionPanel = New System.Windows.Forms.Panel
        Me._descriptionLabel3 = New System.Windows.Forms.Label
        Me._descriptionLabel2 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me._descriptionLabel1 = New System.Windows.Forms.Label
        Me._descriptionTextBox3 = New System.Windows.Forms.TextBox
        Me._descriptionTextBox2 = New System.Windows.Forms.TextBox
        Me._descriptionTextBox1 = New System.Windows.Forms.TextBox
        Me._descriptionCheckBox8 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox7 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox4 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox6 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox3 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox5 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox2 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox1 = New System.Windows.Forms.CheckBox
        Me._descriptionHeaderLabel = New System.Windows.Forms.Label
        Me._blockStd1Panel1 = New System.Windows.Forms.Panel
        Me._std1OuterWallGroupBox = New System.Windows.Forms.GroupBox
        Me._std1SolarGroupBox = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me._std1SolarCheckBox2 = New System.Windows.Forms.CheckBox
        Me.Label12 = New System.Windows.Forms.Label
        Me._std1SolarCheckBox1 = New System.Windows.Forms.CheckBox
        Me._std1HeatStorageGroupBox = New System.Windows.Forms.GroupBox
        Me._std1HeatStorageCheckBox = New System.Windows.Forms.CheckBox
        Me._std1WindGroupBox = New System.Windows.Forms.GroupBox
        Me._std1WindCheckBox = New System.Windows.Forms.CheckBox
        Me._std1OuterWallCheckBox2 = New System.Windows.Forms.CheckBox
        Me._std1OuterWallCheckBox1 = New System.Windows.Forms.CheckBox
        Me._std1VentHeatExchangeGroupBox = New System.Windows.Forms.GroupBox
        Me._std1VentHeatExchangeCheckBox = New System.Windows.Forms.CheckBox
        Me._std1CoolMethodGroupBox = New System.Windows.Forms.GroupBox
        Me._std1CoolMethodCheckBox = New System.Windows.Forms.CheckBox
        Me._std1VentMethodGroupBox = New System.Windows.Forms.GroupBox
        Me._std1VentMethodCheckBox = New System.Windows.Forms.CheckBox
        Me._std1HeatMethodGroupBox = New System.Windows.Forms.GroupBox
        Me._std1HeatMethodCheckBox = New System.Windows.Forms.CheckBox
        Me._std1RoomAreaGroupBox = New System.Windows.Forms.GroupBox
        Me._std1RoomAreaCheckBox = New System.Windows.Forms.CheckBox
        Me._dimensionGroupBox = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me._dimensionCheckBox3 = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me._dimensionCheckBox2 = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me._dimensionCheckBox1 = New System.Windows.Forms.CheckBox
        Me._headerLabel5 = New System.Windows.Forms.Label
        Me._headerLabel4 = New System.Windows.Forms.Label
        Me._headerLabel3 = New System.Windows.Forms.Label
        Me._blockCredentialPanel = New System.Windows.Forms.Panel
        Me._credentialNumberTextBox = New System.Windows.Forms.TextBox
        Me._headerLabel1 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me._credentialPartCheckBox = New System.Windows.Forms.CheckBox
        Me._credentialCheckBox = New System.Windows.Forms.CheckBox
        Me._credentialMethodCheckBox3 = New System.Windows.Forms.CheckBox
        Me._credentialMethodCheckBox2 = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me._credentialMethodCheckBox1 = New System.Windows.Forms.CheckBox
        Me._std1HotWaterSourceGroupBox = New System.Windows.Forms.GroupBox
        Me._std1HotWaterSourceCheckBox = New System.Windows.Forms.CheckBox
        Me._headerLabel6 = New System.Windows.Forms.Label
        Me._std1HotWaterBathGroupBox = New System.Windows.Forms.GroupBox
        Me._std1HotWaterBathCheckBox = New System.Windows.Forms.CheckBox
        Me._std1HotWaterPipeGroupBox = New System.Windows.Forms.GroupBox
        Me._std1HotWaterPipeCheckBox = New System.Windows.Forms.CheckBox
        Me._std1HotWaterTapGroupBox = New System.Windows.Forms.GroupBox
        Me._std1HotWaterTapCheckBox = New System.Windows.Forms.CheckBox
        Me._std1HotWaterBathtubGroupBox = New System.Windows.Forms.GroupBox
        Me._std1HotWaterBathtubCheckBox = New System.Windows.Forms.CheckBox
        Me._std1HotWaterSolarGroupBox = New System.Windows.Forms.GroupBox
        Me._std1HotWaterSolarCheckBox = New System.Windows.Forms.CheckBox
        Me._headerLabel7 = New System.Windows.Forms.Label
        Me._std1LightingGroupBox = New System.Windows.Forms.GroupBox
        Me._std1LightingCheckBox = New System.Windows.Forms.CheckBox
        Me._headerLabel8 = New System.Windows.Forms.Label
        Me._std1SolarPowerGroupBox = New System.Windows.Forms.GroupBox
        Me._std1SolarPowerCheckBox = New System.Windows.Forms.CheckBox
        Me._std1CoGenerationGroupBox = New System.Windows.Forms.GroupBox
        Me._std1CoGenerationCheckBox = New System.Windows.Forms.CheckBox
        Me._blockStd1Panel2 = New System.Windows.Forms.Panel
        Me._dummyTabControl = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me._blockStd2Panel = New System.Windows.Forms.Panel
        Me._headerLabel13 = New System.Windows.Forms.Label
        Me._std2LightingGroupBox = New System.Windows.Forms.GroupBox
        Me._std2LightingCheckBox = New System.Windows.Forms.CheckBox
        Me._headerLabel12 = New System.Windows.Forms.Label
        Me._std2StandardGroupBox = New System.Windows.Forms.GroupBox
        Me._std2StandardCheckBox3 = New System.Windows.Forms.CheckBox
        Me._std2StandardCheckBox2 = New System.Windows.Forms.CheckBox
        Me._std2StandardCheckBox1 = New System.Windows.Forms.CheckBox
        Me._std2VentHeatExchangeGroupBox = New System.Windows.Forms.GroupBox
        Me._std2VentHeatExchangeCheckBox = New System.Windows.Forms.CheckBox
        Me._std2HotWaterCoolingGroupBox = New System.Windows.Forms.GroupBox
        Me._std2HotWaterCoolingCheckBox2 = New System.Windows.Forms.CheckBox
        Me._std2HotWaterCoolingCheckBox1 = New System.Windows.Forms.CheckBox
        Me._std2CoolingMethodGroupBox = New System.Windows.Forms.GroupBox
        Me._std2CoolingMethodCheckBox2 = New System.Windows.Forms.CheckBox
        Me._std2CoolingMethodCheckBox1 = New System.Windows.Forms.CheckBox
        Me._std2VentMethodGroupBox = New System.Windows.Forms.GroupBox
        Me._std2VentMethodCheckBox = New System.Windows.Forms.CheckBox
        Me._std2HeatingMethodGroupBox = New System.Windows.Forms.GroupBox
        Me._std2HeatingMethodCheckBox5 = New System.Windows.Forms.CheckBox
        Me._std2HeatingMethodCheckBox4 = New System.Windows.Forms.CheckBox
        Me._std2HeatingMethodCheckBox3 = New System.Windows.Forms.CheckBox
        Me._std2HeatingMethodCheckBox2 = New System.Windows.Forms.CheckBox
        Me._std2HeatingMethodCheckBox1 = New System.Windows.Forms.CheckBox
        Me._headerLabel11 = New System.Windows.Forms.Label
        Me._headerLabel10 = New System.Windows.Forms.Label
        Me._headerLabel9 = New System.Windows.Forms.Label
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me._blockStd2Panel2 = New System.Windows.Forms.Panel
        Me._std2Standard2GroupBox = New System.Windows.Forms.GroupBox
        Me._std2Standard2CheckBox1 = New System.Windows.Forms.CheckBox
        Me._headerLabel14 = New System.Windows.Forms.Label
        Me._std2Standard2CheckBox2 = New System.Windows.Forms.CheckBox
        Me._blockStandardPanel.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me._blockRankPanel.SuspendLayout()
        Me._blockAreaPanel.SuspendLayout()
        Me._areaGroupBox.SuspendLayout()
        Me._descriptionPanel.SuspendLayout()
        Me._blockStd1Panel1.SuspendLayout()
        Me._std1OuterWallGroupBox.SuspendLayout()
        Me._std1SolarGroupBox.SuspendLayout()
        Me._std1HeatStorageGroupBox.SuspendLayout()
        Me._std1WindGroupBox.SuspendLayout()
        Me._std1VentHeatExchangeGroupBox.SuspendLayout()
        Me._std1CoolMethodGroupBox.SuspendLayout()
        Me._std1VentMethodGroupBox.SuspendLayout()
        Me._std1HeatMethodGroupBox.SuspendLayout()
        Me._std1RoomAreaGroupBox.SuspendLayout()
        Me._dimensionGroupBox.SuspendLayout()
        Me._blockCredentialPanel.SuspendLayout()
        Me._std1HotWaterSourceGroupBox.SuspendLayout()
        Me._std1HotWaterBathGroupBox.SuspendLayout()
        Me._std1HotWaterPipeGroupBox.SuspendLayout()
        Me._std1HotWaterTapGroupBox.SuspendLayout()
        Me._std1HotWaterBathtubGroupBox.SuspendLayout()
        Me._std1HotWaterSolarGroupBox.SuspendLayout()
        Me._std1LightingGroupBox.SuspendLayout()
        Me._std1SolarPowerGroupBox.SuspendLayout()
        Me._std1CoGenerationGroupBox.SuspendLayout()
        Me._blockStd1Panel2.SuspendLayout()
        Me._dummyTabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me._blockStd2Panel.SuspendLayout()
        Me._std2LightingGroupBox.SuspendLayout()
        Me._std2StandardGroupBox.SuspendLayout()
        Me._std2VentHeatExchangeGroupBox.SuspendLayout()
        Me._std2HotWaterCoolingGroupBox.SuspendLayout()
        Me._std2CoolingMethodGroupBox.SuspendLayout()
        Me._std2VentMethodGroupBox.SuspendLayout()
        Me._std2HeatingMethodGroupBox.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me._blockStd2Panel2.SuspendLayout()
        Me._std2Standard2GroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.Location = New System.Drawing.Point(12, 12)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(536, 49)
        Me._workAreaPanel.TabIndex = 1
        '
        '_blockStandardPanel
        '
        Me._blockStandardPanel.Controls.Add(Me.GroupBox2)
        Me._blockStandardPanel.Controls.Add(Me._headerLabel2)
        Me._blockStandardPanel.Location = New System.Drawing.Point(10, 12)
        Me._blockStandardPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockStandardPanel.Name = "_blockStandardPanel"
        Me._blockStandardPanel.Size = New System.Drawing.Size(536, 136)
        Me._blockStandardPanel.TabIndex = 35
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me._newStandardCheckBox1)
        Me.GroupBox2.Controls.Add(Me._showPrimaryEnergyCheckBox)
        Me.GroupBox2.Controls.Add(Me._newStandardCheckBox2)
        Me.GroupBox2.Controls.Add(Me._primaryEnergyLabel)
        Me.GroupBox2.Controls.Add(Me._primaryEnergyTextBox)
        Me.GroupBox2.Location = New System.Drawing.Point(15, 38)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 10, 10, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(511, 96)
        Me.GroupBox2.TabIndex = 71
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "適用する基準"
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
        '_showPrimaryEnergyCheckBox
        '
        Me._showPrimaryEnergyCheckBox.AutoSize = True
        Me._showPrimaryEnergyCheckBox.Location = New System.Drawing.Point(36, 42)
        Me._showPrimaryEnergyCheckBox.Name = "_showPrimaryEnergyCheckBox"
        Me._showPrimaryEnergyCheckBox.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._showPrimaryEnergyCheckBox.Size = New System.Drawing.Size(260, 16)
        Me._showPrimaryEnergyCheckBox.TabIndex = 70
        Me._showPrimaryEnergyCheckBox.Text = "一次エネルギー消費量の値を評価書に表示する"
        Me._showPrimaryEnergyCheckBox.UseVisualStyleBackColor = True
        '
        '_newStandardCheckBox2
        '
        Me._newStandardCheckBox2.AutoSize = True
        Me._newStandardCheckBox2.Location = New System.Drawing.Point(21, 69)
        Me._newStandardCheckBox2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me._newStandardCheckBox2.Name = "_newStandardCheckBox2"
        Me._newStandardCheckBox2.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._newStandardCheckBox2.Size = New System.Drawing.Size(140, 16)
        Me._newStandardCheckBox2.TabIndex = 24
        Me._newStandardCheckBox2.Text = "仕様基準（等級4のみ）"
        Me._newStandardCheckBox2.UseVisualStyleBackColor = True
        '
        '_primaryEnergyLabel
        '
        Me._primaryEnergyLabel.AutoSize = True
        Me._primaryEnergyLabel.Location = New System.Drawing.Point(368, 43)
        Me._primaryEnergyLabel.Name = "_primaryEnergyLabel"
        Me._primaryEnergyLabel.Size = New System.Drawing.Size(65, 12)
        Me._primaryEnergyLabel.TabIndex = 27
        Me._primaryEnergyLabel.Text = "MJ/(㎡・年)"
        '
        '_primaryEnergyTextBox
        '
        Me._primaryEnergyTextBox.Location = New System.Drawing.Point(302, 40)
        Me._primaryEnergyTextBox.Name = "_primaryEnergyTextBox"
        Me._primaryEnergyTextBox.Size = New System.Drawing.Size(60, 19)
        Me._primaryEnergyTextBox.TabIndex = 26
        '
        '_headerLabel2
        '
        Me._headerLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel2.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel2.Location = New System.Drawing.Point(13, 10)
        Me._headerLabel2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._headerLabel2.Name = "_headerLabel2"
        Me._headerLabel2.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel2.Size = New System.Drawing.Size(512, 18)
        Me._headerLabel2.TabIndex = 25
        Me._headerLabel2.Text = "基本的事項等"
        '
        '_blockRankPanel
        '
        Me._blockRankPanel.Controls.Add(Me._rankGroupCheckBox)
        Me._blockRankPanel.Location = New System.Drawing.Point(10, 12)
        Me._blockRankPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockRankPanel.Name = "_blockRankPanel"
        Me._blockRankPanel.Size = New System.Drawing.Size(536, 63)
        Me._blockRankPanel.TabIndex = 33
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
        Me._rankGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.ByColumn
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
        Me._rankGroupCheckBox.Size = New System.Drawing.Size(511, 52)
        Me._rankGroupCheckBox.TabIndex = 21
        Me._rankGroupCheckBox.Updatable = True
        '
        '_blockAreaPanel
        '
        Me._blockAreaPanel.Controls.Add(Me._areaGroupBox)
        Me._blockAreaPanel.Location = New System.Drawing.Point(10, 12)
        Me._blockAreaPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockAreaPanel.Name = "_blockAreaPanel"
        Me._blockAreaPanel.Size = New System.Drawing.Size(536, 76)
        Me._blockAreaPanel.TabIndex = 34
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
        Me._areaGroupBox.Location = New System.Drawing.Point(13, 8)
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
        Me._areaCheckBox8.Size = New System.Drawing.Size(30, 16)
        Me._areaCheckBox8.TabIndex = 29
        Me._areaCheckBox8.Text = "8"
        Me._areaCheckBox8.UseVisualStyleBackColor = True
        '
        '_areaCheckBox7
        '
        Me._areaCheckBox7.AutoSize = True
        Me._areaCheckBox7.Location = New System.Drawing.Point(297, 18)
        Me._areaCheckBox7.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._areaCheckBox7.Name = "_areaCheckBox7"
        Me._areaCheckBox7.Size = New System.Drawing.Size(30, 16)
        Me._areaCheckBox7.TabIndex = 29
        Me._areaCheckBox7.Text = "7"
        Me._areaCheckBox7.UseVisualStyleBackColor = True
        '
        '_areaCheckBox6
        '
        Me._areaCheckBox6.AutoSize = True
        Me._areaCheckBox6.Location = New System.Drawing.Point(250, 18)
        Me._areaCheckBox6.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._areaCheckBox6.Name = "_areaCheckBox6"
        Me._areaCheckBox6.Size = New System.Drawing.Size(30, 16)
        Me._areaCheckBox6.TabIndex = 30
        Me._areaCheckBox6.Text = "6"
        Me._areaCheckBox6.UseVisualStyleBackColor = True
        '
        '_areaCheckBox5
        '
        Me._areaCheckBox5.AutoSize = True
        Me._areaCheckBox5.Location = New System.Drawing.Point(203, 18)
        Me._areaCheckBox5.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._areaCheckBox5.Name = "_areaCheckBox5"
        Me._areaCheckBox5.Size = New System.Drawing.Size(30, 16)
        Me._areaCheckBox5.TabIndex = 28
        Me._areaCheckBox5.Text = "5"
        Me._areaCheckBox5.UseVisualStyleBackColor = True
        '
        '_areaCheckBox4
        '
        Me._areaCheckBox4.AutoSize = True
        Me._areaCheckBox4.Location = New System.Drawing.Point(156, 18)
        Me._areaCheckBox4.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._areaCheckBox4.Name = "_areaCheckBox4"
        Me._areaCheckBox4.Size = New System.Drawing.Size(30, 16)
        Me._areaCheckBox4.TabIndex = 27
        Me._areaCheckBox4.Text = "4"
        Me._areaCheckBox4.UseVisualStyleBackColor = True
        '
        '_areaCheckBox3
        '
        Me._areaCheckBox3.AutoSize = True
        Me._areaCheckBox3.Location = New System.Drawing.Point(109, 18)
        Me._areaCheckBox3.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._areaCheckBox3.Name = "_areaCheckBox3"
        Me._areaCheckBox3.Size = New System.Drawing.Size(30, 16)
        Me._areaCheckBox3.TabIndex = 25
        Me._areaCheckBox3.Text = "3"
        Me._areaCheckBox3.UseVisualStyleBackColor = True
        '
        '_areaCheckBox2
        '
        Me._areaCheckBox2.AutoSize = True
        Me._areaCheckBox2.Location = New System.Drawing.Point(62, 18)
        Me._areaCheckBox2.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._areaCheckBox2.Name = "_areaCheckBox2"
        Me._areaCheckBox2.Size = New System.Drawing.Size(30, 16)
        Me._areaCheckBox2.TabIndex = 26
        Me._areaCheckBox2.Text = "2"
        Me._areaCheckBox2.UseVisualStyleBackColor = True
        '
        '_areaCheckBox1
        '
        Me._areaCheckBox1.AutoSize = True
        Me._areaCheckBox1.Location = New System.Drawing.Point(15, 18)
        Me._areaCheckBox1.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._areaCheckBox1.Name = "_areaCheckBox1"
        Me._areaCheckBox1.Size = New System.Drawing.Size(30, 16)
        Me._areaCheckBox1.TabIndex = 23
        Me._areaCheckBox1.Text = "1"
        Me._areaCheckBox1.UseVisualStyleBackColor = True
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
        Me._descriptionPanel.Location = New System.Drawing.Point(10, 8)
        Me._descriptionPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._descriptionPanel.Name = "_descriptionPanel"
        Me._descriptionPanel.Size = New System.Drawing.Size(201, 306)
        Me._descriptionPanel.TabIndex = 84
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
        Me._descriptionCheckBox7.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox7.TabIndex = 6
        Me._descriptionCheckBox7.Text = "計算書"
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
        Me._descriptionCheckBox6.Text = "建具表"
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
        Me._descriptionCheckBox5.Text = "設備図"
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
        '_blockStd1Panel1
        '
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
        Me._blockStd1Panel1.Location = New System.Drawing.Point(10, 12)
        Me._blockStd1Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._blockStd1Panel1.Name = "_blockStd1Panel1"
        Me._blockStd1Panel1.Size = New System.Drawing.Size(536, 508)
        Me._blockStd1Panel1.TabIndex = 35
        '
        '_std1OuterWallGroupBox
        '
        Me._std1OuterWallGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std1OuterWallGroupBox.Controls.Add(Me._std1SolarGroupBox)
        Me._std1OuterWallGroupBox.Controls.Add(Me._std1OuterWallCheckBox2)
        Me._std1OuterWallGroupBox.Controls.Add(Me._std1OuterWallCheckBox1)
        Me._std1OuterWallGroupBox.Location = New System.Drawing.Point(15, 132)
        Me._std1OuterWallGroupBox.Margin = New System.Windows.Forms.Padding(3, 6, 10, 3)
        Me._std1OuterWallGroupBox.Name = "_std1OuterWallGroupBox"
        Me._std1OuterWallGroupBox.Size = New System.Drawing.Size(511, 50)
        Me._std1OuterWallGroupBox.TabIndex = 71
        Me._std1OuterWallGroupBox.TabStop = False
        Me._std1OuterWallGroupBox.Text = "適用する基準"
        '
        '_std1SolarGroupBox
        '
        Me._std1SolarGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std1SolarGroupBox.Controls.Add(Me.Label8)
        Me._std1SolarGroupBox.Controls.Add(Me.Label10)
        Me._std1SolarGroupBox.Controls.Add(Me._std1SolarCheckBox2)
        Me._std1SolarGroupBox.Controls.Add(Me.Label12)
        Me._std1SolarGroupBox.Controls.Add(Me._std1SolarCheckBox1)
        Me._std1SolarGroupBox.Controls.Add(Me._std1HeatStorageGroupBox)
        Me._std1SolarGroupBox.Controls.Add(Me._std1WindGroupBox)
        Me._std1SolarGroupBox.Location = New System.Drawing.Point(372, 20)
        Me._std1SolarGroupBox.Margin = New System.Windows.Forms.Padding(3, 4, 10, 3)
        Me._std1SolarGroupBox.Name = "_std1SolarGroupBox"
        Me._std1SolarGroupBox.Size = New System.Drawing.Size(320, 47)
        Me._std1SolarGroupBox.TabIndex = 28
        Me._std1SolarGroupBox.TabStop = False
        Me._std1SolarGroupBox.Text = "日射熱取得量"
        Me._std1SolarGroupBox.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 20)
        Me.Label8.Margin = New System.Windows.Forms.Padding(12, 8, 3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(123, 12)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "日射熱取得量の計算値"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(153, 42)
        Me.Label10.Margin = New System.Windows.Forms.Padding(12, 8, 3, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(47, 12)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "暖房期："
        '
        '_std1SolarCheckBox2
        '
        Me._std1SolarCheckBox2.AutoSize = True
        Me._std1SolarCheckBox2.Location = New System.Drawing.Point(213, 41)
        Me._std1SolarCheckBox2.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me._std1SolarCheckBox2.Name = "_std1SolarCheckBox2"
        Me._std1SolarCheckBox2.Size = New System.Drawing.Size(153, 16)
        Me._std1SolarCheckBox2.TabIndex = 0
        Me._std1SolarCheckBox2.Text = "Webプログラム出力票による"
        Me._std1SolarCheckBox2.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(153, 20)
        Me.Label12.Margin = New System.Windows.Forms.Padding(12, 5, 3, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(47, 12)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "冷房期："
        '
        '_std1SolarCheckBox1
        '
        Me._std1SolarCheckBox1.AutoSize = True
        Me._std1SolarCheckBox1.Location = New System.Drawing.Point(213, 19)
        Me._std1SolarCheckBox1.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._std1SolarCheckBox1.Name = "_std1SolarCheckBox1"
        Me._std1SolarCheckBox1.Size = New System.Drawing.Size(153, 16)
        Me._std1SolarCheckBox1.TabIndex = 0
        Me._std1SolarCheckBox1.Text = "Webプログラム出力票による"
        Me._std1SolarCheckBox1.UseVisualStyleBackColor = True
        '
        '_std1HeatStorageGroupBox
        '
        Me._std1HeatStorageGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std1HeatStorageGroupBox.Controls.Add(Me._std1HeatStorageCheckBox)
        Me._std1HeatStorageGroupBox.Location = New System.Drawing.Point(132, 11)
        Me._std1HeatStorageGroupBox.Margin = New System.Windows.Forms.Padding(3, 4, 10, 3)
        Me._std1HeatStorageGroupBox.Name = "_std1HeatStorageGroupBox"
        Me._std1HeatStorageGroupBox.Size = New System.Drawing.Size(64, 43)
        Me._std1HeatStorageGroupBox.TabIndex = 28
        Me._std1HeatStorageGroupBox.TabStop = False
        Me._std1HeatStorageGroupBox.Text = "冬季における蓄熱を利用したパッシブ手法の採用"
        Me._std1HeatStorageGroupBox.Visible = False
        '
        '_std1HeatStorageCheckBox
        '
        Me._std1HeatStorageCheckBox.AutoSize = True
        Me._std1HeatStorageCheckBox.Location = New System.Drawing.Point(22, 18)
        Me._std1HeatStorageCheckBox.Margin = New System.Windows.Forms.Padding(15, 8, 3, 3)
        Me._std1HeatStorageCheckBox.Name = "_std1HeatStorageCheckBox"
        Me._std1HeatStorageCheckBox.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std1HeatStorageCheckBox.Size = New System.Drawing.Size(158, 16)
        Me._std1HeatStorageCheckBox.TabIndex = 0
        Me._std1HeatStorageCheckBox.Text = "Webプログラム出力票による"
        Me._std1HeatStorageCheckBox.UseVisualStyleBackColor = True
        '
        '_std1WindGroupBox
        '
        Me._std1WindGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std1WindGroupBox.Controls.Add(Me._std1WindCheckBox)
        Me._std1WindGroupBox.Location = New System.Drawing.Point(17, 11)
        Me._std1WindGroupBox.Margin = New System.Windows.Forms.Padding(3, 4, 10, 3)
        Me._std1WindGroupBox.Name = "_std1WindGroupBox"
        Me._std1WindGroupBox.Size = New System.Drawing.Size(182, 43)
        Me._std1WindGroupBox.TabIndex = 28
        Me._std1WindGroupBox.TabStop = False
        Me._std1WindGroupBox.Text = "自然風の検討方法"
        Me._std1WindGroupBox.Visible = False
        '
        '_std1WindCheckBox
        '
        Me._std1WindCheckBox.AutoSize = True
        Me._std1WindCheckBox.Location = New System.Drawing.Point(22, 18)
        Me._std1WindCheckBox.Margin = New System.Windows.Forms.Padding(15, 8, 3, 3)
        Me._std1WindCheckBox.Name = "_std1WindCheckBox"
        Me._std1WindCheckBox.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std1WindCheckBox.Size = New System.Drawing.Size(158, 16)
        Me._std1WindCheckBox.TabIndex = 0
        Me._std1WindCheckBox.Text = "Webプログラム出力票による"
        Me._std1WindCheckBox.UseVisualStyleBackColor = True
        '
        '_std1OuterWallCheckBox2
        '
        Me._std1OuterWallCheckBox2.AutoSize = True
        Me._std1OuterWallCheckBox2.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me._std1OuterWallCheckBox2.Location = New System.Drawing.Point(163, 20)
        Me._std1OuterWallCheckBox2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me._std1OuterWallCheckBox2.Name = "_std1OuterWallCheckBox2"
        Me._std1OuterWallCheckBox2.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std1OuterWallCheckBox2.Size = New System.Drawing.Size(203, 16)
        Me._std1OuterWallCheckBox2.TabIndex = 24
        Me._std1OuterWallCheckBox2.Text = "設計施工指針の本則(簡易計算法)"
        Me._std1OuterWallCheckBox2.UseVisualStyleBackColor = True
        Me._std1OuterWallCheckBox2.Visible = False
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
        Me._std1VentHeatExchangeGroupBox.Location = New System.Drawing.Point(15, 450)
        Me._std1VentHeatExchangeGroupBox.Margin = New System.Windows.Forms.Padding(3, 4, 10, 3)
        Me._std1VentHeatExchangeGroupBox.Name = "_std1VentHeatExchangeGroupBox"
        Me._std1VentHeatExchangeGroupBox.Size = New System.Drawing.Size(511, 43)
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
        Me._std1CoolMethodGroupBox.Location = New System.Drawing.Point(15, 318)
        Me._std1CoolMethodGroupBox.Margin = New System.Windows.Forms.Padding(3, 4, 10, 3)
        Me._std1CoolMethodGroupBox.Name = "_std1CoolMethodGroupBox"
        Me._std1CoolMethodGroupBox.Size = New System.Drawing.Size(511, 43)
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
        Me._std1VentMethodGroupBox.Location = New System.Drawing.Point(15, 396)
        Me._std1VentMethodGroupBox.Margin = New System.Windows.Forms.Padding(3, 6, 10, 3)
        Me._std1VentMethodGroupBox.Name = "_std1VentMethodGroupBox"
        Me._std1VentMethodGroupBox.Size = New System.Drawing.Size(511, 43)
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
        Me._std1HeatMethodGroupBox.Location = New System.Drawing.Point(15, 268)
        Me._std1HeatMethodGroupBox.Margin = New System.Windows.Forms.Padding(3, 6, 10, 3)
        Me._std1HeatMethodGroupBox.Name = "_std1HeatMethodGroupBox"
        Me._std1HeatMethodGroupBox.Size = New System.Drawing.Size(511, 43)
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
        Me._std1RoomAreaGroupBox.Location = New System.Drawing.Point(15, 191)
        Me._std1RoomAreaGroupBox.Margin = New System.Windows.Forms.Padding(3, 4, 10, 3)
        Me._std1RoomAreaGroupBox.Name = "_std1RoomAreaGroupBox"
        Me._std1RoomAreaGroupBox.Size = New System.Drawing.Size(511, 42)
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
        Me._dimensionGroupBox.Size = New System.Drawing.Size(511, 87)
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
        Me._headerLabel5.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel5.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel5.Location = New System.Drawing.Point(13, 372)
        Me._headerLabel5.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me._headerLabel5.Name = "_headerLabel5"
        Me._headerLabel5.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel5.Size = New System.Drawing.Size(512, 18)
        Me._headerLabel5.TabIndex = 25
        Me._headerLabel5.Text = "換気"
        '
        '_headerLabel4
        '
        Me._headerLabel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel4.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel4.Location = New System.Drawing.Point(13, 244)
        Me._headerLabel4.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me._headerLabel4.Name = "_headerLabel4"
        Me._headerLabel4.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel4.Size = New System.Drawing.Size(512, 18)
        Me._headerLabel4.TabIndex = 25
        Me._headerLabel4.Text = "暖冷房"
        '
        '_headerLabel3
        '
        Me._headerLabel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel3.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel3.Location = New System.Drawing.Point(14, 108)
        Me._headerLabel3.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me._headerLabel3.Name = "_headerLabel3"
        Me._headerLabel3.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel3.Size = New System.Drawing.Size(512, 18)
        Me._headerLabel3.TabIndex = 25
        Me._headerLabel3.Text = "外皮"
        '
        '_blockCredentialPanel
        '
        Me._blockCredentialPanel.Controls.Add(Me._credentialNumberTextBox)
        Me._blockCredentialPanel.Controls.Add(Me._headerLabel1)
        Me._blockCredentialPanel.Controls.Add(Me.Label11)
        Me._blockCredentialPanel.Controls.Add(Me._credentialPartCheckBox)
        Me._blockCredentialPanel.Controls.Add(Me._credentialCheckBox)
        Me._blockCredentialPanel.Controls.Add(Me._credentialMethodCheckBox3)
        Me._blockCredentialPanel.Controls.Add(Me._credentialMethodCheckBox2)
        Me._blockCredentialPanel.Controls.Add(Me.Label9)
        Me._blockCredentialPanel.Controls.Add(Me._credentialMethodCheckBox1)
        Me._blockCredentialPanel.Location = New System.Drawing.Point(10, 12)
        Me._blockCredentialPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockCredentialPanel.Name = "_blockCredentialPanel"
        Me._blockCredentialPanel.Size = New System.Drawing.Size(536, 132)
        Me._blockCredentialPanel.TabIndex = 36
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
        '_credentialMethodCheckBox3
        '
        Me._credentialMethodCheckBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._credentialMethodCheckBox3.AutoEllipsis = True
        Me._credentialMethodCheckBox3.Location = New System.Drawing.Point(275, 83)
        Me._credentialMethodCheckBox3.Name = "_credentialMethodCheckBox3"
        Me._credentialMethodCheckBox3.Size = New System.Drawing.Size(240, 16)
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
        '_std1HotWaterSourceGroupBox
        '
        Me._std1HotWaterSourceGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std1HotWaterSourceGroupBox.Controls.Add(Me._std1HotWaterSourceCheckBox)
        Me._std1HotWaterSourceGroupBox.Location = New System.Drawing.Point(15, 24)
        Me._std1HotWaterSourceGroupBox.Margin = New System.Windows.Forms.Padding(3, 6, 10, 3)
        Me._std1HotWaterSourceGroupBox.Name = "_std1HotWaterSourceGroupBox"
        Me._std1HotWaterSourceGroupBox.Size = New System.Drawing.Size(511, 43)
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
        '_headerLabel6
        '
        Me._headerLabel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel6.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel6.Location = New System.Drawing.Point(13, 0)
        Me._headerLabel6.Name = "_headerLabel6"
        Me._headerLabel6.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel6.Size = New System.Drawing.Size(512, 18)
        Me._headerLabel6.TabIndex = 25
        Me._headerLabel6.Text = "給湯"
        '
        '_std1HotWaterBathGroupBox
        '
        Me._std1HotWaterBathGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std1HotWaterBathGroupBox.Controls.Add(Me._std1HotWaterBathCheckBox)
        Me._std1HotWaterBathGroupBox.Location = New System.Drawing.Point(270, 68)
        Me._std1HotWaterBathGroupBox.Margin = New System.Windows.Forms.Padding(3, 4, 10, 3)
        Me._std1HotWaterBathGroupBox.Name = "_std1HotWaterBathGroupBox"
        Me._std1HotWaterBathGroupBox.Size = New System.Drawing.Size(511, 43)
        Me._std1HotWaterBathGroupBox.TabIndex = 28
        Me._std1HotWaterBathGroupBox.TabStop = False
        Me._std1HotWaterBathGroupBox.Text = "ふろ機能種類"
        Me._std1HotWaterBathGroupBox.Visible = False
        '
        '_std1HotWaterBathCheckBox
        '
        Me._std1HotWaterBathCheckBox.AutoSize = True
        Me._std1HotWaterBathCheckBox.Location = New System.Drawing.Point(22, 18)
        Me._std1HotWaterBathCheckBox.Margin = New System.Windows.Forms.Padding(15, 8, 3, 3)
        Me._std1HotWaterBathCheckBox.Name = "_std1HotWaterBathCheckBox"
        Me._std1HotWaterBathCheckBox.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std1HotWaterBathCheckBox.Size = New System.Drawing.Size(158, 16)
        Me._std1HotWaterBathCheckBox.TabIndex = 0
        Me._std1HotWaterBathCheckBox.Text = "Webプログラム出力票による"
        Me._std1HotWaterBathCheckBox.UseVisualStyleBackColor = True
        '
        '_std1HotWaterPipeGroupBox
        '
        Me._std1HotWaterPipeGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std1HotWaterPipeGroupBox.Controls.Add(Me._std1HotWaterPipeCheckBox)
        Me._std1HotWaterPipeGroupBox.Location = New System.Drawing.Point(15, 74)
        Me._std1HotWaterPipeGroupBox.Margin = New System.Windows.Forms.Padding(3, 4, 10, 3)
        Me._std1HotWaterPipeGroupBox.Name = "_std1HotWaterPipeGroupBox"
        Me._std1HotWaterPipeGroupBox.Size = New System.Drawing.Size(511, 43)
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
        '_std1HotWaterTapGroupBox
        '
        Me._std1HotWaterTapGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std1HotWaterTapGroupBox.Controls.Add(Me._std1HotWaterTapCheckBox)
        Me._std1HotWaterTapGroupBox.Location = New System.Drawing.Point(15, 124)
        Me._std1HotWaterTapGroupBox.Margin = New System.Windows.Forms.Padding(3, 4, 10, 3)
        Me._std1HotWaterTapGroupBox.Name = "_std1HotWaterTapGroupBox"
        Me._std1HotWaterTapGroupBox.Size = New System.Drawing.Size(511, 43)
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
        '_std1HotWaterBathtubGroupBox
        '
        Me._std1HotWaterBathtubGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std1HotWaterBathtubGroupBox.Controls.Add(Me._std1HotWaterBathtubCheckBox)
        Me._std1HotWaterBathtubGroupBox.Location = New System.Drawing.Point(15, 174)
        Me._std1HotWaterBathtubGroupBox.Margin = New System.Windows.Forms.Padding(3, 4, 10, 3)
        Me._std1HotWaterBathtubGroupBox.Name = "_std1HotWaterBathtubGroupBox"
        Me._std1HotWaterBathtubGroupBox.Size = New System.Drawing.Size(511, 43)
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
        '_std1HotWaterSolarGroupBox
        '
        Me._std1HotWaterSolarGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std1HotWaterSolarGroupBox.Controls.Add(Me._std1HotWaterSolarCheckBox)
        Me._std1HotWaterSolarGroupBox.Location = New System.Drawing.Point(15, 224)
        Me._std1HotWaterSolarGroupBox.Margin = New System.Windows.Forms.Padding(3, 4, 10, 3)
        Me._std1HotWaterSolarGroupBox.Name = "_std1HotWaterSolarGroupBox"
        Me._std1HotWaterSolarGroupBox.Size = New System.Drawing.Size(511, 43)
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
        '_headerLabel7
        '
        Me._headerLabel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel7.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel7.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel7.Location = New System.Drawing.Point(13, 279)
        Me._headerLabel7.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me._headerLabel7.Name = "_headerLabel7"
        Me._headerLabel7.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel7.Size = New System.Drawing.Size(512, 18)
        Me._headerLabel7.TabIndex = 25
        Me._headerLabel7.Text = "照明"
        '
        '_std1LightingGroupBox
        '
        Me._std1LightingGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std1LightingGroupBox.Controls.Add(Me._std1LightingCheckBox)
        Me._std1LightingGroupBox.Location = New System.Drawing.Point(15, 301)
        Me._std1LightingGroupBox.Margin = New System.Windows.Forms.Padding(3, 4, 10, 3)
        Me._std1LightingGroupBox.Name = "_std1LightingGroupBox"
        Me._std1LightingGroupBox.Size = New System.Drawing.Size(511, 43)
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
        '_headerLabel8
        '
        Me._headerLabel8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel8.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel8.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel8.Location = New System.Drawing.Point(13, 355)
        Me._headerLabel8.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me._headerLabel8.Name = "_headerLabel8"
        Me._headerLabel8.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel8.Size = New System.Drawing.Size(512, 18)
        Me._headerLabel8.TabIndex = 25
        Me._headerLabel8.Text = "発電"
        '
        '_std1SolarPowerGroupBox
        '
        Me._std1SolarPowerGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std1SolarPowerGroupBox.Controls.Add(Me._std1SolarPowerCheckBox)
        Me._std1SolarPowerGroupBox.Location = New System.Drawing.Point(15, 377)
        Me._std1SolarPowerGroupBox.Margin = New System.Windows.Forms.Padding(3, 4, 10, 3)
        Me._std1SolarPowerGroupBox.Name = "_std1SolarPowerGroupBox"
        Me._std1SolarPowerGroupBox.Size = New System.Drawing.Size(511, 43)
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
        '_std1CoGenerationGroupBox
        '
        Me._std1CoGenerationGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std1CoGenerationGroupBox.Controls.Add(Me._std1CoGenerationCheckBox)
        Me._std1CoGenerationGroupBox.Location = New System.Drawing.Point(15, 427)
        Me._std1CoGenerationGroupBox.Margin = New System.Windows.Forms.Padding(3, 4, 10, 3)
        Me._std1CoGenerationGroupBox.Name = "_std1CoGenerationGroupBox"
        Me._std1CoGenerationGroupBox.Size = New System.Drawing.Size(511, 43)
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
        '_blockStd1Panel2
        '
        Me._blockStd1Panel2.Controls.Add(Me._headerLabel6)
        Me._blockStd1Panel2.Controls.Add(Me._headerLabel8)
        Me._blockStd1Panel2.Controls.Add(Me._std1HotWaterSourceGroupBox)
        Me._blockStd1Panel2.Controls.Add(Me._headerLabel7)
        Me._blockStd1Panel2.Controls.Add(Me._std1HotWaterBathGroupBox)
        Me._blockStd1Panel2.Controls.Add(Me._std1HotWaterPipeGroupBox)
        Me._blockStd1Panel2.Controls.Add(Me._std1SolarPowerGroupBox)
        Me._blockStd1Panel2.Controls.Add(Me._std1HotWaterTapGroupBox)
        Me._blockStd1Panel2.Controls.Add(Me._std1LightingGroupBox)
        Me._blockStd1Panel2.Controls.Add(Me._std1HotWaterBathtubGroupBox)
        Me._blockStd1Panel2.Controls.Add(Me._std1CoGenerationGroupBox)
        Me._blockStd1Panel2.Controls.Add(Me._std1HotWaterSolarGroupBox)
        Me._blockStd1Panel2.Location = New System.Drawing.Point(10, 8)
        Me._blockStd1Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me._blockStd1Panel2.Name = "_blockStd1Panel2"
        Me._blockStd1Panel2.Size = New System.Drawing.Size(536, 485)
        Me._blockStd1Panel2.TabIndex = 35
        '
        '_dummyTabControl
        '
        Me._dummyTabControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._dummyTabControl.Controls.Add(Me.TabPage1)
        Me._dummyTabControl.Controls.Add(Me.TabPage4)
        Me._dummyTabControl.Controls.Add(Me.TabPage3)
        Me._dummyTabControl.Controls.Add(Me.TabPage2)
        Me._dummyTabControl.Controls.Add(Me.TabPage5)
        Me._dummyTabControl.Controls.Add(Me.TabPage6)
        Me._dummyTabControl.Controls.Add(Me.TabPage7)
        Me._dummyTabControl.Controls.Add(Me.TabPage8)
        Me._dummyTabControl.Controls.Add(Me.TabPage9)
        Me._dummyTabControl.Location = New System.Drawing.Point(4, 67)
        Me._dummyTabControl.Multiline = True
        Me._dummyTabControl.Name = "_dummyTabControl"
        Me._dummyTabControl.SelectedIndex = 0
        Me._dummyTabControl.Size = New System.Drawing.Size(774, 614)
        Me._dummyTabControl.TabIndex = 85
        Me._dummyTabControl.Visible = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me._blockCredentialPanel)
        Me.TabPage1.Location = New System.Drawing.Point(4, 40)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(766, 570)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "認定書等"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me._blockRankPanel)
        Me.TabPage4.Location = New System.Drawing.Point(4, 40)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(766, 570)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "等級"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me._blockAreaPanel)
        Me.TabPage3.Location = New System.Drawing.Point(4, 40)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(766, 570)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "地域"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me._blockStandardPanel)
        Me.TabPage2.Location = New System.Drawing.Point(4, 40)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(766, 570)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "基本的事項等"
        '
        'TabPage5
        '
        Me.TabPage5.AutoScroll = True
        Me.TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage5.Controls.Add(Me._blockStd1Panel1)
        Me.TabPage5.Location = New System.Drawing.Point(4, 40)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(766, 570)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "基準_一次エネルギー消費量1"
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage6.Controls.Add(Me._blockStd1Panel2)
        Me.TabPage6.Location = New System.Drawing.Point(4, 40)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(766, 570)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "基準_一次エネルギー消費量2"
        '
        'TabPage7
        '
        Me.TabPage7.AutoScroll = True
        Me.TabPage7.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage7.Controls.Add(Me._blockStd2Panel)
        Me.TabPage7.Location = New System.Drawing.Point(4, 40)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(766, 570)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "基準_設計施工指針の附則"
        '
        '_blockStd2Panel
        '
        Me._blockStd2Panel.Controls.Add(Me._headerLabel13)
        Me._blockStd2Panel.Controls.Add(Me._std2LightingGroupBox)
        Me._blockStd2Panel.Controls.Add(Me._headerLabel12)
        Me._blockStd2Panel.Controls.Add(Me._std2StandardGroupBox)
        Me._blockStd2Panel.Controls.Add(Me._std2VentHeatExchangeGroupBox)
        Me._blockStd2Panel.Controls.Add(Me._std2HotWaterCoolingGroupBox)
        Me._blockStd2Panel.Controls.Add(Me._std2CoolingMethodGroupBox)
        Me._blockStd2Panel.Controls.Add(Me._std2VentMethodGroupBox)
        Me._blockStd2Panel.Controls.Add(Me._std2HeatingMethodGroupBox)
        Me._blockStd2Panel.Controls.Add(Me._headerLabel11)
        Me._blockStd2Panel.Controls.Add(Me._headerLabel10)
        Me._blockStd2Panel.Controls.Add(Me._headerLabel9)
        Me._blockStd2Panel.Location = New System.Drawing.Point(10, 8)
        Me._blockStd2Panel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockStd2Panel.Name = "_blockStd2Panel"
        Me._blockStd2Panel.Size = New System.Drawing.Size(536, 673)
        Me._blockStd2Panel.TabIndex = 36
        '
        '_headerLabel13
        '
        Me._headerLabel13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel13.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel13.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel13.Location = New System.Drawing.Point(13, 582)
        Me._headerLabel13.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me._headerLabel13.Name = "_headerLabel13"
        Me._headerLabel13.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel13.Size = New System.Drawing.Size(512, 18)
        Me._headerLabel13.TabIndex = 73
        Me._headerLabel13.Text = "照明"
        '
        '_std2LightingGroupBox
        '
        Me._std2LightingGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std2LightingGroupBox.Controls.Add(Me._std2LightingCheckBox)
        Me._std2LightingGroupBox.Location = New System.Drawing.Point(15, 604)
        Me._std2LightingGroupBox.Margin = New System.Windows.Forms.Padding(3, 4, 10, 3)
        Me._std2LightingGroupBox.Name = "_std2LightingGroupBox"
        Me._std2LightingGroupBox.Size = New System.Drawing.Size(511, 43)
        Me._std2LightingGroupBox.TabIndex = 74
        Me._std2LightingGroupBox.TabStop = False
        Me._std2LightingGroupBox.Text = "照明設備"
        '
        '_std2LightingCheckBox
        '
        Me._std2LightingCheckBox.AutoSize = True
        Me._std2LightingCheckBox.Location = New System.Drawing.Point(22, 18)
        Me._std2LightingCheckBox.Margin = New System.Windows.Forms.Padding(15, 8, 3, 3)
        Me._std2LightingCheckBox.Name = "_std2LightingCheckBox"
        Me._std2LightingCheckBox.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std2LightingCheckBox.Size = New System.Drawing.Size(191, 16)
        Me._std2LightingCheckBox.TabIndex = 0
        Me._std2LightingCheckBox.Text = "非居室に白熱灯を採用していない"
        Me._std2LightingCheckBox.UseVisualStyleBackColor = True
        '
        '_headerLabel12
        '
        Me._headerLabel12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel12.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel12.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel12.Location = New System.Drawing.Point(13, 482)
        Me._headerLabel12.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me._headerLabel12.Name = "_headerLabel12"
        Me._headerLabel12.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel12.Size = New System.Drawing.Size(512, 18)
        Me._headerLabel12.TabIndex = 72
        Me._headerLabel12.Text = "給湯"
        '
        '_std2StandardGroupBox
        '
        Me._std2StandardGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std2StandardGroupBox.Controls.Add(Me._std2StandardCheckBox3)
        Me._std2StandardGroupBox.Controls.Add(Me._std2StandardCheckBox2)
        Me._std2StandardGroupBox.Controls.Add(Me._std2StandardCheckBox1)
        Me._std2StandardGroupBox.Location = New System.Drawing.Point(15, 34)
        Me._std2StandardGroupBox.Margin = New System.Windows.Forms.Padding(3, 6, 10, 3)
        Me._std2StandardGroupBox.Name = "_std2StandardGroupBox"
        Me._std2StandardGroupBox.Size = New System.Drawing.Size(511, 70)
        Me._std2StandardGroupBox.TabIndex = 71
        Me._std2StandardGroupBox.TabStop = False
        Me._std2StandardGroupBox.Text = "適用する基準"
        '
        '_std2StandardCheckBox3
        '
        Me._std2StandardCheckBox3.AutoSize = True
        Me._std2StandardCheckBox3.Location = New System.Drawing.Point(22, 42)
        Me._std2StandardCheckBox3.Name = "_std2StandardCheckBox3"
        Me._std2StandardCheckBox3.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std2StandardCheckBox3.Size = New System.Drawing.Size(140, 16)
        Me._std2StandardCheckBox3.TabIndex = 24
        Me._std2StandardCheckBox3.Text = "仕様基準（等級4のみ）"
        Me._std2StandardCheckBox3.UseVisualStyleBackColor = True
        '
        '_std2StandardCheckBox2
        '
        Me._std2StandardCheckBox2.AutoSize = True
        Me._std2StandardCheckBox2.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me._std2StandardCheckBox2.Location = New System.Drawing.Point(220, 18)
        Me._std2StandardCheckBox2.Name = "_std2StandardCheckBox2"
        Me._std2StandardCheckBox2.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std2StandardCheckBox2.Size = New System.Drawing.Size(203, 16)
        Me._std2StandardCheckBox2.TabIndex = 24
        Me._std2StandardCheckBox2.Text = "設計施工指針の本則(簡易計算法)"
        Me._std2StandardCheckBox2.UseVisualStyleBackColor = True
        Me._std2StandardCheckBox2.Visible = False
        '
        '_std2StandardCheckBox1
        '
        Me._std2StandardCheckBox1.AutoSize = True
        Me._std2StandardCheckBox1.Location = New System.Drawing.Point(22, 18)
        Me._std2StandardCheckBox1.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._std2StandardCheckBox1.Name = "_std2StandardCheckBox1"
        Me._std2StandardCheckBox1.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std2StandardCheckBox1.Size = New System.Drawing.Size(140, 16)
        Me._std2StandardCheckBox1.TabIndex = 24
        Me._std2StandardCheckBox1.Text = "性能基準（等級4のみ）"
        Me._std2StandardCheckBox1.UseVisualStyleBackColor = True
        '
        '_std2VentHeatExchangeGroupBox
        '
        Me._std2VentHeatExchangeGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std2VentHeatExchangeGroupBox.Controls.Add(Me._std2VentHeatExchangeCheckBox)
        Me._std2VentHeatExchangeGroupBox.Location = New System.Drawing.Point(15, 428)
        Me._std2VentHeatExchangeGroupBox.Margin = New System.Windows.Forms.Padding(3, 4, 10, 3)
        Me._std2VentHeatExchangeGroupBox.Name = "_std2VentHeatExchangeGroupBox"
        Me._std2VentHeatExchangeGroupBox.Size = New System.Drawing.Size(511, 43)
        Me._std2VentHeatExchangeGroupBox.TabIndex = 28
        Me._std2VentHeatExchangeGroupBox.TabStop = False
        Me._std2VentHeatExchangeGroupBox.Text = "熱交換型換気設備"
        '
        '_std2VentHeatExchangeCheckBox
        '
        Me._std2VentHeatExchangeCheckBox.AutoSize = True
        Me._std2VentHeatExchangeCheckBox.Location = New System.Drawing.Point(22, 18)
        Me._std2VentHeatExchangeCheckBox.Margin = New System.Windows.Forms.Padding(15, 8, 3, 3)
        Me._std2VentHeatExchangeCheckBox.Name = "_std2VentHeatExchangeCheckBox"
        Me._std2VentHeatExchangeCheckBox.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std2VentHeatExchangeCheckBox.Size = New System.Drawing.Size(270, 16)
        Me._std2VentHeatExchangeCheckBox.TabIndex = 0
        Me._std2VentHeatExchangeCheckBox.Text = "比消費電力を有効換気量率で除した値が0.3以下"
        Me._std2VentHeatExchangeCheckBox.UseVisualStyleBackColor = True
        '
        '_std2HotWaterCoolingGroupBox
        '
        Me._std2HotWaterCoolingGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std2HotWaterCoolingGroupBox.Controls.Add(Me._std2HotWaterCoolingCheckBox2)
        Me._std2HotWaterCoolingGroupBox.Controls.Add(Me._std2HotWaterCoolingCheckBox1)
        Me._std2HotWaterCoolingGroupBox.Location = New System.Drawing.Point(15, 506)
        Me._std2HotWaterCoolingGroupBox.Margin = New System.Windows.Forms.Padding(3, 6, 10, 3)
        Me._std2HotWaterCoolingGroupBox.Name = "_std2HotWaterCoolingGroupBox"
        Me._std2HotWaterCoolingGroupBox.Size = New System.Drawing.Size(511, 65)
        Me._std2HotWaterCoolingGroupBox.TabIndex = 28
        Me._std2HotWaterCoolingGroupBox.TabStop = False
        Me._std2HotWaterCoolingGroupBox.Text = "給湯器"
        '
        '_std2HotWaterCoolingCheckBox2
        '
        Me._std2HotWaterCoolingCheckBox2.AutoSize = True
        Me._std2HotWaterCoolingCheckBox2.Location = New System.Drawing.Point(22, 40)
        Me._std2HotWaterCoolingCheckBox2.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me._std2HotWaterCoolingCheckBox2.Name = "_std2HotWaterCoolingCheckBox2"
        Me._std2HotWaterCoolingCheckBox2.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std2HotWaterCoolingCheckBox2.Size = New System.Drawing.Size(84, 16)
        Me._std2HotWaterCoolingCheckBox2.TabIndex = 0
        Me._std2HotWaterCoolingCheckBox2.Text = "ガス給湯器"
        Me._std2HotWaterCoolingCheckBox2.UseVisualStyleBackColor = True
        '
        '_std2HotWaterCoolingCheckBox1
        '
        Me._std2HotWaterCoolingCheckBox1.AutoSize = True
        Me._std2HotWaterCoolingCheckBox1.Location = New System.Drawing.Point(22, 18)
        Me._std2HotWaterCoolingCheckBox1.Margin = New System.Windows.Forms.Padding(15, 8, 3, 3)
        Me._std2HotWaterCoolingCheckBox1.Name = "_std2HotWaterCoolingCheckBox1"
        Me._std2HotWaterCoolingCheckBox1.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std2HotWaterCoolingCheckBox1.Size = New System.Drawing.Size(89, 16)
        Me._std2HotWaterCoolingCheckBox1.TabIndex = 0
        Me._std2HotWaterCoolingCheckBox1.Text = "石油給湯器"
        Me._std2HotWaterCoolingCheckBox1.UseVisualStyleBackColor = True
        '
        '_std2CoolingMethodGroupBox
        '
        Me._std2CoolingMethodGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std2CoolingMethodGroupBox.Controls.Add(Me._std2CoolingMethodCheckBox2)
        Me._std2CoolingMethodGroupBox.Controls.Add(Me._std2CoolingMethodCheckBox1)
        Me._std2CoolingMethodGroupBox.Location = New System.Drawing.Point(15, 274)
        Me._std2CoolingMethodGroupBox.Margin = New System.Windows.Forms.Padding(3, 4, 10, 3)
        Me._std2CoolingMethodGroupBox.Name = "_std2CoolingMethodGroupBox"
        Me._std2CoolingMethodGroupBox.Size = New System.Drawing.Size(511, 65)
        Me._std2CoolingMethodGroupBox.TabIndex = 28
        Me._std2CoolingMethodGroupBox.TabStop = False
        Me._std2CoolingMethodGroupBox.Text = "冷房方式"
        '
        '_std2CoolingMethodCheckBox2
        '
        Me._std2CoolingMethodCheckBox2.AutoSize = True
        Me._std2CoolingMethodCheckBox2.Location = New System.Drawing.Point(22, 40)
        Me._std2CoolingMethodCheckBox2.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me._std2CoolingMethodCheckBox2.Name = "_std2CoolingMethodCheckBox2"
        Me._std2CoolingMethodCheckBox2.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std2CoolingMethodCheckBox2.Size = New System.Drawing.Size(94, 16)
        Me._std2CoolingMethodCheckBox2.TabIndex = 0
        Me._std2CoolingMethodCheckBox2.Text = "ルームエアコン"
        Me._std2CoolingMethodCheckBox2.UseVisualStyleBackColor = True
        '
        '_std2CoolingMethodCheckBox1
        '
        Me._std2CoolingMethodCheckBox1.AutoSize = True
        Me._std2CoolingMethodCheckBox1.Location = New System.Drawing.Point(22, 18)
        Me._std2CoolingMethodCheckBox1.Margin = New System.Windows.Forms.Padding(15, 8, 3, 3)
        Me._std2CoolingMethodCheckBox1.Name = "_std2CoolingMethodCheckBox1"
        Me._std2CoolingMethodCheckBox1.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std2CoolingMethodCheckBox1.Size = New System.Drawing.Size(233, 16)
        Me._std2CoolingMethodCheckBox1.TabIndex = 0
        Me._std2CoolingMethodCheckBox1.Text = "ダクト式セントラル空調機(ヒートポンプ熱源)"
        Me._std2CoolingMethodCheckBox1.UseVisualStyleBackColor = True
        '
        '_std2VentMethodGroupBox
        '
        Me._std2VentMethodGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std2VentMethodGroupBox.Controls.Add(Me._std2VentMethodCheckBox)
        Me._std2VentMethodGroupBox.Location = New System.Drawing.Point(15, 374)
        Me._std2VentMethodGroupBox.Margin = New System.Windows.Forms.Padding(3, 6, 10, 3)
        Me._std2VentMethodGroupBox.Name = "_std2VentMethodGroupBox"
        Me._std2VentMethodGroupBox.Size = New System.Drawing.Size(511, 43)
        Me._std2VentMethodGroupBox.TabIndex = 28
        Me._std2VentMethodGroupBox.TabStop = False
        Me._std2VentMethodGroupBox.Text = "換気設備方式"
        '
        '_std2VentMethodCheckBox
        '
        Me._std2VentMethodCheckBox.AutoSize = True
        Me._std2VentMethodCheckBox.Location = New System.Drawing.Point(22, 18)
        Me._std2VentMethodCheckBox.Margin = New System.Windows.Forms.Padding(15, 8, 3, 3)
        Me._std2VentMethodCheckBox.Name = "_std2VentMethodCheckBox"
        Me._std2VentMethodCheckBox.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std2VentMethodCheckBox.Size = New System.Drawing.Size(207, 16)
        Me._std2VentMethodCheckBox.TabIndex = 0
        Me._std2VentMethodCheckBox.Text = "全般換気設備(比消費電力0.3以下)"
        Me._std2VentMethodCheckBox.UseVisualStyleBackColor = True
        '
        '_std2HeatingMethodGroupBox
        '
        Me._std2HeatingMethodGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std2HeatingMethodGroupBox.Controls.Add(Me._std2HeatingMethodCheckBox5)
        Me._std2HeatingMethodGroupBox.Controls.Add(Me._std2HeatingMethodCheckBox4)
        Me._std2HeatingMethodGroupBox.Controls.Add(Me._std2HeatingMethodCheckBox3)
        Me._std2HeatingMethodGroupBox.Controls.Add(Me._std2HeatingMethodCheckBox2)
        Me._std2HeatingMethodGroupBox.Controls.Add(Me._std2HeatingMethodCheckBox1)
        Me._std2HeatingMethodGroupBox.Location = New System.Drawing.Point(15, 137)
        Me._std2HeatingMethodGroupBox.Margin = New System.Windows.Forms.Padding(3, 6, 10, 3)
        Me._std2HeatingMethodGroupBox.Name = "_std2HeatingMethodGroupBox"
        Me._std2HeatingMethodGroupBox.Size = New System.Drawing.Size(511, 130)
        Me._std2HeatingMethodGroupBox.TabIndex = 28
        Me._std2HeatingMethodGroupBox.TabStop = False
        Me._std2HeatingMethodGroupBox.Text = "暖房方式"
        '
        '_std2HeatingMethodCheckBox5
        '
        Me._std2HeatingMethodCheckBox5.AutoSize = True
        Me._std2HeatingMethodCheckBox5.Location = New System.Drawing.Point(22, 106)
        Me._std2HeatingMethodCheckBox5.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me._std2HeatingMethodCheckBox5.Name = "_std2HeatingMethodCheckBox5"
        Me._std2HeatingMethodCheckBox5.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std2HeatingMethodCheckBox5.Size = New System.Drawing.Size(94, 16)
        Me._std2HeatingMethodCheckBox5.TabIndex = 0
        Me._std2HeatingMethodCheckBox5.Text = "ルームエアコン"
        Me._std2HeatingMethodCheckBox5.UseVisualStyleBackColor = True
        '
        '_std2HeatingMethodCheckBox4
        '
        Me._std2HeatingMethodCheckBox4.AutoSize = True
        Me._std2HeatingMethodCheckBox4.Location = New System.Drawing.Point(22, 84)
        Me._std2HeatingMethodCheckBox4.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me._std2HeatingMethodCheckBox4.Name = "_std2HeatingMethodCheckBox4"
        Me._std2HeatingMethodCheckBox4.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std2HeatingMethodCheckBox4.Size = New System.Drawing.Size(125, 16)
        Me._std2HeatingMethodCheckBox4.TabIndex = 0
        Me._std2HeatingMethodCheckBox4.Text = "密閉式石油ストーブ"
        Me._std2HeatingMethodCheckBox4.UseVisualStyleBackColor = True
        '
        '_std2HeatingMethodCheckBox3
        '
        Me._std2HeatingMethodCheckBox3.AutoSize = True
        Me._std2HeatingMethodCheckBox3.Location = New System.Drawing.Point(22, 62)
        Me._std2HeatingMethodCheckBox3.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me._std2HeatingMethodCheckBox3.Name = "_std2HeatingMethodCheckBox3"
        Me._std2HeatingMethodCheckBox3.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std2HeatingMethodCheckBox3.Size = New System.Drawing.Size(215, 16)
        Me._std2HeatingMethodCheckBox3.TabIndex = 0
        Me._std2HeatingMethodCheckBox3.Text = "温水暖房用パネルラジエター(ガス熱源)"
        Me._std2HeatingMethodCheckBox3.UseVisualStyleBackColor = True
        '
        '_std2HeatingMethodCheckBox2
        '
        Me._std2HeatingMethodCheckBox2.AutoSize = True
        Me._std2HeatingMethodCheckBox2.Location = New System.Drawing.Point(22, 40)
        Me._std2HeatingMethodCheckBox2.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me._std2HeatingMethodCheckBox2.Name = "_std2HeatingMethodCheckBox2"
        Me._std2HeatingMethodCheckBox2.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std2HeatingMethodCheckBox2.Size = New System.Drawing.Size(220, 16)
        Me._std2HeatingMethodCheckBox2.TabIndex = 0
        Me._std2HeatingMethodCheckBox2.Text = "温水暖房用パネルラジエター(石油熱源)"
        Me._std2HeatingMethodCheckBox2.UseVisualStyleBackColor = True
        '
        '_std2HeatingMethodCheckBox1
        '
        Me._std2HeatingMethodCheckBox1.AutoSize = True
        Me._std2HeatingMethodCheckBox1.Location = New System.Drawing.Point(22, 18)
        Me._std2HeatingMethodCheckBox1.Margin = New System.Windows.Forms.Padding(15, 8, 3, 3)
        Me._std2HeatingMethodCheckBox1.Name = "_std2HeatingMethodCheckBox1"
        Me._std2HeatingMethodCheckBox1.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std2HeatingMethodCheckBox1.Size = New System.Drawing.Size(233, 16)
        Me._std2HeatingMethodCheckBox1.TabIndex = 0
        Me._std2HeatingMethodCheckBox1.Text = "ダクト式セントラル空調機(ヒートポンプ熱源)"
        Me._std2HeatingMethodCheckBox1.UseVisualStyleBackColor = True
        '
        '_headerLabel11
        '
        Me._headerLabel11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel11.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel11.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel11.Location = New System.Drawing.Point(13, 350)
        Me._headerLabel11.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me._headerLabel11.Name = "_headerLabel11"
        Me._headerLabel11.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel11.Size = New System.Drawing.Size(512, 18)
        Me._headerLabel11.TabIndex = 25
        Me._headerLabel11.Text = "換気"
        '
        '_headerLabel10
        '
        Me._headerLabel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel10.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel10.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel10.Location = New System.Drawing.Point(13, 113)
        Me._headerLabel10.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me._headerLabel10.Name = "_headerLabel10"
        Me._headerLabel10.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel10.Size = New System.Drawing.Size(512, 18)
        Me._headerLabel10.TabIndex = 25
        Me._headerLabel10.Text = "暖冷房"
        '
        '_headerLabel9
        '
        Me._headerLabel9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel9.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel9.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel9.Location = New System.Drawing.Point(13, 10)
        Me._headerLabel9.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me._headerLabel9.Name = "_headerLabel9"
        Me._headerLabel9.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel9.Size = New System.Drawing.Size(512, 18)
        Me._headerLabel9.TabIndex = 25
        Me._headerLabel9.Text = "外皮"
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage8.Controls.Add(Me._descriptionPanel)
        Me.TabPage8.Location = New System.Drawing.Point(4, 40)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(766, 570)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "記載図書"
        '
        'TabPage9
        '
        Me.TabPage9.AutoScroll = True
        Me.TabPage9.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage9.Controls.Add(Me._blockStd2Panel2)
        Me.TabPage9.Location = New System.Drawing.Point(4, 40)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(766, 570)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "基準_設計施工指針の附則2"
        '
        '_blockStd2Panel2
        '
        Me._blockStd2Panel2.Controls.Add(Me._std2Standard2GroupBox)
        Me._blockStd2Panel2.Controls.Add(Me._headerLabel14)
        Me._blockStd2Panel2.Location = New System.Drawing.Point(10, 8)
        Me._blockStd2Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me._blockStd2Panel2.Name = "_blockStd2Panel2"
        Me._blockStd2Panel2.Size = New System.Drawing.Size(536, 119)
        Me._blockStd2Panel2.TabIndex = 37
        '
        '_std2Standard2GroupBox
        '
        Me._std2Standard2GroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._std2Standard2GroupBox.Controls.Add(Me._std2Standard2CheckBox2)
        Me._std2Standard2GroupBox.Controls.Add(Me._std2Standard2CheckBox1)
        Me._std2Standard2GroupBox.Location = New System.Drawing.Point(15, 34)
        Me._std2Standard2GroupBox.Margin = New System.Windows.Forms.Padding(3, 6, 10, 3)
        Me._std2Standard2GroupBox.Name = "_std2Standard2GroupBox"
        Me._std2Standard2GroupBox.Size = New System.Drawing.Size(511, 68)
        Me._std2Standard2GroupBox.TabIndex = 71
        Me._std2Standard2GroupBox.TabStop = False
        Me._std2Standard2GroupBox.Text = "適用する基準"
        '
        '_std2Standard2CheckBox1
        '
        Me._std2Standard2CheckBox1.AutoSize = True
        Me._std2Standard2CheckBox1.Location = New System.Drawing.Point(22, 18)
        Me._std2Standard2CheckBox1.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._std2Standard2CheckBox1.Name = "_std2Standard2CheckBox1"
        Me._std2Standard2CheckBox1.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std2Standard2CheckBox1.Size = New System.Drawing.Size(77, 16)
        Me._std2Standard2CheckBox1.TabIndex = 24
        Me._std2Standard2CheckBox1.Text = "性能基準"
        Me._std2Standard2CheckBox1.UseVisualStyleBackColor = True
        '
        '_headerLabel14
        '
        Me._headerLabel14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel14.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel14.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel14.Location = New System.Drawing.Point(13, 10)
        Me._headerLabel14.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me._headerLabel14.Name = "_headerLabel14"
        Me._headerLabel14.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel14.Size = New System.Drawing.Size(512, 18)
        Me._headerLabel14.TabIndex = 25
        Me._headerLabel14.Text = "外皮"
        '
        '_std2Standard2CheckBox2
        '
        Me._std2Standard2CheckBox2.AutoSize = True
        Me._std2Standard2CheckBox2.Location = New System.Drawing.Point(22, 40)
        Me._std2Standard2CheckBox2.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._std2Standard2CheckBox2.Name = "_std2Standard2CheckBox2"
        Me._std2Standard2CheckBox2.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._std2Standard2CheckBox2.Size = New System.Drawing.Size(77, 16)
        Me._std2Standard2CheckBox2.TabIndex = 25
        Me._std2Standard2CheckBox2.Text = "仕様基準"
        Me._std2Standard2CheckBox2.UseVisualStyleBackColor = True
        '
        'UnitThermalPrimaryEnergy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(780, 682)
        Me.Controls.Add(Me._dummyTabControl)
        Me.Controls.Add(Me._workAreaPanel)
        Me.Name = "UnitThermalPrimaryEnergy"
        Me.Text = "UnitThermal_PrimaryEnergy"
        Me._blockStandardPanel.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me._blockRankPanel.ResumeLayout(False)
        Me._blockAreaPanel.ResumeLayout(False)
        Me._areaGroupBox.ResumeLayout(False)
        Me._areaGroupBox.PerformLayout()
        Me._descriptionPanel.ResumeLayout(False)
        Me._descriptionPanel.PerformLayout()
        Me._blockStd1Panel1.ResumeLayout(False)
        Me._std1OuterWallGroupBox.ResumeLayout(False)
        Me._std1OuterWallGroupBox.PerformLayout()
        Me._std1SolarGroupBox.ResumeLayout(False)
        Me._std1SolarGroupBox.PerformLayout()
        Me._std1HeatStorageGroupBox.ResumeLayout(False)
        Me._std1HeatStorageGroupBox.PerformLayout()
        Me._std1WindGroupBox.ResumeLayout(False)
        Me._std1WindGroupBox.PerformLayout()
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
        Me._blockCredentialPanel.ResumeLayout(False)
        Me._blockCredentialPanel.PerformLayout()
        Me._std1HotWaterSourceGroupBox.ResumeLayout(False)
        Me._std1HotWaterSourceGroupBox.PerformLayout()
        Me._std1HotWaterBathGroupBox.ResumeLayout(False)
        Me._std1HotWaterBathGroupBox.PerformLayout()
        Me._std1HotWaterPipeGroupBox.ResumeLayout(False)
        Me._std1HotWaterPipeGroupBox.PerformLayout()
        Me._std1HotWaterTapGroupBox.ResumeLayout(False)
        Me._std1HotWaterTapGroupBox.PerformLayout()
        Me._std1HotWaterBathtubGroupBox.ResumeLayout(False)
        Me._std1HotWaterBathtubGroupBox.PerformLayout()
        Me._std1HotWaterSolarGroupBox.ResumeLayout(False)
        Me._std1HotWaterSolarGroupBox.PerformLayout()
        Me._std1LightingGroupBox.ResumeLayout(False)
        Me._std1LightingGroupBox.PerformLayout()
        Me._std1SolarPowerGroupBox.ResumeLayout(False)
        Me._std1SolarPowerGroupBox.PerformLayout()
        Me._std1CoGenerationGroupBox.ResumeLayout(False)
        Me._std1CoGenerationGroupBox.PerformLayout()
        Me._blockStd1Panel2.ResumeLayout(False)
        Me._dummyTabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me._blockStd2Panel.ResumeLayout(False)
        Me._std2LightingGroupBox.ResumeLayout(False)
        Me._std2LightingGroupBox.PerformLayout()
        Me._std2StandardGroupBox.ResumeLayout(False)
        Me._std2StandardGroupBox.PerformLayout()
        Me._std2VentHeatExchangeGroupBox.ResumeLayout(False)
        Me._std2VentHeatExchangeGroupBox.PerformLayout()
        Me._std2HotWaterCoolingGroupBox.ResumeLayout(False)
        Me._std2HotWaterCoolingGroupBox.PerformLayout()
        Me._std2CoolingMethodGroupBox.ResumeLayout(False)
        Me._std2CoolingMethodGroupBox.PerformLayout()
        Me._std2VentMethodGroupBox.ResumeLayout(False)
        Me._std2VentMethodGroupBox.PerformLayout()
        Me._std2HeatingMethodGroupBox.ResumeLayout(False)
        Me._std2HeatingMethodGroupBox.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me._blockStd2Panel2.ResumeLayout(False)
        Me._std2Standard2GroupBox.ResumeLayout(False)
        Me._std2Standard2GroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
