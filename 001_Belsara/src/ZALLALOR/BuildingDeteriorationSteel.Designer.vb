Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BuildingDeteriorationSteel
    Inherits ZALLALOR.BuildingWorkPageFormBase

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
        Me._workAreaPanel = New System.Windows.Forms.Panel()
        Me._blockMainContainerPanel = New System.Windows.Forms.Panel()
        Me._blockOtherStructureMaterialPanel = New System.Windows.Forms.Panel()
        Me._headerLabel6 = New System.Windows.Forms.Label()
        Me._otherStructureMaterialCheckBox = New System.Windows.Forms.CheckBox()
        Me._blockMainPanel = New System.Windows.Forms.Panel()
        Me._underFloorVentilationGroupBox = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me._underFloorVentilationDetailCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._underFloorVentilationDetailCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._underFloorVentilationDetailCheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me._underFloorVentilationCheckBox = New System.Windows.Forms.CheckBox()
        Me._basicInsulationCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me._headerLabel2 = New System.Windows.Forms.Label()
        Me._groundDampproofGroupBox = New System.Windows.Forms.GroupBox()
        Me._dampproofMethodCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._dampproofMethodCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._dampproofMethodCheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me._steelMaterialWidthGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me._steelWidthGeneralTextBox = New System.Windows.Forms.TextBox()
        Me._steelWidthGeneralCheckBox4 = New System.Windows.Forms.CheckBox()
        Me._steelWidthGeneralCheckBox3 = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me._steelWidthPedestalTextBox = New System.Windows.Forms.TextBox()
        Me._steelWidthPedestalCheckBox4 = New System.Windows.Forms.CheckBox()
        Me._steelWidthPedestalCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._steelWidthOtherCheckBox4 = New System.Windows.Forms.CheckBox()
        Me._steelWidthOtherCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._steelWidthOtherCredentialLabel = New System.Windows.Forms.Label()
        Me._steelWidthOtherTextBox = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me._steelWidthOtherCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._steelWidthOtherCheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._steelWidthPedestalCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._steelWidthPedestalCheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._steelWidthGeneralCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._steelWidthGeneralCheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me._headerLabel4 = New System.Windows.Forms.Label()
        Me._atticSpaceVentilationGroupBox = New System.Windows.Forms.GroupBox()
        Me._atticSpaceVentilationCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._atticSpaceVentilationCheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me._headerLabel3 = New System.Windows.Forms.Label()
        Me._headerLabel1 = New System.Windows.Forms.Label()
        Me._credentialMethodLabel = New System.Windows.Forms.Label()
        Me._credentialNumberLabel = New System.Windows.Forms.Label()
        Me._credentialNumberTextBox = New System.Windows.Forms.TextBox()
        Me._credentialMethodCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._credentialMethodCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._credentialMethodCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._credentialCheckBox = New System.Windows.Forms.CheckBox()
        Me._rankGroupBox = New System.Windows.Forms.GroupBox()
        Me._rankCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._rankCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._rankCheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me._descriptionPanel = New System.Windows.Forms.Panel()
        Me._descriptionCheckBox4 = New System.Windows.Forms.CheckBox()
        Me._descriptionCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._descriptionCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._descriptionLabel3 = New System.Windows.Forms.Label()
        Me._descriptionCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._descriptionHeaderLabel = New System.Windows.Forms.Label()
        Me._descriptionTextBox1 = New System.Windows.Forms.TextBox()
        Me._descriptionLabel1 = New System.Windows.Forms.Label()
        Me._descriptionLabel2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me._descriptionTextBox2 = New System.Windows.Forms.TextBox()
        Me._descriptionTextBox3 = New System.Windows.Forms.TextBox()
        Me._workAreaPanel.SuspendLayout()
        Me._blockMainContainerPanel.SuspendLayout()
        Me._blockOtherStructureMaterialPanel.SuspendLayout()
        Me._blockMainPanel.SuspendLayout()
        Me._underFloorVentilationGroupBox.SuspendLayout()
        Me._groundDampproofGroupBox.SuspendLayout()
        Me._steelMaterialWidthGroupBox.SuspendLayout()
        Me._atticSpaceVentilationGroupBox.SuspendLayout()
        Me._rankGroupBox.SuspendLayout()
        Me._descriptionPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.AutoScroll = True
        Me._workAreaPanel.Controls.Add(Me._blockMainContainerPanel)
        Me._workAreaPanel.Location = New System.Drawing.Point(7, 7)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(640, 880)
        Me._workAreaPanel.TabIndex = 183
        '
        '_blockMainContainerPanel
        '
        Me._blockMainContainerPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockMainContainerPanel.Controls.Add(Me._blockOtherStructureMaterialPanel)
        Me._blockMainContainerPanel.Controls.Add(Me._blockMainPanel)
        Me._blockMainContainerPanel.Controls.Add(Me._headerLabel1)
        Me._blockMainContainerPanel.Controls.Add(Me._credentialMethodLabel)
        Me._blockMainContainerPanel.Controls.Add(Me._credentialNumberLabel)
        Me._blockMainContainerPanel.Controls.Add(Me._credentialNumberTextBox)
        Me._blockMainContainerPanel.Controls.Add(Me._credentialMethodCheckBox3)
        Me._blockMainContainerPanel.Controls.Add(Me._credentialMethodCheckBox2)
        Me._blockMainContainerPanel.Controls.Add(Me._credentialMethodCheckBox1)
        Me._blockMainContainerPanel.Controls.Add(Me._credentialCheckBox)
        Me._blockMainContainerPanel.Controls.Add(Me._rankGroupBox)
        Me._blockMainContainerPanel.Controls.Add(Me.Label43)
        Me._blockMainContainerPanel.Location = New System.Drawing.Point(0, 0)
        Me._blockMainContainerPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._blockMainContainerPanel.Name = "_blockMainContainerPanel"
        Me._blockMainContainerPanel.Size = New System.Drawing.Size(640, 860)
        Me._blockMainContainerPanel.TabIndex = 182
        '
        '_blockOtherStructureMaterialPanel
        '
        Me._blockOtherStructureMaterialPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockOtherStructureMaterialPanel.Controls.Add(Me._headerLabel6)
        Me._blockOtherStructureMaterialPanel.Controls.Add(Me._otherStructureMaterialCheckBox)
        Me._blockOtherStructureMaterialPanel.Location = New System.Drawing.Point(0, 796)
        Me._blockOtherStructureMaterialPanel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 3)
        Me._blockOtherStructureMaterialPanel.Name = "_blockOtherStructureMaterialPanel"
        Me._blockOtherStructureMaterialPanel.Size = New System.Drawing.Size(640, 56)
        Me._blockOtherStructureMaterialPanel.TabIndex = 254
        '
        '_headerLabel6
        '
        Me._headerLabel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel6.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel6.Location = New System.Drawing.Point(13, 0)
        Me._headerLabel6.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me._headerLabel6.Name = "_headerLabel6"
        Me._headerLabel6.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel6.Size = New System.Drawing.Size(616, 18)
        Me._headerLabel6.TabIndex = 0
        Me._headerLabel6.Text = "その他の構造部材"
        '
        '_otherStructureMaterialCheckBox
        '
        Me._otherStructureMaterialCheckBox.AutoSize = True
        Me._otherStructureMaterialCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._otherStructureMaterialCheckBox.Location = New System.Drawing.Point(26, 31)
        Me._otherStructureMaterialCheckBox.Margin = New System.Windows.Forms.Padding(13, 13, 13, 3)
        Me._otherStructureMaterialCheckBox.Name = "_otherStructureMaterialCheckBox"
        Me._otherStructureMaterialCheckBox.Size = New System.Drawing.Size(297, 16)
        Me._otherStructureMaterialCheckBox.TabIndex = 16
        Me._otherStructureMaterialCheckBox.Text = "建築基準法施行令第37条及び第80条の2の規定に適合"
        Me._otherStructureMaterialCheckBox.UseVisualStyleBackColor = False
        '
        '_blockMainPanel
        '
        Me._blockMainPanel.Controls.Add(Me._underFloorVentilationGroupBox)
        Me._blockMainPanel.Controls.Add(Me._headerLabel2)
        Me._blockMainPanel.Controls.Add(Me._groundDampproofGroupBox)
        Me._blockMainPanel.Controls.Add(Me._steelMaterialWidthGroupBox)
        Me._blockMainPanel.Controls.Add(Me._headerLabel4)
        Me._blockMainPanel.Controls.Add(Me._atticSpaceVentilationGroupBox)
        Me._blockMainPanel.Controls.Add(Me._headerLabel3)
        Me._blockMainPanel.Location = New System.Drawing.Point(0, 182)
        Me._blockMainPanel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 3)
        Me._blockMainPanel.Name = "_blockMainPanel"
        Me._blockMainPanel.Size = New System.Drawing.Size(640, 610)
        Me._blockMainPanel.TabIndex = 255
        '
        '_underFloorVentilationGroupBox
        '
        Me._underFloorVentilationGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._underFloorVentilationGroupBox.Controls.Add(Me.Panel1)
        Me._underFloorVentilationGroupBox.Controls.Add(Me._underFloorVentilationDetailCheckBox3)
        Me._underFloorVentilationGroupBox.Controls.Add(Me._underFloorVentilationDetailCheckBox2)
        Me._underFloorVentilationGroupBox.Controls.Add(Me._underFloorVentilationDetailCheckBox1)
        Me._underFloorVentilationGroupBox.Controls.Add(Me.Label9)
        Me._underFloorVentilationGroupBox.Controls.Add(Me._underFloorVentilationCheckBox)
        Me._underFloorVentilationGroupBox.Controls.Add(Me._basicInsulationCheckBox)
        Me._underFloorVentilationGroupBox.Controls.Add(Me.Label5)
        Me._underFloorVentilationGroupBox.Location = New System.Drawing.Point(26, 396)
        Me._underFloorVentilationGroupBox.Margin = New System.Windows.Forms.Padding(26, 5, 10, 3)
        Me._underFloorVentilationGroupBox.Name = "_underFloorVentilationGroupBox"
        Me._underFloorVentilationGroupBox.Size = New System.Drawing.Size(603, 96)
        Me._underFloorVentilationGroupBox.TabIndex = 250
        Me._underFloorVentilationGroupBox.TabStop = False
        Me._underFloorVentilationGroupBox.Text = "床下換気措置"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(26, 62)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(13, 3, 13, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(560, 1)
        Me.Panel1.TabIndex = 226
        '
        '_underFloorVentilationDetailCheckBox3
        '
        Me._underFloorVentilationDetailCheckBox3.AutoSize = True
        Me._underFloorVentilationDetailCheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me._underFloorVentilationDetailCheckBox3.Location = New System.Drawing.Point(211, 40)
        Me._underFloorVentilationDetailCheckBox3.Name = "_underFloorVentilationDetailCheckBox3"
        Me._underFloorVentilationDetailCheckBox3.Size = New System.Drawing.Size(55, 16)
        Me._underFloorVentilationDetailCheckBox3.TabIndex = 218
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
        Me._underFloorVentilationDetailCheckBox2.TabIndex = 217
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
        Me._underFloorVentilationDetailCheckBox1.TabIndex = 216
        Me._underFloorVentilationDetailCheckBox1.Text = "換気口"
        Me._underFloorVentilationDetailCheckBox1.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(272, 41)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(11, 12)
        Me.Label9.TabIndex = 215
        Me.Label9.Text = "）"
        '
        '_underFloorVentilationCheckBox
        '
        Me._underFloorVentilationCheckBox.AutoSize = True
        Me._underFloorVentilationCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._underFloorVentilationCheckBox.Location = New System.Drawing.Point(26, 18)
        Me._underFloorVentilationCheckBox.Name = "_underFloorVentilationCheckBox"
        Me._underFloorVentilationCheckBox.Size = New System.Drawing.Size(72, 16)
        Me._underFloorVentilationCheckBox.TabIndex = 214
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
        Me._basicInsulationCheckBox.TabIndex = 214
        Me._basicInsulationCheckBox.Text = "基礎断熱工法"
        Me._basicInsulationCheckBox.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(32, 41)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(11, 12)
        Me.Label5.TabIndex = 215
        Me.Label5.Text = "（"
        '
        '_headerLabel2
        '
        Me._headerLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel2.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel2.Location = New System.Drawing.Point(13, 0)
        Me._headerLabel2.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel2.Name = "_headerLabel2"
        Me._headerLabel2.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel2.Size = New System.Drawing.Size(616, 18)
        Me._headerLabel2.TabIndex = 241
        Me._headerLabel2.Text = "構造躯体"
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
        Me._groundDampproofGroupBox.Location = New System.Drawing.Point(26, 342)
        Me._groundDampproofGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 10, 3)
        Me._groundDampproofGroupBox.Name = "_groundDampproofGroupBox"
        Me._groundDampproofGroupBox.Size = New System.Drawing.Size(603, 46)
        Me._groundDampproofGroupBox.TabIndex = 249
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
        Me._dampproofMethodCheckBox3.TabIndex = 218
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
        Me._dampproofMethodCheckBox2.TabIndex = 217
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
        Me._dampproofMethodCheckBox1.TabIndex = 216
        Me._dampproofMethodCheckBox1.Text = "コンクリート"
        Me._dampproofMethodCheckBox1.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(352, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(11, 12)
        Me.Label8.TabIndex = 215
        Me.Label8.Text = "）"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(90, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(11, 12)
        Me.Label10.TabIndex = 215
        Me.Label10.Text = "（"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(24, 20)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 12)
        Me.Label7.TabIndex = 215
        Me.Label7.Text = "防湿方法："
        '
        '_steelMaterialWidthGroupBox
        '
        Me._steelMaterialWidthGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._steelMaterialWidthGroupBox.Controls.Add(Me.Label13)
        Me._steelMaterialWidthGroupBox.Controls.Add(Me._steelWidthGeneralTextBox)
        Me._steelMaterialWidthGroupBox.Controls.Add(Me._steelWidthGeneralCheckBox4)
        Me._steelMaterialWidthGroupBox.Controls.Add(Me._steelWidthGeneralCheckBox3)
        Me._steelMaterialWidthGroupBox.Controls.Add(Me.Label12)
        Me._steelMaterialWidthGroupBox.Controls.Add(Me._steelWidthPedestalTextBox)
        Me._steelMaterialWidthGroupBox.Controls.Add(Me._steelWidthPedestalCheckBox4)
        Me._steelMaterialWidthGroupBox.Controls.Add(Me._steelWidthPedestalCheckBox3)
        Me._steelMaterialWidthGroupBox.Controls.Add(Me._steelWidthOtherCheckBox4)
        Me._steelMaterialWidthGroupBox.Controls.Add(Me._steelWidthOtherCheckBox3)
        Me._steelMaterialWidthGroupBox.Controls.Add(Me._steelWidthOtherCredentialLabel)
        Me._steelMaterialWidthGroupBox.Controls.Add(Me._steelWidthOtherTextBox)
        Me._steelMaterialWidthGroupBox.Controls.Add(Me.Label3)
        Me._steelMaterialWidthGroupBox.Controls.Add(Me.Label4)
        Me._steelMaterialWidthGroupBox.Controls.Add(Me._steelWidthOtherCheckBox2)
        Me._steelMaterialWidthGroupBox.Controls.Add(Me._steelWidthOtherCheckBox1)
        Me._steelMaterialWidthGroupBox.Controls.Add(Me.Label2)
        Me._steelMaterialWidthGroupBox.Controls.Add(Me._steelWidthPedestalCheckBox2)
        Me._steelMaterialWidthGroupBox.Controls.Add(Me._steelWidthPedestalCheckBox1)
        Me._steelMaterialWidthGroupBox.Controls.Add(Me.Label1)
        Me._steelMaterialWidthGroupBox.Controls.Add(Me._steelWidthGeneralCheckBox2)
        Me._steelMaterialWidthGroupBox.Controls.Add(Me._steelWidthGeneralCheckBox1)
        Me._steelMaterialWidthGroupBox.Controls.Add(Me.Label61)
        Me._steelMaterialWidthGroupBox.Location = New System.Drawing.Point(26, 28)
        Me._steelMaterialWidthGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 10, 3)
        Me._steelMaterialWidthGroupBox.Name = "_steelMaterialWidthGroupBox"
        Me._steelMaterialWidthGroupBox.Size = New System.Drawing.Size(603, 275)
        Me._steelMaterialWidthGroupBox.TabIndex = 213
        Me._steelMaterialWidthGroupBox.TabStop = False
        Me._steelMaterialWidthGroupBox.Text = "鋼材の厚さ (最小)"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(66, 75)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(59, 12)
        Me.Label13.TabIndex = 257
        Me.Label13.Text = "認定番号："
        '
        '_steelWidthGeneralTextBox
        '
        Me._steelWidthGeneralTextBox.Location = New System.Drawing.Point(135, 72)
        Me._steelWidthGeneralTextBox.Name = "_steelWidthGeneralTextBox"
        Me._steelWidthGeneralTextBox.Size = New System.Drawing.Size(180, 19)
        Me._steelWidthGeneralTextBox.TabIndex = 256
        '
        '_steelWidthGeneralCheckBox4
        '
        Me._steelWidthGeneralCheckBox4.AutoSize = True
        Me._steelWidthGeneralCheckBox4.Location = New System.Drawing.Point(217, 52)
        Me._steelWidthGeneralCheckBox4.Name = "_steelWidthGeneralCheckBox4"
        Me._steelWidthGeneralCheckBox4.Size = New System.Drawing.Size(120, 16)
        Me._steelWidthGeneralCheckBox4.TabIndex = 255
        Me._steelWidthGeneralCheckBox4.Text = "特別評価方法認定"
        Me._steelWidthGeneralCheckBox4.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me._steelWidthGeneralCheckBox4.UseVisualStyleBackColor = True
        '
        '_steelWidthGeneralCheckBox3
        '
        Me._steelWidthGeneralCheckBox3.AutoSize = True
        Me._steelWidthGeneralCheckBox3.Location = New System.Drawing.Point(135, 52)
        Me._steelWidthGeneralCheckBox3.Name = "_steelWidthGeneralCheckBox3"
        Me._steelWidthGeneralCheckBox3.Size = New System.Drawing.Size(72, 16)
        Me._steelWidthGeneralCheckBox3.TabIndex = 254
        Me._steelWidthGeneralCheckBox3.Text = "型式認定"
        Me._steelWidthGeneralCheckBox3.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(66, 161)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 12)
        Me.Label12.TabIndex = 253
        Me.Label12.Text = "認定番号："
        '
        '_steelWidthPedestalTextBox
        '
        Me._steelWidthPedestalTextBox.Location = New System.Drawing.Point(135, 158)
        Me._steelWidthPedestalTextBox.Name = "_steelWidthPedestalTextBox"
        Me._steelWidthPedestalTextBox.Size = New System.Drawing.Size(180, 19)
        Me._steelWidthPedestalTextBox.TabIndex = 252
        '
        '_steelWidthPedestalCheckBox4
        '
        Me._steelWidthPedestalCheckBox4.AutoSize = True
        Me._steelWidthPedestalCheckBox4.Location = New System.Drawing.Point(217, 138)
        Me._steelWidthPedestalCheckBox4.Name = "_steelWidthPedestalCheckBox4"
        Me._steelWidthPedestalCheckBox4.Size = New System.Drawing.Size(120, 16)
        Me._steelWidthPedestalCheckBox4.TabIndex = 251
        Me._steelWidthPedestalCheckBox4.Text = "特別評価方法認定"
        Me._steelWidthPedestalCheckBox4.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me._steelWidthPedestalCheckBox4.UseVisualStyleBackColor = True
        '
        '_steelWidthPedestalCheckBox3
        '
        Me._steelWidthPedestalCheckBox3.AutoSize = True
        Me._steelWidthPedestalCheckBox3.Location = New System.Drawing.Point(135, 138)
        Me._steelWidthPedestalCheckBox3.Name = "_steelWidthPedestalCheckBox3"
        Me._steelWidthPedestalCheckBox3.Size = New System.Drawing.Size(72, 16)
        Me._steelWidthPedestalCheckBox3.TabIndex = 250
        Me._steelWidthPedestalCheckBox3.Text = "型式認定"
        Me._steelWidthPedestalCheckBox3.UseVisualStyleBackColor = True
        '
        '_steelWidthOtherCheckBox4
        '
        Me._steelWidthOtherCheckBox4.AutoSize = True
        Me._steelWidthOtherCheckBox4.Location = New System.Drawing.Point(216, 227)
        Me._steelWidthOtherCheckBox4.Name = "_steelWidthOtherCheckBox4"
        Me._steelWidthOtherCheckBox4.Size = New System.Drawing.Size(120, 16)
        Me._steelWidthOtherCheckBox4.TabIndex = 249
        Me._steelWidthOtherCheckBox4.Text = "特別評価方法認定"
        Me._steelWidthOtherCheckBox4.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me._steelWidthOtherCheckBox4.UseVisualStyleBackColor = True
        '
        '_steelWidthOtherCheckBox3
        '
        Me._steelWidthOtherCheckBox3.AutoSize = True
        Me._steelWidthOtherCheckBox3.Location = New System.Drawing.Point(135, 227)
        Me._steelWidthOtherCheckBox3.Name = "_steelWidthOtherCheckBox3"
        Me._steelWidthOtherCheckBox3.Size = New System.Drawing.Size(72, 16)
        Me._steelWidthOtherCheckBox3.TabIndex = 248
        Me._steelWidthOtherCheckBox3.Text = "型式認定"
        Me._steelWidthOtherCheckBox3.UseVisualStyleBackColor = True
        '
        '_steelWidthOtherCredentialLabel
        '
        Me._steelWidthOtherCredentialLabel.AutoSize = True
        Me._steelWidthOtherCredentialLabel.Location = New System.Drawing.Point(66, 250)
        Me._steelWidthOtherCredentialLabel.Name = "_steelWidthOtherCredentialLabel"
        Me._steelWidthOtherCredentialLabel.Size = New System.Drawing.Size(59, 12)
        Me._steelWidthOtherCredentialLabel.TabIndex = 247
        Me._steelWidthOtherCredentialLabel.Text = "認定番号："
        '
        '_steelWidthOtherTextBox
        '
        Me._steelWidthOtherTextBox.Location = New System.Drawing.Point(135, 247)
        Me._steelWidthOtherTextBox.Name = "_steelWidthOtherTextBox"
        Me._steelWidthOtherTextBox.Size = New System.Drawing.Size(180, 19)
        Me._steelWidthOtherTextBox.TabIndex = 217
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(129, 190)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(247, 12)
        Me.Label3.TabIndex = 216
        Me.Label3.Text = "※柱・梁・筋かい以外の部分に使用されている鋼材"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(127, 101)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(184, 12)
        Me.Label4.TabIndex = 215
        Me.Label4.Text = "※地階を除く最下階の柱脚部が対象"
        '
        '_steelWidthOtherCheckBox2
        '
        Me._steelWidthOtherCheckBox2.AutoSize = True
        Me._steelWidthOtherCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._steelWidthOtherCheckBox2.Location = New System.Drawing.Point(68, 227)
        Me._steelWidthOtherCheckBox2.Name = "_steelWidthOtherCheckBox2"
        Me._steelWidthOtherCheckBox2.Size = New System.Drawing.Size(55, 16)
        Me._steelWidthOtherCheckBox2.TabIndex = 214
        Me._steelWidthOtherCheckBox2.Text = "その他"
        Me._steelWidthOtherCheckBox2.UseVisualStyleBackColor = False
        '
        '_steelWidthOtherCheckBox1
        '
        Me._steelWidthOtherCheckBox1.AutoSize = True
        Me._steelWidthOtherCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._steelWidthOtherCheckBox1.Location = New System.Drawing.Point(68, 205)
        Me._steelWidthOtherCheckBox1.Name = "_steelWidthOtherCheckBox1"
        Me._steelWidthOtherCheckBox1.Size = New System.Drawing.Size(243, 16)
        Me._steelWidthOtherCheckBox1.TabIndex = 213
        Me._steelWidthOtherCheckBox1.Text = "鋼材の厚さに応じた防錆措置が講じられている"
        Me._steelWidthOtherCheckBox1.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(47, 190)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 12)
        Me.Label2.TabIndex = 212
        Me.Label2.Text = "・その他："
        '
        '_steelWidthPedestalCheckBox2
        '
        Me._steelWidthPedestalCheckBox2.AutoSize = True
        Me._steelWidthPedestalCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._steelWidthPedestalCheckBox2.Location = New System.Drawing.Point(68, 138)
        Me._steelWidthPedestalCheckBox2.Name = "_steelWidthPedestalCheckBox2"
        Me._steelWidthPedestalCheckBox2.Size = New System.Drawing.Size(55, 16)
        Me._steelWidthPedestalCheckBox2.TabIndex = 211
        Me._steelWidthPedestalCheckBox2.Text = "その他"
        Me._steelWidthPedestalCheckBox2.UseVisualStyleBackColor = False
        '
        '_steelWidthPedestalCheckBox1
        '
        Me._steelWidthPedestalCheckBox1.AutoSize = True
        Me._steelWidthPedestalCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._steelWidthPedestalCheckBox1.Location = New System.Drawing.Point(68, 116)
        Me._steelWidthPedestalCheckBox1.Name = "_steelWidthPedestalCheckBox1"
        Me._steelWidthPedestalCheckBox1.Size = New System.Drawing.Size(243, 16)
        Me._steelWidthPedestalCheckBox1.TabIndex = 210
        Me._steelWidthPedestalCheckBox1.Text = "鋼材の厚さに応じた防錆措置が講じられている"
        Me._steelWidthPedestalCheckBox1.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(47, 101)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 209
        Me.Label1.Text = "・柱脚部："
        '
        '_steelWidthGeneralCheckBox2
        '
        Me._steelWidthGeneralCheckBox2.AutoSize = True
        Me._steelWidthGeneralCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._steelWidthGeneralCheckBox2.Location = New System.Drawing.Point(68, 52)
        Me._steelWidthGeneralCheckBox2.Name = "_steelWidthGeneralCheckBox2"
        Me._steelWidthGeneralCheckBox2.Size = New System.Drawing.Size(55, 16)
        Me._steelWidthGeneralCheckBox2.TabIndex = 208
        Me._steelWidthGeneralCheckBox2.Text = "その他"
        Me._steelWidthGeneralCheckBox2.UseVisualStyleBackColor = False
        '
        '_steelWidthGeneralCheckBox1
        '
        Me._steelWidthGeneralCheckBox1.AutoSize = True
        Me._steelWidthGeneralCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._steelWidthGeneralCheckBox1.Location = New System.Drawing.Point(68, 30)
        Me._steelWidthGeneralCheckBox1.Name = "_steelWidthGeneralCheckBox1"
        Me._steelWidthGeneralCheckBox1.Size = New System.Drawing.Size(243, 16)
        Me._steelWidthGeneralCheckBox1.TabIndex = 207
        Me._steelWidthGeneralCheckBox1.Text = "鋼材の厚さに応じた防錆措置が講じられている"
        Me._steelWidthGeneralCheckBox1.UseVisualStyleBackColor = False
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(47, 15)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(53, 12)
        Me.Label61.TabIndex = 205
        Me.Label61.Text = "・一般部："
        '
        '_headerLabel4
        '
        Me._headerLabel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel4.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel4.Location = New System.Drawing.Point(13, 505)
        Me._headerLabel4.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel4.Name = "_headerLabel4"
        Me._headerLabel4.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel4.Size = New System.Drawing.Size(616, 18)
        Me._headerLabel4.TabIndex = 241
        Me._headerLabel4.Text = "小屋裏換気"
        '
        '_atticSpaceVentilationGroupBox
        '
        Me._atticSpaceVentilationGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._atticSpaceVentilationGroupBox.Controls.Add(Me._atticSpaceVentilationCheckBox2)
        Me._atticSpaceVentilationGroupBox.Controls.Add(Me._atticSpaceVentilationCheckBox1)
        Me._atticSpaceVentilationGroupBox.Controls.Add(Me.Label64)
        Me._atticSpaceVentilationGroupBox.Location = New System.Drawing.Point(26, 533)
        Me._atticSpaceVentilationGroupBox.Margin = New System.Windows.Forms.Padding(13, 10, 10, 3)
        Me._atticSpaceVentilationGroupBox.Name = "_atticSpaceVentilationGroupBox"
        Me._atticSpaceVentilationGroupBox.Size = New System.Drawing.Size(603, 66)
        Me._atticSpaceVentilationGroupBox.TabIndex = 216
        Me._atticSpaceVentilationGroupBox.TabStop = False
        Me._atticSpaceVentilationGroupBox.Text = "小屋裏換気"
        '
        '_atticSpaceVentilationCheckBox2
        '
        Me._atticSpaceVentilationCheckBox2.AutoSize = True
        Me._atticSpaceVentilationCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._atticSpaceVentilationCheckBox2.Location = New System.Drawing.Point(131, 40)
        Me._atticSpaceVentilationCheckBox2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._atticSpaceVentilationCheckBox2.Name = "_atticSpaceVentilationCheckBox2"
        Me._atticSpaceVentilationCheckBox2.Size = New System.Drawing.Size(235, 16)
        Me._atticSpaceVentilationCheckBox2.TabIndex = 210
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
        Me._atticSpaceVentilationCheckBox1.TabIndex = 209
        Me._atticSpaceVentilationCheckBox1.Text = "小屋裏 有 （換気措置による）"
        Me._atticSpaceVentilationCheckBox1.UseVisualStyleBackColor = False
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(20, 19)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(105, 12)
        Me.Label64.TabIndex = 203
        Me.Label64.Text = "小屋裏換気の措置："
        '
        '_headerLabel3
        '
        Me._headerLabel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel3.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel3.Location = New System.Drawing.Point(13, 314)
        Me._headerLabel3.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel3.Name = "_headerLabel3"
        Me._headerLabel3.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel3.Size = New System.Drawing.Size(616, 18)
        Me._headerLabel3.TabIndex = 241
        Me._headerLabel3.Text = "床下防湿措置等"
        '
        '_headerLabel1
        '
        Me._headerLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel1.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel1.Location = New System.Drawing.Point(13, 28)
        Me._headerLabel1.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel1.Name = "_headerLabel1"
        Me._headerLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel1.Size = New System.Drawing.Size(616, 18)
        Me._headerLabel1.TabIndex = 248
        Me._headerLabel1.Text = "認定書等"
        '
        '_credentialMethodLabel
        '
        Me._credentialMethodLabel.AutoSize = True
        Me._credentialMethodLabel.Location = New System.Drawing.Point(48, 79)
        Me._credentialMethodLabel.Name = "_credentialMethodLabel"
        Me._credentialMethodLabel.Size = New System.Drawing.Size(59, 12)
        Me._credentialMethodLabel.TabIndex = 247
        Me._credentialMethodLabel.Text = "認定方法："
        '
        '_credentialNumberLabel
        '
        Me._credentialNumberLabel.AutoSize = True
        Me._credentialNumberLabel.Location = New System.Drawing.Point(48, 103)
        Me._credentialNumberLabel.Name = "_credentialNumberLabel"
        Me._credentialNumberLabel.Size = New System.Drawing.Size(59, 12)
        Me._credentialNumberLabel.TabIndex = 246
        Me._credentialNumberLabel.Text = "認定番号："
        '
        '_credentialNumberTextBox
        '
        Me._credentialNumberTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._credentialNumberTextBox.Location = New System.Drawing.Point(113, 100)
        Me._credentialNumberTextBox.MaxLength = 30
        Me._credentialNumberTextBox.Name = "_credentialNumberTextBox"
        Me._credentialNumberTextBox.Size = New System.Drawing.Size(180, 19)
        Me._credentialNumberTextBox.TabIndex = 245
        '
        '_credentialMethodCheckBox3
        '
        Me._credentialMethodCheckBox3.AutoSize = True
        Me._credentialMethodCheckBox3.Location = New System.Drawing.Point(301, 78)
        Me._credentialMethodCheckBox3.Name = "_credentialMethodCheckBox3"
        Me._credentialMethodCheckBox3.Size = New System.Drawing.Size(120, 16)
        Me._credentialMethodCheckBox3.TabIndex = 244
        Me._credentialMethodCheckBox3.Text = "特別評価方法認定"
        Me._credentialMethodCheckBox3.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me._credentialMethodCheckBox3.UseVisualStyleBackColor = True
        '
        '_credentialMethodCheckBox2
        '
        Me._credentialMethodCheckBox2.AutoSize = True
        Me._credentialMethodCheckBox2.Location = New System.Drawing.Point(213, 78)
        Me._credentialMethodCheckBox2.Name = "_credentialMethodCheckBox2"
        Me._credentialMethodCheckBox2.Size = New System.Drawing.Size(72, 16)
        Me._credentialMethodCheckBox2.TabIndex = 243
        Me._credentialMethodCheckBox2.Text = "型式認定"
        Me._credentialMethodCheckBox2.UseVisualStyleBackColor = True
        '
        '_credentialMethodCheckBox1
        '
        Me._credentialMethodCheckBox1.AutoSize = True
        Me._credentialMethodCheckBox1.Location = New System.Drawing.Point(113, 78)
        Me._credentialMethodCheckBox1.Name = "_credentialMethodCheckBox1"
        Me._credentialMethodCheckBox1.Size = New System.Drawing.Size(84, 16)
        Me._credentialMethodCheckBox1.TabIndex = 242
        Me._credentialMethodCheckBox1.Text = "製造者認証"
        Me._credentialMethodCheckBox1.UseVisualStyleBackColor = True
        '
        '_credentialCheckBox
        '
        Me._credentialCheckBox.AutoSize = True
        Me._credentialCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._credentialCheckBox.Location = New System.Drawing.Point(26, 56)
        Me._credentialCheckBox.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._credentialCheckBox.Name = "_credentialCheckBox"
        Me._credentialCheckBox.Size = New System.Drawing.Size(154, 16)
        Me._credentialCheckBox.TabIndex = 241
        Me._credentialCheckBox.Text = "認定書等（品確法）の活用"
        Me._credentialCheckBox.UseVisualStyleBackColor = False
        '
        '_rankGroupBox
        '
        Me._rankGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._rankGroupBox.Controls.Add(Me._rankCheckBox3)
        Me._rankGroupBox.Controls.Add(Me._rankCheckBox1)
        Me._rankGroupBox.Controls.Add(Me._rankCheckBox2)
        Me._rankGroupBox.Location = New System.Drawing.Point(13, 125)
        Me._rankGroupBox.Margin = New System.Windows.Forms.Padding(13, 10, 10, 3)
        Me._rankGroupBox.Name = "_rankGroupBox"
        Me._rankGroupBox.Size = New System.Drawing.Size(616, 44)
        Me._rankGroupBox.TabIndex = 240
        Me._rankGroupBox.TabStop = False
        Me._rankGroupBox.Text = "等級"
        '
        '_rankCheckBox3
        '
        Me._rankCheckBox3.AutoSize = True
        Me._rankCheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me._rankCheckBox3.Location = New System.Drawing.Point(160, 18)
        Me._rankCheckBox3.Margin = New System.Windows.Forms.Padding(15, 3, 0, 0)
        Me._rankCheckBox3.Name = "_rankCheckBox3"
        Me._rankCheckBox3.Size = New System.Drawing.Size(56, 16)
        Me._rankCheckBox3.TabIndex = 99
        Me._rankCheckBox3.Tag = "1"
        Me._rankCheckBox3.Text = "等級１"
        Me._rankCheckBox3.UseVisualStyleBackColor = False
        '
        '_rankCheckBox1
        '
        Me._rankCheckBox1.AutoSize = True
        Me._rankCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._rankCheckBox1.Location = New System.Drawing.Point(18, 18)
        Me._rankCheckBox1.Margin = New System.Windows.Forms.Padding(15, 3, 0, 0)
        Me._rankCheckBox1.Name = "_rankCheckBox1"
        Me._rankCheckBox1.Size = New System.Drawing.Size(56, 16)
        Me._rankCheckBox1.TabIndex = 96
        Me._rankCheckBox1.Tag = "3"
        Me._rankCheckBox1.Text = "等級３"
        Me._rankCheckBox1.UseVisualStyleBackColor = False
        '
        '_rankCheckBox2
        '
        Me._rankCheckBox2.AutoSize = True
        Me._rankCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._rankCheckBox2.Location = New System.Drawing.Point(89, 18)
        Me._rankCheckBox2.Margin = New System.Windows.Forms.Padding(15, 3, 0, 0)
        Me._rankCheckBox2.Name = "_rankCheckBox2"
        Me._rankCheckBox2.Size = New System.Drawing.Size(56, 16)
        Me._rankCheckBox2.TabIndex = 97
        Me._rankCheckBox2.Tag = "2"
        Me._rankCheckBox2.Text = "等級２"
        Me._rankCheckBox2.UseVisualStyleBackColor = False
        '
        'Label43
        '
        Me.Label43.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label43.BackColor = System.Drawing.SystemColors.HotTrack
        Me.Label43.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Label43.Location = New System.Drawing.Point(0, 0)
        Me.Label43.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Padding = New System.Windows.Forms.Padding(3)
        Me.Label43.Size = New System.Drawing.Size(640, 18)
        Me.Label43.TabIndex = 179
        Me.Label43.Text = "3-1 劣化対策等級 (構造躯体等) 鉄骨造"
        '
        '_descriptionPanel
        '
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox4)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel3)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox3)
        Me._descriptionPanel.Controls.Add(Me._descriptionHeaderLabel)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel1)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel2)
        Me._descriptionPanel.Controls.Add(Me.Label6)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox3)
        Me._descriptionPanel.Location = New System.Drawing.Point(650, 7)
        Me._descriptionPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._descriptionPanel.Name = "_descriptionPanel"
        Me._descriptionPanel.Size = New System.Drawing.Size(201, 159)
        Me._descriptionPanel.TabIndex = 186
        '
        '_descriptionCheckBox4
        '
        Me._descriptionCheckBox4.AutoSize = True
        Me._descriptionCheckBox4.Location = New System.Drawing.Point(87, 56)
        Me._descriptionCheckBox4.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox4.Name = "_descriptionCheckBox4"
        Me._descriptionCheckBox4.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox4.TabIndex = 3
        Me._descriptionCheckBox4.Text = "構造図"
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
        Me._descriptionCheckBox2.Text = "矩計図"
        Me._descriptionCheckBox2.UseVisualStyleBackColor = True
        '
        '_descriptionLabel3
        '
        Me._descriptionLabel3.AutoSize = True
        Me._descriptionLabel3.Location = New System.Drawing.Point(63, 130)
        Me._descriptionLabel3.Name = "_descriptionLabel3"
        Me._descriptionLabel3.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel3.TabIndex = 9
        Me._descriptionLabel3.Text = "3."
        '
        '_descriptionCheckBox3
        '
        Me._descriptionCheckBox3.AutoSize = True
        Me._descriptionCheckBox3.Location = New System.Drawing.Point(12, 55)
        Me._descriptionCheckBox3.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox3.Name = "_descriptionCheckBox3"
        Me._descriptionCheckBox3.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox3.TabIndex = 2
        Me._descriptionCheckBox3.Text = "立面図"
        Me._descriptionCheckBox3.UseVisualStyleBackColor = True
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
        '_descriptionTextBox1
        '
        Me._descriptionTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox1.Location = New System.Drawing.Point(79, 77)
        Me._descriptionTextBox1.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox1.Name = "_descriptionTextBox1"
        Me._descriptionTextBox1.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox1.TabIndex = 6
        '
        '_descriptionLabel1
        '
        Me._descriptionLabel1.AutoSize = True
        Me._descriptionLabel1.Location = New System.Drawing.Point(12, 80)
        Me._descriptionLabel1.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._descriptionLabel1.Name = "_descriptionLabel1"
        Me._descriptionLabel1.Size = New System.Drawing.Size(36, 12)
        Me._descriptionLabel1.TabIndex = 4
        Me._descriptionLabel1.Text = "その他"
        '
        '_descriptionLabel2
        '
        Me._descriptionLabel2.AutoSize = True
        Me._descriptionLabel2.Location = New System.Drawing.Point(63, 105)
        Me._descriptionLabel2.Name = "_descriptionLabel2"
        Me._descriptionLabel2.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel2.TabIndex = 7
        Me._descriptionLabel2.Text = "2."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(63, 80)
        Me.Label6.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 12)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "1."
        '
        '_descriptionTextBox2
        '
        Me._descriptionTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox2.Location = New System.Drawing.Point(79, 102)
        Me._descriptionTextBox2.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox2.Name = "_descriptionTextBox2"
        Me._descriptionTextBox2.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox2.TabIndex = 8
        '
        '_descriptionTextBox3
        '
        Me._descriptionTextBox3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox3.Location = New System.Drawing.Point(79, 127)
        Me._descriptionTextBox3.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox3.Name = "_descriptionTextBox3"
        Me._descriptionTextBox3.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox3.TabIndex = 10
        '
        'BuildingDeteriorationSteel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(862, 900)
        Me.Controls.Add(Me._descriptionPanel)
        Me.Controls.Add(Me._workAreaPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "BuildingDeteriorationSteel"
        Me.Text = "BuildingDeterioration"
        Me._workAreaPanel.ResumeLayout(False)
        Me._blockMainContainerPanel.ResumeLayout(False)
        Me._blockMainContainerPanel.PerformLayout()
        Me._blockOtherStructureMaterialPanel.ResumeLayout(False)
        Me._blockOtherStructureMaterialPanel.PerformLayout()
        Me._blockMainPanel.ResumeLayout(False)
        Me._underFloorVentilationGroupBox.ResumeLayout(False)
        Me._underFloorVentilationGroupBox.PerformLayout()
        Me._groundDampproofGroupBox.ResumeLayout(False)
        Me._groundDampproofGroupBox.PerformLayout()
        Me._steelMaterialWidthGroupBox.ResumeLayout(False)
        Me._steelMaterialWidthGroupBox.PerformLayout()
        Me._atticSpaceVentilationGroupBox.ResumeLayout(False)
        Me._atticSpaceVentilationGroupBox.PerformLayout()
        Me._rankGroupBox.ResumeLayout(False)
        Me._rankGroupBox.PerformLayout()
        Me._descriptionPanel.ResumeLayout(False)
        Me._descriptionPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
    Friend WithEvents _blockMainContainerPanel As System.Windows.Forms.Panel
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents _steelMaterialWidthGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _steelWidthOtherCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _steelWidthOtherCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents _steelWidthPedestalCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _steelWidthPedestalCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _steelWidthGeneralCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _steelWidthGeneralCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents _atticSpaceVentilationGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _atticSpaceVentilationCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _atticSpaceVentilationCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel2 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel1 As System.Windows.Forms.Label
    Friend WithEvents _credentialMethodLabel As System.Windows.Forms.Label
    Friend WithEvents _credentialNumberLabel As System.Windows.Forms.Label
    Friend WithEvents _credentialNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _credentialMethodCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _credentialMethodCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _credentialMethodCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _credentialCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _rankGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _rankCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _rankCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _rankCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _underFloorVentilationGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _underFloorVentilationDetailCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _underFloorVentilationDetailCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _underFloorVentilationDetailCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _basicInsulationCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _groundDampproofGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _dampproofMethodCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _dampproofMethodCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _dampproofMethodCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel4 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel3 As System.Windows.Forms.Label
    Friend WithEvents _descriptionPanel As System.Windows.Forms.Panel
    Friend WithEvents _descriptionCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionLabel3 As System.Windows.Forms.Label
    Friend WithEvents _descriptionCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents _descriptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionTextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents _underFloorVentilationCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents _blockMainPanel As System.Windows.Forms.Panel
    Friend WithEvents _blockOtherStructureMaterialPanel As System.Windows.Forms.Panel
    Friend WithEvents _headerLabel6 As System.Windows.Forms.Label
    Friend WithEvents _otherStructureMaterialCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents _steelWidthGeneralTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _steelWidthGeneralCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _steelWidthGeneralCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents _steelWidthPedestalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _steelWidthPedestalCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _steelWidthPedestalCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _steelWidthOtherCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _steelWidthOtherCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _steelWidthOtherCredentialLabel As System.Windows.Forms.Label
    Friend WithEvents _steelWidthOtherTextBox As System.Windows.Forms.TextBox
End Class
End Namespace
