Namespace ZALLALOR
Partial Class UnitSecurity
    Inherits UnitWorkPageFormBase

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._workAreaPanel = New System.Windows.Forms.Panel
        Me._layer4CheckBox = New System.Windows.Forms.CheckBox
        Me._layer3CheckBox = New System.Windows.Forms.CheckBox
        Me._layer2CheckBox = New System.Windows.Forms.CheckBox
        Me._maisonetteCheckBox = New System.Windows.Forms.CheckBox
        Me._floorTabControl = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me._floor1Panel = New System.Windows.Forms.Panel
        Me._headerLabel1 = New System.Windows.Forms.Label
        Me._a1_GroupBox = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me._a1_CheckBox1b = New System.Windows.Forms.CheckBox
        Me._a1_CheckBox3 = New System.Windows.Forms.CheckBox
        Me._a1_CheckBox2 = New System.Windows.Forms.CheckBox
        Me._a1_CheckBox1 = New System.Windows.Forms.CheckBox
        Me._bi1_GroupBox = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me._bi1_CheckBox1b = New System.Windows.Forms.CheckBox
        Me._bi1_CheckBox3 = New System.Windows.Forms.CheckBox
        Me._bi1_CheckBox2 = New System.Windows.Forms.CheckBox
        Me._bi1_CheckBox1 = New System.Windows.Forms.CheckBox
        Me._entranceOtherCheckBox1 = New System.Windows.Forms.CheckBox
        Me._entranceCheckBox1 = New System.Windows.Forms.CheckBox
        Me._c1_GroupBox = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me._c1_CheckBox1b = New System.Windows.Forms.CheckBox
        Me._c1_CheckBox3 = New System.Windows.Forms.CheckBox
        Me._c1_CheckBox2 = New System.Windows.Forms.CheckBox
        Me._c1_CheckBox1 = New System.Windows.Forms.CheckBox
        Me._bii1_GroupBox = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me._bii1_CheckBox1b = New System.Windows.Forms.CheckBox
        Me._bii1_CheckBox3 = New System.Windows.Forms.CheckBox
        Me._bii1_CheckBox2 = New System.Windows.Forms.CheckBox
        Me._bii1_CheckBox1 = New System.Windows.Forms.CheckBox
        Me._floor2Panel = New System.Windows.Forms.Panel
        Me._headerLabel3 = New System.Windows.Forms.Label
        Me._a2_GroupBox = New System.Windows.Forms.GroupBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me._a2_CheckBox1b = New System.Windows.Forms.CheckBox
        Me._a2_CheckBox3 = New System.Windows.Forms.CheckBox
        Me._a2_CheckBox2 = New System.Windows.Forms.CheckBox
        Me._a2_CheckBox1 = New System.Windows.Forms.CheckBox
        Me._bi2_GroupBox = New System.Windows.Forms.GroupBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me._bi2_CheckBox1b = New System.Windows.Forms.CheckBox
        Me._bi2_CheckBox3 = New System.Windows.Forms.CheckBox
        Me._bi2_CheckBox2 = New System.Windows.Forms.CheckBox
        Me._bi2_CheckBox1 = New System.Windows.Forms.CheckBox
        Me._entranceOtherCheckBox2 = New System.Windows.Forms.CheckBox
        Me._entranceCheckBox2 = New System.Windows.Forms.CheckBox
        Me._c2_GroupBox = New System.Windows.Forms.GroupBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me._c2_CheckBox1b = New System.Windows.Forms.CheckBox
        Me._c2_CheckBox3 = New System.Windows.Forms.CheckBox
        Me._c2_CheckBox2 = New System.Windows.Forms.CheckBox
        Me._c2_CheckBox1 = New System.Windows.Forms.CheckBox
        Me._bii2_GroupBox = New System.Windows.Forms.GroupBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me._bii2_CheckBox1b = New System.Windows.Forms.CheckBox
        Me._bii2_CheckBox3 = New System.Windows.Forms.CheckBox
        Me._bii2_CheckBox2 = New System.Windows.Forms.CheckBox
        Me._bii2_CheckBox1 = New System.Windows.Forms.CheckBox
        Me._floor3Panel = New System.Windows.Forms.Panel
        Me._headerLabel4 = New System.Windows.Forms.Label
        Me._a3_GroupBox = New System.Windows.Forms.GroupBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me._a3_CheckBox1b = New System.Windows.Forms.CheckBox
        Me._a3_CheckBox3 = New System.Windows.Forms.CheckBox
        Me._a3_CheckBox2 = New System.Windows.Forms.CheckBox
        Me._a3_CheckBox1 = New System.Windows.Forms.CheckBox
        Me._bi3_GroupBox = New System.Windows.Forms.GroupBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me._bi3_CheckBox1b = New System.Windows.Forms.CheckBox
        Me._bi3_CheckBox3 = New System.Windows.Forms.CheckBox
        Me._bi3_CheckBox2 = New System.Windows.Forms.CheckBox
        Me._bi3_CheckBox1 = New System.Windows.Forms.CheckBox
        Me._entranceOtherCheckBox3 = New System.Windows.Forms.CheckBox
        Me._entranceCheckBox3 = New System.Windows.Forms.CheckBox
        Me._c3_GroupBox = New System.Windows.Forms.GroupBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me._c3_CheckBox1b = New System.Windows.Forms.CheckBox
        Me._c3_CheckBox3 = New System.Windows.Forms.CheckBox
        Me._c3_CheckBox2 = New System.Windows.Forms.CheckBox
        Me._c3_CheckBox1 = New System.Windows.Forms.CheckBox
        Me._bii3_GroupBox = New System.Windows.Forms.GroupBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me._bii3_CheckBox1b = New System.Windows.Forms.CheckBox
        Me._bii3_CheckBox3 = New System.Windows.Forms.CheckBox
        Me._bii3_CheckBox2 = New System.Windows.Forms.CheckBox
        Me._bii3_CheckBox1 = New System.Windows.Forms.CheckBox
        Me._floor4Panel = New System.Windows.Forms.Panel
        Me._headerLabel5 = New System.Windows.Forms.Label
        Me._a4_GroupBox = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me._a4_CheckBox1b = New System.Windows.Forms.CheckBox
        Me._a4_CheckBox3 = New System.Windows.Forms.CheckBox
        Me._a4_CheckBox2 = New System.Windows.Forms.CheckBox
        Me._a4_CheckBox1 = New System.Windows.Forms.CheckBox
        Me._bi4_GroupBox = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me._bi4_CheckBox1b = New System.Windows.Forms.CheckBox
        Me._bi4_CheckBox3 = New System.Windows.Forms.CheckBox
        Me._bi4_CheckBox2 = New System.Windows.Forms.CheckBox
        Me._bi4_CheckBox1 = New System.Windows.Forms.CheckBox
        Me._entranceOtherCheckBox4 = New System.Windows.Forms.CheckBox
        Me._entranceCheckBox4 = New System.Windows.Forms.CheckBox
        Me._c4_GroupBox = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me._c4_CheckBox1b = New System.Windows.Forms.CheckBox
        Me._c4_CheckBox3 = New System.Windows.Forms.CheckBox
        Me._c4_CheckBox2 = New System.Windows.Forms.CheckBox
        Me._c4_CheckBox1 = New System.Windows.Forms.CheckBox
        Me._bii4_GroupBox = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me._bii4_CheckBox1b = New System.Windows.Forms.CheckBox
        Me._bii4_CheckBox3 = New System.Windows.Forms.CheckBox
        Me._bii4_CheckBox2 = New System.Windows.Forms.CheckBox
        Me._bii4_CheckBox1 = New System.Windows.Forms.CheckBox
        Me._descriptionPanel = New System.Windows.Forms.Panel
        Me._descriptionLabel3 = New System.Windows.Forms.Label
        Me._descriptionLabel2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me._descriptionLabel1 = New System.Windows.Forms.Label
        Me._descriptionTextBox3 = New System.Windows.Forms.TextBox
        Me._descriptionTextBox2 = New System.Windows.Forms.TextBox
        Me._descriptionTextBox1 = New System.Windows.Forms.TextBox
        Me._descriptionCheckBox3 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox2 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox1 = New System.Windows.Forms.CheckBox
        Me._descriptionHeaderLabel = New System.Windows.Forms.Label
        Me._workAreaPanel.SuspendLayout()
        Me._floorTabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me._floor1Panel.SuspendLayout()
        Me._a1_GroupBox.SuspendLayout()
        Me._bi1_GroupBox.SuspendLayout()
        Me._c1_GroupBox.SuspendLayout()
        Me._bii1_GroupBox.SuspendLayout()
        Me._floor2Panel.SuspendLayout()
        Me._a2_GroupBox.SuspendLayout()
        Me._bi2_GroupBox.SuspendLayout()
        Me._c2_GroupBox.SuspendLayout()
        Me._bii2_GroupBox.SuspendLayout()
        Me._floor3Panel.SuspendLayout()
        Me._a3_GroupBox.SuspendLayout()
        Me._bi3_GroupBox.SuspendLayout()
        Me._c3_GroupBox.SuspendLayout()
        Me._bii3_GroupBox.SuspendLayout()
        Me._floor4Panel.SuspendLayout()
        Me._a4_GroupBox.SuspendLayout()
        Me._bi4_GroupBox.SuspendLayout()
        Me._c4_GroupBox.SuspendLayout()
        Me._bii4_GroupBox.SuspendLayout()
        Me._descriptionPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.Controls.Add(Me._layer4CheckBox)
        Me._workAreaPanel.Controls.Add(Me._layer3CheckBox)
        Me._workAreaPanel.Controls.Add(Me._layer2CheckBox)
        Me._workAreaPanel.Controls.Add(Me._maisonetteCheckBox)
        Me._workAreaPanel.Controls.Add(Me._floorTabControl)
        Me._workAreaPanel.Location = New System.Drawing.Point(12, 12)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(600, 635)
        Me._workAreaPanel.TabIndex = 2
        '
        '_layer4CheckBox
        '
        Me._layer4CheckBox.AutoSize = True
        Me._layer4CheckBox.Location = New System.Drawing.Point(224, 10)
        Me._layer4CheckBox.Name = "_layer4CheckBox"
        Me._layer4CheckBox.Size = New System.Drawing.Size(42, 16)
        Me._layer4CheckBox.TabIndex = 75
        Me._layer4CheckBox.Text = "4層"
        Me._layer4CheckBox.UseVisualStyleBackColor = True
        '
        '_layer3CheckBox
        '
        Me._layer3CheckBox.AutoSize = True
        Me._layer3CheckBox.Location = New System.Drawing.Point(176, 10)
        Me._layer3CheckBox.Name = "_layer3CheckBox"
        Me._layer3CheckBox.Size = New System.Drawing.Size(42, 16)
        Me._layer3CheckBox.TabIndex = 75
        Me._layer3CheckBox.Text = "3層"
        Me._layer3CheckBox.UseVisualStyleBackColor = True
        '
        '_layer2CheckBox
        '
        Me._layer2CheckBox.AutoSize = True
        Me._layer2CheckBox.Location = New System.Drawing.Point(128, 10)
        Me._layer2CheckBox.Name = "_layer2CheckBox"
        Me._layer2CheckBox.Size = New System.Drawing.Size(42, 16)
        Me._layer2CheckBox.TabIndex = 75
        Me._layer2CheckBox.Text = "2層"
        Me._layer2CheckBox.UseVisualStyleBackColor = True
        '
        '_maisonetteCheckBox
        '
        Me._maisonetteCheckBox.AutoSize = True
        Me._maisonetteCheckBox.Location = New System.Drawing.Point(13, 10)
        Me._maisonetteCheckBox.Margin = New System.Windows.Forms.Padding(13, 10, 3, 3)
        Me._maisonetteCheckBox.Name = "_maisonetteCheckBox"
        Me._maisonetteCheckBox.Size = New System.Drawing.Size(91, 16)
        Me._maisonetteCheckBox.TabIndex = 74
        Me._maisonetteCheckBox.Text = "メゾネット住戸"
        Me._maisonetteCheckBox.UseVisualStyleBackColor = True
        '
        '_floorTabControl
        '
        Me._floorTabControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._floorTabControl.Controls.Add(Me.TabPage1)
        Me._floorTabControl.Location = New System.Drawing.Point(3, 35)
        Me._floorTabControl.Name = "_floorTabControl"
        Me._floorTabControl.SelectedIndex = 0
        Me._floorTabControl.Size = New System.Drawing.Size(594, 582)
        Me._floorTabControl.TabIndex = 70
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me._floor1Panel)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(586, 556)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "1階"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        '_floor1Panel
        '
        Me._floor1Panel.Controls.Add(Me._headerLabel1)
        Me._floor1Panel.Controls.Add(Me._a1_GroupBox)
        Me._floor1Panel.Controls.Add(Me._bi1_GroupBox)
        Me._floor1Panel.Controls.Add(Me._entranceOtherCheckBox1)
        Me._floor1Panel.Controls.Add(Me._entranceCheckBox1)
        Me._floor1Panel.Controls.Add(Me._c1_GroupBox)
        Me._floor1Panel.Controls.Add(Me._bii1_GroupBox)
        Me._floor1Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._floor1Panel.Location = New System.Drawing.Point(0, 0)
        Me._floor1Panel.Margin = New System.Windows.Forms.Padding(0)
        Me._floor1Panel.Name = "_floor1Panel"
        Me._floor1Panel.Size = New System.Drawing.Size(586, 556)
        Me._floor1Panel.TabIndex = 71
        '
        '_headerLabel1
        '
        Me._headerLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel1.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel1.Location = New System.Drawing.Point(13, 57)
        Me._headerLabel1.Margin = New System.Windows.Forms.Padding(13, 8, 3, 0)
        Me._headerLabel1.Name = "_headerLabel1"
        Me._headerLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel1.Size = New System.Drawing.Size(560, 18)
        Me._headerLabel1.TabIndex = 23
        Me._headerLabel1.Text = "区分及び措置"
        '
        '_a1_GroupBox
        '
        Me._a1_GroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._a1_GroupBox.Controls.Add(Me.Label2)
        Me._a1_GroupBox.Controls.Add(Me.Label1)
        Me._a1_GroupBox.Controls.Add(Me._a1_CheckBox1b)
        Me._a1_GroupBox.Controls.Add(Me._a1_CheckBox3)
        Me._a1_GroupBox.Controls.Add(Me._a1_CheckBox2)
        Me._a1_GroupBox.Controls.Add(Me._a1_CheckBox1)
        Me._a1_GroupBox.Location = New System.Drawing.Point(26, 83)
        Me._a1_GroupBox.Margin = New System.Windows.Forms.Padding(26, 8, 13, 3)
        Me._a1_GroupBox.Name = "_a1_GroupBox"
        Me._a1_GroupBox.Size = New System.Drawing.Size(547, 111)
        Me._a1_GroupBox.TabIndex = 25
        Me._a1_GroupBox.TabStop = False
        Me._a1_GroupBox.Text = "区分a："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(171, 41)
        Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(11, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "）"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(34, 41)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(11, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "（"
        '
        '_a1_CheckBox1b
        '
        Me._a1_CheckBox1b.AutoSize = True
        Me._a1_CheckBox1b.Location = New System.Drawing.Point(45, 40)
        Me._a1_CheckBox1b.Margin = New System.Windows.Forms.Padding(40, 3, 3, 3)
        Me._a1_CheckBox1b.Name = "_a1_CheckBox1b"
        Me._a1_CheckBox1b.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._a1_CheckBox1b.Size = New System.Drawing.Size(118, 16)
        Me._a1_CheckBox1b.TabIndex = 0
        Me._a1_CheckBox1b.Text = "雨戸等による対策"
        Me._a1_CheckBox1b.UseVisualStyleBackColor = True
        '
        '_a1_CheckBox3
        '
        Me._a1_CheckBox3.AutoSize = True
        Me._a1_CheckBox3.Location = New System.Drawing.Point(8, 84)
        Me._a1_CheckBox3.Name = "_a1_CheckBox3"
        Me._a1_CheckBox3.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._a1_CheckBox3.Size = New System.Drawing.Size(131, 16)
        Me._a1_CheckBox3.TabIndex = 0
        Me._a1_CheckBox3.Text = "該当する開口部無し"
        Me._a1_CheckBox3.UseVisualStyleBackColor = True
        '
        '_a1_CheckBox2
        '
        Me._a1_CheckBox2.AutoSize = True
        Me._a1_CheckBox2.Location = New System.Drawing.Point(8, 62)
        Me._a1_CheckBox2.Name = "_a1_CheckBox2"
        Me._a1_CheckBox2.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._a1_CheckBox2.Size = New System.Drawing.Size(62, 16)
        Me._a1_CheckBox2.TabIndex = 0
        Me._a1_CheckBox2.Text = "その他"
        Me._a1_CheckBox2.UseVisualStyleBackColor = True
        '
        '_a1_CheckBox1
        '
        Me._a1_CheckBox1.AutoSize = True
        Me._a1_CheckBox1.Location = New System.Drawing.Point(8, 18)
        Me._a1_CheckBox1.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me._a1_CheckBox1.Name = "_a1_CheckBox1"
        Me._a1_CheckBox1.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._a1_CheckBox1.Size = New System.Drawing.Size(173, 16)
        Me._a1_CheckBox1.TabIndex = 0
        Me._a1_CheckBox1.Text = "侵入防止対策上有効な措置"
        Me._a1_CheckBox1.UseVisualStyleBackColor = True
        '
        '_bi1_GroupBox
        '
        Me._bi1_GroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._bi1_GroupBox.Controls.Add(Me.Label5)
        Me._bi1_GroupBox.Controls.Add(Me.Label7)
        Me._bi1_GroupBox.Controls.Add(Me._bi1_CheckBox1b)
        Me._bi1_GroupBox.Controls.Add(Me._bi1_CheckBox3)
        Me._bi1_GroupBox.Controls.Add(Me._bi1_CheckBox2)
        Me._bi1_GroupBox.Controls.Add(Me._bi1_CheckBox1)
        Me._bi1_GroupBox.Location = New System.Drawing.Point(26, 200)
        Me._bi1_GroupBox.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._bi1_GroupBox.Name = "_bi1_GroupBox"
        Me._bi1_GroupBox.Size = New System.Drawing.Size(547, 111)
        Me._bi1_GroupBox.TabIndex = 25
        Me._bi1_GroupBox.TabStop = False
        Me._bi1_GroupBox.Text = "区分ｂ(ｉ)："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(169, 41)
        Me.Label5.Margin = New System.Windows.Forms.Padding(5, 0, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(11, 12)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "）"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(32, 41)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 0, 5, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(11, 12)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "（"
        '
        '_bi1_CheckBox1b
        '
        Me._bi1_CheckBox1b.AutoSize = True
        Me._bi1_CheckBox1b.Location = New System.Drawing.Point(43, 40)
        Me._bi1_CheckBox1b.Margin = New System.Windows.Forms.Padding(40, 3, 3, 3)
        Me._bi1_CheckBox1b.Name = "_bi1_CheckBox1b"
        Me._bi1_CheckBox1b.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._bi1_CheckBox1b.Size = New System.Drawing.Size(118, 16)
        Me._bi1_CheckBox1b.TabIndex = 0
        Me._bi1_CheckBox1b.Text = "雨戸等による対策"
        Me._bi1_CheckBox1b.UseVisualStyleBackColor = True
        '
        '_bi1_CheckBox3
        '
        Me._bi1_CheckBox3.AutoSize = True
        Me._bi1_CheckBox3.Location = New System.Drawing.Point(6, 84)
        Me._bi1_CheckBox3.Name = "_bi1_CheckBox3"
        Me._bi1_CheckBox3.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._bi1_CheckBox3.Size = New System.Drawing.Size(131, 16)
        Me._bi1_CheckBox3.TabIndex = 0
        Me._bi1_CheckBox3.Text = "該当する開口部無し"
        Me._bi1_CheckBox3.UseVisualStyleBackColor = True
        '
        '_bi1_CheckBox2
        '
        Me._bi1_CheckBox2.AutoSize = True
        Me._bi1_CheckBox2.Location = New System.Drawing.Point(6, 62)
        Me._bi1_CheckBox2.Name = "_bi1_CheckBox2"
        Me._bi1_CheckBox2.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._bi1_CheckBox2.Size = New System.Drawing.Size(62, 16)
        Me._bi1_CheckBox2.TabIndex = 0
        Me._bi1_CheckBox2.Text = "その他"
        Me._bi1_CheckBox2.UseVisualStyleBackColor = True
        '
        '_bi1_CheckBox1
        '
        Me._bi1_CheckBox1.AutoSize = True
        Me._bi1_CheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._bi1_CheckBox1.Name = "_bi1_CheckBox1"
        Me._bi1_CheckBox1.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._bi1_CheckBox1.Size = New System.Drawing.Size(173, 16)
        Me._bi1_CheckBox1.TabIndex = 0
        Me._bi1_CheckBox1.Text = "侵入防止対策上有効な措置"
        Me._bi1_CheckBox1.UseVisualStyleBackColor = True
        '
        '_entranceOtherCheckBox1
        '
        Me._entranceOtherCheckBox1.AutoSize = True
        Me._entranceOtherCheckBox1.Location = New System.Drawing.Point(13, 30)
        Me._entranceOtherCheckBox1.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._entranceOtherCheckBox1.Name = "_entranceOtherCheckBox1"
        Me._entranceOtherCheckBox1.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._entranceOtherCheckBox1.Size = New System.Drawing.Size(224, 16)
        Me._entranceOtherCheckBox1.TabIndex = 24
        Me._entranceOtherCheckBox1.Text = "建物出入口の存する階以外の階の住戸"
        Me._entranceOtherCheckBox1.UseVisualStyleBackColor = True
        '
        '_entranceCheckBox1
        '
        Me._entranceCheckBox1.AutoSize = True
        Me._entranceCheckBox1.Location = New System.Drawing.Point(13, 8)
        Me._entranceCheckBox1.Margin = New System.Windows.Forms.Padding(13, 8, 3, 3)
        Me._entranceCheckBox1.Name = "_entranceCheckBox1"
        Me._entranceCheckBox1.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._entranceCheckBox1.Size = New System.Drawing.Size(178, 16)
        Me._entranceCheckBox1.TabIndex = 24
        Me._entranceCheckBox1.Text = "建物出入口の存する階の住戸"
        Me._entranceCheckBox1.UseVisualStyleBackColor = True
        '
        '_c1_GroupBox
        '
        Me._c1_GroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._c1_GroupBox.Controls.Add(Me.Label10)
        Me._c1_GroupBox.Controls.Add(Me.Label11)
        Me._c1_GroupBox.Controls.Add(Me._c1_CheckBox1b)
        Me._c1_GroupBox.Controls.Add(Me._c1_CheckBox3)
        Me._c1_GroupBox.Controls.Add(Me._c1_CheckBox2)
        Me._c1_GroupBox.Controls.Add(Me._c1_CheckBox1)
        Me._c1_GroupBox.Location = New System.Drawing.Point(26, 434)
        Me._c1_GroupBox.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._c1_GroupBox.Name = "_c1_GroupBox"
        Me._c1_GroupBox.Size = New System.Drawing.Size(547, 111)
        Me._c1_GroupBox.TabIndex = 25
        Me._c1_GroupBox.TabStop = False
        Me._c1_GroupBox.Text = "区分ｃ："
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(169, 41)
        Me.Label10.Margin = New System.Windows.Forms.Padding(5, 0, 3, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(11, 12)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "）"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(32, 41)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3, 0, 5, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(11, 12)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "（"
        '
        '_c1_CheckBox1b
        '
        Me._c1_CheckBox1b.AutoSize = True
        Me._c1_CheckBox1b.Location = New System.Drawing.Point(43, 40)
        Me._c1_CheckBox1b.Margin = New System.Windows.Forms.Padding(40, 3, 3, 3)
        Me._c1_CheckBox1b.Name = "_c1_CheckBox1b"
        Me._c1_CheckBox1b.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._c1_CheckBox1b.Size = New System.Drawing.Size(118, 16)
        Me._c1_CheckBox1b.TabIndex = 0
        Me._c1_CheckBox1b.Text = "雨戸等による対策"
        Me._c1_CheckBox1b.UseVisualStyleBackColor = True
        '
        '_c1_CheckBox3
        '
        Me._c1_CheckBox3.AutoSize = True
        Me._c1_CheckBox3.Location = New System.Drawing.Point(6, 84)
        Me._c1_CheckBox3.Name = "_c1_CheckBox3"
        Me._c1_CheckBox3.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._c1_CheckBox3.Size = New System.Drawing.Size(131, 16)
        Me._c1_CheckBox3.TabIndex = 0
        Me._c1_CheckBox3.Text = "該当する開口部無し"
        Me._c1_CheckBox3.UseVisualStyleBackColor = True
        '
        '_c1_CheckBox2
        '
        Me._c1_CheckBox2.AutoSize = True
        Me._c1_CheckBox2.Location = New System.Drawing.Point(6, 62)
        Me._c1_CheckBox2.Name = "_c1_CheckBox2"
        Me._c1_CheckBox2.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._c1_CheckBox2.Size = New System.Drawing.Size(62, 16)
        Me._c1_CheckBox2.TabIndex = 0
        Me._c1_CheckBox2.Text = "その他"
        Me._c1_CheckBox2.UseVisualStyleBackColor = True
        '
        '_c1_CheckBox1
        '
        Me._c1_CheckBox1.AutoSize = True
        Me._c1_CheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._c1_CheckBox1.Name = "_c1_CheckBox1"
        Me._c1_CheckBox1.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._c1_CheckBox1.Size = New System.Drawing.Size(173, 16)
        Me._c1_CheckBox1.TabIndex = 0
        Me._c1_CheckBox1.Text = "侵入防止対策上有効な措置"
        Me._c1_CheckBox1.UseVisualStyleBackColor = True
        '
        '_bii1_GroupBox
        '
        Me._bii1_GroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._bii1_GroupBox.Controls.Add(Me.Label8)
        Me._bii1_GroupBox.Controls.Add(Me.Label9)
        Me._bii1_GroupBox.Controls.Add(Me._bii1_CheckBox1b)
        Me._bii1_GroupBox.Controls.Add(Me._bii1_CheckBox3)
        Me._bii1_GroupBox.Controls.Add(Me._bii1_CheckBox2)
        Me._bii1_GroupBox.Controls.Add(Me._bii1_CheckBox1)
        Me._bii1_GroupBox.Location = New System.Drawing.Point(26, 317)
        Me._bii1_GroupBox.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._bii1_GroupBox.Name = "_bii1_GroupBox"
        Me._bii1_GroupBox.Size = New System.Drawing.Size(547, 111)
        Me._bii1_GroupBox.TabIndex = 25
        Me._bii1_GroupBox.TabStop = False
        Me._bii1_GroupBox.Text = "区分ｂ(ｉｉ)："
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(169, 41)
        Me.Label8.Margin = New System.Windows.Forms.Padding(5, 0, 3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(11, 12)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "）"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(32, 41)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3, 0, 5, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(11, 12)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "（"
        '
        '_bii1_CheckBox1b
        '
        Me._bii1_CheckBox1b.AutoSize = True
        Me._bii1_CheckBox1b.Location = New System.Drawing.Point(43, 40)
        Me._bii1_CheckBox1b.Margin = New System.Windows.Forms.Padding(40, 3, 3, 3)
        Me._bii1_CheckBox1b.Name = "_bii1_CheckBox1b"
        Me._bii1_CheckBox1b.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._bii1_CheckBox1b.Size = New System.Drawing.Size(118, 16)
        Me._bii1_CheckBox1b.TabIndex = 0
        Me._bii1_CheckBox1b.Text = "雨戸等による対策"
        Me._bii1_CheckBox1b.UseVisualStyleBackColor = True
        '
        '_bii1_CheckBox3
        '
        Me._bii1_CheckBox3.AutoSize = True
        Me._bii1_CheckBox3.Location = New System.Drawing.Point(6, 84)
        Me._bii1_CheckBox3.Name = "_bii1_CheckBox3"
        Me._bii1_CheckBox3.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._bii1_CheckBox3.Size = New System.Drawing.Size(131, 16)
        Me._bii1_CheckBox3.TabIndex = 0
        Me._bii1_CheckBox3.Text = "該当する開口部無し"
        Me._bii1_CheckBox3.UseVisualStyleBackColor = True
        '
        '_bii1_CheckBox2
        '
        Me._bii1_CheckBox2.AutoSize = True
        Me._bii1_CheckBox2.Location = New System.Drawing.Point(6, 62)
        Me._bii1_CheckBox2.Name = "_bii1_CheckBox2"
        Me._bii1_CheckBox2.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._bii1_CheckBox2.Size = New System.Drawing.Size(62, 16)
        Me._bii1_CheckBox2.TabIndex = 0
        Me._bii1_CheckBox2.Text = "その他"
        Me._bii1_CheckBox2.UseVisualStyleBackColor = True
        '
        '_bii1_CheckBox1
        '
        Me._bii1_CheckBox1.AutoSize = True
        Me._bii1_CheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._bii1_CheckBox1.Name = "_bii1_CheckBox1"
        Me._bii1_CheckBox1.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._bii1_CheckBox1.Size = New System.Drawing.Size(173, 16)
        Me._bii1_CheckBox1.TabIndex = 0
        Me._bii1_CheckBox1.Text = "侵入防止対策上有効な措置"
        Me._bii1_CheckBox1.UseVisualStyleBackColor = True
        '
        '_floor2Panel
        '
        Me._floor2Panel.Controls.Add(Me._headerLabel3)
        Me._floor2Panel.Controls.Add(Me._a2_GroupBox)
        Me._floor2Panel.Controls.Add(Me._bi2_GroupBox)
        Me._floor2Panel.Controls.Add(Me._entranceOtherCheckBox2)
        Me._floor2Panel.Controls.Add(Me._entranceCheckBox2)
        Me._floor2Panel.Controls.Add(Me._c2_GroupBox)
        Me._floor2Panel.Controls.Add(Me._bii2_GroupBox)
        Me._floor2Panel.Location = New System.Drawing.Point(643, 12)
        Me._floor2Panel.Margin = New System.Windows.Forms.Padding(0)
        Me._floor2Panel.Name = "_floor2Panel"
        Me._floor2Panel.Size = New System.Drawing.Size(235, 560)
        Me._floor2Panel.TabIndex = 72
        '
        '_headerLabel3
        '
        Me._headerLabel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel3.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel3.Location = New System.Drawing.Point(13, 61)
        Me._headerLabel3.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel3.Name = "_headerLabel3"
        Me._headerLabel3.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel3.Size = New System.Drawing.Size(213, 18)
        Me._headerLabel3.TabIndex = 23
        Me._headerLabel3.Text = "区分及び措置"
        '
        '_a2_GroupBox
        '
        Me._a2_GroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._a2_GroupBox.Controls.Add(Me.Label20)
        Me._a2_GroupBox.Controls.Add(Me.Label21)
        Me._a2_GroupBox.Controls.Add(Me._a2_CheckBox1b)
        Me._a2_GroupBox.Controls.Add(Me._a2_CheckBox3)
        Me._a2_GroupBox.Controls.Add(Me._a2_CheckBox2)
        Me._a2_GroupBox.Controls.Add(Me._a2_CheckBox1)
        Me._a2_GroupBox.Location = New System.Drawing.Point(26, 89)
        Me._a2_GroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._a2_GroupBox.Name = "_a2_GroupBox"
        Me._a2_GroupBox.Size = New System.Drawing.Size(200, 111)
        Me._a2_GroupBox.TabIndex = 25
        Me._a2_GroupBox.TabStop = False
        Me._a2_GroupBox.Text = "区分a："
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(171, 41)
        Me.Label20.Margin = New System.Windows.Forms.Padding(5, 0, 3, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(11, 12)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "）"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(34, 41)
        Me.Label21.Margin = New System.Windows.Forms.Padding(3, 0, 5, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(11, 12)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "（"
        '
        '_a2_CheckBox1b
        '
        Me._a2_CheckBox1b.AutoSize = True
        Me._a2_CheckBox1b.Location = New System.Drawing.Point(45, 40)
        Me._a2_CheckBox1b.Margin = New System.Windows.Forms.Padding(40, 3, 3, 3)
        Me._a2_CheckBox1b.Name = "_a2_CheckBox1b"
        Me._a2_CheckBox1b.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._a2_CheckBox1b.Size = New System.Drawing.Size(118, 16)
        Me._a2_CheckBox1b.TabIndex = 0
        Me._a2_CheckBox1b.Text = "雨戸等による対策"
        Me._a2_CheckBox1b.UseVisualStyleBackColor = True
        '
        '_a2_CheckBox3
        '
        Me._a2_CheckBox3.AutoSize = True
        Me._a2_CheckBox3.Location = New System.Drawing.Point(8, 84)
        Me._a2_CheckBox3.Name = "_a2_CheckBox3"
        Me._a2_CheckBox3.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._a2_CheckBox3.Size = New System.Drawing.Size(131, 16)
        Me._a2_CheckBox3.TabIndex = 0
        Me._a2_CheckBox3.Text = "該当する開口部無し"
        Me._a2_CheckBox3.UseVisualStyleBackColor = True
        '
        '_a2_CheckBox2
        '
        Me._a2_CheckBox2.AutoSize = True
        Me._a2_CheckBox2.Location = New System.Drawing.Point(8, 62)
        Me._a2_CheckBox2.Name = "_a2_CheckBox2"
        Me._a2_CheckBox2.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._a2_CheckBox2.Size = New System.Drawing.Size(62, 16)
        Me._a2_CheckBox2.TabIndex = 0
        Me._a2_CheckBox2.Text = "その他"
        Me._a2_CheckBox2.UseVisualStyleBackColor = True
        '
        '_a2_CheckBox1
        '
        Me._a2_CheckBox1.AutoSize = True
        Me._a2_CheckBox1.Location = New System.Drawing.Point(8, 18)
        Me._a2_CheckBox1.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me._a2_CheckBox1.Name = "_a2_CheckBox1"
        Me._a2_CheckBox1.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._a2_CheckBox1.Size = New System.Drawing.Size(173, 16)
        Me._a2_CheckBox1.TabIndex = 0
        Me._a2_CheckBox1.Text = "侵入防止対策上有効な措置"
        Me._a2_CheckBox1.UseVisualStyleBackColor = True
        '
        '_bi2_GroupBox
        '
        Me._bi2_GroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._bi2_GroupBox.Controls.Add(Me.Label22)
        Me._bi2_GroupBox.Controls.Add(Me.Label23)
        Me._bi2_GroupBox.Controls.Add(Me._bi2_CheckBox1b)
        Me._bi2_GroupBox.Controls.Add(Me._bi2_CheckBox3)
        Me._bi2_GroupBox.Controls.Add(Me._bi2_CheckBox2)
        Me._bi2_GroupBox.Controls.Add(Me._bi2_CheckBox1)
        Me._bi2_GroupBox.Location = New System.Drawing.Point(26, 206)
        Me._bi2_GroupBox.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._bi2_GroupBox.Name = "_bi2_GroupBox"
        Me._bi2_GroupBox.Size = New System.Drawing.Size(200, 111)
        Me._bi2_GroupBox.TabIndex = 25
        Me._bi2_GroupBox.TabStop = False
        Me._bi2_GroupBox.Text = "区分ｂ(ｉ)："
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(169, 41)
        Me.Label22.Margin = New System.Windows.Forms.Padding(5, 0, 3, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(11, 12)
        Me.Label22.TabIndex = 1
        Me.Label22.Text = "）"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(32, 41)
        Me.Label23.Margin = New System.Windows.Forms.Padding(3, 0, 5, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(11, 12)
        Me.Label23.TabIndex = 1
        Me.Label23.Text = "（"
        '
        '_bi2_CheckBox1b
        '
        Me._bi2_CheckBox1b.AutoSize = True
        Me._bi2_CheckBox1b.Location = New System.Drawing.Point(43, 40)
        Me._bi2_CheckBox1b.Margin = New System.Windows.Forms.Padding(40, 3, 3, 3)
        Me._bi2_CheckBox1b.Name = "_bi2_CheckBox1b"
        Me._bi2_CheckBox1b.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._bi2_CheckBox1b.Size = New System.Drawing.Size(118, 16)
        Me._bi2_CheckBox1b.TabIndex = 0
        Me._bi2_CheckBox1b.Text = "雨戸等による対策"
        Me._bi2_CheckBox1b.UseVisualStyleBackColor = True
        '
        '_bi2_CheckBox3
        '
        Me._bi2_CheckBox3.AutoSize = True
        Me._bi2_CheckBox3.Location = New System.Drawing.Point(6, 84)
        Me._bi2_CheckBox3.Name = "_bi2_CheckBox3"
        Me._bi2_CheckBox3.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._bi2_CheckBox3.Size = New System.Drawing.Size(131, 16)
        Me._bi2_CheckBox3.TabIndex = 0
        Me._bi2_CheckBox3.Text = "該当する開口部無し"
        Me._bi2_CheckBox3.UseVisualStyleBackColor = True
        '
        '_bi2_CheckBox2
        '
        Me._bi2_CheckBox2.AutoSize = True
        Me._bi2_CheckBox2.Location = New System.Drawing.Point(6, 62)
        Me._bi2_CheckBox2.Name = "_bi2_CheckBox2"
        Me._bi2_CheckBox2.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._bi2_CheckBox2.Size = New System.Drawing.Size(62, 16)
        Me._bi2_CheckBox2.TabIndex = 0
        Me._bi2_CheckBox2.Text = "その他"
        Me._bi2_CheckBox2.UseVisualStyleBackColor = True
        '
        '_bi2_CheckBox1
        '
        Me._bi2_CheckBox1.AutoSize = True
        Me._bi2_CheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._bi2_CheckBox1.Name = "_bi2_CheckBox1"
        Me._bi2_CheckBox1.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._bi2_CheckBox1.Size = New System.Drawing.Size(173, 16)
        Me._bi2_CheckBox1.TabIndex = 0
        Me._bi2_CheckBox1.Text = "侵入防止対策上有効な措置"
        Me._bi2_CheckBox1.UseVisualStyleBackColor = True
        '
        '_entranceOtherCheckBox2
        '
        Me._entranceOtherCheckBox2.AutoSize = True
        Me._entranceOtherCheckBox2.Location = New System.Drawing.Point(13, 32)
        Me._entranceOtherCheckBox2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._entranceOtherCheckBox2.Name = "_entranceOtherCheckBox2"
        Me._entranceOtherCheckBox2.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._entranceOtherCheckBox2.Size = New System.Drawing.Size(224, 16)
        Me._entranceOtherCheckBox2.TabIndex = 24
        Me._entranceOtherCheckBox2.Text = "建物出入口の存する階以外の階の住戸"
        Me._entranceOtherCheckBox2.UseVisualStyleBackColor = True
        '
        '_entranceCheckBox2
        '
        Me._entranceCheckBox2.AutoSize = True
        Me._entranceCheckBox2.Location = New System.Drawing.Point(13, 10)
        Me._entranceCheckBox2.Margin = New System.Windows.Forms.Padding(13, 10, 3, 3)
        Me._entranceCheckBox2.Name = "_entranceCheckBox2"
        Me._entranceCheckBox2.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._entranceCheckBox2.Size = New System.Drawing.Size(178, 16)
        Me._entranceCheckBox2.TabIndex = 24
        Me._entranceCheckBox2.Text = "建物出入口の存する階の住戸"
        Me._entranceCheckBox2.UseVisualStyleBackColor = True
        '
        '_c2_GroupBox
        '
        Me._c2_GroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._c2_GroupBox.Controls.Add(Me.Label24)
        Me._c2_GroupBox.Controls.Add(Me.Label25)
        Me._c2_GroupBox.Controls.Add(Me._c2_CheckBox1b)
        Me._c2_GroupBox.Controls.Add(Me._c2_CheckBox3)
        Me._c2_GroupBox.Controls.Add(Me._c2_CheckBox2)
        Me._c2_GroupBox.Controls.Add(Me._c2_CheckBox1)
        Me._c2_GroupBox.Location = New System.Drawing.Point(26, 440)
        Me._c2_GroupBox.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._c2_GroupBox.Name = "_c2_GroupBox"
        Me._c2_GroupBox.Size = New System.Drawing.Size(200, 111)
        Me._c2_GroupBox.TabIndex = 25
        Me._c2_GroupBox.TabStop = False
        Me._c2_GroupBox.Text = "区分ｃ："
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(169, 41)
        Me.Label24.Margin = New System.Windows.Forms.Padding(5, 0, 3, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(11, 12)
        Me.Label24.TabIndex = 1
        Me.Label24.Text = "）"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(32, 41)
        Me.Label25.Margin = New System.Windows.Forms.Padding(3, 0, 5, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(11, 12)
        Me.Label25.TabIndex = 1
        Me.Label25.Text = "（"
        '
        '_c2_CheckBox1b
        '
        Me._c2_CheckBox1b.AutoSize = True
        Me._c2_CheckBox1b.Location = New System.Drawing.Point(43, 40)
        Me._c2_CheckBox1b.Margin = New System.Windows.Forms.Padding(40, 3, 3, 3)
        Me._c2_CheckBox1b.Name = "_c2_CheckBox1b"
        Me._c2_CheckBox1b.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._c2_CheckBox1b.Size = New System.Drawing.Size(118, 16)
        Me._c2_CheckBox1b.TabIndex = 0
        Me._c2_CheckBox1b.Text = "雨戸等による対策"
        Me._c2_CheckBox1b.UseVisualStyleBackColor = True
        '
        '_c2_CheckBox3
        '
        Me._c2_CheckBox3.AutoSize = True
        Me._c2_CheckBox3.Location = New System.Drawing.Point(6, 84)
        Me._c2_CheckBox3.Name = "_c2_CheckBox3"
        Me._c2_CheckBox3.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._c2_CheckBox3.Size = New System.Drawing.Size(131, 16)
        Me._c2_CheckBox3.TabIndex = 0
        Me._c2_CheckBox3.Text = "該当する開口部無し"
        Me._c2_CheckBox3.UseVisualStyleBackColor = True
        '
        '_c2_CheckBox2
        '
        Me._c2_CheckBox2.AutoSize = True
        Me._c2_CheckBox2.Location = New System.Drawing.Point(6, 62)
        Me._c2_CheckBox2.Name = "_c2_CheckBox2"
        Me._c2_CheckBox2.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._c2_CheckBox2.Size = New System.Drawing.Size(62, 16)
        Me._c2_CheckBox2.TabIndex = 0
        Me._c2_CheckBox2.Text = "その他"
        Me._c2_CheckBox2.UseVisualStyleBackColor = True
        '
        '_c2_CheckBox1
        '
        Me._c2_CheckBox1.AutoSize = True
        Me._c2_CheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._c2_CheckBox1.Name = "_c2_CheckBox1"
        Me._c2_CheckBox1.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._c2_CheckBox1.Size = New System.Drawing.Size(173, 16)
        Me._c2_CheckBox1.TabIndex = 0
        Me._c2_CheckBox1.Text = "侵入防止対策上有効な措置"
        Me._c2_CheckBox1.UseVisualStyleBackColor = True
        '
        '_bii2_GroupBox
        '
        Me._bii2_GroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._bii2_GroupBox.Controls.Add(Me.Label26)
        Me._bii2_GroupBox.Controls.Add(Me.Label27)
        Me._bii2_GroupBox.Controls.Add(Me._bii2_CheckBox1b)
        Me._bii2_GroupBox.Controls.Add(Me._bii2_CheckBox3)
        Me._bii2_GroupBox.Controls.Add(Me._bii2_CheckBox2)
        Me._bii2_GroupBox.Controls.Add(Me._bii2_CheckBox1)
        Me._bii2_GroupBox.Location = New System.Drawing.Point(26, 323)
        Me._bii2_GroupBox.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._bii2_GroupBox.Name = "_bii2_GroupBox"
        Me._bii2_GroupBox.Size = New System.Drawing.Size(200, 111)
        Me._bii2_GroupBox.TabIndex = 25
        Me._bii2_GroupBox.TabStop = False
        Me._bii2_GroupBox.Text = "区分ｂ(ｉｉ)："
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(169, 41)
        Me.Label26.Margin = New System.Windows.Forms.Padding(5, 0, 3, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(11, 12)
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "）"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(32, 41)
        Me.Label27.Margin = New System.Windows.Forms.Padding(3, 0, 5, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(11, 12)
        Me.Label27.TabIndex = 1
        Me.Label27.Text = "（"
        '
        '_bii2_CheckBox1b
        '
        Me._bii2_CheckBox1b.AutoSize = True
        Me._bii2_CheckBox1b.Location = New System.Drawing.Point(43, 40)
        Me._bii2_CheckBox1b.Margin = New System.Windows.Forms.Padding(40, 3, 3, 3)
        Me._bii2_CheckBox1b.Name = "_bii2_CheckBox1b"
        Me._bii2_CheckBox1b.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._bii2_CheckBox1b.Size = New System.Drawing.Size(118, 16)
        Me._bii2_CheckBox1b.TabIndex = 0
        Me._bii2_CheckBox1b.Text = "雨戸等による対策"
        Me._bii2_CheckBox1b.UseVisualStyleBackColor = True
        '
        '_bii2_CheckBox3
        '
        Me._bii2_CheckBox3.AutoSize = True
        Me._bii2_CheckBox3.Location = New System.Drawing.Point(6, 84)
        Me._bii2_CheckBox3.Name = "_bii2_CheckBox3"
        Me._bii2_CheckBox3.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._bii2_CheckBox3.Size = New System.Drawing.Size(131, 16)
        Me._bii2_CheckBox3.TabIndex = 0
        Me._bii2_CheckBox3.Text = "該当する開口部無し"
        Me._bii2_CheckBox3.UseVisualStyleBackColor = True
        '
        '_bii2_CheckBox2
        '
        Me._bii2_CheckBox2.AutoSize = True
        Me._bii2_CheckBox2.Location = New System.Drawing.Point(6, 62)
        Me._bii2_CheckBox2.Name = "_bii2_CheckBox2"
        Me._bii2_CheckBox2.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._bii2_CheckBox2.Size = New System.Drawing.Size(62, 16)
        Me._bii2_CheckBox2.TabIndex = 0
        Me._bii2_CheckBox2.Text = "その他"
        Me._bii2_CheckBox2.UseVisualStyleBackColor = True
        '
        '_bii2_CheckBox1
        '
        Me._bii2_CheckBox1.AutoSize = True
        Me._bii2_CheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._bii2_CheckBox1.Name = "_bii2_CheckBox1"
        Me._bii2_CheckBox1.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._bii2_CheckBox1.Size = New System.Drawing.Size(173, 16)
        Me._bii2_CheckBox1.TabIndex = 0
        Me._bii2_CheckBox1.Text = "侵入防止対策上有効な措置"
        Me._bii2_CheckBox1.UseVisualStyleBackColor = True
        '
        '_floor3Panel
        '
        Me._floor3Panel.Controls.Add(Me._headerLabel4)
        Me._floor3Panel.Controls.Add(Me._a3_GroupBox)
        Me._floor3Panel.Controls.Add(Me._bi3_GroupBox)
        Me._floor3Panel.Controls.Add(Me._entranceOtherCheckBox3)
        Me._floor3Panel.Controls.Add(Me._entranceCheckBox3)
        Me._floor3Panel.Controls.Add(Me._c3_GroupBox)
        Me._floor3Panel.Controls.Add(Me._bii3_GroupBox)
        Me._floor3Panel.Location = New System.Drawing.Point(629, 41)
        Me._floor3Panel.Margin = New System.Windows.Forms.Padding(0)
        Me._floor3Panel.Name = "_floor3Panel"
        Me._floor3Panel.Size = New System.Drawing.Size(235, 560)
        Me._floor3Panel.TabIndex = 72
        '
        '_headerLabel4
        '
        Me._headerLabel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel4.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel4.Location = New System.Drawing.Point(13, 60)
        Me._headerLabel4.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel4.Name = "_headerLabel4"
        Me._headerLabel4.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel4.Size = New System.Drawing.Size(213, 18)
        Me._headerLabel4.TabIndex = 23
        Me._headerLabel4.Text = "区分及び措置"
        '
        '_a3_GroupBox
        '
        Me._a3_GroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._a3_GroupBox.Controls.Add(Me.Label29)
        Me._a3_GroupBox.Controls.Add(Me.Label30)
        Me._a3_GroupBox.Controls.Add(Me._a3_CheckBox1b)
        Me._a3_GroupBox.Controls.Add(Me._a3_CheckBox3)
        Me._a3_GroupBox.Controls.Add(Me._a3_CheckBox2)
        Me._a3_GroupBox.Controls.Add(Me._a3_CheckBox1)
        Me._a3_GroupBox.Location = New System.Drawing.Point(26, 88)
        Me._a3_GroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._a3_GroupBox.Name = "_a3_GroupBox"
        Me._a3_GroupBox.Size = New System.Drawing.Size(200, 111)
        Me._a3_GroupBox.TabIndex = 25
        Me._a3_GroupBox.TabStop = False
        Me._a3_GroupBox.Text = "区分a："
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(171, 41)
        Me.Label29.Margin = New System.Windows.Forms.Padding(5, 0, 3, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(11, 12)
        Me.Label29.TabIndex = 1
        Me.Label29.Text = "）"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(34, 41)
        Me.Label30.Margin = New System.Windows.Forms.Padding(3, 0, 5, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(11, 12)
        Me.Label30.TabIndex = 1
        Me.Label30.Text = "（"
        '
        '_a3_CheckBox1b
        '
        Me._a3_CheckBox1b.AutoSize = True
        Me._a3_CheckBox1b.Location = New System.Drawing.Point(45, 40)
        Me._a3_CheckBox1b.Margin = New System.Windows.Forms.Padding(40, 3, 3, 3)
        Me._a3_CheckBox1b.Name = "_a3_CheckBox1b"
        Me._a3_CheckBox1b.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._a3_CheckBox1b.Size = New System.Drawing.Size(118, 16)
        Me._a3_CheckBox1b.TabIndex = 0
        Me._a3_CheckBox1b.Text = "雨戸等による対策"
        Me._a3_CheckBox1b.UseVisualStyleBackColor = True
        '
        '_a3_CheckBox3
        '
        Me._a3_CheckBox3.AutoSize = True
        Me._a3_CheckBox3.Location = New System.Drawing.Point(8, 84)
        Me._a3_CheckBox3.Name = "_a3_CheckBox3"
        Me._a3_CheckBox3.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._a3_CheckBox3.Size = New System.Drawing.Size(131, 16)
        Me._a3_CheckBox3.TabIndex = 0
        Me._a3_CheckBox3.Text = "該当する開口部無し"
        Me._a3_CheckBox3.UseVisualStyleBackColor = True
        '
        '_a3_CheckBox2
        '
        Me._a3_CheckBox2.AutoSize = True
        Me._a3_CheckBox2.Location = New System.Drawing.Point(8, 62)
        Me._a3_CheckBox2.Name = "_a3_CheckBox2"
        Me._a3_CheckBox2.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._a3_CheckBox2.Size = New System.Drawing.Size(62, 16)
        Me._a3_CheckBox2.TabIndex = 0
        Me._a3_CheckBox2.Text = "その他"
        Me._a3_CheckBox2.UseVisualStyleBackColor = True
        '
        '_a3_CheckBox1
        '
        Me._a3_CheckBox1.AutoSize = True
        Me._a3_CheckBox1.Location = New System.Drawing.Point(8, 18)
        Me._a3_CheckBox1.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me._a3_CheckBox1.Name = "_a3_CheckBox1"
        Me._a3_CheckBox1.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._a3_CheckBox1.Size = New System.Drawing.Size(173, 16)
        Me._a3_CheckBox1.TabIndex = 0
        Me._a3_CheckBox1.Text = "侵入防止対策上有効な措置"
        Me._a3_CheckBox1.UseVisualStyleBackColor = True
        '
        '_bi3_GroupBox
        '
        Me._bi3_GroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._bi3_GroupBox.Controls.Add(Me.Label31)
        Me._bi3_GroupBox.Controls.Add(Me.Label32)
        Me._bi3_GroupBox.Controls.Add(Me._bi3_CheckBox1b)
        Me._bi3_GroupBox.Controls.Add(Me._bi3_CheckBox3)
        Me._bi3_GroupBox.Controls.Add(Me._bi3_CheckBox2)
        Me._bi3_GroupBox.Controls.Add(Me._bi3_CheckBox1)
        Me._bi3_GroupBox.Location = New System.Drawing.Point(26, 205)
        Me._bi3_GroupBox.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._bi3_GroupBox.Name = "_bi3_GroupBox"
        Me._bi3_GroupBox.Size = New System.Drawing.Size(200, 111)
        Me._bi3_GroupBox.TabIndex = 25
        Me._bi3_GroupBox.TabStop = False
        Me._bi3_GroupBox.Text = "区分ｂ(ｉ)："
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(169, 41)
        Me.Label31.Margin = New System.Windows.Forms.Padding(5, 0, 3, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(11, 12)
        Me.Label31.TabIndex = 1
        Me.Label31.Text = "）"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(32, 41)
        Me.Label32.Margin = New System.Windows.Forms.Padding(3, 0, 5, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(11, 12)
        Me.Label32.TabIndex = 1
        Me.Label32.Text = "（"
        '
        '_bi3_CheckBox1b
        '
        Me._bi3_CheckBox1b.AutoSize = True
        Me._bi3_CheckBox1b.Location = New System.Drawing.Point(43, 40)
        Me._bi3_CheckBox1b.Margin = New System.Windows.Forms.Padding(40, 3, 3, 3)
        Me._bi3_CheckBox1b.Name = "_bi3_CheckBox1b"
        Me._bi3_CheckBox1b.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._bi3_CheckBox1b.Size = New System.Drawing.Size(118, 16)
        Me._bi3_CheckBox1b.TabIndex = 0
        Me._bi3_CheckBox1b.Text = "雨戸等による対策"
        Me._bi3_CheckBox1b.UseVisualStyleBackColor = True
        '
        '_bi3_CheckBox3
        '
        Me._bi3_CheckBox3.AutoSize = True
        Me._bi3_CheckBox3.Location = New System.Drawing.Point(6, 84)
        Me._bi3_CheckBox3.Name = "_bi3_CheckBox3"
        Me._bi3_CheckBox3.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._bi3_CheckBox3.Size = New System.Drawing.Size(131, 16)
        Me._bi3_CheckBox3.TabIndex = 0
        Me._bi3_CheckBox3.Text = "該当する開口部無し"
        Me._bi3_CheckBox3.UseVisualStyleBackColor = True
        '
        '_bi3_CheckBox2
        '
        Me._bi3_CheckBox2.AutoSize = True
        Me._bi3_CheckBox2.Location = New System.Drawing.Point(6, 62)
        Me._bi3_CheckBox2.Name = "_bi3_CheckBox2"
        Me._bi3_CheckBox2.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._bi3_CheckBox2.Size = New System.Drawing.Size(62, 16)
        Me._bi3_CheckBox2.TabIndex = 0
        Me._bi3_CheckBox2.Text = "その他"
        Me._bi3_CheckBox2.UseVisualStyleBackColor = True
        '
        '_bi3_CheckBox1
        '
        Me._bi3_CheckBox1.AutoSize = True
        Me._bi3_CheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._bi3_CheckBox1.Name = "_bi3_CheckBox1"
        Me._bi3_CheckBox1.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._bi3_CheckBox1.Size = New System.Drawing.Size(173, 16)
        Me._bi3_CheckBox1.TabIndex = 0
        Me._bi3_CheckBox1.Text = "侵入防止対策上有効な措置"
        Me._bi3_CheckBox1.UseVisualStyleBackColor = True
        '
        '_entranceOtherCheckBox3
        '
        Me._entranceOtherCheckBox3.AutoSize = True
        Me._entranceOtherCheckBox3.Location = New System.Drawing.Point(13, 31)
        Me._entranceOtherCheckBox3.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._entranceOtherCheckBox3.Name = "_entranceOtherCheckBox3"
        Me._entranceOtherCheckBox3.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._entranceOtherCheckBox3.Size = New System.Drawing.Size(224, 16)
        Me._entranceOtherCheckBox3.TabIndex = 24
        Me._entranceOtherCheckBox3.Text = "建物出入口の存する階以外の階の住戸"
        Me._entranceOtherCheckBox3.UseVisualStyleBackColor = True
        '
        '_entranceCheckBox3
        '
        Me._entranceCheckBox3.AutoSize = True
        Me._entranceCheckBox3.Location = New System.Drawing.Point(13, 10)
        Me._entranceCheckBox3.Margin = New System.Windows.Forms.Padding(13, 10, 3, 3)
        Me._entranceCheckBox3.Name = "_entranceCheckBox3"
        Me._entranceCheckBox3.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._entranceCheckBox3.Size = New System.Drawing.Size(178, 16)
        Me._entranceCheckBox3.TabIndex = 24
        Me._entranceCheckBox3.Text = "建物出入口の存する階の住戸"
        Me._entranceCheckBox3.UseVisualStyleBackColor = True
        '
        '_c3_GroupBox
        '
        Me._c3_GroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._c3_GroupBox.Controls.Add(Me.Label33)
        Me._c3_GroupBox.Controls.Add(Me.Label34)
        Me._c3_GroupBox.Controls.Add(Me._c3_CheckBox1b)
        Me._c3_GroupBox.Controls.Add(Me._c3_CheckBox3)
        Me._c3_GroupBox.Controls.Add(Me._c3_CheckBox2)
        Me._c3_GroupBox.Controls.Add(Me._c3_CheckBox1)
        Me._c3_GroupBox.Location = New System.Drawing.Point(26, 439)
        Me._c3_GroupBox.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._c3_GroupBox.Name = "_c3_GroupBox"
        Me._c3_GroupBox.Size = New System.Drawing.Size(200, 111)
        Me._c3_GroupBox.TabIndex = 25
        Me._c3_GroupBox.TabStop = False
        Me._c3_GroupBox.Text = "区分ｃ："
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(169, 41)
        Me.Label33.Margin = New System.Windows.Forms.Padding(5, 0, 3, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(11, 12)
        Me.Label33.TabIndex = 1
        Me.Label33.Text = "）"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(32, 41)
        Me.Label34.Margin = New System.Windows.Forms.Padding(3, 0, 5, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(11, 12)
        Me.Label34.TabIndex = 1
        Me.Label34.Text = "（"
        '
        '_c3_CheckBox1b
        '
        Me._c3_CheckBox1b.AutoSize = True
        Me._c3_CheckBox1b.Location = New System.Drawing.Point(43, 40)
        Me._c3_CheckBox1b.Margin = New System.Windows.Forms.Padding(40, 3, 3, 3)
        Me._c3_CheckBox1b.Name = "_c3_CheckBox1b"
        Me._c3_CheckBox1b.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._c3_CheckBox1b.Size = New System.Drawing.Size(118, 16)
        Me._c3_CheckBox1b.TabIndex = 0
        Me._c3_CheckBox1b.Text = "雨戸等による対策"
        Me._c3_CheckBox1b.UseVisualStyleBackColor = True
        '
        '_c3_CheckBox3
        '
        Me._c3_CheckBox3.AutoSize = True
        Me._c3_CheckBox3.Location = New System.Drawing.Point(6, 84)
        Me._c3_CheckBox3.Name = "_c3_CheckBox3"
        Me._c3_CheckBox3.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._c3_CheckBox3.Size = New System.Drawing.Size(131, 16)
        Me._c3_CheckBox3.TabIndex = 0
        Me._c3_CheckBox3.Text = "該当する開口部無し"
        Me._c3_CheckBox3.UseVisualStyleBackColor = True
        '
        '_c3_CheckBox2
        '
        Me._c3_CheckBox2.AutoSize = True
        Me._c3_CheckBox2.Location = New System.Drawing.Point(6, 62)
        Me._c3_CheckBox2.Name = "_c3_CheckBox2"
        Me._c3_CheckBox2.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._c3_CheckBox2.Size = New System.Drawing.Size(62, 16)
        Me._c3_CheckBox2.TabIndex = 0
        Me._c3_CheckBox2.Text = "その他"
        Me._c3_CheckBox2.UseVisualStyleBackColor = True
        '
        '_c3_CheckBox1
        '
        Me._c3_CheckBox1.AutoSize = True
        Me._c3_CheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._c3_CheckBox1.Name = "_c3_CheckBox1"
        Me._c3_CheckBox1.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._c3_CheckBox1.Size = New System.Drawing.Size(173, 16)
        Me._c3_CheckBox1.TabIndex = 0
        Me._c3_CheckBox1.Text = "侵入防止対策上有効な措置"
        Me._c3_CheckBox1.UseVisualStyleBackColor = True
        '
        '_bii3_GroupBox
        '
        Me._bii3_GroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._bii3_GroupBox.Controls.Add(Me.Label35)
        Me._bii3_GroupBox.Controls.Add(Me.Label36)
        Me._bii3_GroupBox.Controls.Add(Me._bii3_CheckBox1b)
        Me._bii3_GroupBox.Controls.Add(Me._bii3_CheckBox3)
        Me._bii3_GroupBox.Controls.Add(Me._bii3_CheckBox2)
        Me._bii3_GroupBox.Controls.Add(Me._bii3_CheckBox1)
        Me._bii3_GroupBox.Location = New System.Drawing.Point(26, 322)
        Me._bii3_GroupBox.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._bii3_GroupBox.Name = "_bii3_GroupBox"
        Me._bii3_GroupBox.Size = New System.Drawing.Size(200, 111)
        Me._bii3_GroupBox.TabIndex = 25
        Me._bii3_GroupBox.TabStop = False
        Me._bii3_GroupBox.Text = "区分ｂ(ｉｉ)："
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(169, 41)
        Me.Label35.Margin = New System.Windows.Forms.Padding(5, 0, 3, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(11, 12)
        Me.Label35.TabIndex = 1
        Me.Label35.Text = "）"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(32, 41)
        Me.Label36.Margin = New System.Windows.Forms.Padding(3, 0, 5, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(11, 12)
        Me.Label36.TabIndex = 1
        Me.Label36.Text = "（"
        '
        '_bii3_CheckBox1b
        '
        Me._bii3_CheckBox1b.AutoSize = True
        Me._bii3_CheckBox1b.Location = New System.Drawing.Point(43, 40)
        Me._bii3_CheckBox1b.Margin = New System.Windows.Forms.Padding(40, 3, 3, 3)
        Me._bii3_CheckBox1b.Name = "_bii3_CheckBox1b"
        Me._bii3_CheckBox1b.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._bii3_CheckBox1b.Size = New System.Drawing.Size(118, 16)
        Me._bii3_CheckBox1b.TabIndex = 0
        Me._bii3_CheckBox1b.Text = "雨戸等による対策"
        Me._bii3_CheckBox1b.UseVisualStyleBackColor = True
        '
        '_bii3_CheckBox3
        '
        Me._bii3_CheckBox3.AutoSize = True
        Me._bii3_CheckBox3.Location = New System.Drawing.Point(6, 84)
        Me._bii3_CheckBox3.Name = "_bii3_CheckBox3"
        Me._bii3_CheckBox3.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._bii3_CheckBox3.Size = New System.Drawing.Size(131, 16)
        Me._bii3_CheckBox3.TabIndex = 0
        Me._bii3_CheckBox3.Text = "該当する開口部無し"
        Me._bii3_CheckBox3.UseVisualStyleBackColor = True
        '
        '_bii3_CheckBox2
        '
        Me._bii3_CheckBox2.AutoSize = True
        Me._bii3_CheckBox2.Location = New System.Drawing.Point(6, 62)
        Me._bii3_CheckBox2.Name = "_bii3_CheckBox2"
        Me._bii3_CheckBox2.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._bii3_CheckBox2.Size = New System.Drawing.Size(62, 16)
        Me._bii3_CheckBox2.TabIndex = 0
        Me._bii3_CheckBox2.Text = "その他"
        Me._bii3_CheckBox2.UseVisualStyleBackColor = True
        '
        '_bii3_CheckBox1
        '
        Me._bii3_CheckBox1.AutoSize = True
        Me._bii3_CheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._bii3_CheckBox1.Name = "_bii3_CheckBox1"
        Me._bii3_CheckBox1.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._bii3_CheckBox1.Size = New System.Drawing.Size(173, 16)
        Me._bii3_CheckBox1.TabIndex = 0
        Me._bii3_CheckBox1.Text = "侵入防止対策上有効な措置"
        Me._bii3_CheckBox1.UseVisualStyleBackColor = True
        '
        '_floor4Panel
        '
        Me._floor4Panel.Controls.Add(Me._headerLabel5)
        Me._floor4Panel.Controls.Add(Me._a4_GroupBox)
        Me._floor4Panel.Controls.Add(Me._bi4_GroupBox)
        Me._floor4Panel.Controls.Add(Me._entranceOtherCheckBox4)
        Me._floor4Panel.Controls.Add(Me._entranceCheckBox4)
        Me._floor4Panel.Controls.Add(Me._c4_GroupBox)
        Me._floor4Panel.Controls.Add(Me._bii4_GroupBox)
        Me._floor4Panel.Location = New System.Drawing.Point(615, 69)
        Me._floor4Panel.Margin = New System.Windows.Forms.Padding(0)
        Me._floor4Panel.Name = "_floor4Panel"
        Me._floor4Panel.Size = New System.Drawing.Size(235, 560)
        Me._floor4Panel.TabIndex = 72
        '
        '_headerLabel5
        '
        Me._headerLabel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel5.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel5.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel5.Location = New System.Drawing.Point(13, 60)
        Me._headerLabel5.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel5.Name = "_headerLabel5"
        Me._headerLabel5.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel5.Size = New System.Drawing.Size(213, 18)
        Me._headerLabel5.TabIndex = 23
        Me._headerLabel5.Text = "区分及び措置"
        '
        '_a4_GroupBox
        '
        Me._a4_GroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._a4_GroupBox.Controls.Add(Me.Label6)
        Me._a4_GroupBox.Controls.Add(Me.Label12)
        Me._a4_GroupBox.Controls.Add(Me._a4_CheckBox1b)
        Me._a4_GroupBox.Controls.Add(Me._a4_CheckBox3)
        Me._a4_GroupBox.Controls.Add(Me._a4_CheckBox2)
        Me._a4_GroupBox.Controls.Add(Me._a4_CheckBox1)
        Me._a4_GroupBox.Location = New System.Drawing.Point(26, 88)
        Me._a4_GroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._a4_GroupBox.Name = "_a4_GroupBox"
        Me._a4_GroupBox.Size = New System.Drawing.Size(200, 111)
        Me._a4_GroupBox.TabIndex = 25
        Me._a4_GroupBox.TabStop = False
        Me._a4_GroupBox.Text = "区分a："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(171, 41)
        Me.Label6.Margin = New System.Windows.Forms.Padding(5, 0, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(11, 12)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "）"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(34, 41)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3, 0, 5, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(11, 12)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "（"
        '
        '_a4_CheckBox1b
        '
        Me._a4_CheckBox1b.AutoSize = True
        Me._a4_CheckBox1b.Location = New System.Drawing.Point(45, 40)
        Me._a4_CheckBox1b.Margin = New System.Windows.Forms.Padding(40, 3, 3, 3)
        Me._a4_CheckBox1b.Name = "_a4_CheckBox1b"
        Me._a4_CheckBox1b.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._a4_CheckBox1b.Size = New System.Drawing.Size(118, 16)
        Me._a4_CheckBox1b.TabIndex = 0
        Me._a4_CheckBox1b.Text = "雨戸等による対策"
        Me._a4_CheckBox1b.UseVisualStyleBackColor = True
        '
        '_a4_CheckBox3
        '
        Me._a4_CheckBox3.AutoSize = True
        Me._a4_CheckBox3.Location = New System.Drawing.Point(8, 84)
        Me._a4_CheckBox3.Name = "_a4_CheckBox3"
        Me._a4_CheckBox3.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._a4_CheckBox3.Size = New System.Drawing.Size(131, 16)
        Me._a4_CheckBox3.TabIndex = 0
        Me._a4_CheckBox3.Text = "該当する開口部無し"
        Me._a4_CheckBox3.UseVisualStyleBackColor = True
        '
        '_a4_CheckBox2
        '
        Me._a4_CheckBox2.AutoSize = True
        Me._a4_CheckBox2.Location = New System.Drawing.Point(8, 62)
        Me._a4_CheckBox2.Name = "_a4_CheckBox2"
        Me._a4_CheckBox2.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._a4_CheckBox2.Size = New System.Drawing.Size(62, 16)
        Me._a4_CheckBox2.TabIndex = 0
        Me._a4_CheckBox2.Text = "その他"
        Me._a4_CheckBox2.UseVisualStyleBackColor = True
        '
        '_a4_CheckBox1
        '
        Me._a4_CheckBox1.AutoSize = True
        Me._a4_CheckBox1.Location = New System.Drawing.Point(8, 18)
        Me._a4_CheckBox1.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me._a4_CheckBox1.Name = "_a4_CheckBox1"
        Me._a4_CheckBox1.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._a4_CheckBox1.Size = New System.Drawing.Size(173, 16)
        Me._a4_CheckBox1.TabIndex = 0
        Me._a4_CheckBox1.Text = "侵入防止対策上有効な措置"
        Me._a4_CheckBox1.UseVisualStyleBackColor = True
        '
        '_bi4_GroupBox
        '
        Me._bi4_GroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._bi4_GroupBox.Controls.Add(Me.Label13)
        Me._bi4_GroupBox.Controls.Add(Me.Label14)
        Me._bi4_GroupBox.Controls.Add(Me._bi4_CheckBox1b)
        Me._bi4_GroupBox.Controls.Add(Me._bi4_CheckBox3)
        Me._bi4_GroupBox.Controls.Add(Me._bi4_CheckBox2)
        Me._bi4_GroupBox.Controls.Add(Me._bi4_CheckBox1)
        Me._bi4_GroupBox.Location = New System.Drawing.Point(26, 205)
        Me._bi4_GroupBox.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._bi4_GroupBox.Name = "_bi4_GroupBox"
        Me._bi4_GroupBox.Size = New System.Drawing.Size(200, 111)
        Me._bi4_GroupBox.TabIndex = 25
        Me._bi4_GroupBox.TabStop = False
        Me._bi4_GroupBox.Text = "区分ｂ(ｉ)："
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(169, 41)
        Me.Label13.Margin = New System.Windows.Forms.Padding(5, 0, 3, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(11, 12)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "）"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(32, 41)
        Me.Label14.Margin = New System.Windows.Forms.Padding(3, 0, 5, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(11, 12)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "（"
        '
        '_bi4_CheckBox1b
        '
        Me._bi4_CheckBox1b.AutoSize = True
        Me._bi4_CheckBox1b.Location = New System.Drawing.Point(43, 40)
        Me._bi4_CheckBox1b.Margin = New System.Windows.Forms.Padding(40, 3, 3, 3)
        Me._bi4_CheckBox1b.Name = "_bi4_CheckBox1b"
        Me._bi4_CheckBox1b.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._bi4_CheckBox1b.Size = New System.Drawing.Size(118, 16)
        Me._bi4_CheckBox1b.TabIndex = 0
        Me._bi4_CheckBox1b.Text = "雨戸等による対策"
        Me._bi4_CheckBox1b.UseVisualStyleBackColor = True
        '
        '_bi4_CheckBox3
        '
        Me._bi4_CheckBox3.AutoSize = True
        Me._bi4_CheckBox3.Location = New System.Drawing.Point(6, 84)
        Me._bi4_CheckBox3.Name = "_bi4_CheckBox3"
        Me._bi4_CheckBox3.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._bi4_CheckBox3.Size = New System.Drawing.Size(131, 16)
        Me._bi4_CheckBox3.TabIndex = 0
        Me._bi4_CheckBox3.Text = "該当する開口部無し"
        Me._bi4_CheckBox3.UseVisualStyleBackColor = True
        '
        '_bi4_CheckBox2
        '
        Me._bi4_CheckBox2.AutoSize = True
        Me._bi4_CheckBox2.Location = New System.Drawing.Point(6, 62)
        Me._bi4_CheckBox2.Name = "_bi4_CheckBox2"
        Me._bi4_CheckBox2.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._bi4_CheckBox2.Size = New System.Drawing.Size(62, 16)
        Me._bi4_CheckBox2.TabIndex = 0
        Me._bi4_CheckBox2.Text = "その他"
        Me._bi4_CheckBox2.UseVisualStyleBackColor = True
        '
        '_bi4_CheckBox1
        '
        Me._bi4_CheckBox1.AutoSize = True
        Me._bi4_CheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._bi4_CheckBox1.Name = "_bi4_CheckBox1"
        Me._bi4_CheckBox1.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._bi4_CheckBox1.Size = New System.Drawing.Size(173, 16)
        Me._bi4_CheckBox1.TabIndex = 0
        Me._bi4_CheckBox1.Text = "侵入防止対策上有効な措置"
        Me._bi4_CheckBox1.UseVisualStyleBackColor = True
        '
        '_entranceOtherCheckBox4
        '
        Me._entranceOtherCheckBox4.AutoSize = True
        Me._entranceOtherCheckBox4.Location = New System.Drawing.Point(13, 32)
        Me._entranceOtherCheckBox4.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._entranceOtherCheckBox4.Name = "_entranceOtherCheckBox4"
        Me._entranceOtherCheckBox4.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._entranceOtherCheckBox4.Size = New System.Drawing.Size(224, 16)
        Me._entranceOtherCheckBox4.TabIndex = 24
        Me._entranceOtherCheckBox4.Text = "建物出入口の存する階以外の階の住戸"
        Me._entranceOtherCheckBox4.UseVisualStyleBackColor = True
        '
        '_entranceCheckBox4
        '
        Me._entranceCheckBox4.AutoSize = True
        Me._entranceCheckBox4.Location = New System.Drawing.Point(13, 10)
        Me._entranceCheckBox4.Margin = New System.Windows.Forms.Padding(13, 10, 3, 3)
        Me._entranceCheckBox4.Name = "_entranceCheckBox4"
        Me._entranceCheckBox4.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._entranceCheckBox4.Size = New System.Drawing.Size(178, 16)
        Me._entranceCheckBox4.TabIndex = 24
        Me._entranceCheckBox4.Text = "建物出入口の存する階の住戸"
        Me._entranceCheckBox4.UseVisualStyleBackColor = True
        '
        '_c4_GroupBox
        '
        Me._c4_GroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._c4_GroupBox.Controls.Add(Me.Label15)
        Me._c4_GroupBox.Controls.Add(Me.Label16)
        Me._c4_GroupBox.Controls.Add(Me._c4_CheckBox1b)
        Me._c4_GroupBox.Controls.Add(Me._c4_CheckBox3)
        Me._c4_GroupBox.Controls.Add(Me._c4_CheckBox2)
        Me._c4_GroupBox.Controls.Add(Me._c4_CheckBox1)
        Me._c4_GroupBox.Location = New System.Drawing.Point(26, 439)
        Me._c4_GroupBox.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._c4_GroupBox.Name = "_c4_GroupBox"
        Me._c4_GroupBox.Size = New System.Drawing.Size(200, 111)
        Me._c4_GroupBox.TabIndex = 25
        Me._c4_GroupBox.TabStop = False
        Me._c4_GroupBox.Text = "区分ｃ："
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(169, 41)
        Me.Label15.Margin = New System.Windows.Forms.Padding(5, 0, 3, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(11, 12)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "）"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(32, 41)
        Me.Label16.Margin = New System.Windows.Forms.Padding(3, 0, 5, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(11, 12)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "（"
        '
        '_c4_CheckBox1b
        '
        Me._c4_CheckBox1b.AutoSize = True
        Me._c4_CheckBox1b.Location = New System.Drawing.Point(43, 40)
        Me._c4_CheckBox1b.Margin = New System.Windows.Forms.Padding(40, 3, 3, 3)
        Me._c4_CheckBox1b.Name = "_c4_CheckBox1b"
        Me._c4_CheckBox1b.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._c4_CheckBox1b.Size = New System.Drawing.Size(118, 16)
        Me._c4_CheckBox1b.TabIndex = 0
        Me._c4_CheckBox1b.Text = "雨戸等による対策"
        Me._c4_CheckBox1b.UseVisualStyleBackColor = True
        '
        '_c4_CheckBox3
        '
        Me._c4_CheckBox3.AutoSize = True
        Me._c4_CheckBox3.Location = New System.Drawing.Point(6, 84)
        Me._c4_CheckBox3.Name = "_c4_CheckBox3"
        Me._c4_CheckBox3.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._c4_CheckBox3.Size = New System.Drawing.Size(131, 16)
        Me._c4_CheckBox3.TabIndex = 0
        Me._c4_CheckBox3.Text = "該当する開口部無し"
        Me._c4_CheckBox3.UseVisualStyleBackColor = True
        '
        '_c4_CheckBox2
        '
        Me._c4_CheckBox2.AutoSize = True
        Me._c4_CheckBox2.Location = New System.Drawing.Point(6, 62)
        Me._c4_CheckBox2.Name = "_c4_CheckBox2"
        Me._c4_CheckBox2.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._c4_CheckBox2.Size = New System.Drawing.Size(62, 16)
        Me._c4_CheckBox2.TabIndex = 0
        Me._c4_CheckBox2.Text = "その他"
        Me._c4_CheckBox2.UseVisualStyleBackColor = True
        '
        '_c4_CheckBox1
        '
        Me._c4_CheckBox1.AutoSize = True
        Me._c4_CheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._c4_CheckBox1.Name = "_c4_CheckBox1"
        Me._c4_CheckBox1.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._c4_CheckBox1.Size = New System.Drawing.Size(173, 16)
        Me._c4_CheckBox1.TabIndex = 0
        Me._c4_CheckBox1.Text = "侵入防止対策上有効な措置"
        Me._c4_CheckBox1.UseVisualStyleBackColor = True
        '
        '_bii4_GroupBox
        '
        Me._bii4_GroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._bii4_GroupBox.Controls.Add(Me.Label17)
        Me._bii4_GroupBox.Controls.Add(Me.Label18)
        Me._bii4_GroupBox.Controls.Add(Me._bii4_CheckBox1b)
        Me._bii4_GroupBox.Controls.Add(Me._bii4_CheckBox3)
        Me._bii4_GroupBox.Controls.Add(Me._bii4_CheckBox2)
        Me._bii4_GroupBox.Controls.Add(Me._bii4_CheckBox1)
        Me._bii4_GroupBox.Location = New System.Drawing.Point(26, 322)
        Me._bii4_GroupBox.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._bii4_GroupBox.Name = "_bii4_GroupBox"
        Me._bii4_GroupBox.Size = New System.Drawing.Size(200, 111)
        Me._bii4_GroupBox.TabIndex = 25
        Me._bii4_GroupBox.TabStop = False
        Me._bii4_GroupBox.Text = "区分ｂ(ｉｉ)："
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(169, 41)
        Me.Label17.Margin = New System.Windows.Forms.Padding(5, 0, 3, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(11, 12)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "）"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(32, 41)
        Me.Label18.Margin = New System.Windows.Forms.Padding(3, 0, 5, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(11, 12)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "（"
        '
        '_bii4_CheckBox1b
        '
        Me._bii4_CheckBox1b.AutoSize = True
        Me._bii4_CheckBox1b.Location = New System.Drawing.Point(43, 40)
        Me._bii4_CheckBox1b.Margin = New System.Windows.Forms.Padding(40, 3, 3, 3)
        Me._bii4_CheckBox1b.Name = "_bii4_CheckBox1b"
        Me._bii4_CheckBox1b.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._bii4_CheckBox1b.Size = New System.Drawing.Size(118, 16)
        Me._bii4_CheckBox1b.TabIndex = 0
        Me._bii4_CheckBox1b.Text = "雨戸等による対策"
        Me._bii4_CheckBox1b.UseVisualStyleBackColor = True
        '
        '_bii4_CheckBox3
        '
        Me._bii4_CheckBox3.AutoSize = True
        Me._bii4_CheckBox3.Location = New System.Drawing.Point(6, 84)
        Me._bii4_CheckBox3.Name = "_bii4_CheckBox3"
        Me._bii4_CheckBox3.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._bii4_CheckBox3.Size = New System.Drawing.Size(131, 16)
        Me._bii4_CheckBox3.TabIndex = 0
        Me._bii4_CheckBox3.Text = "該当する開口部無し"
        Me._bii4_CheckBox3.UseVisualStyleBackColor = True
        '
        '_bii4_CheckBox2
        '
        Me._bii4_CheckBox2.AutoSize = True
        Me._bii4_CheckBox2.Location = New System.Drawing.Point(6, 62)
        Me._bii4_CheckBox2.Name = "_bii4_CheckBox2"
        Me._bii4_CheckBox2.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._bii4_CheckBox2.Size = New System.Drawing.Size(62, 16)
        Me._bii4_CheckBox2.TabIndex = 0
        Me._bii4_CheckBox2.Text = "その他"
        Me._bii4_CheckBox2.UseVisualStyleBackColor = True
        '
        '_bii4_CheckBox1
        '
        Me._bii4_CheckBox1.AutoSize = True
        Me._bii4_CheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._bii4_CheckBox1.Name = "_bii4_CheckBox1"
        Me._bii4_CheckBox1.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._bii4_CheckBox1.Size = New System.Drawing.Size(173, 16)
        Me._bii4_CheckBox1.TabIndex = 0
        Me._bii4_CheckBox1.Text = "侵入防止対策上有効な措置"
        Me._bii4_CheckBox1.UseVisualStyleBackColor = True
        '
        '_descriptionPanel
        '
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel3)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel2)
        Me._descriptionPanel.Controls.Add(Me.Label3)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel1)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox3)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox3)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionHeaderLabel)
        Me._descriptionPanel.Location = New System.Drawing.Point(615, 639)
        Me._descriptionPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._descriptionPanel.Name = "_descriptionPanel"
        Me._descriptionPanel.Size = New System.Drawing.Size(201, 196)
        Me._descriptionPanel.TabIndex = 79
        '
        '_descriptionLabel3
        '
        Me._descriptionLabel3.AutoSize = True
        Me._descriptionLabel3.Location = New System.Drawing.Point(10, 171)
        Me._descriptionLabel3.Name = "_descriptionLabel3"
        Me._descriptionLabel3.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel3.TabIndex = 8
        Me._descriptionLabel3.Text = "3."
        '
        '_descriptionLabel2
        '
        Me._descriptionLabel2.AutoSize = True
        Me._descriptionLabel2.Location = New System.Drawing.Point(10, 146)
        Me._descriptionLabel2.Name = "_descriptionLabel2"
        Me._descriptionLabel2.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel2.TabIndex = 6
        Me._descriptionLabel2.Text = "2."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 121)
        Me.Label3.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "1."
        '
        '_descriptionLabel1
        '
        Me._descriptionLabel1.AutoSize = True
        Me._descriptionLabel1.Location = New System.Drawing.Point(10, 103)
        Me._descriptionLabel1.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._descriptionLabel1.Name = "_descriptionLabel1"
        Me._descriptionLabel1.Size = New System.Drawing.Size(94, 12)
        Me._descriptionLabel1.TabIndex = 3
        Me._descriptionLabel1.Text = "その他の記載図書"
        '
        '_descriptionTextBox3
        '
        Me._descriptionTextBox3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox3.Location = New System.Drawing.Point(26, 168)
        Me._descriptionTextBox3.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox3.Name = "_descriptionTextBox3"
        Me._descriptionTextBox3.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox3.TabIndex = 9
        '
        '_descriptionTextBox2
        '
        Me._descriptionTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox2.Location = New System.Drawing.Point(26, 143)
        Me._descriptionTextBox2.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox2.Name = "_descriptionTextBox2"
        Me._descriptionTextBox2.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox2.TabIndex = 7
        '
        '_descriptionTextBox1
        '
        Me._descriptionTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox1.Location = New System.Drawing.Point(26, 118)
        Me._descriptionTextBox1.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox1.Name = "_descriptionTextBox1"
        Me._descriptionTextBox1.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox1.TabIndex = 5
        '
        '_descriptionCheckBox3
        '
        Me._descriptionCheckBox3.AutoSize = True
        Me._descriptionCheckBox3.Location = New System.Drawing.Point(12, 78)
        Me._descriptionCheckBox3.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox3.Name = "_descriptionCheckBox3"
        Me._descriptionCheckBox3.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox3.TabIndex = 2
        Me._descriptionCheckBox3.Text = "建具表"
        Me._descriptionCheckBox3.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox2
        '
        Me._descriptionCheckBox2.AutoSize = True
        Me._descriptionCheckBox2.Location = New System.Drawing.Point(12, 55)
        Me._descriptionCheckBox2.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox2.Name = "_descriptionCheckBox2"
        Me._descriptionCheckBox2.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox2.TabIndex = 1
        Me._descriptionCheckBox2.Text = "立面図"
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
        Me._descriptionCheckBox1.Text = "平面図"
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
        'UnitSecurity
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 928)
        Me.Controls.Add(Me._descriptionPanel)
        Me.Controls.Add(Me._floor2Panel)
        Me.Controls.Add(Me._floor3Panel)
        Me.Controls.Add(Me._floor4Panel)
        Me.Controls.Add(Me._workAreaPanel)
        Me.Name = "UnitSecurity"
        Me.Text = "UnitSecurity"
        Me._workAreaPanel.ResumeLayout(False)
        Me._workAreaPanel.PerformLayout()
        Me._floorTabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me._floor1Panel.ResumeLayout(False)
        Me._floor1Panel.PerformLayout()
        Me._a1_GroupBox.ResumeLayout(False)
        Me._a1_GroupBox.PerformLayout()
        Me._bi1_GroupBox.ResumeLayout(False)
        Me._bi1_GroupBox.PerformLayout()
        Me._c1_GroupBox.ResumeLayout(False)
        Me._c1_GroupBox.PerformLayout()
        Me._bii1_GroupBox.ResumeLayout(False)
        Me._bii1_GroupBox.PerformLayout()
        Me._floor2Panel.ResumeLayout(False)
        Me._floor2Panel.PerformLayout()
        Me._a2_GroupBox.ResumeLayout(False)
        Me._a2_GroupBox.PerformLayout()
        Me._bi2_GroupBox.ResumeLayout(False)
        Me._bi2_GroupBox.PerformLayout()
        Me._c2_GroupBox.ResumeLayout(False)
        Me._c2_GroupBox.PerformLayout()
        Me._bii2_GroupBox.ResumeLayout(False)
        Me._bii2_GroupBox.PerformLayout()
        Me._floor3Panel.ResumeLayout(False)
        Me._floor3Panel.PerformLayout()
        Me._a3_GroupBox.ResumeLayout(False)
        Me._a3_GroupBox.PerformLayout()
        Me._bi3_GroupBox.ResumeLayout(False)
        Me._bi3_GroupBox.PerformLayout()
        Me._c3_GroupBox.ResumeLayout(False)
        Me._c3_GroupBox.PerformLayout()
        Me._bii3_GroupBox.ResumeLayout(False)
        Me._bii3_GroupBox.PerformLayout()
        Me._floor4Panel.ResumeLayout(False)
        Me._floor4Panel.PerformLayout()
        Me._a4_GroupBox.ResumeLayout(False)
        Me._a4_GroupBox.PerformLayout()
        Me._bi4_GroupBox.ResumeLayout(False)
        Me._bi4_GroupBox.PerformLayout()
        Me._c4_GroupBox.ResumeLayout(False)
        Me._c4_GroupBox.PerformLayout()
        Me._bii4_GroupBox.ResumeLayout(False)
        Me._bii4_GroupBox.PerformLayout()
        Me._descriptionPanel.ResumeLayout(False)
        Me._descriptionPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
