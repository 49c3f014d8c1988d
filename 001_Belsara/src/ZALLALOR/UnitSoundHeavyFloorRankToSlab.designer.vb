Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UnitSoundHeavyFloorRankToSlab
    Inherits ZALLALOR.UnitWorkPageSoundFormBase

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
        Me._blockSecondPanel = New System.Windows.Forms.Panel()
        Me._slabStructureGroupBox = New System.Windows.Forms.GroupBox()
        Me._slabStructureCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._slabStructureCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._block3rdPanel = New System.Windows.Forms.Panel()
        Me._resultGroupBox = New System.Windows.Forms.GroupBox()
        Me._deltaLTextBox = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me._resultTextBox = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me._coef_DeltaLATextBox = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me._coef_bTextBox = New System.Windows.Forms.TextBox()
        Me._coef_aTextBox = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me._constructionMethodGroupBox = New System.Windows.Forms.GroupBox()
        Me._constructionMethodCredentialTextBox1 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me._constructionMethodCheckBox11 = New System.Windows.Forms.CheckBox()
        Me._constructionMethodCredentialTextBox2 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me._constructionMethodCheckBox12 = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._constructionMethodCredentialTextBox3 = New System.Windows.Forms.TextBox()
        Me._constructionMethodCredentialLabel = New System.Windows.Forms.Label()
        Me._constructionMethodCheckBox9 = New System.Windows.Forms.CheckBox()
        Me._constructionMethodCheckBox13 = New System.Windows.Forms.CheckBox()
        Me._constructionMethodCheckBox10 = New System.Windows.Forms.CheckBox()
        Me._constructionMethodCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._constructionMethodCheckBox8 = New System.Windows.Forms.CheckBox()
        Me._constructionMethodCheckBox7 = New System.Windows.Forms.CheckBox()
        Me._constructionMethodCheckBox6 = New System.Windows.Forms.CheckBox()
        Me._constructionMethodCheckBox5 = New System.Windows.Forms.CheckBox()
        Me._constructionMethodCheckBox4 = New System.Windows.Forms.CheckBox()
        Me._constructionMethodCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._constructionMethodCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._equivalenceWidthGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me._equivalenceWidthTextBox = New System.Windows.Forms.TextBox()
        Me._roomAreaGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me._roomAreaTextBox = New System.Windows.Forms.TextBox()
        Me._finishingMaterialGroupBox = New System.Windows.Forms.GroupBox()
        Me._finishingMaterialCredentialTextBox = New System.Windows.Forms.TextBox()
        Me._finishingMaterialCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._finishingMaterialCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._finishingMaterialCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._finishingMaterialCredentialLabel = New System.Windows.Forms.Label()
        Me._terminalBindingConditionGroupBox = New System.Windows.Forms.GroupBox()
        Me._terminalBindingConditionCheckBox5 = New System.Windows.Forms.CheckBox()
        Me._terminalBindingConditionCheckBox4 = New System.Windows.Forms.CheckBox()
        Me._terminalBindingConditionCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._terminalBindingConditionCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._terminalBindingConditionCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._blockFirstPanel = New System.Windows.Forms.Panel()
        Me._upperMaxReceiptRoomLabel = New System.Windows.Forms.Label()
        Me._isolationCredentialGroupBox = New System.Windows.Forms.GroupBox()
        Me._isolationCredentialTextBox = New System.Windows.Forms.TextBox()
        Me._credentialCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._roomNameTextBox = New System.Windows.Forms.TextBox()
        Me._headerLabel1 = New System.Windows.Forms.Label()
        Me._rankGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox()
        Me._workAreaPanel.SuspendLayout()
        Me._blockSecondPanel.SuspendLayout()
        Me._slabStructureGroupBox.SuspendLayout()
        Me._block3rdPanel.SuspendLayout()
        Me._resultGroupBox.SuspendLayout()
        Me._constructionMethodGroupBox.SuspendLayout()
        Me._equivalenceWidthGroupBox.SuspendLayout()
        Me._roomAreaGroupBox.SuspendLayout()
        Me._finishingMaterialGroupBox.SuspendLayout()
        Me._terminalBindingConditionGroupBox.SuspendLayout()
        Me._blockFirstPanel.SuspendLayout()
        Me._isolationCredentialGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.Controls.Add(Me._blockSecondPanel)
        Me._workAreaPanel.Controls.Add(Me._block3rdPanel)
        Me._workAreaPanel.Controls.Add(Me._blockFirstPanel)
        Me._workAreaPanel.Controls.Add(Me._headerLabel1)
        Me._workAreaPanel.Controls.Add(Me._rankGroupCheckBox)
        Me._workAreaPanel.Location = New System.Drawing.Point(12, 12)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(500, 1048)
        Me._workAreaPanel.TabIndex = 5
        '
        '_blockSecondPanel
        '
        Me._blockSecondPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockSecondPanel.Controls.Add(Me._slabStructureGroupBox)
        Me._blockSecondPanel.Location = New System.Drawing.Point(0, 171)
        Me._blockSecondPanel.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me._blockSecondPanel.Name = "_blockSecondPanel"
        Me._blockSecondPanel.Size = New System.Drawing.Size(500, 50)
        Me._blockSecondPanel.TabIndex = 5
        '
        '_slabStructureGroupBox
        '
        Me._slabStructureGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._slabStructureGroupBox.Controls.Add(Me._slabStructureCheckBox2)
        Me._slabStructureGroupBox.Controls.Add(Me._slabStructureCheckBox1)
        Me._slabStructureGroupBox.Location = New System.Drawing.Point(13, 3)
        Me._slabStructureGroupBox.Margin = New System.Windows.Forms.Padding(13, 3, 13, 3)
        Me._slabStructureGroupBox.Name = "_slabStructureGroupBox"
        Me._slabStructureGroupBox.Size = New System.Drawing.Size(474, 46)
        Me._slabStructureGroupBox.TabIndex = 35
        Me._slabStructureGroupBox.TabStop = False
        Me._slabStructureGroupBox.Text = "床構造"
        '
        '_slabStructureCheckBox2
        '
        Me._slabStructureCheckBox2.AutoSize = True
        Me._slabStructureCheckBox2.Location = New System.Drawing.Point(127, 20)
        Me._slabStructureCheckBox2.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._slabStructureCheckBox2.Name = "_slabStructureCheckBox2"
        Me._slabStructureCheckBox2.Size = New System.Drawing.Size(78, 16)
        Me._slabStructureCheckBox2.TabIndex = 0
        Me._slabStructureCheckBox2.Text = "ボイドスラブ"
        Me._slabStructureCheckBox2.UseVisualStyleBackColor = True
        '
        '_slabStructureCheckBox1
        '
        Me._slabStructureCheckBox1.AutoSize = True
        Me._slabStructureCheckBox1.Location = New System.Drawing.Point(13, 20)
        Me._slabStructureCheckBox1.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me._slabStructureCheckBox1.Name = "_slabStructureCheckBox1"
        Me._slabStructureCheckBox1.Size = New System.Drawing.Size(98, 16)
        Me._slabStructureCheckBox1.TabIndex = 0
        Me._slabStructureCheckBox1.Text = "均質単板スラブ"
        Me._slabStructureCheckBox1.UseVisualStyleBackColor = True
        '
        '_block3rdPanel
        '
        Me._block3rdPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._block3rdPanel.Controls.Add(Me._resultGroupBox)
        Me._block3rdPanel.Controls.Add(Me._constructionMethodGroupBox)
        Me._block3rdPanel.Controls.Add(Me._equivalenceWidthGroupBox)
        Me._block3rdPanel.Controls.Add(Me._roomAreaGroupBox)
        Me._block3rdPanel.Controls.Add(Me._finishingMaterialGroupBox)
        Me._block3rdPanel.Controls.Add(Me._terminalBindingConditionGroupBox)
        Me._block3rdPanel.Location = New System.Drawing.Point(0, 226)
        Me._block3rdPanel.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me._block3rdPanel.Name = "_block3rdPanel"
        Me._block3rdPanel.Size = New System.Drawing.Size(500, 800)
        Me._block3rdPanel.TabIndex = 5
        '
        '_resultGroupBox
        '
        Me._resultGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._resultGroupBox.Controls.Add(Me._deltaLTextBox)
        Me._resultGroupBox.Controls.Add(Me.Label11)
        Me._resultGroupBox.Controls.Add(Me._resultTextBox)
        Me._resultGroupBox.Controls.Add(Me.Label10)
        Me._resultGroupBox.Controls.Add(Me.Label9)
        Me._resultGroupBox.Controls.Add(Me._coef_DeltaLATextBox)
        Me._resultGroupBox.Controls.Add(Me.Label8)
        Me._resultGroupBox.Controls.Add(Me._coef_bTextBox)
        Me._resultGroupBox.Controls.Add(Me._coef_aTextBox)
        Me._resultGroupBox.Controls.Add(Me.Label7)
        Me._resultGroupBox.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me._resultGroupBox.Location = New System.Drawing.Point(13, 647)
        Me._resultGroupBox.Name = "_resultGroupBox"
        Me._resultGroupBox.Size = New System.Drawing.Size(474, 132)
        Me._resultGroupBox.TabIndex = 41
        Me._resultGroupBox.TabStop = False
        Me._resultGroupBox.Text = "計算結果"
        '
        '_deltaLTextBox
        '
        Me._deltaLTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._deltaLTextBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._deltaLTextBox.Location = New System.Drawing.Point(297, 17)
        Me._deltaLTextBox.Name = "_deltaLTextBox"
        Me._deltaLTextBox.ReadOnly = True
        Me._deltaLTextBox.Size = New System.Drawing.Size(69, 19)
        Me._deltaLTextBox.TabIndex = 15
        Me._deltaLTextBox.TabStop = False
        Me._deltaLTextBox.Text = "5"
        Me._deltaLTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 108)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(115, 12)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "等級換算スラブ厚(hr)："
        '
        '_resultTextBox
        '
        Me._resultTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._resultTextBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._resultTextBox.Location = New System.Drawing.Point(297, 105)
        Me._resultTextBox.Name = "_resultTextBox"
        Me._resultTextBox.ReadOnly = True
        Me._resultTextBox.Size = New System.Drawing.Size(69, 19)
        Me._resultTextBox.TabIndex = 13
        Me._resultTextBox.TabStop = False
        Me._resultTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(242, 12)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "床仕上げ構造の重量衝撃音レベル低減量(ΔL)："
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 86)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(284, 12)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "受音室面積及び端部拘束条件の変化による効果(ΔLA)："
        '
        '_coef_DeltaLATextBox
        '
        Me._coef_DeltaLATextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._coef_DeltaLATextBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._coef_DeltaLATextBox.Location = New System.Drawing.Point(297, 83)
        Me._coef_DeltaLATextBox.Name = "_coef_DeltaLATextBox"
        Me._coef_DeltaLATextBox.ReadOnly = True
        Me._coef_DeltaLATextBox.Size = New System.Drawing.Size(69, 19)
        Me._coef_DeltaLATextBox.TabIndex = 9
        Me._coef_DeltaLATextBox.TabStop = False
        Me._coef_DeltaLATextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 64)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(264, 12)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "床構造の種類及び端部拘束条件による補正係数(b)："
        '
        '_coef_bTextBox
        '
        Me._coef_bTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._coef_bTextBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._coef_bTextBox.Location = New System.Drawing.Point(297, 61)
        Me._coef_bTextBox.Name = "_coef_bTextBox"
        Me._coef_bTextBox.ReadOnly = True
        Me._coef_bTextBox.Size = New System.Drawing.Size(69, 19)
        Me._coef_bTextBox.TabIndex = 7
        Me._coef_bTextBox.TabStop = False
        Me._coef_bTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_coef_aTextBox
        '
        Me._coef_aTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._coef_aTextBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._coef_aTextBox.Location = New System.Drawing.Point(297, 39)
        Me._coef_aTextBox.Name = "_coef_aTextBox"
        Me._coef_aTextBox.ReadOnly = True
        Me._coef_aTextBox.Size = New System.Drawing.Size(69, 19)
        Me._coef_aTextBox.TabIndex = 6
        Me._coef_aTextBox.TabStop = False
        Me._coef_aTextBox.Text = "5.4"
        Me._coef_aTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 42)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(160, 12)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "受音室面積による補正係数(a)："
        '
        '_constructionMethodGroupBox
        '
        Me._constructionMethodGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._constructionMethodGroupBox.Controls.Add(Me._constructionMethodCredentialTextBox1)
        Me._constructionMethodGroupBox.Controls.Add(Me.Label15)
        Me._constructionMethodGroupBox.Controls.Add(Me._constructionMethodCheckBox11)
        Me._constructionMethodGroupBox.Controls.Add(Me._constructionMethodCredentialTextBox2)
        Me._constructionMethodGroupBox.Controls.Add(Me.Label14)
        Me._constructionMethodGroupBox.Controls.Add(Me._constructionMethodCheckBox12)
        Me._constructionMethodGroupBox.Controls.Add(Me.Label4)
        Me._constructionMethodGroupBox.Controls.Add(Me.Label3)
        Me._constructionMethodGroupBox.Controls.Add(Me.Label2)
        Me._constructionMethodGroupBox.Controls.Add(Me._constructionMethodCredentialTextBox3)
        Me._constructionMethodGroupBox.Controls.Add(Me._constructionMethodCredentialLabel)
        Me._constructionMethodGroupBox.Controls.Add(Me._constructionMethodCheckBox9)
        Me._constructionMethodGroupBox.Controls.Add(Me._constructionMethodCheckBox13)
        Me._constructionMethodGroupBox.Controls.Add(Me._constructionMethodCheckBox10)
        Me._constructionMethodGroupBox.Controls.Add(Me._constructionMethodCheckBox3)
        Me._constructionMethodGroupBox.Controls.Add(Me._constructionMethodCheckBox8)
        Me._constructionMethodGroupBox.Controls.Add(Me._constructionMethodCheckBox7)
        Me._constructionMethodGroupBox.Controls.Add(Me._constructionMethodCheckBox6)
        Me._constructionMethodGroupBox.Controls.Add(Me._constructionMethodCheckBox5)
        Me._constructionMethodGroupBox.Controls.Add(Me._constructionMethodCheckBox4)
        Me._constructionMethodGroupBox.Controls.Add(Me._constructionMethodCheckBox2)
        Me._constructionMethodGroupBox.Controls.Add(Me._constructionMethodCheckBox1)
        Me._constructionMethodGroupBox.Location = New System.Drawing.Point(13, 3)
        Me._constructionMethodGroupBox.Margin = New System.Windows.Forms.Padding(13, 3, 13, 3)
        Me._constructionMethodGroupBox.Name = "_constructionMethodGroupBox"
        Me._constructionMethodGroupBox.Size = New System.Drawing.Size(474, 382)
        Me._constructionMethodGroupBox.TabIndex = 40
        Me._constructionMethodGroupBox.TabStop = False
        Me._constructionMethodGroupBox.Text = "施工方法"
        '
        '_constructionMethodCredentialTextBox1
        '
        Me._constructionMethodCredentialTextBox1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._constructionMethodCredentialTextBox1.Location = New System.Drawing.Point(303, 78)
        Me._constructionMethodCredentialTextBox1.Name = "_constructionMethodCredentialTextBox1"
        Me._constructionMethodCredentialTextBox1.Size = New System.Drawing.Size(160, 19)
        Me._constructionMethodCredentialTextBox1.TabIndex = 41
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(238, 81)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(59, 12)
        Me.Label15.TabIndex = 40
        Me.Label15.Text = "認定番号："
        '
        '_constructionMethodCheckBox11
        '
        Me._constructionMethodCheckBox11.AutoSize = True
        Me._constructionMethodCheckBox11.Location = New System.Drawing.Point(29, 77)
        Me._constructionMethodCheckBox11.Margin = New System.Windows.Forms.Padding(23, 6, 3, 3)
        Me._constructionMethodCheckBox11.Name = "_constructionMethodCheckBox11"
        Me._constructionMethodCheckBox11.Size = New System.Drawing.Size(171, 16)
        Me._constructionMethodCheckBox11.TabIndex = 39
        Me._constructionMethodCheckBox11.Text = "特別評価方法認定による施工"
        Me._constructionMethodCheckBox11.UseVisualStyleBackColor = True
        '
        '_constructionMethodCredentialTextBox2
        '
        Me._constructionMethodCredentialTextBox2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._constructionMethodCredentialTextBox2.Location = New System.Drawing.Point(303, 282)
        Me._constructionMethodCredentialTextBox2.Name = "_constructionMethodCredentialTextBox2"
        Me._constructionMethodCredentialTextBox2.Size = New System.Drawing.Size(160, 19)
        Me._constructionMethodCredentialTextBox2.TabIndex = 38
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(238, 285)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 12)
        Me.Label14.TabIndex = 37
        Me.Label14.Text = "認定番号："
        '
        '_constructionMethodCheckBox12
        '
        Me._constructionMethodCheckBox12.AutoSize = True
        Me._constructionMethodCheckBox12.Location = New System.Drawing.Point(29, 281)
        Me._constructionMethodCheckBox12.Margin = New System.Windows.Forms.Padding(23, 6, 3, 3)
        Me._constructionMethodCheckBox12.Name = "_constructionMethodCheckBox12"
        Me._constructionMethodCheckBox12.Size = New System.Drawing.Size(171, 16)
        Me._constructionMethodCheckBox12.TabIndex = 36
        Me._constructionMethodCheckBox12.Text = "特別評価方法認定による施工"
        Me._constructionMethodCheckBox12.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(11, 313)
        Me.Label4.Margin = New System.Windows.Forms.Padding(6, 3, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 12)
        Me.Label4.TabIndex = 35
        Me.Label4.Text = "ΔL = -5"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(11, 108)
        Me.Label3.Margin = New System.Windows.Forms.Padding(6, 3, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 12)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "ΔL = 0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 16)
        Me.Label2.Margin = New System.Windows.Forms.Padding(6, 3, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 12)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "ΔL = +5"
        '
        '_constructionMethodCredentialTextBox3
        '
        Me._constructionMethodCredentialTextBox3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._constructionMethodCredentialTextBox3.Location = New System.Drawing.Point(303, 351)
        Me._constructionMethodCredentialTextBox3.Name = "_constructionMethodCredentialTextBox3"
        Me._constructionMethodCredentialTextBox3.Size = New System.Drawing.Size(160, 19)
        Me._constructionMethodCredentialTextBox3.TabIndex = 34
        '
        '_constructionMethodCredentialLabel
        '
        Me._constructionMethodCredentialLabel.AutoSize = True
        Me._constructionMethodCredentialLabel.Location = New System.Drawing.Point(238, 354)
        Me._constructionMethodCredentialLabel.Name = "_constructionMethodCredentialLabel"
        Me._constructionMethodCredentialLabel.Size = New System.Drawing.Size(59, 12)
        Me._constructionMethodCredentialLabel.TabIndex = 33
        Me._constructionMethodCredentialLabel.Text = "認定番号："
        '
        '_constructionMethodCheckBox9
        '
        Me._constructionMethodCheckBox9.AutoSize = True
        Me._constructionMethodCheckBox9.Location = New System.Drawing.Point(29, 259)
        Me._constructionMethodCheckBox9.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me._constructionMethodCheckBox9.Name = "_constructionMethodCheckBox9"
        Me._constructionMethodCheckBox9.Size = New System.Drawing.Size(237, 16)
        Me._constructionMethodCheckBox9.TabIndex = 29
        Me._constructionMethodCheckBox9.Text = "発泡プラスチック形床下地構造材の上に施工"
        Me._constructionMethodCheckBox9.UseVisualStyleBackColor = True
        '
        '_constructionMethodCheckBox13
        '
        Me._constructionMethodCheckBox13.AutoSize = True
        Me._constructionMethodCheckBox13.Location = New System.Drawing.Point(29, 350)
        Me._constructionMethodCheckBox13.Margin = New System.Windows.Forms.Padding(23, 6, 3, 3)
        Me._constructionMethodCheckBox13.Name = "_constructionMethodCheckBox13"
        Me._constructionMethodCheckBox13.Size = New System.Drawing.Size(171, 16)
        Me._constructionMethodCheckBox13.TabIndex = 29
        Me._constructionMethodCheckBox13.Text = "特別評価方法認定による施工"
        Me._constructionMethodCheckBox13.UseVisualStyleBackColor = True
        '
        '_constructionMethodCheckBox10
        '
        Me._constructionMethodCheckBox10.AutoSize = True
        Me._constructionMethodCheckBox10.Location = New System.Drawing.Point(29, 328)
        Me._constructionMethodCheckBox10.Margin = New System.Windows.Forms.Padding(23, 3, 3, 3)
        Me._constructionMethodCheckBox10.Name = "_constructionMethodCheckBox10"
        Me._constructionMethodCheckBox10.Size = New System.Drawing.Size(192, 16)
        Me._constructionMethodCheckBox10.TabIndex = 29
        Me._constructionMethodCheckBox10.Text = "その他の床下地構造材の上に施工"
        Me._constructionMethodCheckBox10.UseVisualStyleBackColor = True
        '
        '_constructionMethodCheckBox3
        '
        Me._constructionMethodCheckBox3.AutoSize = True
        Me._constructionMethodCheckBox3.Location = New System.Drawing.Point(29, 125)
        Me._constructionMethodCheckBox3.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me._constructionMethodCheckBox3.Name = "_constructionMethodCheckBox3"
        Me._constructionMethodCheckBox3.Size = New System.Drawing.Size(139, 16)
        Me._constructionMethodCheckBox3.TabIndex = 29
        Me._constructionMethodCheckBox3.Text = "直接床構造の上に施工"
        Me._constructionMethodCheckBox3.UseVisualStyleBackColor = True
        '
        '_constructionMethodCheckBox8
        '
        Me._constructionMethodCheckBox8.AutoSize = True
        Me._constructionMethodCheckBox8.Location = New System.Drawing.Point(29, 237)
        Me._constructionMethodCheckBox8.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me._constructionMethodCheckBox8.Name = "_constructionMethodCheckBox8"
        Me._constructionMethodCheckBox8.Size = New System.Drawing.Size(316, 16)
        Me._constructionMethodCheckBox8.TabIndex = 29
        Me._constructionMethodCheckBox8.Text = "乾式二重床下地構造材(8-1(3)ロ②e(vi)に適合)の上に施工"
        Me._constructionMethodCheckBox8.UseVisualStyleBackColor = True
        '
        '_constructionMethodCheckBox7
        '
        Me._constructionMethodCheckBox7.AutoSize = True
        Me._constructionMethodCheckBox7.Location = New System.Drawing.Point(29, 215)
        Me._constructionMethodCheckBox7.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me._constructionMethodCheckBox7.Name = "_constructionMethodCheckBox7"
        Me._constructionMethodCheckBox7.Size = New System.Drawing.Size(313, 16)
        Me._constructionMethodCheckBox7.TabIndex = 29
        Me._constructionMethodCheckBox7.Text = "乾式二重床下地構造材(8-1(3)ロ②e(v)に適合)の上に施工"
        Me._constructionMethodCheckBox7.UseVisualStyleBackColor = True
        '
        '_constructionMethodCheckBox6
        '
        Me._constructionMethodCheckBox6.AutoSize = True
        Me._constructionMethodCheckBox6.Location = New System.Drawing.Point(29, 193)
        Me._constructionMethodCheckBox6.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me._constructionMethodCheckBox6.Name = "_constructionMethodCheckBox6"
        Me._constructionMethodCheckBox6.Size = New System.Drawing.Size(316, 16)
        Me._constructionMethodCheckBox6.TabIndex = 29
        Me._constructionMethodCheckBox6.Text = "乾式二重床下地構造材(8-1(3)ロ②e(iv)に適合)の上に施工"
        Me._constructionMethodCheckBox6.UseVisualStyleBackColor = True
        '
        '_constructionMethodCheckBox5
        '
        Me._constructionMethodCheckBox5.AutoSize = True
        Me._constructionMethodCheckBox5.Location = New System.Drawing.Point(29, 169)
        Me._constructionMethodCheckBox5.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me._constructionMethodCheckBox5.Name = "_constructionMethodCheckBox5"
        Me._constructionMethodCheckBox5.Size = New System.Drawing.Size(316, 16)
        Me._constructionMethodCheckBox5.TabIndex = 29
        Me._constructionMethodCheckBox5.Text = "乾式二重床下地構造材(8-1(3)ロ②e(iii)に適合)の上に施工"
        Me._constructionMethodCheckBox5.UseVisualStyleBackColor = True
        '
        '_constructionMethodCheckBox4
        '
        Me._constructionMethodCheckBox4.AutoSize = True
        Me._constructionMethodCheckBox4.Location = New System.Drawing.Point(29, 147)
        Me._constructionMethodCheckBox4.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me._constructionMethodCheckBox4.Name = "_constructionMethodCheckBox4"
        Me._constructionMethodCheckBox4.Size = New System.Drawing.Size(313, 16)
        Me._constructionMethodCheckBox4.TabIndex = 29
        Me._constructionMethodCheckBox4.Text = "乾式二重床下地構造材(8-1(3)ロ②e(ii)に適合)の上に施工"
        Me._constructionMethodCheckBox4.UseVisualStyleBackColor = True
        '
        '_constructionMethodCheckBox2
        '
        Me._constructionMethodCheckBox2.AutoSize = True
        Me._constructionMethodCheckBox2.Location = New System.Drawing.Point(29, 55)
        Me._constructionMethodCheckBox2.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me._constructionMethodCheckBox2.Name = "_constructionMethodCheckBox2"
        Me._constructionMethodCheckBox2.Size = New System.Drawing.Size(313, 16)
        Me._constructionMethodCheckBox2.TabIndex = 29
        Me._constructionMethodCheckBox2.Text = "乾式二重床下地構造材(8-1(3)ロ②d(ii)に適合)の上に施工"
        Me._constructionMethodCheckBox2.UseVisualStyleBackColor = True
        '
        '_constructionMethodCheckBox1
        '
        Me._constructionMethodCheckBox1.AutoSize = True
        Me._constructionMethodCheckBox1.Location = New System.Drawing.Point(29, 33)
        Me._constructionMethodCheckBox1.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me._constructionMethodCheckBox1.Name = "_constructionMethodCheckBox1"
        Me._constructionMethodCheckBox1.Size = New System.Drawing.Size(310, 16)
        Me._constructionMethodCheckBox1.TabIndex = 29
        Me._constructionMethodCheckBox1.Text = "乾式二重床下地構造材(8-1(3)ロ②d(i)に適合)の上に施工"
        Me._constructionMethodCheckBox1.UseVisualStyleBackColor = True
        '
        '_equivalenceWidthGroupBox
        '
        Me._equivalenceWidthGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._equivalenceWidthGroupBox.Controls.Add(Me.Label12)
        Me._equivalenceWidthGroupBox.Controls.Add(Me.Label13)
        Me._equivalenceWidthGroupBox.Controls.Add(Me._equivalenceWidthTextBox)
        Me._equivalenceWidthGroupBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._equivalenceWidthGroupBox.Location = New System.Drawing.Point(13, 594)
        Me._equivalenceWidthGroupBox.Margin = New System.Windows.Forms.Padding(8, 5, 8, 3)
        Me._equivalenceWidthGroupBox.Name = "_equivalenceWidthGroupBox"
        Me._equivalenceWidthGroupBox.Size = New System.Drawing.Size(474, 44)
        Me._equivalenceWidthGroupBox.TabIndex = 39
        Me._equivalenceWidthGroupBox.TabStop = False
        Me._equivalenceWidthGroupBox.Text = "床構造の等価厚さ"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(221, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(23, 12)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "mm"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(11, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(125, 12)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "床構造の等価厚さ（h1）："
        '
        '_equivalenceWidthTextBox
        '
        Me._equivalenceWidthTextBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._equivalenceWidthTextBox.Location = New System.Drawing.Point(143, 17)
        Me._equivalenceWidthTextBox.Name = "_equivalenceWidthTextBox"
        Me._equivalenceWidthTextBox.Size = New System.Drawing.Size(75, 19)
        Me._equivalenceWidthTextBox.TabIndex = 3
        Me._equivalenceWidthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_roomAreaGroupBox
        '
        Me._roomAreaGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._roomAreaGroupBox.Controls.Add(Me.Label6)
        Me._roomAreaGroupBox.Controls.Add(Me.Label5)
        Me._roomAreaGroupBox.Controls.Add(Me._roomAreaTextBox)
        Me._roomAreaGroupBox.Location = New System.Drawing.Point(13, 490)
        Me._roomAreaGroupBox.Margin = New System.Windows.Forms.Padding(8, 5, 8, 3)
        Me._roomAreaGroupBox.Name = "_roomAreaGroupBox"
        Me._roomAreaGroupBox.Size = New System.Drawing.Size(474, 44)
        Me._roomAreaGroupBox.TabIndex = 38
        Me._roomAreaGroupBox.TabStop = False
        Me._roomAreaGroupBox.Text = "受音室面積"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(222, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 12)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "㎡"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 12)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "受音室面積(S)："
        '
        '_roomAreaTextBox
        '
        Me._roomAreaTextBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._roomAreaTextBox.Location = New System.Drawing.Point(143, 17)
        Me._roomAreaTextBox.Name = "_roomAreaTextBox"
        Me._roomAreaTextBox.Size = New System.Drawing.Size(75, 19)
        Me._roomAreaTextBox.TabIndex = 0
        Me._roomAreaTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_finishingMaterialGroupBox
        '
        Me._finishingMaterialGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCredentialTextBox)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox3)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox2)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox1)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCredentialLabel)
        Me._finishingMaterialGroupBox.Location = New System.Drawing.Point(13, 393)
        Me._finishingMaterialGroupBox.Margin = New System.Windows.Forms.Padding(8, 5, 8, 3)
        Me._finishingMaterialGroupBox.Name = "_finishingMaterialGroupBox"
        Me._finishingMaterialGroupBox.Size = New System.Drawing.Size(474, 89)
        Me._finishingMaterialGroupBox.TabIndex = 34
        Me._finishingMaterialGroupBox.TabStop = False
        Me._finishingMaterialGroupBox.Text = "床仕上げ材"
        '
        '_finishingMaterialCredentialTextBox
        '
        Me._finishingMaterialCredentialTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._finishingMaterialCredentialTextBox.Location = New System.Drawing.Point(303, 60)
        Me._finishingMaterialCredentialTextBox.Name = "_finishingMaterialCredentialTextBox"
        Me._finishingMaterialCredentialTextBox.Size = New System.Drawing.Size(160, 19)
        Me._finishingMaterialCredentialTextBox.TabIndex = 32
        '
        '_finishingMaterialCheckBox3
        '
        Me._finishingMaterialCheckBox3.AutoSize = True
        Me._finishingMaterialCheckBox3.Location = New System.Drawing.Point(13, 62)
        Me._finishingMaterialCheckBox3.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._finishingMaterialCheckBox3.Name = "_finishingMaterialCheckBox3"
        Me._finishingMaterialCheckBox3.Size = New System.Drawing.Size(205, 16)
        Me._finishingMaterialCheckBox3.TabIndex = 0
        Me._finishingMaterialCheckBox3.Text = "特別評価方法認定による床仕上げ材"
        Me._finishingMaterialCheckBox3.UseVisualStyleBackColor = True
        '
        '_finishingMaterialCheckBox2
        '
        Me._finishingMaterialCheckBox2.AutoSize = True
        Me._finishingMaterialCheckBox2.Location = New System.Drawing.Point(13, 40)
        Me._finishingMaterialCheckBox2.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._finishingMaterialCheckBox2.Name = "_finishingMaterialCheckBox2"
        Me._finishingMaterialCheckBox2.Size = New System.Drawing.Size(123, 16)
        Me._finishingMaterialCheckBox2.TabIndex = 0
        Me._finishingMaterialCheckBox2.Text = "その他の床仕上げ材"
        Me._finishingMaterialCheckBox2.UseVisualStyleBackColor = True
        '
        '_finishingMaterialCheckBox1
        '
        Me._finishingMaterialCheckBox1.AutoSize = True
        Me._finishingMaterialCheckBox1.Location = New System.Drawing.Point(13, 18)
        Me._finishingMaterialCheckBox1.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._finishingMaterialCheckBox1.Name = "_finishingMaterialCheckBox1"
        Me._finishingMaterialCheckBox1.Size = New System.Drawing.Size(177, 16)
        Me._finishingMaterialCheckBox1.TabIndex = 0
        Me._finishingMaterialCheckBox1.Text = "8-1(3)ロ②ｄ(ｉ)(a)の床仕上げ材"
        Me._finishingMaterialCheckBox1.UseVisualStyleBackColor = True
        '
        '_finishingMaterialCredentialLabel
        '
        Me._finishingMaterialCredentialLabel.AutoSize = True
        Me._finishingMaterialCredentialLabel.Location = New System.Drawing.Point(238, 63)
        Me._finishingMaterialCredentialLabel.Name = "_finishingMaterialCredentialLabel"
        Me._finishingMaterialCredentialLabel.Size = New System.Drawing.Size(59, 12)
        Me._finishingMaterialCredentialLabel.TabIndex = 30
        Me._finishingMaterialCredentialLabel.Text = "認定番号："
        '
        '_terminalBindingConditionGroupBox
        '
        Me._terminalBindingConditionGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._terminalBindingConditionGroupBox.Controls.Add(Me._terminalBindingConditionCheckBox5)
        Me._terminalBindingConditionGroupBox.Controls.Add(Me._terminalBindingConditionCheckBox4)
        Me._terminalBindingConditionGroupBox.Controls.Add(Me._terminalBindingConditionCheckBox3)
        Me._terminalBindingConditionGroupBox.Controls.Add(Me._terminalBindingConditionCheckBox2)
        Me._terminalBindingConditionGroupBox.Controls.Add(Me._terminalBindingConditionCheckBox1)
        Me._terminalBindingConditionGroupBox.Location = New System.Drawing.Point(13, 542)
        Me._terminalBindingConditionGroupBox.Margin = New System.Windows.Forms.Padding(13, 5, 13, 3)
        Me._terminalBindingConditionGroupBox.Name = "_terminalBindingConditionGroupBox"
        Me._terminalBindingConditionGroupBox.Size = New System.Drawing.Size(474, 44)
        Me._terminalBindingConditionGroupBox.TabIndex = 37
        Me._terminalBindingConditionGroupBox.TabStop = False
        Me._terminalBindingConditionGroupBox.Text = "端部拘束条件"
        '
        '_terminalBindingConditionCheckBox5
        '
        Me._terminalBindingConditionCheckBox5.AutoSize = True
        Me._terminalBindingConditionCheckBox5.Location = New System.Drawing.Point(313, 18)
        Me._terminalBindingConditionCheckBox5.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me._terminalBindingConditionCheckBox5.Name = "_terminalBindingConditionCheckBox5"
        Me._terminalBindingConditionCheckBox5.Size = New System.Drawing.Size(42, 16)
        Me._terminalBindingConditionCheckBox5.TabIndex = 0
        Me._terminalBindingConditionCheckBox5.Text = "4辺"
        Me._terminalBindingConditionCheckBox5.UseVisualStyleBackColor = True
        '
        '_terminalBindingConditionCheckBox4
        '
        Me._terminalBindingConditionCheckBox4.AutoSize = True
        Me._terminalBindingConditionCheckBox4.Location = New System.Drawing.Point(238, 18)
        Me._terminalBindingConditionCheckBox4.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me._terminalBindingConditionCheckBox4.Name = "_terminalBindingConditionCheckBox4"
        Me._terminalBindingConditionCheckBox4.Size = New System.Drawing.Size(42, 16)
        Me._terminalBindingConditionCheckBox4.TabIndex = 0
        Me._terminalBindingConditionCheckBox4.Text = "3辺"
        Me._terminalBindingConditionCheckBox4.UseVisualStyleBackColor = True
        '
        '_terminalBindingConditionCheckBox3
        '
        Me._terminalBindingConditionCheckBox3.AutoSize = True
        Me._terminalBindingConditionCheckBox3.Location = New System.Drawing.Point(163, 18)
        Me._terminalBindingConditionCheckBox3.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me._terminalBindingConditionCheckBox3.Name = "_terminalBindingConditionCheckBox3"
        Me._terminalBindingConditionCheckBox3.Size = New System.Drawing.Size(42, 16)
        Me._terminalBindingConditionCheckBox3.TabIndex = 0
        Me._terminalBindingConditionCheckBox3.Text = "2辺"
        Me._terminalBindingConditionCheckBox3.UseVisualStyleBackColor = True
        '
        '_terminalBindingConditionCheckBox2
        '
        Me._terminalBindingConditionCheckBox2.AutoSize = True
        Me._terminalBindingConditionCheckBox2.Location = New System.Drawing.Point(88, 18)
        Me._terminalBindingConditionCheckBox2.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me._terminalBindingConditionCheckBox2.Name = "_terminalBindingConditionCheckBox2"
        Me._terminalBindingConditionCheckBox2.Size = New System.Drawing.Size(42, 16)
        Me._terminalBindingConditionCheckBox2.TabIndex = 0
        Me._terminalBindingConditionCheckBox2.Text = "1辺"
        Me._terminalBindingConditionCheckBox2.UseVisualStyleBackColor = True
        '
        '_terminalBindingConditionCheckBox1
        '
        Me._terminalBindingConditionCheckBox1.AutoSize = True
        Me._terminalBindingConditionCheckBox1.Location = New System.Drawing.Point(13, 18)
        Me._terminalBindingConditionCheckBox1.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._terminalBindingConditionCheckBox1.Name = "_terminalBindingConditionCheckBox1"
        Me._terminalBindingConditionCheckBox1.Size = New System.Drawing.Size(42, 16)
        Me._terminalBindingConditionCheckBox1.TabIndex = 0
        Me._terminalBindingConditionCheckBox1.Text = "0辺"
        Me._terminalBindingConditionCheckBox1.UseVisualStyleBackColor = True
        '
        '_blockFirstPanel
        '
        Me._blockFirstPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockFirstPanel.Controls.Add(Me._upperMaxReceiptRoomLabel)
        Me._blockFirstPanel.Controls.Add(Me._isolationCredentialGroupBox)
        Me._blockFirstPanel.Controls.Add(Me._roomNameTextBox)
        Me._blockFirstPanel.Location = New System.Drawing.Point(0, 87)
        Me._blockFirstPanel.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me._blockFirstPanel.Name = "_blockFirstPanel"
        Me._blockFirstPanel.Size = New System.Drawing.Size(500, 79)
        Me._blockFirstPanel.TabIndex = 5
        '
        '_upperMaxReceiptRoomLabel
        '
        Me._upperMaxReceiptRoomLabel.AutoSize = True
        Me._upperMaxReceiptRoomLabel.Location = New System.Drawing.Point(13, 6)
        Me._upperMaxReceiptRoomLabel.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me._upperMaxReceiptRoomLabel.Name = "_upperMaxReceiptRoomLabel"
        Me._upperMaxReceiptRoomLabel.Size = New System.Drawing.Size(59, 12)
        Me._upperMaxReceiptRoomLabel.TabIndex = 32
        Me._upperMaxReceiptRoomLabel.Text = "受音室名："
        '
        '_isolationCredentialGroupBox
        '
        Me._isolationCredentialGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._isolationCredentialGroupBox.Controls.Add(Me._isolationCredentialTextBox)
        Me._isolationCredentialGroupBox.Controls.Add(Me._credentialCheckBox)
        Me._isolationCredentialGroupBox.Controls.Add(Me.Label1)
        Me._isolationCredentialGroupBox.Location = New System.Drawing.Point(13, 30)
        Me._isolationCredentialGroupBox.Margin = New System.Windows.Forms.Padding(13, 5, 8, 3)
        Me._isolationCredentialGroupBox.Name = "_isolationCredentialGroupBox"
        Me._isolationCredentialGroupBox.Size = New System.Drawing.Size(474, 48)
        Me._isolationCredentialGroupBox.TabIndex = 36
        Me._isolationCredentialGroupBox.TabStop = False
        Me._isolationCredentialGroupBox.Text = "特認"
        '
        '_isolationCredentialTextBox
        '
        Me._isolationCredentialTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._isolationCredentialTextBox.Location = New System.Drawing.Point(303, 18)
        Me._isolationCredentialTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._isolationCredentialTextBox.Name = "_isolationCredentialTextBox"
        Me._isolationCredentialTextBox.Size = New System.Drawing.Size(160, 19)
        Me._isolationCredentialTextBox.TabIndex = 32
        '
        '_credentialCheckBox
        '
        Me._credentialCheckBox.AutoSize = True
        Me._credentialCheckBox.Location = New System.Drawing.Point(13, 20)
        Me._credentialCheckBox.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me._credentialCheckBox.Name = "_credentialCheckBox"
        Me._credentialCheckBox.Size = New System.Drawing.Size(147, 16)
        Me._credentialCheckBox.TabIndex = 29
        Me._credentialCheckBox.Text = "特別評価方法認定による"
        Me._credentialCheckBox.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(238, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "認定番号："
        '
        '_roomNameTextBox
        '
        Me._roomNameTextBox.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._roomNameTextBox.Location = New System.Drawing.Point(78, 3)
        Me._roomNameTextBox.Name = "_roomNameTextBox"
        Me._roomNameTextBox.Size = New System.Drawing.Size(214, 19)
        Me._roomNameTextBox.TabIndex = 33
        '
        '_headerLabel1
        '
        Me._headerLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel1.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel1.Location = New System.Drawing.Point(13, 5)
        Me._headerLabel1.Margin = New System.Windows.Forms.Padding(13, 5, 3, 0)
        Me._headerLabel1.Name = "_headerLabel1"
        Me._headerLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel1.Size = New System.Drawing.Size(474, 18)
        Me._headerLabel1.TabIndex = 41
        Me._headerLabel1.Text = "上階界床 - 最高"
        '
        '_rankGroupCheckBox
        '
        Me._rankGroupCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._rankGroupCheckBox.AutoHeight = False
        Me._rankGroupCheckBox.BackColor = System.Drawing.Color.Transparent
        Me._rankGroupCheckBox.Exclusive = True
        Me._rankGroupCheckBox.FixedColumnPitch = False
        Me._rankGroupCheckBox.GroupBoxText = "等級"
        Me._rankGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.ColumnPriority
        Me._rankGroupCheckBox.ItemHeight = 17
        Me._rankGroupCheckBox.ItemSpace = 5
        Me._rankGroupCheckBox.ItemVerticalSpace = 5
        Me._rankGroupCheckBox.Location = New System.Drawing.Point(13, 28)
        Me._rankGroupCheckBox.Margin = New System.Windows.Forms.Padding(8, 5, 3, 3)
        Me._rankGroupCheckBox.MaxColumns = 1
        Me._rankGroupCheckBox.MaximumColumnSpan = 0
        Me._rankGroupCheckBox.MaxRows = 1
        Me._rankGroupCheckBox.Name = "_rankGroupCheckBox"
        Me._rankGroupCheckBox.NonItemText = "選択可能な項目がありません"
        Me._rankGroupCheckBox.RowMode = False
        Me._rankGroupCheckBox.ShowGroupBox = True
        Me._rankGroupCheckBox.Size = New System.Drawing.Size(474, 53)
        Me._rankGroupCheckBox.TabIndex = 31
        Me._rankGroupCheckBox.Updatable = True
        '
        'UnitSoundHeavyFloorRankToSlab
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(660, 1062)
        Me.Controls.Add(Me._workAreaPanel)
        Me.Name = "UnitSoundHeavyFloorRankToSlab"
        Me.Text = "8-1　重量床衝撃音対策等級(等級換算スラブ厚)"
        Me._workAreaPanel.ResumeLayout(False)
        Me._blockSecondPanel.ResumeLayout(False)
        Me._slabStructureGroupBox.ResumeLayout(False)
        Me._slabStructureGroupBox.PerformLayout()
        Me._block3rdPanel.ResumeLayout(False)
        Me._resultGroupBox.ResumeLayout(False)
        Me._resultGroupBox.PerformLayout()
        Me._constructionMethodGroupBox.ResumeLayout(False)
        Me._constructionMethodGroupBox.PerformLayout()
        Me._equivalenceWidthGroupBox.ResumeLayout(False)
        Me._equivalenceWidthGroupBox.PerformLayout()
        Me._roomAreaGroupBox.ResumeLayout(False)
        Me._roomAreaGroupBox.PerformLayout()
        Me._finishingMaterialGroupBox.ResumeLayout(False)
        Me._finishingMaterialGroupBox.PerformLayout()
        Me._terminalBindingConditionGroupBox.ResumeLayout(False)
        Me._terminalBindingConditionGroupBox.PerformLayout()
        Me._blockFirstPanel.ResumeLayout(False)
        Me._blockFirstPanel.PerformLayout()
        Me._isolationCredentialGroupBox.ResumeLayout(False)
        Me._isolationCredentialGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
    Friend WithEvents _blockSecondPanel As System.Windows.Forms.Panel
    Friend WithEvents _slabStructureGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _slabStructureCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _slabStructureCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _block3rdPanel As System.Windows.Forms.Panel
    Friend WithEvents _constructionMethodGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents _constructionMethodCredentialTextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents _constructionMethodCredentialLabel As System.Windows.Forms.Label
    Friend WithEvents _constructionMethodCheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionMethodCheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionMethodCheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionMethodCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionMethodCheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionMethodCheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionMethodCheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionMethodCheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionMethodCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionMethodCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionMethodCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _equivalenceWidthGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _roomAreaGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _finishingMaterialGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _finishingMaterialCredentialTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _finishingMaterialCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCredentialLabel As System.Windows.Forms.Label
    Friend WithEvents _terminalBindingConditionGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _terminalBindingConditionCheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents _terminalBindingConditionCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _terminalBindingConditionCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _terminalBindingConditionCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _terminalBindingConditionCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _blockFirstPanel As System.Windows.Forms.Panel
    Friend WithEvents _upperMaxReceiptRoomLabel As System.Windows.Forms.Label
    Friend WithEvents _isolationCredentialGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _isolationCredentialTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _credentialCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _roomNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _headerLabel1 As System.Windows.Forms.Label
    Friend WithEvents _rankGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox
    Friend WithEvents _resultGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents _resultTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents _coef_bTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _coef_aTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents _roomAreaTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _coef_DeltaLATextBox As System.Windows.Forms.TextBox
    Friend WithEvents _constructionMethodCredentialTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents _constructionMethodCheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionMethodCredentialTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents _constructionMethodCheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents _deltaLTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents _equivalenceWidthTextBox As System.Windows.Forms.TextBox

End Class
End Namespace
