Namespace ZALLALOR
Partial Class ConfirmResultPrint
    Inherits ZALLALOR.WorkPageFormBase

    '''<summary>
    '''InitializeComponent メソッドを修正しないでください。
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._previewButton = New System.Windows.Forms.Button
        Me._printButton = New System.Windows.Forms.Button
        Me._headerPanel = New System.Windows.Forms.Panel
        Me._dateSource = New ZALLALOR.WheelEventCancelComboBox
        Me._applicationDate = New System.Windows.Forms.DateTimePicker
        Me._HApplicationDate = New System.Windows.Forms.Label
        Me._printID = New System.Windows.Forms.TextBox
        Me._HPrintID = New System.Windows.Forms.Label
        Me._listViewContainer = New System.Windows.Forms.GroupBox
        Me._longTermApplianceInfoLabel = New System.Windows.Forms.Label
        Me._allCancelButton = New System.Windows.Forms.Button
        Me._allSelectButton = New System.Windows.Forms.Button
        Me._itemTree = New System.Windows.Forms.TreeView
        Me._optionContainer = New System.Windows.Forms.GroupBox
        Me._evalOptionGroupBox = New System.Windows.Forms.GroupBox
        Me._forCheckEvalPrintCheckBox = New System.Windows.Forms.CheckBox
        Me._evalOrderContainer = New System.Windows.Forms.GroupBox
        Me._evalOrderNubmerOptionButton = New System.Windows.Forms.RadioButton
        Me._evalOrderTypeOptionButton = New System.Windows.Forms.RadioButton
        Me._evalSizeContainer = New System.Windows.Forms.GroupBox
        Me._evalA4 = New System.Windows.Forms.RadioButton
        Me._evalA3 = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me._wholePagePrintCheckBox = New System.Windows.Forms.CheckBox
        Me._mapOrientationContainer = New System.Windows.Forms.GroupBox
        Me._byPortrait = New System.Windows.Forms.RadioButton
        Me._byLandscape = New System.Windows.Forms.RadioButton
        Me._mapSizeContainer = New System.Windows.Forms.GroupBox
        Me._byA4 = New System.Windows.Forms.RadioButton
        Me._byA3 = New System.Windows.Forms.RadioButton
        Me._marginContainer = New System.Windows.Forms.GroupBox
        Me._marginRightH = New System.Windows.Forms.Label
        Me._marginRight = New System.Windows.Forms.NumericUpDown
        Me._marginLeftH = New System.Windows.Forms.Label
        Me._marginLeft = New System.Windows.Forms.NumericUpDown
        Me._marginBottomH = New System.Windows.Forms.Label
        Me._marginBottom = New System.Windows.Forms.NumericUpDown
        Me._marginTopH = New System.Windows.Forms.Label
        Me._marginTop = New System.Windows.Forms.NumericUpDown
        Me._pdfOutputButton = New System.Windows.Forms.Button
        Me._headerPanel.SuspendLayout()
        Me._listViewContainer.SuspendLayout()
        Me._optionContainer.SuspendLayout()
        Me._evalOptionGroupBox.SuspendLayout()
        Me._evalOrderContainer.SuspendLayout()
        Me._evalSizeContainer.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me._mapOrientationContainer.SuspendLayout()
        Me._mapSizeContainer.SuspendLayout()
        Me._marginContainer.SuspendLayout()
        CType(Me._marginRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._marginLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._marginBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._marginTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_previewButton
        '
        Me._previewButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._previewButton.Image = My.Resources.Resources.PrintPreview
        Me._previewButton.Location = New System.Drawing.Point(582, 513)
        Me._previewButton.Margin = New System.Windows.Forms.Padding(3, 3, 6, 3)
        Me._previewButton.Name = "_previewButton"
        Me._previewButton.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me._previewButton.Size = New System.Drawing.Size(70, 54)
        Me._previewButton.TabIndex = 11
        Me._previewButton.Text = "印刷" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "プレビュー"
        Me._previewButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._previewButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._previewButton.UseVisualStyleBackColor = True
        '
        '_printButton
        '
        Me._printButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._printButton.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._printButton.Image = My.Resources.Resources.Print
        Me._printButton.Location = New System.Drawing.Point(664, 513)
        Me._printButton.Name = "_printButton"
        Me._printButton.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me._printButton.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._printButton.Size = New System.Drawing.Size(70, 54)
        Me._printButton.TabIndex = 12
        Me._printButton.Text = "印刷"
        Me._printButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._printButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._printButton.UseVisualStyleBackColor = True
        '
        '_headerPanel
        '
        Me._headerPanel.Controls.Add(Me._dateSource)
        Me._headerPanel.Controls.Add(Me._applicationDate)
        Me._headerPanel.Controls.Add(Me._HApplicationDate)
        Me._headerPanel.Controls.Add(Me._printID)
        Me._headerPanel.Controls.Add(Me._HPrintID)
        Me._headerPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me._headerPanel.Location = New System.Drawing.Point(0, 0)
        Me._headerPanel.Name = "_headerPanel"
        Me._headerPanel.Size = New System.Drawing.Size(747, 42)
        Me._headerPanel.TabIndex = 0
        '
        '_dateSource
        '
        Me._dateSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._dateSource.FormattingEnabled = True
        Me._dateSource.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._dateSource.Items.AddRange(New Object() {"システム日付", "入力", "空欄"})
        Me._dateSource.Location = New System.Drawing.Point(97, 14)
        Me._dateSource.Name = "_dateSource"
        Me._dateSource.Size = New System.Drawing.Size(98, 20)
        Me._dateSource.TabIndex = 68
        '
        '_applicationDate
        '
        Me._applicationDate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._applicationDate.Location = New System.Drawing.Point(201, 14)
        Me._applicationDate.Name = "_applicationDate"
        Me._applicationDate.Size = New System.Drawing.Size(152, 19)
        Me._applicationDate.TabIndex = 2
        '
        '_HApplicationDate
        '
        Me._HApplicationDate.AutoSize = True
        Me._HApplicationDate.Location = New System.Drawing.Point(44, 16)
        Me._HApplicationDate.Name = "_HApplicationDate"
        Me._HApplicationDate.Size = New System.Drawing.Size(47, 12)
        Me._HApplicationDate.TabIndex = 1
        Me._HApplicationDate.Text = "申請日："
        '
        '_printID
        '
        Me._printID.BackColor = System.Drawing.SystemColors.Control
        Me._printID.ForeColor = System.Drawing.Color.Blue
        Me._printID.Location = New System.Drawing.Point(448, 14)
        Me._printID.Name = "_printID"
        Me._printID.ReadOnly = True
        Me._printID.Size = New System.Drawing.Size(160, 19)
        Me._printID.TabIndex = 4
        Me._printID.Text = "00000000-0000-000000-0000"
        Me._printID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_HPrintID
        '
        Me._HPrintID.AutoSize = True
        Me._HPrintID.Location = New System.Drawing.Point(372, 16)
        Me._HPrintID.Name = "_HPrintID"
        Me._HPrintID.Size = New System.Drawing.Size(66, 12)
        Me._HPrintID.TabIndex = 3
        Me._HPrintID.Text = "データコード："
        '
        '_listViewContainer
        '
        Me._listViewContainer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._listViewContainer.Controls.Add(Me._longTermApplianceInfoLabel)
        Me._listViewContainer.Controls.Add(Me._allCancelButton)
        Me._listViewContainer.Controls.Add(Me._allSelectButton)
        Me._listViewContainer.Controls.Add(Me._itemTree)
        Me._listViewContainer.Location = New System.Drawing.Point(12, 48)
        Me._listViewContainer.Name = "_listViewContainer"
        Me._listViewContainer.Size = New System.Drawing.Size(480, 519)
        Me._listViewContainer.TabIndex = 5
        Me._listViewContainer.TabStop = False
        Me._listViewContainer.Text = "印刷項目"
        '
        '_longTermApplianceInfoLabel
        '
        Me._longTermApplianceInfoLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._longTermApplianceInfoLabel.AutoSize = True
        Me._longTermApplianceInfoLabel.Location = New System.Drawing.Point(220, 492)
        Me._longTermApplianceInfoLabel.Name = "_longTermApplianceInfoLabel"
        Me._longTermApplianceInfoLabel.Size = New System.Drawing.Size(249, 12)
        Me._longTermApplianceInfoLabel.TabIndex = 9
        Me._longTermApplianceInfoLabel.Text = "※1 複数住戸の場合の認定申請書第三面の代用"
        Me._longTermApplianceInfoLabel.Visible = False
        '
        '_allCancelButton
        '
        Me._allCancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._allCancelButton.Location = New System.Drawing.Point(105, 487)
        Me._allCancelButton.Name = "_allCancelButton"
        Me._allCancelButton.Size = New System.Drawing.Size(89, 21)
        Me._allCancelButton.TabIndex = 8
        Me._allCancelButton.Text = "全解除"
        Me._allCancelButton.UseVisualStyleBackColor = True
        '
        '_allSelectButton
        '
        Me._allSelectButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._allSelectButton.Location = New System.Drawing.Point(10, 487)
        Me._allSelectButton.Margin = New System.Windows.Forms.Padding(5, 3, 3, 8)
        Me._allSelectButton.Name = "_allSelectButton"
        Me._allSelectButton.Size = New System.Drawing.Size(89, 21)
        Me._allSelectButton.TabIndex = 7
        Me._allSelectButton.Text = "全選択"
        Me._allSelectButton.UseVisualStyleBackColor = True
        '
        '_itemTree
        '
        Me._itemTree.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._itemTree.CheckBoxes = True
        Me._itemTree.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._itemTree.ItemHeight = 16
        Me._itemTree.Location = New System.Drawing.Point(10, 15)
        Me._itemTree.Margin = New System.Windows.Forms.Padding(10, 0, 10, 5)
        Me._itemTree.Name = "_itemTree"
        Me._itemTree.Size = New System.Drawing.Size(460, 464)
        Me._itemTree.TabIndex = 6
        '
        '_optionContainer
        '
        Me._optionContainer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._optionContainer.Controls.Add(Me._evalOptionGroupBox)
        Me._optionContainer.Controls.Add(Me.GroupBox1)
        Me._optionContainer.Controls.Add(Me._marginContainer)
        Me._optionContainer.Location = New System.Drawing.Point(507, 48)
        Me._optionContainer.Margin = New System.Windows.Forms.Padding(3, 3, 3, 8)
        Me._optionContainer.Name = "_optionContainer"
        Me._optionContainer.Size = New System.Drawing.Size(227, 454)
        Me._optionContainer.TabIndex = 9
        Me._optionContainer.TabStop = False
        Me._optionContainer.Text = "印刷設定"
        '
        '_evalOptionGroupBox
        '
        Me._evalOptionGroupBox.Controls.Add(Me._forCheckEvalPrintCheckBox)
        Me._evalOptionGroupBox.Controls.Add(Me._evalOrderContainer)
        Me._evalOptionGroupBox.Controls.Add(Me._evalSizeContainer)
        Me._evalOptionGroupBox.Location = New System.Drawing.Point(15, 303)
        Me._evalOptionGroupBox.Name = "_evalOptionGroupBox"
        Me._evalOptionGroupBox.Size = New System.Drawing.Size(196, 140)
        Me._evalOptionGroupBox.TabIndex = 14
        Me._evalOptionGroupBox.TabStop = False
        Me._evalOptionGroupBox.Text = "自己評価一覧表の設定"
        '
        '_forCheckEvalPrintCheckBox
        '
        Me._forCheckEvalPrintCheckBox.AutoSize = True
        Me._forCheckEvalPrintCheckBox.Location = New System.Drawing.Point(13, 112)
        Me._forCheckEvalPrintCheckBox.Name = "_forCheckEvalPrintCheckBox"
        Me._forCheckEvalPrintCheckBox.Size = New System.Drawing.Size(105, 16)
        Me._forCheckEvalPrintCheckBox.TabIndex = 13
        Me._forCheckEvalPrintCheckBox.Text = "修正箇所を表示"
        Me._forCheckEvalPrintCheckBox.UseVisualStyleBackColor = True
        '
        '_evalOrderContainer
        '
        Me._evalOrderContainer.Controls.Add(Me._evalOrderNubmerOptionButton)
        Me._evalOrderContainer.Controls.Add(Me._evalOrderTypeOptionButton)
        Me._evalOrderContainer.Location = New System.Drawing.Point(13, 65)
        Me._evalOrderContainer.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._evalOrderContainer.Name = "_evalOrderContainer"
        Me._evalOrderContainer.Size = New System.Drawing.Size(175, 40)
        Me._evalOrderContainer.TabIndex = 12
        Me._evalOrderContainer.TabStop = False
        Me._evalOrderContainer.Text = "並び順"
        '
        '_evalOrderNubmerOptionButton
        '
        Me._evalOrderNubmerOptionButton.AutoSize = True
        Me._evalOrderNubmerOptionButton.Location = New System.Drawing.Point(95, 18)
        Me._evalOrderNubmerOptionButton.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me._evalOrderNubmerOptionButton.Name = "_evalOrderNubmerOptionButton"
        Me._evalOrderNubmerOptionButton.Size = New System.Drawing.Size(83, 16)
        Me._evalOrderNubmerOptionButton.TabIndex = 1
        Me._evalOrderNubmerOptionButton.Text = "住戸番号順"
        Me._evalOrderNubmerOptionButton.UseVisualStyleBackColor = True
        '
        '_evalOrderTypeOptionButton
        '
        Me._evalOrderTypeOptionButton.AutoSize = True
        Me._evalOrderTypeOptionButton.Checked = True
        Me._evalOrderTypeOptionButton.Location = New System.Drawing.Point(13, 18)
        Me._evalOrderTypeOptionButton.Name = "_evalOrderTypeOptionButton"
        Me._evalOrderTypeOptionButton.Size = New System.Drawing.Size(73, 16)
        Me._evalOrderTypeOptionButton.TabIndex = 0
        Me._evalOrderTypeOptionButton.TabStop = True
        Me._evalOrderTypeOptionButton.Text = "タイプ名順"
        Me._evalOrderTypeOptionButton.UseVisualStyleBackColor = True
        '
        '_evalSizeContainer
        '
        Me._evalSizeContainer.Controls.Add(Me._evalA4)
        Me._evalSizeContainer.Controls.Add(Me._evalA3)
        Me._evalSizeContainer.Location = New System.Drawing.Point(13, 19)
        Me._evalSizeContainer.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._evalSizeContainer.Name = "_evalSizeContainer"
        Me._evalSizeContainer.Size = New System.Drawing.Size(169, 40)
        Me._evalSizeContainer.TabIndex = 12
        Me._evalSizeContainer.TabStop = False
        Me._evalSizeContainer.Text = "用紙サイズ"
        '
        '_evalA4
        '
        Me._evalA4.AutoSize = True
        Me._evalA4.Location = New System.Drawing.Point(95, 18)
        Me._evalA4.Name = "_evalA4"
        Me._evalA4.Size = New System.Drawing.Size(37, 16)
        Me._evalA4.TabIndex = 1
        Me._evalA4.Text = "A4"
        Me._evalA4.UseVisualStyleBackColor = True
        '
        '_evalA3
        '
        Me._evalA3.AutoSize = True
        Me._evalA3.Checked = True
        Me._evalA3.Location = New System.Drawing.Point(13, 18)
        Me._evalA3.Name = "_evalA3"
        Me._evalA3.Size = New System.Drawing.Size(37, 16)
        Me._evalA3.TabIndex = 0
        Me._evalA3.TabStop = True
        Me._evalA3.Text = "A3"
        Me._evalA3.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me._wholePagePrintCheckBox)
        Me.GroupBox1.Controls.Add(Me._mapOrientationContainer)
        Me.GroupBox1.Controls.Add(Me._mapSizeContainer)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 156)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(196, 140)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "分類図印刷設定"
        '
        '_wholePagePrintCheckBox
        '
        Me._wholePagePrintCheckBox.AutoSize = True
        Me._wholePagePrintCheckBox.Location = New System.Drawing.Point(13, 66)
        Me._wholePagePrintCheckBox.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me._wholePagePrintCheckBox.Name = "_wholePagePrintCheckBox"
        Me._wholePagePrintCheckBox.Size = New System.Drawing.Size(169, 16)
        Me._wholePagePrintCheckBox.TabIndex = 13
        Me._wholePagePrintCheckBox.Text = "分類図を用紙全体に印刷する"
        Me._wholePagePrintCheckBox.UseVisualStyleBackColor = True
        '
        '_mapOrientationContainer
        '
        Me._mapOrientationContainer.Controls.Add(Me._byPortrait)
        Me._mapOrientationContainer.Controls.Add(Me._byLandscape)
        Me._mapOrientationContainer.Location = New System.Drawing.Point(13, 90)
        Me._mapOrientationContainer.Name = "_mapOrientationContainer"
        Me._mapOrientationContainer.Size = New System.Drawing.Size(169, 40)
        Me._mapOrientationContainer.TabIndex = 12
        Me._mapOrientationContainer.TabStop = False
        Me._mapOrientationContainer.Text = "分類図印刷方向"
        '
        '_byPortrait
        '
        Me._byPortrait.AutoSize = True
        Me._byPortrait.Location = New System.Drawing.Point(95, 16)
        Me._byPortrait.Name = "_byPortrait"
        Me._byPortrait.Size = New System.Drawing.Size(35, 16)
        Me._byPortrait.TabIndex = 2
        Me._byPortrait.Text = "縦"
        Me._byPortrait.UseVisualStyleBackColor = True
        '
        '_byLandscape
        '
        Me._byLandscape.AutoSize = True
        Me._byLandscape.Checked = True
        Me._byLandscape.Location = New System.Drawing.Point(13, 16)
        Me._byLandscape.Name = "_byLandscape"
        Me._byLandscape.Size = New System.Drawing.Size(35, 16)
        Me._byLandscape.TabIndex = 2
        Me._byLandscape.TabStop = True
        Me._byLandscape.Text = "横"
        Me._byLandscape.UseVisualStyleBackColor = True
        '
        '_mapSizeContainer
        '
        Me._mapSizeContainer.Controls.Add(Me._byA4)
        Me._mapSizeContainer.Controls.Add(Me._byA3)
        Me._mapSizeContainer.Location = New System.Drawing.Point(13, 19)
        Me._mapSizeContainer.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._mapSizeContainer.Name = "_mapSizeContainer"
        Me._mapSizeContainer.Size = New System.Drawing.Size(169, 40)
        Me._mapSizeContainer.TabIndex = 11
        Me._mapSizeContainer.TabStop = False
        Me._mapSizeContainer.Text = "用紙サイズ"
        '
        '_byA4
        '
        Me._byA4.AutoSize = True
        Me._byA4.Location = New System.Drawing.Point(95, 16)
        Me._byA4.Name = "_byA4"
        Me._byA4.Size = New System.Drawing.Size(37, 16)
        Me._byA4.TabIndex = 1
        Me._byA4.Text = "A4"
        Me._byA4.UseVisualStyleBackColor = True
        '
        '_byA3
        '
        Me._byA3.AutoSize = True
        Me._byA3.Checked = True
        Me._byA3.Location = New System.Drawing.Point(13, 16)
        Me._byA3.Name = "_byA3"
        Me._byA3.Size = New System.Drawing.Size(37, 16)
        Me._byA3.TabIndex = 0
        Me._byA3.TabStop = True
        Me._byA3.Text = "A3"
        Me._byA3.UseVisualStyleBackColor = True
        '
        '_marginContainer
        '
        Me._marginContainer.Controls.Add(Me._marginRightH)
        Me._marginContainer.Controls.Add(Me._marginRight)
        Me._marginContainer.Controls.Add(Me._marginLeftH)
        Me._marginContainer.Controls.Add(Me._marginLeft)
        Me._marginContainer.Controls.Add(Me._marginBottomH)
        Me._marginContainer.Controls.Add(Me._marginBottom)
        Me._marginContainer.Controls.Add(Me._marginTopH)
        Me._marginContainer.Controls.Add(Me._marginTop)
        Me._marginContainer.Location = New System.Drawing.Point(15, 18)
        Me._marginContainer.Name = "_marginContainer"
        Me._marginContainer.Size = New System.Drawing.Size(196, 130)
        Me._marginContainer.TabIndex = 10
        Me._marginContainer.TabStop = False
        Me._marginContainer.Text = "余白設定[㎜]"
        '
        '_marginRightH
        '
        Me._marginRightH.AutoSize = True
        Me._marginRightH.Location = New System.Drawing.Point(117, 61)
        Me._marginRightH.Name = "_marginRightH"
        Me._marginRightH.Size = New System.Drawing.Size(19, 12)
        Me._marginRightH.TabIndex = 6
        Me._marginRightH.Text = "右:"
        '
        '_marginRight
        '
        Me._marginRight.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._marginRight.Location = New System.Drawing.Point(142, 59)
        Me._marginRight.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me._marginRight.Name = "_marginRight"
        Me._marginRight.Size = New System.Drawing.Size(38, 19)
        Me._marginRight.TabIndex = 7
        Me._marginRight.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        '_marginLeftH
        '
        Me._marginLeftH.AutoSize = True
        Me._marginLeftH.Location = New System.Drawing.Point(6, 61)
        Me._marginLeftH.Name = "_marginLeftH"
        Me._marginLeftH.Size = New System.Drawing.Size(19, 12)
        Me._marginLeftH.TabIndex = 4
        Me._marginLeftH.Text = "左:"
        '
        '_marginLeft
        '
        Me._marginLeft.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._marginLeft.Location = New System.Drawing.Point(31, 59)
        Me._marginLeft.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me._marginLeft.Name = "_marginLeft"
        Me._marginLeft.Size = New System.Drawing.Size(38, 19)
        Me._marginLeft.TabIndex = 5
        Me._marginLeft.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        '_marginBottomH
        '
        Me._marginBottomH.AutoSize = True
        Me._marginBottomH.Location = New System.Drawing.Point(57, 101)
        Me._marginBottomH.Name = "_marginBottomH"
        Me._marginBottomH.Size = New System.Drawing.Size(19, 12)
        Me._marginBottomH.TabIndex = 2
        Me._marginBottomH.Text = "下:"
        '
        '_marginBottom
        '
        Me._marginBottom.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._marginBottom.Location = New System.Drawing.Point(82, 99)
        Me._marginBottom.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me._marginBottom.Name = "_marginBottom"
        Me._marginBottom.Size = New System.Drawing.Size(38, 19)
        Me._marginBottom.TabIndex = 3
        Me._marginBottom.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        '_marginTopH
        '
        Me._marginTopH.AutoSize = True
        Me._marginTopH.Location = New System.Drawing.Point(57, 24)
        Me._marginTopH.Name = "_marginTopH"
        Me._marginTopH.Size = New System.Drawing.Size(19, 12)
        Me._marginTopH.TabIndex = 0
        Me._marginTopH.Text = "上:"
        '
        '_marginTop
        '
        Me._marginTop.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._marginTop.Location = New System.Drawing.Point(82, 22)
        Me._marginTop.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me._marginTop.Name = "_marginTop"
        Me._marginTop.Size = New System.Drawing.Size(38, 19)
        Me._marginTop.TabIndex = 1
        Me._marginTop.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        '_pdfOutputButton
        '
        Me._pdfOutputButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._pdfOutputButton.Image = My.Resources.Resources.pdficon_small
        Me._pdfOutputButton.Location = New System.Drawing.Point(500, 513)
        Me._pdfOutputButton.Name = "_pdfOutputButton"
        Me._pdfOutputButton.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me._pdfOutputButton.Size = New System.Drawing.Size(70, 54)
        Me._pdfOutputButton.TabIndex = 10
        Me._pdfOutputButton.Text = "PDF" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "出力"
        Me._pdfOutputButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me._pdfOutputButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me._pdfOutputButton.UseVisualStyleBackColor = True
        '
        'ConfirmResultPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(747, 579)
        Me.Controls.Add(Me._optionContainer)
        Me.Controls.Add(Me._pdfOutputButton)
        Me.Controls.Add(Me._listViewContainer)
        Me.Controls.Add(Me._headerPanel)
        Me.Controls.Add(Me._previewButton)
        Me.Controls.Add(Me._printButton)
        Me.Name = "ConfirmResultPrint"
        Me.Text = "ConfirmResultPrint"
        Me._headerPanel.ResumeLayout(False)
        Me._headerPanel.PerformLayout()
        Me._listViewContainer.ResumeLayout(False)
        Me._listViewContainer.PerformLayout()
        Me._optionContainer.ResumeLayout(False)
        Me._evalOptionGroupBox.ResumeLayout(False)
        Me._evalOptionGroupBox.PerformLayout()
        Me._evalOrderContainer.ResumeLayout(False)
        Me._evalOrderContainer.PerformLayout()
        Me._evalSizeContainer.ResumeLayout(False)
        Me._evalSizeContainer.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me._mapOrientationContainer.ResumeLayout(False)
        Me._mapOrientationContainer.PerformLayout()
        Me._mapSizeContainer.ResumeLayout(False)
        Me._mapSizeContainer.PerformLayout()
        Me._marginContainer.ResumeLayout(False)
        Me._marginContainer.PerformLayout()
        CType(Me._marginRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._marginLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._marginBottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._marginTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
