Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BuildingFire
    Inherits BuildingWorkPageFormBase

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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._workAreaPanel = New System.Windows.Forms.Panel
        Me._blockNotOpeningPanel = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me._headerLabel3 = New System.Windows.Forms.Label
        Me._headerLabel2 = New System.Windows.Forms.Label
        Me._credentialMethodLabel = New System.Windows.Forms.Label
        Me._credentialNumberLabel = New System.Windows.Forms.Label
        Me._credentialNumberTextBox = New System.Windows.Forms.TextBox
        Me._credentialMethodCheckBox3 = New System.Windows.Forms.CheckBox
        Me._credentialMethodCheckBox2 = New System.Windows.Forms.CheckBox
        Me._credentialMethodCheckBox1 = New System.Windows.Forms.CheckBox
        Me._credentialCheckBox = New System.Windows.Forms.CheckBox
        Me._displayItemHeaderLabel2 = New System.Windows.Forms.Label
        Me._outerWallSpecGroupBox = New System.Windows.Forms.GroupBox
        Me._outerWallSpecCheckBox2 = New System.Windows.Forms.CheckBox
        Me._outerWallSpecCheckBox4 = New System.Windows.Forms.CheckBox
        Me.Label22 = New System.Windows.Forms.Label
        Me._outerWallSpecCheckBox3 = New System.Windows.Forms.CheckBox
        Me._outerWallSpecCheckBox1 = New System.Windows.Forms.CheckBox
        Me._outerWallRankGroupBox = New System.Windows.Forms.GroupBox
        Me._outerWallRankCheckBox4 = New System.Windows.Forms.CheckBox
        Me._outerWallRankCheckBox3 = New System.Windows.Forms.CheckBox
        Me._outerWallRankCheckBox2 = New System.Windows.Forms.CheckBox
        Me._outerWallRankCheckBox1 = New System.Windows.Forms.CheckBox
        Me._notApplicableCheckBox2 = New System.Windows.Forms.CheckBox
        Me._blockOpeningPanel = New System.Windows.Forms.Panel
        Me._headerLabel1 = New System.Windows.Forms.Label
        Me._openingSpecGroupBox = New System.Windows.Forms.GroupBox
        Me._openingSpecCheckBox3 = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me._openingSpecCheckBox2 = New System.Windows.Forms.CheckBox
        Me._openingSpecCheckBox1 = New System.Windows.Forms.CheckBox
        Me._openingRankGroupBox = New System.Windows.Forms.GroupBox
        Me._openingRankCheckBox3 = New System.Windows.Forms.CheckBox
        Me._openingRankCheckBox2 = New System.Windows.Forms.CheckBox
        Me._openingRankCheckBox1 = New System.Windows.Forms.CheckBox
        Me._displayItemHeaderLabel1 = New System.Windows.Forms.Label
        Me._notApplicableCheckBox1 = New System.Windows.Forms.CheckBox
        Me._descriptionPanel = New System.Windows.Forms.Panel
        Me._descriptionGroupBox2 = New System.Windows.Forms.GroupBox
        Me._descriptionCheckBox4 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox5 = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me._descriptionCheckBox7 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox6 = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me._descriptionTextBox4 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me._descriptionTextBox5 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me._descriptionTextBox6 = New System.Windows.Forms.TextBox
        Me._descriptionGroupBox1 = New System.Windows.Forms.GroupBox
        Me._descriptionCheckBox1 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox2 = New System.Windows.Forms.CheckBox
        Me._descriptionLabel3 = New System.Windows.Forms.Label
        Me._descriptionCheckBox3 = New System.Windows.Forms.CheckBox
        Me._descriptionTextBox1 = New System.Windows.Forms.TextBox
        Me._descriptionLabel2 = New System.Windows.Forms.Label
        Me._descriptionTextBox2 = New System.Windows.Forms.TextBox
        Me._descriptionTextBox3 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me._descriptionLabel1 = New System.Windows.Forms.Label
        Me._descriptionHeaderLabel = New System.Windows.Forms.Label
        Me._workAreaPanel.SuspendLayout()
        Me._blockNotOpeningPanel.SuspendLayout()
        Me._outerWallSpecGroupBox.SuspendLayout()
        Me._outerWallRankGroupBox.SuspendLayout()
        Me._blockOpeningPanel.SuspendLayout()
        Me._openingSpecGroupBox.SuspendLayout()
        Me._openingRankGroupBox.SuspendLayout()
        Me._descriptionPanel.SuspendLayout()
        Me._descriptionGroupBox2.SuspendLayout()
        Me._descriptionGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.AutoScroll = True
        Me._workAreaPanel.Controls.Add(Me._blockNotOpeningPanel)
        Me._workAreaPanel.Controls.Add(Me._blockOpeningPanel)
        Me._workAreaPanel.Location = New System.Drawing.Point(7, 7)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(640, 622)
        Me._workAreaPanel.TabIndex = 182
        '
        '_blockNotOpeningPanel
        '
        Me._blockNotOpeningPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockNotOpeningPanel.Controls.Add(Me.Label7)
        Me._blockNotOpeningPanel.Controls.Add(Me._headerLabel3)
        Me._blockNotOpeningPanel.Controls.Add(Me._headerLabel2)
        Me._blockNotOpeningPanel.Controls.Add(Me._credentialMethodLabel)
        Me._blockNotOpeningPanel.Controls.Add(Me._credentialNumberLabel)
        Me._blockNotOpeningPanel.Controls.Add(Me._credentialNumberTextBox)
        Me._blockNotOpeningPanel.Controls.Add(Me._credentialMethodCheckBox3)
        Me._blockNotOpeningPanel.Controls.Add(Me._credentialMethodCheckBox2)
        Me._blockNotOpeningPanel.Controls.Add(Me._credentialMethodCheckBox1)
        Me._blockNotOpeningPanel.Controls.Add(Me._credentialCheckBox)
        Me._blockNotOpeningPanel.Controls.Add(Me._displayItemHeaderLabel2)
        Me._blockNotOpeningPanel.Controls.Add(Me._outerWallSpecGroupBox)
        Me._blockNotOpeningPanel.Controls.Add(Me._outerWallRankGroupBox)
        Me._blockNotOpeningPanel.Controls.Add(Me._notApplicableCheckBox2)
        Me._blockNotOpeningPanel.Location = New System.Drawing.Point(0, 240)
        Me._blockNotOpeningPanel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._blockNotOpeningPanel.Name = "_blockNotOpeningPanel"
        Me._blockNotOpeningPanel.Size = New System.Drawing.Size(640, 372)
        Me._blockNotOpeningPanel.TabIndex = 183
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(26, 181)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(354, 12)
        Me.Label7.TabIndex = 241
        Me.Label7.Text = "※外壁及び軒裏で、耐火性能の低い側の設計内容をチェックしてください。"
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
        Me._headerLabel3.TabIndex = 240
        Me._headerLabel3.Text = "外壁・軒裏の構造 (耐火性能が最も低いもの)"
        '
        '_headerLabel2
        '
        Me._headerLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel2.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel2.Location = New System.Drawing.Point(13, 54)
        Me._headerLabel2.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel2.Name = "_headerLabel2"
        Me._headerLabel2.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel2.Size = New System.Drawing.Size(616, 18)
        Me._headerLabel2.TabIndex = 239
        Me._headerLabel2.Text = "認定書等"
        '
        '_credentialMethodLabel
        '
        Me._credentialMethodLabel.AutoSize = True
        Me._credentialMethodLabel.Location = New System.Drawing.Point(48, 105)
        Me._credentialMethodLabel.Name = "_credentialMethodLabel"
        Me._credentialMethodLabel.Size = New System.Drawing.Size(59, 12)
        Me._credentialMethodLabel.TabIndex = 238
        Me._credentialMethodLabel.Text = "認定方法："
        '
        '_credentialNumberLabel
        '
        Me._credentialNumberLabel.AutoSize = True
        Me._credentialNumberLabel.Location = New System.Drawing.Point(48, 129)
        Me._credentialNumberLabel.Name = "_credentialNumberLabel"
        Me._credentialNumberLabel.Size = New System.Drawing.Size(59, 12)
        Me._credentialNumberLabel.TabIndex = 237
        Me._credentialNumberLabel.Text = "認定番号："
        '
        '_credentialNumberTextBox
        '
        Me._credentialNumberTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._credentialNumberTextBox.Location = New System.Drawing.Point(113, 126)
        Me._credentialNumberTextBox.Name = "_credentialNumberTextBox"
        Me._credentialNumberTextBox.Size = New System.Drawing.Size(180, 19)
        Me._credentialNumberTextBox.TabIndex = 233
        '
        '_credentialMethodCheckBox3
        '
        Me._credentialMethodCheckBox3.AutoSize = True
        Me._credentialMethodCheckBox3.Location = New System.Drawing.Point(301, 104)
        Me._credentialMethodCheckBox3.Name = "_credentialMethodCheckBox3"
        Me._credentialMethodCheckBox3.Size = New System.Drawing.Size(120, 16)
        Me._credentialMethodCheckBox3.TabIndex = 232
        Me._credentialMethodCheckBox3.Text = "特別評価方法認定"
        Me._credentialMethodCheckBox3.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me._credentialMethodCheckBox3.UseVisualStyleBackColor = True
        '
        '_credentialMethodCheckBox2
        '
        Me._credentialMethodCheckBox2.AutoSize = True
        Me._credentialMethodCheckBox2.Location = New System.Drawing.Point(213, 104)
        Me._credentialMethodCheckBox2.Name = "_credentialMethodCheckBox2"
        Me._credentialMethodCheckBox2.Size = New System.Drawing.Size(72, 16)
        Me._credentialMethodCheckBox2.TabIndex = 231
        Me._credentialMethodCheckBox2.Text = "型式認定"
        Me._credentialMethodCheckBox2.UseVisualStyleBackColor = True
        '
        '_credentialMethodCheckBox1
        '
        Me._credentialMethodCheckBox1.AutoSize = True
        Me._credentialMethodCheckBox1.Location = New System.Drawing.Point(113, 104)
        Me._credentialMethodCheckBox1.Name = "_credentialMethodCheckBox1"
        Me._credentialMethodCheckBox1.Size = New System.Drawing.Size(84, 16)
        Me._credentialMethodCheckBox1.TabIndex = 230
        Me._credentialMethodCheckBox1.Text = "製造者認証"
        Me._credentialMethodCheckBox1.UseVisualStyleBackColor = True
        '
        '_credentialCheckBox
        '
        Me._credentialCheckBox.AutoSize = True
        Me._credentialCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._credentialCheckBox.Location = New System.Drawing.Point(26, 82)
        Me._credentialCheckBox.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._credentialCheckBox.Name = "_credentialCheckBox"
        Me._credentialCheckBox.Size = New System.Drawing.Size(154, 16)
        Me._credentialCheckBox.TabIndex = 229
        Me._credentialCheckBox.Text = "認定書等（品確法）の活用"
        Me._credentialCheckBox.UseVisualStyleBackColor = False
        '
        '_displayItemHeaderLabel2
        '
        Me._displayItemHeaderLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._displayItemHeaderLabel2.BackColor = System.Drawing.SystemColors.HotTrack
        Me._displayItemHeaderLabel2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._displayItemHeaderLabel2.Location = New System.Drawing.Point(0, 0)
        Me._displayItemHeaderLabel2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._displayItemHeaderLabel2.Name = "_displayItemHeaderLabel2"
        Me._displayItemHeaderLabel2.Padding = New System.Windows.Forms.Padding(3)
        Me._displayItemHeaderLabel2.Size = New System.Drawing.Size(640, 18)
        Me._displayItemHeaderLabel2.TabIndex = 210
        Me._displayItemHeaderLabel2.Text = "2-6 耐火等級 (延焼のおそれのある部分・開口部以外)"
        '
        '_outerWallSpecGroupBox
        '
        Me._outerWallSpecGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._outerWallSpecGroupBox.Controls.Add(Me._outerWallSpecCheckBox2)
        Me._outerWallSpecGroupBox.Controls.Add(Me._outerWallSpecCheckBox4)
        Me._outerWallSpecGroupBox.Controls.Add(Me.Label22)
        Me._outerWallSpecGroupBox.Controls.Add(Me._outerWallSpecCheckBox3)
        Me._outerWallSpecGroupBox.Controls.Add(Me._outerWallSpecCheckBox1)
        Me._outerWallSpecGroupBox.Location = New System.Drawing.Point(26, 255)
        Me._outerWallSpecGroupBox.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._outerWallSpecGroupBox.Name = "_outerWallSpecGroupBox"
        Me._outerWallSpecGroupBox.Size = New System.Drawing.Size(603, 107)
        Me._outerWallSpecGroupBox.TabIndex = 190
        Me._outerWallSpecGroupBox.TabStop = False
        Me._outerWallSpecGroupBox.Text = "外壁及び軒裏の構造等"
        '
        '_outerWallSpecCheckBox2
        '
        Me._outerWallSpecCheckBox2.AutoSize = True
        Me._outerWallSpecCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._outerWallSpecCheckBox2.Location = New System.Drawing.Point(163, 40)
        Me._outerWallSpecCheckBox2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._outerWallSpecCheckBox2.Name = "_outerWallSpecCheckBox2"
        Me._outerWallSpecCheckBox2.Size = New System.Drawing.Size(72, 16)
        Me._outerWallSpecCheckBox2.TabIndex = 195
        Me._outerWallSpecCheckBox2.Tag = "3"
        Me._outerWallSpecCheckBox2.Text = "45分以上"
        Me._outerWallSpecCheckBox2.UseVisualStyleBackColor = False
        '
        '_outerWallSpecCheckBox4
        '
        Me._outerWallSpecCheckBox4.AutoSize = True
        Me._outerWallSpecCheckBox4.BackColor = System.Drawing.SystemColors.Control
        Me._outerWallSpecCheckBox4.Location = New System.Drawing.Point(163, 84)
        Me._outerWallSpecCheckBox4.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._outerWallSpecCheckBox4.Name = "_outerWallSpecCheckBox4"
        Me._outerWallSpecCheckBox4.Size = New System.Drawing.Size(55, 16)
        Me._outerWallSpecCheckBox4.TabIndex = 194
        Me._outerWallSpecCheckBox4.Tag = "1"
        Me._outerWallSpecCheckBox4.Text = "その他"
        Me._outerWallSpecCheckBox4.UseVisualStyleBackColor = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(17, 19)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(139, 12)
        Me.Label22.TabIndex = 193
        Me.Label22.Text = "外壁及び軒裏の耐火時間："
        '
        '_outerWallSpecCheckBox3
        '
        Me._outerWallSpecCheckBox3.AutoSize = True
        Me._outerWallSpecCheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me._outerWallSpecCheckBox3.Location = New System.Drawing.Point(163, 62)
        Me._outerWallSpecCheckBox3.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._outerWallSpecCheckBox3.Name = "_outerWallSpecCheckBox3"
        Me._outerWallSpecCheckBox3.Size = New System.Drawing.Size(72, 16)
        Me._outerWallSpecCheckBox3.TabIndex = 192
        Me._outerWallSpecCheckBox3.Tag = "2"
        Me._outerWallSpecCheckBox3.Text = "20分以上"
        Me._outerWallSpecCheckBox3.UseVisualStyleBackColor = False
        '
        '_outerWallSpecCheckBox1
        '
        Me._outerWallSpecCheckBox1.AutoSize = True
        Me._outerWallSpecCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._outerWallSpecCheckBox1.Location = New System.Drawing.Point(163, 18)
        Me._outerWallSpecCheckBox1.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._outerWallSpecCheckBox1.Name = "_outerWallSpecCheckBox1"
        Me._outerWallSpecCheckBox1.Size = New System.Drawing.Size(72, 16)
        Me._outerWallSpecCheckBox1.TabIndex = 191
        Me._outerWallSpecCheckBox1.Tag = "4"
        Me._outerWallSpecCheckBox1.Text = "60分以上"
        Me._outerWallSpecCheckBox1.UseVisualStyleBackColor = False
        '
        '_outerWallRankGroupBox
        '
        Me._outerWallRankGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._outerWallRankGroupBox.Controls.Add(Me._outerWallRankCheckBox4)
        Me._outerWallRankGroupBox.Controls.Add(Me._outerWallRankCheckBox3)
        Me._outerWallRankGroupBox.Controls.Add(Me._outerWallRankCheckBox2)
        Me._outerWallRankGroupBox.Controls.Add(Me._outerWallRankCheckBox1)
        Me._outerWallRankGroupBox.Location = New System.Drawing.Point(26, 203)
        Me._outerWallRankGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 10, 3)
        Me._outerWallRankGroupBox.Name = "_outerWallRankGroupBox"
        Me._outerWallRankGroupBox.Size = New System.Drawing.Size(603, 44)
        Me._outerWallRankGroupBox.TabIndex = 180
        Me._outerWallRankGroupBox.TabStop = False
        Me._outerWallRankGroupBox.Text = "外壁及び軒裏の等級"
        '
        '_outerWallRankCheckBox4
        '
        Me._outerWallRankCheckBox4.AutoSize = True
        Me._outerWallRankCheckBox4.BackColor = System.Drawing.SystemColors.Control
        Me._outerWallRankCheckBox4.Location = New System.Drawing.Point(231, 18)
        Me._outerWallRankCheckBox4.Margin = New System.Windows.Forms.Padding(3, 13, 13, 3)
        Me._outerWallRankCheckBox4.Name = "_outerWallRankCheckBox4"
        Me._outerWallRankCheckBox4.Size = New System.Drawing.Size(56, 16)
        Me._outerWallRankCheckBox4.TabIndex = 99
        Me._outerWallRankCheckBox4.Tag = "1"
        Me._outerWallRankCheckBox4.Text = "等級１"
        Me._outerWallRankCheckBox4.UseVisualStyleBackColor = False
        '
        '_outerWallRankCheckBox3
        '
        Me._outerWallRankCheckBox3.AutoSize = True
        Me._outerWallRankCheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me._outerWallRankCheckBox3.Location = New System.Drawing.Point(159, 18)
        Me._outerWallRankCheckBox3.Margin = New System.Windows.Forms.Padding(3, 13, 13, 3)
        Me._outerWallRankCheckBox3.Name = "_outerWallRankCheckBox3"
        Me._outerWallRankCheckBox3.Size = New System.Drawing.Size(56, 16)
        Me._outerWallRankCheckBox3.TabIndex = 97
        Me._outerWallRankCheckBox3.Tag = "2"
        Me._outerWallRankCheckBox3.Text = "等級２"
        Me._outerWallRankCheckBox3.UseVisualStyleBackColor = False
        '
        '_outerWallRankCheckBox2
        '
        Me._outerWallRankCheckBox2.AutoSize = True
        Me._outerWallRankCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._outerWallRankCheckBox2.Location = New System.Drawing.Point(87, 18)
        Me._outerWallRankCheckBox2.Margin = New System.Windows.Forms.Padding(3, 13, 13, 3)
        Me._outerWallRankCheckBox2.Name = "_outerWallRankCheckBox2"
        Me._outerWallRankCheckBox2.Size = New System.Drawing.Size(56, 16)
        Me._outerWallRankCheckBox2.TabIndex = 96
        Me._outerWallRankCheckBox2.Tag = "3"
        Me._outerWallRankCheckBox2.Text = "等級３"
        Me._outerWallRankCheckBox2.UseVisualStyleBackColor = False
        '
        '_outerWallRankCheckBox1
        '
        Me._outerWallRankCheckBox1.AutoSize = True
        Me._outerWallRankCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._outerWallRankCheckBox1.Location = New System.Drawing.Point(15, 18)
        Me._outerWallRankCheckBox1.Margin = New System.Windows.Forms.Padding(13, 13, 13, 3)
        Me._outerWallRankCheckBox1.Name = "_outerWallRankCheckBox1"
        Me._outerWallRankCheckBox1.Size = New System.Drawing.Size(56, 16)
        Me._outerWallRankCheckBox1.TabIndex = 95
        Me._outerWallRankCheckBox1.Tag = "4"
        Me._outerWallRankCheckBox1.Text = "等級４"
        Me._outerWallRankCheckBox1.UseVisualStyleBackColor = False
        '
        '_notApplicableCheckBox2
        '
        Me._notApplicableCheckBox2.AutoSize = True
        Me._notApplicableCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._notApplicableCheckBox2.Location = New System.Drawing.Point(13, 28)
        Me._notApplicableCheckBox2.Margin = New System.Windows.Forms.Padding(13, 10, 13, 3)
        Me._notApplicableCheckBox2.Name = "_notApplicableCheckBox2"
        Me._notApplicableCheckBox2.Size = New System.Drawing.Size(67, 16)
        Me._notApplicableCheckBox2.TabIndex = 103
        Me._notApplicableCheckBox2.Text = "該当なし"
        Me._notApplicableCheckBox2.UseVisualStyleBackColor = False
        '
        '_blockOpeningPanel
        '
        Me._blockOpeningPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockOpeningPanel.Controls.Add(Me._headerLabel1)
        Me._blockOpeningPanel.Controls.Add(Me._openingSpecGroupBox)
        Me._blockOpeningPanel.Controls.Add(Me._openingRankGroupBox)
        Me._blockOpeningPanel.Controls.Add(Me._displayItemHeaderLabel1)
        Me._blockOpeningPanel.Controls.Add(Me._notApplicableCheckBox1)
        Me._blockOpeningPanel.Location = New System.Drawing.Point(0, 0)
        Me._blockOpeningPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockOpeningPanel.Name = "_blockOpeningPanel"
        Me._blockOpeningPanel.Size = New System.Drawing.Size(640, 230)
        Me._blockOpeningPanel.TabIndex = 182
        '
        '_headerLabel1
        '
        Me._headerLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel1.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel1.Location = New System.Drawing.Point(13, 114)
        Me._headerLabel1.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel1.Name = "_headerLabel1"
        Me._headerLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel1.Size = New System.Drawing.Size(616, 18)
        Me._headerLabel1.TabIndex = 240
        Me._headerLabel1.Text = "開口部の耐火性能 (耐火性能が最も低いもの)"
        '
        '_openingSpecGroupBox
        '
        Me._openingSpecGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._openingSpecGroupBox.Controls.Add(Me._openingSpecCheckBox3)
        Me._openingSpecGroupBox.Controls.Add(Me.Label5)
        Me._openingSpecGroupBox.Controls.Add(Me._openingSpecCheckBox2)
        Me._openingSpecGroupBox.Controls.Add(Me._openingSpecCheckBox1)
        Me._openingSpecGroupBox.Location = New System.Drawing.Point(26, 142)
        Me._openingSpecGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 10, 3)
        Me._openingSpecGroupBox.Name = "_openingSpecGroupBox"
        Me._openingSpecGroupBox.Size = New System.Drawing.Size(603, 86)
        Me._openingSpecGroupBox.TabIndex = 190
        Me._openingSpecGroupBox.TabStop = False
        Me._openingSpecGroupBox.Text = "防火設備の仕様等"
        '
        '_openingSpecCheckBox3
        '
        Me._openingSpecCheckBox3.AutoSize = True
        Me._openingSpecCheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me._openingSpecCheckBox3.Location = New System.Drawing.Point(163, 61)
        Me._openingSpecCheckBox3.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._openingSpecCheckBox3.Name = "_openingSpecCheckBox3"
        Me._openingSpecCheckBox3.Size = New System.Drawing.Size(55, 16)
        Me._openingSpecCheckBox3.TabIndex = 115
        Me._openingSpecCheckBox3.Tag = "1"
        Me._openingSpecCheckBox3.Text = "その他"
        Me._openingSpecCheckBox3.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(139, 12)
        Me.Label5.TabIndex = 114
        Me.Label5.Text = "外壁の開口部の耐火時間："
        '
        '_openingSpecCheckBox2
        '
        Me._openingSpecCheckBox2.AutoSize = True
        Me._openingSpecCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._openingSpecCheckBox2.Location = New System.Drawing.Point(163, 39)
        Me._openingSpecCheckBox2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._openingSpecCheckBox2.Name = "_openingSpecCheckBox2"
        Me._openingSpecCheckBox2.Size = New System.Drawing.Size(72, 16)
        Me._openingSpecCheckBox2.TabIndex = 113
        Me._openingSpecCheckBox2.Tag = "2"
        Me._openingSpecCheckBox2.Text = "20分以上"
        Me._openingSpecCheckBox2.UseVisualStyleBackColor = False
        '
        '_openingSpecCheckBox1
        '
        Me._openingSpecCheckBox1.AutoSize = True
        Me._openingSpecCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._openingSpecCheckBox1.Location = New System.Drawing.Point(163, 17)
        Me._openingSpecCheckBox1.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._openingSpecCheckBox1.Name = "_openingSpecCheckBox1"
        Me._openingSpecCheckBox1.Size = New System.Drawing.Size(72, 16)
        Me._openingSpecCheckBox1.TabIndex = 112
        Me._openingSpecCheckBox1.Tag = "3"
        Me._openingSpecCheckBox1.Text = "60分以上"
        Me._openingSpecCheckBox1.UseVisualStyleBackColor = False
        '
        '_openingRankGroupBox
        '
        Me._openingRankGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._openingRankGroupBox.Controls.Add(Me._openingRankCheckBox3)
        Me._openingRankGroupBox.Controls.Add(Me._openingRankCheckBox2)
        Me._openingRankGroupBox.Controls.Add(Me._openingRankCheckBox1)
        Me._openingRankGroupBox.Location = New System.Drawing.Point(13, 57)
        Me._openingRankGroupBox.Margin = New System.Windows.Forms.Padding(13, 10, 10, 3)
        Me._openingRankGroupBox.Name = "_openingRankGroupBox"
        Me._openingRankGroupBox.Size = New System.Drawing.Size(616, 44)
        Me._openingRankGroupBox.TabIndex = 188
        Me._openingRankGroupBox.TabStop = False
        Me._openingRankGroupBox.Text = "等級"
        '
        '_openingRankCheckBox3
        '
        Me._openingRankCheckBox3.AutoSize = True
        Me._openingRankCheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me._openingRankCheckBox3.Location = New System.Drawing.Point(159, 18)
        Me._openingRankCheckBox3.Margin = New System.Windows.Forms.Padding(3, 13, 13, 3)
        Me._openingRankCheckBox3.Name = "_openingRankCheckBox3"
        Me._openingRankCheckBox3.Size = New System.Drawing.Size(56, 16)
        Me._openingRankCheckBox3.TabIndex = 116
        Me._openingRankCheckBox3.Tag = "1"
        Me._openingRankCheckBox3.Text = "等級１"
        Me._openingRankCheckBox3.UseVisualStyleBackColor = False
        '
        '_openingRankCheckBox2
        '
        Me._openingRankCheckBox2.AutoSize = True
        Me._openingRankCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._openingRankCheckBox2.Location = New System.Drawing.Point(87, 18)
        Me._openingRankCheckBox2.Margin = New System.Windows.Forms.Padding(3, 13, 13, 3)
        Me._openingRankCheckBox2.Name = "_openingRankCheckBox2"
        Me._openingRankCheckBox2.Size = New System.Drawing.Size(56, 16)
        Me._openingRankCheckBox2.TabIndex = 114
        Me._openingRankCheckBox2.Tag = "2"
        Me._openingRankCheckBox2.Text = "等級２"
        Me._openingRankCheckBox2.UseVisualStyleBackColor = False
        '
        '_openingRankCheckBox1
        '
        Me._openingRankCheckBox1.AutoSize = True
        Me._openingRankCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._openingRankCheckBox1.Location = New System.Drawing.Point(15, 18)
        Me._openingRankCheckBox1.Margin = New System.Windows.Forms.Padding(3, 13, 13, 3)
        Me._openingRankCheckBox1.Name = "_openingRankCheckBox1"
        Me._openingRankCheckBox1.Size = New System.Drawing.Size(56, 16)
        Me._openingRankCheckBox1.TabIndex = 113
        Me._openingRankCheckBox1.Tag = "3"
        Me._openingRankCheckBox1.Text = "等級３"
        Me._openingRankCheckBox1.UseVisualStyleBackColor = False
        '
        '_displayItemHeaderLabel1
        '
        Me._displayItemHeaderLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._displayItemHeaderLabel1.BackColor = System.Drawing.SystemColors.HotTrack
        Me._displayItemHeaderLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._displayItemHeaderLabel1.Location = New System.Drawing.Point(0, 0)
        Me._displayItemHeaderLabel1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._displayItemHeaderLabel1.Name = "_displayItemHeaderLabel1"
        Me._displayItemHeaderLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._displayItemHeaderLabel1.Size = New System.Drawing.Size(640, 18)
        Me._displayItemHeaderLabel1.TabIndex = 187
        Me._displayItemHeaderLabel1.Text = "2-5 耐火等級 (延焼のおそれのある部分・開口部)"
        '
        '_notApplicableCheckBox1
        '
        Me._notApplicableCheckBox1.AutoSize = True
        Me._notApplicableCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._notApplicableCheckBox1.Location = New System.Drawing.Point(13, 28)
        Me._notApplicableCheckBox1.Margin = New System.Windows.Forms.Padding(13, 10, 13, 3)
        Me._notApplicableCheckBox1.Name = "_notApplicableCheckBox1"
        Me._notApplicableCheckBox1.Size = New System.Drawing.Size(67, 16)
        Me._notApplicableCheckBox1.TabIndex = 103
        Me._notApplicableCheckBox1.Text = "該当なし"
        Me._notApplicableCheckBox1.UseVisualStyleBackColor = False
        '
        '_descriptionPanel
        '
        Me._descriptionPanel.Controls.Add(Me._descriptionGroupBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionGroupBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionHeaderLabel)
        Me._descriptionPanel.Location = New System.Drawing.Point(650, 7)
        Me._descriptionPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._descriptionPanel.Name = "_descriptionPanel"
        Me._descriptionPanel.Size = New System.Drawing.Size(201, 338)
        Me._descriptionPanel.TabIndex = 183
        '
        '_descriptionGroupBox2
        '
        Me._descriptionGroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._descriptionGroupBox2.Controls.Add(Me._descriptionCheckBox4)
        Me._descriptionGroupBox2.Controls.Add(Me._descriptionCheckBox5)
        Me._descriptionGroupBox2.Controls.Add(Me.Label4)
        Me._descriptionGroupBox2.Controls.Add(Me._descriptionCheckBox7)
        Me._descriptionGroupBox2.Controls.Add(Me._descriptionCheckBox6)
        Me._descriptionGroupBox2.Controls.Add(Me.Label3)
        Me._descriptionGroupBox2.Controls.Add(Me._descriptionTextBox4)
        Me._descriptionGroupBox2.Controls.Add(Me.Label2)
        Me._descriptionGroupBox2.Controls.Add(Me._descriptionTextBox5)
        Me._descriptionGroupBox2.Controls.Add(Me.Label1)
        Me._descriptionGroupBox2.Controls.Add(Me._descriptionTextBox6)
        Me._descriptionGroupBox2.Location = New System.Drawing.Point(3, 184)
        Me._descriptionGroupBox2.Name = "_descriptionGroupBox2"
        Me._descriptionGroupBox2.Size = New System.Drawing.Size(195, 144)
        Me._descriptionGroupBox2.TabIndex = 81
        Me._descriptionGroupBox2.TabStop = False
        Me._descriptionGroupBox2.Text = "開口部以外"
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
        Me._descriptionCheckBox5.Text = "平面図"
        Me._descriptionCheckBox5.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(60, 117)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 12)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "3."
        '
        '_descriptionCheckBox7
        '
        Me._descriptionCheckBox7.AutoSize = True
        Me._descriptionCheckBox7.Location = New System.Drawing.Point(90, 42)
        Me._descriptionCheckBox7.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox7.Name = "_descriptionCheckBox7"
        Me._descriptionCheckBox7.Size = New System.Drawing.Size(104, 16)
        Me._descriptionCheckBox7.TabIndex = 3
        Me._descriptionCheckBox7.Text = "認定書(基準法)"
        Me._descriptionCheckBox7.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox6
        '
        Me._descriptionCheckBox6.AutoSize = True
        Me._descriptionCheckBox6.Location = New System.Drawing.Point(15, 42)
        Me._descriptionCheckBox6.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox6.Name = "_descriptionCheckBox6"
        Me._descriptionCheckBox6.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox6.TabIndex = 2
        Me._descriptionCheckBox6.Text = "矩計図"
        Me._descriptionCheckBox6.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(60, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 12)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "2."
        '
        '_descriptionTextBox4
        '
        Me._descriptionTextBox4.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox4.Location = New System.Drawing.Point(76, 64)
        Me._descriptionTextBox4.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox4.Name = "_descriptionTextBox4"
        Me._descriptionTextBox4.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox4.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(60, 67)
        Me.Label2.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "1."
        '
        '_descriptionTextBox5
        '
        Me._descriptionTextBox5.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox5.Location = New System.Drawing.Point(76, 89)
        Me._descriptionTextBox5.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox5.Name = "_descriptionTextBox5"
        Me._descriptionTextBox5.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox5.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 67)
        Me.Label1.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "その他"
        '
        '_descriptionTextBox6
        '
        Me._descriptionTextBox6.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox6.Location = New System.Drawing.Point(76, 114)
        Me._descriptionTextBox6.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox6.Name = "_descriptionTextBox6"
        Me._descriptionTextBox6.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox6.TabIndex = 10
        '
        '_descriptionGroupBox1
        '
        Me._descriptionGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._descriptionGroupBox1.Controls.Add(Me._descriptionCheckBox1)
        Me._descriptionGroupBox1.Controls.Add(Me._descriptionCheckBox2)
        Me._descriptionGroupBox1.Controls.Add(Me._descriptionLabel3)
        Me._descriptionGroupBox1.Controls.Add(Me._descriptionCheckBox3)
        Me._descriptionGroupBox1.Controls.Add(Me._descriptionTextBox1)
        Me._descriptionGroupBox1.Controls.Add(Me._descriptionLabel2)
        Me._descriptionGroupBox1.Controls.Add(Me._descriptionTextBox2)
        Me._descriptionGroupBox1.Controls.Add(Me._descriptionTextBox3)
        Me._descriptionGroupBox1.Controls.Add(Me.Label6)
        Me._descriptionGroupBox1.Controls.Add(Me._descriptionLabel1)
        Me._descriptionGroupBox1.Location = New System.Drawing.Point(3, 34)
        Me._descriptionGroupBox1.Name = "_descriptionGroupBox1"
        Me._descriptionGroupBox1.Size = New System.Drawing.Size(195, 144)
        Me._descriptionGroupBox1.TabIndex = 80
        Me._descriptionGroupBox1.TabStop = False
        Me._descriptionGroupBox1.Text = "開口部"
        '
        '_descriptionCheckBox1
        '
        Me._descriptionCheckBox1.AutoSize = True
        Me._descriptionCheckBox1.Location = New System.Drawing.Point(15, 20)
        Me._descriptionCheckBox1.Margin = New System.Windows.Forms.Padding(12, 5, 3, 3)
        Me._descriptionCheckBox1.Name = "_descriptionCheckBox1"
        Me._descriptionCheckBox1.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox1.TabIndex = 0
        Me._descriptionCheckBox1.Text = "仕様書"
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
        Me._descriptionCheckBox2.Text = "平面図"
        Me._descriptionCheckBox2.UseVisualStyleBackColor = True
        '
        '_descriptionLabel3
        '
        Me._descriptionLabel3.AutoSize = True
        Me._descriptionLabel3.Location = New System.Drawing.Point(60, 116)
        Me._descriptionLabel3.Name = "_descriptionLabel3"
        Me._descriptionLabel3.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel3.TabIndex = 8
        Me._descriptionLabel3.Text = "3."
        '
        '_descriptionCheckBox3
        '
        Me._descriptionCheckBox3.AutoSize = True
        Me._descriptionCheckBox3.Location = New System.Drawing.Point(15, 41)
        Me._descriptionCheckBox3.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox3.Name = "_descriptionCheckBox3"
        Me._descriptionCheckBox3.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox3.TabIndex = 2
        Me._descriptionCheckBox3.Text = "建具表"
        Me._descriptionCheckBox3.UseVisualStyleBackColor = True
        '
        '_descriptionTextBox1
        '
        Me._descriptionTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox1.Location = New System.Drawing.Point(76, 63)
        Me._descriptionTextBox1.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox1.Name = "_descriptionTextBox1"
        Me._descriptionTextBox1.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox1.TabIndex = 5
        '
        '_descriptionLabel2
        '
        Me._descriptionLabel2.AutoSize = True
        Me._descriptionLabel2.Location = New System.Drawing.Point(60, 91)
        Me._descriptionLabel2.Name = "_descriptionLabel2"
        Me._descriptionLabel2.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel2.TabIndex = 6
        Me._descriptionLabel2.Text = "2."
        '
        '_descriptionTextBox2
        '
        Me._descriptionTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox2.Location = New System.Drawing.Point(76, 88)
        Me._descriptionTextBox2.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox2.Name = "_descriptionTextBox2"
        Me._descriptionTextBox2.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox2.TabIndex = 7
        '
        '_descriptionTextBox3
        '
        Me._descriptionTextBox3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox3.Location = New System.Drawing.Point(76, 113)
        Me._descriptionTextBox3.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox3.Name = "_descriptionTextBox3"
        Me._descriptionTextBox3.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox3.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(60, 66)
        Me.Label6.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 12)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "1."
        '
        '_descriptionLabel1
        '
        Me._descriptionLabel1.AutoSize = True
        Me._descriptionLabel1.Location = New System.Drawing.Point(9, 66)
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
        Me._descriptionHeaderLabel.BackColor = System.Drawing.SystemColors.Highlight
        Me._descriptionHeaderLabel.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._descriptionHeaderLabel.Location = New System.Drawing.Point(0, 10)
        Me._descriptionHeaderLabel.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._descriptionHeaderLabel.Name = "_descriptionHeaderLabel"
        Me._descriptionHeaderLabel.Padding = New System.Windows.Forms.Padding(3)
        Me._descriptionHeaderLabel.Size = New System.Drawing.Size(201, 18)
        Me._descriptionHeaderLabel.TabIndex = 69
        Me._descriptionHeaderLabel.Text = "記載図書"
        '
        'BuildingFire
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(906, 658)
        Me.Controls.Add(Me._descriptionPanel)
        Me.Controls.Add(Me._workAreaPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "BuildingFire"
        Me.Text = "BuildingFire"
        Me._workAreaPanel.ResumeLayout(False)
        Me._blockNotOpeningPanel.ResumeLayout(False)
        Me._blockNotOpeningPanel.PerformLayout()
        Me._outerWallSpecGroupBox.ResumeLayout(False)
        Me._outerWallSpecGroupBox.PerformLayout()
        Me._outerWallRankGroupBox.ResumeLayout(False)
        Me._outerWallRankGroupBox.PerformLayout()
        Me._blockOpeningPanel.ResumeLayout(False)
        Me._blockOpeningPanel.PerformLayout()
        Me._openingSpecGroupBox.ResumeLayout(False)
        Me._openingSpecGroupBox.PerformLayout()
        Me._openingRankGroupBox.ResumeLayout(False)
        Me._openingRankGroupBox.PerformLayout()
        Me._descriptionPanel.ResumeLayout(False)
        Me._descriptionGroupBox2.ResumeLayout(False)
        Me._descriptionGroupBox2.PerformLayout()
        Me._descriptionGroupBox1.ResumeLayout(False)
        Me._descriptionGroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
    Friend WithEvents _blockNotOpeningPanel As System.Windows.Forms.Panel
    Friend WithEvents _outerWallSpecGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _outerWallSpecCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _outerWallSpecCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _outerWallSpecCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _outerWallSpecCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _outerWallRankGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _outerWallRankCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _outerWallRankCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _outerWallRankCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _notApplicableCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _blockOpeningPanel As System.Windows.Forms.Panel
    Friend WithEvents _notApplicableCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _displayItemHeaderLabel2 As System.Windows.Forms.Label
    Friend WithEvents _displayItemHeaderLabel1 As System.Windows.Forms.Label
    Friend WithEvents _openingSpecGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _openingSpecCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents _openingSpecCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _openingSpecCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _openingRankGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _openingRankCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _openingRankCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _openingRankCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _outerWallRankCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _credentialMethodLabel As System.Windows.Forms.Label
    Friend WithEvents _credentialNumberLabel As System.Windows.Forms.Label
    Friend WithEvents _credentialNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _credentialMethodCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _credentialMethodCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _credentialMethodCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _credentialCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel2 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel1 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel3 As System.Windows.Forms.Label
    Friend WithEvents _descriptionPanel As System.Windows.Forms.Panel
    Friend WithEvents _descriptionGroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents _descriptionCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents _descriptionCheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionGroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents _descriptionCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionLabel3 As System.Windows.Forms.Label
    Friend WithEvents _descriptionCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionTextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents _descriptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents _descriptionHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
End Namespace
