Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LongTermOldPerson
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._workAreaPanel = New System.Windows.Forms.Panel
        Me._displayItemHeaderLabel1 = New System.Windows.Forms.Label
        Me._noneCheckBox = New System.Windows.Forms.CheckBox
        Me._corridorGroupBox = New System.Windows.Forms.GroupBox
        Me._corridorNoneCheckBox = New System.Windows.Forms.CheckBox
        Me._corridorPanel = New System.Windows.Forms.Panel
        Me._corridorLawCheckBox = New System.Windows.Forms.CheckBox
        Me._stairsGroupBox = New System.Windows.Forms.GroupBox
        Me._stairsNoneCheckBox = New System.Windows.Forms.CheckBox
        Me._stairsPanel = New System.Windows.Forms.Panel
        Me._slopeCheckBox1 = New System.Windows.Forms.CheckBox
        Me._slopeCheckBox2 = New System.Windows.Forms.CheckBox
        Me._riserCheckBox1 = New System.Windows.Forms.CheckBox
        Me._riserCheckBox2 = New System.Windows.Forms.CheckBox
        Me._formCheckBox1 = New System.Windows.Forms.CheckBox
        Me._stairsLawCheckBox = New System.Windows.Forms.CheckBox
        Me._stairsWidthCheckBox = New System.Windows.Forms.CheckBox
        Me._elevatorGroupBox = New System.Windows.Forms.GroupBox
        Me._elevatorNoneCheckBox = New System.Windows.Forms.CheckBox
        Me._elevatorPanel = New System.Windows.Forms.Panel
        Me._elevatorUseCheckBox1 = New System.Windows.Forms.CheckBox
        Me._elevatorUseCheckBox2 = New System.Windows.Forms.CheckBox
        Me._elevatorSpecCheckBox1 = New System.Windows.Forms.CheckBox
        Me._elevatorHallCheckBox = New System.Windows.Forms.CheckBox
        Me._descriptionPanel = New System.Windows.Forms.Panel
        Me._descriptionHeaderLabel = New System.Windows.Forms.Label
        Me._descriptionCheckBox1 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox2 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox3 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox4 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox5 = New System.Windows.Forms.CheckBox
        Me._descriptionLabel1 = New System.Windows.Forms.Label
        Me._descriptionTextBox1 = New System.Windows.Forms.TextBox
        Me._descriptionTextBox2 = New System.Windows.Forms.TextBox
        Me._workAreaPanel.SuspendLayout()
        Me._corridorGroupBox.SuspendLayout()
        Me._corridorPanel.SuspendLayout()
        Me._stairsGroupBox.SuspendLayout()
        Me._stairsPanel.SuspendLayout()
        Me._elevatorGroupBox.SuspendLayout()
        Me._elevatorPanel.SuspendLayout()
        Me._descriptionPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.AutoScroll = True
        Me._workAreaPanel.Controls.Add(Me._displayItemHeaderLabel1)
        Me._workAreaPanel.Controls.Add(Me._noneCheckBox)
        Me._workAreaPanel.Controls.Add(Me._corridorGroupBox)
        Me._workAreaPanel.Controls.Add(Me._stairsGroupBox)
        Me._workAreaPanel.Controls.Add(Me._elevatorGroupBox)
        Me._workAreaPanel.Location = New System.Drawing.Point(7, 7)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(619, 500)
        Me._workAreaPanel.TabIndex = 0
        '
        '_displayItemHeaderLabel1
        '
        Me._displayItemHeaderLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._displayItemHeaderLabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._displayItemHeaderLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._displayItemHeaderLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._displayItemHeaderLabel1.Location = New System.Drawing.Point(0, 0)
        Me._displayItemHeaderLabel1.Name = "_displayItemHeaderLabel1"
        Me._displayItemHeaderLabel1.Size = New System.Drawing.Size(619, 18)
        Me._displayItemHeaderLabel1.TabIndex = 1
        Me._displayItemHeaderLabel1.Text = "高齢者等配慮対策（共用部分）"
        '
        '_noneCheckBox
        '
        Me._noneCheckBox.AutoSize = True
        Me._noneCheckBox.Location = New System.Drawing.Point(15, 28)
        Me._noneCheckBox.Name = "_noneCheckBox"
        Me._noneCheckBox.TabIndex = 2
        Me._noneCheckBox.Text = "該当なし"
        Me._noneCheckBox.UseVisualStyleBackColor = True
        '
        '_corridorGroupBox
        '
        Me._corridorGroupBox.Controls.Add(Me._corridorNoneCheckBox)
        Me._corridorGroupBox.Controls.Add(Me._corridorPanel)
        Me._corridorGroupBox.Location = New System.Drawing.Point(13, 54)
        Me._corridorGroupBox.Name = "_corridorGroupBox"
        Me._corridorGroupBox.Size = New System.Drawing.Size(599, 70)
        Me._corridorGroupBox.TabIndex = 3
        Me._corridorGroupBox.TabStop = False
        Me._corridorGroupBox.Text = "共用廊下"
        '
        '_corridorNoneCheckBox
        '
        Me._corridorNoneCheckBox.AutoSize = True
        Me._corridorNoneCheckBox.Location = New System.Drawing.Point(15, 18)
        Me._corridorNoneCheckBox.Name = "_corridorNoneCheckBox"
        Me._corridorNoneCheckBox.TabIndex = 4
        Me._corridorNoneCheckBox.Text = "該当なし"
        Me._corridorNoneCheckBox.UseVisualStyleBackColor = True
        '
        '_corridorPanel
        '
        Me._corridorPanel.Controls.Add(Me._corridorLawCheckBox)
        Me._corridorPanel.Location = New System.Drawing.Point(6, 40)
        Me._corridorPanel.Name = "_corridorPanel"
        Me._corridorPanel.Size = New System.Drawing.Size(587, 24)
        Me._corridorPanel.TabIndex = 5
        '
        '_corridorLawCheckBox
        '
        Me._corridorLawCheckBox.AutoSize = True
        Me._corridorLawCheckBox.Location = New System.Drawing.Point(9, 3)
        Me._corridorLawCheckBox.Name = "_corridorLawCheckBox"
        Me._corridorLawCheckBox.TabIndex = 6
        Me._corridorLawCheckBox.Text = "建築基準法の基準に適合"
        Me._corridorLawCheckBox.UseVisualStyleBackColor = True
        '
        '_stairsGroupBox
        '
        Me._stairsGroupBox.Controls.Add(Me._stairsNoneCheckBox)
        Me._stairsGroupBox.Controls.Add(Me._stairsPanel)
        Me._stairsGroupBox.Location = New System.Drawing.Point(13, 134)
        Me._stairsGroupBox.Name = "_stairsGroupBox"
        Me._stairsGroupBox.Size = New System.Drawing.Size(599, 205)
        Me._stairsGroupBox.TabIndex = 7
        Me._stairsGroupBox.TabStop = False
        Me._stairsGroupBox.Text = "共用階段"
        '
        '_stairsNoneCheckBox
        '
        Me._stairsNoneCheckBox.AutoSize = True
        Me._stairsNoneCheckBox.Location = New System.Drawing.Point(15, 18)
        Me._stairsNoneCheckBox.Name = "_stairsNoneCheckBox"
        Me._stairsNoneCheckBox.TabIndex = 8
        Me._stairsNoneCheckBox.Text = "該当なし"
        Me._stairsNoneCheckBox.UseVisualStyleBackColor = True
        '
        '_stairsPanel
        '
        Me._stairsPanel.Controls.Add(Me._slopeCheckBox1)
        Me._stairsPanel.Controls.Add(Me._slopeCheckBox2)
        Me._stairsPanel.Controls.Add(Me._riserCheckBox1)
        Me._stairsPanel.Controls.Add(Me._riserCheckBox2)
        Me._stairsPanel.Controls.Add(Me._formCheckBox1)
        Me._stairsPanel.Controls.Add(Me._stairsLawCheckBox)
        Me._stairsPanel.Controls.Add(Me._stairsWidthCheckBox)
        Me._stairsPanel.Location = New System.Drawing.Point(6, 40)
        Me._stairsPanel.Name = "_stairsPanel"
        Me._stairsPanel.Size = New System.Drawing.Size(587, 159)
        Me._stairsPanel.TabIndex = 9
        '
        '_slopeCheckBox1
        '
        Me._slopeCheckBox1.AutoSize = True
        Me._slopeCheckBox1.Location = New System.Drawing.Point(9, 3)
        Me._slopeCheckBox1.Name = "_slopeCheckBox1"
        Me._slopeCheckBox1.TabIndex = 10
        Me._slopeCheckBox1.UseVisualStyleBackColor = True
        '
        '_slopeCheckBox2
        '
        Me._slopeCheckBox2.AutoSize = True
        Me._slopeCheckBox2.Location = New System.Drawing.Point(9, 25)
        Me._slopeCheckBox2.Name = "_slopeCheckBox2"
        Me._slopeCheckBox2.TabIndex = 11
        Me._slopeCheckBox2.UseVisualStyleBackColor = True
        '
        '_riserCheckBox1
        '
        Me._riserCheckBox1.AutoSize = True
        Me._riserCheckBox1.Location = New System.Drawing.Point(9, 47)
        Me._riserCheckBox1.Name = "_riserCheckBox1"
        Me._riserCheckBox1.TabIndex = 12
        Me._riserCheckBox1.UseVisualStyleBackColor = True
        '
        '_riserCheckBox2
        '
        Me._riserCheckBox2.AutoSize = True
        Me._riserCheckBox2.Location = New System.Drawing.Point(9, 69)
        Me._riserCheckBox2.Name = "_riserCheckBox2"
        Me._riserCheckBox2.TabIndex = 13
        Me._riserCheckBox2.UseVisualStyleBackColor = True
        '
        '_formCheckBox1
        '
        Me._formCheckBox1.AutoSize = True
        Me._formCheckBox1.Location = New System.Drawing.Point(9, 91)
        Me._formCheckBox1.Name = "_formCheckBox1"
        Me._formCheckBox1.TabIndex = 14
        Me._formCheckBox1.UseVisualStyleBackColor = True
        '
        '_stairsLawCheckBox
        '
        Me._stairsLawCheckBox.AutoSize = True
        Me._stairsLawCheckBox.Location = New System.Drawing.Point(9, 113)
        Me._stairsLawCheckBox.Name = "_stairsLawCheckBox"
        Me._stairsLawCheckBox.TabIndex = 15
        Me._stairsLawCheckBox.Text = "建築基準法施行令第23条から第27条まで及び第126条第1項の基準に適合"
        Me._stairsLawCheckBox.UseVisualStyleBackColor = True
        '
        '_stairsWidthCheckBox
        '
        Me._stairsWidthCheckBox.AutoSize = True
        Me._stairsWidthCheckBox.Location = New System.Drawing.Point(9, 135)
        Me._stairsWidthCheckBox.Name = "_stairsWidthCheckBox"
        Me._stairsWidthCheckBox.TabIndex = 16
        Me._stairsWidthCheckBox.Text = "有効幅員が900mm以上"
        Me._stairsWidthCheckBox.UseVisualStyleBackColor = True
        '
        '_elevatorGroupBox
        '
        Me._elevatorGroupBox.Controls.Add(Me._elevatorNoneCheckBox)
        Me._elevatorGroupBox.Controls.Add(Me._elevatorPanel)
        Me._elevatorGroupBox.Location = New System.Drawing.Point(13, 349)
        Me._elevatorGroupBox.Name = "_elevatorGroupBox"
        Me._elevatorGroupBox.Size = New System.Drawing.Size(599, 139)
        Me._elevatorGroupBox.TabIndex = 17
        Me._elevatorGroupBox.TabStop = False
        Me._elevatorGroupBox.Text = "エレベーター"
        '
        '_elevatorNoneCheckBox
        '
        Me._elevatorNoneCheckBox.AutoSize = True
        Me._elevatorNoneCheckBox.Location = New System.Drawing.Point(15, 18)
        Me._elevatorNoneCheckBox.Name = "_elevatorNoneCheckBox"
        Me._elevatorNoneCheckBox.TabIndex = 18
        Me._elevatorNoneCheckBox.Text = "該当なし"
        Me._elevatorNoneCheckBox.UseVisualStyleBackColor = True
        '
        '_elevatorPanel
        '
        Me._elevatorPanel.Controls.Add(Me._elevatorUseCheckBox1)
        Me._elevatorPanel.Controls.Add(Me._elevatorUseCheckBox2)
        Me._elevatorPanel.Controls.Add(Me._elevatorSpecCheckBox1)
        Me._elevatorPanel.Controls.Add(Me._elevatorHallCheckBox)
        Me._elevatorPanel.Location = New System.Drawing.Point(6, 40)
        Me._elevatorPanel.Name = "_elevatorPanel"
        Me._elevatorPanel.Size = New System.Drawing.Size(587, 93)
        Me._elevatorPanel.TabIndex = 19
        '
        '_elevatorUseCheckBox1
        '
        Me._elevatorUseCheckBox1.AutoSize = True
        Me._elevatorUseCheckBox1.Location = New System.Drawing.Point(9, 3)
        Me._elevatorUseCheckBox1.Name = "_elevatorUseCheckBox1"
        Me._elevatorUseCheckBox1.TabIndex = 20
        Me._elevatorUseCheckBox1.UseVisualStyleBackColor = True
        '
        '_elevatorUseCheckBox2
        '
        Me._elevatorUseCheckBox2.AutoSize = True
        Me._elevatorUseCheckBox2.Location = New System.Drawing.Point(9, 25)
        Me._elevatorUseCheckBox2.Name = "_elevatorUseCheckBox2"
        Me._elevatorUseCheckBox2.TabIndex = 21
        Me._elevatorUseCheckBox2.UseVisualStyleBackColor = True
        '
        '_elevatorSpecCheckBox1
        '
        Me._elevatorSpecCheckBox1.AutoSize = True
        Me._elevatorSpecCheckBox1.Location = New System.Drawing.Point(9, 47)
        Me._elevatorSpecCheckBox1.Name = "_elevatorSpecCheckBox1"
        Me._elevatorSpecCheckBox1.TabIndex = 22
        Me._elevatorSpecCheckBox1.UseVisualStyleBackColor = True
        '
        '_elevatorHallCheckBox
        '
        Me._elevatorHallCheckBox.AutoSize = True
        Me._elevatorHallCheckBox.Location = New System.Drawing.Point(9, 69)
        Me._elevatorHallCheckBox.Name = "_elevatorHallCheckBox"
        Me._elevatorHallCheckBox.TabIndex = 23
        Me._elevatorHallCheckBox.Text = "エレベーターホール1,500mm角以上"
        Me._elevatorHallCheckBox.UseVisualStyleBackColor = True
        '
        '_descriptionPanel
        '
        Me._descriptionPanel.Controls.Add(Me._descriptionHeaderLabel)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox3)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox4)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox5)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel1)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox2)
        Me._descriptionPanel.Location = New System.Drawing.Point(634, 7)
        Me._descriptionPanel.Name = "_descriptionPanel"
        Me._descriptionPanel.Size = New System.Drawing.Size(201, 146)
        Me._descriptionPanel.TabIndex = 24
        '
        '_descriptionHeaderLabel
        '
        Me._descriptionHeaderLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._descriptionHeaderLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._descriptionHeaderLabel.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._descriptionHeaderLabel.Padding = New System.Windows.Forms.Padding(3)
        Me._descriptionHeaderLabel.Location = New System.Drawing.Point(0, 10)
        Me._descriptionHeaderLabel.Name = "_descriptionHeaderLabel"
        Me._descriptionHeaderLabel.Size = New System.Drawing.Size(201, 18)
        Me._descriptionHeaderLabel.TabIndex = 25
        Me._descriptionHeaderLabel.Text = "記載図書"
        '
        '_descriptionCheckBox1
        '
        Me._descriptionCheckBox1.AutoSize = True
        Me._descriptionCheckBox1.Location = New System.Drawing.Point(12, 33)
        Me._descriptionCheckBox1.Name = "_descriptionCheckBox1"
        Me._descriptionCheckBox1.TabIndex = 26
        Me._descriptionCheckBox1.Text = "仕上表"
        Me._descriptionCheckBox1.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox2
        '
        Me._descriptionCheckBox2.AutoSize = True
        Me._descriptionCheckBox2.Location = New System.Drawing.Point(87, 33)
        Me._descriptionCheckBox2.Name = "_descriptionCheckBox2"
        Me._descriptionCheckBox2.TabIndex = 27
        Me._descriptionCheckBox2.Text = "平面図"
        Me._descriptionCheckBox2.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox3
        '
        Me._descriptionCheckBox3.AutoSize = True
        Me._descriptionCheckBox3.Location = New System.Drawing.Point(12, 55)
        Me._descriptionCheckBox3.Name = "_descriptionCheckBox3"
        Me._descriptionCheckBox3.TabIndex = 28
        Me._descriptionCheckBox3.Text = "矩計図"
        Me._descriptionCheckBox3.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox4
        '
        Me._descriptionCheckBox4.AutoSize = True
        Me._descriptionCheckBox4.Location = New System.Drawing.Point(87, 55)
        Me._descriptionCheckBox4.Name = "_descriptionCheckBox4"
        Me._descriptionCheckBox4.TabIndex = 29
        Me._descriptionCheckBox4.Text = "階段図"
        Me._descriptionCheckBox4.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox5
        '
        Me._descriptionCheckBox5.AutoSize = True
        Me._descriptionCheckBox5.Location = New System.Drawing.Point(12, 77)
        Me._descriptionCheckBox5.Name = "_descriptionCheckBox5"
        Me._descriptionCheckBox5.TabIndex = 30
        Me._descriptionCheckBox5.Text = "EV図"
        Me._descriptionCheckBox5.UseVisualStyleBackColor = True
        '
        '_descriptionLabel1
        '
        Me._descriptionLabel1.AutoSize = True
        Me._descriptionLabel1.Location = New System.Drawing.Point(12, 102)
        Me._descriptionLabel1.Name = "_descriptionLabel1"
        Me._descriptionLabel1.TabIndex = 31
        Me._descriptionLabel1.Text = "その他"
        '
        '_descriptionTextBox1
        '
        Me._descriptionTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox1.Location = New System.Drawing.Point(60, 99)
        Me._descriptionTextBox1.Name = "_descriptionTextBox1"
        Me._descriptionTextBox1.Size = New System.Drawing.Size(120, 19)
        Me._descriptionTextBox1.TabIndex = 32
        '
        '_descriptionTextBox2
        '
        Me._descriptionTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox2.Location = New System.Drawing.Point(60, 121)
        Me._descriptionTextBox2.Name = "_descriptionTextBox2"
        Me._descriptionTextBox2.Size = New System.Drawing.Size(120, 19)
        Me._descriptionTextBox2.TabIndex = 33
        '
        'LongTermOldPerson
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(843, 560)
        Me.Controls.Add(Me._workAreaPanel)
        Me.Controls.Add(Me._descriptionPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "LongTermOldPerson"
        Me.Text = "LongTermOldPerson"
        Me._workAreaPanel.ResumeLayout(False)
        Me._workAreaPanel.PerformLayout()
        Me._corridorGroupBox.ResumeLayout(False)
        Me._corridorGroupBox.PerformLayout()
        Me._corridorPanel.ResumeLayout(False)
        Me._corridorPanel.PerformLayout()
        Me._stairsGroupBox.ResumeLayout(False)
        Me._stairsGroupBox.PerformLayout()
        Me._stairsPanel.ResumeLayout(False)
        Me._stairsPanel.PerformLayout()
        Me._elevatorGroupBox.ResumeLayout(False)
        Me._elevatorGroupBox.PerformLayout()
        Me._elevatorPanel.ResumeLayout(False)
        Me._elevatorPanel.PerformLayout()
        Me._descriptionPanel.ResumeLayout(False)
        Me._descriptionPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
    Friend WithEvents _displayItemHeaderLabel1 As System.Windows.Forms.Label
    Friend WithEvents _noneCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _corridorGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _corridorNoneCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _corridorPanel As System.Windows.Forms.Panel
    Friend WithEvents _corridorLawCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _stairsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _stairsNoneCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _stairsPanel As System.Windows.Forms.Panel
    Friend WithEvents _slopeCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _slopeCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _riserCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _riserCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _formCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _stairsLawCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _stairsWidthCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _elevatorGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _elevatorNoneCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _elevatorPanel As System.Windows.Forms.Panel
    Friend WithEvents _elevatorUseCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _elevatorUseCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _elevatorSpecCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _elevatorHallCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionPanel As System.Windows.Forms.Panel
    Friend WithEvents _descriptionHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents _descriptionCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionTextBox2 As System.Windows.Forms.TextBox
End Class
End Namespace
