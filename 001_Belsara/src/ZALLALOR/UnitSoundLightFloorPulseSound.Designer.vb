Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UnitSoundLightFloorPulseSound
    Inherits UnitWorkPageSoundFormBase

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
        Me._block3rdPanel = New System.Windows.Forms.Panel()
        Me._finishingMaterialGroupBox = New System.Windows.Forms.GroupBox()
        Me._finishingMaterialTextBox5 = New System.Windows.Forms.TextBox()
        Me._finishingMaterialTextBox4 = New System.Windows.Forms.TextBox()
        Me._finishingMaterialTextBox3 = New System.Windows.Forms.TextBox()
        Me._finishingMaterialTextBox2 = New System.Windows.Forms.TextBox()
        Me._finishingMaterialTextBox1 = New System.Windows.Forms.TextBox()
        Me._finishingMaterialCheckBox5_2 = New System.Windows.Forms.CheckBox()
        Me._finishingMaterialCheckBox4_3 = New System.Windows.Forms.CheckBox()
        Me._finishingMaterialCheckBox3_3 = New System.Windows.Forms.CheckBox()
        Me._finishingMaterialCheckBox2_3 = New System.Windows.Forms.CheckBox()
        Me._finishingMaterialCheckBox1_3 = New System.Windows.Forms.CheckBox()
        Me._finishingMaterialCheckBox5_1 = New System.Windows.Forms.CheckBox()
        Me._finishingMaterialCheckBox4_2 = New System.Windows.Forms.CheckBox()
        Me._finishingMaterialCheckBox3_2 = New System.Windows.Forms.CheckBox()
        Me._finishingMaterialCheckBox2_2 = New System.Windows.Forms.CheckBox()
        Me._finishingMaterialCheckBox1_2 = New System.Windows.Forms.CheckBox()
        Me._finishingMaterialLabel5 = New System.Windows.Forms.Label()
        Me._finishingMaterialLabel4 = New System.Windows.Forms.Label()
        Me._finishingMaterialLabel3 = New System.Windows.Forms.Label()
        Me._finishingMaterialLabel2 = New System.Windows.Forms.Label()
        Me._finishingMaterialLabel1 = New System.Windows.Forms.Label()
        Me._finishingMaterialCheckBox4_1 = New System.Windows.Forms.CheckBox()
        Me._finishingMaterialCheckBox3_1 = New System.Windows.Forms.CheckBox()
        Me._finishingMaterialCheckBox2_1 = New System.Windows.Forms.CheckBox()
        Me._finishingMaterialCheckBox1_1 = New System.Windows.Forms.CheckBox()
        Me._finishingMaterialCheckBox5 = New System.Windows.Forms.CheckBox()
        Me._finishingMaterialCheckBox4 = New System.Windows.Forms.CheckBox()
        Me._finishingMaterialCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._finishingMaterialCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._finishingMaterialCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._blockSecondPanel = New System.Windows.Forms.Panel()
        Me._slabStructureGroupBox = New System.Windows.Forms.GroupBox()
        Me._slabStructureCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._slabStructureCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._slabStructureCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._headerLabel1 = New System.Windows.Forms.Label()
        Me._blockFirstPanel = New System.Windows.Forms.Panel()
        Me._upperMaxReceiptRoomLabel = New System.Windows.Forms.Label()
        Me._isolationCredentialGroupBox = New System.Windows.Forms.GroupBox()
        Me._isolationCredentialTextBox = New System.Windows.Forms.TextBox()
        Me._credentialCheckBox = New System.Windows.Forms.CheckBox()
        Me._isolationCredentialLabel = New System.Windows.Forms.Label()
        Me._roomNameTextBox = New System.Windows.Forms.TextBox()
        Me._rankGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox()
        Me._workAreaPanel.SuspendLayout()
        Me._block3rdPanel.SuspendLayout()
        Me._finishingMaterialGroupBox.SuspendLayout()
        Me._blockSecondPanel.SuspendLayout()
        Me._slabStructureGroupBox.SuspendLayout()
        Me._blockFirstPanel.SuspendLayout()
        Me._isolationCredentialGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.Controls.Add(Me._block3rdPanel)
        Me._workAreaPanel.Controls.Add(Me._blockSecondPanel)
        Me._workAreaPanel.Controls.Add(Me._headerLabel1)
        Me._workAreaPanel.Controls.Add(Me._blockFirstPanel)
        Me._workAreaPanel.Controls.Add(Me._rankGroupCheckBox)
        Me._workAreaPanel.Location = New System.Drawing.Point(12, 12)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(485, 535)
        Me._workAreaPanel.TabIndex = 4
        '
        '_block3rdPanel
        '
        Me._block3rdPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._block3rdPanel.Controls.Add(Me._finishingMaterialGroupBox)
        Me._block3rdPanel.Location = New System.Drawing.Point(0, 272)
        Me._block3rdPanel.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me._block3rdPanel.Name = "_block3rdPanel"
        Me._block3rdPanel.Size = New System.Drawing.Size(483, 257)
        Me._block3rdPanel.TabIndex = 6
        '
        '_finishingMaterialGroupBox
        '
        Me._finishingMaterialGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialTextBox5)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialTextBox4)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialTextBox3)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialTextBox2)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialTextBox1)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox5_2)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox4_3)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox3_3)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox2_3)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox1_3)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox5_1)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox4_2)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox3_2)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox2_2)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox1_2)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialLabel5)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialLabel4)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialLabel3)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialLabel2)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialLabel1)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox4_1)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox3_1)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox2_1)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox1_1)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox5)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox4)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox3)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox2)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox1)
        Me._finishingMaterialGroupBox.Location = New System.Drawing.Point(13, 3)
        Me._finishingMaterialGroupBox.Margin = New System.Windows.Forms.Padding(13, 3, 8, 3)
        Me._finishingMaterialGroupBox.Name = "_finishingMaterialGroupBox"
        Me._finishingMaterialGroupBox.Size = New System.Drawing.Size(457, 244)
        Me._finishingMaterialGroupBox.TabIndex = 34
        Me._finishingMaterialGroupBox.TabStop = False
        Me._finishingMaterialGroupBox.Text = "床仕上げ材"
        '
        '_finishingMaterialTextBox5
        '
        Me._finishingMaterialTextBox5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._finishingMaterialTextBox5.Location = New System.Drawing.Point(286, 214)
        Me._finishingMaterialTextBox5.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._finishingMaterialTextBox5.Name = "_finishingMaterialTextBox5"
        Me._finishingMaterialTextBox5.Size = New System.Drawing.Size(160, 19)
        Me._finishingMaterialTextBox5.TabIndex = 32
        '
        '_finishingMaterialTextBox4
        '
        Me._finishingMaterialTextBox4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._finishingMaterialTextBox4.Location = New System.Drawing.Point(286, 170)
        Me._finishingMaterialTextBox4.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._finishingMaterialTextBox4.Name = "_finishingMaterialTextBox4"
        Me._finishingMaterialTextBox4.Size = New System.Drawing.Size(160, 19)
        Me._finishingMaterialTextBox4.TabIndex = 32
        '
        '_finishingMaterialTextBox3
        '
        Me._finishingMaterialTextBox3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._finishingMaterialTextBox3.Location = New System.Drawing.Point(286, 126)
        Me._finishingMaterialTextBox3.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._finishingMaterialTextBox3.Name = "_finishingMaterialTextBox3"
        Me._finishingMaterialTextBox3.Size = New System.Drawing.Size(160, 19)
        Me._finishingMaterialTextBox3.TabIndex = 32
        '
        '_finishingMaterialTextBox2
        '
        Me._finishingMaterialTextBox2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._finishingMaterialTextBox2.Location = New System.Drawing.Point(286, 82)
        Me._finishingMaterialTextBox2.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._finishingMaterialTextBox2.Name = "_finishingMaterialTextBox2"
        Me._finishingMaterialTextBox2.Size = New System.Drawing.Size(160, 19)
        Me._finishingMaterialTextBox2.TabIndex = 32
        '
        '_finishingMaterialTextBox1
        '
        Me._finishingMaterialTextBox1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._finishingMaterialTextBox1.Location = New System.Drawing.Point(286, 38)
        Me._finishingMaterialTextBox1.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._finishingMaterialTextBox1.Name = "_finishingMaterialTextBox1"
        Me._finishingMaterialTextBox1.Size = New System.Drawing.Size(160, 19)
        Me._finishingMaterialTextBox1.TabIndex = 32
        '
        '_finishingMaterialCheckBox5_2
        '
        Me._finishingMaterialCheckBox5_2.AutoSize = True
        Me._finishingMaterialCheckBox5_2.Location = New System.Drawing.Point(93, 216)
        Me._finishingMaterialCheckBox5_2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._finishingMaterialCheckBox5_2.Name = "_finishingMaterialCheckBox5_2"
        Me._finishingMaterialCheckBox5_2.Size = New System.Drawing.Size(48, 16)
        Me._finishingMaterialCheckBox5_2.TabIndex = 0
        Me._finishingMaterialCheckBox5_2.Text = "特認"
        Me._finishingMaterialCheckBox5_2.UseVisualStyleBackColor = True
        '
        '_finishingMaterialCheckBox4_3
        '
        Me._finishingMaterialCheckBox4_3.AutoSize = True
        Me._finishingMaterialCheckBox4_3.Location = New System.Drawing.Point(157, 172)
        Me._finishingMaterialCheckBox4_3.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._finishingMaterialCheckBox4_3.Name = "_finishingMaterialCheckBox4_3"
        Me._finishingMaterialCheckBox4_3.Size = New System.Drawing.Size(48, 16)
        Me._finishingMaterialCheckBox4_3.TabIndex = 0
        Me._finishingMaterialCheckBox4_3.Text = "特認"
        Me._finishingMaterialCheckBox4_3.UseVisualStyleBackColor = True
        '
        '_finishingMaterialCheckBox3_3
        '
        Me._finishingMaterialCheckBox3_3.AutoSize = True
        Me._finishingMaterialCheckBox3_3.Location = New System.Drawing.Point(157, 128)
        Me._finishingMaterialCheckBox3_3.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._finishingMaterialCheckBox3_3.Name = "_finishingMaterialCheckBox3_3"
        Me._finishingMaterialCheckBox3_3.Size = New System.Drawing.Size(48, 16)
        Me._finishingMaterialCheckBox3_3.TabIndex = 0
        Me._finishingMaterialCheckBox3_3.Text = "特認"
        Me._finishingMaterialCheckBox3_3.UseVisualStyleBackColor = True
        '
        '_finishingMaterialCheckBox2_3
        '
        Me._finishingMaterialCheckBox2_3.AutoSize = True
        Me._finishingMaterialCheckBox2_3.Location = New System.Drawing.Point(157, 84)
        Me._finishingMaterialCheckBox2_3.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._finishingMaterialCheckBox2_3.Name = "_finishingMaterialCheckBox2_3"
        Me._finishingMaterialCheckBox2_3.Size = New System.Drawing.Size(48, 16)
        Me._finishingMaterialCheckBox2_3.TabIndex = 0
        Me._finishingMaterialCheckBox2_3.Text = "特認"
        Me._finishingMaterialCheckBox2_3.UseVisualStyleBackColor = True
        '
        '_finishingMaterialCheckBox1_3
        '
        Me._finishingMaterialCheckBox1_3.AutoSize = True
        Me._finishingMaterialCheckBox1_3.Location = New System.Drawing.Point(157, 40)
        Me._finishingMaterialCheckBox1_3.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._finishingMaterialCheckBox1_3.Name = "_finishingMaterialCheckBox1_3"
        Me._finishingMaterialCheckBox1_3.Size = New System.Drawing.Size(48, 16)
        Me._finishingMaterialCheckBox1_3.TabIndex = 0
        Me._finishingMaterialCheckBox1_3.Text = "特認"
        Me._finishingMaterialCheckBox1_3.UseVisualStyleBackColor = True
        '
        '_finishingMaterialCheckBox5_1
        '
        Me._finishingMaterialCheckBox5_1.AutoSize = True
        Me._finishingMaterialCheckBox5_1.Location = New System.Drawing.Point(29, 216)
        Me._finishingMaterialCheckBox5_1.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._finishingMaterialCheckBox5_1.Name = "_finishingMaterialCheckBox5_1"
        Me._finishingMaterialCheckBox5_1.Size = New System.Drawing.Size(48, 16)
        Me._finishingMaterialCheckBox5_1.TabIndex = 0
        Me._finishingMaterialCheckBox5_1.Text = "試験"
        Me._finishingMaterialCheckBox5_1.UseVisualStyleBackColor = True
        '
        '_finishingMaterialCheckBox4_2
        '
        Me._finishingMaterialCheckBox4_2.AutoSize = True
        Me._finishingMaterialCheckBox4_2.Location = New System.Drawing.Point(93, 172)
        Me._finishingMaterialCheckBox4_2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._finishingMaterialCheckBox4_2.Name = "_finishingMaterialCheckBox4_2"
        Me._finishingMaterialCheckBox4_2.Size = New System.Drawing.Size(48, 16)
        Me._finishingMaterialCheckBox4_2.TabIndex = 0
        Me._finishingMaterialCheckBox4_2.Text = "試験"
        Me._finishingMaterialCheckBox4_2.UseVisualStyleBackColor = True
        '
        '_finishingMaterialCheckBox3_2
        '
        Me._finishingMaterialCheckBox3_2.AutoSize = True
        Me._finishingMaterialCheckBox3_2.Location = New System.Drawing.Point(93, 128)
        Me._finishingMaterialCheckBox3_2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._finishingMaterialCheckBox3_2.Name = "_finishingMaterialCheckBox3_2"
        Me._finishingMaterialCheckBox3_2.Size = New System.Drawing.Size(48, 16)
        Me._finishingMaterialCheckBox3_2.TabIndex = 0
        Me._finishingMaterialCheckBox3_2.Text = "試験"
        Me._finishingMaterialCheckBox3_2.UseVisualStyleBackColor = True
        '
        '_finishingMaterialCheckBox2_2
        '
        Me._finishingMaterialCheckBox2_2.AutoSize = True
        Me._finishingMaterialCheckBox2_2.Location = New System.Drawing.Point(93, 84)
        Me._finishingMaterialCheckBox2_2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._finishingMaterialCheckBox2_2.Name = "_finishingMaterialCheckBox2_2"
        Me._finishingMaterialCheckBox2_2.Size = New System.Drawing.Size(48, 16)
        Me._finishingMaterialCheckBox2_2.TabIndex = 0
        Me._finishingMaterialCheckBox2_2.Text = "試験"
        Me._finishingMaterialCheckBox2_2.UseVisualStyleBackColor = True
        '
        '_finishingMaterialCheckBox1_2
        '
        Me._finishingMaterialCheckBox1_2.AutoSize = True
        Me._finishingMaterialCheckBox1_2.Location = New System.Drawing.Point(93, 40)
        Me._finishingMaterialCheckBox1_2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._finishingMaterialCheckBox1_2.Name = "_finishingMaterialCheckBox1_2"
        Me._finishingMaterialCheckBox1_2.Size = New System.Drawing.Size(48, 16)
        Me._finishingMaterialCheckBox1_2.TabIndex = 0
        Me._finishingMaterialCheckBox1_2.Text = "試験"
        Me._finishingMaterialCheckBox1_2.UseVisualStyleBackColor = True
        '
        '_finishingMaterialLabel5
        '
        Me._finishingMaterialLabel5.AutoSize = True
        Me._finishingMaterialLabel5.Location = New System.Drawing.Point(221, 217)
        Me._finishingMaterialLabel5.Name = "_finishingMaterialLabel5"
        Me._finishingMaterialLabel5.Size = New System.Drawing.Size(59, 12)
        Me._finishingMaterialLabel5.TabIndex = 30
        Me._finishingMaterialLabel5.Text = "認定番号："
        '
        '_finishingMaterialLabel4
        '
        Me._finishingMaterialLabel4.AutoSize = True
        Me._finishingMaterialLabel4.Location = New System.Drawing.Point(221, 173)
        Me._finishingMaterialLabel4.Name = "_finishingMaterialLabel4"
        Me._finishingMaterialLabel4.Size = New System.Drawing.Size(59, 12)
        Me._finishingMaterialLabel4.TabIndex = 30
        Me._finishingMaterialLabel4.Text = "認定番号："
        '
        '_finishingMaterialLabel3
        '
        Me._finishingMaterialLabel3.AutoSize = True
        Me._finishingMaterialLabel3.Location = New System.Drawing.Point(221, 129)
        Me._finishingMaterialLabel3.Name = "_finishingMaterialLabel3"
        Me._finishingMaterialLabel3.Size = New System.Drawing.Size(59, 12)
        Me._finishingMaterialLabel3.TabIndex = 30
        Me._finishingMaterialLabel3.Text = "認定番号："
        '
        '_finishingMaterialLabel2
        '
        Me._finishingMaterialLabel2.AutoSize = True
        Me._finishingMaterialLabel2.Location = New System.Drawing.Point(221, 85)
        Me._finishingMaterialLabel2.Name = "_finishingMaterialLabel2"
        Me._finishingMaterialLabel2.Size = New System.Drawing.Size(59, 12)
        Me._finishingMaterialLabel2.TabIndex = 30
        Me._finishingMaterialLabel2.Text = "認定番号："
        '
        '_finishingMaterialLabel1
        '
        Me._finishingMaterialLabel1.AutoSize = True
        Me._finishingMaterialLabel1.Location = New System.Drawing.Point(221, 41)
        Me._finishingMaterialLabel1.Name = "_finishingMaterialLabel1"
        Me._finishingMaterialLabel1.Size = New System.Drawing.Size(59, 12)
        Me._finishingMaterialLabel1.TabIndex = 30
        Me._finishingMaterialLabel1.Text = "認定番号："
        '
        '_finishingMaterialCheckBox4_1
        '
        Me._finishingMaterialCheckBox4_1.AutoSize = True
        Me._finishingMaterialCheckBox4_1.Location = New System.Drawing.Point(29, 172)
        Me._finishingMaterialCheckBox4_1.Margin = New System.Windows.Forms.Padding(26, 3, 3, 3)
        Me._finishingMaterialCheckBox4_1.Name = "_finishingMaterialCheckBox4_1"
        Me._finishingMaterialCheckBox4_1.Size = New System.Drawing.Size(48, 16)
        Me._finishingMaterialCheckBox4_1.TabIndex = 0
        Me._finishingMaterialCheckBox4_1.Text = "告示"
        Me._finishingMaterialCheckBox4_1.UseVisualStyleBackColor = True
        '
        '_finishingMaterialCheckBox3_1
        '
        Me._finishingMaterialCheckBox3_1.AutoSize = True
        Me._finishingMaterialCheckBox3_1.Location = New System.Drawing.Point(29, 128)
        Me._finishingMaterialCheckBox3_1.Margin = New System.Windows.Forms.Padding(26, 3, 3, 3)
        Me._finishingMaterialCheckBox3_1.Name = "_finishingMaterialCheckBox3_1"
        Me._finishingMaterialCheckBox3_1.Size = New System.Drawing.Size(48, 16)
        Me._finishingMaterialCheckBox3_1.TabIndex = 0
        Me._finishingMaterialCheckBox3_1.Text = "告示"
        Me._finishingMaterialCheckBox3_1.UseVisualStyleBackColor = True
        '
        '_finishingMaterialCheckBox2_1
        '
        Me._finishingMaterialCheckBox2_1.AutoSize = True
        Me._finishingMaterialCheckBox2_1.Location = New System.Drawing.Point(29, 84)
        Me._finishingMaterialCheckBox2_1.Margin = New System.Windows.Forms.Padding(26, 3, 3, 3)
        Me._finishingMaterialCheckBox2_1.Name = "_finishingMaterialCheckBox2_1"
        Me._finishingMaterialCheckBox2_1.Size = New System.Drawing.Size(48, 16)
        Me._finishingMaterialCheckBox2_1.TabIndex = 0
        Me._finishingMaterialCheckBox2_1.Text = "告示"
        Me._finishingMaterialCheckBox2_1.UseVisualStyleBackColor = True
        '
        '_finishingMaterialCheckBox1_1
        '
        Me._finishingMaterialCheckBox1_1.AutoSize = True
        Me._finishingMaterialCheckBox1_1.Location = New System.Drawing.Point(29, 40)
        Me._finishingMaterialCheckBox1_1.Margin = New System.Windows.Forms.Padding(26, 3, 3, 3)
        Me._finishingMaterialCheckBox1_1.Name = "_finishingMaterialCheckBox1_1"
        Me._finishingMaterialCheckBox1_1.Size = New System.Drawing.Size(48, 16)
        Me._finishingMaterialCheckBox1_1.TabIndex = 0
        Me._finishingMaterialCheckBox1_1.Text = "告示"
        Me._finishingMaterialCheckBox1_1.UseVisualStyleBackColor = True
        '
        '_finishingMaterialCheckBox5
        '
        Me._finishingMaterialCheckBox5.AutoSize = True
        Me._finishingMaterialCheckBox5.Location = New System.Drawing.Point(13, 194)
        Me._finishingMaterialCheckBox5.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._finishingMaterialCheckBox5.Name = "_finishingMaterialCheckBox5"
        Me._finishingMaterialCheckBox5.Size = New System.Drawing.Size(114, 16)
        Me._finishingMaterialCheckBox5.TabIndex = 0
        Me._finishingMaterialCheckBox5.Text = "床仕上構造区分5"
        Me._finishingMaterialCheckBox5.UseVisualStyleBackColor = True
        '
        '_finishingMaterialCheckBox4
        '
        Me._finishingMaterialCheckBox4.AutoSize = True
        Me._finishingMaterialCheckBox4.Location = New System.Drawing.Point(13, 150)
        Me._finishingMaterialCheckBox4.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._finishingMaterialCheckBox4.Name = "_finishingMaterialCheckBox4"
        Me._finishingMaterialCheckBox4.Size = New System.Drawing.Size(114, 16)
        Me._finishingMaterialCheckBox4.TabIndex = 0
        Me._finishingMaterialCheckBox4.Text = "床仕上構造区分4"
        Me._finishingMaterialCheckBox4.UseVisualStyleBackColor = True
        '
        '_finishingMaterialCheckBox3
        '
        Me._finishingMaterialCheckBox3.AutoSize = True
        Me._finishingMaterialCheckBox3.Location = New System.Drawing.Point(13, 106)
        Me._finishingMaterialCheckBox3.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._finishingMaterialCheckBox3.Name = "_finishingMaterialCheckBox3"
        Me._finishingMaterialCheckBox3.Size = New System.Drawing.Size(114, 16)
        Me._finishingMaterialCheckBox3.TabIndex = 0
        Me._finishingMaterialCheckBox3.Text = "床仕上構造区分3"
        Me._finishingMaterialCheckBox3.UseVisualStyleBackColor = True
        '
        '_finishingMaterialCheckBox2
        '
        Me._finishingMaterialCheckBox2.AutoSize = True
        Me._finishingMaterialCheckBox2.Location = New System.Drawing.Point(13, 62)
        Me._finishingMaterialCheckBox2.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._finishingMaterialCheckBox2.Name = "_finishingMaterialCheckBox2"
        Me._finishingMaterialCheckBox2.Size = New System.Drawing.Size(114, 16)
        Me._finishingMaterialCheckBox2.TabIndex = 0
        Me._finishingMaterialCheckBox2.Text = "床仕上構造区分2"
        Me._finishingMaterialCheckBox2.UseVisualStyleBackColor = True
        '
        '_finishingMaterialCheckBox1
        '
        Me._finishingMaterialCheckBox1.AutoSize = True
        Me._finishingMaterialCheckBox1.Location = New System.Drawing.Point(13, 18)
        Me._finishingMaterialCheckBox1.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._finishingMaterialCheckBox1.Name = "_finishingMaterialCheckBox1"
        Me._finishingMaterialCheckBox1.Size = New System.Drawing.Size(114, 16)
        Me._finishingMaterialCheckBox1.TabIndex = 0
        Me._finishingMaterialCheckBox1.Text = "床仕上構造区分1"
        Me._finishingMaterialCheckBox1.UseVisualStyleBackColor = True
        '
        '_blockSecondPanel
        '
        Me._blockSecondPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockSecondPanel.Controls.Add(Me._slabStructureGroupBox)
        Me._blockSecondPanel.Location = New System.Drawing.Point(0, 172)
        Me._blockSecondPanel.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me._blockSecondPanel.Name = "_blockSecondPanel"
        Me._blockSecondPanel.Size = New System.Drawing.Size(483, 94)
        Me._blockSecondPanel.TabIndex = 7
        '
        '_slabStructureGroupBox
        '
        Me._slabStructureGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._slabStructureGroupBox.Controls.Add(Me._slabStructureCheckBox3)
        Me._slabStructureGroupBox.Controls.Add(Me._slabStructureCheckBox2)
        Me._slabStructureGroupBox.Controls.Add(Me._slabStructureCheckBox1)
        Me._slabStructureGroupBox.Location = New System.Drawing.Point(13, 3)
        Me._slabStructureGroupBox.Margin = New System.Windows.Forms.Padding(13, 3, 8, 3)
        Me._slabStructureGroupBox.Name = "_slabStructureGroupBox"
        Me._slabStructureGroupBox.Size = New System.Drawing.Size(457, 90)
        Me._slabStructureGroupBox.TabIndex = 35
        Me._slabStructureGroupBox.TabStop = False
        Me._slabStructureGroupBox.Text = "床構造区分"
        '
        '_slabStructureCheckBox3
        '
        Me._slabStructureCheckBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._slabStructureCheckBox3.Location = New System.Drawing.Point(13, 64)
        Me._slabStructureCheckBox3.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._slabStructureCheckBox3.Name = "_slabStructureCheckBox3"
        Me._slabStructureCheckBox3.Size = New System.Drawing.Size(436, 16)
        Me._slabStructureCheckBox3.TabIndex = 0
        Me._slabStructureCheckBox3.Text = "床仕上げ区分3 (均質単板:130mm以上、ボイドスラブの等価厚さ:200mm以上)"
        Me._slabStructureCheckBox3.UseVisualStyleBackColor = True
        '
        '_slabStructureCheckBox2
        '
        Me._slabStructureCheckBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._slabStructureCheckBox2.Location = New System.Drawing.Point(13, 42)
        Me._slabStructureCheckBox2.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._slabStructureCheckBox2.Name = "_slabStructureCheckBox2"
        Me._slabStructureCheckBox2.Size = New System.Drawing.Size(436, 16)
        Me._slabStructureCheckBox2.TabIndex = 0
        Me._slabStructureCheckBox2.Text = "床仕上げ区分2 (均質単板:170mm以上、ボイドスラブの等価厚さ:230mm以上)"
        Me._slabStructureCheckBox2.UseVisualStyleBackColor = True
        '
        '_slabStructureCheckBox1
        '
        Me._slabStructureCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._slabStructureCheckBox1.Location = New System.Drawing.Point(13, 20)
        Me._slabStructureCheckBox1.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me._slabStructureCheckBox1.Name = "_slabStructureCheckBox1"
        Me._slabStructureCheckBox1.Size = New System.Drawing.Size(436, 16)
        Me._slabStructureCheckBox1.TabIndex = 0
        Me._slabStructureCheckBox1.Text = "床仕上げ区分1 (均質単板:230mm以上、ボイドスラブの等価厚さ:280mm以上)"
        Me._slabStructureCheckBox1.UseVisualStyleBackColor = True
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
        Me._headerLabel1.Size = New System.Drawing.Size(457, 18)
        Me._headerLabel1.TabIndex = 41
        Me._headerLabel1.Text = "上階界床 - 最高"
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
        Me._blockFirstPanel.Size = New System.Drawing.Size(483, 79)
        Me._blockFirstPanel.TabIndex = 6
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
        Me._isolationCredentialGroupBox.Controls.Add(Me._isolationCredentialLabel)
        Me._isolationCredentialGroupBox.Location = New System.Drawing.Point(13, 30)
        Me._isolationCredentialGroupBox.Margin = New System.Windows.Forms.Padding(13, 5, 8, 3)
        Me._isolationCredentialGroupBox.Name = "_isolationCredentialGroupBox"
        Me._isolationCredentialGroupBox.Size = New System.Drawing.Size(457, 48)
        Me._isolationCredentialGroupBox.TabIndex = 36
        Me._isolationCredentialGroupBox.TabStop = False
        Me._isolationCredentialGroupBox.Text = "特認"
        '
        '_isolationCredentialTextBox
        '
        Me._isolationCredentialTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._isolationCredentialTextBox.Location = New System.Drawing.Point(286, 18)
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
        '_isolationCredentialLabel
        '
        Me._isolationCredentialLabel.AutoSize = True
        Me._isolationCredentialLabel.Location = New System.Drawing.Point(220, 21)
        Me._isolationCredentialLabel.Name = "_isolationCredentialLabel"
        Me._isolationCredentialLabel.Size = New System.Drawing.Size(59, 12)
        Me._isolationCredentialLabel.TabIndex = 30
        Me._isolationCredentialLabel.Text = "認定番号："
        '
        '_roomNameTextBox
        '
        Me._roomNameTextBox.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._roomNameTextBox.Location = New System.Drawing.Point(78, 3)
        Me._roomNameTextBox.Name = "_roomNameTextBox"
        Me._roomNameTextBox.Size = New System.Drawing.Size(214, 19)
        Me._roomNameTextBox.TabIndex = 33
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
        Me._rankGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.Column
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
        Me._rankGroupCheckBox.ShowGroupBox = True
        Me._rankGroupCheckBox.Size = New System.Drawing.Size(457, 53)
        Me._rankGroupCheckBox.TabIndex = 31
        Me._rankGroupCheckBox.Updatable = True
        '
        'UnitSoundLightFloorPulseSound
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(947, 742)
        Me.Controls.Add(Me._workAreaPanel)
        Me.Name = "UnitSoundLightFloorPulseSound"
        Me.Text = "8-1 イ 軽量床衝撃音対策等級"
        Me._workAreaPanel.ResumeLayout(False)
        Me._block3rdPanel.ResumeLayout(False)
        Me._finishingMaterialGroupBox.ResumeLayout(False)
        Me._finishingMaterialGroupBox.PerformLayout()
        Me._blockSecondPanel.ResumeLayout(False)
        Me._slabStructureGroupBox.ResumeLayout(False)
        Me._blockFirstPanel.ResumeLayout(False)
        Me._blockFirstPanel.PerformLayout()
        Me._isolationCredentialGroupBox.ResumeLayout(False)
        Me._isolationCredentialGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
    Friend WithEvents _rankGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox
    Friend WithEvents _slabStructureGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _slabStructureCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _finishingMaterialCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel1 As System.Windows.Forms.Label
    Friend WithEvents _finishingMaterialTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents _finishingMaterialLabel1 As System.Windows.Forms.Label
    Friend WithEvents _slabStructureCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _slabStructureCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialTextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents _finishingMaterialTextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents _finishingMaterialTextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents _finishingMaterialTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents _finishingMaterialCheckBox5_2 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox4_3 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox3_3 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox2_3 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox1_3 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox5_1 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox4_2 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox3_2 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox2_2 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox1_2 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialLabel5 As System.Windows.Forms.Label
    Friend WithEvents _finishingMaterialLabel4 As System.Windows.Forms.Label
    Friend WithEvents _finishingMaterialLabel3 As System.Windows.Forms.Label
    Friend WithEvents _finishingMaterialLabel2 As System.Windows.Forms.Label
    Friend WithEvents _finishingMaterialCheckBox4_1 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox3_1 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox2_1 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox1_1 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _blockSecondPanel As System.Windows.Forms.Panel
    Friend WithEvents _blockFirstPanel As System.Windows.Forms.Panel
    Friend WithEvents _upperMaxReceiptRoomLabel As System.Windows.Forms.Label
    Friend WithEvents _isolationCredentialGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _isolationCredentialTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _credentialCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _isolationCredentialLabel As System.Windows.Forms.Label
    Friend WithEvents _roomNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _block3rdPanel As System.Windows.Forms.Panel
End Class
End Namespace
