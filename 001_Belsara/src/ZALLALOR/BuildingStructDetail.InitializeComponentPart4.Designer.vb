Namespace ZALLALOR
Partial Class BuildingStructDetail
    Inherits ZALLALOR.BuildingWorkPageFormBase

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me._pileFoundationMethodCheckBox2.Size = New System.Drawing.Size(60, 16)
        Me._pileFoundationMethodCheckBox2.TabIndex = 229
        Me._pileFoundationMethodCheckBox2.Text = "既製杭"
        Me._pileFoundationMethodCheckBox2.UseVisualStyleBackColor = False
        '
        '_pileFoundationMethodCheckBox1
        '
        Me._pileFoundationMethodCheckBox1.AutoSize = True
        Me._pileFoundationMethodCheckBox1.Location = New System.Drawing.Point(93, 42)
        Me._pileFoundationMethodCheckBox1.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._pileFoundationMethodCheckBox1.Name = "_pileFoundationMethodCheckBox1"
        Me._pileFoundationMethodCheckBox1.Size = New System.Drawing.Size(81, 16)
        Me._pileFoundationMethodCheckBox1.TabIndex = 228
        Me._pileFoundationMethodCheckBox1.Text = "場所打ち杭"
        Me._pileFoundationMethodCheckBox1.UseVisualStyleBackColor = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(18, 43)
        Me.Label27.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(35, 12)
        Me.Label27.TabIndex = 173
        Me.Label27.Text = "工法："
        '
        '_pileFoundationTypeCheckBox2
        '
        Me._pileFoundationTypeCheckBox2.AutoSize = True
        Me._pileFoundationTypeCheckBox2.Location = New System.Drawing.Point(190, 20)
        Me._pileFoundationTypeCheckBox2.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._pileFoundationTypeCheckBox2.Name = "_pileFoundationTypeCheckBox2"
        Me._pileFoundationTypeCheckBox2.Size = New System.Drawing.Size(60, 16)
        Me._pileFoundationTypeCheckBox2.TabIndex = 227
        Me._pileFoundationTypeCheckBox2.Text = "摩擦杭"
        Me._pileFoundationTypeCheckBox2.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(14, 228)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(249, 28)
        Me.Label3.TabIndex = 159
        Me.Label3.Text = "※杭径および杭長の最小値と最大値が同じ場合、最小値欄だけに入力してください。"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(14, 211)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(106, 12)
        Me.Label42.TabIndex = 159
        Me.Label42.Text = "※整数未満切り捨て"
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(14, 181)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(240, 30)
        Me.Label40.TabIndex = 159
        Me.Label40.Text = "※杭頭部、軸部(節部)、先端部すべて入力してください。 (直杭についても同様です)"
        '
        '_pileFoundationTypeCheckBox1
        '
        Me._pileFoundationTypeCheckBox1.AutoSize = True
        Me._pileFoundationTypeCheckBox1.Location = New System.Drawing.Point(93, 20)
        Me._pileFoundationTypeCheckBox1.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._pileFoundationTypeCheckBox1.Name = "_pileFoundationTypeCheckBox1"
        Me._pileFoundationTypeCheckBox1.Size = New System.Drawing.Size(60, 16)
        Me._pileFoundationTypeCheckBox1.TabIndex = 226
        Me._pileFoundationTypeCheckBox1.Text = "支持杭"
        Me._pileFoundationTypeCheckBox1.UseVisualStyleBackColor = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(18, 21)
        Me.Label26.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(35, 12)
        Me.Label26.TabIndex = 170
        Me.Label26.Text = "杭種："
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(71, -473)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(36, 12)
        Me.Label13.TabIndex = 133
        Me.Label13.Text = "その他"
        '
        '_descriptionPanel
        '
        Me._descriptionPanel.Controls.Add(Me._descriptionGroupBox3)
        Me._descriptionPanel.Controls.Add(Me._descriptionGroupBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionGroupBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionHeaderLabel)
        Me._descriptionPanel.Location = New System.Drawing.Point(697, 12)
        Me._descriptionPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._descriptionPanel.Name = "_descriptionPanel"
        Me._descriptionPanel.Size = New System.Drawing.Size(210, 406)
        Me._descriptionPanel.TabIndex = 184
        '
        '_descriptionGroupBox3
        '
        Me._descriptionGroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._descriptionGroupBox3.Controls.Add(Me._descriptionCheckBox7)
        Me._descriptionGroupBox3.Controls.Add(Me._descriptionCheckBox9)
        Me._descriptionGroupBox3.Controls.Add(Me._descriptionCheckBox8)
        Me._descriptionGroupBox3.Controls.Add(Me.Label31)
        Me._descriptionGroupBox3.Controls.Add(Me.Label33)
        Me._descriptionGroupBox3.Controls.Add(Me._descriptionTextBox7)
        Me._descriptionGroupBox3.Controls.Add(Me.Label35)
        Me._descriptionGroupBox3.Controls.Add(Me._descriptionTextBox8)
        Me._descriptionGroupBox3.Controls.Add(Me.Label38)
        Me._descriptionGroupBox3.Controls.Add(Me._descriptionTextBox9)
        Me._descriptionGroupBox3.Location = New System.Drawing.Point(3, 294)
        Me._descriptionGroupBox3.Name = "_descriptionGroupBox3"
        Me._descriptionGroupBox3.Size = New System.Drawing.Size(204, 130)
        Me._descriptionGroupBox3.TabIndex = 82
        Me._descriptionGroupBox3.TabStop = False
        Me._descriptionGroupBox3.Text = "1-7 基礎"
        '
        '_descriptionCheckBox7
        '
        Me._descriptionCheckBox7.AutoSize = True
        Me._descriptionCheckBox7.Location = New System.Drawing.Point(15, 18)
        Me._descriptionCheckBox7.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox7.Name = "_descriptionCheckBox7"
        Me._descriptionCheckBox7.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox7.TabIndex = 0
        Me._descriptionCheckBox7.Text = "仕様書"
        Me._descriptionCheckBox7.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox9
        '
        Me._descriptionCheckBox9.AutoSize = True
        Me._descriptionCheckBox9.Location = New System.Drawing.Point(15, 38)
        Me._descriptionCheckBox9.Margin = New System.Windows.Forms.Padding(12, 1, 3, 3)
        Me._descriptionCheckBox9.Name = "_descriptionCheckBox9"
        Me._descriptionCheckBox9.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox9.TabIndex = 2
        Me._descriptionCheckBox9.Text = "構造図"
        Me._descriptionCheckBox9.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox8
        '
        Me._descriptionCheckBox8.AutoSize = True
        Me._descriptionCheckBox8.Location = New System.Drawing.Point(85, 16)
        Me._descriptionCheckBox8.Margin = New System.Windows.Forms.Padding(12, 1, 3, 3)
        Me._descriptionCheckBox8.Name = "_descriptionCheckBox8"
        Me._descriptionCheckBox8.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox8.TabIndex = 1
        Me._descriptionCheckBox8.Text = "調査書"
        Me._descriptionCheckBox8.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(60, 106)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(13, 12)
        Me.Label31.TabIndex = 7
        Me.Label31.Text = "3."
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(60, 83)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(13, 12)
        Me.Label33.TabIndex = 5
        Me.Label33.Text = "2."
        '
        '_descriptionTextBox7
        '
        Me._descriptionTextBox7.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox7.Location = New System.Drawing.Point(76, 57)
        Me._descriptionTextBox7.Margin = New System.Windows.Forms.Padding(0, 2, 5, 2)
        Me._descriptionTextBox7.Name = "_descriptionTextBox7"
        Me._descriptionTextBox7.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox7.TabIndex = 4
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(60, 60)
        Me.Label35.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(13, 12)
        Me.Label35.TabIndex = 3
        Me.Label35.Text = "1."
        '
        '_descriptionTextBox8
        '
        Me._descriptionTextBox8.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox8.Location = New System.Drawing.Point(76, 80)
        Me._descriptionTextBox8.Margin = New System.Windows.Forms.Padding(0, 2, 5, 2)
        Me._descriptionTextBox8.Name = "_descriptionTextBox8"
        Me._descriptionTextBox8.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox8.TabIndex = 6
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(12, 60)
        Me.Label38.Margin = New System.Windows.Forms.Padding(12, 3, 3, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(36, 12)
        Me.Label38.TabIndex = 2
        Me.Label38.Text = "その他"
        '
        '_descriptionTextBox9
        '
        Me._descriptionTextBox9.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox9.Location = New System.Drawing.Point(76, 103)
        Me._descriptionTextBox9.Margin = New System.Windows.Forms.Padding(0, 2, 5, 2)
        Me._descriptionTextBox9.Name = "_descriptionTextBox9"
        Me._descriptionTextBox9.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox9.TabIndex = 8
        '
        '_descriptionGroupBox2
        '
        Me._descriptionGroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._descriptionGroupBox2.Controls.Add(Me._descriptionCheckBox5)
        Me._descriptionGroupBox2.Controls.Add(Me._descriptionCheckBox6)
        Me._descriptionGroupBox2.Controls.Add(Me.Label22)
        Me._descriptionGroupBox2.Controls.Add(Me.Label25)
        Me._descriptionGroupBox2.Controls.Add(Me._descriptionTextBox4)
        Me._descriptionGroupBox2.Controls.Add(Me.Label28)
        Me._descriptionGroupBox2.Controls.Add(Me._descriptionTextBox5)
        Me._descriptionGroupBox2.Controls.Add(Me.Label29)
        Me._descriptionGroupBox2.Controls.Add(Me._descriptionTextBox6)
        Me._descriptionGroupBox2.Location = New System.Drawing.Point(3, 178)
        Me._descriptionGroupBox2.Name = "_descriptionGroupBox2"
        Me._descriptionGroupBox2.Size = New System.Drawing.Size(204, 110)
        Me._descriptionGroupBox2.TabIndex = 81
        Me._descriptionGroupBox2.TabStop = False
        Me._descriptionGroupBox2.Text = "1-6 地盤"
        '
        '_descriptionCheckBox5
        '
        Me._descriptionCheckBox5.AutoSize = True
        Me._descriptionCheckBox5.Location = New System.Drawing.Point(15, 18)
        Me._descriptionCheckBox5.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox5.Name = "_descriptionCheckBox5"
        Me._descriptionCheckBox5.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox5.TabIndex = 0
        Me._descriptionCheckBox5.Text = "仕様書"
        Me._descriptionCheckBox5.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox6
        '
        Me._descriptionCheckBox6.AutoSize = True
        Me._descriptionCheckBox6.Location = New System.Drawing.Point(85, 16)
        Me._descriptionCheckBox6.Margin = New System.Windows.Forms.Padding(12, 1, 3, 3)
        Me._descriptionCheckBox6.Name = "_descriptionCheckBox6"
        Me._descriptionCheckBox6.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox6.TabIndex = 1
        Me._descriptionCheckBox6.Text = "調査書"
        Me._descriptionCheckBox6.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(60, 86)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(13, 12)
        Me.Label22.TabIndex = 7
        Me.Label22.Text = "3."
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(60, 63)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(13, 12)
        Me.Label25.TabIndex = 5
        Me.Label25.Text = "2."
        '
        '_descriptionTextBox4
        '
        Me._descriptionTextBox4.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox4.Location = New System.Drawing.Point(76, 37)
        Me._descriptionTextBox4.Margin = New System.Windows.Forms.Padding(0, 2, 5, 2)
        Me._descriptionTextBox4.Name = "_descriptionTextBox4"
        Me._descriptionTextBox4.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox4.TabIndex = 4
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(60, 40)
        Me.Label28.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(13, 12)
        Me.Label28.TabIndex = 3
        Me.Label28.Text = "1."
        '
        '_descriptionTextBox5
        '
        Me._descriptionTextBox5.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox5.Location = New System.Drawing.Point(76, 60)
        Me._descriptionTextBox5.Margin = New System.Windows.Forms.Padding(0, 2, 5, 2)
        Me._descriptionTextBox5.Name = "_descriptionTextBox5"
        Me._descriptionTextBox5.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox5.TabIndex = 6
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(9, 40)
        Me.Label29.Margin = New System.Windows.Forms.Padding(12, 3, 3, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(36, 12)
        Me.Label29.TabIndex = 2
        Me.Label29.Text = "その他"
        '
        '_descriptionTextBox6
        '
        Me._descriptionTextBox6.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox6.Location = New System.Drawing.Point(76, 83)
        Me._descriptionTextBox6.Margin = New System.Windows.Forms.Padding(0, 2, 5, 2)
        Me._descriptionTextBox6.Name = "_descriptionTextBox6"
        Me._descriptionTextBox6.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox6.TabIndex = 8
        '
        '_descriptionGroupBox1
        '
        Me._descriptionGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._descriptionGroupBox1.Controls.Add(Me._descriptionCheckBox10)
        Me._descriptionGroupBox1.Controls.Add(Me._descriptionCheckBox1)
        Me._descriptionGroupBox1.Controls.Add(Me._descriptionCheckBox2)
        Me._descriptionGroupBox1.Controls.Add(Me._descriptionLabel3)
        Me._descriptionGroupBox1.Controls.Add(Me._descriptionCheckBox4)
        Me._descriptionGroupBox1.Controls.Add(Me._descriptionCheckBox3)
        Me._descriptionGroupBox1.Controls.Add(Me._descriptionTextBox1)
        Me._descriptionGroupBox1.Controls.Add(Me._descriptionLabel2)
        Me._descriptionGroupBox1.Controls.Add(Me._descriptionTextBox2)
        Me._descriptionGroupBox1.Controls.Add(Me._descriptionTextBox3)
        Me._descriptionGroupBox1.Controls.Add(Me.Label30)
        Me._descriptionGroupBox1.Controls.Add(Me._descriptionLabel1)
        Me._descriptionGroupBox1.Location = New System.Drawing.Point(3, 21)
        Me._descriptionGroupBox1.Name = "_descriptionGroupBox1"
        Me._descriptionGroupBox1.Size = New System.Drawing.Size(204, 151)
        Me._descriptionGroupBox1.TabIndex = 80
        Me._descriptionGroupBox1.TabStop = False
        Me._descriptionGroupBox1.Text = "構造躯体"
        '
        '_descriptionCheckBox10
        '
        Me._descriptionCheckBox10.AutoSize = True
        Me._descriptionCheckBox10.Location = New System.Drawing.Point(15, 58)
        Me._descriptionCheckBox10.Margin = New System.Windows.Forms.Padding(12, 1, 3, 3)
        Me._descriptionCheckBox10.Name = "_descriptionCheckBox10"
        Me._descriptionCheckBox10.Size = New System.Drawing.Size(104, 16)
        Me._descriptionCheckBox10.TabIndex = 11
        Me._descriptionCheckBox10.Text = "認定書(品確法)"
        Me._descriptionCheckBox10.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox1
        '
        Me._descriptionCheckBox1.AutoSize = True
        Me._descriptionCheckBox1.Location = New System.Drawing.Point(15, 18)
        Me._descriptionCheckBox1.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox1.Name = "_descriptionCheckBox1"
        Me._descriptionCheckBox1.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox1.TabIndex = 0
        Me._descriptionCheckBox1.Text = "仕様書"
        Me._descriptionCheckBox1.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox2
        '
        Me._descriptionCheckBox2.AutoSize = True
        Me._descriptionCheckBox2.Location = New System.Drawing.Point(85, 18)
        Me._descriptionCheckBox2.Margin = New System.Windows.Forms.Padding(12, 1, 3, 3)
        Me._descriptionCheckBox2.Name = "_descriptionCheckBox2"
        Me._descriptionCheckBox2.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox2.TabIndex = 1
        Me._descriptionCheckBox2.Text = "構造図"
        Me._descriptionCheckBox2.UseVisualStyleBackColor = True
        '
        '_descriptionLabel3
        '
        Me._descriptionLabel3.AutoSize = True
        Me._descriptionLabel3.Location = New System.Drawing.Point(60, 127)
        Me._descriptionLabel3.Name = "_descriptionLabel3"
        Me._descriptionLabel3.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel3.TabIndex = 9
        Me._descriptionLabel3.Text = "3."
        '
        '_descriptionCheckBox4
        '
        Me._descriptionCheckBox4.AutoSize = True
        Me._descriptionCheckBox4.Location = New System.Drawing.Point(85, 38)
        Me._descriptionCheckBox4.Margin = New System.Windows.Forms.Padding(12, 1, 3, 3)
        Me._descriptionCheckBox4.Name = "_descriptionCheckBox4"
        Me._descriptionCheckBox4.Size = New System.Drawing.Size(104, 16)
        Me._descriptionCheckBox4.TabIndex = 3
        Me._descriptionCheckBox4.Text = "認定書(基準法)"
        Me._descriptionCheckBox4.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox3
        '
        Me._descriptionCheckBox3.AutoSize = True
        Me._descriptionCheckBox3.Location = New System.Drawing.Point(15, 38)
        Me._descriptionCheckBox3.Margin = New System.Windows.Forms.Padding(12, 1, 3, 3)
        Me._descriptionCheckBox3.Name = "_descriptionCheckBox3"
        Me._descriptionCheckBox3.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox3.TabIndex = 2
        Me._descriptionCheckBox3.Text = "計算書"
        Me._descriptionCheckBox3.UseVisualStyleBackColor = True
        '
        '_descriptionTextBox1
        '
        Me._descriptionTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox1.Location = New System.Drawing.Point(76, 78)
        Me._descriptionTextBox1.Margin = New System.Windows.Forms.Padding(0, 2, 5, 2)
        Me._descriptionTextBox1.Name = "_descriptionTextBox1"
        Me._descriptionTextBox1.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox1.TabIndex = 6
        '
        '_descriptionLabel2
        '
        Me._descriptionLabel2.AutoSize = True
        Me._descriptionLabel2.Location = New System.Drawing.Point(60, 104)
        Me._descriptionLabel2.Name = "_descriptionLabel2"
        Me._descriptionLabel2.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel2.TabIndex = 7
        Me._descriptionLabel2.Text = "2."
        '
        '_descriptionTextBox2
        '
        Me._descriptionTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox2.Location = New System.Drawing.Point(76, 101)
        Me._descriptionTextBox2.Margin = New System.Windows.Forms.Padding(0, 2, 5, 2)
        Me._descriptionTextBox2.Name = "_descriptionTextBox2"
        Me._descriptionTextBox2.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox2.TabIndex = 8
        '
        '_descriptionTextBox3
        '
        Me._descriptionTextBox3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox3.Location = New System.Drawing.Point(76, 124)
        Me._descriptionTextBox3.Margin = New System.Windows.Forms.Padding(0, 2, 5, 2)
        Me._descriptionTextBox3.Name = "_descriptionTextBox3"
        Me._descriptionTextBox3.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox3.TabIndex = 10
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(60, 81)
        Me.Label30.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(13, 12)
        Me.Label30.TabIndex = 5
        Me.Label30.Text = "1."
        '
        '_descriptionLabel1
        '
        Me._descriptionLabel1.AutoSize = True
        Me._descriptionLabel1.Location = New System.Drawing.Point(12, 81)
        Me._descriptionLabel1.Margin = New System.Windows.Forms.Padding(12, 3, 3, 0)
        Me._descriptionLabel1.Name = "_descriptionLabel1"
        Me._descriptionLabel1.Size = New System.Drawing.Size(36, 12)
        Me._descriptionLabel1.TabIndex = 4
        Me._descriptionLabel1.Text = "その他"
        '
        '_descriptionHeaderLabel
        '
        Me._descriptionHeaderLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._descriptionHeaderLabel.BackColor = System.Drawing.SystemColors.Highlight
        Me._descriptionHeaderLabel.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._descriptionHeaderLabel.Location = New System.Drawing.Point(0, 0)
        Me._descriptionHeaderLabel.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me._descriptionHeaderLabel.Name = "_descriptionHeaderLabel"
        Me._descriptionHeaderLabel.Padding = New System.Windows.Forms.Padding(3)
        Me._descriptionHeaderLabel.Size = New System.Drawing.Size(210, 18)
        Me._descriptionHeaderLabel.TabIndex = 69
        Me._descriptionHeaderLabel.Text = "記載図書"
        '
        'BuildingStructDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(910, 810)
        Me.Controls.Add(Me._descriptionPanel)
        Me.Controls.Add(Me._workAreaPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BuildingStructDetail"
        Me.Text = "BuildingReinforce"
        Me._workAreaPanel.ResumeLayout(False)
        Me._mainTabControl.ResumeLayout(False)
        Me._structureTabpage.ResumeLayout(False)
        Me._containerStructurePanel.ResumeLayout(False)
        Me._blockIsolationRankPanel.ResumeLayout(False)
        Me._isolationCredentialSnowGroupBox.ResumeLayout(False)
        Me._isolationCredentialSnowGroupBox.PerformLayout()
        Me._isolationCredentialWindGroupBox.ResumeLayout(False)
        Me._isolationCredentialWindGroupBox.PerformLayout()
        Me._isolationRankSnowGroupBox.ResumeLayout(False)
        Me._isolationRankSnowGroupBox.PerformLayout()
        Me._isolationRankWindGroupBox.ResumeLayout(False)
        Me._isolationRankWindGroupBox.PerformLayout()
        Me._structureGroupBox.ResumeLayout(False)
        Me._structureGroupBox.PerformLayout()
        Me._blockOtherCalcMethodWoodenPanel.ResumeLayout(False)
        Me._blockOtherCalcMethodWoodenPanel.PerformLayout()
        Me._calcWallQuantityPanel.ResumeLayout(False)
        Me._calcWallQuantityPanel.PerformLayout()
        Me._blockIsolationTopPanel.ResumeLayout(False)
        Me._blockIsolationTopPanel.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me._blockOtherCalcMethodPanel.ResumeLayout(False)
        Me._blockOtherCalcMethodPanel.PerformLayout()
        Me._blockOtherCredentialPanel.ResumeLayout(False)
        Me._otherCredentialSnowGroupBox.ResumeLayout(False)
        Me._otherCredentialSnowGroupBox.PerformLayout()
        Me._otherCredentialWindGroupBox.ResumeLayout(False)
        Me._otherCredentialWindGroupBox.PerformLayout()
        Me._otherCredentialDamageGroupBox.ResumeLayout(False)
        Me._otherCredentialDamageGroupBox.PerformLayout()
        Me._otherCredentialCollapseGroupBox.ResumeLayout(False)
        Me._otherCredentialCollapseGroupBox.PerformLayout()
        Me._blockOtherRankPanel.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me._otherRankSnowGroupBox.ResumeLayout(False)
        Me._otherRankSnowGroupBox.PerformLayout()
        Me._otherRankWindGroupBox.ResumeLayout(False)
        Me._otherRankWindGroupBox.PerformLayout()
        Me._otherRankDamageGroupBox.ResumeLayout(False)
        Me._otherRankDamageGroupBox.PerformLayout()
        Me._otherRankCollapseGroupBox.ResumeLayout(False)
        Me._otherRankCollapseGroupBox.PerformLayout()
        Me._groundTabPage.ResumeLayout(False)
        Me._groundTabPage.PerformLayout()
        Me._containerGroundPanel.ResumeLayout(False)
        Me._containerGroundPanel.PerformLayout()
        Me._blockImprovePanel.ResumeLayout(False)
        Me._improveGroupBox.ResumeLayout(False)
        Me._improveGroupBox.PerformLayout()
        Me._improveGroupBox2.ResumeLayout(False)
        Me._improveGroupBox2.PerformLayout()
        Me._blockGroundPanel.ResumeLayout(False)
        Me._groundGroupBox.ResumeLayout(False)
        Me._groundGroupBox.PerformLayout()
        Me._directGroundGroupBox.ResumeLayout(False)
        Me._directGroundGroupBox.PerformLayout()
        Me._blockPilePanel.ResumeLayout(False)
        Me._pileBearingCapacityGroupBox.ResumeLayout(False)
        Me._pileBearingCapacityGroupBox.PerformLayout()
        CType(Me._pileBearingCapacitySheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me._pileFoundationGroupBox.ResumeLayout(False)
        Me._pileFoundationGroupBox.PerformLayout()
        CType(Me._pileSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me._descriptionPanel.ResumeLayout(False)
        Me._descriptionGroupBox3.ResumeLayout(False)
        Me._descriptionGroupBox3.PerformLayout()
        Me._descriptionGroupBox2.ResumeLayout(False)
        Me._descriptionGroupBox2.PerformLayout()
        Me._descriptionGroupBox1.ResumeLayout(False)
        Me._descriptionGroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
