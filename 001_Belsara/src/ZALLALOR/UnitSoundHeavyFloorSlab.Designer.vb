Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UnitSoundHeavyFloorSlab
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._workareaPanel = New System.Windows.Forms.Panel
        Me._block3rdPanel = New System.Windows.Forms.Panel
        Me._constructionMethodGroupBox = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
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
        Me._finishingMaterialGroupBox = New System.Windows.Forms.GroupBox
        Me._finishingMaterialCredentialTextBox = New System.Windows.Forms.TextBox
        Me._finishingMaterialCredentialLabel = New System.Windows.Forms.Label
        Me._finishingMaterialCheckBox3 = New System.Windows.Forms.CheckBox
        Me._finishingMaterialCheckBox2 = New System.Windows.Forms.CheckBox
        Me._finishingMaterialCheckBox1 = New System.Windows.Forms.CheckBox
        Me._slabWidthGroupBox = New System.Windows.Forms.GroupBox
        Me._deltaLValueTextBox = New System.Windows.Forms.TextBox
        Me._slabWidthTextBox = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me._equivalenceWidthTextBox = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me._deltaLValueLabel = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me._deltaLComboBox = New WheelEventCancelComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me._blockSecondPanel = New System.Windows.Forms.Panel
        Me._slabStructureGroupBox = New System.Windows.Forms.GroupBox
        Me._slabStructureCheckBox2 = New System.Windows.Forms.CheckBox
        Me._slabStructureCheckBox3 = New System.Windows.Forms.CheckBox
        Me._slabStructureCheckBox1 = New System.Windows.Forms.CheckBox
        Me._blockFirstPanel = New System.Windows.Forms.Panel
        Me._credentialGroupBox = New System.Windows.Forms.GroupBox
        Me._credentialTextBox = New System.Windows.Forms.TextBox
        Me._credentialCheckBox = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me._upperMaxReceiptRoomLabel = New System.Windows.Forms.Label
        Me._roomNameTextBox = New System.Windows.Forms.TextBox
        Me._headerLabel1 = New System.Windows.Forms.Label
        Me._rankGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox
        Me._workareaPanel.SuspendLayout()
        Me._block3rdPanel.SuspendLayout()
        Me._constructionMethodGroupBox.SuspendLayout()
        Me._finishingMaterialGroupBox.SuspendLayout()
        Me._slabWidthGroupBox.SuspendLayout()
        Me._blockSecondPanel.SuspendLayout()
        Me._slabStructureGroupBox.SuspendLayout()
        Me._blockFirstPanel.SuspendLayout()
        Me._credentialGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workareaPanel
        '
        Me._workareaPanel.AutoScroll = True
        Me._workareaPanel.Controls.Add(Me._block3rdPanel)
        Me._workareaPanel.Controls.Add(Me._blockSecondPanel)
        Me._workareaPanel.Controls.Add(Me._blockFirstPanel)
        Me._workareaPanel.Controls.Add(Me._headerLabel1)
        Me._workareaPanel.Controls.Add(Me._rankGroupCheckBox)
        Me._workareaPanel.Location = New System.Drawing.Point(12, 12)
        Me._workareaPanel.Name = "_workareaPanel"
        Me._workareaPanel.Size = New System.Drawing.Size(500, 734)
        Me._workareaPanel.TabIndex = 5
        '
        '_block3rdPanel
        '
        Me._block3rdPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._block3rdPanel.Controls.Add(Me._constructionMethodGroupBox)
        Me._block3rdPanel.Controls.Add(Me._finishingMaterialGroupBox)
        Me._block3rdPanel.Controls.Add(Me._slabWidthGroupBox)
        Me._block3rdPanel.Location = New System.Drawing.Point(0, 230)
        Me._block3rdPanel.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me._block3rdPanel.Name = "_block3rdPanel"
        Me._block3rdPanel.Size = New System.Drawing.Size(432, 546)
        Me._block3rdPanel.TabIndex = 6
        '
        '_constructionMethodGroupBox
        '
        Me._constructionMethodGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._constructionMethodGroupBox.Controls.Add(Me.Label1)
        Me._constructionMethodGroupBox.Controls.Add(Me.Label11)
        Me._constructionMethodGroupBox.Controls.Add(Me.Label12)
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
        Me._constructionMethodGroupBox.Size = New System.Drawing.Size(406, 330)
        Me._constructionMethodGroupBox.TabIndex = 44
        Me._constructionMethodGroupBox.TabStop = False
        Me._constructionMethodGroupBox.Text = "施工方法"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 264)
        Me.Label1.Margin = New System.Windows.Forms.Padding(6, 3, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 12)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "ΔL = -5"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(11, 81)
        Me.Label11.Margin = New System.Windows.Forms.Padding(6, 3, 3, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(49, 12)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = "ΔL = 0"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(11, 18)
        Me.Label12.Margin = New System.Windows.Forms.Padding(6, 3, 3, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 12)
        Me.Label12.TabIndex = 35
        Me.Label12.Text = "ΔL = +5"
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
        '_finishingMaterialGroupBox
        '
        Me._finishingMaterialGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCredentialTextBox)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCredentialLabel)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox3)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox2)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox1)
        Me._finishingMaterialGroupBox.Location = New System.Drawing.Point(13, 341)
        Me._finishingMaterialGroupBox.Margin = New System.Windows.Forms.Padding(8, 5, 8, 3)
        Me._finishingMaterialGroupBox.Name = "_finishingMaterialGroupBox"
        Me._finishingMaterialGroupBox.Size = New System.Drawing.Size(406, 89)
        Me._finishingMaterialGroupBox.TabIndex = 34
        Me._finishingMaterialGroupBox.TabStop = False
        Me._finishingMaterialGroupBox.Text = "床仕上げ材"
        '
        '_finishingMaterialCredentialTextBox
        '
        Me._finishingMaterialCredentialTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._finishingMaterialCredentialTextBox.Location = New System.Drawing.Point(303, 60)
        Me._finishingMaterialCredentialTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._finishingMaterialCredentialTextBox.Name = "_finishingMaterialCredentialTextBox"
        Me._finishingMaterialCredentialTextBox.Size = New System.Drawing.Size(160, 19)
        Me._finishingMaterialCredentialTextBox.TabIndex = 34
        '
        '_finishingMaterialCredentialLabel
        '
        Me._finishingMaterialCredentialLabel.AutoSize = True
        Me._finishingMaterialCredentialLabel.Location = New System.Drawing.Point(238, 63)
        Me._finishingMaterialCredentialLabel.Name = "_finishingMaterialCredentialLabel"
        Me._finishingMaterialCredentialLabel.Size = New System.Drawing.Size(59, 12)
        Me._finishingMaterialCredentialLabel.TabIndex = 33
        Me._finishingMaterialCredentialLabel.Text = "認定番号："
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
        '_slabWidthGroupBox
        '
        Me._slabWidthGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._slabWidthGroupBox.Controls.Add(Me._deltaLValueTextBox)
        Me._slabWidthGroupBox.Controls.Add(Me._slabWidthTextBox)
        Me._slabWidthGroupBox.Controls.Add(Me.Label10)
        Me._slabWidthGroupBox.Controls.Add(Me._equivalenceWidthTextBox)
        Me._slabWidthGroupBox.Controls.Add(Me.Label9)
        Me._slabWidthGroupBox.Controls.Add(Me._deltaLValueLabel)
        Me._slabWidthGroupBox.Controls.Add(Me.Label8)
        Me._slabWidthGroupBox.Controls.Add(Me._deltaLComboBox)
        Me._slabWidthGroupBox.Controls.Add(Me.Label7)
        Me._slabWidthGroupBox.Controls.Add(Me.Label6)
        Me._slabWidthGroupBox.Controls.Add(Me.Label5)
        Me._slabWidthGroupBox.Controls.Add(Me.Label4)
        Me._slabWidthGroupBox.Controls.Add(Me.Label3)
        Me._slabWidthGroupBox.Controls.Add(Me.Label2)
        Me._slabWidthGroupBox.Location = New System.Drawing.Point(13, 438)
        Me._slabWidthGroupBox.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._slabWidthGroupBox.Name = "_slabWidthGroupBox"
        Me._slabWidthGroupBox.Size = New System.Drawing.Size(406, 97)
        Me._slabWidthGroupBox.TabIndex = 43
        Me._slabWidthGroupBox.TabStop = False
        Me._slabWidthGroupBox.Text = "相当スラブ厚"
        '
        '_deltaLValueTextBox
        '
        Me._deltaLValueTextBox.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._deltaLValueTextBox.Location = New System.Drawing.Point(312, 17)
        Me._deltaLValueTextBox.Name = "_deltaLValueTextBox"
        Me._deltaLValueTextBox.Size = New System.Drawing.Size(64, 19)
        Me._deltaLValueTextBox.TabIndex = 33
        Me._deltaLValueTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_slabWidthTextBox
        '
        Me._slabWidthTextBox.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._slabWidthTextBox.Location = New System.Drawing.Point(312, 68)
        Me._slabWidthTextBox.Name = "_slabWidthTextBox"
        Me._slabWidthTextBox.Size = New System.Drawing.Size(64, 19)
        Me._slabWidthTextBox.TabIndex = 32
        Me._slabWidthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(382, 71)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(20, 12)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "cm"
        '
        '_equivalenceWidthTextBox
        '
        Me._equivalenceWidthTextBox.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me._equivalenceWidthTextBox.Location = New System.Drawing.Point(312, 43)
        Me._equivalenceWidthTextBox.Name = "_equivalenceWidthTextBox"
        Me._equivalenceWidthTextBox.Size = New System.Drawing.Size(64, 19)
        Me._equivalenceWidthTextBox.TabIndex = 32
        Me._equivalenceWidthTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(382, 46)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(16, 12)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "ｍ"
        '
        '_deltaLValueLabel
        '
        Me._deltaLValueLabel.ForeColor = System.Drawing.Color.Blue
        Me._deltaLValueLabel.Location = New System.Drawing.Point(312, 20)
        Me._deltaLValueLabel.Name = "_deltaLValueLabel"
        Me._deltaLValueLabel.Size = New System.Drawing.Size(64, 12)
        Me._deltaLValueLabel.TabIndex = 2
        Me._deltaLValueLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(382, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(19, 12)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "dB"
        '
        '_deltaLComboBox
        '
        Me._deltaLComboBox.FormattingEnabled = True
        Me._deltaLComboBox.Items.AddRange(New Object() {"-5", "0", "+5"})
        Me._deltaLComboBox.Location = New System.Drawing.Point(182, 68)
        Me._deltaLComboBox.Margin = New System.Windows.Forms.Padding(26, 3, 3, 3)
        Me._deltaLComboBox.Name = "_deltaLComboBox"
        Me._deltaLComboBox.Size = New System.Drawing.Size(64, 20)
        Me._deltaLComboBox.TabIndex = 1
        Me._deltaLComboBox.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(61, 71)
        Me.Label7.Margin = New System.Windows.Forms.Padding(13, 14, 3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 12)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "相当スラブ厚"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 71)
        Me.Label6.Margin = New System.Windows.Forms.Padding(13, 14, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 12)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "・ｈｓ"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(61, 46)
        Me.Label5.Margin = New System.Windows.Forms.Padding(13, 14, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 12)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "床構造の等価厚さ"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 46)
        Me.Label4.Margin = New System.Windows.Forms.Padding(13, 14, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 12)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "・h１"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(61, 20)
        Me.Label3.Margin = New System.Windows.Forms.Padding(13, 5, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(222, 12)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "床仕上げ構造の重量床衝撃音レベル低減量"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 20)
        Me.Label2.Margin = New System.Windows.Forms.Padding(13, 5, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "・ΔL"
        '
        '_blockSecondPanel
        '
        Me._blockSecondPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockSecondPanel.Controls.Add(Me._slabStructureGroupBox)
        Me._blockSecondPanel.Location = New System.Drawing.Point(0, 175)
        Me._blockSecondPanel.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me._blockSecondPanel.Name = "_blockSecondPanel"
        Me._blockSecondPanel.Size = New System.Drawing.Size(432, 50)
        Me._blockSecondPanel.TabIndex = 6
        '
        '_slabStructureGroupBox
        '
        Me._slabStructureGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._slabStructureGroupBox.Controls.Add(Me._slabStructureCheckBox2)
        Me._slabStructureGroupBox.Controls.Add(Me._slabStructureCheckBox3)
        Me._slabStructureGroupBox.Controls.Add(Me._slabStructureCheckBox1)
        Me._slabStructureGroupBox.Location = New System.Drawing.Point(13, 3)
        Me._slabStructureGroupBox.Margin = New System.Windows.Forms.Padding(13, 3, 13, 3)
        Me._slabStructureGroupBox.Name = "_slabStructureGroupBox"
        Me._slabStructureGroupBox.Size = New System.Drawing.Size(406, 46)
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
        '_slabStructureCheckBox3
        '
        Me._slabStructureCheckBox3.AutoSize = True
        Me._slabStructureCheckBox3.Location = New System.Drawing.Point(221, 20)
        Me._slabStructureCheckBox3.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._slabStructureCheckBox3.Name = "_slabStructureCheckBox3"
        Me._slabStructureCheckBox3.Size = New System.Drawing.Size(101, 16)
        Me._slabStructureCheckBox3.TabIndex = 0
        Me._slabStructureCheckBox3.Text = "その他の床構造"
        Me._slabStructureCheckBox3.UseVisualStyleBackColor = True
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
        '_blockFirstPanel
        '
        Me._blockFirstPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockFirstPanel.Controls.Add(Me._credentialGroupBox)
        Me._blockFirstPanel.Controls.Add(Me._upperMaxReceiptRoomLabel)
        Me._blockFirstPanel.Controls.Add(Me._roomNameTextBox)
        Me._blockFirstPanel.Location = New System.Drawing.Point(0, 90)
        Me._blockFirstPanel.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me._blockFirstPanel.Name = "_blockFirstPanel"
        Me._blockFirstPanel.Size = New System.Drawing.Size(432, 79)
        Me._blockFirstPanel.TabIndex = 44
        '
        '_credentialGroupBox
        '
        Me._credentialGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._credentialGroupBox.Controls.Add(Me._credentialTextBox)
        Me._credentialGroupBox.Controls.Add(Me._credentialCheckBox)
        Me._credentialGroupBox.Controls.Add(Me.Label13)
        Me._credentialGroupBox.Location = New System.Drawing.Point(13, 30)
        Me._credentialGroupBox.Margin = New System.Windows.Forms.Padding(13, 5, 8, 3)
        Me._credentialGroupBox.Name = "_credentialGroupBox"
        Me._credentialGroupBox.Size = New System.Drawing.Size(423, 48)
        Me._credentialGroupBox.TabIndex = 37
        Me._credentialGroupBox.TabStop = False
        Me._credentialGroupBox.Text = "特認"
        '
        '_credentialTextBox
        '
        Me._credentialTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._credentialTextBox.Location = New System.Drawing.Point(303, 18)
        Me._credentialTextBox.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me._credentialTextBox.Name = "_credentialTextBox"
        Me._credentialTextBox.Size = New System.Drawing.Size(160, 19)
        Me._credentialTextBox.TabIndex = 32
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
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(238, 21)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(59, 12)
        Me.Label13.TabIndex = 30
        Me.Label13.Text = "認定番号："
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
        Me._headerLabel1.Size = New System.Drawing.Size(406, 18)
        Me._headerLabel1.TabIndex = 42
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
        Me._rankGroupCheckBox.GroupBoxText = "相当スラブ厚 (cm以上)"
        Me._rankGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.None
        Me._rankGroupCheckBox.ItemHeight = 17
        Me._rankGroupCheckBox.ItemSpace = 5
        Me._rankGroupCheckBox.ItemVerticalSpace = 5
        Me._rankGroupCheckBox.Location = New System.Drawing.Point(13, 31)
        Me._rankGroupCheckBox.Margin = New System.Windows.Forms.Padding(8, 8, 3, 3)
        Me._rankGroupCheckBox.MaxColumns = 1
        Me._rankGroupCheckBox.MaximumColumnSpan = 0
        Me._rankGroupCheckBox.MaxRows = 1
        Me._rankGroupCheckBox.Name = "_rankGroupCheckBox"
        Me._rankGroupCheckBox.NonItemText = "選択可能な項目がありません"
        Me._rankGroupCheckBox.RowMode = False
        Me._rankGroupCheckBox.ShowGroupBox = True
        Me._rankGroupCheckBox.Size = New System.Drawing.Size(406, 53)
        Me._rankGroupCheckBox.TabIndex = 31
        Me._rankGroupCheckBox.Updatable = True
        '
        'UnitSoundHeavyFloorSlab
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(815, 659)
        Me.Controls.Add(Me._workareaPanel)
        Me.Name = "UnitSoundHeavyFloorSlab"
        Me.Text = "8-1 ロ 相当スラブ厚"
        Me._workareaPanel.ResumeLayout(False)
        Me._block3rdPanel.ResumeLayout(False)
        Me._constructionMethodGroupBox.ResumeLayout(False)
        Me._constructionMethodGroupBox.PerformLayout()
        Me._finishingMaterialGroupBox.ResumeLayout(False)
        Me._finishingMaterialGroupBox.PerformLayout()
        Me._slabWidthGroupBox.ResumeLayout(False)
        Me._slabWidthGroupBox.PerformLayout()
        Me._blockSecondPanel.ResumeLayout(False)
        Me._slabStructureGroupBox.ResumeLayout(False)
        Me._slabStructureGroupBox.PerformLayout()
        Me._blockFirstPanel.ResumeLayout(False)
        Me._blockFirstPanel.PerformLayout()
        Me._credentialGroupBox.ResumeLayout(False)
        Me._credentialGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _workareaPanel As System.Windows.Forms.Panel
    Friend WithEvents _rankGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox
    Friend WithEvents _finishingMaterialGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _finishingMaterialCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel1 As System.Windows.Forms.Label
    Friend WithEvents _slabWidthGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _slabWidthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents _equivalenceWidthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents _slabStructureCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCredentialTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _finishingMaterialCredentialLabel As System.Windows.Forms.Label
    Friend WithEvents _blockFirstPanel As System.Windows.Forms.Panel
    Friend WithEvents _upperMaxReceiptRoomLabel As System.Windows.Forms.Label
    Friend WithEvents _roomNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _blockSecondPanel As System.Windows.Forms.Panel
    Friend WithEvents _slabStructureGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _slabStructureCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _slabStructureCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _block3rdPanel As System.Windows.Forms.Panel
    Friend WithEvents _deltaLComboBox As WheelEventCancelComboBox
    Friend WithEvents _constructionMethodGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents _constructionMethodCredentialTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _constructionMethodCredentialLabel As System.Windows.Forms.Label
    Friend WithEvents _constructionMethodCheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionMethodCheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionMethodCheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionMethodCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionMethodCheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionMethodCheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionMethodCheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionMethodCheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionMethodCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionMethodCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionMethodCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _deltaLValueLabel As System.Windows.Forms.Label
    Friend WithEvents _deltaLValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _credentialGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _credentialTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _credentialCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
End Class
End Namespace
