Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class UnitFireSensorAlarmOther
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
        Me._workAreaPanel = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me._locationGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox
        Me._typeGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox
        Me._rankGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox
        Me._notApplicableCheckBox = New System.Windows.Forms.CheckBox
        Me._headerLabel1 = New System.Windows.Forms.Label
        Me._descriptionPanel = New System.Windows.Forms.Panel
        Me._descriptionLabel3 = New System.Windows.Forms.Label
        Me._descriptionLabel2 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me._descriptionLabel1 = New System.Windows.Forms.Label
        Me._descriptionTextBox3 = New System.Windows.Forms.TextBox
        Me._descriptionTextBox2 = New System.Windows.Forms.TextBox
        Me._descriptionTextBox1 = New System.Windows.Forms.TextBox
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
        Me._workAreaPanel.Controls.Add(Me._locationGroupCheckBox)
        Me._workAreaPanel.Controls.Add(Me._typeGroupCheckBox)
        Me._workAreaPanel.Controls.Add(Me._rankGroupCheckBox)
        Me._workAreaPanel.Controls.Add(Me._notApplicableCheckBox)
        Me._workAreaPanel.Controls.Add(Me._headerLabel1)
        Me._workAreaPanel.Location = New System.Drawing.Point(12, 12)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(600, 452)
        Me._workAreaPanel.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoEllipsis = True
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(91, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(491, 12)
        Me.Label1.TabIndex = 52
        Me.Label1.Text = "※同一階等（評価対象住戸と同一階及び直下の階）に他住戸等がない場合は「該当なし」になります。"
        '
        '_locationGroupCheckBox
        '
        Me._locationGroupCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._locationGroupCheckBox.AutoHeight = False
        Me._locationGroupCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._locationGroupCheckBox.Exclusive = True
        Me._locationGroupCheckBox.FixedColumnPitch = False
        Me._locationGroupCheckBox.GroupBoxText = "設置場所"
        Me._locationGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.Columns
        Me._locationGroupCheckBox.ItemHeight = 17
        Me._locationGroupCheckBox.ItemSpace = 5
        Me._locationGroupCheckBox.ItemVerticalSpace = 5
        Me._locationGroupCheckBox.Location = New System.Drawing.Point(26, 214)
        Me._locationGroupCheckBox.MaxColumns = 1
        Me._locationGroupCheckBox.MaximumColumnSpan = 0
        Me._locationGroupCheckBox.MaxRows = 1
        Me._locationGroupCheckBox.Name = "_locationGroupCheckBox"
        Me._locationGroupCheckBox.NonItemText = "この項目は等級2以上を選択すると表示されます。"
        Me._locationGroupCheckBox.RowMode = True
        Me._locationGroupCheckBox.ShowGroupBox = True
        Me._locationGroupCheckBox.Size = New System.Drawing.Size(561, 75)
        Me._locationGroupCheckBox.TabIndex = 51
        Me._locationGroupCheckBox.Updatable = True
        '
        '_typeGroupCheckBox
        '
        Me._typeGroupCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._typeGroupCheckBox.AutoHeight = False
        Me._typeGroupCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._typeGroupCheckBox.Exclusive = True
        Me._typeGroupCheckBox.FixedColumnPitch = False
        Me._typeGroupCheckBox.GroupBoxText = "種類"
        Me._typeGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.Columns
        Me._typeGroupCheckBox.ItemHeight = 17
        Me._typeGroupCheckBox.ItemSpace = 5
        Me._typeGroupCheckBox.ItemVerticalSpace = 5
        Me._typeGroupCheckBox.Location = New System.Drawing.Point(26, 133)
        Me._typeGroupCheckBox.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me._typeGroupCheckBox.MaxColumns = 1
        Me._typeGroupCheckBox.MaximumColumnSpan = 0
        Me._typeGroupCheckBox.MaxRows = 1
        Me._typeGroupCheckBox.Name = "_typeGroupCheckBox"
        Me._typeGroupCheckBox.NonItemText = "選択可能な項目がありません"
        Me._typeGroupCheckBox.RowMode = True
        Me._typeGroupCheckBox.ShowGroupBox = True
        Me._typeGroupCheckBox.Size = New System.Drawing.Size(561, 75)
        Me._typeGroupCheckBox.TabIndex = 50
        Me._typeGroupCheckBox.Updatable = True
        '
        '_rankGroupCheckBox
        '
        Me._rankGroupCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._rankGroupCheckBox.AutoHeight = True
        Me._rankGroupCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._rankGroupCheckBox.Exclusive = True
        Me._rankGroupCheckBox.FixedColumnPitch = False
        Me._rankGroupCheckBox.GroupBoxText = "等級"
        Me._rankGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.Columns
        Me._rankGroupCheckBox.ItemHeight = 17
        Me._rankGroupCheckBox.ItemSpace = 5
        Me._rankGroupCheckBox.ItemVerticalSpace = 5
        Me._rankGroupCheckBox.Location = New System.Drawing.Point(13, 39)
        Me._rankGroupCheckBox.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me._rankGroupCheckBox.MaxColumns = 1
        Me._rankGroupCheckBox.MaximumColumnSpan = 0
        Me._rankGroupCheckBox.MaxRows = 1
        Me._rankGroupCheckBox.Name = "_rankGroupCheckBox"
        Me._rankGroupCheckBox.NonItemText = "選択可能な項目がありません"
        Me._rankGroupCheckBox.RowMode = False
        Me._rankGroupCheckBox.ShowGroupBox = True
        Me._rankGroupCheckBox.Size = New System.Drawing.Size(574, 53)
        Me._rankGroupCheckBox.TabIndex = 49
        Me._rankGroupCheckBox.Updatable = True
        '
        '_notApplicableCheckBox
        '
        Me._notApplicableCheckBox.AutoSize = True
        Me._notApplicableCheckBox.Location = New System.Drawing.Point(13, 10)
        Me._notApplicableCheckBox.Margin = New System.Windows.Forms.Padding(13, 10, 3, 3)
        Me._notApplicableCheckBox.Name = "_notApplicableCheckBox"
        Me._notApplicableCheckBox.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._notApplicableCheckBox.Size = New System.Drawing.Size(72, 16)
        Me._notApplicableCheckBox.TabIndex = 37
        Me._notApplicableCheckBox.Text = "該当なし"
        Me._notApplicableCheckBox.UseVisualStyleBackColor = True
        '
        '_headerLabel1
        '
        Me._headerLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel1.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel1.Location = New System.Drawing.Point(13, 105)
        Me._headerLabel1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._headerLabel1.Name = "_headerLabel1"
        Me._headerLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel1.Size = New System.Drawing.Size(574, 18)
        Me._headerLabel1.TabIndex = 45
        Me._headerLabel1.Text = "感知警報装置"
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
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox3)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionHeaderLabel)
        Me._descriptionPanel.Location = New System.Drawing.Point(615, 9)
        Me._descriptionPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._descriptionPanel.Name = "_descriptionPanel"
        Me._descriptionPanel.Size = New System.Drawing.Size(201, 196)
        Me._descriptionPanel.TabIndex = 79
        '
        '_descriptionLabel3
        '
        Me._descriptionLabel3.AutoSize = True
        Me._descriptionLabel3.Location = New System.Drawing.Point(10, 171)
        Me._descriptionLabel3.Name = "_descriptionLabel3"
        Me._descriptionLabel3.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel3.TabIndex = 8
        Me._descriptionLabel3.Text = "3."
        '
        '_descriptionLabel2
        '
        Me._descriptionLabel2.AutoSize = True
        Me._descriptionLabel2.Location = New System.Drawing.Point(10, 146)
        Me._descriptionLabel2.Name = "_descriptionLabel2"
        Me._descriptionLabel2.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel2.TabIndex = 6
        Me._descriptionLabel2.Text = "2."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 121)
        Me.Label6.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 12)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "1."
        '
        '_descriptionLabel1
        '
        Me._descriptionLabel1.AutoSize = True
        Me._descriptionLabel1.Location = New System.Drawing.Point(10, 103)
        Me._descriptionLabel1.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._descriptionLabel1.Name = "_descriptionLabel1"
        Me._descriptionLabel1.Size = New System.Drawing.Size(94, 12)
        Me._descriptionLabel1.TabIndex = 3
        Me._descriptionLabel1.Text = "その他の記載図書"
        '
        '_descriptionTextBox3
        '
        Me._descriptionTextBox3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox3.Location = New System.Drawing.Point(26, 168)
        Me._descriptionTextBox3.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox3.Name = "_descriptionTextBox3"
        Me._descriptionTextBox3.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox3.TabIndex = 9
        '
        '_descriptionTextBox2
        '
        Me._descriptionTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox2.Location = New System.Drawing.Point(26, 143)
        Me._descriptionTextBox2.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox2.Name = "_descriptionTextBox2"
        Me._descriptionTextBox2.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox2.TabIndex = 7
        '
        '_descriptionTextBox1
        '
        Me._descriptionTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox1.Location = New System.Drawing.Point(26, 118)
        Me._descriptionTextBox1.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox1.Name = "_descriptionTextBox1"
        Me._descriptionTextBox1.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox1.TabIndex = 5
        '
        '_descriptionCheckBox3
        '
        Me._descriptionCheckBox3.AutoSize = True
        Me._descriptionCheckBox3.Location = New System.Drawing.Point(12, 78)
        Me._descriptionCheckBox3.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox3.Name = "_descriptionCheckBox3"
        Me._descriptionCheckBox3.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox3.TabIndex = 2
        Me._descriptionCheckBox3.Text = "設備図"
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
        Me._descriptionCheckBox1.Text = "仕様書"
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
        'UnitFireSensorAlarmOther
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(862, 475)
        Me.Controls.Add(Me._descriptionPanel)
        Me.Controls.Add(Me._workAreaPanel)
        Me.Name = "UnitFireSensorAlarmOther"
        Me.Text = "2-2 感知警報(他住戸)"
        Me._workAreaPanel.ResumeLayout(False)
        Me._workAreaPanel.PerformLayout()
        Me._descriptionPanel.ResumeLayout(False)
        Me._descriptionPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
    Friend WithEvents _headerLabel1 As System.Windows.Forms.Label
    Friend WithEvents _notApplicableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _typeGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox
    Friend WithEvents _rankGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox
    Friend WithEvents _locationGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox
    Friend WithEvents _descriptionPanel As System.Windows.Forms.Panel
    Friend WithEvents _descriptionLabel3 As System.Windows.Forms.Label
    Friend WithEvents _descriptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents _descriptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
End Namespace
