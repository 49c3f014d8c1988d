Namespace ZALLALOR

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LongTermDeteriorationSteel
    Inherits LongTermWorkPageFormBase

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
        Me._evaluationCredentialMethodCheckBox3 = New System.Windows.Forms.CheckBox
        Me._evaluationCredentialNumberLabel = New System.Windows.Forms.Label
        Me._evaluationCredentialNumberTextBox = New System.Windows.Forms.TextBox
        Me._evaluationCredentialMethodCheckBox2 = New System.Windows.Forms.CheckBox
        Me._evaluationCredentialMethodCheckBox1 = New System.Windows.Forms.CheckBox
        Me._blockMainNewPanel = New System.Windows.Forms.Panel
        Me._blockPipePanel = New System.Windows.Forms.Panel
        Me._underfloorHeightGroupBox = New System.Windows.Forms.GroupBox
        Me._underfloorHeightCheckBox2 = New System.Windows.Forms.CheckBox
        Me._underfloorHeightCheckBox1 = New System.Windows.Forms.CheckBox
        Me._underfloorHeightLabel3 = New System.Windows.Forms.Label
        Me._underfloorHeightLabel2 = New System.Windows.Forms.Label
        Me._underfloorHeightLabel1 = New System.Windows.Forms.Label
        Me._underfloorHeightCheckBox = New System.Windows.Forms.CheckBox
        Me._behindHutAreaGroupBox = New System.Windows.Forms.GroupBox
        Me._behindHutAreaCheckBox = New System.Windows.Forms.CheckBox
        Me._underfloorAreaGroupBox = New System.Windows.Forms.GroupBox
        Me._underfloorAreaCheckBox = New System.Windows.Forms.CheckBox
        Me._notInspectionCheckBox = New System.Windows.Forms.CheckBox
        Me._headerLabel8 = New System.Windows.Forms.Label
        Me._underFloorVentilationGroupBox = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me._underFloorVentilationDetailCheckBox3 = New System.Windows.Forms.CheckBox
        Me._underFloorVentilationDetailCheckBox2 = New System.Windows.Forms.CheckBox
        Me._underFloorVentilationDetailCheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me._underFloorVentilationCheckBox = New System.Windows.Forms.CheckBox
        Me._basicInsulationCheckBox = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me._headerLabel5 = New System.Windows.Forms.Label
        Me._groundDampproofGroupBox = New System.Windows.Forms.GroupBox
        Me._dampproofMethodCheckBox3 = New System.Windows.Forms.CheckBox
        Me._dampproofMethodCheckBox2 = New System.Windows.Forms.CheckBox
        Me._dampproofMethodCheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me._steelMaterialWidthGroupBox = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me._steelWidthOtherCheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me._steelWidthPedestalCheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me._steelWidthGeneralCheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label61 = New System.Windows.Forms.Label
        Me._headerLabel7 = New System.Windows.Forms.Label
        Me._atticSpaceVentilationGroupBox = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me._atticSpaceVentilationCheckBox2 = New System.Windows.Forms.CheckBox
        Me._atticSpaceVentilationCheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label64 = New System.Windows.Forms.Label
        Me._headerLabel6 = New System.Windows.Forms.Label
        Me._headerLabel1 = New System.Windows.Forms.Label
        Me._credentialNumberLabel = New System.Windows.Forms.Label
        Me._credentialNumberTextBox = New System.Windows.Forms.TextBox
        Me._credentialMethodCheckBox2 = New System.Windows.Forms.CheckBox
        Me._credentialMethodCheckBox1 = New System.Windows.Forms.CheckBox
        Me._credentialCheckBox = New System.Windows.Forms.CheckBox
        Me._displayItemHeaderLabel2 = New System.Windows.Forms.Label
        Me._displayItemHeaderLabel1 = New System.Windows.Forms.Label
        Me._blockMainPanel = New System.Windows.Forms.Panel
        Me._headerLabel4 = New System.Windows.Forms.Label
        Me._otherCheckBox = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me._headerLabel2 = New System.Windows.Forms.Label
        Me._rustPreventionCheckBox = New System.Windows.Forms.CheckBox
        Me._underfloorMeasuresCheckBox3 = New System.Windows.Forms.CheckBox
        Me._headerLabel3 = New System.Windows.Forms.Label
        Me._underfloorMeasuresCheckBox1 = New System.Windows.Forms.CheckBox
        Me._underfloorMeasuresCheckBox2 = New System.Windows.Forms.CheckBox
        Me._descriptionPanel = New System.Windows.Forms.Panel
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
        Me._blockMainNewPanel.SuspendLayout()
        Me._blockPipePanel.SuspendLayout()
        Me._underfloorHeightGroupBox.SuspendLayout()
        Me._behindHutAreaGroupBox.SuspendLayout()
        Me._underfloorAreaGroupBox.SuspendLayout()
        Me._underFloorVentilationGroupBox.SuspendLayout()
        Me._groundDampproofGroupBox.SuspendLayout()
        Me._steelMaterialWidthGroupBox.SuspendLayout()
        Me._atticSpaceVentilationGroupBox.SuspendLayout()
        Me._blockMainPanel.SuspendLayout()
        Me._descriptionPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.AutoScroll = True
        Me._workAreaPanel.Controls.Add(Me._evaluationCredentialMethodCheckBox3)
        Me._workAreaPanel.Controls.Add(Me._evaluationCredentialNumberLabel)
        Me._workAreaPanel.Controls.Add(Me._evaluationCredentialNumberTextBox)
        Me._workAreaPanel.Controls.Add(Me._evaluationCredentialMethodCheckBox2)
        Me._workAreaPanel.Controls.Add(Me._evaluationCredentialMethodCheckBox1)
        Me._workAreaPanel.Controls.Add(Me._blockMainNewPanel)
        Me._workAreaPanel.Controls.Add(Me._headerLabel1)
        Me._workAreaPanel.Controls.Add(Me._credentialNumberLabel)
        Me._workAreaPanel.Controls.Add(Me._credentialNumberTextBox)
        Me._workAreaPanel.Controls.Add(Me._credentialMethodCheckBox2)
        Me._workAreaPanel.Controls.Add(Me._credentialMethodCheckBox1)
        Me._workAreaPanel.Controls.Add(Me._credentialCheckBox)
        Me._workAreaPanel.Controls.Add(Me._displayItemHeaderLabel2)
        Me._workAreaPanel.Controls.Add(Me._displayItemHeaderLabel1)
        Me._workAreaPanel.Controls.Add(Me._blockMainPanel)
        Me._workAreaPanel.Location = New System.Drawing.Point(7, 7)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(697, 1113)
        Me._workAreaPanel.TabIndex = 183
        '
        '_evaluationCredentialMethodCheckBox3
        '
        Me._evaluationCredentialMethodCheckBox3.AutoSize = True
        Me._evaluationCredentialMethodCheckBox3.Location = New System.Drawing.Point(234, 78)
        Me._evaluationCredentialMethodCheckBox3.Name = "_evaluationCredentialMethodCheckBox3"
        Me._evaluationCredentialMethodCheckBox3.Size = New System.Drawing.Size(48, 16)
        Me._evaluationCredentialMethodCheckBox3.TabIndex = 5
        Me._evaluationCredentialMethodCheckBox3.Text = "特認"
        Me._evaluationCredentialMethodCheckBox3.UseVisualStyleBackColor = True
        '
        '_evaluationCredentialNumberLabel
        '
        Me._evaluationCredentialNumberLabel.AutoSize = True
        Me._evaluationCredentialNumberLabel.Location = New System.Drawing.Point(48, 103)
        Me._evaluationCredentialNumberLabel.Name = "_evaluationCredentialNumberLabel"
        Me._evaluationCredentialNumberLabel.Size = New System.Drawing.Size(35, 12)
        Me._evaluationCredentialNumberLabel.TabIndex = 6
        Me._evaluationCredentialNumberLabel.Text = "番号："
        '
        '_evaluationCredentialNumberTextBox
        '
        Me._evaluationCredentialNumberTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._evaluationCredentialNumberTextBox.Location = New System.Drawing.Point(89, 100)
        Me._evaluationCredentialNumberTextBox.MaxLength = 30
        Me._evaluationCredentialNumberTextBox.Name = "_evaluationCredentialNumberTextBox"
        Me._evaluationCredentialNumberTextBox.Size = New System.Drawing.Size(180, 19)
        Me._evaluationCredentialNumberTextBox.TabIndex = 7
        '
        '_evaluationCredentialMethodCheckBox2
        '
        Me._evaluationCredentialMethodCheckBox2.AutoSize = True
        Me._evaluationCredentialMethodCheckBox2.Location = New System.Drawing.Point(136, 78)
        Me._evaluationCredentialMethodCheckBox2.Name = "_evaluationCredentialMethodCheckBox2"
        Me._evaluationCredentialMethodCheckBox2.Size = New System.Drawing.Size(84, 16)
        Me._evaluationCredentialMethodCheckBox2.TabIndex = 4
        Me._evaluationCredentialMethodCheckBox2.Text = "製造者認定"
        Me._evaluationCredentialMethodCheckBox2.UseVisualStyleBackColor = True
        '
        '_evaluationCredentialMethodCheckBox1
        '
        Me._evaluationCredentialMethodCheckBox1.AutoSize = True
        Me._evaluationCredentialMethodCheckBox1.Location = New System.Drawing.Point(50, 78)
        Me._evaluationCredentialMethodCheckBox1.Name = "_evaluationCredentialMethodCheckBox1"
        Me._evaluationCredentialMethodCheckBox1.Size = New System.Drawing.Size(72, 16)
        Me._evaluationCredentialMethodCheckBox1.TabIndex = 3
        Me._evaluationCredentialMethodCheckBox1.Text = "型式認定"
        Me._evaluationCredentialMethodCheckBox1.UseVisualStyleBackColor = True
        '
        '_blockMainNewPanel
        '
        Me._blockMainNewPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockMainNewPanel.Controls.Add(Me._blockPipePanel)
        Me._blockMainNewPanel.Controls.Add(Me._notInspectionCheckBox)
        Me._blockMainNewPanel.Controls.Add(Me._headerLabel8)
        Me._blockMainNewPanel.Controls.Add(Me._underFloorVentilationGroupBox)
        Me._blockMainNewPanel.Controls.Add(Me._headerLabel5)
        Me._blockMainNewPanel.Controls.Add(Me._groundDampproofGroupBox)
        Me._blockMainNewPanel.Controls.Add(Me._steelMaterialWidthGroupBox)
        Me._blockMainNewPanel.Controls.Add(Me._headerLabel7)
        Me._blockMainNewPanel.Controls.Add(Me._atticSpaceVentilationGroupBox)
        Me._blockMainNewPanel.Controls.Add(Me._headerLabel6)
        Me._blockMainNewPanel.Location = New System.Drawing.Point(0, 393)
        Me._blockMainNewPanel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 3)
        Me._blockMainNewPanel.Name = "_blockMainNewPanel"
        Me._blockMainNewPanel.Size = New System.Drawing.Size(697, 720)
        Me._blockMainNewPanel.TabIndex = 13
        '
        '_blockPipePanel
        '
        Me._blockPipePanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockPipePanel.Controls.Add(Me._underfloorHeightGroupBox)
        Me._blockPipePanel.Controls.Add(Me._behindHutAreaGroupBox)
        Me._blockPipePanel.Controls.Add(Me._underfloorAreaGroupBox)
        Me._blockPipePanel.Location = New System.Drawing.Point(0, 535)
        Me._blockPipePanel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 10)
        Me._blockPipePanel.Name = "_blockPipePanel"
        Me._blockPipePanel.Size = New System.Drawing.Size(697, 185)
        Me._blockPipePanel.TabIndex = 14
        '
        '_underfloorHeightGroupBox
        '
        Me._underfloorHeightGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._underfloorHeightGroupBox.Controls.Add(Me._underfloorHeightCheckBox2)
        Me._underfloorHeightGroupBox.Controls.Add(Me._underfloorHeightCheckBox1)
        Me._underfloorHeightGroupBox.Controls.Add(Me._underfloorHeightLabel3)
        Me._underfloorHeightGroupBox.Controls.Add(Me._underfloorHeightLabel2)
        Me._underfloorHeightGroupBox.Controls.Add(Me._underfloorHeightLabel1)
        Me._underfloorHeightGroupBox.Controls.Add(Me._underfloorHeightCheckBox)
        Me._underfloorHeightGroupBox.Location = New System.Drawing.Point(26, 110)
        Me._underfloorHeightGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 10, 3)
        Me._underfloorHeightGroupBox.Name = "_underfloorHeightGroupBox"
        Me._underfloorHeightGroupBox.Size = New System.Drawing.Size(660, 65)
        Me._underfloorHeightGroupBox.TabIndex = 6
        Me._underfloorHeightGroupBox.TabStop = False
        Me._underfloorHeightGroupBox.Text = "床下空間の有効高さ"
        '
        '_underfloorHeightCheckBox2
        '
        Me._underfloorHeightCheckBox2.AutoSize = True
        Me._underfloorHeightCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._underfloorHeightCheckBox2.Location = New System.Drawing.Point(406, 40)
        Me._underfloorHeightCheckBox2.Name = "_underfloorHeightCheckBox2"
        Me._underfloorHeightCheckBox2.Size = New System.Drawing.Size(36, 16)
        Me._underfloorHeightCheckBox2.TabIndex = 4
        Me._underfloorHeightCheckBox2.Text = "有"
        Me._underfloorHeightCheckBox2.UseVisualStyleBackColor = False
        '
        '_underfloorHeightCheckBox1
        '
        Me._underfloorHeightCheckBox1.AutoSize = True
        Me._underfloorHeightCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._underfloorHeightCheckBox1.Location = New System.Drawing.Point(354, 40)
        Me._underfloorHeightCheckBox1.Name = "_underfloorHeightCheckBox1"
        Me._underfloorHeightCheckBox1.Size = New System.Drawing.Size(36, 16)
        Me._underfloorHeightCheckBox1.TabIndex = 3
        Me._underfloorHeightCheckBox1.Text = "無"
        Me._underfloorHeightCheckBox1.UseVisualStyleBackColor = False
        '
        '_underfloorHeightLabel3
        '
        Me._underfloorHeightLabel3.AutoSize = True
        Me._underfloorHeightLabel3.Location = New System.Drawing.Point(446, 41)
        Me._underfloorHeightLabel3.Name = "_underfloorHeightLabel3"
        Me._underfloorHeightLabel3.Size = New System.Drawing.Size(11, 12)
        Me._underfloorHeightLabel3.TabIndex = 5
        Me._underfloorHeightLabel3.Text = "）"
        '
        '_underfloorHeightLabel2
        '
        Me._underfloorHeightLabel2.AutoSize = True
        Me._underfloorHeightLabel2.Location = New System.Drawing.Point(331, 41)
        Me._underfloorHeightLabel2.Name = "_underfloorHeightLabel2"
        Me._underfloorHeightLabel2.Size = New System.Drawing.Size(11, 12)
        Me._underfloorHeightLabel2.TabIndex = 2
        Me._underfloorHeightLabel2.Text = "（"
        '
        '_underfloorHeightLabel1
        '
        Me._underfloorHeightLabel1.AutoSize = True
        Me._underfloorHeightLabel1.Location = New System.Drawing.Point(35, 41)
        Me._underfloorHeightLabel1.Name = "_underfloorHeightLabel1"
        Me._underfloorHeightLabel1.Size = New System.Drawing.Size(294, 12)
        Me._underfloorHeightLabel1.TabIndex = 1
        Me._underfloorHeightLabel1.Text = "・点検に支障のない範囲で上記寸法に満たない部分の有無："
        '
        '_underfloorHeightCheckBox
        '
        Me._underfloorHeightCheckBox.AutoSize = True
        Me._underfloorHeightCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._underfloorHeightCheckBox.Location = New System.Drawing.Point(21, 18)
        Me._underfloorHeightCheckBox.Margin = New System.Windows.Forms.Padding(18, 10, 3, 3)
        Me._underfloorHeightCheckBox.Name = "_underfloorHeightCheckBox"
        Me._underfloorHeightCheckBox.Size = New System.Drawing.Size(186, 16)
        Me._underfloorHeightCheckBox.TabIndex = 0
        Me._underfloorHeightCheckBox.Text = "床下空間の有効高さ330mm以上"
        Me._underfloorHeightCheckBox.UseVisualStyleBackColor = False
        '
        '_behindHutAreaGroupBox
        '
        Me._behindHutAreaGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._behindHutAreaGroupBox.Controls.Add(Me._behindHutAreaCheckBox)
        Me._behindHutAreaGroupBox.Location = New System.Drawing.Point(26, 56)
        Me._behindHutAreaGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 10, 3)
        Me._behindHutAreaGroupBox.Name = "_behindHutAreaGroupBox"
        Me._behindHutAreaGroupBox.Size = New System.Drawing.Size(660, 46)
        Me._behindHutAreaGroupBox.TabIndex = 5
        Me._behindHutAreaGroupBox.TabStop = False
        Me._behindHutAreaGroupBox.Text = "小屋裏空間"
        '
        '_behindHutAreaCheckBox
        '
        Me._behindHutAreaCheckBox.AutoSize = True
        Me._behindHutAreaCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._behindHutAreaCheckBox.Location = New System.Drawing.Point(21, 18)
        Me._behindHutAreaCheckBox.Margin = New System.Windows.Forms.Padding(13, 10, 3, 3)
        Me._behindHutAreaCheckBox.Name = "_behindHutAreaCheckBox"
        Me._behindHutAreaCheckBox.Size = New System.Drawing.Size(179, 16)
        Me._behindHutAreaCheckBox.TabIndex = 0
        Me._behindHutAreaCheckBox.Text = "小屋裏空間ごとに点検口を設置"
        Me._behindHutAreaCheckBox.UseVisualStyleBackColor = False
        '
        '_underfloorAreaGroupBox
        '
        Me._underfloorAreaGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._underfloorAreaGroupBox.Controls.Add(Me._underfloorAreaCheckBox)
        Me._underfloorAreaGroupBox.Location = New System.Drawing.Point(26, 2)
        Me._underfloorAreaGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 10, 3)
        Me._underfloorAreaGroupBox.Name = "_underfloorAreaGroupBox"
        Me._underfloorAreaGroupBox.Size = New System.Drawing.Size(660, 46)
        Me._underfloorAreaGroupBox.TabIndex = 4
        Me._underfloorAreaGroupBox.TabStop = False
        Me._underfloorAreaGroupBox.Text = "床下空間"
        '
        '_underfloorAreaCheckBox
        '
        Me._underfloorAreaCheckBox.AutoSize = True
        Me._underfloorAreaCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._underfloorAreaCheckBox.Location = New System.Drawing.Point(21, 18)
        Me._underfloorAreaCheckBox.Margin = New System.Windows.Forms.Padding(13, 10, 3, 3)
        Me._underfloorAreaCheckBox.Name = "_underfloorAreaCheckBox"
        Me._underfloorAreaCheckBox.Size = New System.Drawing.Size(167, 16)
        Me._underfloorAreaCheckBox.TabIndex = 0
        Me._underfloorAreaCheckBox.Text = "床下空間ごとに点検口を設置"
        Me._underfloorAreaCheckBox.UseVisualStyleBackColor = False
        '
        '_notInspectionCheckBox
        '
        Me._notInspectionCheckBox.AutoSize = True
        Me._notInspectionCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._notInspectionCheckBox.Location = New System.Drawing.Point(26, 506)
        Me._notInspectionCheckBox.Name = "_notInspectionCheckBox"
        Me._notInspectionCheckBox.Size = New System.Drawing.Size(188, 16)
        Me._notInspectionCheckBox.TabIndex = 8
        Me._notInspectionCheckBox.Text = "該当なし (防錆の追加措置による)"
        Me._notInspectionCheckBox.UseVisualStyleBackColor = False
        '
        '_headerLabel8
        '
        Me._headerLabel8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel8.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel8.Location = New System.Drawing.Point(13, 478)
        Me._headerLabel8.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel8.Name = "_headerLabel8"
        Me._headerLabel8.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel8.Size = New System.Drawing.Size(684, 18)
        Me._headerLabel8.TabIndex = 7
        Me._headerLabel8.Text = "点検措置"
        '
        '_underFloorVentilationGroupBox
        '
        Me._underFloorVentilationGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._underFloorVentilationGroupBox.Controls.Add(Me.Label12)
        Me._underFloorVentilationGroupBox.Controls.Add(Me.Panel1)
        Me._underFloorVentilationGroupBox.Controls.Add(Me._underFloorVentilationDetailCheckBox3)
        Me._underFloorVentilationGroupBox.Controls.Add(Me._underFloorVentilationDetailCheckBox2)
        Me._underFloorVentilationGroupBox.Controls.Add(Me._underFloorVentilationDetailCheckBox1)
        Me._underFloorVentilationGroupBox.Controls.Add(Me.Label9)
        Me._underFloorVentilationGroupBox.Controls.Add(Me._underFloorVentilationCheckBox)
        Me._underFloorVentilationGroupBox.Controls.Add(Me._basicInsulationCheckBox)
        Me._underFloorVentilationGroupBox.Controls.Add(Me.Label5)
        Me._underFloorVentilationGroupBox.Location = New System.Drawing.Point(26, 262)
        Me._underFloorVentilationGroupBox.Margin = New System.Windows.Forms.Padding(26, 5, 10, 3)
        Me._underFloorVentilationGroupBox.Name = "_underFloorVentilationGroupBox"
        Me._underFloorVentilationGroupBox.Size = New System.Drawing.Size(660, 96)
        Me._underFloorVentilationGroupBox.TabIndex = 6
        Me._underFloorVentilationGroupBox.TabStop = False
        Me._underFloorVentilationGroupBox.Text = "床下換気措置"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(150, 70)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(187, 12)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "※一部基礎断熱工法の場合もチェック"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(26, 62)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(13, 3, 13, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(617, 1)
        Me.Panel1.TabIndex = 226
        '
        '_underFloorVentilationDetailCheckBox3
        '
        Me._underFloorVentilationDetailCheckBox3.AutoSize = True
        Me._underFloorVentilationDetailCheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me._underFloorVentilationDetailCheckBox3.Location = New System.Drawing.Point(211, 40)
        Me._underFloorVentilationDetailCheckBox3.Name = "_underFloorVentilationDetailCheckBox3"
        Me._underFloorVentilationDetailCheckBox3.Size = New System.Drawing.Size(55, 16)
        Me._underFloorVentilationDetailCheckBox3.TabIndex = 4
        Me._underFloorVentilationDetailCheckBox3.Text = "その他"
        Me._underFloorVentilationDetailCheckBox3.UseVisualStyleBackColor = False
        '
        '_underFloorVentilationDetailCheckBox2
        '
        Me._underFloorVentilationDetailCheckBox2.AutoSize = True
        Me._underFloorVentilationDetailCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._underFloorVentilationDetailCheckBox2.Location = New System.Drawing.Point(128, 40)
        Me._underFloorVentilationDetailCheckBox2.Name = "_underFloorVentilationDetailCheckBox2"
        Me._underFloorVentilationDetailCheckBox2.Size = New System.Drawing.Size(67, 16)
        Me._underFloorVentilationDetailCheckBox2.TabIndex = 3
        Me._underFloorVentilationDetailCheckBox2.Text = "ねこ土台"
        Me._underFloorVentilationDetailCheckBox2.UseVisualStyleBackColor = False
        '
        '_underFloorVentilationDetailCheckBox1
        '
        Me._underFloorVentilationDetailCheckBox1.AutoSize = True
        Me._underFloorVentilationDetailCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._underFloorVentilationDetailCheckBox1.Location = New System.Drawing.Point(49, 40)
        Me._underFloorVentilationDetailCheckBox1.Name = "_underFloorVentilationDetailCheckBox1"
        Me._underFloorVentilationDetailCheckBox1.Size = New System.Drawing.Size(60, 16)
        Me._underFloorVentilationDetailCheckBox1.TabIndex = 2
        Me._underFloorVentilationDetailCheckBox1.Text = "換気口"
        Me._underFloorVentilationDetailCheckBox1.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(272, 41)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(11, 12)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "）"
        '
        '_underFloorVentilationCheckBox
        '
        Me._underFloorVentilationCheckBox.AutoSize = True
        Me._underFloorVentilationCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._underFloorVentilationCheckBox.Location = New System.Drawing.Point(26, 18)
        Me._underFloorVentilationCheckBox.Name = "_underFloorVentilationCheckBox"
        Me._underFloorVentilationCheckBox.Size = New System.Drawing.Size(72, 16)
        Me._underFloorVentilationCheckBox.TabIndex = 0
        Me._underFloorVentilationCheckBox.Text = "換気措置"
        Me._underFloorVentilationCheckBox.UseVisualStyleBackColor = False
        '
        '_basicInsulationCheckBox
        '
        Me._basicInsulationCheckBox.AutoSize = True
        Me._basicInsulationCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._basicInsulationCheckBox.Location = New System.Drawing.Point(26, 69)
        Me._basicInsulationCheckBox.Name = "_basicInsulationCheckBox"
        Me._basicInsulationCheckBox.Size = New System.Drawing.Size(96, 16)
        Me._basicInsulationCheckBox.TabIndex = 7
        Me._basicInsulationCheckBox.Text = "基礎断熱工法"
        Me._basicInsulationCheckBox.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(32, 41)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(11, 12)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "（"
        '
        '_headerLabel5
        '
        Me._headerLabel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel5.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel5.Location = New System.Drawing.Point(13, 0)
        Me._headerLabel5.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel5.Name = "_headerLabel5"
        Me._headerLabel5.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel5.Size = New System.Drawing.Size(684, 18)
        Me._headerLabel5.TabIndex = 0
        Me._headerLabel5.Text = "構造躯体"
        '
        '_groundDampproofGroupBox
        '
        Me._groundDampproofGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._groundDampproofGroupBox.Controls.Add(Me._dampproofMethodCheckBox3)
        Me._groundDampproofGroupBox.Controls.Add(Me._dampproofMethodCheckBox2)
        Me._groundDampproofGroupBox.Controls.Add(Me._dampproofMethodCheckBox1)
        Me._groundDampproofGroupBox.Controls.Add(Me.Label8)
        Me._groundDampproofGroupBox.Controls.Add(Me.Label10)
        Me._groundDampproofGroupBox.Controls.Add(Me.Label7)
        Me._groundDampproofGroupBox.Location = New System.Drawing.Point(26, 208)
        Me._groundDampproofGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 10, 3)
        Me._groundDampproofGroupBox.Name = "_groundDampproofGroupBox"
        Me._groundDampproofGroupBox.Size = New System.Drawing.Size(660, 46)
        Me._groundDampproofGroupBox.TabIndex = 3
        Me._groundDampproofGroupBox.TabStop = False
        Me._groundDampproofGroupBox.Text = "床下地盤面の防湿措置"
        '
        '_dampproofMethodCheckBox3
        '
        Me._dampproofMethodCheckBox3.AutoSize = True
        Me._dampproofMethodCheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me._dampproofMethodCheckBox3.Location = New System.Drawing.Point(291, 19)
        Me._dampproofMethodCheckBox3.Name = "_dampproofMethodCheckBox3"
        Me._dampproofMethodCheckBox3.Size = New System.Drawing.Size(55, 16)
        Me._dampproofMethodCheckBox3.TabIndex = 4
        Me._dampproofMethodCheckBox3.Text = "その他"
        Me._dampproofMethodCheckBox3.UseVisualStyleBackColor = False
        '
        '_dampproofMethodCheckBox2
        '
        Me._dampproofMethodCheckBox2.AutoSize = True
        Me._dampproofMethodCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._dampproofMethodCheckBox2.Location = New System.Drawing.Point(195, 19)
        Me._dampproofMethodCheckBox2.Name = "_dampproofMethodCheckBox2"
        Me._dampproofMethodCheckBox2.Size = New System.Drawing.Size(83, 16)
        Me._dampproofMethodCheckBox2.TabIndex = 3
        Me._dampproofMethodCheckBox2.Text = "防湿フィルム"
        Me._dampproofMethodCheckBox2.UseVisualStyleBackColor = False
        '
        '_dampproofMethodCheckBox1
        '
        Me._dampproofMethodCheckBox1.AutoSize = True
        Me._dampproofMethodCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._dampproofMethodCheckBox1.Location = New System.Drawing.Point(107, 19)
        Me._dampproofMethodCheckBox1.Name = "_dampproofMethodCheckBox1"
        Me._dampproofMethodCheckBox1.Size = New System.Drawing.Size(74, 16)
        Me._dampproofMethodCheckBox1.TabIndex = 2
        Me._dampproofMethodCheckBox1.Text = "コンクリート"
        Me._dampproofMethodCheckBox1.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(352, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(11, 12)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "）"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(90, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(11, 12)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "（"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(24, 20)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 12)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "防湿方法："
        '
        '_steelMaterialWidthGroupBox
        '
        Me._steelMaterialWidthGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._steelMaterialWidthGroupBox.Controls.Add(Me.Label3)
        Me._steelMaterialWidthGroupBox.Controls.Add(Me.Label4)
        Me._steelMaterialWidthGroupBox.Controls.Add(Me._steelWidthOtherCheckBox1)
        Me._steelMaterialWidthGroupBox.Controls.Add(Me.Label6)
        Me._steelMaterialWidthGroupBox.Controls.Add(Me._steelWidthPedestalCheckBox1)
        Me._steelMaterialWidthGroupBox.Controls.Add(Me.Label11)
        Me._steelMaterialWidthGroupBox.Controls.Add(Me._steelWidthGeneralCheckBox1)
        Me._steelMaterialWidthGroupBox.Controls.Add(Me.Label61)
        Me._steelMaterialWidthGroupBox.Location = New System.Drawing.Point(26, 28)
        Me._steelMaterialWidthGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 10, 3)
        Me._steelMaterialWidthGroupBox.Name = "_steelMaterialWidthGroupBox"
        Me._steelMaterialWidthGroupBox.Size = New System.Drawing.Size(660, 140)
        Me._steelMaterialWidthGroupBox.TabIndex = 1
        Me._steelMaterialWidthGroupBox.TabStop = False
        Me._steelMaterialWidthGroupBox.Text = "鋼材の厚さ (最小)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(129, 98)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(247, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "※柱・梁・筋かい以外の部分に使用されている鋼材"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(127, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(184, 12)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "※地階を除く最下階の柱脚部が対象"
        '
        '_steelWidthOtherCheckBox1
        '
        Me._steelWidthOtherCheckBox1.AutoSize = True
        Me._steelWidthOtherCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._steelWidthOtherCheckBox1.Location = New System.Drawing.Point(68, 113)
        Me._steelWidthOtherCheckBox1.Name = "_steelWidthOtherCheckBox1"
        Me._steelWidthOtherCheckBox1.Size = New System.Drawing.Size(243, 16)
        Me._steelWidthOtherCheckBox1.TabIndex = 7
        Me._steelWidthOtherCheckBox1.Text = "鋼材の厚さに応じた防錆措置が講じられている"
        Me._steelWidthOtherCheckBox1.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(47, 98)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 12)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "・その他："
        '
        '_steelWidthPedestalCheckBox1
        '
        Me._steelWidthPedestalCheckBox1.AutoSize = True
        Me._steelWidthPedestalCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._steelWidthPedestalCheckBox1.Location = New System.Drawing.Point(68, 72)
        Me._steelWidthPedestalCheckBox1.Name = "_steelWidthPedestalCheckBox1"
        Me._steelWidthPedestalCheckBox1.Size = New System.Drawing.Size(243, 16)
        Me._steelWidthPedestalCheckBox1.TabIndex = 4
        Me._steelWidthPedestalCheckBox1.Text = "鋼材の厚さに応じた防錆措置が講じられている"
        Me._steelWidthPedestalCheckBox1.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(47, 57)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 12)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "・柱脚部："
        '
        '_steelWidthGeneralCheckBox1
        '
        Me._steelWidthGeneralCheckBox1.AutoSize = True
        Me._steelWidthGeneralCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._steelWidthGeneralCheckBox1.Location = New System.Drawing.Point(68, 30)
        Me._steelWidthGeneralCheckBox1.Name = "_steelWidthGeneralCheckBox1"
        Me._steelWidthGeneralCheckBox1.Size = New System.Drawing.Size(243, 16)
        Me._steelWidthGeneralCheckBox1.TabIndex = 1
        Me._steelWidthGeneralCheckBox1.Text = "鋼材の厚さに応じた防錆措置が講じられている"
        Me._steelWidthGeneralCheckBox1.UseVisualStyleBackColor = False
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(47, 15)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(53, 12)
        Me.Label61.TabIndex = 0
        Me.Label61.Text = "・一般部："
        '
        '_headerLabel7
        '
        Me._headerLabel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel7.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel7.Location = New System.Drawing.Point(13, 371)
        Me._headerLabel7.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel7.Name = "_headerLabel7"
        Me._headerLabel7.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel7.Size = New System.Drawing.Size(684, 18)
        Me._headerLabel7.TabIndex = 5
        Me._headerLabel7.Text = "小屋裏換気"
        '
        '_atticSpaceVentilationGroupBox
        '
        Me._atticSpaceVentilationGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._atticSpaceVentilationGroupBox.Controls.Add(Me.Label13)
        Me._atticSpaceVentilationGroupBox.Controls.Add(Me._atticSpaceVentilationCheckBox2)
        Me._atticSpaceVentilationGroupBox.Controls.Add(Me._atticSpaceVentilationCheckBox1)
        Me._atticSpaceVentilationGroupBox.Controls.Add(Me.Label64)
        Me._atticSpaceVentilationGroupBox.Location = New System.Drawing.Point(26, 399)
        Me._atticSpaceVentilationGroupBox.Margin = New System.Windows.Forms.Padding(13, 10, 10, 3)
        Me._atticSpaceVentilationGroupBox.Name = "_atticSpaceVentilationGroupBox"
        Me._atticSpaceVentilationGroupBox.Size = New System.Drawing.Size(660, 66)
        Me._atticSpaceVentilationGroupBox.TabIndex = 6
        Me._atticSpaceVentilationGroupBox.TabStop = False
        Me._atticSpaceVentilationGroupBox.Text = "小屋裏換気"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(392, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(224, 12)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "※いずれにも該当する場合はそれぞれにチェック"
        '
        '_atticSpaceVentilationCheckBox2
        '
        Me._atticSpaceVentilationCheckBox2.AutoSize = True
        Me._atticSpaceVentilationCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._atticSpaceVentilationCheckBox2.Location = New System.Drawing.Point(131, 40)
        Me._atticSpaceVentilationCheckBox2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._atticSpaceVentilationCheckBox2.Name = "_atticSpaceVentilationCheckBox2"
        Me._atticSpaceVentilationCheckBox2.Size = New System.Drawing.Size(235, 16)
        Me._atticSpaceVentilationCheckBox2.TabIndex = 2
        Me._atticSpaceVentilationCheckBox2.Text = "小屋裏 無 （屋根断熱工法・その他の措置）"
        Me._atticSpaceVentilationCheckBox2.UseVisualStyleBackColor = False
        '
        '_atticSpaceVentilationCheckBox1
        '
        Me._atticSpaceVentilationCheckBox1.AutoSize = True
        Me._atticSpaceVentilationCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._atticSpaceVentilationCheckBox1.Location = New System.Drawing.Point(131, 18)
        Me._atticSpaceVentilationCheckBox1.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._atticSpaceVentilationCheckBox1.Name = "_atticSpaceVentilationCheckBox1"
        Me._atticSpaceVentilationCheckBox1.Size = New System.Drawing.Size(167, 16)
        Me._atticSpaceVentilationCheckBox1.TabIndex = 1
        Me._atticSpaceVentilationCheckBox1.Text = "小屋裏 有 （換気措置による）"
        Me._atticSpaceVentilationCheckBox1.UseVisualStyleBackColor = False
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(20, 19)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(105, 12)
        Me.Label64.TabIndex = 0
        Me.Label64.Text = "小屋裏換気の措置："
        '
        '_headerLabel6
        '
        Me._headerLabel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel6.Location = New System.Drawing.Point(13, 180)
        Me._headerLabel6.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel6.Name = "_headerLabel6"
        Me._headerLabel6.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel6.Size = New System.Drawing.Size(684, 18)
        Me._headerLabel6.TabIndex = 2
        Me._headerLabel6.Text = "床下防湿措置等"
        '
        '_headerLabel1
        '
        Me._headerLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel1.Location = New System.Drawing.Point(13, 28)
        Me._headerLabel1.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel1.Name = "_headerLabel1"
        Me._headerLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel1.Size = New System.Drawing.Size(684, 18)
        Me._headerLabel1.TabIndex = 1
        Me._headerLabel1.Text = "認定書等"
        '
        '_credentialNumberLabel
        '
        Me._credentialNumberLabel.AutoSize = True
        Me._credentialNumberLabel.Location = New System.Drawing.Point(48, 151)
        Me._credentialNumberLabel.Name = "_credentialNumberLabel"
        Me._credentialNumberLabel.Size = New System.Drawing.Size(35, 12)
        Me._credentialNumberLabel.TabIndex = 10
        Me._credentialNumberLabel.Text = "番号："
        '
        '_credentialNumberTextBox
        '
        Me._credentialNumberTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._credentialNumberTextBox.Location = New System.Drawing.Point(89, 148)
        Me._credentialNumberTextBox.MaxLength = 30
        Me._credentialNumberTextBox.Name = "_credentialNumberTextBox"
        Me._credentialNumberTextBox.Size = New System.Drawing.Size(180, 19)
        Me._credentialNumberTextBox.TabIndex = 11
        '
        '_credentialMethodCheckBox2
        '
        Me._credentialMethodCheckBox2.AutoSize = True
        Me._credentialMethodCheckBox2.Location = New System.Drawing.Point(178, 126)
        Me._credentialMethodCheckBox2.Name = "_credentialMethodCheckBox2"
        Me._credentialMethodCheckBox2.Size = New System.Drawing.Size(84, 16)
        Me._credentialMethodCheckBox2.TabIndex = 9
        Me._credentialMethodCheckBox2.Text = "同等性証明"
        Me._credentialMethodCheckBox2.UseVisualStyleBackColor = True
        '
        '_credentialMethodCheckBox1
        '
        Me._credentialMethodCheckBox1.AutoSize = True
        Me._credentialMethodCheckBox1.Location = New System.Drawing.Point(50, 126)
        Me._credentialMethodCheckBox1.Name = "_credentialMethodCheckBox1"
        Me._credentialMethodCheckBox1.Size = New System.Drawing.Size(108, 16)
        Me._credentialMethodCheckBox1.TabIndex = 8
        Me._credentialMethodCheckBox1.Text = "型式性能確認書"
        Me._credentialMethodCheckBox1.UseVisualStyleBackColor = True
        '
        '_credentialCheckBox
        '
        Me._credentialCheckBox.AutoSize = True
        Me._credentialCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._credentialCheckBox.Location = New System.Drawing.Point(26, 56)
        Me._credentialCheckBox.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._credentialCheckBox.Name = "_credentialCheckBox"
        Me._credentialCheckBox.Size = New System.Drawing.Size(166, 16)
        Me._credentialCheckBox.TabIndex = 2
        Me._credentialCheckBox.Text = "認定書等（長期優良）の活用"
        Me._credentialCheckBox.UseVisualStyleBackColor = False
        '
        '_displayItemHeaderLabel2
        '
        Me._displayItemHeaderLabel2.AutoSize = True
        Me._displayItemHeaderLabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._displayItemHeaderLabel2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._displayItemHeaderLabel2.Location = New System.Drawing.Point(260, 3)
        Me._displayItemHeaderLabel2.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._displayItemHeaderLabel2.Name = "_displayItemHeaderLabel2"
        Me._displayItemHeaderLabel2.Size = New System.Drawing.Size(435, 12)
        Me._displayItemHeaderLabel2.TabIndex = 258
        Me._displayItemHeaderLabel2.Text = "※性能評価3-1劣化対策が等級3以外の場合はERIホームページの帳票を活用してくださ" & _
            "い"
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
        Me._displayItemHeaderLabel1.Size = New System.Drawing.Size(862, 18)
        Me._displayItemHeaderLabel1.TabIndex = 0
        Me._displayItemHeaderLabel1.Text = "1.構造躯体等の劣化対策 鉄骨造"
        '
        '_blockMainPanel
        '
        Me._blockMainPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockMainPanel.Controls.Add(Me._headerLabel4)
        Me._blockMainPanel.Controls.Add(Me._otherCheckBox)
        Me._blockMainPanel.Controls.Add(Me.Label2)
        Me._blockMainPanel.Controls.Add(Me._headerLabel2)
        Me._blockMainPanel.Controls.Add(Me._rustPreventionCheckBox)
        Me._blockMainPanel.Controls.Add(Me._underfloorMeasuresCheckBox3)
        Me._blockMainPanel.Controls.Add(Me._headerLabel3)
        Me._blockMainPanel.Controls.Add(Me._underfloorMeasuresCheckBox1)
        Me._blockMainPanel.Controls.Add(Me._underfloorMeasuresCheckBox2)
        Me._blockMainPanel.Location = New System.Drawing.Point(0, 177)
        Me._blockMainPanel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 3)
        Me._blockMainPanel.Name = "_blockMainPanel"
        Me._blockMainPanel.Size = New System.Drawing.Size(697, 211)
        Me._blockMainPanel.TabIndex = 12
        '
        '_headerLabel4
        '
        Me._headerLabel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel4.Location = New System.Drawing.Point(13, 158)
        Me._headerLabel4.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me._headerLabel4.Name = "_headerLabel4"
        Me._headerLabel4.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel4.Size = New System.Drawing.Size(684, 18)
        Me._headerLabel4.TabIndex = 7
        Me._headerLabel4.Text = "その他の確認項目"
        '
        '_otherCheckBox
        '
        Me._otherCheckBox.AutoSize = True
        Me._otherCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._otherCheckBox.Location = New System.Drawing.Point(26, 186)
        Me._otherCheckBox.Margin = New System.Windows.Forms.Padding(13, 13, 13, 3)
        Me._otherCheckBox.Name = "_otherCheckBox"
        Me._otherCheckBox.Size = New System.Drawing.Size(243, 16)
        Me._otherCheckBox.TabIndex = 8
        Me._otherCheckBox.Text = "3-1　劣化対策等級の設計内容説明書による"
        Me._otherCheckBox.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(249, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(169, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "※防錆の追加措置によらない場合"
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
        Me._headerLabel2.Size = New System.Drawing.Size(684, 18)
        Me._headerLabel2.TabIndex = 0
        Me._headerLabel2.Text = "床下措置・床下空間・小屋裏措置"
        '
        '_rustPreventionCheckBox
        '
        Me._rustPreventionCheckBox.AutoSize = True
        Me._rustPreventionCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._rustPreventionCheckBox.Location = New System.Drawing.Point(26, 129)
        Me._rustPreventionCheckBox.Name = "_rustPreventionCheckBox"
        Me._rustPreventionCheckBox.Size = New System.Drawing.Size(133, 16)
        Me._rustPreventionCheckBox.TabIndex = 6
        Me._rustPreventionCheckBox.Text = "防錆の追加措置による"
        Me._rustPreventionCheckBox.UseVisualStyleBackColor = False
        '
        '_underfloorMeasuresCheckBox3
        '
        Me._underfloorMeasuresCheckBox3.AutoSize = True
        Me._underfloorMeasuresCheckBox3.Location = New System.Drawing.Point(26, 72)
        Me._underfloorMeasuresCheckBox3.Name = "_underfloorMeasuresCheckBox3"
        Me._underfloorMeasuresCheckBox3.Size = New System.Drawing.Size(179, 16)
        Me._underfloorMeasuresCheckBox3.TabIndex = 4
        Me._underfloorMeasuresCheckBox3.Text = "小屋裏空間ごとに点検口を設置"
        Me._underfloorMeasuresCheckBox3.UseVisualStyleBackColor = True
        '
        '_headerLabel3
        '
        Me._headerLabel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel3.Location = New System.Drawing.Point(13, 101)
        Me._headerLabel3.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel3.Name = "_headerLabel3"
        Me._headerLabel3.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel3.Size = New System.Drawing.Size(684, 18)
        Me._headerLabel3.TabIndex = 5
        Me._headerLabel3.Text = "防錆措置"
        '
        '_underfloorMeasuresCheckBox1
        '
        Me._underfloorMeasuresCheckBox1.AutoSize = True
        Me._underfloorMeasuresCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._underfloorMeasuresCheckBox1.Location = New System.Drawing.Point(26, 28)
        Me._underfloorMeasuresCheckBox1.Name = "_underfloorMeasuresCheckBox1"
        Me._underfloorMeasuresCheckBox1.Size = New System.Drawing.Size(229, 16)
        Me._underfloorMeasuresCheckBox1.TabIndex = 2
        Me._underfloorMeasuresCheckBox1.Text = "区分けされた床下空間ごとに点検口を設置"
        Me._underfloorMeasuresCheckBox1.UseVisualStyleBackColor = False
        '
        '_underfloorMeasuresCheckBox2
        '
        Me._underfloorMeasuresCheckBox2.AutoSize = True
        Me._underfloorMeasuresCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._underfloorMeasuresCheckBox2.Location = New System.Drawing.Point(26, 50)
        Me._underfloorMeasuresCheckBox2.Name = "_underfloorMeasuresCheckBox2"
        Me._underfloorMeasuresCheckBox2.Size = New System.Drawing.Size(186, 16)
        Me._underfloorMeasuresCheckBox2.TabIndex = 3
        Me._underfloorMeasuresCheckBox2.Text = "床下空間の有効高さ330mm以上"
        Me._underfloorMeasuresCheckBox2.UseVisualStyleBackColor = False
        '
        '_descriptionPanel
        '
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
        Me._descriptionPanel.Size = New System.Drawing.Size(201, 155)
        Me._descriptionPanel.TabIndex = 188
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
        Me._descriptionCheckBox5.Location = New System.Drawing.Point(12, 77)
        Me._descriptionCheckBox5.Margin = New System.Windows.Forms.Padding(12, 5, 3, 3)
        Me._descriptionCheckBox5.Name = "_descriptionCheckBox5"
        Me._descriptionCheckBox5.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox5.TabIndex = 4
        Me._descriptionCheckBox5.Text = "矩計図"
        Me._descriptionCheckBox5.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox6
        '
        Me._descriptionCheckBox6.AutoSize = True
        Me._descriptionCheckBox6.Location = New System.Drawing.Point(87, 77)
        Me._descriptionCheckBox6.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox6.Name = "_descriptionCheckBox6"
        Me._descriptionCheckBox6.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox6.TabIndex = 5
        Me._descriptionCheckBox6.Text = "伏図等"
        Me._descriptionCheckBox6.UseVisualStyleBackColor = True
        '
        '_descriptionTextBox1
        '
        Me._descriptionTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox1.Location = New System.Drawing.Point(79, 98)
        Me._descriptionTextBox1.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox1.Name = "_descriptionTextBox1"
        Me._descriptionTextBox1.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox1.TabIndex = 8
        '
        '_descriptionLabel1
        '
        Me._descriptionLabel1.AutoSize = True
        Me._descriptionLabel1.Location = New System.Drawing.Point(12, 102)
        Me._descriptionLabel1.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._descriptionLabel1.Name = "_descriptionLabel1"
        Me._descriptionLabel1.Size = New System.Drawing.Size(36, 12)
        Me._descriptionLabel1.TabIndex = 6
        Me._descriptionLabel1.Text = "その他"
        '
        '_descriptionLabel2
        '
        Me._descriptionLabel2.AutoSize = True
        Me._descriptionLabel2.Location = New System.Drawing.Point(63, 126)
        Me._descriptionLabel2.Name = "_descriptionLabel2"
        Me._descriptionLabel2.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel2.TabIndex = 9
        Me._descriptionLabel2.Text = "2."
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(63, 101)
        Me.Label23.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(13, 12)
        Me.Label23.TabIndex = 7
        Me.Label23.Text = "1."
        '
        '_descriptionTextBox2
        '
        Me._descriptionTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox2.Location = New System.Drawing.Point(79, 123)
        Me._descriptionTextBox2.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox2.Name = "_descriptionTextBox2"
        Me._descriptionTextBox2.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox2.TabIndex = 10
        '
        '_descriptionCheckBox3
        '
        Me._descriptionCheckBox3.AutoSize = True
        Me._descriptionCheckBox3.Location = New System.Drawing.Point(12, 55)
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
        Me._descriptionCheckBox4.Location = New System.Drawing.Point(87, 55)
        Me._descriptionCheckBox4.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox4.Name = "_descriptionCheckBox4"
        Me._descriptionCheckBox4.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox4.TabIndex = 3
        Me._descriptionCheckBox4.Text = "断面図"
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
        Me._descriptionCheckBox1.Text = "仕様書"
        Me._descriptionCheckBox1.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox2
        '
        Me._descriptionCheckBox2.AutoSize = True
        Me._descriptionCheckBox2.Location = New System.Drawing.Point(87, 33)
        Me._descriptionCheckBox2.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox2.Name = "_descriptionCheckBox2"
        Me._descriptionCheckBox2.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox2.TabIndex = 1
        Me._descriptionCheckBox2.Text = "平面図"
        Me._descriptionCheckBox2.UseVisualStyleBackColor = True
        '
        'LongTermDeteriorationSteel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(917, 747)
        Me.Controls.Add(Me._descriptionPanel)
        Me.Controls.Add(Me._workAreaPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "LongTermDeteriorationSteel"
        Me.Text = "LongTermDeterioration"
        Me._workAreaPanel.ResumeLayout(False)
        Me._workAreaPanel.PerformLayout()
        Me._blockMainNewPanel.ResumeLayout(False)
        Me._blockMainNewPanel.PerformLayout()
        Me._blockPipePanel.ResumeLayout(False)
        Me._underfloorHeightGroupBox.ResumeLayout(False)
        Me._underfloorHeightGroupBox.PerformLayout()
        Me._behindHutAreaGroupBox.ResumeLayout(False)
        Me._behindHutAreaGroupBox.PerformLayout()
        Me._underfloorAreaGroupBox.ResumeLayout(False)
        Me._underfloorAreaGroupBox.PerformLayout()
        Me._underFloorVentilationGroupBox.ResumeLayout(False)
        Me._underFloorVentilationGroupBox.PerformLayout()
        Me._groundDampproofGroupBox.ResumeLayout(False)
        Me._groundDampproofGroupBox.PerformLayout()
        Me._steelMaterialWidthGroupBox.ResumeLayout(False)
        Me._steelMaterialWidthGroupBox.PerformLayout()
        Me._atticSpaceVentilationGroupBox.ResumeLayout(False)
        Me._atticSpaceVentilationGroupBox.PerformLayout()
        Me._blockMainPanel.ResumeLayout(False)
        Me._blockMainPanel.PerformLayout()
        Me._descriptionPanel.ResumeLayout(False)
        Me._descriptionPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
    Friend WithEvents _blockMainPanel As System.Windows.Forms.Panel
    Friend WithEvents _displayItemHeaderLabel2 As System.Windows.Forms.Label
    Friend WithEvents _displayItemHeaderLabel1 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel1 As System.Windows.Forms.Label
    Friend WithEvents _credentialNumberLabel As System.Windows.Forms.Label
    Friend WithEvents _credentialNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _credentialMethodCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _credentialMethodCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _credentialCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel2 As System.Windows.Forms.Label
    Friend WithEvents _rustPreventionCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _underfloorMeasuresCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel3 As System.Windows.Forms.Label
    Friend WithEvents _underfloorMeasuresCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _underfloorMeasuresCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel4 As System.Windows.Forms.Label
    Friend WithEvents _otherCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _blockMainNewPanel As System.Windows.Forms.Panel
    Friend WithEvents _underFloorVentilationGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents _underFloorVentilationDetailCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _underFloorVentilationDetailCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _underFloorVentilationDetailCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents _underFloorVentilationCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _basicInsulationCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel5 As System.Windows.Forms.Label
    Friend WithEvents _groundDampproofGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _dampproofMethodCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _dampproofMethodCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _dampproofMethodCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents _steelMaterialWidthGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents _steelWidthOtherCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents _steelWidthPedestalCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents _steelWidthGeneralCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel7 As System.Windows.Forms.Label
    Friend WithEvents _atticSpaceVentilationGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _atticSpaceVentilationCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _atticSpaceVentilationCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel6 As System.Windows.Forms.Label
    Friend WithEvents _notInspectionCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel8 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents _blockPipePanel As System.Windows.Forms.Panel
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
    Friend WithEvents _underfloorHeightGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _underfloorHeightCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _underfloorHeightCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _underfloorHeightLabel3 As System.Windows.Forms.Label
    Friend WithEvents _underfloorHeightLabel2 As System.Windows.Forms.Label
    Friend WithEvents _underfloorHeightLabel1 As System.Windows.Forms.Label
    Friend WithEvents _underfloorHeightCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _behindHutAreaGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _behindHutAreaCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _underfloorAreaGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _underfloorAreaCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _evaluationCredentialMethodCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _evaluationCredentialNumberLabel As System.Windows.Forms.Label
    Friend WithEvents _evaluationCredentialNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _evaluationCredentialMethodCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _evaluationCredentialMethodCheckBox1 As System.Windows.Forms.CheckBox

End Class

End Namespace
