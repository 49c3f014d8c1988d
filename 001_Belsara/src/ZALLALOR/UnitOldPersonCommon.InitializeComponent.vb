Namespace ZALLALOR
Partial Class UnitOldPersonCommon
    Inherits UnitWorkPageFormBase

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._workAreaPanel = New System.Windows.Forms.Panel
        Me._blockElevatorPanel = New System.Windows.Forms.Panel
        Me._headerLabel3 = New System.Windows.Forms.Label
        Me._nonElevatorCheckBox = New System.Windows.Forms.CheckBox
        Me._elevatorUseGroupBox = New System.Windows.Forms.GroupBox
        Me._elevatorUseCheckBox2 = New System.Windows.Forms.CheckBox
        Me._elevatorUseCheckBox1 = New System.Windows.Forms.CheckBox
        Me._blockCommonPassagePanel = New System.Windows.Forms.Panel
        Me._passageWidthGroupBox = New System.Windows.Forms.GroupBox
        Me._multiSelectableLabel1 = New System.Windows.Forms.Label
        Me._passageWidthCheckBox2 = New System.Windows.Forms.CheckBox
        Me._passageWidthCheckBox1 = New System.Windows.Forms.CheckBox
        Me._passageAntiFallGroupBox = New System.Windows.Forms.GroupBox
        Me._passageAntiFallCheckBox2 = New System.Windows.Forms.CheckBox
        Me._passageAntiFallCheckBox1 = New System.Windows.Forms.CheckBox
        Me._passageNotApplicableCheckBox = New System.Windows.Forms.CheckBox
        Me._headerLabel1 = New System.Windows.Forms.Label
        Me._differenceLevelGroupBox = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me._differenceLevelCheckBox2 = New System.Windows.Forms.CheckBox
        Me._differenceLevelCheckBox1 = New System.Windows.Forms.CheckBox
        Me._nonDifferenceLevelCheckBox = New System.Windows.Forms.CheckBox
        Me._walkAuxiliaryHandrailLabel = New System.Windows.Forms.Label
        Me._walkAuxiliaryHandrailCheckBox = New System.Windows.Forms.CheckBox
        Me._notApplicableCheckBox = New System.Windows.Forms.CheckBox
        Me._blockElevatorPanel2 = New System.Windows.Forms.Panel
        Me._elevatorSpecGroupBox = New System.Windows.Forms.GroupBox
        Me._elevatorSpecCheckBox2 = New System.Windows.Forms.CheckBox
        Me._elevatorSpecCheckBox1 = New System.Windows.Forms.CheckBox
        Me._elevatorDifferenceLevelGroupBox = New System.Windows.Forms.GroupBox
        Me._splitterPanel1 = New System.Windows.Forms.Panel
        Me._elevatorDifferenceLevelCheckBox3 = New System.Windows.Forms.CheckBox
        Me._elevatorDifferenceLevelCheckBox2 = New System.Windows.Forms.CheckBox
        Me._elevatorDifferenceLevelCheckBox1 = New System.Windows.Forms.CheckBox
        Me._elevatorHallCheckBox = New System.Windows.Forms.CheckBox
        Me._elevatorHallLabel = New System.Windows.Forms.Label
        Me._blockCommonStairsPanel = New System.Windows.Forms.Panel
        Me._formGroupBox = New System.Windows.Forms.GroupBox
        Me._multiSelectableLabel2 = New System.Windows.Forms.Label
        Me._formCheckBox2 = New System.Windows.Forms.CheckBox
        Me._formCheckBox1 = New System.Windows.Forms.CheckBox
        Me._formCheckBox3 = New System.Windows.Forms.CheckBox
        Me._antiFallHandrailGroupBox = New System.Windows.Forms.GroupBox
        Me._antiFallHandrailCheckBox2 = New System.Windows.Forms.CheckBox
        Me._antiFallHandrailCheckBox1 = New System.Windows.Forms.CheckBox
        Me._slopeGroupBox = New System.Windows.Forms.GroupBox
        Me._slopeCheckBox2 = New System.Windows.Forms.CheckBox
        Me._slopeCheckBox1 = New System.Windows.Forms.CheckBox
        Me._widthLabel1 = New System.Windows.Forms.Label
        Me._definitiveMethodLabel = New System.Windows.Forms.Label
        Me._widthCheckBox = New System.Windows.Forms.CheckBox
        Me._definitiveMethodCheckBox = New System.Windows.Forms.CheckBox
        Me._riserGroupBox = New System.Windows.Forms.GroupBox
        Me._riserCheckBox2 = New System.Windows.Forms.CheckBox
        Me._riserCheckBox1 = New System.Windows.Forms.CheckBox
        Me._headerLabel2 = New System.Windows.Forms.Label
        Me._upDownAuxiliaryLabel = New System.Windows.Forms.Label
        Me._upDownAuxiliaryCheckBox = New System.Windows.Forms.CheckBox
        Me._rankGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox
        Me._descriptionPanel = New System.Windows.Forms.Panel
        Me._descriptionLabel3 = New System.Windows.Forms.Label
        Me._descriptionLabel2 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me._descriptionLabel1 = New System.Windows.Forms.Label
        Me._descriptionTextBox3 = New System.Windows.Forms.TextBox
        Me._descriptionTextBox2 = New System.Windows.Forms.TextBox
        Me._descriptionTextBox1 = New System.Windows.Forms.TextBox
        Me._descriptionCheckBox3 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox2 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox1 = New System.Windows.Forms.CheckBox
        Me._descriptionHeaderLabel = New System.Windows.Forms.Label
        Me._nonSharingStairsCheckBox = New System.Windows.Forms.CheckBox
        Me._workAreaPanel.SuspendLayout()
        Me._blockElevatorPanel.SuspendLayout()
        Me._elevatorUseGroupBox.SuspendLayout()
        Me._blockCommonPassagePanel.SuspendLayout()
        Me._passageWidthGroupBox.SuspendLayout()
        Me._passageAntiFallGroupBox.SuspendLayout()
        Me._differenceLevelGroupBox.SuspendLayout()
        Me._blockElevatorPanel2.SuspendLayout()
        Me._elevatorSpecGroupBox.SuspendLayout()
        Me._elevatorDifferenceLevelGroupBox.SuspendLayout()
        Me._blockCommonStairsPanel.SuspendLayout()
        Me._formGroupBox.SuspendLayout()
        Me._antiFallHandrailGroupBox.SuspendLayout()
        Me._slopeGroupBox.SuspendLayout()
        Me._riserGroupBox.SuspendLayout()
        Me._descriptionPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.Controls.Add(Me._blockElevatorPanel)
        Me._workAreaPanel.Controls.Add(Me._blockCommonPassagePanel)
        Me._workAreaPanel.Controls.Add(Me._notApplicableCheckBox)
        Me._workAreaPanel.Controls.Add(Me._blockElevatorPanel2)
        Me._workAreaPanel.Controls.Add(Me._blockCommonStairsPanel)
        Me._workAreaPanel.Controls.Add(Me._rankGroupCheckBox)
        Me._workAreaPanel.Location = New System.Drawing.Point(12, 12)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(600, 1240)
        Me._workAreaPanel.TabIndex = 2
        '
        '_blockElevatorPanel
        '
        Me._blockElevatorPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockElevatorPanel.Controls.Add(Me._headerLabel3)
        Me._blockElevatorPanel.Controls.Add(Me._nonElevatorCheckBox)
        Me._blockElevatorPanel.Controls.Add(Me._elevatorUseGroupBox)
        Me._blockElevatorPanel.Location = New System.Drawing.Point(0, 910)
        Me._blockElevatorPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockElevatorPanel.Name = "_blockElevatorPanel"
        Me._blockElevatorPanel.Size = New System.Drawing.Size(600, 126)
        Me._blockElevatorPanel.TabIndex = 84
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
        Me._headerLabel3.TabIndex = 77
        Me._headerLabel3.Text = "エレベーター"
        '
        '_nonElevatorCheckBox
        '
        Me._nonElevatorCheckBox.AutoSize = True
        Me._nonElevatorCheckBox.Location = New System.Drawing.Point(26, 36)
        Me._nonElevatorCheckBox.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._nonElevatorCheckBox.Name = "_nonElevatorCheckBox"
        Me._nonElevatorCheckBox.Size = New System.Drawing.Size(67, 16)
        Me._nonElevatorCheckBox.TabIndex = 79
        Me._nonElevatorCheckBox.Text = "該当なし"
        Me._nonElevatorCheckBox.UseVisualStyleBackColor = True
        '
        '_elevatorUseGroupBox
        '
        Me._elevatorUseGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._elevatorUseGroupBox.Controls.Add(Me._elevatorUseCheckBox2)
        Me._elevatorUseGroupBox.Controls.Add(Me._elevatorUseCheckBox1)
        Me._elevatorUseGroupBox.Location = New System.Drawing.Point(26, 58)
        Me._elevatorUseGroupBox.Name = "_elevatorUseGroupBox"
        Me._elevatorUseGroupBox.Size = New System.Drawing.Size(563, 66)
        Me._elevatorUseGroupBox.TabIndex = 83
        Me._elevatorUseGroupBox.TabStop = False
        Me._elevatorUseGroupBox.Text = "エレベーター利用"
        '
        '_elevatorUseCheckBox2
        '
        Me._elevatorUseCheckBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._elevatorUseCheckBox2.AutoEllipsis = True
        Me._elevatorUseCheckBox2.Location = New System.Drawing.Point(6, 40)
        Me._elevatorUseCheckBox2.Name = "_elevatorUseCheckBox2"
        Me._elevatorUseCheckBox2.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._elevatorUseCheckBox2.Size = New System.Drawing.Size(551, 16)
        Me._elevatorUseCheckBox2.TabIndex = 71
        Me._elevatorUseCheckBox2.Text = "項目2(排他)"
        Me._elevatorUseCheckBox2.UseVisualStyleBackColor = True
        '
        '_elevatorUseCheckBox1
        '
        Me._elevatorUseCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._elevatorUseCheckBox1.AutoEllipsis = True
        Me._elevatorUseCheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._elevatorUseCheckBox1.Name = "_elevatorUseCheckBox1"
        Me._elevatorUseCheckBox1.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._elevatorUseCheckBox1.Size = New System.Drawing.Size(551, 16)
        Me._elevatorUseCheckBox1.TabIndex = 70
        Me._elevatorUseCheckBox1.Text = "項目1(排他)"
        Me._elevatorUseCheckBox1.UseVisualStyleBackColor = True
        '
        '_blockCommonPassagePanel
        '
        Me._blockCommonPassagePanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockCommonPassagePanel.Controls.Add(Me._passageWidthGroupBox)
        Me._blockCommonPassagePanel.Controls.Add(Me._passageAntiFallGroupBox)
        Me._blockCommonPassagePanel.Controls.Add(Me._passageNotApplicableCheckBox)
        Me._blockCommonPassagePanel.Controls.Add(Me._headerLabel1)
        Me._blockCommonPassagePanel.Controls.Add(Me._differenceLevelGroupBox)
        Me._blockCommonPassagePanel.Controls.Add(Me._walkAuxiliaryHandrailLabel)
        Me._blockCommonPassagePanel.Controls.Add(Me._walkAuxiliaryHandrailCheckBox)
        Me._blockCommonPassagePanel.Location = New System.Drawing.Point(0, 97)
        Me._blockCommonPassagePanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockCommonPassagePanel.Name = "_blockCommonPassagePanel"
        Me._blockCommonPassagePanel.Size = New System.Drawing.Size(600, 329)
        Me._blockCommonPassagePanel.TabIndex = 84
        '
        '_passageWidthGroupBox
        '
        Me._passageWidthGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._passageWidthGroupBox.Controls.Add(Me._multiSelectableLabel1)
        Me._passageWidthGroupBox.Controls.Add(Me._passageWidthCheckBox2)
        Me._passageWidthGroupBox.Controls.Add(Me._passageWidthCheckBox1)
        Me._passageWidthGroupBox.Location = New System.Drawing.Point(26, 258)
        Me._passageWidthGroupBox.Name = "_passageWidthGroupBox"
        Me._passageWidthGroupBox.Size = New System.Drawing.Size(563, 66)
        Me._passageWidthGroupBox.TabIndex = 83
        Me._passageWidthGroupBox.TabStop = False
        Me._passageWidthGroupBox.Text = "幅員等"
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
        Me._multiSelectableLabel1.TabIndex = 218
        Me._multiSelectableLabel1.Text = "全ての基準に適合すること"
        Me._multiSelectableLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_passageWidthCheckBox2
        '
        Me._passageWidthCheckBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._passageWidthCheckBox2.AutoEllipsis = True
        Me._passageWidthCheckBox2.Location = New System.Drawing.Point(6, 40)
        Me._passageWidthCheckBox2.Name = "_passageWidthCheckBox2"
        Me._passageWidthCheckBox2.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._passageWidthCheckBox2.Size = New System.Drawing.Size(551, 16)
        Me._passageWidthCheckBox2.TabIndex = 71
        Me._passageWidthCheckBox2.Text = "項目2"
        Me._passageWidthCheckBox2.UseVisualStyleBackColor = True
        '
        '_passageWidthCheckBox1
        '
        Me._passageWidthCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._passageWidthCheckBox1.AutoEllipsis = True
        Me._passageWidthCheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._passageWidthCheckBox1.Name = "_passageWidthCheckBox1"
        Me._passageWidthCheckBox1.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._passageWidthCheckBox1.Size = New System.Drawing.Size(551, 16)
        Me._passageWidthCheckBox1.TabIndex = 70
        Me._passageWidthCheckBox1.Text = "項目1"
        Me._passageWidthCheckBox1.UseVisualStyleBackColor = True
        '
        '_passageAntiFallGroupBox
        '
        Me._passageAntiFallGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._passageAntiFallGroupBox.Controls.Add(Me._passageAntiFallCheckBox2)
        Me._passageAntiFallGroupBox.Controls.Add(Me._passageAntiFallCheckBox1)
        Me._passageAntiFallGroupBox.Location = New System.Drawing.Point(26, 186)
        Me._passageAntiFallGroupBox.Name = "_passageAntiFallGroupBox"
        Me._passageAntiFallGroupBox.Size = New System.Drawing.Size(563, 66)
        Me._passageAntiFallGroupBox.TabIndex = 83
        Me._passageAntiFallGroupBox.TabStop = False
        Me._passageAntiFallGroupBox.Text = "開放廊下の転落防止手摺"
        '
        '_passageAntiFallCheckBox2
        '
        Me._passageAntiFallCheckBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._passageAntiFallCheckBox2.AutoEllipsis = True
        Me._passageAntiFallCheckBox2.Location = New System.Drawing.Point(6, 40)
        Me._passageAntiFallCheckBox2.Name = "_passageAntiFallCheckBox2"
        Me._passageAntiFallCheckBox2.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._passageAntiFallCheckBox2.Size = New System.Drawing.Size(551, 16)
        Me._passageAntiFallCheckBox2.TabIndex = 71
        Me._passageAntiFallCheckBox2.Text = "項目2(排他)"
        Me._passageAntiFallCheckBox2.UseVisualStyleBackColor = True
        '
        '_passageAntiFallCheckBox1
        '
        Me._passageAntiFallCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._passageAntiFallCheckBox1.AutoEllipsis = True
        Me._passageAntiFallCheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._passageAntiFallCheckBox1.Name = "_passageAntiFallCheckBox1"
        Me._passageAntiFallCheckBox1.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._passageAntiFallCheckBox1.Size = New System.Drawing.Size(551, 16)
        Me._passageAntiFallCheckBox1.TabIndex = 70
        Me._passageAntiFallCheckBox1.Text = "項目1(排他)"
        Me._passageAntiFallCheckBox1.UseVisualStyleBackColor = True
        '
        '_passageNotApplicableCheckBox
        '
        Me._passageNotApplicableCheckBox.AutoSize = True
        Me._passageNotApplicableCheckBox.Location = New System.Drawing.Point(26, 36)
        Me._passageNotApplicableCheckBox.Margin = New System.Windows.Forms.Padding(13, 10, 3, 3)
        Me._passageNotApplicableCheckBox.Name = "_passageNotApplicableCheckBox"
        Me._passageNotApplicableCheckBox.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._passageNotApplicableCheckBox.Size = New System.Drawing.Size(72, 16)
        Me._passageNotApplicableCheckBox.TabIndex = 79
        Me._passageNotApplicableCheckBox.Text = "該当なし"
        Me._passageNotApplicableCheckBox.UseVisualStyleBackColor = True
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
        Me._headerLabel1.TabIndex = 77
        Me._headerLabel1.Text = "共用廊下"
        '
        '_differenceLevelGroupBox
        '
        Me._differenceLevelGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._differenceLevelGroupBox.Controls.Add(Me.Panel1)
        Me._differenceLevelGroupBox.Controls.Add(Me._differenceLevelCheckBox2)
        Me._differenceLevelGroupBox.Controls.Add(Me._differenceLevelCheckBox1)
        Me._differenceLevelGroupBox.Controls.Add(Me._nonDifferenceLevelCheckBox)
        Me._differenceLevelGroupBox.Location = New System.Drawing.Point(26, 58)
        Me._differenceLevelGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._differenceLevelGroupBox.Name = "_differenceLevelGroupBox"
        Me._differenceLevelGroupBox.Size = New System.Drawing.Size(563, 98)
        Me._differenceLevelGroupBox.TabIndex = 80
        Me._differenceLevelGroupBox.TabStop = False
        Me._differenceLevelGroupBox.Text = "床段差等："
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(13, 41)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(13, 3, 13, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(537, 1)
        Me.Panel1.TabIndex = 71
        '
        '_differenceLevelCheckBox2
        '
        Me._differenceLevelCheckBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._differenceLevelCheckBox2.AutoEllipsis = True
        Me._differenceLevelCheckBox2.Location = New System.Drawing.Point(6, 74)
        Me._differenceLevelCheckBox2.Name = "_differenceLevelCheckBox2"
        Me._differenceLevelCheckBox2.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._differenceLevelCheckBox2.Size = New System.Drawing.Size(551, 16)
        Me._differenceLevelCheckBox2.TabIndex = 70
        Me._differenceLevelCheckBox2.Text = "項目2(排他)"
        Me._differenceLevelCheckBox2.UseVisualStyleBackColor = True
        '
        '_differenceLevelCheckBox1
        '
        Me._differenceLevelCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._differenceLevelCheckBox1.AutoEllipsis = True
        Me._differenceLevelCheckBox1.Location = New System.Drawing.Point(6, 52)
        Me._differenceLevelCheckBox1.Name = "_differenceLevelCheckBox1"
        Me._differenceLevelCheckBox1.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._differenceLevelCheckBox1.Size = New System.Drawing.Size(551, 16)
        Me._differenceLevelCheckBox1.TabIndex = 70
        Me._differenceLevelCheckBox1.Text = "項目1(排他)"
        Me._differenceLevelCheckBox1.UseVisualStyleBackColor = True
        '
        '_nonDifferenceLevelCheckBox
        '
        Me._nonDifferenceLevelCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._nonDifferenceLevelCheckBox.AutoEllipsis = True
        Me._nonDifferenceLevelCheckBox.Location = New System.Drawing.Point(6, 18)
        Me._nonDifferenceLevelCheckBox.Name = "_nonDifferenceLevelCheckBox"
        Me._nonDifferenceLevelCheckBox.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._nonDifferenceLevelCheckBox.Size = New System.Drawing.Size(551, 16)
        Me._nonDifferenceLevelCheckBox.TabIndex = 69
        Me._nonDifferenceLevelCheckBox.Text = "経路上の段差なし"
        Me._nonDifferenceLevelCheckBox.UseVisualStyleBackColor = True
        '
        '_walkAuxiliaryHandrailLabel
        '
        Me._walkAuxiliaryHandrailLabel.AutoSize = True
        Me._walkAuxiliaryHandrailLabel.Location = New System.Drawing.Point(30, 165)
        Me._walkAuxiliaryHandrailLabel.Margin = New System.Windows.Forms.Padding(13, 5, 3, 0)
        Me._walkAuxiliaryHandrailLabel.Name = "_walkAuxiliaryHandrailLabel"
        Me._walkAuxiliaryHandrailLabel.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._walkAuxiliaryHandrailLabel.Size = New System.Drawing.Size(88, 12)
        Me._walkAuxiliaryHandrailLabel.TabIndex = 81
        Me._walkAuxiliaryHandrailLabel.Text = "歩行補助手摺："
        '
        '_walkAuxiliaryHandrailCheckBox
        '
        Me._walkAuxiliaryHandrailCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._walkAuxiliaryHandrailCheckBox.AutoEllipsis = True
        Me._walkAuxiliaryHandrailCheckBox.Location = New System.Drawing.Point(124, 164)
        Me._walkAuxiliaryHandrailCheckBox.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me._walkAuxiliaryHandrailCheckBox.Name = "_walkAuxiliaryHandrailCheckBox"
        Me._walkAuxiliaryHandrailCheckBox.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me._walkAuxiliaryHandrailCheckBox.Size = New System.Drawing.Size(454, 16)
        Me._walkAuxiliaryHandrailCheckBox.TabIndex = 82
        Me._walkAuxiliaryHandrailCheckBox.Text = "手摺設置(高さ700mm～900mm)"
        Me._walkAuxiliaryHandrailCheckBox.UseVisualStyleBackColor = True
        '
        '_notApplicableCheckBox
        '
        Me._notApplicableCheckBox.AutoSize = True
        Me._notApplicableCheckBox.Location = New System.Drawing.Point(13, 10)
        Me._notApplicableCheckBox.Margin = New System.Windows.Forms.Padding(13, 10, 3, 3)
        Me._notApplicableCheckBox.Name = "_notApplicableCheckBox"
        Me._notApplicableCheckBox.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._notApplicableCheckBox.Size = New System.Drawing.Size(72, 16)
        Me._notApplicableCheckBox.TabIndex = 79
        Me._notApplicableCheckBox.Text = "該当なし"
        Me._notApplicableCheckBox.UseVisualStyleBackColor = True
        '
        '_blockElevatorPanel2
        '
        Me._blockElevatorPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockElevatorPanel2.Controls.Add(Me._elevatorSpecGroupBox)
        Me._blockElevatorPanel2.Controls.Add(Me._elevatorDifferenceLevelGroupBox)
        Me._blockElevatorPanel2.Controls.Add(Me._elevatorHallCheckBox)
        Me._blockElevatorPanel2.Controls.Add(Me._elevatorHallLabel)
        Me._blockElevatorPanel2.Location = New System.Drawing.Point(0, 1036)
        Me._blockElevatorPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me._blockElevatorPanel2.Name = "_blockElevatorPanel2"
        Me._blockElevatorPanel2.Size = New System.Drawing.Size(600, 208)
        Me._blockElevatorPanel2.TabIndex = 84
        '
        '_elevatorSpecGroupBox
        '
        Me._elevatorSpecGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._elevatorSpecGroupBox.Controls.Add(Me._elevatorSpecCheckBox2)
        Me._elevatorSpecGroupBox.Controls.Add(Me._elevatorSpecCheckBox1)
        Me._elevatorSpecGroupBox.Location = New System.Drawing.Point(26, 3)
        Me._elevatorSpecGroupBox.Margin = New System.Windows.Forms.Padding(26, 3, 3, 3)
        Me._elevatorSpecGroupBox.Name = "_elevatorSpecGroupBox"
        Me._elevatorSpecGroupBox.Size = New System.Drawing.Size(563, 66)
        Me._elevatorSpecGroupBox.TabIndex = 87
        Me._elevatorSpecGroupBox.TabStop = False
        Me._elevatorSpecGroupBox.Text = "エレベーター仕様"
        '
        '_elevatorSpecCheckBox2
        '
        Me._elevatorSpecCheckBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._elevatorSpecCheckBox2.AutoEllipsis = True
        Me._elevatorSpecCheckBox2.Location = New System.Drawing.Point(6, 40)
        Me._elevatorSpecCheckBox2.Name = "_elevatorSpecCheckBox2"
        Me._elevatorSpecCheckBox2.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._elevatorSpecCheckBox2.Size = New System.Drawing.Size(551, 16)
        Me._elevatorSpecCheckBox2.TabIndex = 71
        Me._elevatorSpecCheckBox2.Text = "項目2"
        Me._elevatorSpecCheckBox2.UseVisualStyleBackColor = True
        '
        '_elevatorSpecCheckBox1
        '
        Me._elevatorSpecCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._elevatorSpecCheckBox1.AutoEllipsis = True
        Me._elevatorSpecCheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._elevatorSpecCheckBox1.Name = "_elevatorSpecCheckBox1"
        Me._elevatorSpecCheckBox1.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._elevatorSpecCheckBox1.Size = New System.Drawing.Size(551, 16)
        Me._elevatorSpecCheckBox1.TabIndex = 70
        Me._elevatorSpecCheckBox1.Text = "項目1"
        Me._elevatorSpecCheckBox1.UseVisualStyleBackColor = True
        '
        '_elevatorDifferenceLevelGroupBox
        '
        Me._elevatorDifferenceLevelGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._elevatorDifferenceLevelGroupBox.Controls.Add(Me._splitterPanel1)
        Me._elevatorDifferenceLevelGroupBox.Controls.Add(Me._elevatorDifferenceLevelCheckBox3)
        Me._elevatorDifferenceLevelGroupBox.Controls.Add(Me._elevatorDifferenceLevelCheckBox2)
        Me._elevatorDifferenceLevelGroupBox.Controls.Add(Me._elevatorDifferenceLevelCheckBox1)
        Me._elevatorDifferenceLevelGroupBox.Location = New System.Drawing.Point(26, 102)
        Me._elevatorDifferenceLevelGroupBox.Margin = New System.Windows.Forms.Padding(26, 3, 3, 3)
        Me._elevatorDifferenceLevelGroupBox.Name = "_elevatorDifferenceLevelGroupBox"
        Me._elevatorDifferenceLevelGroupBox.Size = New System.Drawing.Size(563, 96)
        Me._elevatorDifferenceLevelGroupBox.TabIndex = 84
        Me._elevatorDifferenceLevelGroupBox.TabStop = False
        Me._elevatorDifferenceLevelGroupBox.Text = "経路上の床段差等"
        '
        '_splitterPanel1
        '
        Me._splitterPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._splitterPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._splitterPanel1.Location = New System.Drawing.Point(13, 41)
        Me._splitterPanel1.Margin = New System.Windows.Forms.Padding(13, 3, 13, 3)
        Me._splitterPanel1.Name = "_splitterPanel1"
        Me._splitterPanel1.Size = New System.Drawing.Size(537, 1)
        Me._splitterPanel1.TabIndex = 73
        '
        '_elevatorDifferenceLevelCheckBox3
        '
        Me._elevatorDifferenceLevelCheckBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._elevatorDifferenceLevelCheckBox3.AutoEllipsis = True
        Me._elevatorDifferenceLevelCheckBox3.Location = New System.Drawing.Point(6, 71)
        Me._elevatorDifferenceLevelCheckBox3.Name = "_elevatorDifferenceLevelCheckBox3"
        Me._elevatorDifferenceLevelCheckBox3.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._elevatorDifferenceLevelCheckBox3.Size = New System.Drawing.Size(551, 16)
        Me._elevatorDifferenceLevelCheckBox3.TabIndex = 70
        Me._elevatorDifferenceLevelCheckBox3.Text = "項目3(排他)"
        Me._elevatorDifferenceLevelCheckBox3.UseVisualStyleBackColor = True
        '
        '_elevatorDifferenceLevelCheckBox2
        '
        Me._elevatorDifferenceLevelCheckBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._elevatorDifferenceLevelCheckBox2.AutoEllipsis = True
        Me._elevatorDifferenceLevelCheckBox2.Location = New System.Drawing.Point(6, 49)
        Me._elevatorDifferenceLevelCheckBox2.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._elevatorDifferenceLevelCheckBox2.Name = "_elevatorDifferenceLevelCheckBox2"
        Me._elevatorDifferenceLevelCheckBox2.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._elevatorDifferenceLevelCheckBox2.Size = New System.Drawing.Size(551, 16)
        Me._elevatorDifferenceLevelCheckBox2.TabIndex = 70
        Me._elevatorDifferenceLevelCheckBox2.Text = "項目2(排他)"
        Me._elevatorDifferenceLevelCheckBox2.UseVisualStyleBackColor = True
        '
        '_elevatorDifferenceLevelCheckBox1
        '
        Me._elevatorDifferenceLevelCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._elevatorDifferenceLevelCheckBox1.AutoEllipsis = True
        Me._elevatorDifferenceLevelCheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._elevatorDifferenceLevelCheckBox1.Name = "_elevatorDifferenceLevelCheckBox1"
        Me._elevatorDifferenceLevelCheckBox1.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._elevatorDifferenceLevelCheckBox1.Size = New System.Drawing.Size(551, 16)
        Me._elevatorDifferenceLevelCheckBox1.TabIndex = 69
        Me._elevatorDifferenceLevelCheckBox1.Text = "項目1(排他)"
        Me._elevatorDifferenceLevelCheckBox1.UseVisualStyleBackColor = True
        '
        '_elevatorHallCheckBox
        '
        Me._elevatorHallCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._elevatorHallCheckBox.AutoEllipsis = True
        Me._elevatorHallCheckBox.Location = New System.Drawing.Point(151, 80)
        Me._elevatorHallCheckBox.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._elevatorHallCheckBox.Name = "_elevatorHallCheckBox"
        Me._elevatorHallCheckBox.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me._elevatorHallCheckBox.Size = New System.Drawing.Size(427, 16)
        Me._elevatorHallCheckBox.TabIndex = 86
        Me._elevatorHallCheckBox.Text = "エレベーターホール1,500mm角以上"
        Me._elevatorHallCheckBox.UseVisualStyleBackColor = True
        '
        '_elevatorHallLabel
        '
        Me._elevatorHallLabel.AutoSize = True
        Me._elevatorHallLabel.Location = New System.Drawing.Point(24, 81)
        Me._elevatorHallLabel.Margin = New System.Windows.Forms.Padding(13, 5, 3, 0)
        Me._elevatorHallLabel.Name = "_elevatorHallLabel"
        Me._elevatorHallLabel.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._elevatorHallLabel.Size = New System.Drawing.Size(132, 12)
        Me._elevatorHallLabel.TabIndex = 85
        Me._elevatorHallLabel.Text = "エレベーターホールの広さ："
        '
        '_blockCommonStairsPanel
        '
        Me._blockCommonStairsPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockCommonStairsPanel.Controls.Add(Me._nonSharingStairsCheckBox)
        Me._blockCommonStairsPanel.Controls.Add(Me._formGroupBox)
        Me._blockCommonStairsPanel.Controls.Add(Me._antiFallHandrailGroupBox)
        Me._blockCommonStairsPanel.Controls.Add(Me._slopeGroupBox)
        Me._blockCommonStairsPanel.Controls.Add(Me._widthLabel1)
        Me._blockCommonStairsPanel.Controls.Add(Me._definitiveMethodLabel)
        Me._blockCommonStairsPanel.Controls.Add(Me._widthCheckBox)
        Me._blockCommonStairsPanel.Controls.Add(Me._definitiveMethodCheckBox)
        Me._blockCommonStairsPanel.Controls.Add(Me._riserGroupBox)
        Me._blockCommonStairsPanel.Controls.Add(Me._headerLabel2)
        Me._blockCommonStairsPanel.Controls.Add(Me._upDownAuxiliaryLabel)
        Me._blockCommonStairsPanel.Controls.Add(Me._upDownAuxiliaryCheckBox)
        Me._blockCommonStairsPanel.Location = New System.Drawing.Point(0, 439)
        Me._blockCommonStairsPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockCommonStairsPanel.Name = "_blockCommonStairsPanel"
        Me._blockCommonStairsPanel.Size = New System.Drawing.Size(600, 457)
        Me._blockCommonStairsPanel.TabIndex = 84
        '
        '_formGroupBox
        '
        Me._formGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._formGroupBox.Controls.Add(Me._multiSelectableLabel2)
        Me._formGroupBox.Controls.Add(Me._formCheckBox2)
        Me._formGroupBox.Controls.Add(Me._formCheckBox1)
        Me._formGroupBox.Controls.Add(Me._formCheckBox3)
        Me._formGroupBox.Location = New System.Drawing.Point(26, 202)
        Me._formGroupBox.Name = "_formGroupBox"
        Me._formGroupBox.Size = New System.Drawing.Size(563, 88)
        Me._formGroupBox.TabIndex = 84
        Me._formGroupBox.TabStop = False
        Me._formGroupBox.Text = "形式等"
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
        '_formCheckBox2
        '
        Me._formCheckBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._formCheckBox2.AutoEllipsis = True
        Me._formCheckBox2.Location = New System.Drawing.Point(6, 40)
        Me._formCheckBox2.Name = "_formCheckBox2"
        Me._formCheckBox2.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._formCheckBox2.Size = New System.Drawing.Size(551, 16)
        Me._formCheckBox2.TabIndex = 69
        Me._formCheckBox2.Text = "項目2"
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
        Me._formCheckBox1.Size = New System.Drawing.Size(551, 16)
        Me._formCheckBox1.TabIndex = 69
        Me._formCheckBox1.Text = "項目1"
        Me._formCheckBox1.UseVisualStyleBackColor = True
        '
        '_formCheckBox3
        '
        Me._formCheckBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._formCheckBox3.AutoEllipsis = True
        Me._formCheckBox3.Location = New System.Drawing.Point(6, 62)
        Me._formCheckBox3.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._formCheckBox3.Name = "_formCheckBox3"
        Me._formCheckBox3.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._formCheckBox3.Size = New System.Drawing.Size(551, 16)
        Me._formCheckBox3.TabIndex = 68
        Me._formCheckBox3.Text = "項目3"
        Me._formCheckBox3.UseVisualStyleBackColor = True
        '
        '_antiFallHandrailGroupBox
        '
        Me._antiFallHandrailGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._antiFallHandrailGroupBox.Controls.Add(Me._antiFallHandrailCheckBox2)
        Me._antiFallHandrailGroupBox.Controls.Add(Me._antiFallHandrailCheckBox1)
        Me._antiFallHandrailGroupBox.Location = New System.Drawing.Point(26, 323)
        Me._antiFallHandrailGroupBox.Name = "_antiFallHandrailGroupBox"
        Me._antiFallHandrailGroupBox.Size = New System.Drawing.Size(563, 66)
        Me._antiFallHandrailGroupBox.TabIndex = 83
        Me._antiFallHandrailGroupBox.TabStop = False
        Me._antiFallHandrailGroupBox.Text = "外部開放階段の転落防止手摺等"
        '
        '_antiFallHandrailCheckBox2
        '
        Me._antiFallHandrailCheckBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._antiFallHandrailCheckBox2.AutoEllipsis = True
        Me._antiFallHandrailCheckBox2.Location = New System.Drawing.Point(6, 40)
        Me._antiFallHandrailCheckBox2.Name = "_antiFallHandrailCheckBox2"
        Me._antiFallHandrailCheckBox2.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._antiFallHandrailCheckBox2.Size = New System.Drawing.Size(551, 16)
        Me._antiFallHandrailCheckBox2.TabIndex = 71
        Me._antiFallHandrailCheckBox2.Text = "項目2(排他)"
        Me._antiFallHandrailCheckBox2.UseVisualStyleBackColor = True
        '
        '_antiFallHandrailCheckBox1
        '
        Me._antiFallHandrailCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._antiFallHandrailCheckBox1.AutoEllipsis = True
        Me._antiFallHandrailCheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._antiFallHandrailCheckBox1.Name = "_antiFallHandrailCheckBox1"
        Me._antiFallHandrailCheckBox1.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._antiFallHandrailCheckBox1.Size = New System.Drawing.Size(551, 16)
        Me._antiFallHandrailCheckBox1.TabIndex = 70
        Me._antiFallHandrailCheckBox1.Text = "項目1(排他)"
        Me._antiFallHandrailCheckBox1.UseVisualStyleBackColor = True
        '
        '_slopeGroupBox
        '
        Me._slopeGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._slopeGroupBox.Controls.Add(Me._slopeCheckBox2)
        Me._slopeGroupBox.Controls.Add(Me._slopeCheckBox1)
        Me._slopeGroupBox.Location = New System.Drawing.Point(26, 58)
        Me._slopeGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._slopeGroupBox.Name = "_slopeGroupBox"
        Me._slopeGroupBox.Size = New System.Drawing.Size(563, 66)
        Me._slopeGroupBox.TabIndex = 83
        Me._slopeGroupBox.TabStop = False
        Me._slopeGroupBox.Text = "勾配等"
        '
        '_slopeCheckBox2
        '
        Me._slopeCheckBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._slopeCheckBox2.AutoEllipsis = True
        Me._slopeCheckBox2.Location = New System.Drawing.Point(6, 40)
        Me._slopeCheckBox2.Name = "_slopeCheckBox2"
        Me._slopeCheckBox2.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._slopeCheckBox2.Size = New System.Drawing.Size(551, 16)
        Me._slopeCheckBox2.TabIndex = 71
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
        Me._slopeCheckBox1.Size = New System.Drawing.Size(551, 16)
        Me._slopeCheckBox1.TabIndex = 70
        Me._slopeCheckBox1.Text = "項目1(排他)"
        Me._slopeCheckBox1.UseVisualStyleBackColor = True
        '
        '_widthLabel1
        '
        Me._widthLabel1.AutoSize = True
        Me._widthLabel1.Location = New System.Drawing.Point(26, 424)
        Me._widthLabel1.Margin = New System.Windows.Forms.Padding(13, 5, 3, 0)
        Me._widthLabel1.Name = "_widthLabel1"
        Me._widthLabel1.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._widthLabel1.Size = New System.Drawing.Size(200, 12)
        Me._widthLabel1.TabIndex = 81
        Me._widthLabel1.Text = "幅員(エレベーターを利用できない場合)："
        '
        '_definitiveMethodLabel
        '
        Me._definitiveMethodLabel.AutoSize = True
        Me._definitiveMethodLabel.Location = New System.Drawing.Point(26, 401)
        Me._definitiveMethodLabel.Margin = New System.Windows.Forms.Padding(13, 5, 3, 0)
        Me._definitiveMethodLabel.Name = "_definitiveMethodLabel"
        Me._definitiveMethodLabel.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._definitiveMethodLabel.Size = New System.Drawing.Size(52, 12)
        Me._definitiveMethodLabel.TabIndex = 81
        Me._definitiveMethodLabel.Text = "基準法："
        '
        '_widthCheckBox
        '
        Me._widthCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._widthCheckBox.AutoEllipsis = True
        Me._widthCheckBox.Location = New System.Drawing.Point(232, 423)
        Me._widthCheckBox.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._widthCheckBox.Name = "_widthCheckBox"
        Me._widthCheckBox.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me._widthCheckBox.Size = New System.Drawing.Size(346, 16)
        Me._widthCheckBox.TabIndex = 82
        Me._widthCheckBox.Text = "有効幅員が900mm以上"
        Me._widthCheckBox.UseVisualStyleBackColor = True
        '
        '_definitiveMethodCheckBox
        '
        Me._definitiveMethodCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._definitiveMethodCheckBox.AutoEllipsis = True
        Me._definitiveMethodCheckBox.Location = New System.Drawing.Point(84, 400)
        Me._definitiveMethodCheckBox.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._definitiveMethodCheckBox.Name = "_definitiveMethodCheckBox"
        Me._definitiveMethodCheckBox.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me._definitiveMethodCheckBox.Size = New System.Drawing.Size(505, 16)
        Me._definitiveMethodCheckBox.TabIndex = 82
        Me._definitiveMethodCheckBox.Text = "建築基準法施行令第23条から第27条まで及び第126条第1項の基準に適合"
        Me._definitiveMethodCheckBox.UseVisualStyleBackColor = True
        '
        '_riserGroupBox
        '
        Me._riserGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._riserGroupBox.Controls.Add(Me._riserCheckBox2)
        Me._riserGroupBox.Controls.Add(Me._riserCheckBox1)
        Me._riserGroupBox.Location = New System.Drawing.Point(26, 130)
        Me._riserGroupBox.Name = "_riserGroupBox"
        Me._riserGroupBox.Size = New System.Drawing.Size(563, 66)
        Me._riserGroupBox.TabIndex = 83
        Me._riserGroupBox.TabStop = False
        Me._riserGroupBox.Text = "蹴込み"
        '
        '_riserCheckBox2
        '
        Me._riserCheckBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._riserCheckBox2.AutoEllipsis = True
        Me._riserCheckBox2.Location = New System.Drawing.Point(6, 40)
        Me._riserCheckBox2.Name = "_riserCheckBox2"
        Me._riserCheckBox2.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._riserCheckBox2.Size = New System.Drawing.Size(551, 16)
        Me._riserCheckBox2.TabIndex = 71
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
        Me._riserCheckBox1.Size = New System.Drawing.Size(551, 16)
        Me._riserCheckBox1.TabIndex = 70
        Me._riserCheckBox1.Text = "項目1(排他)"
        Me._riserCheckBox1.UseVisualStyleBackColor = True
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
        Me._headerLabel2.TabIndex = 77
        Me._headerLabel2.Text = "共用階段"
        '
        '_upDownAuxiliaryLabel
        '
        Me._upDownAuxiliaryLabel.AutoSize = True
        Me._upDownAuxiliaryLabel.Location = New System.Drawing.Point(26, 302)
        Me._upDownAuxiliaryLabel.Margin = New System.Windows.Forms.Padding(13, 5, 3, 0)
        Me._upDownAuxiliaryLabel.Name = "_upDownAuxiliaryLabel"
        Me._upDownAuxiliaryLabel.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._upDownAuxiliaryLabel.Size = New System.Drawing.Size(88, 12)
        Me._upDownAuxiliaryLabel.TabIndex = 81
        Me._upDownAuxiliaryLabel.Text = "昇降補助手摺："
        '
        '_upDownAuxiliaryCheckBox
        '
        Me._upDownAuxiliaryCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._upDownAuxiliaryCheckBox.AutoEllipsis = True
        Me._upDownAuxiliaryCheckBox.Location = New System.Drawing.Point(124, 301)
        Me._upDownAuxiliaryCheckBox.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._upDownAuxiliaryCheckBox.Name = "_upDownAuxiliaryCheckBox"
        Me._upDownAuxiliaryCheckBox.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me._upDownAuxiliaryCheckBox.Size = New System.Drawing.Size(454, 16)
        Me._upDownAuxiliaryCheckBox.TabIndex = 82
        Me._upDownAuxiliaryCheckBox.Text = "階段手摺の両側設置(手摺高700mm～900mm)"
        Me._upDownAuxiliaryCheckBox.UseVisualStyleBackColor = True
        '
        '_rankGroupCheckBox
        '
        Me._rankGroupCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._rankGroupCheckBox.AutoHeight = True
        Me._rankGroupCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._rankGroupCheckBox.Exclusive = True
        Me._rankGroupCheckBox.FixedColumnPitch = True
        Me._rankGroupCheckBox.GroupBoxText = "等級："
        Me._rankGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.RowPriority
        Me._rankGroupCheckBox.ItemHeight = 17
        Me._rankGroupCheckBox.ItemSpace = 5
        Me._rankGroupCheckBox.ItemVerticalSpace = 5
        Me._rankGroupCheckBox.Location = New System.Drawing.Point(13, 37)
        Me._rankGroupCheckBox.Margin = New System.Windows.Forms.Padding(13, 8, 3, 3)
        Me._rankGroupCheckBox.MaxColumns = 5
        Me._rankGroupCheckBox.MaximumColumnSpan = 0
        Me._rankGroupCheckBox.MaxRows = 1
        Me._rankGroupCheckBox.Name = "_rankGroupCheckBox"
        Me._rankGroupCheckBox.NonItemText = "選択可能な項目がありません"
        Me._rankGroupCheckBox.RowMode = False
        Me._rankGroupCheckBox.ShowGroupBox = True
        Me._rankGroupCheckBox.Size = New System.Drawing.Size(576, 53)
        Me._rankGroupCheckBox.TabIndex = 76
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
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox3)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionHeaderLabel)
        Me._descriptionPanel.Location = New System.Drawing.Point(615, 12)
        Me._descriptionPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._descriptionPanel.Name = "_descriptionPanel"
        Me._descriptionPanel.Size = New System.Drawing.Size(201, 198)
        Me._descriptionPanel.TabIndex = 80
        '
        '_descriptionLabel3
        '
        Me._descriptionLabel3.AutoSize = True
        Me._descriptionLabel3.Location = New System.Drawing.Point(10, 168)
        Me._descriptionLabel3.Name = "_descriptionLabel3"
        Me._descriptionLabel3.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel3.TabIndex = 8
        Me._descriptionLabel3.Text = "3."
        '
        '_descriptionLabel2
        '
        Me._descriptionLabel2.AutoSize = True
        Me._descriptionLabel2.Location = New System.Drawing.Point(10, 143)
        Me._descriptionLabel2.Name = "_descriptionLabel2"
        Me._descriptionLabel2.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel2.TabIndex = 6
        Me._descriptionLabel2.Text = "2."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 118)
        Me.Label6.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 12)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "1."
        '
        '_descriptionLabel1
        '
        Me._descriptionLabel1.AutoSize = True
        Me._descriptionLabel1.Location = New System.Drawing.Point(10, 100)
        Me._descriptionLabel1.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._descriptionLabel1.Name = "_descriptionLabel1"
        Me._descriptionLabel1.Size = New System.Drawing.Size(94, 12)
        Me._descriptionLabel1.TabIndex = 3
        Me._descriptionLabel1.Text = "その他の記載図書"
        '
        '_descriptionTextBox3
        '
        Me._descriptionTextBox3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox3.Location = New System.Drawing.Point(26, 165)
        Me._descriptionTextBox3.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox3.Name = "_descriptionTextBox3"
        Me._descriptionTextBox3.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox3.TabIndex = 9
        '
        '_descriptionTextBox2
        '
        Me._descriptionTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox2.Location = New System.Drawing.Point(26, 140)
        Me._descriptionTextBox2.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox2.Name = "_descriptionTextBox2"
        Me._descriptionTextBox2.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox2.TabIndex = 7
        '
        '_descriptionTextBox1
        '
        Me._descriptionTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox1.Location = New System.Drawing.Point(26, 115)
        Me._descriptionTextBox1.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox1.Name = "_descriptionTextBox1"
        Me._descriptionTextBox1.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox1.TabIndex = 5
        '
        '_descriptionCheckBox3
        '
        Me._descriptionCheckBox3.AutoSize = True
        Me._descriptionCheckBox3.Location = New System.Drawing.Point(12, 75)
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
        Me._descriptionCheckBox1.Text = "仕様書"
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
        '_nonSharingStairsCheckBox
        '
        Me._nonSharingStairsCheckBox.AutoSize = True
        Me._nonSharingStairsCheckBox.Location = New System.Drawing.Point(26, 36)
        Me._nonSharingStairsCheckBox.Margin = New System.Windows.Forms.Padding(13, 10, 3, 3)
        Me._nonSharingStairsCheckBox.Name = "_nonSharingStairsCheckBox"
        Me._nonSharingStairsCheckBox.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._nonSharingStairsCheckBox.Size = New System.Drawing.Size(72, 16)
        Me._nonSharingStairsCheckBox.TabIndex = 83
        Me._nonSharingStairsCheckBox.Text = "該当なし"
        Me._nonSharingStairsCheckBox.UseVisualStyleBackColor = True
        '
        'UnitOldPersonCommon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(813, 760)
        Me.Controls.Add(Me._descriptionPanel)
        Me.Controls.Add(Me._workAreaPanel)
        Me.Name = "UnitOldPersonCommon"
        Me.Text = "UnitOldPersonCommon"
        Me._workAreaPanel.ResumeLayout(False)
        Me._workAreaPanel.PerformLayout()
        Me._blockElevatorPanel.ResumeLayout(False)
        Me._blockElevatorPanel.PerformLayout()
        Me._elevatorUseGroupBox.ResumeLayout(False)
        Me._blockCommonPassagePanel.ResumeLayout(False)
        Me._blockCommonPassagePanel.PerformLayout()
        Me._passageWidthGroupBox.ResumeLayout(False)
        Me._passageAntiFallGroupBox.ResumeLayout(False)
        Me._differenceLevelGroupBox.ResumeLayout(False)
        Me._blockElevatorPanel2.ResumeLayout(False)
        Me._blockElevatorPanel2.PerformLayout()
        Me._elevatorSpecGroupBox.ResumeLayout(False)
        Me._elevatorDifferenceLevelGroupBox.ResumeLayout(False)
        Me._blockCommonStairsPanel.ResumeLayout(False)
        Me._blockCommonStairsPanel.PerformLayout()
        Me._formGroupBox.ResumeLayout(False)
        Me._antiFallHandrailGroupBox.ResumeLayout(False)
        Me._slopeGroupBox.ResumeLayout(False)
        Me._riserGroupBox.ResumeLayout(False)
        Me._descriptionPanel.ResumeLayout(False)
        Me._descriptionPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
