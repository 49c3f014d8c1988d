Namespace ZALLALOR
Partial Public Class BuildingStructDetail
    Inherits ZALLALOR.BuildingWorkPageFormBase

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._workAreaPanel = New System.Windows.Forms.Panel
        Me._mainTabControl = New System.Windows.Forms.TabControl
        Me._structureTabpage = New System.Windows.Forms.TabPage
        Me._containerStructurePanel = New System.Windows.Forms.Panel
        Me._blockIsolationRankPanel = New System.Windows.Forms.Panel
        Me._isolationCredentialSnowGroupBox = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me._isolationCredentialSnowCheckBox = New System.Windows.Forms.CheckBox
        Me._isolationCredentialSnowLabel = New System.Windows.Forms.Label
        Me._isolationCredentialSnowTextBox = New System.Windows.Forms.TextBox
        Me._isolationCredentialWindGroupBox = New System.Windows.Forms.GroupBox
        Me.Label18 = New System.Windows.Forms.Label
        Me._isolationCredentialWindCheckBox = New System.Windows.Forms.CheckBox
        Me._isolationCredentialWindLabel = New System.Windows.Forms.Label
        Me._isolationCredentialWindTextBox = New System.Windows.Forms.TextBox
        Me._headerLabel3 = New System.Windows.Forms.Label
        Me._isolationRankSnowGroupBox = New System.Windows.Forms.GroupBox
        Me._isolationRankSnowNotApplicableCheckBox = New System.Windows.Forms.CheckBox
        Me._isolationRankSnowCheckBox2 = New System.Windows.Forms.CheckBox
        Me._isolationRankSnowCheckBox1 = New System.Windows.Forms.CheckBox
        Me._isolationRankWindGroupBox = New System.Windows.Forms.GroupBox
        Me._isolationRankWindCheckBox2 = New System.Windows.Forms.CheckBox
        Me._isolationRankWindCheckBox1 = New System.Windows.Forms.CheckBox
        Me._headerLabel2 = New System.Windows.Forms.Label
        Me._structureGroupBox = New System.Windows.Forms.GroupBox
        Me._structureOtherCheckBox = New System.Windows.Forms.CheckBox
        Me._structureIsolationCheckBox = New System.Windows.Forms.CheckBox
        Me._blockOtherCalcMethodWoodenPanel = New System.Windows.Forms.Panel
        Me._calcWallQuantityPanel = New System.Windows.Forms.Panel
        Me.Label36 = New System.Windows.Forms.Label
        Me._otherWoodenCalcMethodCheckBox1SubA1 = New System.Windows.Forms.CheckBox
        Me._otherWoodenCalcMethodCheckBox1SubA2 = New System.Windows.Forms.CheckBox
        Me._otherWoodenCalcMethodCheckBox1SubB1 = New System.Windows.Forms.CheckBox
        Me._otherWoodenCalcMethodCheckBox1SubB2 = New System.Windows.Forms.CheckBox
        Me._otherWoodenCalcMethodCheckBox1SubB3 = New System.Windows.Forms.CheckBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me._otherWoodenCalcMethodMinisterCheckBox = New System.Windows.Forms.CheckBox
        Me._otherWoodenCalcMethodCheckBox5 = New System.Windows.Forms.CheckBox
        Me._otherWoodenCalcMethodCheckBox4 = New System.Windows.Forms.CheckBox
        Me._otherWoodenCalcMethodCheckBox3 = New System.Windows.Forms.CheckBox
        Me._otherWoodenCalcMethodCheckBox2Sub = New System.Windows.Forms.CheckBox
        Me._otherWoodenCalcMethodCheckBox2 = New System.Windows.Forms.CheckBox
        Me._otherWoodenCalcMethodCheckBox1 = New System.Windows.Forms.CheckBox
        Me._headerLabel7 = New System.Windows.Forms.Label
        Me._blockIsolationTopPanel = New System.Windows.Forms.Panel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label44 = New System.Windows.Forms.Label
        Me._displayItemHeaderLabel2 = New System.Windows.Forms.Label
        Me._isolationH12SubCheckBox2 = New System.Windows.Forms.CheckBox
        Me._headerLabel0 = New System.Windows.Forms.Label
        Me._headerLabel1 = New System.Windows.Forms.Label
        Me._isolationDocumentCheckBox = New System.Windows.Forms.CheckBox
        Me._isolationH12CheckBox = New System.Windows.Forms.CheckBox
        Me._isolationH12SubCheckBox1 = New System.Windows.Forms.CheckBox
        Me._blockOtherCalcMethodPanel = New System.Windows.Forms.Panel
        Me.Label24 = New System.Windows.Forms.Label
        Me._otherCalcMethodMinisterCheckBox = New System.Windows.Forms.CheckBox
        Me._otherCalcMethodCheckBox5 = New System.Windows.Forms.CheckBox
        Me._otherCalcMethodCheckBox4 = New System.Windows.Forms.CheckBox
        Me._otherCalcMethodCheckBox3 = New System.Windows.Forms.CheckBox
        Me._otherCalcMethodCheckBox2 = New System.Windows.Forms.CheckBox
        Me._otherCalcMethodCheckBox1 = New System.Windows.Forms.CheckBox
        Me._headerLabel6 = New System.Windows.Forms.Label
        Me._blockOtherCredentialPanel = New System.Windows.Forms.Panel
        Me._headerLabel5 = New System.Windows.Forms.Label
        Me._otherCredentialSnowGroupBox = New System.Windows.Forms.GroupBox
        Me.Label21 = New System.Windows.Forms.Label
        Me._otherCredentialSnowCheckBox = New System.Windows.Forms.CheckBox
        Me._otherCredentialSnowSubCheckBox3 = New System.Windows.Forms.CheckBox
        Me._otherCredentialSnowSubCheckBox2 = New System.Windows.Forms.CheckBox
        Me._otherCredentialSnowSubCheckBox1 = New System.Windows.Forms.CheckBox
        Me._otherCredentialSnowLabel = New System.Windows.Forms.Label
        Me._otherCredentialSnowTextBox = New System.Windows.Forms.TextBox
        Me._otherCredentialWindGroupBox = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me._otherCredentialWindCheckBox = New System.Windows.Forms.CheckBox
        Me._otherCredentialWindSubCheckBox3 = New System.Windows.Forms.CheckBox
        Me._otherCredentialWindSubCheckBox2 = New System.Windows.Forms.CheckBox
        Me._otherCredentialWindSubCheckBox1 = New System.Windows.Forms.CheckBox
        Me._otherCredentialWindLabel = New System.Windows.Forms.Label
        Me._otherCredentialWindTextBox = New System.Windows.Forms.TextBox
        Me._otherCredentialDamageGroupBox = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me._otherCredentialDamageCheckBox = New System.Windows.Forms.CheckBox
        Me._otherCredentialDamageSubCheckBox3 = New System.Windows.Forms.CheckBox
        Me._otherCredentialDamageSubCheckBox2 = New System.Windows.Forms.CheckBox
        Me._otherCredentialDamageSubCheckBox1 = New System.Windows.Forms.CheckBox
        Me._otherCredentialDamageLabel = New System.Windows.Forms.Label
        Me._otherCredentialDamageTextBox = New System.Windows.Forms.TextBox
        Me.CheckBox60 = New System.Windows.Forms.CheckBox
        Me._otherCredentialCollapseGroupBox = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me._otherCredentialCollapseCheckBox = New System.Windows.Forms.CheckBox
        Me._otherCredentialCollapseSubCheckBox3 = New System.Windows.Forms.CheckBox
        Me._otherCredentialCollapseSubCheckBox2 = New System.Windows.Forms.CheckBox
        Me._otherCredentialCollapseSubCheckBox1 = New System.Windows.Forms.CheckBox
        Me._otherCredentialCollapseLabel = New System.Windows.Forms.Label
        Me._otherCredentialCollapseTextBox = New System.Windows.Forms.TextBox
        Me.CheckBox64 = New System.Windows.Forms.CheckBox
        Me._blockOtherRankPanel = New System.Windows.Forms.Panel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label46 = New System.Windows.Forms.Label
        Me._otherRankSnowGroupBox = New System.Windows.Forms.GroupBox
        Me._otherRankSnowNotApplicableCheckBox = New System.Windows.Forms.CheckBox
        Me._otherRankSnowCheckBox2 = New System.Windows.Forms.CheckBox
        Me._otherRankSnowCheckBox1 = New System.Windows.Forms.CheckBox
        Me._otherRankWindGroupBox = New System.Windows.Forms.GroupBox
        Me._otherRankWindCheckBox2 = New System.Windows.Forms.CheckBox
        Me._otherRankWindCheckBox1 = New System.Windows.Forms.CheckBox
        Me._headerLabel4 = New System.Windows.Forms.Label
        Me._otherRankDamageGroupBox = New System.Windows.Forms.GroupBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me._otherRankDamageCheckBox3 = New System.Windows.Forms.CheckBox
        Me._otherRankDamageCheckBox2 = New System.Windows.Forms.CheckBox
        Me._otherRankDamageCheckBox1 = New System.Windows.Forms.CheckBox
        Me._otherRankCollapseGroupBox = New System.Windows.Forms.GroupBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me._otherRankCollapseCheckBox3 = New System.Windows.Forms.CheckBox
        Me._otherRankCollapseCheckBox2 = New System.Windows.Forms.CheckBox
        Me._otherRankCollapseCheckBox1 = New System.Windows.Forms.CheckBox
        Me._displayItemHeaderLabel1 = New System.Windows.Forms.Label
        Me._groundTabPage = New System.Windows.Forms.TabPage
        Me._containerGroundPanel = New System.Windows.Forms.Panel
        Me._groundSurveyMethodLabel1 = New System.Windows.Forms.Label
        Me._groundSurveyMethodComboBox1 = New ZALLALOR.WheelEventCancelComboBox
        Me._groundSurveyMethodTextBox2 = New System.Windows.Forms.TextBox
        Me._displayItemHeaderLabel4 = New System.Windows.Forms.Label
        Me._groundSurveyMethodComboBox2 = New ZALLALOR.WheelEventCancelComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me._groundSurveyMethodTextBox1 = New System.Windows.Forms.TextBox
        Me._pileCheckBox = New System.Windows.Forms.CheckBox
        Me._groundSurveyMethodLabel2 = New System.Windows.Forms.Label
        Me._blockImprovePanel = New System.Windows.Forms.Panel
        Me._improveGroupBox = New System.Windows.Forms.GroupBox
        Me._improveMethodTextBox2 = New System.Windows.Forms.TextBox
        Me._improveMethodTextBox1 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me._improveMethodComboBox2 = New ZALLALOR.WheelEventCancelComboBox
        Me._improveMethodComboBox1 = New ZALLALOR.WheelEventCancelComboBox
        Me._improveMethodLabel2 = New System.Windows.Forms.Label
        Me._improveModeCheckBox2 = New System.Windows.Forms.CheckBox
        Me._improveModeCheckBox1 = New System.Windows.Forms.CheckBox
        Me._improveMethodLabel1 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me._improveModeTextBox2 = New System.Windows.Forms.TextBox
        Me._improveModeTextBox1 = New System.Windows.Forms.TextBox
        Me._improveGroupBox2 = New System.Windows.Forms.GroupBox
        Me._improveFormCheckBox4 = New System.Windows.Forms.CheckBox
        Me._improveFormCheckBox3 = New System.Windows.Forms.CheckBox
        Me._improveFormTextBox = New System.Windows.Forms.TextBox
        Me._improveFormCheckBox2 = New System.Windows.Forms.CheckBox
        Me._improveFormCheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label51 = New System.Windows.Forms.Label
        Me._improveStructureMethodTextBox = New System.Windows.Forms.TextBox
        Me._improveStructureMethodCheckBox2 = New System.Windows.Forms.CheckBox
        Me._improveStructureMethodCheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label52 = New System.Windows.Forms.Label
        Me._blockGroundPanel = New System.Windows.Forms.Panel
        Me._groundGroupBox = New System.Windows.Forms.GroupBox
        Me._groundImproveTextBox2 = New System.Windows.Forms.TextBox
        Me._groundImproveTextBox1 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me._groundImproveComboBox2 = New ZALLALOR.WheelEventCancelComboBox
        Me._groundImproveComboBox1 = New ZALLALOR.WheelEventCancelComboBox
        Me._groundImproveLabel2 = New System.Windows.Forms.Label
        Me._groundImproveLabel1 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me._groundTextBox = New System.Windows.Forms.TextBox
        Me._directGroundGroupBox = New System.Windows.Forms.GroupBox
        Me._groundFormCheckBox4 = New System.Windows.Forms.CheckBox
        Me._groundFormCheckBox3 = New System.Windows.Forms.CheckBox
        Me._groundFormTextBox = New System.Windows.Forms.TextBox
        Me._groundFormCheckBox2 = New System.Windows.Forms.CheckBox
        Me._groundFormCheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label20 = New System.Windows.Forms.Label
        Me._structureMethodTextBox = New System.Windows.Forms.TextBox
        Me._structureMethodCheckBox2 = New System.Windows.Forms.CheckBox
        Me._structureMethodCheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label23 = New System.Windows.Forms.Label
        Me._displayItemHeaderLabel5 = New System.Windows.Forms.Label
        Me._groundCheckBox = New System.Windows.Forms.CheckBox
        Me._displayItemHeaderLabel3 = New System.Windows.Forms.Label
        Me._improveCheckBox = New System.Windows.Forms.CheckBox
        Me._blockPilePanel = New System.Windows.Forms.Panel
        Me._pileBearingCapacityGroupBox = New System.Windows.Forms.GroupBox
        Me._pileBearingCapacitySheet = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me._pileFoundationGroupBox = New System.Windows.Forms.GroupBox
        Me._pileImagePanel = New System.Windows.Forms.Panel
        Me.Label32 = New System.Windows.Forms.Label
        Me._pileSheet = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._pileFoundationMethodCheckBox2 = New System.Windows.Forms.CheckBox
        Me._pileFoundationMethodCheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label27 = New System.Windows.Forms.Label
        Me._pileFoundationTypeCheckBox2 = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me._pileFoundationTypeCheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me._descriptionPanel = New System.Windows.Forms.Panel
        Me._descriptionGroupBox3 = New System.Windows.Forms.GroupBox
        Me._descriptionCheckBox7 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox9 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox8 = New System.Windows.Forms.CheckBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me._descriptionTextBox7 = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me._descriptionTextBox8 = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me._descriptionTextBox9 = New System.Windows.Forms.TextBox
        Me._descriptionGroupBox2 = New System.Windows.Forms.GroupBox
        Me._descriptionCheckBox5 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox6 = New System.Windows.Forms.CheckBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me._descriptionTextBox4 = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me._descriptionTextBox5 = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me._descriptionTextBox6 = New System.Windows.Forms.TextBox
        Me._descriptionGroupBox1 = New System.Windows.Forms.GroupBox
        Me._descriptionCheckBox10 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox1 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox2 = New System.Windows.Forms.CheckBox
        Me._descriptionLabel3 = New System.Windows.Forms.Label
        Me._descriptionCheckBox4 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox3 = New System.Windows.Forms.CheckBox
        Me._descriptionTextBox1 = New System.Windows.Forms.TextBox
        Me._descriptionLabel2 = New System.Windows.Forms.Label
        Me._descriptionTextBox2 = New System.Windows.Forms.TextBox
        Me._descriptionTextBox3 = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me._descriptionLabel1 = New System.Windows.Forms.Label
        Me._descriptionHeaderLabel = New System.Windows.Forms.Label
        Me._workAreaPanel.SuspendLayout()
        Me._mainTabControl.SuspendLayout()
        Me._structureTabpage.SuspendLayout()
        Me._containerStructurePanel.SuspendLayout()
        Me._blockIsolationRankPanel.SuspendLayout()
        Me._isolationCredentialSnowGroupBox.SuspendLayout()
        Me._isolationCredentialWindGroupBox.SuspendLayout()
        Me._isolationRankSnowGroupBox.SuspendLayout()
        Me._isolationRankWindGroupBox.SuspendLayout()
        Me._structureGroupBox.SuspendLayout()
        Me._blockOtherCalcMethodWoodenPanel.SuspendLayout()
        Me._calcWallQuantityPanel.SuspendLayout()
        Me._blockIsolationTopPanel.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me._blockOtherCalcMethodPanel.SuspendLayout()
        Me._blockOtherCredentialPanel.SuspendLayout()
        Me._otherCredentialSnowGroupBox.SuspendLayout()
        Me._otherCredentialWindGroupBox.SuspendLayout()
        Me._otherCredentialDamageGroupBox.SuspendLayout()
        Me._otherCredentialCollapseGroupBox.SuspendLayout()
        Me._blockOtherRankPanel.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me._otherRankSnowGroupBox.SuspendLayout()
        Me._otherRankWindGroupBox.SuspendLayout()
        Me._otherRankDamageGroupBox.SuspendLayout()
        Me._otherRankCollapseGroupBox.SuspendLayout()
        Me._groundTabPage.SuspendLayout()
        Me._containerGroundPanel.SuspendLayout()
        Me._blockImprovePanel.SuspendLayout()
        Me._improveGroupBox.SuspendLayout()
        Me._improveGroupBox2.SuspendLayout()
        Me._blockGroundPanel.SuspendLayout()
        Me._groundGroupBox.SuspendLayout()
        Me._directGroundGroupBox.SuspendLayout()
        Me._blockPilePanel.SuspendLayout()
        Me._pileBearingCapacityGroupBox.SuspendLayout()
        CType(Me._pileBearingCapacitySheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._pileFoundationGroupBox.SuspendLayout()
        CType(Me._pileSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._descriptionPanel.SuspendLayout()
        Me._descriptionGroupBox3.SuspendLayout()
        Me._descriptionGroupBox2.SuspendLayout()
        Me._descriptionGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.Controls.Add(Me._mainTabControl)
        Me._workAreaPanel.Location = New System.Drawing.Point(12, 12)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(682, 790)
        Me._workAreaPanel.TabIndex = 0
        '
        '_mainTabControl
        '
        Me._mainTabControl.Controls.Add(Me._structureTabpage)
        Me._mainTabControl.Controls.Add(Me._groundTabPage)
        Me._mainTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me._mainTabControl.Location = New System.Drawing.Point(0, 0)
        Me._mainTabControl.Name = "_mainTabControl"
        Me._mainTabControl.SelectedIndex = 0
        Me._mainTabControl.Size = New System.Drawing.Size(682, 790)
        Me._mainTabControl.TabIndex = 134
        '
        '_structureTabpage
        '
        Me._structureTabpage.AutoScroll = True
        Me._structureTabpage.Controls.Add(Me._containerStructurePanel)
        Me._structureTabpage.Location = New System.Drawing.Point(4, 22)
        Me._structureTabpage.Margin = New System.Windows.Forms.Padding(0)
        Me._structureTabpage.Name = "_structureTabpage"
        Me._structureTabpage.Size = New System.Drawing.Size(674, 764)
        Me._structureTabpage.TabIndex = 0
        Me._structureTabpage.Text = "構造躯体"
        Me._structureTabpage.UseVisualStyleBackColor = True
        '
        '_containerStructurePanel
        '
        Me._containerStructurePanel.BackColor = System.Drawing.SystemColors.Control
        Me._containerStructurePanel.Controls.Add(Me._blockIsolationRankPanel)
        Me._containerStructurePanel.Controls.Add(Me._structureGroupBox)
        Me._containerStructurePanel.Controls.Add(Me._blockOtherCalcMethodWoodenPanel)
        Me._containerStructurePanel.Controls.Add(Me._blockIsolationTopPanel)
        Me._containerStructurePanel.Controls.Add(Me._blockOtherCalcMethodPanel)
        Me._containerStructurePanel.Controls.Add(Me._blockOtherCredentialPanel)
        Me._containerStructurePanel.Controls.Add(Me._blockOtherRankPanel)
        Me._containerStructurePanel.Location = New System.Drawing.Point(6, 6)
        Me._containerStructurePanel.Margin = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me._containerStructurePanel.Name = "_containerStructurePanel"
        Me._containerStructurePanel.Size = New System.Drawing.Size(640, 1960)
        Me._containerStructurePanel.TabIndex = 82
        '
        '_blockIsolationRankPanel
        '
        Me._blockIsolationRankPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockIsolationRankPanel.Controls.Add(Me._isolationCredentialSnowGroupBox)
        Me._blockIsolationRankPanel.Controls.Add(Me._isolationCredentialWindGroupBox)
        Me._blockIsolationRankPanel.Controls.Add(Me._headerLabel3)
        Me._blockIsolationRankPanel.Controls.Add(Me._isolationRankSnowGroupBox)
        Me._blockIsolationRankPanel.Controls.Add(Me._isolationRankWindGroupBox)
        Me._blockIsolationRankPanel.Controls.Add(Me._headerLabel2)
        Me._blockIsolationRankPanel.Location = New System.Drawing.Point(0, 329)
        Me._blockIsolationRankPanel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._blockIsolationRankPanel.Name = "_blockIsolationRankPanel"
        Me._blockIsolationRankPanel.Size = New System.Drawing.Size(640, 343)
        Me._blockIsolationRankPanel.TabIndex = 264
        '
        '_isolationCredentialSnowGroupBox
        '
        Me._isolationCredentialSnowGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._isolationCredentialSnowGroupBox.Controls.Add(Me.Label15)
        Me._isolationCredentialSnowGroupBox.Controls.Add(Me._isolationCredentialSnowCheckBox)
        Me._isolationCredentialSnowGroupBox.Controls.Add(Me._isolationCredentialSnowLabel)
        Me._isolationCredentialSnowGroupBox.Controls.Add(Me._isolationCredentialSnowTextBox)
        Me._isolationCredentialSnowGroupBox.Location = New System.Drawing.Point(26, 268)
        Me._isolationCredentialSnowGroupBox.Margin = New System.Windows.Forms.Padding(26, 5, 10, 3)
        Me._isolationCredentialSnowGroupBox.Name = "_isolationCredentialSnowGroupBox"
        Me._isolationCredentialSnowGroupBox.Size = New System.Drawing.Size(600, 74)
        Me._isolationCredentialSnowGroupBox.TabIndex = 269
        Me._isolationCredentialSnowGroupBox.TabStop = False
        Me._isolationCredentialSnowGroupBox.Text = "1-5 耐積雪等級"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(164, 21)
        Me.Label15.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(150, 12)
        Me.Label15.TabIndex = 363
        Me.Label15.Text = "※等級２の場合は特認を選択"
        '
        '_isolationCredentialSnowCheckBox
        '
        Me._isolationCredentialSnowCheckBox.AutoSize = True
        Me._isolationCredentialSnowCheckBox.Location = New System.Drawing.Point(16, 20)
        Me._isolationCredentialSnowCheckBox.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._isolationCredentialSnowCheckBox.Name = "_isolationCredentialSnowCheckBox"
        Me._isolationCredentialSnowCheckBox.Size = New System.Drawing.Size(120, 16)
        Me._isolationCredentialSnowCheckBox.TabIndex = 362
        Me._isolationCredentialSnowCheckBox.Text = "特別評価方法認定"
        Me._isolationCredentialSnowCheckBox.UseVisualStyleBackColor = False
        '
        '_isolationCredentialSnowLabel
        '
        Me._isolationCredentialSnowLabel.AutoSize = True
        Me._isolationCredentialSnowLabel.Location = New System.Drawing.Point(14, 44)
        Me._isolationCredentialSnowLabel.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._isolationCredentialSnowLabel.Name = "_isolationCredentialSnowLabel"
        Me._isolationCredentialSnowLabel.Size = New System.Drawing.Size(59, 12)
        Me._isolationCredentialSnowLabel.TabIndex = 361
        Me._isolationCredentialSnowLabel.Text = "認定番号："
        '
        '_isolationCredentialSnowTextBox
        '
        Me._isolationCredentialSnowTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._isolationCredentialSnowTextBox.Location = New System.Drawing.Point(79, 41)
        Me._isolationCredentialSnowTextBox.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._isolationCredentialSnowTextBox.MaxLength = 30
        Me._isolationCredentialSnowTextBox.Name = "_isolationCredentialSnowTextBox"
        Me._isolationCredentialSnowTextBox.Size = New System.Drawing.Size(180, 19)
        Me._isolationCredentialSnowTextBox.TabIndex = 360
        '
        '_isolationCredentialWindGroupBox
        '
        Me._isolationCredentialWindGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._isolationCredentialWindGroupBox.Controls.Add(Me.Label18)
        Me._isolationCredentialWindGroupBox.Controls.Add(Me._isolationCredentialWindCheckBox)
        Me._isolationCredentialWindGroupBox.Controls.Add(Me._isolationCredentialWindLabel)
        Me._isolationCredentialWindGroupBox.Controls.Add(Me._isolationCredentialWindTextBox)
        Me._isolationCredentialWindGroupBox.Location = New System.Drawing.Point(26, 186)
        Me._isolationCredentialWindGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 10, 3)
        Me._isolationCredentialWindGroupBox.Name = "_isolationCredentialWindGroupBox"
        Me._isolationCredentialWindGroupBox.Size = New System.Drawing.Size(600, 74)
        Me._isolationCredentialWindGroupBox.TabIndex = 268
        Me._isolationCredentialWindGroupBox.TabStop = False
        Me._isolationCredentialWindGroupBox.Text = "1-4 耐風等級"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(164, 21)
        Me.Label18.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(150, 12)
        Me.Label18.TabIndex = 359
        Me.Label18.Text = "※等級２の場合は特認を選択"
        '
        '_isolationCredentialWindCheckBox
        '
        Me._isolationCredentialWindCheckBox.AutoSize = True
        Me._isolationCredentialWindCheckBox.Location = New System.Drawing.Point(18, 20)
        Me._isolationCredentialWindCheckBox.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._isolationCredentialWindCheckBox.Name = "_isolationCredentialWindCheckBox"
        Me._isolationCredentialWindCheckBox.Size = New System.Drawing.Size(120, 16)
        Me._isolationCredentialWindCheckBox.TabIndex = 357
        Me._isolationCredentialWindCheckBox.Text = "特別評価方法認定"
        Me._isolationCredentialWindCheckBox.UseVisualStyleBackColor = False
        '
        '_isolationCredentialWindLabel
        '
        Me._isolationCredentialWindLabel.AutoSize = True
        Me._isolationCredentialWindLabel.Location = New System.Drawing.Point(16, 44)
        Me._isolationCredentialWindLabel.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._isolationCredentialWindLabel.Name = "_isolationCredentialWindLabel"
        Me._isolationCredentialWindLabel.Size = New System.Drawing.Size(59, 12)
        Me._isolationCredentialWindLabel.TabIndex = 354
        Me._isolationCredentialWindLabel.Text = "認定番号："
        '
        '_isolationCredentialWindTextBox
        '
        Me._isolationCredentialWindTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._isolationCredentialWindTextBox.Location = New System.Drawing.Point(81, 41)
        Me._isolationCredentialWindTextBox.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._isolationCredentialWindTextBox.MaxLength = 30
        Me._isolationCredentialWindTextBox.Name = "_isolationCredentialWindTextBox"
        Me._isolationCredentialWindTextBox.Size = New System.Drawing.Size(180, 19)
        Me._isolationCredentialWindTextBox.TabIndex = 353
        '
        '_headerLabel3
        '
        Me._headerLabel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel3.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel3.Location = New System.Drawing.Point(13, 158)
        Me._headerLabel3.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel3.Name = "_headerLabel3"
        Me._headerLabel3.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel3.Size = New System.Drawing.Size(616, 18)
        Me._headerLabel3.TabIndex = 267
        Me._headerLabel3.Text = "認定書等（品確法）の活用"
        '
        '_isolationRankSnowGroupBox
        '
        Me._isolationRankSnowGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._isolationRankSnowGroupBox.Controls.Add(Me._isolationRankSnowNotApplicableCheckBox)
        Me._isolationRankSnowGroupBox.Controls.Add(Me._isolationRankSnowCheckBox2)
        Me._isolationRankSnowGroupBox.Controls.Add(Me._isolationRankSnowCheckBox1)
        Me._isolationRankSnowGroupBox.Location = New System.Drawing.Point(26, 80)
        Me._isolationRankSnowGroupBox.Margin = New System.Windows.Forms.Padding(13, 5, 10, 3)
        Me._isolationRankSnowGroupBox.Name = "_isolationRankSnowGroupBox"
        Me._isolationRankSnowGroupBox.Size = New System.Drawing.Size(603, 65)
        Me._isolationRankSnowGroupBox.TabIndex = 266
        Me._isolationRankSnowGroupBox.TabStop = False
        Me._isolationRankSnowGroupBox.Text = "1-5 耐積雪等級"
        '
        '_isolationRankSnowNotApplicableCheckBox
        '
        Me._isolationRankSnowNotApplicableCheckBox.AutoSize = True
        Me._isolationRankSnowNotApplicableCheckBox.Location = New System.Drawing.Point(18, 18)
        Me._isolationRankSnowNotApplicableCheckBox.Margin = New System.Windows.Forms.Padding(15, 3, 0, 0)
        Me._isolationRankSnowNotApplicableCheckBox.Name = "_isolationRankSnowNotApplicableCheckBox"
        Me._isolationRankSnowNotApplicableCheckBox.Size = New System.Drawing.Size(96, 16)
        Me._isolationRankSnowNotApplicableCheckBox.TabIndex = 104
        Me._isolationRankSnowNotApplicableCheckBox.Text = "該当区域以外"
        Me._isolationRankSnowNotApplicableCheckBox.UseVisualStyleBackColor = False
        '
        '_isolationRankSnowCheckBox2
        '
        Me._isolationRankSnowCheckBox2.AutoSize = True
        Me._isolationRankSnowCheckBox2.Enabled = False
        Me._isolationRankSnowCheckBox2.Location = New System.Drawing.Point(90, 41)
        Me._isolationRankSnowCheckBox2.Margin = New System.Windows.Forms.Padding(15, 3, 0, 0)
        Me._isolationRankSnowCheckBox2.Name = "_isolationRankSnowCheckBox2"
        Me._isolationRankSnowCheckBox2.Size = New System.Drawing.Size(56, 16)
        Me._isolationRankSnowCheckBox2.TabIndex = 4
        Me._isolationRankSnowCheckBox2.Tag = "1"
        Me._isolationRankSnowCheckBox2.Text = "等級１"
        Me._isolationRankSnowCheckBox2.UseVisualStyleBackColor = False
        '
        '_isolationRankSnowCheckBox1
        '
        Me._isolationRankSnowCheckBox1.AutoSize = True
        Me._isolationRankSnowCheckBox1.Enabled = False
        Me._isolationRankSnowCheckBox1.Location = New System.Drawing.Point(18, 41)
        Me._isolationRankSnowCheckBox1.Margin = New System.Windows.Forms.Padding(15, 3, 0, 0)
        Me._isolationRankSnowCheckBox1.Name = "_isolationRankSnowCheckBox1"
        Me._isolationRankSnowCheckBox1.Size = New System.Drawing.Size(56, 16)
        Me._isolationRankSnowCheckBox1.TabIndex = 3
        Me._isolationRankSnowCheckBox1.Tag = "2"
        Me._isolationRankSnowCheckBox1.Text = "等級２"
        Me._isolationRankSnowCheckBox1.UseVisualStyleBackColor = False
        '
        '_isolationRankWindGroupBox
        '
        Me._isolationRankWindGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._isolationRankWindGroupBox.Controls.Add(Me._isolationRankWindCheckBox2)
        Me._isolationRankWindGroupBox.Controls.Add(Me._isolationRankWindCheckBox1)
        Me._isolationRankWindGroupBox.Location = New System.Drawing.Point(26, 28)
        Me._isolationRankWindGroupBox.Margin = New System.Windows.Forms.Padding(13, 10, 10, 3)
        Me._isolationRankWindGroupBox.Name = "_isolationRankWindGroupBox"
        Me._isolationRankWindGroupBox.Size = New System.Drawing.Size(603, 44)
        Me._isolationRankWindGroupBox.TabIndex = 265
        Me._isolationRankWindGroupBox.TabStop = False
        Me._isolationRankWindGroupBox.Text = "1-4 耐風等級"
        '
        '_isolationRankWindCheckBox2
        '
        Me._isolationRankWindCheckBox2.AutoSize = True
        Me._isolationRankWindCheckBox2.Location = New System.Drawing.Point(90, 18)
        Me._isolationRankWindCheckBox2.Margin = New System.Windows.Forms.Padding(15, 3, 0, 0)
        Me._isolationRankWindCheckBox2.Name = "_isolationRankWindCheckBox2"
        Me._isolationRankWindCheckBox2.Size = New System.Drawing.Size(56, 16)
        Me._isolationRankWindCheckBox2.TabIndex = 4
        Me._isolationRankWindCheckBox2.Tag = "1"
        Me._isolationRankWindCheckBox2.Text = "等級１"
        Me._isolationRankWindCheckBox2.UseVisualStyleBackColor = False
        '
        '_isolationRankWindCheckBox1
        '
        Me._isolationRankWindCheckBox1.AutoSize = True
        Me._isolationRankWindCheckBox1.Location = New System.Drawing.Point(18, 18)
        Me._isolationRankWindCheckBox1.Margin = New System.Windows.Forms.Padding(15, 3, 0, 0)
        Me._isolationRankWindCheckBox1.Name = "_isolationRankWindCheckBox1"
        Me._isolationRankWindCheckBox1.Size = New System.Drawing.Size(56, 16)
        Me._isolationRankWindCheckBox1.TabIndex = 3
        Me._isolationRankWindCheckBox1.Tag = "2"
        Me._isolationRankWindCheckBox1.Text = "等級２"
        Me._isolationRankWindCheckBox1.UseVisualStyleBackColor = False
        '
        '_headerLabel2
        '
        Me._headerLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel2.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel2.Location = New System.Drawing.Point(13, 0)
        Me._headerLabel2.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me._headerLabel2.Name = "_headerLabel2"
        Me._headerLabel2.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel2.Size = New System.Drawing.Size(616, 18)
        Me._headerLabel2.TabIndex = 255
        Me._headerLabel2.Text = "1-4　耐風等級、1-5　耐積雪等級"
        '
        '_structureGroupBox
        '
        Me._structureGroupBox.Controls.Add(Me._structureOtherCheckBox)
        Me._structureGroupBox.Controls.Add(Me._structureIsolationCheckBox)
        Me._structureGroupBox.Location = New System.Drawing.Point(8, 8)
        Me._structureGroupBox.Margin = New System.Windows.Forms.Padding(8, 8, 3, 0)
        Me._structureGroupBox.Name = "_structureGroupBox"
        Me._structureGroupBox.Size = New System.Drawing.Size(243, 43)
        Me._structureGroupBox.TabIndex = 72
        Me._structureGroupBox.TabStop = False
        Me._structureGroupBox.Text = "構造躯体"
        '
        '_structureOtherCheckBox
        '
        Me._structureOtherCheckBox.AutoSize = True
        Me._structureOtherCheckBox.Location = New System.Drawing.Point(113, 18)
        Me._structureOtherCheckBox.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._structureOtherCheckBox.Name = "_structureOtherCheckBox"
        Me._structureOtherCheckBox.Size = New System.Drawing.Size(55, 16)
        Me._structureOtherCheckBox.TabIndex = 0
        Me._structureOtherCheckBox.Text = "その他"
        Me._structureOtherCheckBox.UseVisualStyleBackColor = True
        '
        '_structureIsolationCheckBox
        '
        Me._structureIsolationCheckBox.AutoSize = True
        Me._structureIsolationCheckBox.Location = New System.Drawing.Point(16, 18)
        Me._structureIsolationCheckBox.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._structureIsolationCheckBox.Name = "_structureIsolationCheckBox"
        Me._structureIsolationCheckBox.Size = New System.Drawing.Size(84, 16)
        Me._structureIsolationCheckBox.TabIndex = 0
        Me._structureIsolationCheckBox.Text = "免震建築物"
        Me._structureIsolationCheckBox.UseVisualStyleBackColor = True
        '
        '_blockOtherCalcMethodWoodenPanel
        '
        Me._blockOtherCalcMethodWoodenPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockOtherCalcMethodWoodenPanel.Controls.Add(Me._calcWallQuantityPanel)
        Me._blockOtherCalcMethodWoodenPanel.Controls.Add(Me.Label34)
        Me._blockOtherCalcMethodWoodenPanel.Controls.Add(Me._otherWoodenCalcMethodMinisterCheckBox)
        Me._blockOtherCalcMethodWoodenPanel.Controls.Add(Me._otherWoodenCalcMethodCheckBox5)
        Me._blockOtherCalcMethodWoodenPanel.Controls.Add(Me._otherWoodenCalcMethodCheckBox4)
        Me._blockOtherCalcMethodWoodenPanel.Controls.Add(Me._otherWoodenCalcMethodCheckBox3)
        Me._blockOtherCalcMethodWoodenPanel.Controls.Add(Me._otherWoodenCalcMethodCheckBox2Sub)
        Me._blockOtherCalcMethodWoodenPanel.Controls.Add(Me._otherWoodenCalcMethodCheckBox2)
        Me._blockOtherCalcMethodWoodenPanel.Controls.Add(Me._otherWoodenCalcMethodCheckBox1)
        Me._blockOtherCalcMethodWoodenPanel.Controls.Add(Me._headerLabel7)
        Me._blockOtherCalcMethodWoodenPanel.Location = New System.Drawing.Point(0, 1662)
        Me._blockOtherCalcMethodWoodenPanel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._blockOtherCalcMethodWoodenPanel.Name = "_blockOtherCalcMethodWoodenPanel"
        Me._blockOtherCalcMethodWoodenPanel.Size = New System.Drawing.Size(640, 243)
        Me._blockOtherCalcMethodWoodenPanel.TabIndex = 269
        '
        '_calcWallQuantityPanel
        '
        Me._calcWallQuantityPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._calcWallQuantityPanel.Controls.Add(Me.Label36)
        Me._calcWallQuantityPanel.Controls.Add(Me._otherWoodenCalcMethodCheckBox1SubA1)
        Me._calcWallQuantityPanel.Controls.Add(Me._otherWoodenCalcMethodCheckBox1SubA2)
        Me._calcWallQuantityPanel.Controls.Add(Me._otherWoodenCalcMethodCheckBox1SubB1)
        Me._calcWallQuantityPanel.Controls.Add(Me._otherWoodenCalcMethodCheckBox1SubB2)
        Me._calcWallQuantityPanel.Controls.Add(Me._otherWoodenCalcMethodCheckBox1SubB3)
        Me._calcWallQuantityPanel.Controls.Add(Me.Label39)
        Me._calcWallQuantityPanel.Location = New System.Drawing.Point(45, 47)
        Me._calcWallQuantityPanel.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me._calcWallQuantityPanel.Name = "_calcWallQuantityPanel"
        Me._calcWallQuantityPanel.Size = New System.Drawing.Size(585, 43)
        Me._calcWallQuantityPanel.TabIndex = 357
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(0, 3)
        Me.Label36.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(47, 12)
        Me.Label36.TabIndex = 347
        Me.Label36.Text = "横架材："
        '
        '_otherWoodenCalcMethodCheckBox1SubA1
        '
        Me._otherWoodenCalcMethodCheckBox1SubA1.AutoSize = True
        Me._otherWoodenCalcMethodCheckBox1SubA1.Location = New System.Drawing.Point(60, 2)
        Me._otherWoodenCalcMethodCheckBox1SubA1.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._otherWoodenCalcMethodCheckBox1SubA1.Name = "_otherWoodenCalcMethodCheckBox1SubA1"
        Me._otherWoodenCalcMethodCheckBox1SubA1.Size = New System.Drawing.Size(108, 16)
        Me._otherWoodenCalcMethodCheckBox1SubA1.TabIndex = 351
        Me._otherWoodenCalcMethodCheckBox1SubA1.Text = "許容応力度計算"
        Me._otherWoodenCalcMethodCheckBox1SubA1.UseVisualStyleBackColor = False
        '
        '_otherWoodenCalcMethodCheckBox1SubA2
        '
        Me._otherWoodenCalcMethodCheckBox1SubA2.AutoSize = True
        Me._otherWoodenCalcMethodCheckBox1SubA2.Location = New System.Drawing.Point(181, 2)
        Me._otherWoodenCalcMethodCheckBox1SubA2.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._otherWoodenCalcMethodCheckBox1SubA2.Name = "_otherWoodenCalcMethodCheckBox1SubA2"
        Me._otherWoodenCalcMethodCheckBox1SubA2.Size = New System.Drawing.Size(64, 16)
        Me._otherWoodenCalcMethodCheckBox1SubA2.TabIndex = 351
        Me._otherWoodenCalcMethodCheckBox1SubA2.Text = "スパン表"
        Me._otherWoodenCalcMethodCheckBox1SubA2.UseVisualStyleBackColor = False
        '
        '_otherWoodenCalcMethodCheckBox1SubB1
        '
        Me._otherWoodenCalcMethodCheckBox1SubB1.AutoSize = True
        Me._otherWoodenCalcMethodCheckBox1SubB1.Location = New System.Drawing.Point(60, 22)
        Me._otherWoodenCalcMethodCheckBox1SubB1.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._otherWoodenCalcMethodCheckBox1SubB1.Name = "_otherWoodenCalcMethodCheckBox1SubB1"
        Me._otherWoodenCalcMethodCheckBox1SubB1.Size = New System.Drawing.Size(108, 16)
        Me._otherWoodenCalcMethodCheckBox1SubB1.TabIndex = 351
        Me._otherWoodenCalcMethodCheckBox1SubB1.Text = "許容応力度計算"
        Me._otherWoodenCalcMethodCheckBox1SubB1.UseVisualStyleBackColor = False
        '
        '_otherWoodenCalcMethodCheckBox1SubB2
        '
        Me._otherWoodenCalcMethodCheckBox1SubB2.AutoSize = True
        Me._otherWoodenCalcMethodCheckBox1SubB2.Location = New System.Drawing.Point(181, 22)
        Me._otherWoodenCalcMethodCheckBox1SubB2.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._otherWoodenCalcMethodCheckBox1SubB2.Name = "_otherWoodenCalcMethodCheckBox1SubB2"
        Me._otherWoodenCalcMethodCheckBox1SubB2.Size = New System.Drawing.Size(64, 16)
        Me._otherWoodenCalcMethodCheckBox1SubB2.TabIndex = 351
        Me._otherWoodenCalcMethodCheckBox1SubB2.Text = "スパン表"
        Me._otherWoodenCalcMethodCheckBox1SubB2.UseVisualStyleBackColor = False
        '
        '_otherWoodenCalcMethodCheckBox1SubB3
        '
        Me._otherWoodenCalcMethodCheckBox1SubB3.AutoSize = True
        Me._otherWoodenCalcMethodCheckBox1SubB3.Location = New System.Drawing.Point(258, 22)
        Me._otherWoodenCalcMethodCheckBox1SubB3.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._otherWoodenCalcMethodCheckBox1SubB3.Name = "_otherWoodenCalcMethodCheckBox1SubB3"
        Me._otherWoodenCalcMethodCheckBox1SubB3.Size = New System.Drawing.Size(94, 16)
        Me._otherWoodenCalcMethodCheckBox1SubB3.TabIndex = 351
        Me._otherWoodenCalcMethodCheckBox1SubB3.Text = "基準法の規定"
        Me._otherWoodenCalcMethodCheckBox1SubB3.UseVisualStyleBackColor = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(0, 23)
        Me.Label39.Margin = New System.Windows.Forms.Padding(0, 5, 3, 3)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(35, 12)
        Me.Label39.TabIndex = 347
        Me.Label39.Text = "基礎："
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(211, 216)
        Me.Label34.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(398, 12)
        Me.Label34.TabIndex = 356
        Me.Label34.Text = "※耐震、耐風、耐積雪のいずれかが等級１の場合は大臣認定書（基準法）選択可"
        '
        '_otherWoodenCalcMethodMinisterCheckBox
        '
        Me._otherWoodenCalcMethodMinisterCheckBox.AutoSize = True
        Me._otherWoodenCalcMethodMinisterCheckBox.Location = New System.Drawing.Point(29, 215)
        Me._otherWoodenCalcMethodMinisterCheckBox.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._otherWoodenCalcMethodMinisterCheckBox.Name = "_otherWoodenCalcMethodMinisterCheckBox"
        Me._otherWoodenCalcMethodMinisterCheckBox.Size = New System.Drawing.Size(166, 16)
        Me._otherWoodenCalcMethodMinisterCheckBox.TabIndex = 355
        Me._otherWoodenCalcMethodMinisterCheckBox.Text = "大臣認定書（基準法）の活用"
        Me._otherWoodenCalcMethodMinisterCheckBox.UseVisualStyleBackColor = False
        '
        '_otherWoodenCalcMethodCheckBox5
        '
        Me._otherWoodenCalcMethodCheckBox5.AutoSize = True
        Me._otherWoodenCalcMethodCheckBox5.Location = New System.Drawing.Point(29, 191)
        Me._otherWoodenCalcMethodCheckBox5.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._otherWoodenCalcMethodCheckBox5.Name = "_otherWoodenCalcMethodCheckBox5"
        Me._otherWoodenCalcMethodCheckBox5.Size = New System.Drawing.Size(113, 16)
        Me._otherWoodenCalcMethodCheckBox5.TabIndex = 354
        Me._otherWoodenCalcMethodCheckBox5.Text = "その他の計算方法"
        Me._otherWoodenCalcMethodCheckBox5.UseVisualStyleBackColor = False
        '
        '_otherWoodenCalcMethodCheckBox4
        '
        Me._otherWoodenCalcMethodCheckBox4.AutoSize = True
        Me._otherWoodenCalcMethodCheckBox4.Location = New System.Drawing.Point(29, 167)
        Me._otherWoodenCalcMethodCheckBox4.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._otherWoodenCalcMethodCheckBox4.Name = "_otherWoodenCalcMethodCheckBox4"
        Me._otherWoodenCalcMethodCheckBox4.Size = New System.Drawing.Size(222, 16)
        Me._otherWoodenCalcMethodCheckBox4.TabIndex = 353
        Me._otherWoodenCalcMethodCheckBox4.Text = "許容応力度計算 (告1540号第10第2号)"
        Me._otherWoodenCalcMethodCheckBox4.UseVisualStyleBackColor = False
        '
        '_otherWoodenCalcMethodCheckBox3
        '
        Me._otherWoodenCalcMethodCheckBox3.AutoSize = True
        Me._otherWoodenCalcMethodCheckBox3.Location = New System.Drawing.Point(29, 143)
        Me._otherWoodenCalcMethodCheckBox3.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._otherWoodenCalcMethodCheckBox3.Name = "_otherWoodenCalcMethodCheckBox3"
        Me._otherWoodenCalcMethodCheckBox3.Size = New System.Drawing.Size(306, 16)
        Me._otherWoodenCalcMethodCheckBox3.TabIndex = 353
        Me._otherWoodenCalcMethodCheckBox3.Text = "許容応力度計算 + 偏心率の検討 (告1540号第10第1号)"
        Me._otherWoodenCalcMethodCheckBox3.UseVisualStyleBackColor = False
        '
        '_otherWoodenCalcMethodCheckBox2Sub
        '
        Me._otherWoodenCalcMethodCheckBox2Sub.AutoSize = True
        Me._otherWoodenCalcMethodCheckBox2Sub.Location = New System.Drawing.Point(45, 119)
        Me._otherWoodenCalcMethodCheckBox2Sub.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._otherWoodenCalcMethodCheckBox2Sub.Name = "_otherWoodenCalcMethodCheckBox2Sub"
        Me._otherWoodenCalcMethodCheckBox2Sub.Size = New System.Drawing.Size(98, 16)
        Me._otherWoodenCalcMethodCheckBox2Sub.TabIndex = 352
        Me._otherWoodenCalcMethodCheckBox2Sub.Text = "偏心率0.3以下"
        Me._otherWoodenCalcMethodCheckBox2Sub.UseVisualStyleBackColor = False
        '
        '_otherWoodenCalcMethodCheckBox2
        '
        Me._otherWoodenCalcMethodCheckBox2.AutoSize = True
        Me._otherWoodenCalcMethodCheckBox2.Location = New System.Drawing.Point(29, 95)
        Me._otherWoodenCalcMethodCheckBox2.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._otherWoodenCalcMethodCheckBox2.Name = "_otherWoodenCalcMethodCheckBox2"
        Me._otherWoodenCalcMethodCheckBox2.Size = New System.Drawing.Size(108, 16)
        Me._otherWoodenCalcMethodCheckBox2.TabIndex = 352
        Me._otherWoodenCalcMethodCheckBox2.Text = "許容応力度計算"
        Me._otherWoodenCalcMethodCheckBox2.UseVisualStyleBackColor = False
        '
        '_otherWoodenCalcMethodCheckBox1
        '
        Me._otherWoodenCalcMethodCheckBox1.AutoSize = True
        Me._otherWoodenCalcMethodCheckBox1.Location = New System.Drawing.Point(29, 28)
        Me._otherWoodenCalcMethodCheckBox1.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._otherWoodenCalcMethodCheckBox1.Name = "_otherWoodenCalcMethodCheckBox1"
        Me._otherWoodenCalcMethodCheckBox1.Size = New System.Drawing.Size(84, 16)
        Me._otherWoodenCalcMethodCheckBox1.TabIndex = 350
        Me._otherWoodenCalcMethodCheckBox1.Text = "壁量計算等"
        Me._otherWoodenCalcMethodCheckBox1.UseVisualStyleBackColor = False
        '
        '_headerLabel7
        '
        Me._headerLabel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel7.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel7.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel7.Location = New System.Drawing.Point(13, 0)
        Me._headerLabel7.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel7.Name = "_headerLabel7"
        Me._headerLabel7.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel7.Size = New System.Drawing.Size(616, 18)
        Me._headerLabel7.TabIndex = 269
        Me._headerLabel7.Text = "構造計算方法"
        '
        '_blockIsolationTopPanel
        '
        Me._blockIsolationTopPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockIsolationTopPanel.Controls.Add(Me.GroupBox2)
        Me._blockIsolationTopPanel.Controls.Add(Me.GroupBox1)
        Me._blockIsolationTopPanel.Controls.Add(Me._displayItemHeaderLabel2)
        Me._blockIsolationTopPanel.Controls.Add(Me._isolationH12SubCheckBox2)
        Me._blockIsolationTopPanel.Controls.Add(Me._headerLabel0)
        Me._blockIsolationTopPanel.Controls.Add(Me._headerLabel1)
        Me._blockIsolationTopPanel.Controls.Add(Me._isolationDocumentCheckBox)
        Me._blockIsolationTopPanel.Controls.Add(Me._isolationH12CheckBox)
        Me._blockIsolationTopPanel.Controls.Add(Me._isolationH12SubCheckBox1)
        Me._blockIsolationTopPanel.Location = New System.Drawing.Point(0, 61)
        Me._blockIsolationTopPanel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._blockIsolationTopPanel.Name = "_blockIsolationTopPanel"
        Me._blockIsolationTopPanel.Size = New System.Drawing.Size(640, 258)
        Me._blockIsolationTopPanel.TabIndex = 82
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label45)
        Me.GroupBox2.Enabled = False
        Me.GroupBox2.Location = New System.Drawing.Point(26, 108)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(13, 5, 10, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(604, 44)
        Me.GroupBox2.TabIndex = 235
        Me.GroupBox2.TabStop = False
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
    End Sub

End Class
End Namespace
