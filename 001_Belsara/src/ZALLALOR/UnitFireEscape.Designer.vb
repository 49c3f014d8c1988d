Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UnitFireEscape
    Inherits ZALLALOR.UnitWorkPageFormBase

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
        Me._workAreaPanel = New System.Windows.Forms.Panel()
        Me._multiSelectableLabel2 = New System.Windows.Forms.Label()
        Me._otherPanel = New System.Windows.Forms.Panel()
        Me._otherComboBox5 = New ZALLALOR.WheelEventCancelComboBox()
        Me._otherComboBox4 = New ZALLALOR.WheelEventCancelComboBox()
        Me._otherComboBox3 = New ZALLALOR.WheelEventCancelComboBox()
        Me._otherComboBox2 = New ZALLALOR.WheelEventCancelComboBox()
        Me._otherComboBox1 = New ZALLALOR.WheelEventCancelComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me._headerLabel1 = New System.Windows.Forms.Label()
        Me._otherCheckBox = New System.Windows.Forms.CheckBox()
        Me._notApplicableCheckBox = New System.Windows.Forms.CheckBox()
        Me._balconyGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox()
        Me._evacuationToolGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox()
        Me._descriptionPanel = New System.Windows.Forms.Panel()
        Me._descriptionLabel3 = New System.Windows.Forms.Label()
        Me._descriptionLabel2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me._descriptionLabel1 = New System.Windows.Forms.Label()
        Me._descriptionTextBox3 = New System.Windows.Forms.TextBox()
        Me._descriptionTextBox2 = New System.Windows.Forms.TextBox()
        Me._descriptionTextBox1 = New System.Windows.Forms.TextBox()
        Me._descriptionCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._descriptionCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._descriptionHeaderLabel = New System.Windows.Forms.Label()
        Me._workAreaPanel.SuspendLayout()
        Me._otherPanel.SuspendLayout()
        Me._descriptionPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.Controls.Add(Me._multiSelectableLabel2)
        Me._workAreaPanel.Controls.Add(Me._otherPanel)
        Me._workAreaPanel.Controls.Add(Me._headerLabel1)
        Me._workAreaPanel.Controls.Add(Me._otherCheckBox)
        Me._workAreaPanel.Controls.Add(Me._notApplicableCheckBox)
        Me._workAreaPanel.Controls.Add(Me._balconyGroupCheckBox)
        Me._workAreaPanel.Controls.Add(Me._evacuationToolGroupCheckBox)
        Me._workAreaPanel.Location = New System.Drawing.Point(0, 0)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(600, 635)
        Me._workAreaPanel.TabIndex = 7
        '
        '_multiSelectableLabel2
        '
        Me._multiSelectableLabel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._multiSelectableLabel2.BackColor = System.Drawing.Color.Green
        Me._multiSelectableLabel2.ForeColor = System.Drawing.Color.White
        Me._multiSelectableLabel2.Location = New System.Drawing.Point(501, 148)
        Me._multiSelectableLabel2.Margin = New System.Windows.Forms.Padding(3, 0, 10, 0)
        Me._multiSelectableLabel2.Name = "_multiSelectableLabel2"
        Me._multiSelectableLabel2.Size = New System.Drawing.Size(68, 16)
        Me._multiSelectableLabel2.TabIndex = 75
        Me._multiSelectableLabel2.Text = "複数選択可"
        Me._multiSelectableLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_otherPanel
        '
        Me._otherPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._otherPanel.Controls.Add(Me._otherComboBox5)
        Me._otherPanel.Controls.Add(Me._otherComboBox4)
        Me._otherPanel.Controls.Add(Me._otherComboBox3)
        Me._otherPanel.Controls.Add(Me._otherComboBox2)
        Me._otherPanel.Controls.Add(Me._otherComboBox1)
        Me._otherPanel.Controls.Add(Me.Label3)
        Me._otherPanel.Controls.Add(Me.Label7)
        Me._otherPanel.Controls.Add(Me.Label6)
        Me._otherPanel.Controls.Add(Me.Label5)
        Me._otherPanel.Controls.Add(Me.Label4)
        Me._otherPanel.Location = New System.Drawing.Point(39, 387)
        Me._otherPanel.Name = "_otherPanel"
        Me._otherPanel.Size = New System.Drawing.Size(548, 124)
        Me._otherPanel.TabIndex = 60
        '
        '_otherComboBox5
        '
        Me._otherComboBox5.FormattingEnabled = True
        Me._otherComboBox5.Location = New System.Drawing.Point(22, 101)
        Me._otherComboBox5.Name = "_otherComboBox5"
        Me._otherComboBox5.Size = New System.Drawing.Size(212, 20)
        Me._otherComboBox5.TabIndex = 59
        '
        '_otherComboBox4
        '
        Me._otherComboBox4.FormattingEnabled = True
        Me._otherComboBox4.Location = New System.Drawing.Point(22, 76)
        Me._otherComboBox4.Name = "_otherComboBox4"
        Me._otherComboBox4.Size = New System.Drawing.Size(212, 20)
        Me._otherComboBox4.TabIndex = 59
        '
        '_otherComboBox3
        '
        Me._otherComboBox3.FormattingEnabled = True
        Me._otherComboBox3.Location = New System.Drawing.Point(22, 51)
        Me._otherComboBox3.Name = "_otherComboBox3"
        Me._otherComboBox3.Size = New System.Drawing.Size(212, 20)
        Me._otherComboBox3.TabIndex = 59
        '
        '_otherComboBox2
        '
        Me._otherComboBox2.FormattingEnabled = True
        Me._otherComboBox2.Location = New System.Drawing.Point(22, 26)
        Me._otherComboBox2.Name = "_otherComboBox2"
        Me._otherComboBox2.Size = New System.Drawing.Size(212, 20)
        Me._otherComboBox2.TabIndex = 59
        '
        '_otherComboBox1
        '
        Me._otherComboBox1.FormattingEnabled = True
        Me._otherComboBox1.Location = New System.Drawing.Point(22, 1)
        Me._otherComboBox1.Name = "_otherComboBox1"
        Me._otherComboBox1.Size = New System.Drawing.Size(212, 20)
        Me._otherComboBox1.TabIndex = 59
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 12)
        Me.Label3.TabIndex = 58
        Me.Label3.Text = "1."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 104)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(13, 12)
        Me.Label7.TabIndex = 58
        Me.Label7.Text = "5."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 79)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 12)
        Me.Label6.TabIndex = 58
        Me.Label6.Text = "4."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 54)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(13, 12)
        Me.Label5.TabIndex = 58
        Me.Label5.Text = "3."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 29)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 12)
        Me.Label4.TabIndex = 58
        Me.Label4.Text = "2."
        '
        '_headerLabel1
        '
        Me._headerLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel1.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel1.Location = New System.Drawing.Point(13, 39)
        Me._headerLabel1.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel1.Name = "_headerLabel1"
        Me._headerLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel1.Size = New System.Drawing.Size(574, 18)
        Me._headerLabel1.TabIndex = 67
        Me._headerLabel1.Text = "脱出対策"
        '
        '_otherCheckBox
        '
        Me._otherCheckBox.AutoSize = True
        Me._otherCheckBox.Location = New System.Drawing.Point(26, 365)
        Me._otherCheckBox.Margin = New System.Windows.Forms.Padding(13, 8, 3, 3)
        Me._otherCheckBox.Name = "_otherCheckBox"
        Me._otherCheckBox.Size = New System.Drawing.Size(55, 16)
        Me._otherCheckBox.TabIndex = 59
        Me._otherCheckBox.Text = "その他"
        Me._otherCheckBox.UseVisualStyleBackColor = True
        '
        '_notApplicableCheckBox
        '
        Me._notApplicableCheckBox.AutoSize = True
        Me._notApplicableCheckBox.Location = New System.Drawing.Point(13, 10)
        Me._notApplicableCheckBox.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me._notApplicableCheckBox.Name = "_notApplicableCheckBox"
        Me._notApplicableCheckBox.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._notApplicableCheckBox.Size = New System.Drawing.Size(72, 16)
        Me._notApplicableCheckBox.TabIndex = 52
        Me._notApplicableCheckBox.Text = "該当なし"
        Me._notApplicableCheckBox.UseVisualStyleBackColor = True
        '
        '_balconyGroupCheckBox
        '
        Me._balconyGroupCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._balconyGroupCheckBox.AutoHeight = False
        Me._balconyGroupCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._balconyGroupCheckBox.Exclusive = True
        Me._balconyGroupCheckBox.FixedColumnPitch = False
        Me._balconyGroupCheckBox.GroupBoxText = "バルコニー"
        Me._balconyGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.Column
        Me._balconyGroupCheckBox.ItemHeight = 17
        Me._balconyGroupCheckBox.ItemSpace = 5
        Me._balconyGroupCheckBox.ItemVerticalSpace = 5
        Me._balconyGroupCheckBox.Location = New System.Drawing.Point(26, 67)
        Me._balconyGroupCheckBox.Margin = New System.Windows.Forms.Padding(26, 10, 3, 3)
        Me._balconyGroupCheckBox.MaxColumns = 1
        Me._balconyGroupCheckBox.MaximumColumnSpan = 0
        Me._balconyGroupCheckBox.MaxRows = 1
        Me._balconyGroupCheckBox.Name = "_balconyGroupCheckBox"
        Me._balconyGroupCheckBox.NonItemText = "この項目は等級2以上を選択すると表示されます。"
        Me._balconyGroupCheckBox.RowMode = True
        Me._balconyGroupCheckBox.ShowGroupBox = True
        Me._balconyGroupCheckBox.Size = New System.Drawing.Size(561, 72)
        Me._balconyGroupCheckBox.TabIndex = 21
        Me._balconyGroupCheckBox.Updatable = True
        '
        '_evacuationToolGroupCheckBox
        '
        Me._evacuationToolGroupCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._evacuationToolGroupCheckBox.AutoHeight = False
        Me._evacuationToolGroupCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._evacuationToolGroupCheckBox.Exclusive = True
        Me._evacuationToolGroupCheckBox.FixedColumnPitch = False
        Me._evacuationToolGroupCheckBox.GroupBoxText = "避難器具："
        Me._evacuationToolGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.Column
        Me._evacuationToolGroupCheckBox.ItemHeight = 17
        Me._evacuationToolGroupCheckBox.ItemSpace = 5
        Me._evacuationToolGroupCheckBox.ItemVerticalSpace = 5
        Me._evacuationToolGroupCheckBox.Location = New System.Drawing.Point(26, 147)
        Me._evacuationToolGroupCheckBox.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._evacuationToolGroupCheckBox.MaxColumns = 1
        Me._evacuationToolGroupCheckBox.MaximumColumnSpan = 0
        Me._evacuationToolGroupCheckBox.MaxRows = 1
        Me._evacuationToolGroupCheckBox.Name = "_evacuationToolGroupCheckBox"
        Me._evacuationToolGroupCheckBox.NonItemText = "選択可能な項目がありません"
        Me._evacuationToolGroupCheckBox.RowMode = True
        Me._evacuationToolGroupCheckBox.ShowGroupBox = True
        Me._evacuationToolGroupCheckBox.Size = New System.Drawing.Size(561, 207)
        Me._evacuationToolGroupCheckBox.TabIndex = 56
        Me._evacuationToolGroupCheckBox.Updatable = True
        '
        '_descriptionPanel
        '
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel3)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel2)
        Me._descriptionPanel.Controls.Add(Me.Label8)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel1)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox3)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionHeaderLabel)
        Me._descriptionPanel.Location = New System.Drawing.Point(615, 12)
        Me._descriptionPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._descriptionPanel.Name = "_descriptionPanel"
        Me._descriptionPanel.Size = New System.Drawing.Size(201, 174)
        Me._descriptionPanel.TabIndex = 80
        '
        '_descriptionLabel3
        '
        Me._descriptionLabel3.AutoSize = True
        Me._descriptionLabel3.Location = New System.Drawing.Point(10, 148)
        Me._descriptionLabel3.Name = "_descriptionLabel3"
        Me._descriptionLabel3.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel3.TabIndex = 7
        Me._descriptionLabel3.Text = "3."
        '
        '_descriptionLabel2
        '
        Me._descriptionLabel2.AutoSize = True
        Me._descriptionLabel2.Location = New System.Drawing.Point(10, 123)
        Me._descriptionLabel2.Name = "_descriptionLabel2"
        Me._descriptionLabel2.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel2.TabIndex = 5
        Me._descriptionLabel2.Text = "2."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 98)
        Me.Label8.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(13, 12)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "1."
        '
        '_descriptionLabel1
        '
        Me._descriptionLabel1.AutoSize = True
        Me._descriptionLabel1.Location = New System.Drawing.Point(10, 80)
        Me._descriptionLabel1.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._descriptionLabel1.Name = "_descriptionLabel1"
        Me._descriptionLabel1.Size = New System.Drawing.Size(94, 12)
        Me._descriptionLabel1.TabIndex = 2
        Me._descriptionLabel1.Text = "その他の記載図書"
        '
        '_descriptionTextBox3
        '
        Me._descriptionTextBox3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox3.Location = New System.Drawing.Point(26, 145)
        Me._descriptionTextBox3.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox3.Name = "_descriptionTextBox3"
        Me._descriptionTextBox3.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox3.TabIndex = 8
        '
        '_descriptionTextBox2
        '
        Me._descriptionTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox2.Location = New System.Drawing.Point(26, 120)
        Me._descriptionTextBox2.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox2.Name = "_descriptionTextBox2"
        Me._descriptionTextBox2.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox2.TabIndex = 6
        '
        '_descriptionTextBox1
        '
        Me._descriptionTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox1.Location = New System.Drawing.Point(26, 95)
        Me._descriptionTextBox1.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox1.Name = "_descriptionTextBox1"
        Me._descriptionTextBox1.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox1.TabIndex = 4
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
        Me._descriptionHeaderLabel.Text = "記載図書 (全グループ共通)"
        '
        'UnitFireEscape
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(863, 656)
        Me.Controls.Add(Me._descriptionPanel)
        Me.Controls.Add(Me._workAreaPanel)
        Me.Name = "UnitFireEscape"
        Me.Text = "UnitFireEscape"
        Me._workAreaPanel.ResumeLayout(False)
        Me._workAreaPanel.PerformLayout()
        Me._otherPanel.ResumeLayout(False)
        Me._otherPanel.PerformLayout()
        Me._descriptionPanel.ResumeLayout(False)
        Me._descriptionPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
    Friend WithEvents _notApplicableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel1 As System.Windows.Forms.Label
    Friend WithEvents _balconyGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox
    Friend WithEvents _evacuationToolGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents _otherPanel As System.Windows.Forms.Panel
    Friend WithEvents _otherCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionPanel As System.Windows.Forms.Panel
    Friend WithEvents _descriptionLabel3 As System.Windows.Forms.Label
    Friend WithEvents _descriptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents _descriptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents _multiSelectableLabel2 As System.Windows.Forms.Label
    Friend WithEvents _otherComboBox5 As ZALLALOR.WheelEventCancelComboBox
    Friend WithEvents _otherComboBox4 As ZALLALOR.WheelEventCancelComboBox
    Friend WithEvents _otherComboBox3 As ZALLALOR.WheelEventCancelComboBox
    Friend WithEvents _otherComboBox2 As ZALLALOR.WheelEventCancelComboBox
    Friend WithEvents _otherComboBox1 As ZALLALOR.WheelEventCancelComboBox
End Class
End Namespace
