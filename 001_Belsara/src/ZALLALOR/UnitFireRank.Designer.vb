Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UnitFireRank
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._workAreaPanel = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me._slabGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox
        Me._wallGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox
        Me._slabRankGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox
        Me._wallRankGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox
        Me._notApplicableSlabCheckBox = New System.Windows.Forms.CheckBox
        Me._notApplicableWallCheckBox = New System.Windows.Forms.CheckBox
        Me._headerLabel2 = New System.Windows.Forms.Label
        Me._headerLabel1 = New System.Windows.Forms.Label
        Me._descriptionPanel = New System.Windows.Forms.Panel
        Me._descriptionLabel3 = New System.Windows.Forms.Label
        Me._descriptionLabel2 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me._descriptionLabel1 = New System.Windows.Forms.Label
        Me._descriptionTextBox3 = New System.Windows.Forms.TextBox
        Me._descriptionTextBox2 = New System.Windows.Forms.TextBox
        Me._descriptionTextBox1 = New System.Windows.Forms.TextBox
        Me._descriptionCheckBox4 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox3 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox2 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox1 = New System.Windows.Forms.CheckBox
        Me._descriptionHeaderLabel = New System.Windows.Forms.Label
        Me._workAreaPanel.SuspendLayout()
        Me._descriptionPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.Controls.Add(Me.Label1)
        Me._workAreaPanel.Controls.Add(Me._slabGroupCheckBox)
        Me._workAreaPanel.Controls.Add(Me._wallGroupCheckBox)
        Me._workAreaPanel.Controls.Add(Me._slabRankGroupCheckBox)
        Me._workAreaPanel.Controls.Add(Me._wallRankGroupCheckBox)
        Me._workAreaPanel.Controls.Add(Me._notApplicableSlabCheckBox)
        Me._workAreaPanel.Controls.Add(Me._notApplicableWallCheckBox)
        Me._workAreaPanel.Controls.Add(Me._headerLabel2)
        Me._workAreaPanel.Controls.Add(Me._headerLabel1)
        Me._workAreaPanel.Location = New System.Drawing.Point(0, 0)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(600, 680)
        Me._workAreaPanel.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(127, 39)
        Me.Label1.Margin = New System.Windows.Forms.Padding(26, 0, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(334, 12)
        Me.Label1.TabIndex = 56
        Me.Label1.Text = "※界壁、下階界床の有無の修正は「住戸に関する事項」で行います。"
        '
        '_slabGroupCheckBox
        '
        Me._slabGroupCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._slabGroupCheckBox.AutoHeight = False
        Me._slabGroupCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._slabGroupCheckBox.Exclusive = True
        Me._slabGroupCheckBox.FixedColumnPitch = False
        Me._slabGroupCheckBox.GroupBoxText = "界床の耐火時間"
        Me._slabGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.Row
        Me._slabGroupCheckBox.ItemHeight = 17
        Me._slabGroupCheckBox.ItemSpace = 5
        Me._slabGroupCheckBox.ItemVerticalSpace = 5
        Me._slabGroupCheckBox.Location = New System.Drawing.Point(26, 374)
        Me._slabGroupCheckBox.MaxColumns = 1
        Me._slabGroupCheckBox.MaximumColumnSpan = 0
        Me._slabGroupCheckBox.MaxRows = 1
        Me._slabGroupCheckBox.Name = "_slabGroupCheckBox"
        Me._slabGroupCheckBox.NonItemText = "選択可能な項目がありません"
        Me._slabGroupCheckBox.RowMode = True
        Me._slabGroupCheckBox.ShowGroupBox = True
        Me._slabGroupCheckBox.Size = New System.Drawing.Size(561, 119)
        Me._slabGroupCheckBox.TabIndex = 55
        Me._slabGroupCheckBox.Updatable = True
        '
        '_wallGroupCheckBox
        '
        Me._wallGroupCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._wallGroupCheckBox.AutoHeight = False
        Me._wallGroupCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._wallGroupCheckBox.Exclusive = True
        Me._wallGroupCheckBox.FixedColumnPitch = False
        Me._wallGroupCheckBox.GroupBoxText = "界壁の耐火時間"
        Me._wallGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.Row
        Me._wallGroupCheckBox.ItemHeight = 17
        Me._wallGroupCheckBox.ItemSpace = 5
        Me._wallGroupCheckBox.ItemVerticalSpace = 5
        Me._wallGroupCheckBox.Location = New System.Drawing.Point(26, 126)
        Me._wallGroupCheckBox.MaxColumns = 1
        Me._wallGroupCheckBox.MaximumColumnSpan = 0
        Me._wallGroupCheckBox.MaxRows = 1
        Me._wallGroupCheckBox.Name = "_wallGroupCheckBox"
        Me._wallGroupCheckBox.NonItemText = "選択可能な項目がありません"
        Me._wallGroupCheckBox.RowMode = True
        Me._wallGroupCheckBox.ShowGroupBox = True
        Me._wallGroupCheckBox.Size = New System.Drawing.Size(561, 119)
        Me._wallGroupCheckBox.TabIndex = 55
        Me._wallGroupCheckBox.Updatable = True
        '
        '_slabRankGroupCheckBox
        '
        Me._slabRankGroupCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._slabRankGroupCheckBox.AutoHeight = True
        Me._slabRankGroupCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._slabRankGroupCheckBox.Exclusive = True
        Me._slabRankGroupCheckBox.FixedColumnPitch = False
        Me._slabRankGroupCheckBox.GroupBoxText = "等級"
        Me._slabRankGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.Row
        Me._slabRankGroupCheckBox.ItemHeight = 17
        Me._slabRankGroupCheckBox.ItemSpace = 5
        Me._slabRankGroupCheckBox.ItemVerticalSpace = 5
        Me._slabRankGroupCheckBox.Location = New System.Drawing.Point(26, 315)
        Me._slabRankGroupCheckBox.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me._slabRankGroupCheckBox.MaxColumns = 1
        Me._slabRankGroupCheckBox.MaximumColumnSpan = 0
        Me._slabRankGroupCheckBox.MaxRows = 1
        Me._slabRankGroupCheckBox.Name = "_slabRankGroupCheckBox"
        Me._slabRankGroupCheckBox.NonItemText = "選択可能な項目がありません"
        Me._slabRankGroupCheckBox.RowMode = False
        Me._slabRankGroupCheckBox.ShowGroupBox = True
        Me._slabRankGroupCheckBox.Size = New System.Drawing.Size(561, 53)
        Me._slabRankGroupCheckBox.TabIndex = 54
        Me._slabRankGroupCheckBox.Updatable = True
        '
        '_wallRankGroupCheckBox
        '
        Me._wallRankGroupCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._wallRankGroupCheckBox.AutoHeight = True
        Me._wallRankGroupCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._wallRankGroupCheckBox.Exclusive = True
        Me._wallRankGroupCheckBox.FixedColumnPitch = False
        Me._wallRankGroupCheckBox.GroupBoxText = "等級"
        Me._wallRankGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.Row
        Me._wallRankGroupCheckBox.ItemHeight = 17
        Me._wallRankGroupCheckBox.ItemSpace = 5
        Me._wallRankGroupCheckBox.ItemVerticalSpace = 5
        Me._wallRankGroupCheckBox.Location = New System.Drawing.Point(26, 67)
        Me._wallRankGroupCheckBox.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me._wallRankGroupCheckBox.MaxColumns = 1
        Me._wallRankGroupCheckBox.MaximumColumnSpan = 0
        Me._wallRankGroupCheckBox.MaxRows = 1
        Me._wallRankGroupCheckBox.Name = "_wallRankGroupCheckBox"
        Me._wallRankGroupCheckBox.NonItemText = "選択可能な項目がありません"
        Me._wallRankGroupCheckBox.RowMode = False
        Me._wallRankGroupCheckBox.ShowGroupBox = True
        Me._wallRankGroupCheckBox.Size = New System.Drawing.Size(561, 53)
        Me._wallRankGroupCheckBox.TabIndex = 54
        Me._wallRankGroupCheckBox.Updatable = True
        '
        '_notApplicableSlabCheckBox
        '
        Me._notApplicableSlabCheckBox.AutoSize = True
        Me._notApplicableSlabCheckBox.Location = New System.Drawing.Point(26, 286)
        Me._notApplicableSlabCheckBox.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me._notApplicableSlabCheckBox.Name = "_notApplicableSlabCheckBox"
        Me._notApplicableSlabCheckBox.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._notApplicableSlabCheckBox.Size = New System.Drawing.Size(72, 16)
        Me._notApplicableSlabCheckBox.TabIndex = 52
        Me._notApplicableSlabCheckBox.Text = "該当なし"
        Me._notApplicableSlabCheckBox.UseVisualStyleBackColor = True
        '
        '_notApplicableWallCheckBox
        '
        Me._notApplicableWallCheckBox.AutoSize = True
        Me._notApplicableWallCheckBox.Location = New System.Drawing.Point(26, 38)
        Me._notApplicableWallCheckBox.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me._notApplicableWallCheckBox.Name = "_notApplicableWallCheckBox"
        Me._notApplicableWallCheckBox.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._notApplicableWallCheckBox.Size = New System.Drawing.Size(72, 16)
        Me._notApplicableWallCheckBox.TabIndex = 52
        Me._notApplicableWallCheckBox.Text = "該当なし"
        Me._notApplicableWallCheckBox.UseVisualStyleBackColor = True
        '
        '_headerLabel2
        '
        Me._headerLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel2.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel2.Location = New System.Drawing.Point(13, 258)
        Me._headerLabel2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._headerLabel2.Name = "_headerLabel2"
        Me._headerLabel2.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel2.Size = New System.Drawing.Size(574, 18)
        Me._headerLabel2.TabIndex = 53
        Me._headerLabel2.Text = "界床の構造等"
        '
        '_headerLabel1
        '
        Me._headerLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel1.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel1.Location = New System.Drawing.Point(13, 10)
        Me._headerLabel1.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel1.Name = "_headerLabel1"
        Me._headerLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel1.Size = New System.Drawing.Size(574, 18)
        Me._headerLabel1.TabIndex = 53
        Me._headerLabel1.Text = "界壁の構造等"
        '
        '_descriptionPanel
        '
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel3)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel2)
        Me._descriptionPanel.Controls.Add(Me.Label6)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel1)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox3)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox4)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox3)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionHeaderLabel)
        Me._descriptionPanel.Location = New System.Drawing.Point(615, 12)
        Me._descriptionPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._descriptionPanel.Name = "_descriptionPanel"
        Me._descriptionPanel.Size = New System.Drawing.Size(201, 218)
        Me._descriptionPanel.TabIndex = 81
        '
        '_descriptionLabel3
        '
        Me._descriptionLabel3.AutoSize = True
        Me._descriptionLabel3.Location = New System.Drawing.Point(10, 192)
        Me._descriptionLabel3.Name = "_descriptionLabel3"
        Me._descriptionLabel3.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel3.TabIndex = 9
        Me._descriptionLabel3.Text = "3."
        '
        '_descriptionLabel2
        '
        Me._descriptionLabel2.AutoSize = True
        Me._descriptionLabel2.Location = New System.Drawing.Point(10, 167)
        Me._descriptionLabel2.Name = "_descriptionLabel2"
        Me._descriptionLabel2.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel2.TabIndex = 7
        Me._descriptionLabel2.Text = "2."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 142)
        Me.Label6.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 12)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "1."
        '
        '_descriptionLabel1
        '
        Me._descriptionLabel1.AutoSize = True
        Me._descriptionLabel1.Location = New System.Drawing.Point(10, 124)
        Me._descriptionLabel1.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._descriptionLabel1.Name = "_descriptionLabel1"
        Me._descriptionLabel1.Size = New System.Drawing.Size(94, 12)
        Me._descriptionLabel1.TabIndex = 4
        Me._descriptionLabel1.Text = "その他の記載図書"
        '
        '_descriptionTextBox3
        '
        Me._descriptionTextBox3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox3.Location = New System.Drawing.Point(26, 189)
        Me._descriptionTextBox3.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox3.Name = "_descriptionTextBox3"
        Me._descriptionTextBox3.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox3.TabIndex = 10
        '
        '_descriptionTextBox2
        '
        Me._descriptionTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox2.Location = New System.Drawing.Point(26, 164)
        Me._descriptionTextBox2.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox2.Name = "_descriptionTextBox2"
        Me._descriptionTextBox2.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox2.TabIndex = 8
        '
        '_descriptionTextBox1
        '
        Me._descriptionTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox1.Location = New System.Drawing.Point(26, 139)
        Me._descriptionTextBox1.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox1.Name = "_descriptionTextBox1"
        Me._descriptionTextBox1.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox1.TabIndex = 6
        '
        '_descriptionCheckBox4
        '
        Me._descriptionCheckBox4.AutoSize = True
        Me._descriptionCheckBox4.Location = New System.Drawing.Point(12, 99)
        Me._descriptionCheckBox4.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox4.Name = "_descriptionCheckBox4"
        Me._descriptionCheckBox4.Size = New System.Drawing.Size(104, 16)
        Me._descriptionCheckBox4.TabIndex = 3
        Me._descriptionCheckBox4.Text = "認定書(基準法)"
        Me._descriptionCheckBox4.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox3
        '
        Me._descriptionCheckBox3.AutoSize = True
        Me._descriptionCheckBox3.Location = New System.Drawing.Point(12, 77)
        Me._descriptionCheckBox3.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox3.Name = "_descriptionCheckBox3"
        Me._descriptionCheckBox3.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox3.TabIndex = 2
        Me._descriptionCheckBox3.Text = "矩計図"
        Me._descriptionCheckBox3.UseVisualStyleBackColor = True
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
        'UnitFireRank
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(833, 702)
        Me.Controls.Add(Me._descriptionPanel)
        Me.Controls.Add(Me._workAreaPanel)
        Me.Name = "UnitFireRank"
        Me.Text = "UnitFireRankvb"
        Me._workAreaPanel.ResumeLayout(False)
        Me._workAreaPanel.PerformLayout()
        Me._descriptionPanel.ResumeLayout(False)
        Me._descriptionPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
    Friend WithEvents _slabGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox
    Friend WithEvents _wallGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox
    Friend WithEvents _wallRankGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox
    Friend WithEvents _notApplicableSlabCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _notApplicableWallCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel2 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel1 As System.Windows.Forms.Label
    Friend WithEvents _slabRankGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox
    Friend WithEvents _descriptionPanel As System.Windows.Forms.Panel
    Friend WithEvents _descriptionLabel3 As System.Windows.Forms.Label
    Friend WithEvents _descriptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents _descriptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
End Namespace
