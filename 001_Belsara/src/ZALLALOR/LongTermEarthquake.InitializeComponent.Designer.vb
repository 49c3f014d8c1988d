Namespace ZALLALOR
Partial Class LongTermEarthquake
    Inherits LongTermWorkPageFormBase

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._workAreaPanel = New System.Windows.Forms.Panel()
        Me._blockLimitStrengthWoodenPanel = New System.Windows.Forms.Panel()
        Me._limitStrengthWoodenCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._limitStrengthWoodenCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._headerLabel8 = New System.Windows.Forms.Label()
        Me._blockStructurePanel = New System.Windows.Forms.Panel()
        Me._structureGroupBox = New System.Windows.Forms.GroupBox()
        Me._structureOtherCheckBox = New System.Windows.Forms.CheckBox()
        Me._structureIsolationCheckBox = New System.Windows.Forms.CheckBox()
        Me._blockMainPanel = New System.Windows.Forms.Panel()
        Me._seismicIsolationGroupBox = New System.Windows.Forms.GroupBox()
        Me._seismicIsolationCheckBox = New System.Windows.Forms.CheckBox()
        Me._otherGroupBox = New System.Windows.Forms.GroupBox()
        Me._otherCheckBox = New System.Windows.Forms.CheckBox()
        Me._headerLabel2 = New System.Windows.Forms.Label()
        Me._limitStrengthGroupBox = New System.Windows.Forms.GroupBox()
        Me._limitStrengthCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._limitStrengthCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._displayItemHeaderLabel1 = New System.Windows.Forms.Label()
        Me._blockOtherCalcMethodWoodenPanel = New System.Windows.Forms.Panel()
        Me._calcWallQuantityPanel = New System.Windows.Forms.Panel()
        Me.Label36 = New System.Windows.Forms.Label()
        Me._otherWoodenCalcMethodCheckBox1SubA1 = New System.Windows.Forms.CheckBox()
        Me._otherWoodenCalcMethodCheckBox1SubA2 = New System.Windows.Forms.CheckBox()
        Me._otherWoodenCalcMethodCheckBox1SubB1 = New System.Windows.Forms.CheckBox()
        Me._otherWoodenCalcMethodCheckBox1SubB2 = New System.Windows.Forms.CheckBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me._otherWoodenCalcMethodMinisterCheckBox = New System.Windows.Forms.CheckBox()
        Me._otherWoodenCalcMethodCheckBox5 = New System.Windows.Forms.CheckBox()
        Me._otherWoodenCalcMethodCheckBox4 = New System.Windows.Forms.CheckBox()
        Me._otherWoodenCalcMethodCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._otherWoodenCalcMethodCheckBox2Sub = New System.Windows.Forms.CheckBox()
        Me._otherWoodenCalcMethodCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._otherWoodenCalcMethodCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._headerLabel6 = New System.Windows.Forms.Label()
        Me._blockOtherCredentialNewPanel = New System.Windows.Forms.Panel()
        Me._headerLabel4 = New System.Windows.Forms.Label()
        Me._openingSpecNewGroupBox = New System.Windows.Forms.GroupBox()
        Me._evaluationCredentialMethodCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._evaluationCredentialNumberLabel = New System.Windows.Forms.Label()
        Me._evaluationCredentialNumberTextBox = New System.Windows.Forms.TextBox()
        Me._evaluationCredentialMethodCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._evaluationCredentialMethodCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._credentialNewCheckBox = New System.Windows.Forms.CheckBox()
        Me._credentialMethodNewCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._credentialMethodNewCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._credentialNumberNewTextBox = New System.Windows.Forms.TextBox()
        Me._credentialNumberNewLabel = New System.Windows.Forms.Label()
        Me._blockLimitStrengthPanel = New System.Windows.Forms.Panel()
        Me.Label49 = New System.Windows.Forms.Label()
        Me._limitStrengthCheckBox = New System.Windows.Forms.CheckBox()
        Me._headerLabel7 = New System.Windows.Forms.Label()
        Me._blockOtherCalcMethodPanel = New System.Windows.Forms.Panel()
        Me._otherCalcMethodCheckBox2Rank1 = New System.Windows.Forms.CheckBox()
        Me._otherCalcMethodMinisterCheckBox = New System.Windows.Forms.CheckBox()
        Me._otherCalcMethodCheckBox5 = New System.Windows.Forms.CheckBox()
        Me._otherCalcMethodCheckBox4 = New System.Windows.Forms.CheckBox()
        Me._otherCalcMethodCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._otherCalcMethodCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._otherCalcMethodCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._headerLabel5 = New System.Windows.Forms.Label()
        Me._blockIsolationTopPanel = New System.Windows.Forms.Panel()
        Me._isolationH12SubCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._isolationDocumentCheckBox = New System.Windows.Forms.CheckBox()
        Me._isolationH12CheckBox = New System.Windows.Forms.CheckBox()
        Me._isolationH12SubCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._displayItemHeaderLabel3 = New System.Windows.Forms.Label()
        Me._blockOtherRankPanel = New System.Windows.Forms.Panel()
        Me._headerLabel3 = New System.Windows.Forms.Label()
        Me._otherRankCollapseGroupBox = New System.Windows.Forms.GroupBox()
        Me._labelOtherRankCollapseWarning = New System.Windows.Forms.Label()
        Me._otherRankCollapseCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._otherRankCollapseCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._displayItemHeaderLabel2 = New System.Windows.Forms.Label()
        Me._blockOpeningPanel = New System.Windows.Forms.Panel()
        Me._headerLabel1 = New System.Windows.Forms.Label()
        Me._openingSpecGroupBox = New System.Windows.Forms.GroupBox()
        Me._credentialCheckBox = New System.Windows.Forms.CheckBox()
        Me._credentialMethodCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._credentialMethodCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._credentialNumberTextBox = New System.Windows.Forms.TextBox()
        Me._credentialNumberLabel = New System.Windows.Forms.Label()
        Me._descriptionNewPanel = New System.Windows.Forms.Panel()
        Me._descriptionNewCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._descriptionNewCheckBox4 = New System.Windows.Forms.CheckBox()
        Me._descriptionNewCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._descriptionNewCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._descriptionNewTextBox1 = New System.Windows.Forms.TextBox()
        Me._descriptionNewHeaderLabel = New System.Windows.Forms.Label()
        Me._descriptionNewLabel3 = New System.Windows.Forms.Label()
        Me._descriptionNewLabel1 = New System.Windows.Forms.Label()
        Me._descriptionNewTextBox2 = New System.Windows.Forms.TextBox()
        Me._descriptionNewLabel2 = New System.Windows.Forms.Label()
        Me._descriptionPanel = New System.Windows.Forms.Panel()
        Me._descriptionCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._descriptionTextBox1 = New System.Windows.Forms.TextBox()
        Me._descriptionHeaderLabel = New System.Windows.Forms.Label()
        Me._descriptionLabel3 = New System.Windows.Forms.Label()
        Me._descriptionLabel1 = New System.Windows.Forms.Label()
        Me._descriptionTextBox2 = New System.Windows.Forms.TextBox()
        Me._descriptionLabel2 = New System.Windows.Forms.Label()
        Me._workAreaPanel.SuspendLayout()
        Me._blockLimitStrengthWoodenPanel.SuspendLayout()
        Me._blockStructurePanel.SuspendLayout()
        Me._structureGroupBox.SuspendLayout()
        Me._blockMainPanel.SuspendLayout()
        Me._seismicIsolationGroupBox.SuspendLayout()
        Me._otherGroupBox.SuspendLayout()
        Me._limitStrengthGroupBox.SuspendLayout()
        Me._blockOtherCalcMethodWoodenPanel.SuspendLayout()
        Me._calcWallQuantityPanel.SuspendLayout()
        Me._blockOtherCredentialNewPanel.SuspendLayout()
        Me._openingSpecNewGroupBox.SuspendLayout()
        Me._blockLimitStrengthPanel.SuspendLayout()
        Me._blockOtherCalcMethodPanel.SuspendLayout()
        Me._blockIsolationTopPanel.SuspendLayout()
        Me._blockOtherRankPanel.SuspendLayout()
        Me._otherRankCollapseGroupBox.SuspendLayout()
        Me._blockOpeningPanel.SuspendLayout()
        Me._openingSpecGroupBox.SuspendLayout()
        Me._descriptionNewPanel.SuspendLayout()
        Me._descriptionPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.AutoScroll = True
        Me._workAreaPanel.Controls.Add(Me._blockLimitStrengthWoodenPanel)
        Me._workAreaPanel.Controls.Add(Me._blockStructurePanel)
        Me._workAreaPanel.Controls.Add(Me._blockMainPanel)
        Me._workAreaPanel.Controls.Add(Me._displayItemHeaderLabel1)
        Me._workAreaPanel.Controls.Add(Me._blockOtherCalcMethodWoodenPanel)
        Me._workAreaPanel.Controls.Add(Me._blockOtherCredentialNewPanel)
        Me._workAreaPanel.Controls.Add(Me._blockLimitStrengthPanel)
        Me._workAreaPanel.Controls.Add(Me._blockOtherCalcMethodPanel)
        Me._workAreaPanel.Controls.Add(Me._blockIsolationTopPanel)
        Me._workAreaPanel.Controls.Add(Me._blockOtherRankPanel)
        Me._workAreaPanel.Controls.Add(Me._blockOpeningPanel)
        Me._workAreaPanel.Location = New System.Drawing.Point(7, 7)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(640, 666)
        Me._workAreaPanel.TabIndex = 182
        '
        '_blockLimitStrengthWoodenPanel
        '
        Me._blockLimitStrengthWoodenPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockLimitStrengthWoodenPanel.Controls.Add(Me._limitStrengthWoodenCheckBox2)
        Me._blockLimitStrengthWoodenPanel.Controls.Add(Me._limitStrengthWoodenCheckBox1)
        Me._blockLimitStrengthWoodenPanel.Controls.Add(Me._headerLabel8)
        Me._blockLimitStrengthWoodenPanel.Location = New System.Drawing.Point(0, 1201)
        Me._blockLimitStrengthWoodenPanel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._blockLimitStrengthWoodenPanel.Name = "_blockLimitStrengthWoodenPanel"
        Me._blockLimitStrengthWoodenPanel.Size = New System.Drawing.Size(625, 73)
        Me._blockLimitStrengthWoodenPanel.TabIndex = 9
        '
        '_limitStrengthWoodenCheckBox2
        '
        Me._limitStrengthWoodenCheckBox2.AutoSize = True
        Me._limitStrengthWoodenCheckBox2.Location = New System.Drawing.Point(39, 54)
        Me._limitStrengthWoodenCheckBox2.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._limitStrengthWoodenCheckBox2.Name = "_limitStrengthWoodenCheckBox2"
        Me._limitStrengthWoodenCheckBox2.Size = New System.Drawing.Size(197, 16)
        Me._limitStrengthWoodenCheckBox2.TabIndex = 2
        Me._limitStrengthWoodenCheckBox2.Text = "各階の安全限界変形の基準に適合"
        Me._limitStrengthWoodenCheckBox2.UseVisualStyleBackColor = False
        '
        '_limitStrengthWoodenCheckBox1
        '
        Me._limitStrengthWoodenCheckBox1.AutoSize = True
        Me._limitStrengthWoodenCheckBox1.Location = New System.Drawing.Point(39, 32)
        Me._limitStrengthWoodenCheckBox1.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._limitStrengthWoodenCheckBox1.Name = "_limitStrengthWoodenCheckBox1"
        Me._limitStrengthWoodenCheckBox1.Size = New System.Drawing.Size(123, 16)
        Me._limitStrengthWoodenCheckBox1.TabIndex = 1
        Me._limitStrengthWoodenCheckBox1.Text = "限界耐力計算による"
        Me._limitStrengthWoodenCheckBox1.UseVisualStyleBackColor = False
        '
        '_headerLabel8
        '
        Me._headerLabel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel8.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel8.Location = New System.Drawing.Point(26, 0)
        Me._headerLabel8.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel8.Name = "_headerLabel8"
        Me._headerLabel8.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel8.Size = New System.Drawing.Size(595, 18)
        Me._headerLabel8.TabIndex = 0
        Me._headerLabel8.Text = "限界耐力計算"
        '
        '_blockStructurePanel
        '
        Me._blockStructurePanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockStructurePanel.Controls.Add(Me._structureGroupBox)
        Me._blockStructurePanel.Location = New System.Drawing.Point(0, 378)
        Me._blockStructurePanel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._blockStructurePanel.Name = "_blockStructurePanel"
        Me._blockStructurePanel.Size = New System.Drawing.Size(625, 45)
        Me._blockStructurePanel.TabIndex = 3
        '
        '_structureGroupBox
        '
        Me._structureGroupBox.Controls.Add(Me._structureOtherCheckBox)
        Me._structureGroupBox.Controls.Add(Me._structureIsolationCheckBox)
        Me._structureGroupBox.Location = New System.Drawing.Point(15, 0)
        Me._structureGroupBox.Margin = New System.Windows.Forms.Padding(8, 8, 3, 0)
        Me._structureGroupBox.Name = "_structureGroupBox"
        Me._structureGroupBox.Size = New System.Drawing.Size(243, 43)
        Me._structureGroupBox.TabIndex = 0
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
        '_blockMainPanel
        '
        Me._blockMainPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockMainPanel.Controls.Add(Me._seismicIsolationGroupBox)
        Me._blockMainPanel.Controls.Add(Me._otherGroupBox)
        Me._blockMainPanel.Controls.Add(Me._headerLabel2)
        Me._blockMainPanel.Controls.Add(Me._limitStrengthGroupBox)
        Me._blockMainPanel.Location = New System.Drawing.Point(0, 152)
        Me._blockMainPanel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 3)
        Me._blockMainPanel.Name = "_blockMainPanel"
        Me._blockMainPanel.Size = New System.Drawing.Size(625, 221)
        Me._blockMainPanel.TabIndex = 2
        '
        '_seismicIsolationGroupBox
        '
        Me._seismicIsolationGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._seismicIsolationGroupBox.Controls.Add(Me._seismicIsolationCheckBox)
        Me._seismicIsolationGroupBox.Location = New System.Drawing.Point(26, 175)
        Me._seismicIsolationGroupBox.Margin = New System.Windows.Forms.Padding(13, 5, 10, 3)
        Me._seismicIsolationGroupBox.Name = "_seismicIsolationGroupBox"
        Me._seismicIsolationGroupBox.Size = New System.Drawing.Size(588, 44)
        Me._seismicIsolationGroupBox.TabIndex = 3
        Me._seismicIsolationGroupBox.TabStop = False
        Me._seismicIsolationGroupBox.Text = "免震建築物"
        '
        '_seismicIsolationCheckBox
        '
        Me._seismicIsolationCheckBox.AutoSize = True
        Me._seismicIsolationCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._seismicIsolationCheckBox.Location = New System.Drawing.Point(15, 18)
        Me._seismicIsolationCheckBox.Margin = New System.Windows.Forms.Padding(13, 13, 13, 3)
        Me._seismicIsolationCheckBox.Name = "_seismicIsolationCheckBox"
        Me._seismicIsolationCheckBox.Size = New System.Drawing.Size(202, 16)
        Me._seismicIsolationCheckBox.TabIndex = 0
        Me._seismicIsolationCheckBox.Text = "1-3　その他の設計内容説明書による"
        Me._seismicIsolationCheckBox.UseVisualStyleBackColor = False
        '
        '_otherGroupBox
        '
        Me._otherGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._otherGroupBox.Controls.Add(Me._otherCheckBox)
        Me._otherGroupBox.Location = New System.Drawing.Point(26, 123)
        Me._otherGroupBox.Margin = New System.Windows.Forms.Padding(13, 5, 10, 3)
        Me._otherGroupBox.Name = "_otherGroupBox"
        Me._otherGroupBox.Size = New System.Drawing.Size(588, 44)
        Me._otherGroupBox.TabIndex = 2
        Me._otherGroupBox.TabStop = False
        Me._otherGroupBox.Text = "その他の計算"
        '
        '_otherCheckBox
        '
        Me._otherCheckBox.AutoSize = True
        Me._otherCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._otherCheckBox.Location = New System.Drawing.Point(15, 18)
        Me._otherCheckBox.Margin = New System.Windows.Forms.Padding(13, 13, 13, 3)
        Me._otherCheckBox.Name = "_otherCheckBox"
        Me._otherCheckBox.Size = New System.Drawing.Size(291, 16)
        Me._otherCheckBox.TabIndex = 0
        Me._otherCheckBox.Text = "1-1　耐震等級（倒壊等防止）の設計内容説明書による"
        Me._otherCheckBox.UseVisualStyleBackColor = False
        '
        '_headerLabel2
        '
        Me._headerLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel2.Location = New System.Drawing.Point(13, 0)
        Me._headerLabel2.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel2.Name = "_headerLabel2"
        Me._headerLabel2.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel2.Size = New System.Drawing.Size(601, 18)
        Me._headerLabel2.TabIndex = 0
        Me._headerLabel2.Text = "構造躯体"
        '
        '_limitStrengthGroupBox
        '
        Me._limitStrengthGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._limitStrengthGroupBox.Controls.Add(Me._limitStrengthCheckBox2)
        Me._limitStrengthGroupBox.Controls.Add(Me._limitStrengthCheckBox1)
        Me._limitStrengthGroupBox.Location = New System.Drawing.Point(26, 28)
        Me._limitStrengthGroupBox.Margin = New System.Windows.Forms.Padding(13, 5, 10, 3)
        Me._limitStrengthGroupBox.Name = "_limitStrengthGroupBox"
        Me._limitStrengthGroupBox.Size = New System.Drawing.Size(588, 87)
        Me._limitStrengthGroupBox.TabIndex = 1
        Me._limitStrengthGroupBox.TabStop = False
        Me._limitStrengthGroupBox.Text = "限界耐力計算"
        '
        '_limitStrengthCheckBox2
        '
        Me._limitStrengthCheckBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._limitStrengthCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._limitStrengthCheckBox2.Location = New System.Drawing.Point(15, 50)
        Me._limitStrengthCheckBox2.Margin = New System.Windows.Forms.Padding(3, 13, 13, 3)
        Me._limitStrengthCheckBox2.Name = "_limitStrengthCheckBox2"
        Me._limitStrengthCheckBox2.Size = New System.Drawing.Size(557, 28)
        Me._limitStrengthCheckBox2.TabIndex = 1
        Me._limitStrengthCheckBox2.Text = "等級2又は等級3であることを確認、かつ各階の安全限界変形の高さに対する割合が1/75以下（木造である階にあっては1/30以下）"
        Me._limitStrengthCheckBox2.UseVisualStyleBackColor = False
        '
        '_limitStrengthCheckBox1
        '
        Me._limitStrengthCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._limitStrengthCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._limitStrengthCheckBox1.Location = New System.Drawing.Point(15, 18)
        Me._limitStrengthCheckBox1.Margin = New System.Windows.Forms.Padding(13, 13, 13, 3)
        Me._limitStrengthCheckBox1.Name = "_limitStrengthCheckBox1"
        Me._limitStrengthCheckBox1.Size = New System.Drawing.Size(557, 28)
        Me._limitStrengthCheckBox1.TabIndex = 0
        Me._limitStrengthCheckBox1.Text = "地上部の各階の安全限界変形の当該階の高さに対する割合が1/100以下であることを確" & _
            "認（木造である階にあっては1/40以下）"
        Me._limitStrengthCheckBox1.UseVisualStyleBackColor = False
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
        Me._displayItemHeaderLabel1.Size = New System.Drawing.Size(640, 18)
        Me._displayItemHeaderLabel1.TabIndex = 0
        Me._displayItemHeaderLabel1.Text = "2.耐震性"
        '
        '_blockOtherCalcMethodWoodenPanel
        '
        Me._blockOtherCalcMethodWoodenPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockOtherCalcMethodWoodenPanel.Controls.Add(Me._calcWallQuantityPanel)
        Me._blockOtherCalcMethodWoodenPanel.Controls.Add(Me._otherWoodenCalcMethodMinisterCheckBox)
        Me._blockOtherCalcMethodWoodenPanel.Controls.Add(Me._otherWoodenCalcMethodCheckBox5)
        Me._blockOtherCalcMethodWoodenPanel.Controls.Add(Me._otherWoodenCalcMethodCheckBox4)
        Me._blockOtherCalcMethodWoodenPanel.Controls.Add(Me._otherWoodenCalcMethodCheckBox3)
        Me._blockOtherCalcMethodWoodenPanel.Controls.Add(Me._otherWoodenCalcMethodCheckBox2Sub)
        Me._blockOtherCalcMethodWoodenPanel.Controls.Add(Me._otherWoodenCalcMethodCheckBox2)
        Me._blockOtherCalcMethodWoodenPanel.Controls.Add(Me._otherWoodenCalcMethodCheckBox1)
        Me._blockOtherCalcMethodWoodenPanel.Controls.Add(Me._headerLabel6)
        Me._blockOtherCalcMethodWoodenPanel.Location = New System.Drawing.Point(0, 902)
        Me._blockOtherCalcMethodWoodenPanel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._blockOtherCalcMethodWoodenPanel.Name = "_blockOtherCalcMethodWoodenPanel"
        Me._blockOtherCalcMethodWoodenPanel.Size = New System.Drawing.Size(625, 238)
        Me._blockOtherCalcMethodWoodenPanel.TabIndex = 7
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
        Me._calcWallQuantityPanel.Controls.Add(Me.Label39)
        Me._calcWallQuantityPanel.Location = New System.Drawing.Point(55, 51)
        Me._calcWallQuantityPanel.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me._calcWallQuantityPanel.Name = "_calcWallQuantityPanel"
        Me._calcWallQuantityPanel.Size = New System.Drawing.Size(551, 43)
        Me._calcWallQuantityPanel.TabIndex = 2
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(0, 3)
        Me.Label36.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(47, 12)
        Me.Label36.TabIndex = 0
        Me.Label36.Text = "横架材："
        '
        '_otherWoodenCalcMethodCheckBox1SubA1
        '
        Me._otherWoodenCalcMethodCheckBox1SubA1.AutoSize = True
        Me._otherWoodenCalcMethodCheckBox1SubA1.Location = New System.Drawing.Point(60, 2)
        Me._otherWoodenCalcMethodCheckBox1SubA1.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._otherWoodenCalcMethodCheckBox1SubA1.Name = "_otherWoodenCalcMethodCheckBox1SubA1"
        Me._otherWoodenCalcMethodCheckBox1SubA1.Size = New System.Drawing.Size(108, 16)
        Me._otherWoodenCalcMethodCheckBox1SubA1.TabIndex = 1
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
        Me._otherWoodenCalcMethodCheckBox1SubA2.TabIndex = 2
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
        Me._otherWoodenCalcMethodCheckBox1SubB1.TabIndex = 4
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
        Me._otherWoodenCalcMethodCheckBox1SubB2.TabIndex = 5
        Me._otherWoodenCalcMethodCheckBox1SubB2.Text = "スパン表"
        Me._otherWoodenCalcMethodCheckBox1SubB2.UseVisualStyleBackColor = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(0, 23)
        Me.Label39.Margin = New System.Windows.Forms.Padding(0, 5, 3, 3)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(35, 12)
        Me.Label39.TabIndex = 3
        Me.Label39.Text = "基礎："
        '
        '_otherWoodenCalcMethodMinisterCheckBox
        '
        Me._otherWoodenCalcMethodMinisterCheckBox.AutoSize = True
        Me._otherWoodenCalcMethodMinisterCheckBox.Location = New System.Drawing.Point(39, 219)
        Me._otherWoodenCalcMethodMinisterCheckBox.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._otherWoodenCalcMethodMinisterCheckBox.Name = "_otherWoodenCalcMethodMinisterCheckBox"
        Me._otherWoodenCalcMethodMinisterCheckBox.Size = New System.Drawing.Size(166, 16)
        Me._otherWoodenCalcMethodMinisterCheckBox.TabIndex = 8
        Me._otherWoodenCalcMethodMinisterCheckBox.Text = "大臣認定書（基準法）の活用"
        Me._otherWoodenCalcMethodMinisterCheckBox.UseVisualStyleBackColor = False
        '
        '_otherWoodenCalcMethodCheckBox5
        '
        Me._otherWoodenCalcMethodCheckBox5.AutoSize = True
        Me._otherWoodenCalcMethodCheckBox5.Location = New System.Drawing.Point(39, 195)
        Me._otherWoodenCalcMethodCheckBox5.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._otherWoodenCalcMethodCheckBox5.Name = "_otherWoodenCalcMethodCheckBox5"
        Me._otherWoodenCalcMethodCheckBox5.Size = New System.Drawing.Size(113, 16)
        Me._otherWoodenCalcMethodCheckBox5.TabIndex = 7
        Me._otherWoodenCalcMethodCheckBox5.Text = "その他の計算方法"
        Me._otherWoodenCalcMethodCheckBox5.UseVisualStyleBackColor = False
        '
        '_otherWoodenCalcMethodCheckBox4
        '
        Me._otherWoodenCalcMethodCheckBox4.AutoSize = True
        Me._otherWoodenCalcMethodCheckBox4.Location = New System.Drawing.Point(39, 171)
        Me._otherWoodenCalcMethodCheckBox4.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._otherWoodenCalcMethodCheckBox4.Name = "_otherWoodenCalcMethodCheckBox4"
        Me._otherWoodenCalcMethodCheckBox4.Size = New System.Drawing.Size(222, 16)
        Me._otherWoodenCalcMethodCheckBox4.TabIndex = 6
        Me._otherWoodenCalcMethodCheckBox4.Text = "許容応力度計算 (告1540号第10第2号)"
        Me._otherWoodenCalcMethodCheckBox4.UseVisualStyleBackColor = False
        '
        '_otherWoodenCalcMethodCheckBox3
        '
        Me._otherWoodenCalcMethodCheckBox3.AutoSize = True
        Me._otherWoodenCalcMethodCheckBox3.Location = New System.Drawing.Point(39, 147)
        Me._otherWoodenCalcMethodCheckBox3.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._otherWoodenCalcMethodCheckBox3.Name = "_otherWoodenCalcMethodCheckBox3"
        Me._otherWoodenCalcMethodCheckBox3.Size = New System.Drawing.Size(306, 16)
        Me._otherWoodenCalcMethodCheckBox3.TabIndex = 5
        Me._otherWoodenCalcMethodCheckBox3.Text = "許容応力度計算 + 偏心率の検討 (告1540号第10第1号)"
        Me._otherWoodenCalcMethodCheckBox3.UseVisualStyleBackColor = False
        '
        '_otherWoodenCalcMethodCheckBox2Sub
        '
        Me._otherWoodenCalcMethodCheckBox2Sub.AutoSize = True
        Me._otherWoodenCalcMethodCheckBox2Sub.Location = New System.Drawing.Point(55, 123)
        Me._otherWoodenCalcMethodCheckBox2Sub.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._otherWoodenCalcMethodCheckBox2Sub.Name = "_otherWoodenCalcMethodCheckBox2Sub"
        Me._otherWoodenCalcMethodCheckBox2Sub.Size = New System.Drawing.Size(98, 16)
        Me._otherWoodenCalcMethodCheckBox2Sub.TabIndex = 4
        Me._otherWoodenCalcMethodCheckBox2Sub.Text = "偏心率0.3以下"
        Me._otherWoodenCalcMethodCheckBox2Sub.UseVisualStyleBackColor = False
        '
        '_otherWoodenCalcMethodCheckBox2
        '
        Me._otherWoodenCalcMethodCheckBox2.AutoSize = True
        Me._otherWoodenCalcMethodCheckBox2.Location = New System.Drawing.Point(39, 99)
        Me._otherWoodenCalcMethodCheckBox2.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._otherWoodenCalcMethodCheckBox2.Name = "_otherWoodenCalcMethodCheckBox2"
        Me._otherWoodenCalcMethodCheckBox2.Size = New System.Drawing.Size(108, 16)
        Me._otherWoodenCalcMethodCheckBox2.TabIndex = 3
        Me._otherWoodenCalcMethodCheckBox2.Text = "許容応力度計算"
        Me._otherWoodenCalcMethodCheckBox2.UseVisualStyleBackColor = False
        '
        '_otherWoodenCalcMethodCheckBox1
        '
        Me._otherWoodenCalcMethodCheckBox1.AutoSize = True
        Me._otherWoodenCalcMethodCheckBox1.Location = New System.Drawing.Point(39, 32)
        Me._otherWoodenCalcMethodCheckBox1.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._otherWoodenCalcMethodCheckBox1.Name = "_otherWoodenCalcMethodCheckBox1"
        Me._otherWoodenCalcMethodCheckBox1.Size = New System.Drawing.Size(84, 16)
        Me._otherWoodenCalcMethodCheckBox1.TabIndex = 11
        Me._otherWoodenCalcMethodCheckBox1.Text = "壁量計算等"
        Me._otherWoodenCalcMethodCheckBox1.UseVisualStyleBackColor = False
        '
        '_headerLabel6
        '
        Me._headerLabel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel6.Location = New System.Drawing.Point(26, 0)
        Me._headerLabel6.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel6.Name = "_headerLabel6"
        Me._headerLabel6.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel6.Size = New System.Drawing.Size(595, 18)
        Me._headerLabel6.TabIndex = 0
        Me._headerLabel6.Text = "構造計算方法"
        '
        '_blockOtherCredentialNewPanel
        '
        Me._blockOtherCredentialNewPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockOtherCredentialNewPanel.Controls.Add(Me._headerLabel4)
        Me._blockOtherCredentialNewPanel.Controls.Add(Me._openingSpecNewGroupBox)
        Me._blockOtherCredentialNewPanel.Location = New System.Drawing.Point(0, 535)
        Me._blockOtherCredentialNewPanel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._blockOtherCredentialNewPanel.Name = "_blockOtherCredentialNewPanel"
        Me._blockOtherCredentialNewPanel.Size = New System.Drawing.Size(625, 172)
        Me._blockOtherCredentialNewPanel.TabIndex = 5
        '
        '_headerLabel4
        '
        Me._headerLabel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel4.Location = New System.Drawing.Point(26, 0)
        Me._headerLabel4.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel4.Name = "_headerLabel4"
        Me._headerLabel4.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel4.Size = New System.Drawing.Size(595, 18)
        Me._headerLabel4.TabIndex = 0
        Me._headerLabel4.Text = "認定書等（長期優良）の活用"
        '
        '_openingSpecNewGroupBox
        '
        Me._openingSpecNewGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._openingSpecNewGroupBox.Controls.Add(Me._evaluationCredentialMethodCheckBox3)
        Me._openingSpecNewGroupBox.Controls.Add(Me._evaluationCredentialNumberLabel)
        Me._openingSpecNewGroupBox.Controls.Add(Me._evaluationCredentialNumberTextBox)
        Me._openingSpecNewGroupBox.Controls.Add(Me._evaluationCredentialMethodCheckBox2)
        Me._openingSpecNewGroupBox.Controls.Add(Me._evaluationCredentialMethodCheckBox1)
        Me._openingSpecNewGroupBox.Controls.Add(Me._credentialNewCheckBox)
        Me._openingSpecNewGroupBox.Controls.Add(Me._credentialMethodNewCheckBox1)
        Me._openingSpecNewGroupBox.Controls.Add(Me._credentialMethodNewCheckBox2)
        Me._openingSpecNewGroupBox.Controls.Add(Me._credentialNumberNewTextBox)
        Me._openingSpecNewGroupBox.Controls.Add(Me._credentialNumberNewLabel)
        Me._openingSpecNewGroupBox.Location = New System.Drawing.Point(39, 28)
        Me._openingSpecNewGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 10, 3)
        Me._openingSpecNewGroupBox.Name = "_openingSpecNewGroupBox"
        Me._openingSpecNewGroupBox.Size = New System.Drawing.Size(574, 142)
        Me._openingSpecNewGroupBox.TabIndex = 1
        Me._openingSpecNewGroupBox.TabStop = False
        Me._openingSpecNewGroupBox.Text = "1-1　耐震等級（倒壊等防止）"
        '
        '_evaluationCredentialMethodCheckBox3
        '
        Me._evaluationCredentialMethodCheckBox3.AutoSize = True
        Me._evaluationCredentialMethodCheckBox3.Location = New System.Drawing.Point(223, 40)
        Me._evaluationCredentialMethodCheckBox3.Name = "_evaluationCredentialMethodCheckBox3"
        Me._evaluationCredentialMethodCheckBox3.Size = New System.Drawing.Size(48, 16)
        Me._evaluationCredentialMethodCheckBox3.TabIndex = 3
        Me._evaluationCredentialMethodCheckBox3.Text = "特認"
        Me._evaluationCredentialMethodCheckBox3.UseVisualStyleBackColor = True
        '
        '_evaluationCredentialNumberLabel
        '
        Me._evaluationCredentialNumberLabel.AutoSize = True
        Me._evaluationCredentialNumberLabel.Location = New System.Drawing.Point(37, 65)
        Me._evaluationCredentialNumberLabel.Name = "_evaluationCredentialNumberLabel"
        Me._evaluationCredentialNumberLabel.Size = New System.Drawing.Size(35, 12)
        Me._evaluationCredentialNumberLabel.TabIndex = 4
        Me._evaluationCredentialNumberLabel.Text = "番号："
        '
        '_evaluationCredentialNumberTextBox
        '
        Me._evaluationCredentialNumberTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._evaluationCredentialNumberTextBox.Location = New System.Drawing.Point(78, 62)
        Me._evaluationCredentialNumberTextBox.MaxLength = 30
        Me._evaluationCredentialNumberTextBox.Name = "_evaluationCredentialNumberTextBox"
        Me._evaluationCredentialNumberTextBox.Size = New System.Drawing.Size(180, 19)
        Me._evaluationCredentialNumberTextBox.TabIndex = 5
        '
        '_evaluationCredentialMethodCheckBox2
        '
        Me._evaluationCredentialMethodCheckBox2.AutoSize = True
        Me._evaluationCredentialMethodCheckBox2.Location = New System.Drawing.Point(125, 40)
        Me._evaluationCredentialMethodCheckBox2.Name = "_evaluationCredentialMethodCheckBox2"
        Me._evaluationCredentialMethodCheckBox2.Size = New System.Drawing.Size(84, 16)
        Me._evaluationCredentialMethodCheckBox2.TabIndex = 2
        Me._evaluationCredentialMethodCheckBox2.Text = "製造者認定"
        Me._evaluationCredentialMethodCheckBox2.UseVisualStyleBackColor = True
        '
        '_evaluationCredentialMethodCheckBox1
        '
        Me._evaluationCredentialMethodCheckBox1.AutoSize = True
        Me._evaluationCredentialMethodCheckBox1.Location = New System.Drawing.Point(39, 40)
        Me._evaluationCredentialMethodCheckBox1.Name = "_evaluationCredentialMethodCheckBox1"
        Me._evaluationCredentialMethodCheckBox1.Size = New System.Drawing.Size(72, 16)
        Me._evaluationCredentialMethodCheckBox1.TabIndex = 1
        Me._evaluationCredentialMethodCheckBox1.Text = "型式認定"
        Me._evaluationCredentialMethodCheckBox1.UseVisualStyleBackColor = True
        '
        '_credentialNewCheckBox
        '
        Me._credentialNewCheckBox.AutoSize = True
        Me._credentialNewCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._credentialNewCheckBox.Location = New System.Drawing.Point(15, 18)
        Me._credentialNewCheckBox.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._credentialNewCheckBox.Name = "_credentialNewCheckBox"
        Me._credentialNewCheckBox.Size = New System.Drawing.Size(166, 16)
        Me._credentialNewCheckBox.TabIndex = 0
        Me._credentialNewCheckBox.Text = "認定書等（長期優良）の活用"
        Me._credentialNewCheckBox.UseVisualStyleBackColor = False
        '
        '_credentialMethodNewCheckBox1
        '
        Me._credentialMethodNewCheckBox1.AutoSize = True
        Me._credentialMethodNewCheckBox1.Location = New System.Drawing.Point(39, 88)
        Me._credentialMethodNewCheckBox1.Name = "_credentialMethodNewCheckBox1"
        Me._credentialMethodNewCheckBox1.Size = New System.Drawing.Size(108, 16)
        Me._credentialMethodNewCheckBox1.TabIndex = 6
        Me._credentialMethodNewCheckBox1.Text = "型式性能確認書"
        Me._credentialMethodNewCheckBox1.UseVisualStyleBackColor = True
        '
        '_credentialMethodNewCheckBox2
        '
        Me._credentialMethodNewCheckBox2.AutoSize = True
        Me._credentialMethodNewCheckBox2.Location = New System.Drawing.Point(167, 88)
        Me._credentialMethodNewCheckBox2.Name = "_credentialMethodNewCheckBox2"
        Me._credentialMethodNewCheckBox2.Size = New System.Drawing.Size(84, 16)
        Me._credentialMethodNewCheckBox2.TabIndex = 7
        Me._credentialMethodNewCheckBox2.Text = "同等性証明"
        Me._credentialMethodNewCheckBox2.UseVisualStyleBackColor = True
        '
        '_credentialNumberNewTextBox
        '
        Me._credentialNumberNewTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._credentialNumberNewTextBox.Location = New System.Drawing.Point(80, 110)
        Me._credentialNumberNewTextBox.Name = "_credentialNumberNewTextBox"
        Me._credentialNumberNewTextBox.Size = New System.Drawing.Size(180, 19)
        Me._credentialNumberNewTextBox.TabIndex = 9
        '
        '_credentialNumberNewLabel
        '
        Me._credentialNumberNewLabel.AutoSize = True
        Me._credentialNumberNewLabel.Location = New System.Drawing.Point(39, 113)
        Me._credentialNumberNewLabel.Name = "_credentialNumberNewLabel"
        Me._credentialNumberNewLabel.Size = New System.Drawing.Size(35, 12)
        Me._credentialNumberNewLabel.TabIndex = 8
        Me._credentialNumberNewLabel.Text = "番号："
        '
        '_blockLimitStrengthPanel
        '
        Me._blockLimitStrengthPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockLimitStrengthPanel.Controls.Add(Me.Label49)
        Me._blockLimitStrengthPanel.Controls.Add(Me._limitStrengthCheckBox)
        Me._blockLimitStrengthPanel.Controls.Add(Me._headerLabel7)
        Me._blockLimitStrengthPanel.Location = New System.Drawing.Point(0, 1145)
        Me._blockLimitStrengthPanel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._blockLimitStrengthPanel.Name = "_blockLimitStrengthPanel"
        Me._blockLimitStrengthPanel.Size = New System.Drawing.Size(625, 51)
        Me._blockLimitStrengthPanel.TabIndex = 8
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.ForeColor = System.Drawing.Color.Red
        Me.Label49.Location = New System.Drawing.Point(266, 33)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(230, 12)
        Me.Label49.TabIndex = 4
        Me.Label49.Text = "※限界耐力計算の場合は必ず選択してください"
        '
        '_limitStrengthCheckBox
        '
        Me._limitStrengthCheckBox.AutoSize = True
        Me._limitStrengthCheckBox.Location = New System.Drawing.Point(39, 32)
        Me._limitStrengthCheckBox.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._limitStrengthCheckBox.Name = "_limitStrengthCheckBox"
        Me._limitStrengthCheckBox.Size = New System.Drawing.Size(197, 16)
        Me._limitStrengthCheckBox.TabIndex = 1
        Me._limitStrengthCheckBox.Text = "各階の安全限界変形の基準に適合"
        Me._limitStrengthCheckBox.UseVisualStyleBackColor = False
        '
        '_headerLabel7
        '
        Me._headerLabel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel7.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel7.Location = New System.Drawing.Point(26, 0)
        Me._headerLabel7.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel7.Name = "_headerLabel7"
        Me._headerLabel7.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel7.Size = New System.Drawing.Size(595, 18)
        Me._headerLabel7.TabIndex = 0
        Me._headerLabel7.Text = "限界耐力計算"
        '
        '_blockOtherCalcMethodPanel
        '
        Me._blockOtherCalcMethodPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockOtherCalcMethodPanel.Controls.Add(Me._otherCalcMethodCheckBox2Rank1)
        Me._blockOtherCalcMethodPanel.Controls.Add(Me._otherCalcMethodMinisterCheckBox)
        Me._blockOtherCalcMethodPanel.Controls.Add(Me._otherCalcMethodCheckBox5)
        Me._blockOtherCalcMethodPanel.Controls.Add(Me._otherCalcMethodCheckBox4)
        Me._blockOtherCalcMethodPanel.Controls.Add(Me._otherCalcMethodCheckBox3)
        Me._blockOtherCalcMethodPanel.Controls.Add(Me._otherCalcMethodCheckBox2)
        Me._blockOtherCalcMethodPanel.Controls.Add(Me._otherCalcMethodCheckBox1)
        Me._blockOtherCalcMethodPanel.Controls.Add(Me._headerLabel5)
        Me._blockOtherCalcMethodPanel.Location = New System.Drawing.Point(0, 712)
        Me._blockOtherCalcMethodPanel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._blockOtherCalcMethodPanel.Name = "_blockOtherCalcMethodPanel"
        Me._blockOtherCalcMethodPanel.Size = New System.Drawing.Size(625, 185)
        Me._blockOtherCalcMethodPanel.TabIndex = 6
        '
        '_otherCalcMethodCheckBox2Rank1
        '
        Me._otherCalcMethodCheckBox2Rank1.AutoSize = True
        Me._otherCalcMethodCheckBox2Rank1.Location = New System.Drawing.Point(55, 76)
        Me._otherCalcMethodCheckBox2Rank1.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._otherCalcMethodCheckBox2Rank1.Name = "_otherCalcMethodCheckBox2Rank1"
        Me._otherCalcMethodCheckBox2Rank1.Size = New System.Drawing.Size(114, 16)
        Me._otherCalcMethodCheckBox2Rank1.TabIndex = 3
        Me._otherCalcMethodCheckBox2Rank1.Text = "等級1＋追加検討"
        Me._otherCalcMethodCheckBox2Rank1.UseVisualStyleBackColor = False
        '
        '_otherCalcMethodMinisterCheckBox
        '
        Me._otherCalcMethodMinisterCheckBox.AutoSize = True
        Me._otherCalcMethodMinisterCheckBox.Location = New System.Drawing.Point(39, 166)
        Me._otherCalcMethodMinisterCheckBox.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._otherCalcMethodMinisterCheckBox.Name = "_otherCalcMethodMinisterCheckBox"
        Me._otherCalcMethodMinisterCheckBox.Size = New System.Drawing.Size(166, 16)
        Me._otherCalcMethodMinisterCheckBox.TabIndex = 7
        Me._otherCalcMethodMinisterCheckBox.Text = "大臣認定書（基準法）の活用"
        Me._otherCalcMethodMinisterCheckBox.UseVisualStyleBackColor = False
        '
        '_otherCalcMethodCheckBox5
        '
        Me._otherCalcMethodCheckBox5.AutoSize = True
        Me._otherCalcMethodCheckBox5.Location = New System.Drawing.Point(39, 144)
        Me._otherCalcMethodCheckBox5.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._otherCalcMethodCheckBox5.Name = "_otherCalcMethodCheckBox5"
        Me._otherCalcMethodCheckBox5.Size = New System.Drawing.Size(113, 16)
        Me._otherCalcMethodCheckBox5.TabIndex = 6
        Me._otherCalcMethodCheckBox5.Text = "その他の計算方法"
        Me._otherCalcMethodCheckBox5.UseVisualStyleBackColor = False
        '
        '_otherCalcMethodCheckBox4
        '
        Me._otherCalcMethodCheckBox4.AutoSize = True
        Me._otherCalcMethodCheckBox4.Location = New System.Drawing.Point(39, 122)
        Me._otherCalcMethodCheckBox4.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._otherCalcMethodCheckBox4.Name = "_otherCalcMethodCheckBox4"
        Me._otherCalcMethodCheckBox4.Size = New System.Drawing.Size(156, 16)
        Me._otherCalcMethodCheckBox4.TabIndex = 5
        Me._otherCalcMethodCheckBox4.Text = "許容応力度計算（ルート１）"
        Me._otherCalcMethodCheckBox4.UseVisualStyleBackColor = False
        '
        '_otherCalcMethodCheckBox3
        '
        Me._otherCalcMethodCheckBox3.AutoSize = True
        Me._otherCalcMethodCheckBox3.Location = New System.Drawing.Point(39, 100)
        Me._otherCalcMethodCheckBox3.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._otherCalcMethodCheckBox3.Name = "_otherCalcMethodCheckBox3"
        Me._otherCalcMethodCheckBox3.Size = New System.Drawing.Size(168, 16)
        Me._otherCalcMethodCheckBox3.TabIndex = 4
        Me._otherCalcMethodCheckBox3.Text = "許容応力度等計算（ルート２）"
        Me._otherCalcMethodCheckBox3.UseVisualStyleBackColor = False
        '
        '_otherCalcMethodCheckBox2
        '
        Me._otherCalcMethodCheckBox2.AutoSize = True
        Me._otherCalcMethodCheckBox2.Location = New System.Drawing.Point(39, 54)
        Me._otherCalcMethodCheckBox2.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._otherCalcMethodCheckBox2.Name = "_otherCalcMethodCheckBox2"
        Me._otherCalcMethodCheckBox2.Size = New System.Drawing.Size(168, 16)
        Me._otherCalcMethodCheckBox2.TabIndex = 2
        Me._otherCalcMethodCheckBox2.Text = "保有水平耐力計算（ルート３）"
        Me._otherCalcMethodCheckBox2.UseVisualStyleBackColor = False
        '
        '_otherCalcMethodCheckBox1
        '
        Me._otherCalcMethodCheckBox1.AutoSize = True
        Me._otherCalcMethodCheckBox1.Location = New System.Drawing.Point(39, 32)
        Me._otherCalcMethodCheckBox1.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._otherCalcMethodCheckBox1.Name = "_otherCalcMethodCheckBox1"
        Me._otherCalcMethodCheckBox1.Size = New System.Drawing.Size(96, 16)
        Me._otherCalcMethodCheckBox1.TabIndex = 1
        Me._otherCalcMethodCheckBox1.Text = "限界耐力計算"
        Me._otherCalcMethodCheckBox1.UseVisualStyleBackColor = False
        '
        '_headerLabel5
        '
        Me._headerLabel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel5.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel5.Location = New System.Drawing.Point(26, 0)
        Me._headerLabel5.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel5.Name = "_headerLabel5"
        Me._headerLabel5.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel5.Size = New System.Drawing.Size(595, 18)
        Me._headerLabel5.TabIndex = 0
        Me._headerLabel5.Text = "構造計算方法"
        '
        '_blockIsolationTopPanel
        '
        Me._blockIsolationTopPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockIsolationTopPanel.Controls.Add(Me._isolationH12SubCheckBox2)
        Me._blockIsolationTopPanel.Controls.Add(Me._isolationDocumentCheckBox)
        Me._blockIsolationTopPanel.Controls.Add(Me._isolationH12CheckBox)
        Me._blockIsolationTopPanel.Controls.Add(Me._isolationH12SubCheckBox1)
        Me._blockIsolationTopPanel.Controls.Add(Me._displayItemHeaderLabel3)
        Me._blockIsolationTopPanel.Location = New System.Drawing.Point(0, 1279)
        Me._blockIsolationTopPanel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._blockIsolationTopPanel.Name = "_blockIsolationTopPanel"
        Me._blockIsolationTopPanel.Size = New System.Drawing.Size(625, 95)
        Me._blockIsolationTopPanel.TabIndex = 10
        '
        '_isolationH12SubCheckBox2
        '
        Me._isolationH12SubCheckBox2.AutoSize = True
        Me._isolationH12SubCheckBox2.Location = New System.Drawing.Point(199, 54)
        Me._isolationH12SubCheckBox2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._isolationH12SubCheckBox2.Name = "_isolationH12SubCheckBox2"
        Me._isolationH12SubCheckBox2.Size = New System.Drawing.Size(55, 16)
        Me._isolationH12SubCheckBox2.TabIndex = 3
        Me._isolationH12SubCheckBox2.Text = "その他"
        Me._isolationH12SubCheckBox2.UseVisualStyleBackColor = False
        '
        '_isolationDocumentCheckBox
        '
        Me._isolationDocumentCheckBox.AutoSize = True
        Me._isolationDocumentCheckBox.Location = New System.Drawing.Point(39, 76)
        Me._isolationDocumentCheckBox.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._isolationDocumentCheckBox.Name = "_isolationDocumentCheckBox"
        Me._isolationDocumentCheckBox.Size = New System.Drawing.Size(286, 16)
        Me._isolationDocumentCheckBox.TabIndex = 4
        Me._isolationDocumentCheckBox.Text = "免震層及び免震材料の維持管理に関する図書の作成"
        Me._isolationDocumentCheckBox.UseVisualStyleBackColor = False
        '
        '_isolationH12CheckBox
        '
        Me._isolationH12CheckBox.AutoSize = True
        Me._isolationH12CheckBox.Location = New System.Drawing.Point(39, 32)
        Me._isolationH12CheckBox.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._isolationH12CheckBox.Name = "_isolationH12CheckBox"
        Me._isolationH12CheckBox.Size = New System.Drawing.Size(315, 16)
        Me._isolationH12CheckBox.TabIndex = 1
        Me._isolationH12CheckBox.Text = "平成12年建設省告示第2009号第1第3号による免震建築物"
        Me._isolationH12CheckBox.UseVisualStyleBackColor = False
        '
        '_isolationH12SubCheckBox1
        '
        Me._isolationH12SubCheckBox1.AutoSize = True
        Me._isolationH12SubCheckBox1.Location = New System.Drawing.Point(65, 54)
        Me._isolationH12SubCheckBox1.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._isolationH12SubCheckBox1.Name = "_isolationH12SubCheckBox1"
        Me._isolationH12SubCheckBox1.Size = New System.Drawing.Size(118, 16)
        Me._isolationH12SubCheckBox1.TabIndex = 2
        Me._isolationH12SubCheckBox1.Text = "大臣認定書の活用"
        Me._isolationH12SubCheckBox1.UseVisualStyleBackColor = False
        '
        '_displayItemHeaderLabel3
        '
        Me._displayItemHeaderLabel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._displayItemHeaderLabel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._displayItemHeaderLabel3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._displayItemHeaderLabel3.Location = New System.Drawing.Point(13, 0)
        Me._displayItemHeaderLabel3.Margin = New System.Windows.Forms.Padding(0)
        Me._displayItemHeaderLabel3.Name = "_displayItemHeaderLabel3"
        Me._displayItemHeaderLabel3.Padding = New System.Windows.Forms.Padding(3)
        Me._displayItemHeaderLabel3.Size = New System.Drawing.Size(627, 18)
        Me._displayItemHeaderLabel3.TabIndex = 0
        Me._displayItemHeaderLabel3.Text = "1-3 その他（地震に対する構造躯体の倒壊等防止）"
        '
        '_blockOtherRankPanel
        '
        Me._blockOtherRankPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockOtherRankPanel.Controls.Add(Me._headerLabel3)
        Me._blockOtherRankPanel.Controls.Add(Me._otherRankCollapseGroupBox)
        Me._blockOtherRankPanel.Controls.Add(Me._displayItemHeaderLabel2)
        Me._blockOtherRankPanel.Location = New System.Drawing.Point(0, 428)
        Me._blockOtherRankPanel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._blockOtherRankPanel.Name = "_blockOtherRankPanel"
        Me._blockOtherRankPanel.Size = New System.Drawing.Size(625, 102)
        Me._blockOtherRankPanel.TabIndex = 4
        '
        '_headerLabel3
        '
        Me._headerLabel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel3.Location = New System.Drawing.Point(26, 28)
        Me._headerLabel3.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._headerLabel3.Name = "_headerLabel3"
        Me._headerLabel3.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel3.Size = New System.Drawing.Size(595, 18)
        Me._headerLabel3.TabIndex = 1
        Me._headerLabel3.Text = "等級"
        '
        '_otherRankCollapseGroupBox
        '
        Me._otherRankCollapseGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._otherRankCollapseGroupBox.Controls.Add(Me._labelOtherRankCollapseWarning)
        Me._otherRankCollapseGroupBox.Controls.Add(Me._otherRankCollapseCheckBox2)
        Me._otherRankCollapseGroupBox.Controls.Add(Me._otherRankCollapseCheckBox1)
        Me._otherRankCollapseGroupBox.Location = New System.Drawing.Point(39, 56)
        Me._otherRankCollapseGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 10, 3)
        Me._otherRankCollapseGroupBox.Name = "_otherRankCollapseGroupBox"
        Me._otherRankCollapseGroupBox.Size = New System.Drawing.Size(574, 44)
        Me._otherRankCollapseGroupBox.TabIndex = 2
        Me._otherRankCollapseGroupBox.TabStop = False
        Me._otherRankCollapseGroupBox.Text = "1-1 耐震等級 (倒壊等防止)"
        '
        '_labelOtherRankCollapseWarning
        '
        Me._labelOtherRankCollapseWarning.ForeColor = System.Drawing.Color.Red
        Me._labelOtherRankCollapseWarning.Location = New System.Drawing.Point(230, 19)
        Me._labelOtherRankCollapseWarning.Name = "_labelOtherRankCollapseWarning"
        Me._labelOtherRankCollapseWarning.Size = New System.Drawing.Size(274, 17)
        Me._labelOtherRankCollapseWarning.TabIndex = 4
        Me._labelOtherRankCollapseWarning.Text = "※壁量計算の場合は等級３の基準に適合すること"
        Me._labelOtherRankCollapseWarning.Visible = False
        '
        '_otherRankCollapseCheckBox2
        '
        Me._otherRankCollapseCheckBox2.AutoSize = True
        Me._otherRankCollapseCheckBox2.Location = New System.Drawing.Point(90, 18)
        Me._otherRankCollapseCheckBox2.Margin = New System.Windows.Forms.Padding(15, 3, 0, 0)
        Me._otherRankCollapseCheckBox2.Name = "_otherRankCollapseCheckBox2"
        Me._otherRankCollapseCheckBox2.Size = New System.Drawing.Size(56, 16)
        Me._otherRankCollapseCheckBox2.TabIndex = 1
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
        Me._otherRankCollapseCheckBox1.TabIndex = 0
        Me._otherRankCollapseCheckBox1.Tag = "3"
        Me._otherRankCollapseCheckBox1.Text = "等級３"
        Me._otherRankCollapseCheckBox1.UseVisualStyleBackColor = False
        '
        '_displayItemHeaderLabel2
        '
        Me._displayItemHeaderLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._displayItemHeaderLabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._displayItemHeaderLabel2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._displayItemHeaderLabel2.Location = New System.Drawing.Point(13, 0)
        Me._displayItemHeaderLabel2.Margin = New System.Windows.Forms.Padding(0)
        Me._displayItemHeaderLabel2.Name = "_displayItemHeaderLabel2"
        Me._displayItemHeaderLabel2.Padding = New System.Windows.Forms.Padding(3)
        Me._displayItemHeaderLabel2.Size = New System.Drawing.Size(627, 18)
        Me._displayItemHeaderLabel2.TabIndex = 0
        Me._displayItemHeaderLabel2.Text = "1-1 耐震等級 (倒壊等防止)"
        '
        '_blockOpeningPanel
        '
        Me._blockOpeningPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockOpeningPanel.Controls.Add(Me._headerLabel1)
        Me._blockOpeningPanel.Controls.Add(Me._openingSpecGroupBox)
        Me._blockOpeningPanel.Location = New System.Drawing.Point(0, 23)
        Me._blockOpeningPanel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._blockOpeningPanel.Name = "_blockOpeningPanel"
        Me._blockOpeningPanel.Size = New System.Drawing.Size(625, 124)
        Me._blockOpeningPanel.TabIndex = 1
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
        Me._headerLabel1.Size = New System.Drawing.Size(601, 18)
        Me._headerLabel1.TabIndex = 0
        Me._headerLabel1.Text = "認定書等"
        '
        '_openingSpecGroupBox
        '
        Me._openingSpecGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._openingSpecGroupBox.Controls.Add(Me._credentialCheckBox)
        Me._openingSpecGroupBox.Controls.Add(Me._credentialMethodCheckBox1)
        Me._openingSpecGroupBox.Controls.Add(Me._credentialMethodCheckBox2)
        Me._openingSpecGroupBox.Controls.Add(Me._credentialNumberTextBox)
        Me._openingSpecGroupBox.Controls.Add(Me._credentialNumberLabel)
        Me._openingSpecGroupBox.Location = New System.Drawing.Point(26, 28)
        Me._openingSpecGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 10, 3)
        Me._openingSpecGroupBox.Name = "_openingSpecGroupBox"
        Me._openingSpecGroupBox.Size = New System.Drawing.Size(588, 94)
        Me._openingSpecGroupBox.TabIndex = 1
        Me._openingSpecGroupBox.TabStop = False
        Me._openingSpecGroupBox.Text = "1-1　耐震等級（倒壊等防止）"
        '
        '_credentialCheckBox
        '
        Me._credentialCheckBox.AutoSize = True
        Me._credentialCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._credentialCheckBox.Location = New System.Drawing.Point(15, 18)
        Me._credentialCheckBox.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._credentialCheckBox.Name = "_credentialCheckBox"
        Me._credentialCheckBox.Size = New System.Drawing.Size(166, 16)
        Me._credentialCheckBox.TabIndex = 0
        Me._credentialCheckBox.Text = "認定書等（長期優良）の活用"
        Me._credentialCheckBox.UseVisualStyleBackColor = False
        '
        '_credentialMethodCheckBox1
        '
        Me._credentialMethodCheckBox1.AutoSize = True
        Me._credentialMethodCheckBox1.Location = New System.Drawing.Point(39, 40)
        Me._credentialMethodCheckBox1.Name = "_credentialMethodCheckBox1"
        Me._credentialMethodCheckBox1.Size = New System.Drawing.Size(108, 16)
        Me._credentialMethodCheckBox1.TabIndex = 1
        Me._credentialMethodCheckBox1.Text = "型式性能確認書"
        Me._credentialMethodCheckBox1.UseVisualStyleBackColor = True
        '
        '_credentialMethodCheckBox2
        '
        Me._credentialMethodCheckBox2.AutoSize = True
        Me._credentialMethodCheckBox2.Location = New System.Drawing.Point(167, 40)
        Me._credentialMethodCheckBox2.Name = "_credentialMethodCheckBox2"
        Me._credentialMethodCheckBox2.Size = New System.Drawing.Size(84, 16)
        Me._credentialMethodCheckBox2.TabIndex = 2
        Me._credentialMethodCheckBox2.Text = "同等性証明"
        Me._credentialMethodCheckBox2.UseVisualStyleBackColor = True
        '
        '_credentialNumberTextBox
        '
        Me._credentialNumberTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._credentialNumberTextBox.Location = New System.Drawing.Point(80, 62)
        Me._credentialNumberTextBox.Name = "_credentialNumberTextBox"
        Me._credentialNumberTextBox.Size = New System.Drawing.Size(180, 19)
        Me._credentialNumberTextBox.TabIndex = 4
        '
        '_credentialNumberLabel
        '
        Me._credentialNumberLabel.AutoSize = True
        Me._credentialNumberLabel.Location = New System.Drawing.Point(39, 65)
        Me._credentialNumberLabel.Name = "_credentialNumberLabel"
        Me._credentialNumberLabel.Size = New System.Drawing.Size(35, 12)
        Me._credentialNumberLabel.TabIndex = 3
        Me._credentialNumberLabel.Text = "番号："
        '
        '_descriptionNewPanel
        '
        Me._descriptionNewPanel.Controls.Add(Me._descriptionNewCheckBox2)
        Me._descriptionNewPanel.Controls.Add(Me._descriptionNewCheckBox4)
        Me._descriptionNewPanel.Controls.Add(Me._descriptionNewCheckBox3)
        Me._descriptionNewPanel.Controls.Add(Me._descriptionNewCheckBox1)
        Me._descriptionNewPanel.Controls.Add(Me._descriptionNewTextBox1)
        Me._descriptionNewPanel.Controls.Add(Me._descriptionNewHeaderLabel)
        Me._descriptionNewPanel.Controls.Add(Me._descriptionNewLabel3)
        Me._descriptionNewPanel.Controls.Add(Me._descriptionNewLabel1)
        Me._descriptionNewPanel.Controls.Add(Me._descriptionNewTextBox2)
        Me._descriptionNewPanel.Controls.Add(Me._descriptionNewLabel2)
        Me._descriptionNewPanel.Location = New System.Drawing.Point(653, 123)
        Me._descriptionNewPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._descriptionNewPanel.Name = "_descriptionNewPanel"
        Me._descriptionNewPanel.Size = New System.Drawing.Size(201, 130)
        Me._descriptionNewPanel.TabIndex = 183
        '
        '_descriptionNewCheckBox2
        '
        Me._descriptionNewCheckBox2.AutoSize = True
        Me._descriptionNewCheckBox2.Location = New System.Drawing.Point(82, 33)
        Me._descriptionNewCheckBox2.Margin = New System.Windows.Forms.Padding(12, 1, 3, 3)
        Me._descriptionNewCheckBox2.Name = "_descriptionNewCheckBox2"
        Me._descriptionNewCheckBox2.Size = New System.Drawing.Size(60, 16)
        Me._descriptionNewCheckBox2.TabIndex = 1
        Me._descriptionNewCheckBox2.Text = "構造図"
        Me._descriptionNewCheckBox2.UseVisualStyleBackColor = True
        '
        '_descriptionNewCheckBox4
        '
        Me._descriptionNewCheckBox4.AutoSize = True
        Me._descriptionNewCheckBox4.Location = New System.Drawing.Point(82, 53)
        Me._descriptionNewCheckBox4.Margin = New System.Windows.Forms.Padding(12, 1, 3, 3)
        Me._descriptionNewCheckBox4.Name = "_descriptionNewCheckBox4"
        Me._descriptionNewCheckBox4.Size = New System.Drawing.Size(104, 16)
        Me._descriptionNewCheckBox4.TabIndex = 3
        Me._descriptionNewCheckBox4.Text = "認定書(基準法)"
        Me._descriptionNewCheckBox4.UseVisualStyleBackColor = True
        '
        '_descriptionNewCheckBox3
        '
        Me._descriptionNewCheckBox3.AutoSize = True
        Me._descriptionNewCheckBox3.Location = New System.Drawing.Point(12, 53)
        Me._descriptionNewCheckBox3.Margin = New System.Windows.Forms.Padding(12, 1, 3, 3)
        Me._descriptionNewCheckBox3.Name = "_descriptionNewCheckBox3"
        Me._descriptionNewCheckBox3.Size = New System.Drawing.Size(60, 16)
        Me._descriptionNewCheckBox3.TabIndex = 2
        Me._descriptionNewCheckBox3.Text = "計算書"
        Me._descriptionNewCheckBox3.UseVisualStyleBackColor = True
        '
        '_descriptionNewCheckBox1
        '
        Me._descriptionNewCheckBox1.AutoSize = True
        Me._descriptionNewCheckBox1.Location = New System.Drawing.Point(12, 33)
        Me._descriptionNewCheckBox1.Margin = New System.Windows.Forms.Padding(12, 5, 3, 3)
        Me._descriptionNewCheckBox1.Name = "_descriptionNewCheckBox1"
        Me._descriptionNewCheckBox1.Size = New System.Drawing.Size(60, 16)
        Me._descriptionNewCheckBox1.TabIndex = 0
        Me._descriptionNewCheckBox1.Text = "仕様書"
        Me._descriptionNewCheckBox1.UseVisualStyleBackColor = True
        '
        '_descriptionNewTextBox1
        '
        Me._descriptionNewTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionNewTextBox1.Location = New System.Drawing.Point(79, 73)
        Me._descriptionNewTextBox1.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionNewTextBox1.Name = "_descriptionNewTextBox1"
        Me._descriptionNewTextBox1.Size = New System.Drawing.Size(80, 19)
        Me._descriptionNewTextBox1.TabIndex = 6
        '
        '_descriptionNewHeaderLabel
        '
        Me._descriptionNewHeaderLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._descriptionNewHeaderLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._descriptionNewHeaderLabel.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._descriptionNewHeaderLabel.Location = New System.Drawing.Point(0, 10)
        Me._descriptionNewHeaderLabel.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._descriptionNewHeaderLabel.Name = "_descriptionNewHeaderLabel"
        Me._descriptionNewHeaderLabel.Padding = New System.Windows.Forms.Padding(3)
        Me._descriptionNewHeaderLabel.Size = New System.Drawing.Size(201, 18)
        Me._descriptionNewHeaderLabel.TabIndex = 69
        Me._descriptionNewHeaderLabel.Text = "記載図書"
        '
        '_descriptionNewLabel3
        '
        Me._descriptionNewLabel3.AutoSize = True
        Me._descriptionNewLabel3.Location = New System.Drawing.Point(63, 101)
        Me._descriptionNewLabel3.Name = "_descriptionNewLabel3"
        Me._descriptionNewLabel3.Size = New System.Drawing.Size(13, 12)
        Me._descriptionNewLabel3.TabIndex = 7
        Me._descriptionNewLabel3.Text = "2."
        '
        '_descriptionNewLabel1
        '
        Me._descriptionNewLabel1.AutoSize = True
        Me._descriptionNewLabel1.Location = New System.Drawing.Point(12, 76)
        Me._descriptionNewLabel1.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._descriptionNewLabel1.Name = "_descriptionNewLabel1"
        Me._descriptionNewLabel1.Size = New System.Drawing.Size(36, 12)
        Me._descriptionNewLabel1.TabIndex = 4
        Me._descriptionNewLabel1.Text = "その他"
        '
        '_descriptionNewTextBox2
        '
        Me._descriptionNewTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionNewTextBox2.Location = New System.Drawing.Point(79, 98)
        Me._descriptionNewTextBox2.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionNewTextBox2.Name = "_descriptionNewTextBox2"
        Me._descriptionNewTextBox2.Size = New System.Drawing.Size(80, 19)
        Me._descriptionNewTextBox2.TabIndex = 8
        '
        '_descriptionNewLabel2
        '
        Me._descriptionNewLabel2.AutoSize = True
        Me._descriptionNewLabel2.Location = New System.Drawing.Point(63, 76)
        Me._descriptionNewLabel2.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._descriptionNewLabel2.Name = "_descriptionNewLabel2"
        Me._descriptionNewLabel2.Size = New System.Drawing.Size(13, 12)
        Me._descriptionNewLabel2.TabIndex = 5
        Me._descriptionNewLabel2.Text = "1."
        '
        '_descriptionPanel
        '
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionHeaderLabel)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel3)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel1)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel2)
        Me._descriptionPanel.Location = New System.Drawing.Point(653, 7)
        Me._descriptionPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._descriptionPanel.Name = "_descriptionPanel"
        Me._descriptionPanel.Size = New System.Drawing.Size(201, 112)
        Me._descriptionPanel.TabIndex = 184
        '
        '_descriptionCheckBox1
        '
        Me._descriptionCheckBox1.AutoSize = True
        Me._descriptionCheckBox1.Location = New System.Drawing.Point(12, 33)
        Me._descriptionCheckBox1.Margin = New System.Windows.Forms.Padding(12, 5, 3, 3)
        Me._descriptionCheckBox1.Name = "_descriptionCheckBox1"
        Me._descriptionCheckBox1.Size = New System.Drawing.Size(84, 16)
        Me._descriptionCheckBox1.TabIndex = 0
        Me._descriptionCheckBox1.Text = "構造計算書"
        Me._descriptionCheckBox1.UseVisualStyleBackColor = True
        '
        '_descriptionTextBox1
        '
        Me._descriptionTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox1.Location = New System.Drawing.Point(79, 55)
        Me._descriptionTextBox1.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox1.Name = "_descriptionTextBox1"
        Me._descriptionTextBox1.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox1.TabIndex = 3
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
        Me._descriptionHeaderLabel.TabIndex = 69
        Me._descriptionHeaderLabel.Text = "記載図書"
        '
        '_descriptionLabel3
        '
        Me._descriptionLabel3.AutoSize = True
        Me._descriptionLabel3.Location = New System.Drawing.Point(63, 83)
        Me._descriptionLabel3.Name = "_descriptionLabel3"
        Me._descriptionLabel3.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel3.TabIndex = 4
        Me._descriptionLabel3.Text = "2."
        '
        '_descriptionLabel1
        '
        Me._descriptionLabel1.AutoSize = True
        Me._descriptionLabel1.Location = New System.Drawing.Point(12, 58)
        Me._descriptionLabel1.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._descriptionLabel1.Name = "_descriptionLabel1"
        Me._descriptionLabel1.Size = New System.Drawing.Size(36, 12)
        Me._descriptionLabel1.TabIndex = 1
        Me._descriptionLabel1.Text = "その他"
        '
        '_descriptionTextBox2
        '
        Me._descriptionTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox2.Location = New System.Drawing.Point(79, 80)
        Me._descriptionTextBox2.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox2.Name = "_descriptionTextBox2"
        Me._descriptionTextBox2.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox2.TabIndex = 5
        '
        '_descriptionLabel2
        '
        Me._descriptionLabel2.AutoSize = True
        Me._descriptionLabel2.Location = New System.Drawing.Point(63, 58)
        Me._descriptionLabel2.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._descriptionLabel2.Name = "_descriptionLabel2"
        Me._descriptionLabel2.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel2.TabIndex = 2
        Me._descriptionLabel2.Text = "1."
        '
        'LongTermEarthquake
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(861, 685)
        Me.Controls.Add(Me._descriptionPanel)
        Me.Controls.Add(Me._descriptionNewPanel)
        Me.Controls.Add(Me._workAreaPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "LongTermEarthquake"
        Me.Text = "LongTermEarthquake"
        Me._workAreaPanel.ResumeLayout(False)
        Me._blockLimitStrengthWoodenPanel.ResumeLayout(False)
        Me._blockLimitStrengthWoodenPanel.PerformLayout()
        Me._blockStructurePanel.ResumeLayout(False)
        Me._structureGroupBox.ResumeLayout(False)
        Me._structureGroupBox.PerformLayout()
        Me._blockMainPanel.ResumeLayout(False)
        Me._seismicIsolationGroupBox.ResumeLayout(False)
        Me._seismicIsolationGroupBox.PerformLayout()
        Me._otherGroupBox.ResumeLayout(False)
        Me._otherGroupBox.PerformLayout()
        Me._limitStrengthGroupBox.ResumeLayout(False)
        Me._blockOtherCalcMethodWoodenPanel.ResumeLayout(False)
        Me._blockOtherCalcMethodWoodenPanel.PerformLayout()
        Me._calcWallQuantityPanel.ResumeLayout(False)
        Me._calcWallQuantityPanel.PerformLayout()
        Me._blockOtherCredentialNewPanel.ResumeLayout(False)
        Me._openingSpecNewGroupBox.ResumeLayout(False)
        Me._openingSpecNewGroupBox.PerformLayout()
        Me._blockLimitStrengthPanel.ResumeLayout(False)
        Me._blockLimitStrengthPanel.PerformLayout()
        Me._blockOtherCalcMethodPanel.ResumeLayout(False)
        Me._blockOtherCalcMethodPanel.PerformLayout()
        Me._blockIsolationTopPanel.ResumeLayout(False)
        Me._blockIsolationTopPanel.PerformLayout()
        Me._blockOtherRankPanel.ResumeLayout(False)
        Me._otherRankCollapseGroupBox.ResumeLayout(False)
        Me._otherRankCollapseGroupBox.PerformLayout()
        Me._blockOpeningPanel.ResumeLayout(False)
        Me._openingSpecGroupBox.ResumeLayout(False)
        Me._openingSpecGroupBox.PerformLayout()
        Me._descriptionNewPanel.ResumeLayout(False)
        Me._descriptionNewPanel.PerformLayout()
        Me._descriptionPanel.ResumeLayout(False)
        Me._descriptionPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
