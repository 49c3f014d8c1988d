Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LongTermEcoThermal
    Inherits ZALLALOR.LongTermWorkPageFormBase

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
        Me._blockHeatBridgePanel = New System.Windows.Forms.Panel
        Me._heatBridgeGroupBox = New System.Windows.Forms.GroupBox
        Me._heatBridgeCheckBox5 = New System.Windows.Forms.CheckBox
        Me._heatBridgeCheckBox4 = New System.Windows.Forms.CheckBox
        Me._multiSelectableLabel3 = New System.Windows.Forms.Label
        Me._heatBridgeTextBox = New System.Windows.Forms.TextBox
        Me._heatBridgeLabel = New System.Windows.Forms.Label
        Me._heatBridgeCheckBox3 = New System.Windows.Forms.CheckBox
        Me._heatBridgeCheckBox2 = New System.Windows.Forms.CheckBox
        Me._heatBridgeCheckBox1 = New System.Windows.Forms.CheckBox
        Me._headerLabel4 = New System.Windows.Forms.Label
        Me._blockVapourBarrierPanel = New System.Windows.Forms.Panel
        Me._vapourBarrierGroupBox = New System.Windows.Forms.GroupBox
        Me._vapourBarrierCheckBox5 = New System.Windows.Forms.CheckBox
        Me._vapourBarrierCheckBox4 = New System.Windows.Forms.CheckBox
        Me._multiSelectableLabel = New System.Windows.Forms.Label
        Me._vapourBarrierTextBox = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me._vapourBarrierCheckBox3 = New System.Windows.Forms.CheckBox
        Me._vapourBarrierCheckBox2 = New System.Windows.Forms.CheckBox
        Me._vapourBarrierCheckBox1 = New System.Windows.Forms.CheckBox
        Me._blockHeatInsulatorPanel = New System.Windows.Forms.Panel
        Me._heatInsulatorCheckBox = New System.Windows.Forms.CheckBox
        Me._heatInsulatorLabel = New System.Windows.Forms.Label
        Me._blockAeratedZonePanel = New System.Windows.Forms.Panel
        Me._aeratedZoneGroupBox = New System.Windows.Forms.GroupBox
        Me._aeratedZoneCheckBox5 = New System.Windows.Forms.CheckBox
        Me._multiSelectableLabel2 = New System.Windows.Forms.Label
        Me._aeratedZoneCheckBox4 = New System.Windows.Forms.CheckBox
        Me._aeratedZoneTextBox = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me._aeratedZoneCheckBox3 = New System.Windows.Forms.CheckBox
        Me._aeratedZoneCheckBox2 = New System.Windows.Forms.CheckBox
        Me._aeratedZoneCheckBox1 = New System.Windows.Forms.CheckBox
        Me._blockCondensationPanel = New System.Windows.Forms.Panel
        Me._headerLabel3 = New System.Windows.Forms.Label
        Me._fiberHeatInsulatorCheckBox = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me._blockCredentialPanel = New System.Windows.Forms.Panel
        Me._credentialNumberTextBox = New System.Windows.Forms.TextBox
        Me._headerLabel1 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me._licenseTitleLabel = New System.Windows.Forms.Label
        Me._credentialPartCheckBox = New System.Windows.Forms.CheckBox
        Me._credentialCheckBox = New System.Windows.Forms.CheckBox
        Me._licenseCheckBox = New System.Windows.Forms.CheckBox
        Me._credentialMethodCheckBox3 = New System.Windows.Forms.CheckBox
        Me._credentialMethodCheckBox2 = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me._credentialMethodCheckBox1 = New System.Windows.Forms.CheckBox
        Me._blockNewStandardPanel = New System.Windows.Forms.Panel
        Me._headerLabel2 = New System.Windows.Forms.Label
        Me._newStandardCheckBox1 = New System.Windows.Forms.CheckBox
        Me._newStandardCheckBox3 = New System.Windows.Forms.CheckBox
        Me._blockNewStandard1stPanel = New System.Windows.Forms.Panel
        Me._blockNewStandard1stGroupBox = New System.Windows.Forms.GroupBox
        Me._newStandardηACheckBox = New System.Windows.Forms.CheckBox
        Me._newStandardUACheckBox = New System.Windows.Forms.CheckBox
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
        Me._displayItemHeaderLabel1 = New System.Windows.Forms.Label
        Me._descriptionPanel = New System.Windows.Forms.Panel
        Me._descriptionCheckBox8 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox7 = New System.Windows.Forms.CheckBox
        Me._descriptionHeaderLabel = New System.Windows.Forms.Label
        Me._descriptionCheckBox5 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox6 = New System.Windows.Forms.CheckBox
        Me._descriptionTextBox1 = New System.Windows.Forms.TextBox
        Me._descriptionLabel1 = New System.Windows.Forms.Label
        Me._descriptionLabel2 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me._descriptionTextBox2 = New System.Windows.Forms.TextBox
        Me._descriptionCheckBox3 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox4 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox1 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox2 = New System.Windows.Forms.CheckBox
        Me._workAreaPanel.SuspendLayout()
        Me._blockHeatBridgePanel.SuspendLayout()
        Me._heatBridgeGroupBox.SuspendLayout()
        Me._blockVapourBarrierPanel.SuspendLayout()
        Me._vapourBarrierGroupBox.SuspendLayout()
        Me._blockHeatInsulatorPanel.SuspendLayout()
        Me._blockAeratedZonePanel.SuspendLayout()
        Me._aeratedZoneGroupBox.SuspendLayout()
        Me._blockCondensationPanel.SuspendLayout()
        Me._blockCredentialPanel.SuspendLayout()
        Me._blockNewStandardPanel.SuspendLayout()
        Me._blockNewStandard1stPanel.SuspendLayout()
        Me._blockNewStandard1stGroupBox.SuspendLayout()
        Me._blockAreaPanel.SuspendLayout()
        Me._areaGroupBox.SuspendLayout()
        Me._descriptionPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.AutoScroll = True
        Me._workAreaPanel.Controls.Add(Me._blockHeatBridgePanel)
        Me._workAreaPanel.Controls.Add(Me._blockVapourBarrierPanel)
        Me._workAreaPanel.Controls.Add(Me._blockHeatInsulatorPanel)
        Me._workAreaPanel.Controls.Add(Me._blockAeratedZonePanel)
        Me._workAreaPanel.Controls.Add(Me._blockCondensationPanel)
        Me._workAreaPanel.Controls.Add(Me._blockCredentialPanel)
        Me._workAreaPanel.Controls.Add(Me._blockNewStandardPanel)
        Me._workAreaPanel.Controls.Add(Me._blockNewStandard1stPanel)
        Me._workAreaPanel.Controls.Add(Me._blockAreaPanel)
        Me._workAreaPanel.Controls.Add(Me._displayItemHeaderLabel1)
        Me._workAreaPanel.Location = New System.Drawing.Point(7, 7)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(697, 931)
        Me._workAreaPanel.TabIndex = 0
        '
        '_blockHeatBridgePanel
        '
        Me._blockHeatBridgePanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockHeatBridgePanel.Controls.Add(Me._heatBridgeGroupBox)
        Me._blockHeatBridgePanel.Controls.Add(Me._headerLabel4)
        Me._blockHeatBridgePanel.Location = New System.Drawing.Point(0, 768)
        Me._blockHeatBridgePanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockHeatBridgePanel.Name = "_blockHeatBridgePanel"
        Me._blockHeatBridgePanel.Size = New System.Drawing.Size(697, 163)
        Me._blockHeatBridgePanel.TabIndex = 12
        '
        '_heatBridgeGroupBox
        '
        Me._heatBridgeGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._heatBridgeGroupBox.Controls.Add(Me._heatBridgeCheckBox5)
        Me._heatBridgeGroupBox.Controls.Add(Me._heatBridgeCheckBox4)
        Me._heatBridgeGroupBox.Controls.Add(Me._multiSelectableLabel3)
        Me._heatBridgeGroupBox.Controls.Add(Me._heatBridgeTextBox)
        Me._heatBridgeGroupBox.Controls.Add(Me._heatBridgeLabel)
        Me._heatBridgeGroupBox.Controls.Add(Me._heatBridgeCheckBox3)
        Me._heatBridgeGroupBox.Controls.Add(Me._heatBridgeCheckBox2)
        Me._heatBridgeGroupBox.Controls.Add(Me._heatBridgeCheckBox1)
        Me._heatBridgeGroupBox.Location = New System.Drawing.Point(26, 38)
        Me._heatBridgeGroupBox.Margin = New System.Windows.Forms.Padding(26, 0, 3, 0)
        Me._heatBridgeGroupBox.Name = "_heatBridgeGroupBox"
        Me._heatBridgeGroupBox.Size = New System.Drawing.Size(660, 116)
        Me._heatBridgeGroupBox.TabIndex = 1
        Me._heatBridgeGroupBox.TabStop = False
        Me._heatBridgeGroupBox.Text = "熱橋部対策"
        '
        '_heatBridgeCheckBox5
        '
        Me._heatBridgeCheckBox5.AutoSize = True
        Me._heatBridgeCheckBox5.Location = New System.Drawing.Point(260, 65)
        Me._heatBridgeCheckBox5.Name = "_heatBridgeCheckBox5"
        Me._heatBridgeCheckBox5.Size = New System.Drawing.Size(48, 16)
        Me._heatBridgeCheckBox5.TabIndex = 5
        Me._heatBridgeCheckBox5.Text = "特認"
        Me._heatBridgeCheckBox5.UseVisualStyleBackColor = True
        '
        '_heatBridgeCheckBox4
        '
        Me._heatBridgeCheckBox4.AutoSize = True
        Me._heatBridgeCheckBox4.Location = New System.Drawing.Point(185, 65)
        Me._heatBridgeCheckBox4.Name = "_heatBridgeCheckBox4"
        Me._heatBridgeCheckBox4.Size = New System.Drawing.Size(72, 16)
        Me._heatBridgeCheckBox4.TabIndex = 4
        Me._heatBridgeCheckBox4.Text = "型式認定"
        Me._heatBridgeCheckBox4.UseVisualStyleBackColor = True
        '
        '_multiSelectableLabel3
        '
        Me._multiSelectableLabel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._multiSelectableLabel3.BackColor = System.Drawing.Color.Green
        Me._multiSelectableLabel3.ForeColor = System.Drawing.Color.White
        Me._multiSelectableLabel3.Location = New System.Drawing.Point(585, 0)
        Me._multiSelectableLabel3.Name = "_multiSelectableLabel3"
        Me._multiSelectableLabel3.Size = New System.Drawing.Size(69, 16)
        Me._multiSelectableLabel3.TabIndex = 0
        Me._multiSelectableLabel3.Text = "複数選択可"
        Me._multiSelectableLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_heatBridgeTextBox
        '
        Me._heatBridgeTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._heatBridgeTextBox.Location = New System.Drawing.Point(100, 84)
        Me._heatBridgeTextBox.MaxLength = 30
        Me._heatBridgeTextBox.Name = "_heatBridgeTextBox"
        Me._heatBridgeTextBox.Size = New System.Drawing.Size(160, 19)
        Me._heatBridgeTextBox.TabIndex = 7
        '
        '_heatBridgeLabel
        '
        Me._heatBridgeLabel.AutoSize = True
        Me._heatBridgeLabel.Location = New System.Drawing.Point(35, 87)
        Me._heatBridgeLabel.Name = "_heatBridgeLabel"
        Me._heatBridgeLabel.Size = New System.Drawing.Size(59, 12)
        Me._heatBridgeLabel.TabIndex = 6
        Me._heatBridgeLabel.Text = "認定番号："
        '
        '_heatBridgeCheckBox3
        '
        Me._heatBridgeCheckBox3.AutoSize = True
        Me._heatBridgeCheckBox3.Location = New System.Drawing.Point(18, 62)
        Me._heatBridgeCheckBox3.Name = "_heatBridgeCheckBox3"
        Me._heatBridgeCheckBox3.Size = New System.Drawing.Size(86, 16)
        Me._heatBridgeCheckBox3.TabIndex = 3
        Me._heatBridgeCheckBox3.Text = "項目3(排他)"
        Me._heatBridgeCheckBox3.UseVisualStyleBackColor = True
        '
        '_heatBridgeCheckBox2
        '
        Me._heatBridgeCheckBox2.AutoSize = True
        Me._heatBridgeCheckBox2.Location = New System.Drawing.Point(18, 40)
        Me._heatBridgeCheckBox2.Name = "_heatBridgeCheckBox2"
        Me._heatBridgeCheckBox2.Size = New System.Drawing.Size(86, 16)
        Me._heatBridgeCheckBox2.TabIndex = 2
        Me._heatBridgeCheckBox2.Text = "項目2(排他)"
        Me._heatBridgeCheckBox2.UseVisualStyleBackColor = True
        '
        '_heatBridgeCheckBox1
        '
        Me._heatBridgeCheckBox1.AutoSize = True
        Me._heatBridgeCheckBox1.Location = New System.Drawing.Point(18, 18)
        Me._heatBridgeCheckBox1.Name = "_heatBridgeCheckBox1"
        Me._heatBridgeCheckBox1.Size = New System.Drawing.Size(86, 16)
        Me._heatBridgeCheckBox1.TabIndex = 1
        Me._heatBridgeCheckBox1.Text = "項目1(排他)"
        Me._heatBridgeCheckBox1.UseVisualStyleBackColor = True
        '
        '_headerLabel4
        '
        Me._headerLabel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel4.Location = New System.Drawing.Point(13, 10)
        Me._headerLabel4.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel4.Name = "_headerLabel4"
        Me._headerLabel4.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel4.Size = New System.Drawing.Size(673, 18)
        Me._headerLabel4.TabIndex = 0
        Me._headerLabel4.Text = "熱橋部対策"
        '
        '_blockVapourBarrierPanel
        '
        Me._blockVapourBarrierPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockVapourBarrierPanel.Controls.Add(Me._vapourBarrierGroupBox)
        Me._blockVapourBarrierPanel.Location = New System.Drawing.Point(0, 600)
        Me._blockVapourBarrierPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockVapourBarrierPanel.Name = "_blockVapourBarrierPanel"
        Me._blockVapourBarrierPanel.Size = New System.Drawing.Size(697, 128)
        Me._blockVapourBarrierPanel.TabIndex = 10
        '
        '_vapourBarrierGroupBox
        '
        Me._vapourBarrierGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._vapourBarrierGroupBox.Controls.Add(Me._vapourBarrierCheckBox5)
        Me._vapourBarrierGroupBox.Controls.Add(Me._vapourBarrierCheckBox4)
        Me._vapourBarrierGroupBox.Controls.Add(Me._multiSelectableLabel)
        Me._vapourBarrierGroupBox.Controls.Add(Me._vapourBarrierTextBox)
        Me._vapourBarrierGroupBox.Controls.Add(Me.Label1)
        Me._vapourBarrierGroupBox.Controls.Add(Me._vapourBarrierCheckBox3)
        Me._vapourBarrierGroupBox.Controls.Add(Me._vapourBarrierCheckBox2)
        Me._vapourBarrierGroupBox.Controls.Add(Me._vapourBarrierCheckBox1)
        Me._vapourBarrierGroupBox.Location = New System.Drawing.Point(26, 10)
        Me._vapourBarrierGroupBox.Margin = New System.Windows.Forms.Padding(26, 0, 3, 0)
        Me._vapourBarrierGroupBox.Name = "_vapourBarrierGroupBox"
        Me._vapourBarrierGroupBox.Size = New System.Drawing.Size(660, 116)
        Me._vapourBarrierGroupBox.TabIndex = 0
        Me._vapourBarrierGroupBox.TabStop = False
        Me._vapourBarrierGroupBox.Text = "防湿層の設置"
        '
        '_vapourBarrierCheckBox5
        '
        Me._vapourBarrierCheckBox5.AutoSize = True
        Me._vapourBarrierCheckBox5.Location = New System.Drawing.Point(259, 64)
        Me._vapourBarrierCheckBox5.Name = "_vapourBarrierCheckBox5"
        Me._vapourBarrierCheckBox5.Size = New System.Drawing.Size(48, 16)
        Me._vapourBarrierCheckBox5.TabIndex = 5
        Me._vapourBarrierCheckBox5.Text = "特認"
        Me._vapourBarrierCheckBox5.UseVisualStyleBackColor = True
        '
        '_vapourBarrierCheckBox4
        '
        Me._vapourBarrierCheckBox4.AutoSize = True
        Me._vapourBarrierCheckBox4.Location = New System.Drawing.Point(184, 64)
        Me._vapourBarrierCheckBox4.Name = "_vapourBarrierCheckBox4"
        Me._vapourBarrierCheckBox4.Size = New System.Drawing.Size(72, 16)
        Me._vapourBarrierCheckBox4.TabIndex = 4
        Me._vapourBarrierCheckBox4.Text = "型式認定"
        Me._vapourBarrierCheckBox4.UseVisualStyleBackColor = True
        '
        '_multiSelectableLabel
        '
        Me._multiSelectableLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._multiSelectableLabel.BackColor = System.Drawing.Color.Green
        Me._multiSelectableLabel.ForeColor = System.Drawing.Color.White
        Me._multiSelectableLabel.Location = New System.Drawing.Point(585, 0)
        Me._multiSelectableLabel.Name = "_multiSelectableLabel"
        Me._multiSelectableLabel.Size = New System.Drawing.Size(69, 16)
        Me._multiSelectableLabel.TabIndex = 0
        Me._multiSelectableLabel.Text = "複数選択可"
        Me._multiSelectableLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_vapourBarrierTextBox
        '
        Me._vapourBarrierTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._vapourBarrierTextBox.Location = New System.Drawing.Point(100, 84)
        Me._vapourBarrierTextBox.MaxLength = 30
        Me._vapourBarrierTextBox.Name = "_vapourBarrierTextBox"
        Me._vapourBarrierTextBox.Size = New System.Drawing.Size(160, 19)
        Me._vapourBarrierTextBox.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(35, 87)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "認定番号："
        '
        '_vapourBarrierCheckBox3
        '
        Me._vapourBarrierCheckBox3.AutoSize = True
        Me._vapourBarrierCheckBox3.Location = New System.Drawing.Point(18, 62)
        Me._vapourBarrierCheckBox3.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me._vapourBarrierCheckBox3.Name = "_vapourBarrierCheckBox3"
        Me._vapourBarrierCheckBox3.Size = New System.Drawing.Size(150, 16)
        Me._vapourBarrierCheckBox3.TabIndex = 3
        Me._vapourBarrierCheckBox3.Text = "認定書(長期優良)の活用"
        Me._vapourBarrierCheckBox3.UseVisualStyleBackColor = True
        '
        '_vapourBarrierCheckBox2
        '
        Me._vapourBarrierCheckBox2.AutoSize = True
        Me._vapourBarrierCheckBox2.Location = New System.Drawing.Point(18, 40)
        Me._vapourBarrierCheckBox2.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me._vapourBarrierCheckBox2.Name = "_vapourBarrierCheckBox2"
        Me._vapourBarrierCheckBox2.Size = New System.Drawing.Size(218, 16)
        Me._vapourBarrierCheckBox2.TabIndex = 2
        Me._vapourBarrierCheckBox2.Text = "除外規定適用(添付図書に内容を記載)"
        Me._vapourBarrierCheckBox2.UseVisualStyleBackColor = True
        '
        '_vapourBarrierCheckBox1
        '
        Me._vapourBarrierCheckBox1.AutoSize = True
        Me._vapourBarrierCheckBox1.Location = New System.Drawing.Point(18, 18)
        Me._vapourBarrierCheckBox1.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me._vapourBarrierCheckBox1.Name = "_vapourBarrierCheckBox1"
        Me._vapourBarrierCheckBox1.Size = New System.Drawing.Size(94, 16)
        Me._vapourBarrierCheckBox1.TabIndex = 1
        Me._vapourBarrierCheckBox1.Text = "防湿層の設置"
        Me._vapourBarrierCheckBox1.UseVisualStyleBackColor = True
        '
        '_blockHeatInsulatorPanel
        '
        Me._blockHeatInsulatorPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockHeatInsulatorPanel.Controls.Add(Me._heatInsulatorCheckBox)
        Me._blockHeatInsulatorPanel.Controls.Add(Me._heatInsulatorLabel)
        Me._blockHeatInsulatorPanel.Location = New System.Drawing.Point(0, 734)
        Me._blockHeatInsulatorPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockHeatInsulatorPanel.Name = "_blockHeatInsulatorPanel"
        Me._blockHeatInsulatorPanel.Size = New System.Drawing.Size(697, 28)
        Me._blockHeatInsulatorPanel.TabIndex = 11
        '
        '_heatInsulatorCheckBox
        '
        Me._heatInsulatorCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._heatInsulatorCheckBox.AutoEllipsis = True
        Me._heatInsulatorCheckBox.Location = New System.Drawing.Point(118, 10)
        Me._heatInsulatorCheckBox.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._heatInsulatorCheckBox.Name = "_heatInsulatorCheckBox"
        Me._heatInsulatorCheckBox.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me._heatInsulatorCheckBox.Size = New System.Drawing.Size(560, 16)
        Me._heatInsulatorCheckBox.TabIndex = 1
        Me._heatInsulatorCheckBox.Text = "躯体面に断熱材を全面密着（内断熱工法の場合のみ）"
        Me._heatInsulatorCheckBox.UseVisualStyleBackColor = True
        '
        '_heatInsulatorLabel
        '
        Me._heatInsulatorLabel.AutoSize = True
        Me._heatInsulatorLabel.Location = New System.Drawing.Point(26, 11)
        Me._heatInsulatorLabel.Margin = New System.Windows.Forms.Padding(26, 5, 3, 0)
        Me._heatInsulatorLabel.Name = "_heatInsulatorLabel"
        Me._heatInsulatorLabel.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._heatInsulatorLabel.Size = New System.Drawing.Size(86, 12)
        Me._heatInsulatorLabel.TabIndex = 0
        Me._heatInsulatorLabel.Text = "断熱材の施工："
        '
        '_blockAeratedZonePanel
        '
        Me._blockAeratedZonePanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockAeratedZonePanel.Controls.Add(Me._aeratedZoneGroupBox)
        Me._blockAeratedZonePanel.Location = New System.Drawing.Point(0, 466)
        Me._blockAeratedZonePanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockAeratedZonePanel.Name = "_blockAeratedZonePanel"
        Me._blockAeratedZonePanel.Size = New System.Drawing.Size(697, 128)
        Me._blockAeratedZonePanel.TabIndex = 9
        '
        '_aeratedZoneGroupBox
        '
        Me._aeratedZoneGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._aeratedZoneGroupBox.Controls.Add(Me._aeratedZoneCheckBox5)
        Me._aeratedZoneGroupBox.Controls.Add(Me._multiSelectableLabel2)
        Me._aeratedZoneGroupBox.Controls.Add(Me._aeratedZoneCheckBox4)
        Me._aeratedZoneGroupBox.Controls.Add(Me._aeratedZoneTextBox)
        Me._aeratedZoneGroupBox.Controls.Add(Me.Label5)
        Me._aeratedZoneGroupBox.Controls.Add(Me._aeratedZoneCheckBox3)
        Me._aeratedZoneGroupBox.Controls.Add(Me._aeratedZoneCheckBox2)
        Me._aeratedZoneGroupBox.Controls.Add(Me._aeratedZoneCheckBox1)
        Me._aeratedZoneGroupBox.Location = New System.Drawing.Point(26, 10)
        Me._aeratedZoneGroupBox.Margin = New System.Windows.Forms.Padding(26, 0, 3, 0)
        Me._aeratedZoneGroupBox.Name = "_aeratedZoneGroupBox"
        Me._aeratedZoneGroupBox.Size = New System.Drawing.Size(660, 116)
        Me._aeratedZoneGroupBox.TabIndex = 0
        Me._aeratedZoneGroupBox.TabStop = False
        Me._aeratedZoneGroupBox.Text = "通気層の設置"
        '
        '_aeratedZoneCheckBox5
        '
        Me._aeratedZoneCheckBox5.AutoSize = True
        Me._aeratedZoneCheckBox5.Location = New System.Drawing.Point(260, 64)
        Me._aeratedZoneCheckBox5.Name = "_aeratedZoneCheckBox5"
        Me._aeratedZoneCheckBox5.Size = New System.Drawing.Size(48, 16)
        Me._aeratedZoneCheckBox5.TabIndex = 5
        Me._aeratedZoneCheckBox5.Text = "特認"
        Me._aeratedZoneCheckBox5.UseVisualStyleBackColor = True
        '
        '_multiSelectableLabel2
        '
        Me._multiSelectableLabel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._multiSelectableLabel2.BackColor = System.Drawing.Color.Green
        Me._multiSelectableLabel2.ForeColor = System.Drawing.Color.White
        Me._multiSelectableLabel2.Location = New System.Drawing.Point(585, 0)
        Me._multiSelectableLabel2.Name = "_multiSelectableLabel2"
        Me._multiSelectableLabel2.Size = New System.Drawing.Size(69, 16)
        Me._multiSelectableLabel2.TabIndex = 0
        Me._multiSelectableLabel2.Text = "複数選択可"
        Me._multiSelectableLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_aeratedZoneCheckBox4
        '
        Me._aeratedZoneCheckBox4.AutoSize = True
        Me._aeratedZoneCheckBox4.Location = New System.Drawing.Point(185, 64)
        Me._aeratedZoneCheckBox4.Name = "_aeratedZoneCheckBox4"
        Me._aeratedZoneCheckBox4.Size = New System.Drawing.Size(72, 16)
        Me._aeratedZoneCheckBox4.TabIndex = 4
        Me._aeratedZoneCheckBox4.Text = "型式認定"
        Me._aeratedZoneCheckBox4.UseVisualStyleBackColor = True
        '
        '_aeratedZoneTextBox
        '
        Me._aeratedZoneTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._aeratedZoneTextBox.Location = New System.Drawing.Point(100, 84)
        Me._aeratedZoneTextBox.MaxLength = 30
        Me._aeratedZoneTextBox.Name = "_aeratedZoneTextBox"
        Me._aeratedZoneTextBox.Size = New System.Drawing.Size(160, 19)
        Me._aeratedZoneTextBox.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(35, 87)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 12)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "認定番号："
        '
        '_aeratedZoneCheckBox3
        '
        Me._aeratedZoneCheckBox3.AutoSize = True
        Me._aeratedZoneCheckBox3.Location = New System.Drawing.Point(18, 62)
        Me._aeratedZoneCheckBox3.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me._aeratedZoneCheckBox3.Name = "_aeratedZoneCheckBox3"
        Me._aeratedZoneCheckBox3.Size = New System.Drawing.Size(150, 16)
        Me._aeratedZoneCheckBox3.TabIndex = 3
        Me._aeratedZoneCheckBox3.Text = "認定書(長期優良)の活用"
        Me._aeratedZoneCheckBox3.UseVisualStyleBackColor = True
        '
        '_aeratedZoneCheckBox2
        '
        Me._aeratedZoneCheckBox2.AutoSize = True
        Me._aeratedZoneCheckBox2.Location = New System.Drawing.Point(18, 40)
        Me._aeratedZoneCheckBox2.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me._aeratedZoneCheckBox2.Name = "_aeratedZoneCheckBox2"
        Me._aeratedZoneCheckBox2.Size = New System.Drawing.Size(218, 16)
        Me._aeratedZoneCheckBox2.TabIndex = 2
        Me._aeratedZoneCheckBox2.Text = "除外規定適用(添付図書に内容を記載)"
        Me._aeratedZoneCheckBox2.UseVisualStyleBackColor = True
        '
        '_aeratedZoneCheckBox1
        '
        Me._aeratedZoneCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._aeratedZoneCheckBox1.AutoEllipsis = True
        Me._aeratedZoneCheckBox1.Location = New System.Drawing.Point(18, 18)
        Me._aeratedZoneCheckBox1.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me._aeratedZoneCheckBox1.Name = "_aeratedZoneCheckBox1"
        Me._aeratedZoneCheckBox1.Size = New System.Drawing.Size(636, 16)
        Me._aeratedZoneCheckBox1.TabIndex = 1
        Me._aeratedZoneCheckBox1.Text = "通気層の設置(繊維系断熱材を使用する場合は防風層を設置)"
        Me._aeratedZoneCheckBox1.UseVisualStyleBackColor = True
        '
        '_blockCondensationPanel
        '
        Me._blockCondensationPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockCondensationPanel.Controls.Add(Me._headerLabel3)
        Me._blockCondensationPanel.Controls.Add(Me._fiberHeatInsulatorCheckBox)
        Me._blockCondensationPanel.Controls.Add(Me.Label4)
        Me._blockCondensationPanel.Location = New System.Drawing.Point(0, 405)
        Me._blockCondensationPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockCondensationPanel.Name = "_blockCondensationPanel"
        Me._blockCondensationPanel.Size = New System.Drawing.Size(697, 55)
        Me._blockCondensationPanel.TabIndex = 8
        '
        '_headerLabel3
        '
        Me._headerLabel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel3.Location = New System.Drawing.Point(13, 10)
        Me._headerLabel3.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._headerLabel3.Name = "_headerLabel3"
        Me._headerLabel3.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel3.Size = New System.Drawing.Size(673, 18)
        Me._headerLabel3.TabIndex = 0
        Me._headerLabel3.Text = "結露防止対策"
        '
        '_fiberHeatInsulatorCheckBox
        '
        Me._fiberHeatInsulatorCheckBox.AutoSize = True
        Me._fiberHeatInsulatorCheckBox.Location = New System.Drawing.Point(120, 36)
        Me._fiberHeatInsulatorCheckBox.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._fiberHeatInsulatorCheckBox.Name = "_fiberHeatInsulatorCheckBox"
        Me._fiberHeatInsulatorCheckBox.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me._fiberHeatInsulatorCheckBox.Size = New System.Drawing.Size(156, 16)
        Me._fiberHeatInsulatorCheckBox.TabIndex = 2
        Me._fiberHeatInsulatorCheckBox.Text = "繊維系断熱材等の使用 "
        Me._fiberHeatInsulatorCheckBox.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(26, 37)
        Me.Label4.Margin = New System.Windows.Forms.Padding(26, 5, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.Label4.Size = New System.Drawing.Size(88, 12)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "繊維系断熱材："
        '
        '_blockCredentialPanel
        '
        Me._blockCredentialPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockCredentialPanel.Controls.Add(Me._credentialNumberTextBox)
        Me._blockCredentialPanel.Controls.Add(Me._headerLabel1)
        Me._blockCredentialPanel.Controls.Add(Me.Label11)
        Me._blockCredentialPanel.Controls.Add(Me._licenseTitleLabel)
        Me._blockCredentialPanel.Controls.Add(Me._credentialPartCheckBox)
        Me._blockCredentialPanel.Controls.Add(Me._credentialCheckBox)
        Me._blockCredentialPanel.Controls.Add(Me._licenseCheckBox)
        Me._blockCredentialPanel.Controls.Add(Me._credentialMethodCheckBox3)
        Me._blockCredentialPanel.Controls.Add(Me._credentialMethodCheckBox2)
        Me._blockCredentialPanel.Controls.Add(Me.Label9)
        Me._blockCredentialPanel.Controls.Add(Me._credentialMethodCheckBox1)
        Me._blockCredentialPanel.Location = New System.Drawing.Point(0, 17)
        Me._blockCredentialPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockCredentialPanel.Name = "_blockCredentialPanel"
        Me._blockCredentialPanel.Size = New System.Drawing.Size(697, 149)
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
        Me._headerLabel1.Size = New System.Drawing.Size(673, 18)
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
        '_licenseTitleLabel
        '
        Me._licenseTitleLabel.AutoSize = True
        Me._licenseTitleLabel.Location = New System.Drawing.Point(42, 132)
        Me._licenseTitleLabel.Name = "_licenseTitleLabel"
        Me._licenseTitleLabel.Size = New System.Drawing.Size(59, 12)
        Me._licenseTitleLabel.TabIndex = 9
        Me._licenseTitleLabel.Text = "認定書等："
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
        '_licenseCheckBox
        '
        Me._licenseCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._licenseCheckBox.AutoEllipsis = True
        Me._licenseCheckBox.Location = New System.Drawing.Point(107, 131)
        Me._licenseCheckBox.Name = "_licenseCheckBox"
        Me._licenseCheckBox.Size = New System.Drawing.Size(569, 16)
        Me._licenseCheckBox.TabIndex = 10
        Me._licenseCheckBox.Text = "結露対策防止を含んだ型式認定書を取得している"
        Me._licenseCheckBox.UseVisualStyleBackColor = True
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
        '_blockNewStandardPanel
        '
        Me._blockNewStandardPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockNewStandardPanel.Controls.Add(Me._headerLabel2)
        Me._blockNewStandardPanel.Controls.Add(Me._newStandardCheckBox1)
        Me._blockNewStandardPanel.Controls.Add(Me._newStandardCheckBox3)
        Me._blockNewStandardPanel.Location = New System.Drawing.Point(0, 236)
        Me._blockNewStandardPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockNewStandardPanel.Name = "_blockNewStandardPanel"
        Me._blockNewStandardPanel.Size = New System.Drawing.Size(697, 79)
        Me._blockNewStandardPanel.TabIndex = 4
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
        Me._headerLabel2.TabIndex = 0
        Me._headerLabel2.Text = "適用する基準"
        '
        '_newStandardCheckBox1
        '
        Me._newStandardCheckBox1.AutoSize = True
        Me._newStandardCheckBox1.Location = New System.Drawing.Point(26, 36)
        Me._newStandardCheckBox1.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._newStandardCheckBox1.Name = "_newStandardCheckBox1"
        Me._newStandardCheckBox1.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._newStandardCheckBox1.Size = New System.Drawing.Size(77, 16)
        Me._newStandardCheckBox1.TabIndex = 1
        Me._newStandardCheckBox1.Text = "性能基準"
        Me._newStandardCheckBox1.UseVisualStyleBackColor = True
        '
        '_newStandardCheckBox3
        '
        Me._newStandardCheckBox3.AutoSize = True
        Me._newStandardCheckBox3.Location = New System.Drawing.Point(26, 60)
        Me._newStandardCheckBox3.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me._newStandardCheckBox3.Name = "_newStandardCheckBox3"
        Me._newStandardCheckBox3.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._newStandardCheckBox3.Size = New System.Drawing.Size(77, 16)
        Me._newStandardCheckBox3.TabIndex = 2
        Me._newStandardCheckBox3.Text = "仕様基準"
        Me._newStandardCheckBox3.UseVisualStyleBackColor = True
        '
        '_blockNewStandard1stPanel
        '
        Me._blockNewStandard1stPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockNewStandard1stPanel.Controls.Add(Me._blockNewStandard1stGroupBox)
        Me._blockNewStandard1stPanel.Location = New System.Drawing.Point(0, 321)
        Me._blockNewStandard1stPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockNewStandard1stPanel.Name = "_blockNewStandard1stPanel"
        Me._blockNewStandard1stPanel.Size = New System.Drawing.Size(697, 78)
        Me._blockNewStandard1stPanel.TabIndex = 5
        '
        '_blockNewStandard1stGroupBox
        '
        Me._blockNewStandard1stGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockNewStandard1stGroupBox.Controls.Add(Me._newStandardηACheckBox)
        Me._blockNewStandard1stGroupBox.Controls.Add(Me._newStandardUACheckBox)
        Me._blockNewStandard1stGroupBox.Location = New System.Drawing.Point(26, 10)
        Me._blockNewStandard1stGroupBox.Margin = New System.Windows.Forms.Padding(26, 0, 3, 0)
        Me._blockNewStandard1stGroupBox.Name = "_blockNewStandard1stGroupBox"
        Me._blockNewStandard1stGroupBox.Size = New System.Drawing.Size(660, 66)
        Me._blockNewStandard1stGroupBox.TabIndex = 0
        Me._blockNewStandard1stGroupBox.TabStop = False
        Me._blockNewStandard1stGroupBox.Text = "建築主判断基準"
        '
        '_newStandardηACheckBox
        '
        Me._newStandardηACheckBox.AutoSize = True
        Me._newStandardηACheckBox.Location = New System.Drawing.Point(6, 40)
        Me._newStandardηACheckBox.Name = "_newStandardηACheckBox"
        Me._newStandardηACheckBox.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._newStandardηACheckBox.Size = New System.Drawing.Size(269, 16)
        Me._newStandardηACheckBox.TabIndex = 1
        Me._newStandardηACheckBox.Text = "冷房期の平均日射熱取得率ηACの基準に適合"
        Me._newStandardηACheckBox.UseVisualStyleBackColor = True
        '
        '_newStandardUACheckBox
        '
        Me._newStandardUACheckBox.AutoSize = True
        Me._newStandardUACheckBox.Location = New System.Drawing.Point(6, 18)
        Me._newStandardUACheckBox.Name = "_newStandardUACheckBox"
        Me._newStandardUACheckBox.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me._newStandardUACheckBox.Size = New System.Drawing.Size(211, 16)
        Me._newStandardUACheckBox.TabIndex = 0
        Me._newStandardUACheckBox.Text = "外皮平均熱貫流率UAの基準に適合"
        Me._newStandardUACheckBox.UseVisualStyleBackColor = True
        '
        '_blockAreaPanel
        '
        Me._blockAreaPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockAreaPanel.Controls.Add(Me._areaGroupBox)
        Me._blockAreaPanel.Location = New System.Drawing.Point(0, 172)
        Me._blockAreaPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockAreaPanel.Name = "_blockAreaPanel"
        Me._blockAreaPanel.Size = New System.Drawing.Size(697, 58)
        Me._blockAreaPanel.TabIndex = 3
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
        Me._areaGroupBox.Location = New System.Drawing.Point(13, 10)
        Me._areaGroupBox.Margin = New System.Windows.Forms.Padding(3, 0, 10, 0)
        Me._areaGroupBox.Name = "_areaGroupBox"
        Me._areaGroupBox.Size = New System.Drawing.Size(673, 46)
        Me._areaGroupBox.TabIndex = 0
        Me._areaGroupBox.TabStop = False
        Me._areaGroupBox.Text = "地域："
        '
        '_referZoneAreaButton
        '
        Me._referZoneAreaButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._referZoneAreaButton.Location = New System.Drawing.Point(588, 14)
        Me._referZoneAreaButton.Name = "_referZoneAreaButton"
        Me._referZoneAreaButton.Size = New System.Drawing.Size(77, 23)
        Me._referZoneAreaButton.TabIndex = 8
        Me._referZoneAreaButton.Text = "地域選択..."
        Me._referZoneAreaButton.UseVisualStyleBackColor = True
        '
        '_areaCheckBox8
        '
        Me._areaCheckBox8.AutoSize = True
        Me._areaCheckBox8.Location = New System.Drawing.Point(344, 18)
        Me._areaCheckBox8.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._areaCheckBox8.Name = "_areaCheckBox8"
        Me._areaCheckBox8.Size = New System.Drawing.Size(32, 16)
        Me._areaCheckBox8.TabIndex = 7
        Me._areaCheckBox8.Text = "８"
        Me._areaCheckBox8.UseVisualStyleBackColor = True
        '
        '_areaCheckBox7
        '
        Me._areaCheckBox7.AutoSize = True
        Me._areaCheckBox7.Location = New System.Drawing.Point(297, 18)
        Me._areaCheckBox7.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._areaCheckBox7.Name = "_areaCheckBox7"
        Me._areaCheckBox7.Size = New System.Drawing.Size(32, 16)
        Me._areaCheckBox7.TabIndex = 6
        Me._areaCheckBox7.Text = "７"
        Me._areaCheckBox7.UseVisualStyleBackColor = True
        '
        '_areaCheckBox6
        '
        Me._areaCheckBox6.AutoSize = True
        Me._areaCheckBox6.Location = New System.Drawing.Point(250, 18)
        Me._areaCheckBox6.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._areaCheckBox6.Name = "_areaCheckBox6"
        Me._areaCheckBox6.Size = New System.Drawing.Size(32, 16)
        Me._areaCheckBox6.TabIndex = 5
        Me._areaCheckBox6.Text = "６"
        Me._areaCheckBox6.UseVisualStyleBackColor = True
        '
        '_areaCheckBox5
        '
        Me._areaCheckBox5.AutoSize = True
        Me._areaCheckBox5.Location = New System.Drawing.Point(203, 18)
        Me._areaCheckBox5.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._areaCheckBox5.Name = "_areaCheckBox5"
        Me._areaCheckBox5.Size = New System.Drawing.Size(32, 16)
        Me._areaCheckBox5.TabIndex = 4
        Me._areaCheckBox5.Text = "５"
        Me._areaCheckBox5.UseVisualStyleBackColor = True
        '
        '_areaCheckBox4
        '
        Me._areaCheckBox4.AutoSize = True
        Me._areaCheckBox4.Location = New System.Drawing.Point(156, 18)
        Me._areaCheckBox4.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._areaCheckBox4.Name = "_areaCheckBox4"
        Me._areaCheckBox4.Size = New System.Drawing.Size(32, 16)
        Me._areaCheckBox4.TabIndex = 3
        Me._areaCheckBox4.Text = "４"
        Me._areaCheckBox4.UseVisualStyleBackColor = True
        '
        '_areaCheckBox3
        '
        Me._areaCheckBox3.AutoSize = True
        Me._areaCheckBox3.Location = New System.Drawing.Point(109, 18)
        Me._areaCheckBox3.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._areaCheckBox3.Name = "_areaCheckBox3"
        Me._areaCheckBox3.Size = New System.Drawing.Size(32, 16)
        Me._areaCheckBox3.TabIndex = 2
        Me._areaCheckBox3.Text = "３"
        Me._areaCheckBox3.UseVisualStyleBackColor = True
        '
        '_areaCheckBox2
        '
        Me._areaCheckBox2.AutoSize = True
        Me._areaCheckBox2.Location = New System.Drawing.Point(62, 18)
        Me._areaCheckBox2.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._areaCheckBox2.Name = "_areaCheckBox2"
        Me._areaCheckBox2.Size = New System.Drawing.Size(32, 16)
        Me._areaCheckBox2.TabIndex = 1
        Me._areaCheckBox2.Text = "２"
        Me._areaCheckBox2.UseVisualStyleBackColor = True
        '
        '_areaCheckBox1
        '
        Me._areaCheckBox1.AutoSize = True
        Me._areaCheckBox1.Location = New System.Drawing.Point(15, 18)
        Me._areaCheckBox1.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._areaCheckBox1.Name = "_areaCheckBox1"
        Me._areaCheckBox1.Size = New System.Drawing.Size(32, 16)
        Me._areaCheckBox1.TabIndex = 0
        Me._areaCheckBox1.Text = "１"
        Me._areaCheckBox1.UseVisualStyleBackColor = True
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
        Me._displayItemHeaderLabel1.Text = "5-1 断熱等性能等級"
        '
        '_descriptionPanel
        '
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox8)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox7)
        Me._descriptionPanel.Controls.Add(Me._descriptionHeaderLabel)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox5)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox6)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel1)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel2)
        Me._descriptionPanel.Controls.Add(Me.Label23)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox3)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox4)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox2)
        Me._descriptionPanel.Location = New System.Drawing.Point(705, 7)
        Me._descriptionPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._descriptionPanel.Name = "_descriptionPanel"
        Me._descriptionPanel.Size = New System.Drawing.Size(201, 288)
        Me._descriptionPanel.TabIndex = 1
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
        Me._descriptionCheckBox7.Size = New System.Drawing.Size(84, 16)
        Me._descriptionCheckBox7.TabIndex = 6
        Me._descriptionCheckBox7.Text = "温熱係数表"
        Me._descriptionCheckBox7.UseVisualStyleBackColor = True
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
        '_descriptionCheckBox5
        '
        Me._descriptionCheckBox5.AutoSize = True
        Me._descriptionCheckBox5.Location = New System.Drawing.Point(12, 121)
        Me._descriptionCheckBox5.Margin = New System.Windows.Forms.Padding(12, 5, 3, 3)
        Me._descriptionCheckBox5.Name = "_descriptionCheckBox5"
        Me._descriptionCheckBox5.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox5.TabIndex = 4
        Me._descriptionCheckBox5.Text = "建具表"
        Me._descriptionCheckBox5.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox6
        '
        Me._descriptionCheckBox6.AutoSize = True
        Me._descriptionCheckBox6.Location = New System.Drawing.Point(12, 143)
        Me._descriptionCheckBox6.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox6.Name = "_descriptionCheckBox6"
        Me._descriptionCheckBox6.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox6.TabIndex = 5
        Me._descriptionCheckBox6.Text = "計算書"
        Me._descriptionCheckBox6.UseVisualStyleBackColor = True
        '
        '_descriptionTextBox1
        '
        Me._descriptionTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox1.Location = New System.Drawing.Point(28, 232)
        Me._descriptionTextBox1.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox1.Name = "_descriptionTextBox1"
        Me._descriptionTextBox1.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox1.TabIndex = 10
        '
        '_descriptionLabel1
        '
        Me._descriptionLabel1.AutoSize = True
        Me._descriptionLabel1.Location = New System.Drawing.Point(12, 212)
        Me._descriptionLabel1.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._descriptionLabel1.Name = "_descriptionLabel1"
        Me._descriptionLabel1.Size = New System.Drawing.Size(94, 12)
        Me._descriptionLabel1.TabIndex = 8
        Me._descriptionLabel1.Text = "その他の記載図書"
        '
        '_descriptionLabel2
        '
        Me._descriptionLabel2.AutoSize = True
        Me._descriptionLabel2.Location = New System.Drawing.Point(12, 260)
        Me._descriptionLabel2.Name = "_descriptionLabel2"
        Me._descriptionLabel2.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel2.TabIndex = 11
        Me._descriptionLabel2.Text = "2."
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(12, 235)
        Me.Label23.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(13, 12)
        Me.Label23.TabIndex = 9
        Me.Label23.Text = "1."
        '
        '_descriptionTextBox2
        '
        Me._descriptionTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox2.Location = New System.Drawing.Point(28, 257)
        Me._descriptionTextBox2.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox2.Name = "_descriptionTextBox2"
        Me._descriptionTextBox2.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox2.TabIndex = 12
        '
        '_descriptionCheckBox3
        '
        Me._descriptionCheckBox3.AutoSize = True
        Me._descriptionCheckBox3.Location = New System.Drawing.Point(12, 77)
        Me._descriptionCheckBox3.Margin = New System.Windows.Forms.Padding(12, 5, 3, 3)
        Me._descriptionCheckBox3.Name = "_descriptionCheckBox3"
        Me._descriptionCheckBox3.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox3.TabIndex = 2
        Me._descriptionCheckBox3.Text = "立面図"
        Me._descriptionCheckBox3.UseVisualStyleBackColor = True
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
        'LongTermEcoThermal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(925, 747)
        Me.Controls.Add(Me._descriptionPanel)
        Me.Controls.Add(Me._workAreaPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "LongTermEcoThermal"
        Me.Text = "LongTermEcoThermal"
        Me._workAreaPanel.ResumeLayout(False)
        Me._blockHeatBridgePanel.ResumeLayout(False)
        Me._heatBridgeGroupBox.ResumeLayout(False)
        Me._heatBridgeGroupBox.PerformLayout()
        Me._blockVapourBarrierPanel.ResumeLayout(False)
        Me._vapourBarrierGroupBox.ResumeLayout(False)
        Me._vapourBarrierGroupBox.PerformLayout()
        Me._blockHeatInsulatorPanel.ResumeLayout(False)
        Me._blockHeatInsulatorPanel.PerformLayout()
        Me._blockAeratedZonePanel.ResumeLayout(False)
        Me._aeratedZoneGroupBox.ResumeLayout(False)
        Me._aeratedZoneGroupBox.PerformLayout()
        Me._blockCondensationPanel.ResumeLayout(False)
        Me._blockCondensationPanel.PerformLayout()
        Me._blockCredentialPanel.ResumeLayout(False)
        Me._blockCredentialPanel.PerformLayout()
        Me._blockNewStandardPanel.ResumeLayout(False)
        Me._blockNewStandardPanel.PerformLayout()
        Me._blockNewStandard1stPanel.ResumeLayout(False)
        Me._blockNewStandard1stGroupBox.ResumeLayout(False)
        Me._blockNewStandard1stGroupBox.PerformLayout()
        Me._blockAreaPanel.ResumeLayout(False)
        Me._areaGroupBox.ResumeLayout(False)
        Me._areaGroupBox.PerformLayout()
        Me._descriptionPanel.ResumeLayout(False)
        Me._descriptionPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
    Friend WithEvents _displayItemHeaderLabel1 As System.Windows.Forms.Label
    Friend WithEvents _descriptionPanel As System.Windows.Forms.Panel
    Friend WithEvents _descriptionCheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents _descriptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents _blockCredentialPanel As System.Windows.Forms.Panel
    Friend WithEvents _credentialNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _headerLabel1 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents _credentialPartCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _credentialCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _credentialMethodCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _credentialMethodCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents _credentialMethodCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _blockNewStandardPanel As System.Windows.Forms.Panel
    Friend WithEvents _headerLabel2 As System.Windows.Forms.Label
    Friend WithEvents _newStandardCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _newStandardCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _blockNewStandard1stPanel As System.Windows.Forms.Panel
    Friend WithEvents _blockNewStandard1stGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _newStandardηACheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _newStandardUACheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _blockAreaPanel As System.Windows.Forms.Panel
    Friend WithEvents _areaGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _referZoneAreaButton As System.Windows.Forms.Button
    Friend WithEvents _areaCheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents _areaCheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents _areaCheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents _areaCheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents _areaCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _areaCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _areaCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _areaCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _licenseTitleLabel As System.Windows.Forms.Label
    Friend WithEvents _licenseCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _blockHeatBridgePanel As System.Windows.Forms.Panel
    Friend WithEvents _heatBridgeGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _heatBridgeCheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents _heatBridgeCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _multiSelectableLabel3 As System.Windows.Forms.Label
    Friend WithEvents _heatBridgeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _heatBridgeLabel As System.Windows.Forms.Label
    Friend WithEvents _heatBridgeCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _heatBridgeCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _heatBridgeCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel4 As System.Windows.Forms.Label
    Friend WithEvents _blockVapourBarrierPanel As System.Windows.Forms.Panel
    Friend WithEvents _vapourBarrierGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _vapourBarrierCheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents _vapourBarrierCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _multiSelectableLabel As System.Windows.Forms.Label
    Friend WithEvents _vapourBarrierTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _vapourBarrierCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _vapourBarrierCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _vapourBarrierCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _blockHeatInsulatorPanel As System.Windows.Forms.Panel
    Friend WithEvents _heatInsulatorCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _heatInsulatorLabel As System.Windows.Forms.Label
    Friend WithEvents _blockAeratedZonePanel As System.Windows.Forms.Panel
    Friend WithEvents _aeratedZoneGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _aeratedZoneCheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents _multiSelectableLabel2 As System.Windows.Forms.Label
    Friend WithEvents _aeratedZoneCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _aeratedZoneTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents _aeratedZoneCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _aeratedZoneCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _aeratedZoneCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _blockCondensationPanel As System.Windows.Forms.Panel
    Friend WithEvents _headerLabel3 As System.Windows.Forms.Label
    Friend WithEvents _fiberHeatInsulatorCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
End Namespace
