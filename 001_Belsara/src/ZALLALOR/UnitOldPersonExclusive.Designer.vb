Namespace ZALLALOR
Partial Class UnitOldPersonExclusive
    Inherits ZALLALOR.UnitWorkPageFormBase

    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._workAreaPanel = New System.Windows.Forms.Panel
        Me._blockStairsPanel = New System.Windows.Forms.Panel
        Me._stairsMessageLabel = New System.Windows.Forms.Label
        Me._nosingGroupBox = New System.Windows.Forms.GroupBox
        Me._nosingCheckBox2 = New System.Windows.Forms.CheckBox
        Me._nosingCheckBox1 = New System.Windows.Forms.CheckBox
        Me._antiSlipGroupBox = New System.Windows.Forms.GroupBox
        Me._antiSlipCheckBox2 = New System.Windows.Forms.CheckBox
        Me._antiSlipCheckBox1 = New System.Windows.Forms.CheckBox
        Me._riserGroupBox = New System.Windows.Forms.GroupBox
        Me._splitterPanel3 = New System.Windows.Forms.Panel
        Me._riserCheckBox3 = New System.Windows.Forms.CheckBox
        Me._riserCheckBox2 = New System.Windows.Forms.CheckBox
        Me._riserCheckBox1 = New System.Windows.Forms.CheckBox
        Me._formGroupBox = New System.Windows.Forms.GroupBox
        Me._splitterPanel2 = New System.Windows.Forms.Panel
        Me._formCheckBox2 = New System.Windows.Forms.CheckBox
        Me._formCheckBox1 = New System.Windows.Forms.CheckBox
        Me._formCheckBox3 = New System.Windows.Forms.CheckBox
        Me._slopeGroupBox = New System.Windows.Forms.GroupBox
        Me._splitterPanel1 = New System.Windows.Forms.Panel
        Me._slopeCheckBox2 = New System.Windows.Forms.CheckBox
        Me._slopeCheckBox1 = New System.Windows.Forms.CheckBox
        Me._slopeCheckBox3 = New System.Windows.Forms.CheckBox
        Me._headerLabel3 = New System.Windows.Forms.Label
        Me._stairsWidthLabel = New System.Windows.Forms.Label
        Me._stairsWidthCheckBox = New System.Windows.Forms.CheckBox
        Me._notApplicableStairsCheckBox = New System.Windows.Forms.CheckBox
        Me._blockHandrailPanel = New System.Windows.Forms.Panel
        Me._headerLabel4 = New System.Windows.Forms.Label
        Me._handrailSetupLabel = New System.Windows.Forms.Label
        Me._antiFallHandrailLabel = New System.Windows.Forms.Label
        Me._handrailSetupCheckBox = New System.Windows.Forms.CheckBox
        Me._balconyHandrailLabel = New System.Windows.Forms.Label
        Me._antiFallHandrailCheckBox = New System.Windows.Forms.CheckBox
        Me._balconyHandrailCheckBox = New System.Windows.Forms.CheckBox
        Me._blockPassageWidthPanel = New System.Windows.Forms.Panel
        Me._doorwayWidthGroupBox = New System.Windows.Forms.GroupBox
        Me._multiSelectableLabel2 = New System.Windows.Forms.Label
        Me._doorwayWidthCheckBox2 = New System.Windows.Forms.CheckBox
        Me._doorwayWidthCheckBox1 = New System.Windows.Forms.CheckBox
        Me._doorwayWidthCheckBox3 = New System.Windows.Forms.CheckBox
        Me._headerLabel5 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me._passageWidthCheckBox = New System.Windows.Forms.CheckBox
        Me._blockDifferenceLevelPanel = New System.Windows.Forms.Panel
        Me._headerLabel2 = New System.Windows.Forms.Label
        Me._outOfLifespaceLabel = New System.Windows.Forms.Label
        Me._lifeSpaceGroupBox = New System.Windows.Forms.GroupBox
        Me._multiSelectableLabel1 = New System.Windows.Forms.Label
        Me._lifeSpaceCheckBox2 = New System.Windows.Forms.CheckBox
        Me._lifeSpaceCheckBox1 = New System.Windows.Forms.CheckBox
        Me._outOfLifespaceCheckBox = New System.Windows.Forms.CheckBox
        Me._blockRoomArrangementPanel = New System.Windows.Forms.Panel
        Me._roomArrangementGroupBox = New System.Windows.Forms.GroupBox
        Me._roomArrangementCheckBox2 = New System.Windows.Forms.CheckBox
        Me._roomArrangementCheckBox1 = New System.Windows.Forms.CheckBox
        Me._headerLabel1 = New System.Windows.Forms.Label
        Me._blockRoomDimensionPanel = New System.Windows.Forms.Panel
        Me._toiletDimensionGroupBox = New System.Windows.Forms.GroupBox
        Me._multiSelectableLabel3 = New System.Windows.Forms.Label
        Me._toiletDimensionCheckBox1 = New System.Windows.Forms.CheckBox
        Me._toiletDimensionCheckBox2 = New System.Windows.Forms.CheckBox
        Me._bathroomDimensionCheckBox = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me._headerLabel6 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me._specialBedroomAreaCheckBox = New System.Windows.Forms.CheckBox
        Me._rankGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox
        Me._descriptionPanel = New System.Windows.Forms.Panel
        Me._descriptionLabel3 = New System.Windows.Forms.Label
        Me._descriptionLabel2 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me._descriptionLabel1 = New System.Windows.Forms.Label
        Me._descriptionTextBox3 = New System.Windows.Forms.TextBox
        Me._descriptionTextBox2 = New System.Windows.Forms.TextBox
        Me._descriptionTextBox1 = New System.Windows.Forms.TextBox
        Me._descriptionCheckBox5 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox4 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox3 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox2 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox1 = New System.Windows.Forms.CheckBox
        Me._descriptionHeaderLabel = New System.Windows.Forms.Label
        Me._workAreaPanel.SuspendLayout()
        Me._blockStairsPanel.SuspendLayout()
        Me._nosingGroupBox.SuspendLayout()
        Me._antiSlipGroupBox.SuspendLayout()
        Me._riserGroupBox.SuspendLayout()
        Me._formGroupBox.SuspendLayout()
        Me._slopeGroupBox.SuspendLayout()
        Me._blockHandrailPanel.SuspendLayout()
        Me._blockPassageWidthPanel.SuspendLayout()
        Me._doorwayWidthGroupBox.SuspendLayout()
        Me._blockDifferenceLevelPanel.SuspendLayout()
        Me._lifeSpaceGroupBox.SuspendLayout()
        Me._blockRoomArrangementPanel.SuspendLayout()
        Me._roomArrangementGroupBox.SuspendLayout()
        Me._blockRoomDimensionPanel.SuspendLayout()
        Me._toiletDimensionGroupBox.SuspendLayout()
        Me._descriptionPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.Controls.Add(Me._blockStairsPanel)
        Me._workAreaPanel.Controls.Add(Me._blockHandrailPanel)
        Me._workAreaPanel.Controls.Add(Me._blockPassageWidthPanel)
        Me._workAreaPanel.Controls.Add(Me._blockDifferenceLevelPanel)
        Me._workAreaPanel.Controls.Add(Me._blockRoomArrangementPanel)
        Me._workAreaPanel.Controls.Add(Me._blockRoomDimensionPanel)
        Me._workAreaPanel.Controls.Add(Me._rankGroupCheckBox)
        Me._workAreaPanel.Location = New System.Drawing.Point(12, 12)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(600, 1415)
        Me._workAreaPanel.TabIndex = 2
        '
        '_blockStairsPanel
        '
        Me._blockStairsPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockStairsPanel.Controls.Add(Me._stairsMessageLabel)
        Me._blockStairsPanel.Controls.Add(Me._nosingGroupBox)
        Me._blockStairsPanel.Controls.Add(Me._antiSlipGroupBox)
        Me._blockStairsPanel.Controls.Add(Me._riserGroupBox)
        Me._blockStairsPanel.Controls.Add(Me._formGroupBox)
        Me._blockStairsPanel.Controls.Add(Me._slopeGroupBox)
        Me._blockStairsPanel.Controls.Add(Me._headerLabel3)
        Me._blockStairsPanel.Controls.Add(Me._stairsWidthLabel)
        Me._blockStairsPanel.Controls.Add(Me._stairsWidthCheckBox)
        Me._blockStairsPanel.Controls.Add(Me._notApplicableStairsCheckBox)
        Me._blockStairsPanel.Location = New System.Drawing.Point(0, 325)
        Me._blockStairsPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockStairsPanel.Name = "_blockStairsPanel"
        Me._blockStairsPanel.Size = New System.Drawing.Size(600, 572)
        Me._blockStairsPanel.TabIndex = 79
        '
        '_stairsMessageLabel
        '
        Me._stairsMessageLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._stairsMessageLabel.ForeColor = System.Drawing.Color.Red
        Me._stairsMessageLabel.Location = New System.Drawing.Point(24, 509)
        Me._stairsMessageLabel.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me._stairsMessageLabel.Name = "_stairsMessageLabel"
        Me._stairsMessageLabel.Size = New System.Drawing.Size(565, 25)
        Me._stairsMessageLabel.TabIndex = 73
        Me._stairsMessageLabel.Text = "※"
        '
        '_nosingGroupBox
        '
        Me._nosingGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._nosingGroupBox.Controls.Add(Me._nosingCheckBox2)
        Me._nosingGroupBox.Controls.Add(Me._nosingCheckBox1)
        Me._nosingGroupBox.Location = New System.Drawing.Point(26, 435)
        Me._nosingGroupBox.Name = "_nosingGroupBox"
        Me._nosingGroupBox.Size = New System.Drawing.Size(563, 66)
        Me._nosingGroupBox.TabIndex = 72
        Me._nosingGroupBox.TabStop = False
        Me._nosingGroupBox.Text = "段鼻"
        '
        '_nosingCheckBox2
        '
        Me._nosingCheckBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._nosingCheckBox2.AutoEllipsis = True
        Me._nosingCheckBox2.Location = New System.Drawing.Point(6, 40)
        Me._nosingCheckBox2.Name = "_nosingCheckBox2"
        Me._nosingCheckBox2.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._nosingCheckBox2.Size = New System.Drawing.Size(540, 16)
        Me._nosingCheckBox2.TabIndex = 71
        Me._nosingCheckBox2.Text = "項目2(排他)"
        Me._nosingCheckBox2.UseVisualStyleBackColor = True
        '
        '_nosingCheckBox1
        '
        Me._nosingCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._nosingCheckBox1.AutoEllipsis = True
        Me._nosingCheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._nosingCheckBox1.Name = "_nosingCheckBox1"
        Me._nosingCheckBox1.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._nosingCheckBox1.Size = New System.Drawing.Size(540, 16)
        Me._nosingCheckBox1.TabIndex = 70
        Me._nosingCheckBox1.Text = "項目1(排他)"
        Me._nosingCheckBox1.UseVisualStyleBackColor = True
        '
        '_antiSlipGroupBox
        '
        Me._antiSlipGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._antiSlipGroupBox.Controls.Add(Me._antiSlipCheckBox2)
        Me._antiSlipGroupBox.Controls.Add(Me._antiSlipCheckBox1)
        Me._antiSlipGroupBox.Location = New System.Drawing.Point(26, 363)
        Me._antiSlipGroupBox.Name = "_antiSlipGroupBox"
        Me._antiSlipGroupBox.Size = New System.Drawing.Size(563, 66)
        Me._antiSlipGroupBox.TabIndex = 72
        Me._antiSlipGroupBox.TabStop = False
        Me._antiSlipGroupBox.Text = "滑り防止"
        '
        '_antiSlipCheckBox2
        '
        Me._antiSlipCheckBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._antiSlipCheckBox2.AutoEllipsis = True
        Me._antiSlipCheckBox2.Location = New System.Drawing.Point(6, 40)
        Me._antiSlipCheckBox2.Name = "_antiSlipCheckBox2"
        Me._antiSlipCheckBox2.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._antiSlipCheckBox2.Size = New System.Drawing.Size(540, 16)
        Me._antiSlipCheckBox2.TabIndex = 71
        Me._antiSlipCheckBox2.Text = "項目2(排他)"
        Me._antiSlipCheckBox2.UseVisualStyleBackColor = True
        '
        '_antiSlipCheckBox1
        '
        Me._antiSlipCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._antiSlipCheckBox1.AutoEllipsis = True
        Me._antiSlipCheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._antiSlipCheckBox1.Name = "_antiSlipCheckBox1"
        Me._antiSlipCheckBox1.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._antiSlipCheckBox1.Size = New System.Drawing.Size(540, 16)
        Me._antiSlipCheckBox1.TabIndex = 70
        Me._antiSlipCheckBox1.Text = "項目1(排他)"
        Me._antiSlipCheckBox1.UseVisualStyleBackColor = True
        '
        '_riserGroupBox
        '
        Me._riserGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._riserGroupBox.Controls.Add(Me._splitterPanel3)
        Me._riserGroupBox.Controls.Add(Me._riserCheckBox3)
        Me._riserGroupBox.Controls.Add(Me._riserCheckBox2)
        Me._riserGroupBox.Controls.Add(Me._riserCheckBox1)
        Me._riserGroupBox.Location = New System.Drawing.Point(26, 159)
        Me._riserGroupBox.Name = "_riserGroupBox"
        Me._riserGroupBox.Size = New System.Drawing.Size(563, 97)
        Me._riserGroupBox.TabIndex = 71
        Me._riserGroupBox.TabStop = False
        Me._riserGroupBox.Text = "蹴込み"
        '
        '_splitterPanel3
        '
        Me._splitterPanel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._splitterPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._splitterPanel3.Location = New System.Drawing.Point(13, 62)
        Me._splitterPanel3.Margin = New System.Windows.Forms.Padding(13, 3, 13, 3)
        Me._splitterPanel3.Name = "_splitterPanel3"
        Me._splitterPanel3.Size = New System.Drawing.Size(537, 1)
        Me._splitterPanel3.TabIndex = 74
        '
        '_riserCheckBox3
        '
        Me._riserCheckBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._riserCheckBox3.AutoEllipsis = True
        Me._riserCheckBox3.Location = New System.Drawing.Point(6, 70)
        Me._riserCheckBox3.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._riserCheckBox3.Name = "_riserCheckBox3"
        Me._riserCheckBox3.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._riserCheckBox3.Size = New System.Drawing.Size(540, 16)
        Me._riserCheckBox3.TabIndex = 73
        Me._riserCheckBox3.Text = "項目3"
        Me._riserCheckBox3.UseVisualStyleBackColor = True
        '
        '_riserCheckBox2
        '
        Me._riserCheckBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._riserCheckBox2.AutoEllipsis = True
        Me._riserCheckBox2.Location = New System.Drawing.Point(6, 40)
        Me._riserCheckBox2.Name = "_riserCheckBox2"
        Me._riserCheckBox2.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._riserCheckBox2.Size = New System.Drawing.Size(540, 16)
        Me._riserCheckBox2.TabIndex = 69
        Me._riserCheckBox2.Text = "項目2(排他)"
        Me._riserCheckBox2.UseVisualStyleBackColor = True
        '
        '_riserCheckBox1
        '
        Me._riserCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._riserCheckBox1.AutoEllipsis = True
        Me._riserCheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._riserCheckBox1.Name = "_riserCheckBox1"
        Me._riserCheckBox1.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._riserCheckBox1.Size = New System.Drawing.Size(540, 16)
        Me._riserCheckBox1.TabIndex = 69
        Me._riserCheckBox1.Text = "項目1(排他)"
        Me._riserCheckBox1.UseVisualStyleBackColor = True
        '
        '_formGroupBox
        '
        Me._formGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._formGroupBox.Controls.Add(Me._splitterPanel2)
        Me._formGroupBox.Controls.Add(Me._formCheckBox2)
        Me._formGroupBox.Controls.Add(Me._formCheckBox1)
        Me._formGroupBox.Controls.Add(Me._formCheckBox3)
        Me._formGroupBox.Location = New System.Drawing.Point(26, 262)
        Me._formGroupBox.Name = "_formGroupBox"
        Me._formGroupBox.Size = New System.Drawing.Size(563, 95)
        Me._formGroupBox.TabIndex = 71
        Me._formGroupBox.TabStop = False
        Me._formGroupBox.Text = "形式等"
        '
        '_splitterPanel2
        '
        Me._splitterPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._splitterPanel2.BackColor = System.Drawing.Color.Black
        Me._splitterPanel2.Location = New System.Drawing.Point(13, 63)
        Me._splitterPanel2.Margin = New System.Windows.Forms.Padding(13, 3, 13, 3)
        Me._splitterPanel2.Name = "_splitterPanel2"
        Me._splitterPanel2.Size = New System.Drawing.Size(537, 1)
        Me._splitterPanel2.TabIndex = 72
        '
        '_formCheckBox2
        '
        Me._formCheckBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._formCheckBox2.AutoEllipsis = True
        Me._formCheckBox2.Location = New System.Drawing.Point(6, 40)
        Me._formCheckBox2.Name = "_formCheckBox2"
        Me._formCheckBox2.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._formCheckBox2.Size = New System.Drawing.Size(540, 16)
        Me._formCheckBox2.TabIndex = 69
        Me._formCheckBox2.Text = "項目2(排他)"
        Me._formCheckBox2.UseVisualStyleBackColor = True
        '
        '_formCheckBox1
        '
        Me._formCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._formCheckBox1.AutoEllipsis = True
        Me._formCheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._formCheckBox1.Name = "_formCheckBox1"
        Me._formCheckBox1.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._formCheckBox1.Size = New System.Drawing.Size(540, 16)
        Me._formCheckBox1.TabIndex = 69
        Me._formCheckBox1.Text = "項目1(排他)"
        Me._formCheckBox1.UseVisualStyleBackColor = True
        '
        '_formCheckBox3
        '
        Me._formCheckBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._formCheckBox3.AutoEllipsis = True
        Me._formCheckBox3.Location = New System.Drawing.Point(6, 72)
        Me._formCheckBox3.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._formCheckBox3.Name = "_formCheckBox3"
        Me._formCheckBox3.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._formCheckBox3.Size = New System.Drawing.Size(540, 16)
        Me._formCheckBox3.TabIndex = 68
        Me._formCheckBox3.Text = "項目3"
        Me._formCheckBox3.UseVisualStyleBackColor = True
        '
        '_slopeGroupBox
        '
        Me._slopeGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._slopeGroupBox.Controls.Add(Me._splitterPanel1)
        Me._slopeGroupBox.Controls.Add(Me._slopeCheckBox2)
        Me._slopeGroupBox.Controls.Add(Me._slopeCheckBox1)
        Me._slopeGroupBox.Controls.Add(Me._slopeCheckBox3)
        Me._slopeGroupBox.Location = New System.Drawing.Point(26, 58)
        Me._slopeGroupBox.Name = "_slopeGroupBox"
        Me._slopeGroupBox.Size = New System.Drawing.Size(563, 95)
        Me._slopeGroupBox.TabIndex = 71
        Me._slopeGroupBox.TabStop = False
        Me._slopeGroupBox.Text = "勾配等"
        '
        '_splitterPanel1
        '
        Me._splitterPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._splitterPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._splitterPanel1.Location = New System.Drawing.Point(13, 63)
        Me._splitterPanel1.Margin = New System.Windows.Forms.Padding(13, 3, 13, 3)
        Me._splitterPanel1.Name = "_splitterPanel1"
        Me._splitterPanel1.Size = New System.Drawing.Size(537, 1)
        Me._splitterPanel1.TabIndex = 72
        '
        '_slopeCheckBox2
        '
        Me._slopeCheckBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._slopeCheckBox2.AutoEllipsis = True
        Me._slopeCheckBox2.Location = New System.Drawing.Point(6, 40)
        Me._slopeCheckBox2.Name = "_slopeCheckBox2"
        Me._slopeCheckBox2.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._slopeCheckBox2.Size = New System.Drawing.Size(540, 16)
        Me._slopeCheckBox2.TabIndex = 69
        Me._slopeCheckBox2.Text = "項目2(排他)"
        Me._slopeCheckBox2.UseVisualStyleBackColor = True
        '
        '_slopeCheckBox1
        '
        Me._slopeCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._slopeCheckBox1.AutoEllipsis = True
        Me._slopeCheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._slopeCheckBox1.Name = "_slopeCheckBox1"
        Me._slopeCheckBox1.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._slopeCheckBox1.Size = New System.Drawing.Size(540, 16)
        Me._slopeCheckBox1.TabIndex = 69
        Me._slopeCheckBox1.Text = "項目1(排他)"
        Me._slopeCheckBox1.UseVisualStyleBackColor = True
        '
        '_slopeCheckBox3
        '
        Me._slopeCheckBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._slopeCheckBox3.AutoEllipsis = True
        Me._slopeCheckBox3.Location = New System.Drawing.Point(6, 71)
        Me._slopeCheckBox3.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._slopeCheckBox3.Name = "_slopeCheckBox3"
        Me._slopeCheckBox3.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._slopeCheckBox3.Size = New System.Drawing.Size(540, 16)
        Me._slopeCheckBox3.TabIndex = 68
        Me._slopeCheckBox3.Text = "項目3"
        Me._slopeCheckBox3.UseVisualStyleBackColor = True
        '
        '_headerLabel3
        '
        Me._headerLabel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel3.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel3.Location = New System.Drawing.Point(13, 10)
        Me._headerLabel3.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel3.Name = "_headerLabel3"
        Me._headerLabel3.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel3.Size = New System.Drawing.Size(576, 18)
        Me._headerLabel3.TabIndex = 57
        Me._headerLabel3.Text = "階段"
        '
        '_stairsWidthLabel
        '
        Me._stairsWidthLabel.AutoSize = True
        Me._stairsWidthLabel.Location = New System.Drawing.Point(24, 543)
        Me._stairsWidthLabel.Margin = New System.Windows.Forms.Padding(13, 5, 3, 0)
        Me._stairsWidthLabel.Name = "_stairsWidthLabel"
        Me._stairsWidthLabel.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._stairsWidthLabel.Size = New System.Drawing.Size(86, 12)
        Me._stairsWidthLabel.TabIndex = 67
        Me._stairsWidthLabel.Text = "階段の幅員等："
        '
        '_stairsWidthCheckBox
        '
        Me._stairsWidthCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._stairsWidthCheckBox.AutoEllipsis = True
        Me._stairsWidthCheckBox.Location = New System.Drawing.Point(147, 542)
        Me._stairsWidthCheckBox.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._stairsWidthCheckBox.Name = "_stairsWidthCheckBox"
        Me._stairsWidthCheckBox.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me._stairsWidthCheckBox.Size = New System.Drawing.Size(435, 16)
        Me._stairsWidthCheckBox.TabIndex = 68
        Me._stairsWidthCheckBox.Text = "建築基準法施行令第23条から第27条までの基準に適合"
        Me._stairsWidthCheckBox.UseVisualStyleBackColor = True
        '
        '_notApplicableStairsCheckBox
        '
        Me._notApplicableStairsCheckBox.AutoSize = True
        Me._notApplicableStairsCheckBox.Location = New System.Drawing.Point(26, 36)
        Me._notApplicableStairsCheckBox.Margin = New System.Windows.Forms.Padding(13, 8, 3, 3)
        Me._notApplicableStairsCheckBox.Name = "_notApplicableStairsCheckBox"
        Me._notApplicableStairsCheckBox.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._notApplicableStairsCheckBox.Size = New System.Drawing.Size(74, 16)
        Me._notApplicableStairsCheckBox.TabIndex = 69
        Me._notApplicableStairsCheckBox.Text = "階段無し"
        Me._notApplicableStairsCheckBox.UseVisualStyleBackColor = True
        '
        '_blockHandrailPanel
        '
        Me._blockHandrailPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockHandrailPanel.Controls.Add(Me._headerLabel4)
        Me._blockHandrailPanel.Controls.Add(Me._handrailSetupLabel)
        Me._blockHandrailPanel.Controls.Add(Me._antiFallHandrailLabel)
        Me._blockHandrailPanel.Controls.Add(Me._handrailSetupCheckBox)
        Me._blockHandrailPanel.Controls.Add(Me._balconyHandrailLabel)
        Me._blockHandrailPanel.Controls.Add(Me._antiFallHandrailCheckBox)
        Me._blockHandrailPanel.Controls.Add(Me._balconyHandrailCheckBox)
        Me._blockHandrailPanel.Location = New System.Drawing.Point(0, 908)
        Me._blockHandrailPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockHandrailPanel.Name = "_blockHandrailPanel"
        Me._blockHandrailPanel.Size = New System.Drawing.Size(600, 145)
        Me._blockHandrailPanel.TabIndex = 80
        '
        '_headerLabel4
        '
        Me._headerLabel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel4.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel4.Location = New System.Drawing.Point(13, 10)
        Me._headerLabel4.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel4.Name = "_headerLabel4"
        Me._headerLabel4.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel4.Size = New System.Drawing.Size(576, 18)
        Me._headerLabel4.TabIndex = 57
        Me._headerLabel4.Text = "手摺"
        '
        '_handrailSetupLabel
        '
        Me._handrailSetupLabel.AutoSize = True
        Me._handrailSetupLabel.Location = New System.Drawing.Point(24, 44)
        Me._handrailSetupLabel.Margin = New System.Windows.Forms.Padding(13, 5, 3, 0)
        Me._handrailSetupLabel.Name = "_handrailSetupLabel"
        Me._handrailSetupLabel.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._handrailSetupLabel.Size = New System.Drawing.Size(74, 12)
        Me._handrailSetupLabel.TabIndex = 67
        Me._handrailSetupLabel.Text = "手摺の設置："
        '
        '_antiFallHandrailLabel
        '
        Me._antiFallHandrailLabel.AutoSize = True
        Me._antiFallHandrailLabel.Location = New System.Drawing.Point(24, 85)
        Me._antiFallHandrailLabel.Margin = New System.Windows.Forms.Padding(13, 5, 3, 0)
        Me._antiFallHandrailLabel.Name = "_antiFallHandrailLabel"
        Me._antiFallHandrailLabel.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._antiFallHandrailLabel.Size = New System.Drawing.Size(122, 12)
        Me._antiFallHandrailLabel.TabIndex = 67
        Me._antiFallHandrailLabel.Text = "転落防止手摺の設置："
        '
        '_handrailSetupCheckBox
        '
        Me._handrailSetupCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._handrailSetupCheckBox.AutoEllipsis = True
        Me._handrailSetupCheckBox.Location = New System.Drawing.Point(147, 36)
        Me._handrailSetupCheckBox.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._handrailSetupCheckBox.Name = "_handrailSetupCheckBox"
        Me._handrailSetupCheckBox.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me._handrailSetupCheckBox.Size = New System.Drawing.Size(442, 30)
        Me._handrailSetupCheckBox.TabIndex = 68
        Me._handrailSetupCheckBox.Text = "階段、便所、浴室、玄関、脱衣室において、それぞれの基準に適合する手摺が設置されている"
        Me._handrailSetupCheckBox.UseVisualStyleBackColor = True
        '
        '_balconyHandrailLabel
        '
        Me._balconyHandrailLabel.AutoSize = True
        Me._balconyHandrailLabel.Location = New System.Drawing.Point(24, 119)
        Me._balconyHandrailLabel.Margin = New System.Windows.Forms.Padding(13, 5, 3, 0)
        Me._balconyHandrailLabel.Name = "_balconyHandrailLabel"
        Me._balconyHandrailLabel.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._balconyHandrailLabel.Size = New System.Drawing.Size(75, 12)
        Me._balconyHandrailLabel.TabIndex = 67
        Me._balconyHandrailLabel.Text = "バルコニー等："
        '
        '_antiFallHandrailCheckBox
        '
        Me._antiFallHandrailCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._antiFallHandrailCheckBox.AutoEllipsis = True
        Me._antiFallHandrailCheckBox.Location = New System.Drawing.Point(147, 77)
        Me._antiFallHandrailCheckBox.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._antiFallHandrailCheckBox.Name = "_antiFallHandrailCheckBox"
        Me._antiFallHandrailCheckBox.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me._antiFallHandrailCheckBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._antiFallHandrailCheckBox.Size = New System.Drawing.Size(442, 30)
        Me._antiFallHandrailCheckBox.TabIndex = 68
        Me._antiFallHandrailCheckBox.Text = "バルコニー、窓(２階以上)、廊下及び階段において、転落防止手摺が設置されている(腰壁等の高さによる基準及び手摺子内法" & _
            "寸法の基準に適合)"
        Me._antiFallHandrailCheckBox.UseVisualStyleBackColor = True
        '
        '_balconyHandrailCheckBox
        '
        Me._balconyHandrailCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._balconyHandrailCheckBox.AutoEllipsis = True
        Me._balconyHandrailCheckBox.Location = New System.Drawing.Point(147, 111)
        Me._balconyHandrailCheckBox.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._balconyHandrailCheckBox.Name = "_balconyHandrailCheckBox"
        Me._balconyHandrailCheckBox.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me._balconyHandrailCheckBox.Size = New System.Drawing.Size(442, 30)
        Me._balconyHandrailCheckBox.TabIndex = 68
        Me._balconyHandrailCheckBox.Text = "建築基準法施行令第126条第1項の基準に適合 ※令第117条において適用されない場合も含む"
        Me._balconyHandrailCheckBox.UseVisualStyleBackColor = True
        '
        '_blockPassageWidthPanel
        '
        Me._blockPassageWidthPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockPassageWidthPanel.Controls.Add(Me._doorwayWidthGroupBox)
        Me._blockPassageWidthPanel.Controls.Add(Me._headerLabel5)
        Me._blockPassageWidthPanel.Controls.Add(Me.Label12)
        Me._blockPassageWidthPanel.Controls.Add(Me._passageWidthCheckBox)
        Me._blockPassageWidthPanel.Location = New System.Drawing.Point(0, 1063)
        Me._blockPassageWidthPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockPassageWidthPanel.Name = "_blockPassageWidthPanel"
        Me._blockPassageWidthPanel.Size = New System.Drawing.Size(600, 147)
        Me._blockPassageWidthPanel.TabIndex = 81
        '
        '_doorwayWidthGroupBox
        '
        Me._doorwayWidthGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._doorwayWidthGroupBox.Controls.Add(Me._multiSelectableLabel2)
        Me._doorwayWidthGroupBox.Controls.Add(Me._doorwayWidthCheckBox2)
        Me._doorwayWidthGroupBox.Controls.Add(Me._doorwayWidthCheckBox1)
        Me._doorwayWidthGroupBox.Controls.Add(Me._doorwayWidthCheckBox3)
        Me._doorwayWidthGroupBox.Location = New System.Drawing.Point(26, 58)
        Me._doorwayWidthGroupBox.Name = "_doorwayWidthGroupBox"
        Me._doorwayWidthGroupBox.Size = New System.Drawing.Size(563, 88)
        Me._doorwayWidthGroupBox.TabIndex = 74
        Me._doorwayWidthGroupBox.TabStop = False
        Me._doorwayWidthGroupBox.Text = "出入口の幅員"
        '
        '_multiSelectableLabel2
        '
        Me._multiSelectableLabel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._multiSelectableLabel2.BackColor = System.Drawing.Color.Green
        Me._multiSelectableLabel2.ForeColor = System.Drawing.Color.White
        Me._multiSelectableLabel2.Location = New System.Drawing.Point(416, 0)
        Me._multiSelectableLabel2.Margin = New System.Windows.Forms.Padding(3, 0, 8, 0)
        Me._multiSelectableLabel2.Name = "_multiSelectableLabel2"
        Me._multiSelectableLabel2.Size = New System.Drawing.Size(136, 16)
        Me._multiSelectableLabel2.TabIndex = 218
        Me._multiSelectableLabel2.Text = "全ての基準に適合すること"
        Me._multiSelectableLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_doorwayWidthCheckBox2
        '
        Me._doorwayWidthCheckBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._doorwayWidthCheckBox2.AutoEllipsis = True
        Me._doorwayWidthCheckBox2.Location = New System.Drawing.Point(6, 40)
        Me._doorwayWidthCheckBox2.Name = "_doorwayWidthCheckBox2"
        Me._doorwayWidthCheckBox2.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._doorwayWidthCheckBox2.Size = New System.Drawing.Size(540, 16)
        Me._doorwayWidthCheckBox2.TabIndex = 71
        Me._doorwayWidthCheckBox2.Text = "項目2(排他)"
        Me._doorwayWidthCheckBox2.UseVisualStyleBackColor = True
        '
        '_doorwayWidthCheckBox1
        '
        Me._doorwayWidthCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._doorwayWidthCheckBox1.AutoEllipsis = True
        Me._doorwayWidthCheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._doorwayWidthCheckBox1.Name = "_doorwayWidthCheckBox1"
        Me._doorwayWidthCheckBox1.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._doorwayWidthCheckBox1.Size = New System.Drawing.Size(540, 16)
        Me._doorwayWidthCheckBox1.TabIndex = 72
        Me._doorwayWidthCheckBox1.Text = "項目1(排他)"
        Me._doorwayWidthCheckBox1.UseVisualStyleBackColor = True
        '
        '_doorwayWidthCheckBox3
        '
        Me._doorwayWidthCheckBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._doorwayWidthCheckBox3.AutoEllipsis = True
        Me._doorwayWidthCheckBox3.Location = New System.Drawing.Point(6, 62)
        Me._doorwayWidthCheckBox3.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._doorwayWidthCheckBox3.Name = "_doorwayWidthCheckBox3"
        Me._doorwayWidthCheckBox3.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._doorwayWidthCheckBox3.Size = New System.Drawing.Size(540, 16)
        Me._doorwayWidthCheckBox3.TabIndex = 70
        Me._doorwayWidthCheckBox3.Text = "項目3(排他)"
        Me._doorwayWidthCheckBox3.UseVisualStyleBackColor = True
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
        Me._headerLabel5.Size = New System.Drawing.Size(576, 18)
        Me._headerLabel5.TabIndex = 57
        Me._headerLabel5.Text = "通路等の幅員(日常生活空間内)"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(24, 37)
        Me.Label12.Margin = New System.Windows.Forms.Padding(13, 5, 3, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.Label12.Size = New System.Drawing.Size(74, 12)
        Me.Label12.TabIndex = 72
        Me.Label12.Text = "通路の幅員："
        '
        '_passageWidthCheckBox
        '
        Me._passageWidthCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._passageWidthCheckBox.AutoEllipsis = True
        Me._passageWidthCheckBox.Location = New System.Drawing.Point(104, 36)
        Me._passageWidthCheckBox.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._passageWidthCheckBox.Name = "_passageWidthCheckBox"
        Me._passageWidthCheckBox.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me._passageWidthCheckBox.Size = New System.Drawing.Size(478, 16)
        Me._passageWidthCheckBox.TabIndex = 73
        Me._passageWidthCheckBox.Text = "通路最小有効幅員850㎜以上(柱等の箇所800㎜以上)"
        Me._passageWidthCheckBox.UseVisualStyleBackColor = True
        '
        '_blockDifferenceLevelPanel
        '
        Me._blockDifferenceLevelPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockDifferenceLevelPanel.Controls.Add(Me._headerLabel2)
        Me._blockDifferenceLevelPanel.Controls.Add(Me._outOfLifespaceLabel)
        Me._blockDifferenceLevelPanel.Controls.Add(Me._lifeSpaceGroupBox)
        Me._blockDifferenceLevelPanel.Controls.Add(Me._outOfLifespaceCheckBox)
        Me._blockDifferenceLevelPanel.Location = New System.Drawing.Point(0, 182)
        Me._blockDifferenceLevelPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockDifferenceLevelPanel.Name = "_blockDifferenceLevelPanel"
        Me._blockDifferenceLevelPanel.Size = New System.Drawing.Size(600, 143)
        Me._blockDifferenceLevelPanel.TabIndex = 78
        '
        '_headerLabel2
        '
        Me._headerLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel2.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel2.Location = New System.Drawing.Point(13, 10)
        Me._headerLabel2.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel2.Name = "_headerLabel2"
        Me._headerLabel2.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel2.Size = New System.Drawing.Size(576, 18)
        Me._headerLabel2.TabIndex = 57
        Me._headerLabel2.Text = "段差"
        '
        '_outOfLifespaceLabel
        '
        Me._outOfLifespaceLabel.AutoSize = True
        Me._outOfLifespaceLabel.Location = New System.Drawing.Point(24, 126)
        Me._outOfLifespaceLabel.Margin = New System.Windows.Forms.Padding(13, 5, 3, 0)
        Me._outOfLifespaceLabel.Name = "_outOfLifespaceLabel"
        Me._outOfLifespaceLabel.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._outOfLifespaceLabel.Size = New System.Drawing.Size(100, 12)
        Me._outOfLifespaceLabel.TabIndex = 67
        Me._outOfLifespaceLabel.Text = "日常生活空間外："
        '
        '_lifeSpaceGroupBox
        '
        Me._lifeSpaceGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._lifeSpaceGroupBox.Controls.Add(Me._multiSelectableLabel1)
        Me._lifeSpaceGroupBox.Controls.Add(Me._lifeSpaceCheckBox2)
        Me._lifeSpaceGroupBox.Controls.Add(Me._lifeSpaceCheckBox1)
        Me._lifeSpaceGroupBox.Location = New System.Drawing.Point(26, 38)
        Me._lifeSpaceGroupBox.Margin = New System.Windows.Forms.Padding(13, 10, 3, 3)
        Me._lifeSpaceGroupBox.Name = "_lifeSpaceGroupBox"
        Me._lifeSpaceGroupBox.Size = New System.Drawing.Size(563, 76)
        Me._lifeSpaceGroupBox.TabIndex = 76
        Me._lifeSpaceGroupBox.TabStop = False
        Me._lifeSpaceGroupBox.Text = "日常生活空間内"
        '
        '_multiSelectableLabel1
        '
        Me._multiSelectableLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._multiSelectableLabel1.BackColor = System.Drawing.Color.Green
        Me._multiSelectableLabel1.ForeColor = System.Drawing.Color.White
        Me._multiSelectableLabel1.Location = New System.Drawing.Point(416, 0)
        Me._multiSelectableLabel1.Margin = New System.Windows.Forms.Padding(3, 0, 8, 0)
        Me._multiSelectableLabel1.Name = "_multiSelectableLabel1"
        Me._multiSelectableLabel1.Size = New System.Drawing.Size(136, 16)
        Me._multiSelectableLabel1.TabIndex = 217
        Me._multiSelectableLabel1.Text = "全ての基準に適合すること"
        Me._multiSelectableLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lifeSpaceCheckBox2
        '
        Me._lifeSpaceCheckBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._lifeSpaceCheckBox2.AutoEllipsis = True
        Me._lifeSpaceCheckBox2.Location = New System.Drawing.Point(6, 40)
        Me._lifeSpaceCheckBox2.Name = "_lifeSpaceCheckBox2"
        Me._lifeSpaceCheckBox2.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._lifeSpaceCheckBox2.Size = New System.Drawing.Size(551, 30)
        Me._lifeSpaceCheckBox2.TabIndex = 0
        Me._lifeSpaceCheckBox2.Text = "項目2"
        Me._lifeSpaceCheckBox2.UseVisualStyleBackColor = True
        '
        '_lifeSpaceCheckBox1
        '
        Me._lifeSpaceCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._lifeSpaceCheckBox1.AutoSize = True
        Me._lifeSpaceCheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._lifeSpaceCheckBox1.Name = "_lifeSpaceCheckBox1"
        Me._lifeSpaceCheckBox1.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._lifeSpaceCheckBox1.Size = New System.Drawing.Size(62, 16)
        Me._lifeSpaceCheckBox1.TabIndex = 69
        Me._lifeSpaceCheckBox1.Text = "項目1"
        Me._lifeSpaceCheckBox1.UseVisualStyleBackColor = True
        '
        '_outOfLifespaceCheckBox
        '
        Me._outOfLifespaceCheckBox.AutoSize = True
        Me._outOfLifespaceCheckBox.Location = New System.Drawing.Point(130, 125)
        Me._outOfLifespaceCheckBox.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._outOfLifespaceCheckBox.Name = "_outOfLifespaceCheckBox"
        Me._outOfLifespaceCheckBox.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me._outOfLifespaceCheckBox.Size = New System.Drawing.Size(134, 16)
        Me._outOfLifespaceCheckBox.TabIndex = 68
        Me._outOfLifespaceCheckBox.Text = "床は段差のない構造"
        Me._outOfLifespaceCheckBox.UseVisualStyleBackColor = True
        '
        '_blockRoomArrangementPanel
        '
        Me._blockRoomArrangementPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockRoomArrangementPanel.Controls.Add(Me._roomArrangementGroupBox)
        Me._blockRoomArrangementPanel.Controls.Add(Me._headerLabel1)
        Me._blockRoomArrangementPanel.Location = New System.Drawing.Point(0, 63)
        Me._blockRoomArrangementPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockRoomArrangementPanel.Name = "_blockRoomArrangementPanel"
        Me._blockRoomArrangementPanel.Size = New System.Drawing.Size(600, 115)
        Me._blockRoomArrangementPanel.TabIndex = 77
        '
        '_roomArrangementGroupBox
        '
        Me._roomArrangementGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._roomArrangementGroupBox.Controls.Add(Me._roomArrangementCheckBox2)
        Me._roomArrangementGroupBox.Controls.Add(Me._roomArrangementCheckBox1)
        Me._roomArrangementGroupBox.Location = New System.Drawing.Point(26, 38)
        Me._roomArrangementGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._roomArrangementGroupBox.Name = "_roomArrangementGroupBox"
        Me._roomArrangementGroupBox.Size = New System.Drawing.Size(562, 76)
        Me._roomArrangementGroupBox.TabIndex = 68
        Me._roomArrangementGroupBox.TabStop = False
        Me._roomArrangementGroupBox.Text = "部屋配置等"
        '
        '_roomArrangementCheckBox2
        '
        Me._roomArrangementCheckBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._roomArrangementCheckBox2.AutoEllipsis = True
        Me._roomArrangementCheckBox2.Location = New System.Drawing.Point(6, 40)
        Me._roomArrangementCheckBox2.Name = "_roomArrangementCheckBox2"
        Me._roomArrangementCheckBox2.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._roomArrangementCheckBox2.Size = New System.Drawing.Size(550, 30)
        Me._roomArrangementCheckBox2.TabIndex = 0
        Me._roomArrangementCheckBox2.Text = "項目2"
        Me._roomArrangementCheckBox2.UseVisualStyleBackColor = True
        '
        '_roomArrangementCheckBox1
        '
        Me._roomArrangementCheckBox1.AutoSize = True
        Me._roomArrangementCheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._roomArrangementCheckBox1.Name = "_roomArrangementCheckBox1"
        Me._roomArrangementCheckBox1.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._roomArrangementCheckBox1.Size = New System.Drawing.Size(62, 16)
        Me._roomArrangementCheckBox1.TabIndex = 0
        Me._roomArrangementCheckBox1.Text = "項目1"
        Me._roomArrangementCheckBox1.UseVisualStyleBackColor = True
        '
        '_headerLabel1
        '
        Me._headerLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel1.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel1.Location = New System.Drawing.Point(13, 10)
        Me._headerLabel1.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel1.Name = "_headerLabel1"
        Me._headerLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel1.Size = New System.Drawing.Size(576, 18)
        Me._headerLabel1.TabIndex = 67
        Me._headerLabel1.Text = "部屋の配置等"
        '
        '_blockRoomDimensionPanel
        '
        Me._blockRoomDimensionPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockRoomDimensionPanel.Controls.Add(Me._toiletDimensionGroupBox)
        Me._blockRoomDimensionPanel.Controls.Add(Me._bathroomDimensionCheckBox)
        Me._blockRoomDimensionPanel.Controls.Add(Me.Label10)
        Me._blockRoomDimensionPanel.Controls.Add(Me._headerLabel6)
        Me._blockRoomDimensionPanel.Controls.Add(Me.Label9)
        Me._blockRoomDimensionPanel.Controls.Add(Me._specialBedroomAreaCheckBox)
        Me._blockRoomDimensionPanel.Location = New System.Drawing.Point(0, 1215)
        Me._blockRoomDimensionPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockRoomDimensionPanel.Name = "_blockRoomDimensionPanel"
        Me._blockRoomDimensionPanel.Size = New System.Drawing.Size(600, 180)
        Me._blockRoomDimensionPanel.TabIndex = 71
        '
        '_toiletDimensionGroupBox
        '
        Me._toiletDimensionGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._toiletDimensionGroupBox.Controls.Add(Me._multiSelectableLabel3)
        Me._toiletDimensionGroupBox.Controls.Add(Me._toiletDimensionCheckBox1)
        Me._toiletDimensionGroupBox.Controls.Add(Me._toiletDimensionCheckBox2)
        Me._toiletDimensionGroupBox.Location = New System.Drawing.Point(26, 58)
        Me._toiletDimensionGroupBox.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me._toiletDimensionGroupBox.Name = "_toiletDimensionGroupBox"
        Me._toiletDimensionGroupBox.Size = New System.Drawing.Size(562, 91)
        Me._toiletDimensionGroupBox.TabIndex = 74
        Me._toiletDimensionGroupBox.TabStop = False
        Me._toiletDimensionGroupBox.Text = "便所の寸法等"
        '
        '_multiSelectableLabel3
        '
        Me._multiSelectableLabel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._multiSelectableLabel3.BackColor = System.Drawing.Color.Green
        Me._multiSelectableLabel3.ForeColor = System.Drawing.Color.White
        Me._multiSelectableLabel3.Location = New System.Drawing.Point(415, 0)
        Me._multiSelectableLabel3.Margin = New System.Windows.Forms.Padding(3, 0, 8, 0)
        Me._multiSelectableLabel3.Name = "_multiSelectableLabel3"
        Me._multiSelectableLabel3.Size = New System.Drawing.Size(136, 16)
        Me._multiSelectableLabel3.TabIndex = 218
        Me._multiSelectableLabel3.Text = "全ての基準に適合すること"
        Me._multiSelectableLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_toiletDimensionCheckBox1
        '
        Me._toiletDimensionCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._toiletDimensionCheckBox1.AutoEllipsis = True
        Me._toiletDimensionCheckBox1.Location = New System.Drawing.Point(6, 23)
        Me._toiletDimensionCheckBox1.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._toiletDimensionCheckBox1.Name = "_toiletDimensionCheckBox1"
        Me._toiletDimensionCheckBox1.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._toiletDimensionCheckBox1.Size = New System.Drawing.Size(550, 30)
        Me._toiletDimensionCheckBox1.TabIndex = 73
        Me._toiletDimensionCheckBox1.Text = "項目1"
        Me._toiletDimensionCheckBox1.UseVisualStyleBackColor = True
        '
        '_toiletDimensionCheckBox2
        '
        Me._toiletDimensionCheckBox2.AutoEllipsis = True
        Me._toiletDimensionCheckBox2.AutoSize = True
        Me._toiletDimensionCheckBox2.Location = New System.Drawing.Point(6, 64)
        Me._toiletDimensionCheckBox2.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._toiletDimensionCheckBox2.Name = "_toiletDimensionCheckBox2"
        Me._toiletDimensionCheckBox2.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._toiletDimensionCheckBox2.Size = New System.Drawing.Size(62, 16)
        Me._toiletDimensionCheckBox2.TabIndex = 68
        Me._toiletDimensionCheckBox2.Text = "項目2"
        Me._toiletDimensionCheckBox2.UseVisualStyleBackColor = True
        '
        '_bathroomDimensionCheckBox
        '
        Me._bathroomDimensionCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._bathroomDimensionCheckBox.AutoEllipsis = True
        Me._bathroomDimensionCheckBox.Location = New System.Drawing.Point(104, 36)
        Me._bathroomDimensionCheckBox.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._bathroomDimensionCheckBox.Name = "_bathroomDimensionCheckBox"
        Me._bathroomDimensionCheckBox.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me._bathroomDimensionCheckBox.Size = New System.Drawing.Size(479, 16)
        Me._bathroomDimensionCheckBox.TabIndex = 73
        Me._bathroomDimensionCheckBox.Text = "短辺内法1,400㎜以上　かつ　内法面積2.5㎡以上"
        Me._bathroomDimensionCheckBox.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(24, 37)
        Me.Label10.Margin = New System.Windows.Forms.Padding(13, 5, 3, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.Label10.Size = New System.Drawing.Size(74, 12)
        Me.Label10.TabIndex = 72
        Me.Label10.Text = "浴室の寸法："
        '
        '_headerLabel6
        '
        Me._headerLabel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel6.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel6.Location = New System.Drawing.Point(13, 10)
        Me._headerLabel6.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel6.Name = "_headerLabel6"
        Me._headerLabel6.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel6.Size = New System.Drawing.Size(575, 18)
        Me._headerLabel6.TabIndex = 71
        Me._headerLabel6.Text = "寝室、便所及び浴室(日常生活空間内)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(24, 160)
        Me.Label9.Margin = New System.Windows.Forms.Padding(13, 5, 3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.Label9.Size = New System.Drawing.Size(88, 12)
        Me.Label9.TabIndex = 67
        Me.Label9.Text = "特定寝室面積："
        '
        '_specialBedroomAreaCheckBox
        '
        Me._specialBedroomAreaCheckBox.AutoSize = True
        Me._specialBedroomAreaCheckBox.Location = New System.Drawing.Point(118, 159)
        Me._specialBedroomAreaCheckBox.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._specialBedroomAreaCheckBox.Name = "_specialBedroomAreaCheckBox"
        Me._specialBedroomAreaCheckBox.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me._specialBedroomAreaCheckBox.Size = New System.Drawing.Size(188, 16)
        Me._specialBedroomAreaCheckBox.TabIndex = 68
        Me._specialBedroomAreaCheckBox.Text = "特定寝室の内法面積12㎡以上"
        Me._specialBedroomAreaCheckBox.UseVisualStyleBackColor = True
        '
        '_rankGroupCheckBox
        '
        Me._rankGroupCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._rankGroupCheckBox.AutoHeight = True
        Me._rankGroupCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._rankGroupCheckBox.Exclusive = True
        Me._rankGroupCheckBox.FixedColumnPitch = False
        Me._rankGroupCheckBox.GroupBoxText = "等級"
        Me._rankGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.Row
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
        Me._rankGroupCheckBox.ShowGroupBox = True
        Me._rankGroupCheckBox.Size = New System.Drawing.Size(572, 53)
        Me._rankGroupCheckBox.TabIndex = 56
        Me._rankGroupCheckBox.Updatable = True
        '
        '_descriptionPanel
        '
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel3)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel2)
        Me._descriptionPanel.Controls.Add(Me.Label6)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel1)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox3)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox5)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox4)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox3)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionHeaderLabel)
        Me._descriptionPanel.Location = New System.Drawing.Point(615, 12)
        Me._descriptionPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._descriptionPanel.Name = "_descriptionPanel"
        Me._descriptionPanel.Size = New System.Drawing.Size(201, 242)
        Me._descriptionPanel.TabIndex = 82
        '
        '_descriptionLabel3
        '
        Me._descriptionLabel3.AutoSize = True
        Me._descriptionLabel3.Location = New System.Drawing.Point(10, 214)
        Me._descriptionLabel3.Name = "_descriptionLabel3"
        Me._descriptionLabel3.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel3.TabIndex = 10
        Me._descriptionLabel3.Text = "3."
        '
        '_descriptionLabel2
        '
        Me._descriptionLabel2.AutoSize = True
        Me._descriptionLabel2.Location = New System.Drawing.Point(10, 189)
        Me._descriptionLabel2.Name = "_descriptionLabel2"
        Me._descriptionLabel2.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel2.TabIndex = 8
        Me._descriptionLabel2.Text = "2."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 164)
        Me.Label6.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 12)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "1."
        '
        '_descriptionLabel1
        '
        Me._descriptionLabel1.AutoSize = True
        Me._descriptionLabel1.Location = New System.Drawing.Point(10, 146)
        Me._descriptionLabel1.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._descriptionLabel1.Name = "_descriptionLabel1"
        Me._descriptionLabel1.Size = New System.Drawing.Size(94, 12)
        Me._descriptionLabel1.TabIndex = 5
        Me._descriptionLabel1.Text = "その他の記載図書"
        '
        '_descriptionTextBox3
        '
        Me._descriptionTextBox3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox3.Location = New System.Drawing.Point(26, 211)
        Me._descriptionTextBox3.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox3.Name = "_descriptionTextBox3"
        Me._descriptionTextBox3.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox3.TabIndex = 11
        '
        '_descriptionTextBox2
        '
        Me._descriptionTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox2.Location = New System.Drawing.Point(26, 186)
        Me._descriptionTextBox2.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox2.Name = "_descriptionTextBox2"
        Me._descriptionTextBox2.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox2.TabIndex = 9
        '
        '_descriptionTextBox1
        '
        Me._descriptionTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox1.Location = New System.Drawing.Point(26, 161)
        Me._descriptionTextBox1.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox1.Name = "_descriptionTextBox1"
        Me._descriptionTextBox1.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox1.TabIndex = 7
        '
        '_descriptionCheckBox5
        '
        Me._descriptionCheckBox5.AutoSize = True
        Me._descriptionCheckBox5.Location = New System.Drawing.Point(12, 121)
        Me._descriptionCheckBox5.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox5.Name = "_descriptionCheckBox5"
        Me._descriptionCheckBox5.Size = New System.Drawing.Size(76, 16)
        Me._descriptionCheckBox5.TabIndex = 4
        Me._descriptionCheckBox5.Text = "UB詳細図"
        Me._descriptionCheckBox5.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox4
        '
        Me._descriptionCheckBox4.AutoSize = True
        Me._descriptionCheckBox4.Location = New System.Drawing.Point(12, 99)
        Me._descriptionCheckBox4.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox4.Name = "_descriptionCheckBox4"
        Me._descriptionCheckBox4.Size = New System.Drawing.Size(84, 16)
        Me._descriptionCheckBox4.TabIndex = 3
        Me._descriptionCheckBox4.Text = "手摺詳細図"
        Me._descriptionCheckBox4.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox3
        '
        Me._descriptionCheckBox3.AutoSize = True
        Me._descriptionCheckBox3.Location = New System.Drawing.Point(12, 77)
        Me._descriptionCheckBox3.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox3.Name = "_descriptionCheckBox3"
        Me._descriptionCheckBox3.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox3.TabIndex = 2
        Me._descriptionCheckBox3.Text = "矩計図"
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
        'UnitOldPersonExclusive
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(855, 728)
        Me.Controls.Add(Me._descriptionPanel)
        Me.Controls.Add(Me._workAreaPanel)
        Me.Name = "UnitOldPersonExclusive"
        Me.Text = "UnitOldPersonExclusive"
        Me._workAreaPanel.ResumeLayout(False)
        Me._blockStairsPanel.ResumeLayout(False)
        Me._blockStairsPanel.PerformLayout()
        Me._nosingGroupBox.ResumeLayout(False)
        Me._antiSlipGroupBox.ResumeLayout(False)
        Me._riserGroupBox.ResumeLayout(False)
        Me._formGroupBox.ResumeLayout(False)
        Me._slopeGroupBox.ResumeLayout(False)
        Me._blockHandrailPanel.ResumeLayout(False)
        Me._blockHandrailPanel.PerformLayout()
        Me._blockPassageWidthPanel.ResumeLayout(False)
        Me._blockPassageWidthPanel.PerformLayout()
        Me._doorwayWidthGroupBox.ResumeLayout(False)
        Me._blockDifferenceLevelPanel.ResumeLayout(False)
        Me._blockDifferenceLevelPanel.PerformLayout()
        Me._lifeSpaceGroupBox.ResumeLayout(False)
        Me._lifeSpaceGroupBox.PerformLayout()
        Me._blockRoomArrangementPanel.ResumeLayout(False)
        Me._roomArrangementGroupBox.ResumeLayout(False)
        Me._roomArrangementGroupBox.PerformLayout()
        Me._blockRoomDimensionPanel.ResumeLayout(False)
        Me._blockRoomDimensionPanel.PerformLayout()
        Me._toiletDimensionGroupBox.ResumeLayout(False)
        Me._toiletDimensionGroupBox.PerformLayout()
        Me._descriptionPanel.ResumeLayout(False)
        Me._descriptionPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
