Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UnitSoundHeavyFloorPulseSound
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
        Me._workAreaPanel = New System.Windows.Forms.Panel
        Me._blockSecondPanel = New System.Windows.Forms.Panel
        Me._slabStructureGroupBox = New System.Windows.Forms.GroupBox
        Me._slabStructureCheckBox2 = New System.Windows.Forms.CheckBox
        Me._slabStructureCheckBox1 = New System.Windows.Forms.CheckBox
        Me._block3rdPanel = New System.Windows.Forms.Panel
        Me._constructionMethodGroupBox = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me._constructionMethodCredentialTextBox = New System.Windows.Forms.TextBox
        Me._constructionMethodCredentialLabel = New System.Windows.Forms.Label
        Me._constructionMethodCheckBox9 = New System.Windows.Forms.CheckBox
        Me._constructionMethodCheckBox11 = New System.Windows.Forms.CheckBox
        Me._constructionMethodCheckBox10 = New System.Windows.Forms.CheckBox
        Me._constructionMethodCheckBox3 = New System.Windows.Forms.CheckBox
        Me._constructionMethodCheckBox8 = New System.Windows.Forms.CheckBox
        Me._constructionMethodCheckBox7 = New System.Windows.Forms.CheckBox
        Me._constructionMethodCheckBox6 = New System.Windows.Forms.CheckBox
        Me._constructionMethodCheckBox5 = New System.Windows.Forms.CheckBox
        Me._constructionMethodCheckBox4 = New System.Windows.Forms.CheckBox
        Me._constructionMethodCheckBox2 = New System.Windows.Forms.CheckBox
        Me._constructionMethodCheckBox1 = New System.Windows.Forms.CheckBox
        Me._equivalenceWidthGroupBox = New System.Windows.Forms.GroupBox
        Me._equivalenceWidthCheckBox5 = New System.Windows.Forms.CheckBox
        Me._equivalenceWidthCheckBox9 = New System.Windows.Forms.CheckBox
        Me._equivalenceWidthCheckBox4 = New System.Windows.Forms.CheckBox
        Me._equivalenceWidthCheckBox8 = New System.Windows.Forms.CheckBox
        Me._equivalenceWidthCheckBox3 = New System.Windows.Forms.CheckBox
        Me._equivalenceWidthCheckBox7 = New System.Windows.Forms.CheckBox
        Me._equivalenceWidthCheckBox2 = New System.Windows.Forms.CheckBox
        Me._equivalenceWidthCheckBox6 = New System.Windows.Forms.CheckBox
        Me._equivalenceWidthCheckBox1 = New System.Windows.Forms.CheckBox
        Me._roomAreaGroupBox = New System.Windows.Forms.GroupBox
        Me._roomAreaCheckBox11 = New System.Windows.Forms.CheckBox
        Me._roomAreaCheckBox10 = New System.Windows.Forms.CheckBox
        Me._roomAreaCheckBox5 = New System.Windows.Forms.CheckBox
        Me._roomAreaCheckBox9 = New System.Windows.Forms.CheckBox
        Me._roomAreaCheckBox4 = New System.Windows.Forms.CheckBox
        Me._roomAreaCheckBox8 = New System.Windows.Forms.CheckBox
        Me._roomAreaCheckBox3 = New System.Windows.Forms.CheckBox
        Me._roomAreaCheckBox7 = New System.Windows.Forms.CheckBox
        Me._roomAreaCheckBox2 = New System.Windows.Forms.CheckBox
        Me._roomAreaCheckBox6 = New System.Windows.Forms.CheckBox
        Me._roomAreaCheckBox1 = New System.Windows.Forms.CheckBox
        Me._finishingMaterialGroupBox = New System.Windows.Forms.GroupBox
        Me._finishingMaterialCredentialTextBox = New System.Windows.Forms.TextBox
        Me._finishingMaterialCheckBox3 = New System.Windows.Forms.CheckBox
        Me._finishingMaterialCheckBox2 = New System.Windows.Forms.CheckBox
        Me._finishingMaterialCheckBox1 = New System.Windows.Forms.CheckBox
        Me._finishingMaterialCredentialLabel = New System.Windows.Forms.Label
        Me._terminalBindingConditionGroupBox = New System.Windows.Forms.GroupBox
        Me._terminalBindingConditionCheckBox5 = New System.Windows.Forms.CheckBox
        Me._terminalBindingConditionCheckBox4 = New System.Windows.Forms.CheckBox
        Me._terminalBindingConditionCheckBox3 = New System.Windows.Forms.CheckBox
        Me._terminalBindingConditionCheckBox2 = New System.Windows.Forms.CheckBox
        Me._terminalBindingConditionCheckBox1 = New System.Windows.Forms.CheckBox
        Me._blockFirstPanel = New System.Windows.Forms.Panel
        Me._upperMaxReceiptRoomLabel = New System.Windows.Forms.Label
        Me._isolationCredentialGroupBox = New System.Windows.Forms.GroupBox
        Me._isolationCredentialTextBox = New System.Windows.Forms.TextBox
        Me._credentialCheckBox = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me._roomNameTextBox = New System.Windows.Forms.TextBox
        Me._headerLabel1 = New System.Windows.Forms.Label
        Me._rankGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox
        Me._roomAreaCheckBox12 = New System.Windows.Forms.CheckBox
        Me._workAreaPanel.SuspendLayout()
        Me._blockSecondPanel.SuspendLayout()
        Me._slabStructureGroupBox.SuspendLayout()
        Me._block3rdPanel.SuspendLayout()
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
        Me._workAreaPanel.Size = New System.Drawing.Size(500, 888)
        Me._workAreaPanel.TabIndex = 4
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
        Me._block3rdPanel.Controls.Add(Me._constructionMethodGroupBox)
        Me._block3rdPanel.Controls.Add(Me._equivalenceWidthGroupBox)
        Me._block3rdPanel.Controls.Add(Me._roomAreaGroupBox)
        Me._block3rdPanel.Controls.Add(Me._finishingMaterialGroupBox)
        Me._block3rdPanel.Controls.Add(Me._terminalBindingConditionGroupBox)
        Me._block3rdPanel.Location = New System.Drawing.Point(0, 226)
        Me._block3rdPanel.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me._block3rdPanel.Name = "_block3rdPanel"
        Me._block3rdPanel.Size = New System.Drawing.Size(500, 641)
        Me._block3rdPanel.TabIndex = 5
        '
        '_constructionMethodGroupBox
        '
        Me._constructionMethodGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._constructionMethodGroupBox.Controls.Add(Me.Label4)
        Me._constructionMethodGroupBox.Controls.Add(Me.Label3)
        Me._constructionMethodGroupBox.Controls.Add(Me.Label2)
        Me._constructionMethodGroupBox.Controls.Add(Me._constructionMethodCredentialTextBox)
        Me._constructionMethodGroupBox.Controls.Add(Me._constructionMethodCredentialLabel)
        Me._constructionMethodGroupBox.Controls.Add(Me._constructionMethodCheckBox9)
        Me._constructionMethodGroupBox.Controls.Add(Me._constructionMethodCheckBox11)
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
        Me._constructionMethodGroupBox.Size = New System.Drawing.Size(474, 330)
        Me._constructionMethodGroupBox.TabIndex = 40
        Me._constructionMethodGroupBox.TabStop = False
        Me._constructionMethodGroupBox.Text = "施工方法"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(11, 264)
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
        Me.Label3.Location = New System.Drawing.Point(11, 81)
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
        Me.Label2.Location = New System.Drawing.Point(11, 18)
        Me.Label2.Margin = New System.Windows.Forms.Padding(6, 3, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 12)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "ΔL = +5"
        '
        '_constructionMethodCredentialTextBox
        '
        Me._constructionMethodCredentialTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._constructionMethodCredentialTextBox.Location = New System.Drawing.Point(303, 302)
        Me._constructionMethodCredentialTextBox.Name = "_constructionMethodCredentialTextBox"
        Me._constructionMethodCredentialTextBox.Size = New System.Drawing.Size(160, 19)
        Me._constructionMethodCredentialTextBox.TabIndex = 34
        '
        '_constructionMethodCredentialLabel
        '
        Me._constructionMethodCredentialLabel.AutoSize = True
        Me._constructionMethodCredentialLabel.Location = New System.Drawing.Point(238, 305)
        Me._constructionMethodCredentialLabel.Name = "_constructionMethodCredentialLabel"
        Me._constructionMethodCredentialLabel.Size = New System.Drawing.Size(59, 12)
        Me._constructionMethodCredentialLabel.TabIndex = 33
        Me._constructionMethodCredentialLabel.Text = "認定番号："
        '
        '_constructionMethodCheckBox9
        '
        Me._constructionMethodCheckBox9.AutoSize = True
        Me._constructionMethodCheckBox9.Location = New System.Drawing.Point(29, 242)
        Me._constructionMethodCheckBox9.Margin = New System.Windows.Forms.Padding(10, 5, 3, 3)
        Me._constructionMethodCheckBox9.Name = "_constructionMethodCheckBox9"
        Me._constructionMethodCheckBox9.Size = New System.Drawing.Size(237, 16)
        Me._constructionMethodCheckBox9.TabIndex = 29
        Me._constructionMethodCheckBox9.Text = "発泡プラスチック形床下地構造材の上に施工"
        Me._constructionMethodCheckBox9.UseVisualStyleBackColor = True
        '
        '_constructionMethodCheckBox11
        '
        Me._constructionMethodCheckBox11.AutoSize = True
        Me._constructionMethodCheckBox11.Location = New System.Drawing.Point(13, 304)
        Me._constructionMethodCheckBox11.Margin = New System.Windows.Forms.Padding(23, 6, 3, 3)
        Me._constructionMethodCheckBox11.Name = "_constructionMethodCheckBox11"
        Me._constructionMethodCheckBox11.Size = New System.Drawing.Size(171, 16)
        Me._constructionMethodCheckBox11.TabIndex = 29
        Me._constructionMethodCheckBox11.Text = "特別評価方法認定による施工"
        Me._constructionMethodCheckBox11.UseVisualStyleBackColor = True
        '
        '_constructionMethodCheckBox10
        '
        Me._constructionMethodCheckBox10.AutoSize = True
        Me._constructionMethodCheckBox10.Location = New System.Drawing.Point(29, 279)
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
        Me._constructionMethodCheckBox3.Location = New System.Drawing.Point(29, 98)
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
        Me._constructionMethodCheckBox8.Location = New System.Drawing.Point(29, 218)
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
        Me._constructionMethodCheckBox7.Location = New System.Drawing.Point(29, 194)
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
        Me._constructionMethodCheckBox6.Location = New System.Drawing.Point(29, 170)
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
        Me._constructionMethodCheckBox5.Location = New System.Drawing.Point(29, 146)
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
        Me._constructionMethodCheckBox4.Location = New System.Drawing.Point(29, 122)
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
        Me._constructionMethodCheckBox2.Location = New System.Drawing.Point(29, 59)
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
        Me._constructionMethodCheckBox1.Location = New System.Drawing.Point(29, 35)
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
        Me._equivalenceWidthGroupBox.Controls.Add(Me._equivalenceWidthCheckBox5)
        Me._equivalenceWidthGroupBox.Controls.Add(Me._equivalenceWidthCheckBox9)
        Me._equivalenceWidthGroupBox.Controls.Add(Me._equivalenceWidthCheckBox4)
        Me._equivalenceWidthGroupBox.Controls.Add(Me._equivalenceWidthCheckBox8)
        Me._equivalenceWidthGroupBox.Controls.Add(Me._equivalenceWidthCheckBox3)
        Me._equivalenceWidthGroupBox.Controls.Add(Me._equivalenceWidthCheckBox7)
        Me._equivalenceWidthGroupBox.Controls.Add(Me._equivalenceWidthCheckBox2)
        Me._equivalenceWidthGroupBox.Controls.Add(Me._equivalenceWidthCheckBox6)
        Me._equivalenceWidthGroupBox.Controls.Add(Me._equivalenceWidthCheckBox1)
        Me._equivalenceWidthGroupBox.Location = New System.Drawing.Point(13, 438)
        Me._equivalenceWidthGroupBox.Margin = New System.Windows.Forms.Padding(8, 5, 8, 3)
        Me._equivalenceWidthGroupBox.Name = "_equivalenceWidthGroupBox"
        Me._equivalenceWidthGroupBox.Size = New System.Drawing.Size(474, 66)
        Me._equivalenceWidthGroupBox.TabIndex = 39
        Me._equivalenceWidthGroupBox.TabStop = False
        Me._equivalenceWidthGroupBox.Text = "等価厚さ (以上)"
        '
        '_equivalenceWidthCheckBox5
        '
        Me._equivalenceWidthCheckBox5.AutoSize = True
        Me._equivalenceWidthCheckBox5.Location = New System.Drawing.Point(297, 18)
        Me._equivalenceWidthCheckBox5.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me._equivalenceWidthCheckBox5.Name = "_equivalenceWidthCheckBox5"
        Me._equivalenceWidthCheckBox5.Size = New System.Drawing.Size(60, 16)
        Me._equivalenceWidthCheckBox5.TabIndex = 0
        Me._equivalenceWidthCheckBox5.Text = "190mm"
        Me._equivalenceWidthCheckBox5.UseVisualStyleBackColor = True
        '
        '_equivalenceWidthCheckBox9
        '
        Me._equivalenceWidthCheckBox9.AutoSize = True
        Me._equivalenceWidthCheckBox9.Location = New System.Drawing.Point(226, 40)
        Me._equivalenceWidthCheckBox9.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me._equivalenceWidthCheckBox9.Name = "_equivalenceWidthCheckBox9"
        Me._equivalenceWidthCheckBox9.Size = New System.Drawing.Size(60, 16)
        Me._equivalenceWidthCheckBox9.TabIndex = 0
        Me._equivalenceWidthCheckBox9.Text = "230mm"
        Me._equivalenceWidthCheckBox9.UseVisualStyleBackColor = True
        '
        '_equivalenceWidthCheckBox4
        '
        Me._equivalenceWidthCheckBox4.AutoSize = True
        Me._equivalenceWidthCheckBox4.Location = New System.Drawing.Point(226, 18)
        Me._equivalenceWidthCheckBox4.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me._equivalenceWidthCheckBox4.Name = "_equivalenceWidthCheckBox4"
        Me._equivalenceWidthCheckBox4.Size = New System.Drawing.Size(60, 16)
        Me._equivalenceWidthCheckBox4.TabIndex = 0
        Me._equivalenceWidthCheckBox4.Text = "180mm"
        Me._equivalenceWidthCheckBox4.UseVisualStyleBackColor = True
        '
        '_equivalenceWidthCheckBox8
        '
        Me._equivalenceWidthCheckBox8.AutoSize = True
        Me._equivalenceWidthCheckBox8.Location = New System.Drawing.Point(155, 40)
        Me._equivalenceWidthCheckBox8.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me._equivalenceWidthCheckBox8.Name = "_equivalenceWidthCheckBox8"
        Me._equivalenceWidthCheckBox8.Size = New System.Drawing.Size(60, 16)
        Me._equivalenceWidthCheckBox8.TabIndex = 0
        Me._equivalenceWidthCheckBox8.Text = "220mm"
        Me._equivalenceWidthCheckBox8.UseVisualStyleBackColor = True
        '
        '_equivalenceWidthCheckBox3
        '
        Me._equivalenceWidthCheckBox3.AutoSize = True
        Me._equivalenceWidthCheckBox3.Location = New System.Drawing.Point(155, 18)
        Me._equivalenceWidthCheckBox3.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me._equivalenceWidthCheckBox3.Name = "_equivalenceWidthCheckBox3"
        Me._equivalenceWidthCheckBox3.Size = New System.Drawing.Size(60, 16)
        Me._equivalenceWidthCheckBox3.TabIndex = 0
        Me._equivalenceWidthCheckBox3.Text = "170mm"
        Me._equivalenceWidthCheckBox3.UseVisualStyleBackColor = True
        '
        '_equivalenceWidthCheckBox7
        '
        Me._equivalenceWidthCheckBox7.AutoSize = True
        Me._equivalenceWidthCheckBox7.Location = New System.Drawing.Point(84, 40)
        Me._equivalenceWidthCheckBox7.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me._equivalenceWidthCheckBox7.Name = "_equivalenceWidthCheckBox7"
        Me._equivalenceWidthCheckBox7.Size = New System.Drawing.Size(60, 16)
        Me._equivalenceWidthCheckBox7.TabIndex = 0
        Me._equivalenceWidthCheckBox7.Text = "210mm"
        Me._equivalenceWidthCheckBox7.UseVisualStyleBackColor = True
        '
        '_equivalenceWidthCheckBox2
        '
        Me._equivalenceWidthCheckBox2.AutoSize = True
        Me._equivalenceWidthCheckBox2.Location = New System.Drawing.Point(84, 18)
        Me._equivalenceWidthCheckBox2.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me._equivalenceWidthCheckBox2.Name = "_equivalenceWidthCheckBox2"
        Me._equivalenceWidthCheckBox2.Size = New System.Drawing.Size(60, 16)
        Me._equivalenceWidthCheckBox2.TabIndex = 0
        Me._equivalenceWidthCheckBox2.Text = "160mm"
        Me._equivalenceWidthCheckBox2.UseVisualStyleBackColor = True
        '
        '_equivalenceWidthCheckBox6
        '
        Me._equivalenceWidthCheckBox6.AutoSize = True
        Me._equivalenceWidthCheckBox6.Location = New System.Drawing.Point(13, 40)
        Me._equivalenceWidthCheckBox6.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._equivalenceWidthCheckBox6.Name = "_equivalenceWidthCheckBox6"
        Me._equivalenceWidthCheckBox6.Size = New System.Drawing.Size(60, 16)
        Me._equivalenceWidthCheckBox6.TabIndex = 0
        Me._equivalenceWidthCheckBox6.Text = "200mm"
        Me._equivalenceWidthCheckBox6.UseVisualStyleBackColor = True
        '
        '_equivalenceWidthCheckBox1
        '
        Me._equivalenceWidthCheckBox1.AutoSize = True
        Me._equivalenceWidthCheckBox1.Location = New System.Drawing.Point(13, 18)
        Me._equivalenceWidthCheckBox1.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._equivalenceWidthCheckBox1.Name = "_equivalenceWidthCheckBox1"
        Me._equivalenceWidthCheckBox1.Size = New System.Drawing.Size(60, 16)
        Me._equivalenceWidthCheckBox1.TabIndex = 0
        Me._equivalenceWidthCheckBox1.Text = "150mm"
        Me._equivalenceWidthCheckBox1.UseVisualStyleBackColor = True
        '
        '_roomAreaGroupBox
        '
        Me._roomAreaGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._roomAreaGroupBox.Controls.Add(Me._roomAreaCheckBox12)
        Me._roomAreaGroupBox.Controls.Add(Me._roomAreaCheckBox11)
        Me._roomAreaGroupBox.Controls.Add(Me._roomAreaCheckBox10)
        Me._roomAreaGroupBox.Controls.Add(Me._roomAreaCheckBox5)
        Me._roomAreaGroupBox.Controls.Add(Me._roomAreaCheckBox9)
        Me._roomAreaGroupBox.Controls.Add(Me._roomAreaCheckBox4)
        Me._roomAreaGroupBox.Controls.Add(Me._roomAreaCheckBox8)
        Me._roomAreaGroupBox.Controls.Add(Me._roomAreaCheckBox3)
        Me._roomAreaGroupBox.Controls.Add(Me._roomAreaCheckBox7)
        Me._roomAreaGroupBox.Controls.Add(Me._roomAreaCheckBox2)
        Me._roomAreaGroupBox.Controls.Add(Me._roomAreaCheckBox6)
        Me._roomAreaGroupBox.Controls.Add(Me._roomAreaCheckBox1)
        Me._roomAreaGroupBox.Location = New System.Drawing.Point(13, 512)
        Me._roomAreaGroupBox.Margin = New System.Windows.Forms.Padding(8, 5, 8, 3)
        Me._roomAreaGroupBox.Name = "_roomAreaGroupBox"
        Me._roomAreaGroupBox.Size = New System.Drawing.Size(474, 66)
        Me._roomAreaGroupBox.TabIndex = 38
        Me._roomAreaGroupBox.TabStop = False
        Me._roomAreaGroupBox.Text = "受音室面積 (以下)"
        '
        '_roomAreaCheckBox11
        '
        Me._roomAreaCheckBox11.AutoSize = True
        Me._roomAreaCheckBox11.Location = New System.Drawing.Point(297, 40)
        Me._roomAreaCheckBox11.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me._roomAreaCheckBox11.Name = "_roomAreaCheckBox11"
        Me._roomAreaCheckBox11.Size = New System.Drawing.Size(48, 16)
        Me._roomAreaCheckBox11.TabIndex = 2
        Me._roomAreaCheckBox11.Text = "25㎡"
        Me._roomAreaCheckBox11.UseVisualStyleBackColor = True
        '
        '_roomAreaCheckBox10
        '
        Me._roomAreaCheckBox10.AutoSize = True
        Me._roomAreaCheckBox10.Location = New System.Drawing.Point(155, 40)
        Me._roomAreaCheckBox10.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me._roomAreaCheckBox10.Name = "_roomAreaCheckBox10"
        Me._roomAreaCheckBox10.Size = New System.Drawing.Size(48, 16)
        Me._roomAreaCheckBox10.TabIndex = 1
        Me._roomAreaCheckBox10.Text = "20㎡"
        Me._roomAreaCheckBox10.UseVisualStyleBackColor = True
        '
        '_roomAreaCheckBox5
        '
        Me._roomAreaCheckBox5.AutoSize = True
        Me._roomAreaCheckBox5.Location = New System.Drawing.Point(297, 18)
        Me._roomAreaCheckBox5.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me._roomAreaCheckBox5.Name = "_roomAreaCheckBox5"
        Me._roomAreaCheckBox5.Size = New System.Drawing.Size(48, 16)
        Me._roomAreaCheckBox5.TabIndex = 0
        Me._roomAreaCheckBox5.Text = "13㎡"
        Me._roomAreaCheckBox5.UseVisualStyleBackColor = True
        '
        '_roomAreaCheckBox9
        '
        Me._roomAreaCheckBox9.AutoSize = True
        Me._roomAreaCheckBox9.Location = New System.Drawing.Point(226, 40)
        Me._roomAreaCheckBox9.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me._roomAreaCheckBox9.Name = "_roomAreaCheckBox9"
        Me._roomAreaCheckBox9.Size = New System.Drawing.Size(48, 16)
        Me._roomAreaCheckBox9.TabIndex = 0
        Me._roomAreaCheckBox9.Text = "21㎡"
        Me._roomAreaCheckBox9.UseVisualStyleBackColor = True
        '
        '_roomAreaCheckBox4
        '
        Me._roomAreaCheckBox4.AutoSize = True
        Me._roomAreaCheckBox4.Location = New System.Drawing.Point(226, 18)
        Me._roomAreaCheckBox4.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me._roomAreaCheckBox4.Name = "_roomAreaCheckBox4"
        Me._roomAreaCheckBox4.Size = New System.Drawing.Size(48, 16)
        Me._roomAreaCheckBox4.TabIndex = 0
        Me._roomAreaCheckBox4.Text = "12㎡"
        Me._roomAreaCheckBox4.UseVisualStyleBackColor = True
        '
        '_roomAreaCheckBox8
        '
        Me._roomAreaCheckBox8.AutoSize = True
        Me._roomAreaCheckBox8.Location = New System.Drawing.Point(84, 40)
        Me._roomAreaCheckBox8.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me._roomAreaCheckBox8.Name = "_roomAreaCheckBox8"
        Me._roomAreaCheckBox8.Size = New System.Drawing.Size(48, 16)
        Me._roomAreaCheckBox8.TabIndex = 0
        Me._roomAreaCheckBox8.Text = "17㎡"
        Me._roomAreaCheckBox8.UseVisualStyleBackColor = True
        '
        '_roomAreaCheckBox3
        '
        Me._roomAreaCheckBox3.AutoSize = True
        Me._roomAreaCheckBox3.Location = New System.Drawing.Point(155, 18)
        Me._roomAreaCheckBox3.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me._roomAreaCheckBox3.Name = "_roomAreaCheckBox3"
        Me._roomAreaCheckBox3.Size = New System.Drawing.Size(48, 16)
        Me._roomAreaCheckBox3.TabIndex = 0
        Me._roomAreaCheckBox3.Text = "11㎡"
        Me._roomAreaCheckBox3.UseVisualStyleBackColor = True
        '
        '_roomAreaCheckBox7
        '
        Me._roomAreaCheckBox7.AutoSize = True
        Me._roomAreaCheckBox7.Location = New System.Drawing.Point(13, 40)
        Me._roomAreaCheckBox7.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me._roomAreaCheckBox7.Name = "_roomAreaCheckBox7"
        Me._roomAreaCheckBox7.Size = New System.Drawing.Size(48, 16)
        Me._roomAreaCheckBox7.TabIndex = 0
        Me._roomAreaCheckBox7.Text = "16㎡"
        Me._roomAreaCheckBox7.UseVisualStyleBackColor = True
        '
        '_roomAreaCheckBox2
        '
        Me._roomAreaCheckBox2.AutoSize = True
        Me._roomAreaCheckBox2.Location = New System.Drawing.Point(84, 18)
        Me._roomAreaCheckBox2.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me._roomAreaCheckBox2.Name = "_roomAreaCheckBox2"
        Me._roomAreaCheckBox2.Size = New System.Drawing.Size(48, 16)
        Me._roomAreaCheckBox2.TabIndex = 0
        Me._roomAreaCheckBox2.Text = "10㎡"
        Me._roomAreaCheckBox2.UseVisualStyleBackColor = True
        '
        '_roomAreaCheckBox6
        '
        Me._roomAreaCheckBox6.AutoSize = True
        Me._roomAreaCheckBox6.Location = New System.Drawing.Point(368, 18)
        Me._roomAreaCheckBox6.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._roomAreaCheckBox6.Name = "_roomAreaCheckBox6"
        Me._roomAreaCheckBox6.Size = New System.Drawing.Size(48, 16)
        Me._roomAreaCheckBox6.TabIndex = 0
        Me._roomAreaCheckBox6.Text = "15㎡"
        Me._roomAreaCheckBox6.UseVisualStyleBackColor = True
        '
        '_roomAreaCheckBox1
        '
        Me._roomAreaCheckBox1.AutoSize = True
        Me._roomAreaCheckBox1.Location = New System.Drawing.Point(13, 18)
        Me._roomAreaCheckBox1.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._roomAreaCheckBox1.Name = "_roomAreaCheckBox1"
        Me._roomAreaCheckBox1.Size = New System.Drawing.Size(42, 16)
        Me._roomAreaCheckBox1.TabIndex = 0
        Me._roomAreaCheckBox1.Text = "8㎡"
        Me._roomAreaCheckBox1.UseVisualStyleBackColor = True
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
        Me._finishingMaterialGroupBox.Location = New System.Drawing.Point(13, 341)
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
        Me._terminalBindingConditionGroupBox.Location = New System.Drawing.Point(13, 586)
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
        Me._terminalBindingConditionCheckBox5.Location = New System.Drawing.Point(297, 18)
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
        Me._terminalBindingConditionCheckBox4.Location = New System.Drawing.Point(226, 18)
        Me._terminalBindingConditionCheckBox4.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me._terminalBindingConditionCheckBox4.Name = "_terminalBindingConditionCheckBox4"
        Me._terminalBindingConditionCheckBox4.Size = New System.Drawing.Size(66, 16)
        Me._terminalBindingConditionCheckBox4.TabIndex = 0
        Me._terminalBindingConditionCheckBox4.Text = "3辺以上"
        Me._terminalBindingConditionCheckBox4.UseVisualStyleBackColor = True
        '
        '_terminalBindingConditionCheckBox3
        '
        Me._terminalBindingConditionCheckBox3.AutoSize = True
        Me._terminalBindingConditionCheckBox3.Location = New System.Drawing.Point(155, 18)
        Me._terminalBindingConditionCheckBox3.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me._terminalBindingConditionCheckBox3.Name = "_terminalBindingConditionCheckBox3"
        Me._terminalBindingConditionCheckBox3.Size = New System.Drawing.Size(66, 16)
        Me._terminalBindingConditionCheckBox3.TabIndex = 0
        Me._terminalBindingConditionCheckBox3.Text = "2辺以上"
        Me._terminalBindingConditionCheckBox3.UseVisualStyleBackColor = True
        '
        '_terminalBindingConditionCheckBox2
        '
        Me._terminalBindingConditionCheckBox2.AutoSize = True
        Me._terminalBindingConditionCheckBox2.Location = New System.Drawing.Point(84, 18)
        Me._terminalBindingConditionCheckBox2.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me._terminalBindingConditionCheckBox2.Name = "_terminalBindingConditionCheckBox2"
        Me._terminalBindingConditionCheckBox2.Size = New System.Drawing.Size(66, 16)
        Me._terminalBindingConditionCheckBox2.TabIndex = 0
        Me._terminalBindingConditionCheckBox2.Text = "1辺以上"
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
        Me._rankGroupCheckBox.RowMode = False
        Me._rankGroupCheckBox.ShowGroupBox = True
        Me._rankGroupCheckBox.Size = New System.Drawing.Size(474, 53)
        Me._rankGroupCheckBox.TabIndex = 31
        Me._rankGroupCheckBox.Updatable = True
        '
        '_roomAreaCheckBox12
        '
        Me._roomAreaCheckBox12.AutoSize = True
        Me._roomAreaCheckBox12.Location = New System.Drawing.Point(368, 40)
        Me._roomAreaCheckBox12.Name = "_roomAreaCheckBox12"
        Me._roomAreaCheckBox12.Size = New System.Drawing.Size(82, 16)
        Me._roomAreaCheckBox12.TabIndex = 3
        Me._roomAreaCheckBox12.Text = "CheckBox1"
        Me._roomAreaCheckBox12.UseVisualStyleBackColor = True
        '
        'UnitSoundHeavyFloorPulseSound
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(964, 753)
        Me.Controls.Add(Me._workAreaPanel)
        Me.Name = "UnitSoundHeavyFloorPulseSound"
        Me.Text = "8-1 イ 重量床衝撃音対策等級"
        Me._workAreaPanel.ResumeLayout(False)
        Me._blockSecondPanel.ResumeLayout(False)
        Me._slabStructureGroupBox.ResumeLayout(False)
        Me._slabStructureGroupBox.PerformLayout()
        Me._block3rdPanel.ResumeLayout(False)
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
    Friend WithEvents _constructionMethodGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _constructionMethodCheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionMethodCheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionMethodCheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionMethodCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionMethodCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _upperMaxReceiptRoomLabel As System.Windows.Forms.Label
    Friend WithEvents _rankGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox
    Friend WithEvents _roomNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _terminalBindingConditionGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _terminalBindingConditionCheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents _terminalBindingConditionCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _terminalBindingConditionCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _terminalBindingConditionCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _terminalBindingConditionCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _isolationCredentialGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _isolationCredentialTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _credentialCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _roomAreaGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _roomAreaCheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents _roomAreaCheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents _roomAreaCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _roomAreaCheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents _roomAreaCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _roomAreaCheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents _roomAreaCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _roomAreaCheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents _roomAreaCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _slabStructureGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _slabStructureCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _slabStructureCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _equivalenceWidthGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _equivalenceWidthCheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents _equivalenceWidthCheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents _equivalenceWidthCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _equivalenceWidthCheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents _equivalenceWidthCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _equivalenceWidthCheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents _equivalenceWidthCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _equivalenceWidthCheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents _equivalenceWidthCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _finishingMaterialCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel1 As System.Windows.Forms.Label
    Friend WithEvents _finishingMaterialCredentialTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _finishingMaterialCredentialLabel As System.Windows.Forms.Label
    Friend WithEvents _blockSecondPanel As System.Windows.Forms.Panel
    Friend WithEvents _blockFirstPanel As System.Windows.Forms.Panel
    Friend WithEvents _block3rdPanel As System.Windows.Forms.Panel
    Friend WithEvents _constructionMethodCredentialTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _constructionMethodCredentialLabel As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents _constructionMethodCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionMethodCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents _constructionMethodCheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionMethodCheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionMethodCheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionMethodCheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents _roomAreaCheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents _roomAreaCheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents _roomAreaCheckBox12 As System.Windows.Forms.CheckBox
End Class
End Namespace
