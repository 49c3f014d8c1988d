Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UnitSoundLightFloorLevel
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
        Me._workAreaPanel = New System.Windows.Forms.Panel
        Me._headerLabel1 = New System.Windows.Forms.Label
        Me._roomNameLabel = New System.Windows.Forms.Label
        Me._rankGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox
        Me._roomNameTextBox = New System.Windows.Forms.TextBox
        Me._finishingMaterialGroupBox = New System.Windows.Forms.GroupBox
        Me._finishingMaterialTextBox4 = New System.Windows.Forms.TextBox
        Me._finishingMaterialTextBox3 = New System.Windows.Forms.TextBox
        Me._finishingMaterialTextBox2 = New System.Windows.Forms.TextBox
        Me._finishingMaterialTextBox1 = New System.Windows.Forms.TextBox
        Me._finishingMaterialCheckBox4_3 = New System.Windows.Forms.CheckBox
        Me._finishingMaterialCheckBox3_3 = New System.Windows.Forms.CheckBox
        Me._finishingMaterialCheckBox2_3 = New System.Windows.Forms.CheckBox
        Me._finishingMaterialCheckBox1_3 = New System.Windows.Forms.CheckBox
        Me._finishingMaterialCheckBox4_2 = New System.Windows.Forms.CheckBox
        Me._finishingMaterialCheckBox3_2 = New System.Windows.Forms.CheckBox
        Me._finishingMaterialCheckBox2_2 = New System.Windows.Forms.CheckBox
        Me._finishingMaterialCheckBox1_2 = New System.Windows.Forms.CheckBox
        Me._finishingMaterialLabel4 = New System.Windows.Forms.Label
        Me._finishingMaterialLabel3 = New System.Windows.Forms.Label
        Me._finishingMaterialLabel2 = New System.Windows.Forms.Label
        Me._finishingMaterialLabel1 = New System.Windows.Forms.Label
        Me._finishingMaterialCheckBox4_1 = New System.Windows.Forms.CheckBox
        Me._finishingMaterialCheckBox3_1 = New System.Windows.Forms.CheckBox
        Me._finishingMaterialCheckBox2_1 = New System.Windows.Forms.CheckBox
        Me._finishingMaterialCheckBox1_1 = New System.Windows.Forms.CheckBox
        Me._finishingMaterialCheckBox4 = New System.Windows.Forms.CheckBox
        Me._finishingMaterialCheckBox3 = New System.Windows.Forms.CheckBox
        Me._finishingMaterialCheckBox2 = New System.Windows.Forms.CheckBox
        Me._finishingMaterialCheckBox1 = New System.Windows.Forms.CheckBox
        Me._workAreaPanel.SuspendLayout()
        Me._finishingMaterialGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.Controls.Add(Me._headerLabel1)
        Me._workAreaPanel.Controls.Add(Me._roomNameLabel)
        Me._workAreaPanel.Controls.Add(Me._rankGroupCheckBox)
        Me._workAreaPanel.Controls.Add(Me._roomNameTextBox)
        Me._workAreaPanel.Controls.Add(Me._finishingMaterialGroupBox)
        Me._workAreaPanel.Location = New System.Drawing.Point(12, 12)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(600, 526)
        Me._workAreaPanel.TabIndex = 5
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
        Me._headerLabel1.Size = New System.Drawing.Size(574, 18)
        Me._headerLabel1.TabIndex = 41
        Me._headerLabel1.Text = "上階界床 - 最高"
        '
        '_roomNameLabel
        '
        Me._roomNameLabel.AutoSize = True
        Me._roomNameLabel.Location = New System.Drawing.Point(13, 90)
        Me._roomNameLabel.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me._roomNameLabel.Name = "_roomNameLabel"
        Me._roomNameLabel.Size = New System.Drawing.Size(59, 12)
        Me._roomNameLabel.TabIndex = 32
        Me._roomNameLabel.Text = "受音室名："
        '
        '_rankGroupCheckBox
        '
        Me._rankGroupCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._rankGroupCheckBox.AutoHeight = False
        Me._rankGroupCheckBox.BackColor = System.Drawing.Color.Transparent
        Me._rankGroupCheckBox.Exclusive = True
        Me._rankGroupCheckBox.FixedColumnPitch = False
        Me._rankGroupCheckBox.GroupBoxText = "レベル低減量(dB以上)"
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
        Me._rankGroupCheckBox.Size = New System.Drawing.Size(574, 53)
        Me._rankGroupCheckBox.TabIndex = 31
        Me._rankGroupCheckBox.Updatable = True
        '
        '_roomNameTextBox
        '
        Me._roomNameTextBox.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._roomNameTextBox.Location = New System.Drawing.Point(78, 87)
        Me._roomNameTextBox.Name = "_roomNameTextBox"
        Me._roomNameTextBox.Size = New System.Drawing.Size(214, 19)
        Me._roomNameTextBox.TabIndex = 33
        '
        '_finishingMaterialGroupBox
        '
        Me._finishingMaterialGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialTextBox4)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialTextBox3)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialTextBox2)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialTextBox1)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox4_3)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox3_3)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox2_3)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox1_3)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox4_2)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox3_2)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox2_2)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox1_2)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialLabel4)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialLabel3)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialLabel2)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialLabel1)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox4_1)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox3_1)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox2_1)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox1_1)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox4)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox3)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox2)
        Me._finishingMaterialGroupBox.Controls.Add(Me._finishingMaterialCheckBox1)
        Me._finishingMaterialGroupBox.Location = New System.Drawing.Point(13, 114)
        Me._finishingMaterialGroupBox.Margin = New System.Windows.Forms.Padding(8, 5, 8, 3)
        Me._finishingMaterialGroupBox.Name = "_finishingMaterialGroupBox"
        Me._finishingMaterialGroupBox.Size = New System.Drawing.Size(574, 202)
        Me._finishingMaterialGroupBox.TabIndex = 34
        Me._finishingMaterialGroupBox.TabStop = False
        Me._finishingMaterialGroupBox.Text = "床仕上げ材"
        '
        '_finishingMaterialTextBox4
        '
        Me._finishingMaterialTextBox4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._finishingMaterialTextBox4.Location = New System.Drawing.Point(297, 170)
        Me._finishingMaterialTextBox4.Name = "_finishingMaterialTextBox4"
        Me._finishingMaterialTextBox4.Size = New System.Drawing.Size(180, 19)
        Me._finishingMaterialTextBox4.TabIndex = 32
        '
        '_finishingMaterialTextBox3
        '
        Me._finishingMaterialTextBox3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._finishingMaterialTextBox3.Location = New System.Drawing.Point(297, 126)
        Me._finishingMaterialTextBox3.Name = "_finishingMaterialTextBox3"
        Me._finishingMaterialTextBox3.Size = New System.Drawing.Size(180, 19)
        Me._finishingMaterialTextBox3.TabIndex = 32
        '
        '_finishingMaterialTextBox2
        '
        Me._finishingMaterialTextBox2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._finishingMaterialTextBox2.Location = New System.Drawing.Point(297, 82)
        Me._finishingMaterialTextBox2.Name = "_finishingMaterialTextBox2"
        Me._finishingMaterialTextBox2.Size = New System.Drawing.Size(180, 19)
        Me._finishingMaterialTextBox2.TabIndex = 32
        '
        '_finishingMaterialTextBox1
        '
        Me._finishingMaterialTextBox1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._finishingMaterialTextBox1.Location = New System.Drawing.Point(297, 38)
        Me._finishingMaterialTextBox1.Name = "_finishingMaterialTextBox1"
        Me._finishingMaterialTextBox1.Size = New System.Drawing.Size(180, 19)
        Me._finishingMaterialTextBox1.TabIndex = 32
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
        '_finishingMaterialLabel4
        '
        Me._finishingMaterialLabel4.AutoSize = True
        Me._finishingMaterialLabel4.Location = New System.Drawing.Point(232, 173)
        Me._finishingMaterialLabel4.Name = "_finishingMaterialLabel4"
        Me._finishingMaterialLabel4.Size = New System.Drawing.Size(59, 12)
        Me._finishingMaterialLabel4.TabIndex = 30
        Me._finishingMaterialLabel4.Text = "認定番号："
        '
        '_finishingMaterialLabel3
        '
        Me._finishingMaterialLabel3.AutoSize = True
        Me._finishingMaterialLabel3.Location = New System.Drawing.Point(232, 129)
        Me._finishingMaterialLabel3.Name = "_finishingMaterialLabel3"
        Me._finishingMaterialLabel3.Size = New System.Drawing.Size(59, 12)
        Me._finishingMaterialLabel3.TabIndex = 30
        Me._finishingMaterialLabel3.Text = "認定番号："
        '
        '_finishingMaterialLabel2
        '
        Me._finishingMaterialLabel2.AutoSize = True
        Me._finishingMaterialLabel2.Location = New System.Drawing.Point(232, 85)
        Me._finishingMaterialLabel2.Name = "_finishingMaterialLabel2"
        Me._finishingMaterialLabel2.Size = New System.Drawing.Size(59, 12)
        Me._finishingMaterialLabel2.TabIndex = 30
        Me._finishingMaterialLabel2.Text = "認定番号："
        '
        '_finishingMaterialLabel1
        '
        Me._finishingMaterialLabel1.AutoSize = True
        Me._finishingMaterialLabel1.Location = New System.Drawing.Point(232, 41)
        Me._finishingMaterialLabel1.Margin = New System.Windows.Forms.Padding(24, 0, 3, 0)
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
        'UnitSoundLightFloorLevel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(947, 742)
        Me.Controls.Add(Me._workAreaPanel)
        Me.Name = "UnitSoundLightFloorLevel"
        Me.Text = "8-2 ロ 軽量床衝撃音レベル低減量"
        Me._workAreaPanel.ResumeLayout(False)
        Me._workAreaPanel.PerformLayout()
        Me._finishingMaterialGroupBox.ResumeLayout(False)
        Me._finishingMaterialGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
    Friend WithEvents _headerLabel1 As System.Windows.Forms.Label
    Friend WithEvents _roomNameLabel As System.Windows.Forms.Label
    Friend WithEvents _rankGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox
    Friend WithEvents _roomNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _finishingMaterialGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _finishingMaterialTextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents _finishingMaterialTextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents _finishingMaterialTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents _finishingMaterialTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents _finishingMaterialCheckBox4_3 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox3_3 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox2_3 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox1_3 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox4_2 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox3_2 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox2_2 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox1_2 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialLabel4 As System.Windows.Forms.Label
    Friend WithEvents _finishingMaterialLabel3 As System.Windows.Forms.Label
    Friend WithEvents _finishingMaterialLabel2 As System.Windows.Forms.Label
    Friend WithEvents _finishingMaterialLabel1 As System.Windows.Forms.Label
    Friend WithEvents _finishingMaterialCheckBox4_1 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox3_1 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox2_1 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox1_1 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _finishingMaterialCheckBox1 As System.Windows.Forms.CheckBox

End Class
End Namespace
