Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UnitSoundHeavyFloor
    Inherits ZALLALOR.UnitWorkPageFormBase

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me._headerLabel1 = New System.Windows.Forms.Label
		Me._workAreaPanel = New System.Windows.Forms.Panel
		Me._allowChangePlanTypeCheckBox = New System.Windows.Forms.CheckBox
		Me._groupingResultGroupBox = New System.Windows.Forms.GroupBox
		Me._groupNumberLabel = New System.Windows.Forms.Label
		Me._groupNumberTitleLabel = New System.Windows.Forms.Label
		Me._blockMainPanel = New System.Windows.Forms.Panel
		Me._standardGroupBox = New System.Windows.Forms.GroupBox
		Me._standardCheckBox4 = New System.Windows.Forms.CheckBox
		Me._standardCheckBox3 = New System.Windows.Forms.CheckBox
		Me._standardCheckBox2 = New System.Windows.Forms.CheckBox
		Me._standardCheckBox1 = New System.Windows.Forms.CheckBox
		Me._dummyLabel = New System.Windows.Forms.Label
		Me._tabControl = New System.Windows.Forms.TabControl
		Me._upperFloorMaxTabPage = New System.Windows.Forms.TabPage
		Me._informationLabel1 = New System.Windows.Forms.Label
		Me._upperFloorMinTabPage = New System.Windows.Forms.TabPage
		Me._informationLabel2 = New System.Windows.Forms.Label
		Me._lowerFloorMaxTabPage = New System.Windows.Forms.TabPage
		Me._informationLabel3 = New System.Windows.Forms.Label
		Me._lowerFloorMinTabPage = New System.Windows.Forms.TabPage
		Me._informationLabel4 = New System.Windows.Forms.Label
		Me._upperNotApplicableCheckBox = New System.Windows.Forms.CheckBox
		Me._lowerNotApplicableCheckBox = New System.Windows.Forms.CheckBox
		Me._typeInputMessageLabel = New System.Windows.Forms.Label
		Me._planTypeTitleLabel = New System.Windows.Forms.Label
		Me._typeComboBox = New ZALLALOR.WheelEventCancelComboBox
		Me._descriptionPanel = New System.Windows.Forms.Panel
		Me._descriptionLabel3 = New System.Windows.Forms.Label
		Me._descriptionLabel2 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me._descriptionLabel1 = New System.Windows.Forms.Label
		Me._descriptionTextBox3 = New System.Windows.Forms.TextBox
		Me._descriptionTextBox2 = New System.Windows.Forms.TextBox
		Me._descriptionTextBox1 = New System.Windows.Forms.TextBox
		Me._descriptionCheckBox4 = New System.Windows.Forms.CheckBox
		Me._descriptionCheckBox3 = New System.Windows.Forms.CheckBox
		Me._descriptionCheckBox2 = New System.Windows.Forms.CheckBox
		Me._descriptionCheckBox1 = New System.Windows.Forms.CheckBox
		Me._descriptionHeaderLabel = New System.Windows.Forms.Label
		Me._workAreaPanel.SuspendLayout()
		Me._groupingResultGroupBox.SuspendLayout()
		Me._blockMainPanel.SuspendLayout()
		Me._standardGroupBox.SuspendLayout()
		Me._tabControl.SuspendLayout()
		Me._upperFloorMaxTabPage.SuspendLayout()
		Me._upperFloorMinTabPage.SuspendLayout()
		Me._lowerFloorMaxTabPage.SuspendLayout()
		Me._lowerFloorMinTabPage.SuspendLayout()
		Me._descriptionPanel.SuspendLayout()
		Me.SuspendLayout()
		'
		'_headerLabel1
		'
		Me._headerLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._headerLabel1.BackColor = System.Drawing.SystemColors.Highlight
		Me._headerLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
		Me._headerLabel1.Location = New System.Drawing.Point(13, 68)
		Me._headerLabel1.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
		Me._headerLabel1.Name = "_headerLabel1"
		Me._headerLabel1.Padding = New System.Windows.Forms.Padding(3)
		Me._headerLabel1.Size = New System.Drawing.Size(615, 18)
		Me._headerLabel1.TabIndex = 21
		Me._headerLabel1.Text = "8-1 イ 重量床衝撃音対策等級"
		'
		'_workAreaPanel
		'
		Me._workAreaPanel.Controls.Add(Me._allowChangePlanTypeCheckBox)
		Me._workAreaPanel.Controls.Add(Me._groupingResultGroupBox)
		Me._workAreaPanel.Controls.Add(Me._blockMainPanel)
		Me._workAreaPanel.Controls.Add(Me._typeInputMessageLabel)
		Me._workAreaPanel.Controls.Add(Me._planTypeTitleLabel)
		Me._workAreaPanel.Controls.Add(Me._typeComboBox)
		Me._workAreaPanel.Location = New System.Drawing.Point(12, 12)
		Me._workAreaPanel.Name = "_workAreaPanel"
		Me._workAreaPanel.Size = New System.Drawing.Size(600, 623)
		Me._workAreaPanel.TabIndex = 4
		'
		'_allowChangePlanTypeCheckBox
		'
		Me._allowChangePlanTypeCheckBox.AutoSize = True
		Me._allowChangePlanTypeCheckBox.Location = New System.Drawing.Point(373, 11)
		Me._allowChangePlanTypeCheckBox.Name = "_allowChangePlanTypeCheckBox"
		Me._allowChangePlanTypeCheckBox.Size = New System.Drawing.Size(138, 16)
		Me._allowChangePlanTypeCheckBox.TabIndex = 86
		Me._allowChangePlanTypeCheckBox.Text = "設計タイプを選択し直す"
		Me._allowChangePlanTypeCheckBox.UseVisualStyleBackColor = True
		Me._allowChangePlanTypeCheckBox.Visible = False
		'
		'_groupingResultGroupBox
		'
		Me._groupingResultGroupBox.Controls.Add(Me._groupNumberLabel)
		Me._groupingResultGroupBox.Controls.Add(Me._groupNumberTitleLabel)
		Me._groupingResultGroupBox.Location = New System.Drawing.Point(457, 3)
		Me._groupingResultGroupBox.Name = "_groupingResultGroupBox"
		Me._groupingResultGroupBox.Size = New System.Drawing.Size(130, 48)
		Me._groupingResultGroupBox.TabIndex = 84
		Me._groupingResultGroupBox.TabStop = False
		Me._groupingResultGroupBox.Text = "グルーピング結果"
		Me._groupingResultGroupBox.Visible = False
		'
		'_groupNumberLabel
		'
		Me._groupNumberLabel.BackColor = System.Drawing.Color.Red
		Me._groupNumberLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me._groupNumberLabel.ForeColor = System.Drawing.Color.White
		Me._groupNumberLabel.Location = New System.Drawing.Point(60, 15)
		Me._groupNumberLabel.Name = "_groupNumberLabel"
		Me._groupNumberLabel.Size = New System.Drawing.Size(54, 22)
		Me._groupNumberLabel.TabIndex = 0
		Me._groupNumberLabel.Text = "1"
		Me._groupNumberLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'_groupNumberTitleLabel
		'
		Me._groupNumberTitleLabel.AutoSize = True
		Me._groupNumberTitleLabel.Location = New System.Drawing.Point(11, 20)
		Me._groupNumberTitleLabel.Margin = New System.Windows.Forms.Padding(8, 8, 3, 0)
		Me._groupNumberTitleLabel.Name = "_groupNumberTitleLabel"
		Me._groupNumberTitleLabel.Size = New System.Drawing.Size(43, 12)
		Me._groupNumberTitleLabel.TabIndex = 47
		Me._groupNumberTitleLabel.Text = "グループ"
		'
		'_blockMainPanel
		'
		Me._blockMainPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._blockMainPanel.Controls.Add(Me._standardGroupBox)
		Me._blockMainPanel.Controls.Add(Me._headerLabel1)
		Me._blockMainPanel.Controls.Add(Me._dummyLabel)
		Me._blockMainPanel.Controls.Add(Me._tabControl)
		Me._blockMainPanel.Controls.Add(Me._upperNotApplicableCheckBox)
		Me._blockMainPanel.Controls.Add(Me._lowerNotApplicableCheckBox)
		Me._blockMainPanel.Location = New System.Drawing.Point(0, 32)
		Me._blockMainPanel.Margin = New System.Windows.Forms.Padding(0)
		Me._blockMainPanel.Name = "_blockMainPanel"
		Me._blockMainPanel.Size = New System.Drawing.Size(600, 591)
		Me._blockMainPanel.TabIndex = 84
		'
		'_standardGroupBox
		'
		Me._standardGroupBox.Controls.Add(Me._standardCheckBox4)
		Me._standardGroupBox.Controls.Add(Me._standardCheckBox3)
		Me._standardGroupBox.Controls.Add(Me._standardCheckBox2)
		Me._standardGroupBox.Controls.Add(Me._standardCheckBox1)
		Me._standardGroupBox.Location = New System.Drawing.Point(13, 7)
		Me._standardGroupBox.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
		Me._standardGroupBox.Name = "_standardGroupBox"
		Me._standardGroupBox.Size = New System.Drawing.Size(574, 54)
		Me._standardGroupBox.TabIndex = 28
		Me._standardGroupBox.TabStop = False
		Me._standardGroupBox.Text = "基準"
		'
		'_standardCheckBox4
		'
		Me._standardCheckBox4.AutoSize = True
		Me._standardCheckBox4.Location = New System.Drawing.Point(167, 16)
		Me._standardCheckBox4.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
		Me._standardCheckBox4.Name = "_standardCheckBox4"
		Me._standardCheckBox4.Size = New System.Drawing.Size(144, 28)
		Me._standardCheckBox4.TabIndex = 1
		Me._standardCheckBox4.Text = "重量床衝撃音対策等級" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（等級換算スラブ厚）"
		Me._standardCheckBox4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me._standardCheckBox4.UseVisualStyleBackColor = True
		'
		'_standardCheckBox3
		'
		Me._standardCheckBox3.AutoSize = True
		Me._standardCheckBox3.Location = New System.Drawing.Point(424, 22)
		Me._standardCheckBox3.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
		Me._standardCheckBox3.Name = "_standardCheckBox3"
		Me._standardCheckBox3.Size = New System.Drawing.Size(122, 16)
		Me._standardCheckBox3.TabIndex = 0
		Me._standardCheckBox3.Text = "相当スラブ厚 (木造)"
		Me._standardCheckBox3.UseVisualStyleBackColor = True
		'
		'_standardCheckBox2
		'
		Me._standardCheckBox2.AutoSize = True
		Me._standardCheckBox2.Location = New System.Drawing.Point(324, 22)
		Me._standardCheckBox2.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
		Me._standardCheckBox2.Name = "_standardCheckBox2"
		Me._standardCheckBox2.Size = New System.Drawing.Size(86, 16)
		Me._standardCheckBox2.TabIndex = 0
		Me._standardCheckBox2.Text = "相当スラブ厚"
		Me._standardCheckBox2.UseVisualStyleBackColor = True
		'
		'_standardCheckBox1
		'
		Me._standardCheckBox1.AutoSize = True
		Me._standardCheckBox1.Location = New System.Drawing.Point(13, 22)
		Me._standardCheckBox1.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
		Me._standardCheckBox1.Name = "_standardCheckBox1"
		Me._standardCheckBox1.Size = New System.Drawing.Size(144, 16)
		Me._standardCheckBox1.TabIndex = 0
		Me._standardCheckBox1.Text = "重量床衝撃音対策等級"
		Me._standardCheckBox1.UseVisualStyleBackColor = True
		'
		'_dummyLabel
		'
		Me._dummyLabel.AutoSize = True
		Me._dummyLabel.BackColor = System.Drawing.Color.Red
		Me._dummyLabel.Location = New System.Drawing.Point(3, 576)
		Me._dummyLabel.Name = "_dummyLabel"
		Me._dummyLabel.Size = New System.Drawing.Size(130, 12)
		Me._dummyLabel.TabIndex = 66
		Me._dummyLabel.Text = "AutoScroll制御用dummy"
		'
		'_tabControl
		'
		Me._tabControl.Controls.Add(Me._upperFloorMaxTabPage)
		Me._tabControl.Controls.Add(Me._upperFloorMinTabPage)
		Me._tabControl.Controls.Add(Me._lowerFloorMaxTabPage)
		Me._tabControl.Controls.Add(Me._lowerFloorMinTabPage)
		Me._tabControl.Location = New System.Drawing.Point(13, 116)
		Me._tabControl.Name = "_tabControl"
		Me._tabControl.SelectedIndex = 0
		Me._tabControl.Size = New System.Drawing.Size(574, 457)
		Me._tabControl.TabIndex = 22
		'
		'_upperFloorMaxTabPage
		'
		Me._upperFloorMaxTabPage.BackColor = System.Drawing.SystemColors.Control
		Me._upperFloorMaxTabPage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._upperFloorMaxTabPage.Controls.Add(Me._informationLabel1)
		Me._upperFloorMaxTabPage.Location = New System.Drawing.Point(4, 22)
		Me._upperFloorMaxTabPage.Name = "_upperFloorMaxTabPage"
		Me._upperFloorMaxTabPage.Size = New System.Drawing.Size(566, 431)
		Me._upperFloorMaxTabPage.TabIndex = 0
		Me._upperFloorMaxTabPage.Text = "上階界床 (最高)"
		'
		'_informationLabel1
		'
		Me._informationLabel1.AutoSize = True
		Me._informationLabel1.ForeColor = System.Drawing.Color.Blue
		Me._informationLabel1.Location = New System.Drawing.Point(26, 13)
		Me._informationLabel1.Margin = New System.Windows.Forms.Padding(26, 13, 3, 0)
		Me._informationLabel1.Name = "_informationLabel1"
		Me._informationLabel1.Size = New System.Drawing.Size(48, 12)
		Me._informationLabel1.TabIndex = 0
		Me._informationLabel1.Text = "該当なし"
		'
		'_upperFloorMinTabPage
		'
		Me._upperFloorMinTabPage.BackColor = System.Drawing.SystemColors.Control
		Me._upperFloorMinTabPage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._upperFloorMinTabPage.Controls.Add(Me._informationLabel2)
		Me._upperFloorMinTabPage.Location = New System.Drawing.Point(4, 22)
		Me._upperFloorMinTabPage.Name = "_upperFloorMinTabPage"
		Me._upperFloorMinTabPage.Size = New System.Drawing.Size(566, 431)
		Me._upperFloorMinTabPage.TabIndex = 2
		Me._upperFloorMinTabPage.Text = "上階界床 (最低)"
		'
		'_informationLabel2
		'
		Me._informationLabel2.AutoSize = True
		Me._informationLabel2.ForeColor = System.Drawing.Color.Blue
		Me._informationLabel2.Location = New System.Drawing.Point(26, 13)
		Me._informationLabel2.Margin = New System.Windows.Forms.Padding(26, 13, 3, 0)
		Me._informationLabel2.Name = "_informationLabel2"
		Me._informationLabel2.Size = New System.Drawing.Size(48, 12)
		Me._informationLabel2.TabIndex = 1
		Me._informationLabel2.Text = "該当なし"
		'
		'_lowerFloorMaxTabPage
		'
		Me._lowerFloorMaxTabPage.BackColor = System.Drawing.SystemColors.Control
		Me._lowerFloorMaxTabPage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lowerFloorMaxTabPage.Controls.Add(Me._informationLabel3)
		Me._lowerFloorMaxTabPage.Location = New System.Drawing.Point(4, 22)
		Me._lowerFloorMaxTabPage.Name = "_lowerFloorMaxTabPage"
		Me._lowerFloorMaxTabPage.Size = New System.Drawing.Size(566, 431)
		Me._lowerFloorMaxTabPage.TabIndex = 1
		Me._lowerFloorMaxTabPage.Text = "下階界床 (最高)"
		'
		'_informationLabel3
		'
		Me._informationLabel3.AutoSize = True
		Me._informationLabel3.ForeColor = System.Drawing.Color.Blue
		Me._informationLabel3.Location = New System.Drawing.Point(26, 13)
		Me._informationLabel3.Margin = New System.Windows.Forms.Padding(26, 13, 3, 0)
		Me._informationLabel3.Name = "_informationLabel3"
		Me._informationLabel3.Size = New System.Drawing.Size(48, 12)
		Me._informationLabel3.TabIndex = 1
		Me._informationLabel3.Text = "該当なし"
		'
		'_lowerFloorMinTabPage
		'
		Me._lowerFloorMinTabPage.BackColor = System.Drawing.SystemColors.Control
		Me._lowerFloorMinTabPage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._lowerFloorMinTabPage.Controls.Add(Me._informationLabel4)
		Me._lowerFloorMinTabPage.Location = New System.Drawing.Point(4, 22)
		Me._lowerFloorMinTabPage.Name = "_lowerFloorMinTabPage"
		Me._lowerFloorMinTabPage.Size = New System.Drawing.Size(566, 431)
		Me._lowerFloorMinTabPage.TabIndex = 3
		Me._lowerFloorMinTabPage.Text = "下階界床 (最低)"
		'
		'_informationLabel4
		'
		Me._informationLabel4.AutoSize = True
		Me._informationLabel4.ForeColor = System.Drawing.Color.Blue
		Me._informationLabel4.Location = New System.Drawing.Point(26, 13)
		Me._informationLabel4.Margin = New System.Windows.Forms.Padding(26, 13, 3, 0)
		Me._informationLabel4.Name = "_informationLabel4"
		Me._informationLabel4.Size = New System.Drawing.Size(48, 12)
		Me._informationLabel4.TabIndex = 1
		Me._informationLabel4.Text = "該当なし"
		'
		'_upperNotApplicableCheckBox
		'
		Me._upperNotApplicableCheckBox.AutoSize = True
		Me._upperNotApplicableCheckBox.Location = New System.Drawing.Point(26, 94)
		Me._upperNotApplicableCheckBox.Margin = New System.Windows.Forms.Padding(26, 8, 3, 3)
		Me._upperNotApplicableCheckBox.Name = "_upperNotApplicableCheckBox"
		Me._upperNotApplicableCheckBox.Size = New System.Drawing.Size(115, 16)
		Me._upperNotApplicableCheckBox.TabIndex = 31
		Me._upperNotApplicableCheckBox.Text = "上階界床該当なし"
		Me._upperNotApplicableCheckBox.UseVisualStyleBackColor = True
		'
		'_lowerNotApplicableCheckBox
		'
		Me._lowerNotApplicableCheckBox.AutoSize = True
		Me._lowerNotApplicableCheckBox.Location = New System.Drawing.Point(170, 94)
		Me._lowerNotApplicableCheckBox.Margin = New System.Windows.Forms.Padding(26, 8, 3, 3)
		Me._lowerNotApplicableCheckBox.Name = "_lowerNotApplicableCheckBox"
		Me._lowerNotApplicableCheckBox.Size = New System.Drawing.Size(115, 16)
		Me._lowerNotApplicableCheckBox.TabIndex = 31
		Me._lowerNotApplicableCheckBox.Text = "下階界床該当なし"
		Me._lowerNotApplicableCheckBox.UseVisualStyleBackColor = True
		'
		'_typeInputMessageLabel
		'
		Me._typeInputMessageLabel.AutoSize = True
		Me._typeInputMessageLabel.Location = New System.Drawing.Point(220, 12)
		Me._typeInputMessageLabel.Margin = New System.Windows.Forms.Padding(13, 12, 3, 0)
		Me._typeInputMessageLabel.Name = "_typeInputMessageLabel"
		Me._typeInputMessageLabel.Size = New System.Drawing.Size(147, 12)
		Me._typeInputMessageLabel.TabIndex = 85
		Me._typeInputMessageLabel.Text = "設計タイプを選択してください。"
		'
		'_planTypeTitleLabel
		'
		Me._planTypeTitleLabel.AutoSize = True
		Me._planTypeTitleLabel.Location = New System.Drawing.Point(13, 12)
		Me._planTypeTitleLabel.Margin = New System.Windows.Forms.Padding(13, 12, 3, 0)
		Me._planTypeTitleLabel.Name = "_planTypeTitleLabel"
		Me._planTypeTitleLabel.Size = New System.Drawing.Size(61, 12)
		Me._planTypeTitleLabel.TabIndex = 85
		Me._planTypeTitleLabel.Text = "設計タイプ："
		'
		'_typeComboBox
		'
		Me._typeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me._typeComboBox.FormattingEnabled = True
		Me._typeComboBox.Location = New System.Drawing.Point(80, 9)
		Me._typeComboBox.Name = "_typeComboBox"
		Me._typeComboBox.Size = New System.Drawing.Size(124, 20)
		Me._typeComboBox.TabIndex = 84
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
		Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox4)
		Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox3)
		Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox2)
		Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox1)
		Me._descriptionPanel.Controls.Add(Me._descriptionHeaderLabel)
		Me._descriptionPanel.Location = New System.Drawing.Point(615, 12)
		Me._descriptionPanel.Margin = New System.Windows.Forms.Padding(0)
		Me._descriptionPanel.Name = "_descriptionPanel"
		Me._descriptionPanel.Size = New System.Drawing.Size(201, 218)
		Me._descriptionPanel.TabIndex = 83
		'
		'_descriptionLabel3
		'
		Me._descriptionLabel3.AutoSize = True
		Me._descriptionLabel3.Location = New System.Drawing.Point(10, 193)
		Me._descriptionLabel3.Name = "_descriptionLabel3"
		Me._descriptionLabel3.Size = New System.Drawing.Size(13, 12)
		Me._descriptionLabel3.TabIndex = 8
		Me._descriptionLabel3.Text = "3."
		'
		'_descriptionLabel2
		'
		Me._descriptionLabel2.AutoSize = True
		Me._descriptionLabel2.Location = New System.Drawing.Point(10, 168)
		Me._descriptionLabel2.Name = "_descriptionLabel2"
		Me._descriptionLabel2.Size = New System.Drawing.Size(13, 12)
		Me._descriptionLabel2.TabIndex = 6
		Me._descriptionLabel2.Text = "2."
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(10, 143)
		Me.Label3.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(13, 12)
		Me.Label3.TabIndex = 4
		Me.Label3.Text = "1."
		'
		'_descriptionLabel1
		'
		Me._descriptionLabel1.AutoSize = True
		Me._descriptionLabel1.Location = New System.Drawing.Point(10, 125)
		Me._descriptionLabel1.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
		Me._descriptionLabel1.Name = "_descriptionLabel1"
		Me._descriptionLabel1.Size = New System.Drawing.Size(94, 12)
		Me._descriptionLabel1.TabIndex = 3
		Me._descriptionLabel1.Text = "その他の記載図書"
		'
		'_descriptionTextBox3
		'
		Me._descriptionTextBox3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
		Me._descriptionTextBox3.Location = New System.Drawing.Point(26, 190)
		Me._descriptionTextBox3.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
		Me._descriptionTextBox3.Name = "_descriptionTextBox3"
		Me._descriptionTextBox3.Size = New System.Drawing.Size(80, 19)
		Me._descriptionTextBox3.TabIndex = 9
		'
		'_descriptionTextBox2
		'
		Me._descriptionTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
		Me._descriptionTextBox2.Location = New System.Drawing.Point(26, 165)
		Me._descriptionTextBox2.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
		Me._descriptionTextBox2.Name = "_descriptionTextBox2"
		Me._descriptionTextBox2.Size = New System.Drawing.Size(80, 19)
		Me._descriptionTextBox2.TabIndex = 7
		'
		'_descriptionTextBox1
		'
		Me._descriptionTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
		Me._descriptionTextBox1.Location = New System.Drawing.Point(26, 140)
		Me._descriptionTextBox1.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
		Me._descriptionTextBox1.Name = "_descriptionTextBox1"
		Me._descriptionTextBox1.Size = New System.Drawing.Size(80, 19)
		Me._descriptionTextBox1.TabIndex = 5
		'
		'_descriptionCheckBox4
		'
		Me._descriptionCheckBox4.AutoSize = True
		Me._descriptionCheckBox4.Location = New System.Drawing.Point(12, 100)
		Me._descriptionCheckBox4.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
		Me._descriptionCheckBox4.Name = "_descriptionCheckBox4"
		Me._descriptionCheckBox4.Size = New System.Drawing.Size(60, 16)
		Me._descriptionCheckBox4.TabIndex = 2
		Me._descriptionCheckBox4.Text = "計算書"
		Me._descriptionCheckBox4.UseVisualStyleBackColor = True
		'
		'_descriptionCheckBox3
		'
		Me._descriptionCheckBox3.AutoSize = True
		Me._descriptionCheckBox3.Location = New System.Drawing.Point(12, 78)
		Me._descriptionCheckBox3.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
		Me._descriptionCheckBox3.Name = "_descriptionCheckBox3"
		Me._descriptionCheckBox3.Size = New System.Drawing.Size(60, 16)
		Me._descriptionCheckBox3.TabIndex = 2
		Me._descriptionCheckBox3.Text = "構造図"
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
		'UnitSoundHeavyFloor
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.AutoScroll = True
		Me.ClientSize = New System.Drawing.Size(981, 742)
		Me.Controls.Add(Me._descriptionPanel)
		Me.Controls.Add(Me._workAreaPanel)
		Me.Name = "UnitSoundHeavyFloor"
		Me.Text = "UnitSoundHeavySlab"
		Me._workAreaPanel.ResumeLayout(False)
		Me._workAreaPanel.PerformLayout()
		Me._groupingResultGroupBox.ResumeLayout(False)
		Me._groupingResultGroupBox.PerformLayout()
		Me._blockMainPanel.ResumeLayout(False)
		Me._blockMainPanel.PerformLayout()
		Me._standardGroupBox.ResumeLayout(False)
		Me._standardGroupBox.PerformLayout()
		Me._tabControl.ResumeLayout(False)
		Me._upperFloorMaxTabPage.ResumeLayout(False)
		Me._upperFloorMaxTabPage.PerformLayout()
		Me._upperFloorMinTabPage.ResumeLayout(False)
		Me._upperFloorMinTabPage.PerformLayout()
		Me._lowerFloorMaxTabPage.ResumeLayout(False)
		Me._lowerFloorMaxTabPage.PerformLayout()
		Me._lowerFloorMinTabPage.ResumeLayout(False)
		Me._lowerFloorMinTabPage.PerformLayout()
		Me._descriptionPanel.ResumeLayout(False)
		Me._descriptionPanel.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents _headerLabel1 As System.Windows.Forms.Label
    Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
    Friend WithEvents _standardGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _standardCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _standardCheckBox1 As System.Windows.Forms.CheckBox
	Friend WithEvents _tabControl As System.Windows.Forms.TabControl
	Friend WithEvents _upperFloorMaxTabPage As System.Windows.Forms.TabPage
	Friend WithEvents _lowerFloorMaxTabPage As System.Windows.Forms.TabPage
	Friend WithEvents _upperFloorMinTabPage As System.Windows.Forms.TabPage
	Friend WithEvents _lowerFloorMinTabPage As System.Windows.Forms.TabPage
    Friend WithEvents _standardCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _lowerNotApplicableCheckBox As System.Windows.Forms.CheckBox
	Friend WithEvents _upperNotApplicableCheckBox As System.Windows.Forms.CheckBox
	Friend WithEvents _informationLabel1 As System.Windows.Forms.Label
	Friend WithEvents _informationLabel2 As System.Windows.Forms.Label
	Friend WithEvents _informationLabel3 As System.Windows.Forms.Label
	Friend WithEvents _informationLabel4 As System.Windows.Forms.Label
	Friend WithEvents _dummyLabel As System.Windows.Forms.Label
	Friend WithEvents _descriptionPanel As System.Windows.Forms.Panel
	Friend WithEvents _descriptionLabel3 As System.Windows.Forms.Label
	Friend WithEvents _descriptionLabel2 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents _descriptionLabel1 As System.Windows.Forms.Label
	Friend WithEvents _descriptionTextBox3 As System.Windows.Forms.TextBox
	Friend WithEvents _descriptionTextBox2 As System.Windows.Forms.TextBox
	Friend WithEvents _descriptionTextBox1 As System.Windows.Forms.TextBox
	Friend WithEvents _descriptionCheckBox3 As System.Windows.Forms.CheckBox
	Friend WithEvents _descriptionCheckBox2 As System.Windows.Forms.CheckBox
	Friend WithEvents _descriptionCheckBox1 As System.Windows.Forms.CheckBox
	Friend WithEvents _descriptionHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents _planTypeTitleLabel As System.Windows.Forms.Label
    Friend WithEvents _typeInputMessageLabel As System.Windows.Forms.Label
    Friend WithEvents _blockMainPanel As System.Windows.Forms.Panel
    Friend WithEvents _descriptionCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _typeComboBox As ZALLALOR.WheelEventCancelComboBox
    Friend WithEvents _groupingResultGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _groupNumberLabel As System.Windows.Forms.Label
    Friend WithEvents _groupNumberTitleLabel As System.Windows.Forms.Label
    Friend WithEvents _allowChangePlanTypeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _standardCheckBox4 As System.Windows.Forms.CheckBox
End Class
End Namespace
