Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UnitFireSensorAlarm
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
        Me._workareaPanel = New System.Windows.Forms.Panel
        Me._livingCheckBox = New System.Windows.Forms.CheckBox
        Me._alarmSpecGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox
        Me._dummyLabel = New System.Windows.Forms.Label
        Me._headerLabel1 = New System.Windows.Forms.Label
        Me._headerLabel2 = New System.Windows.Forms.Label
        Me._rankGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox
        Me._typeGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox
        Me._locationGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox
        Me._sensorPositionCheckBox = New System.Windows.Forms.CheckBox
        Me._sensitivityCheckBox = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me._sensorPositionLabel = New System.Windows.Forms.Label
        Me._sensitivityLabel = New System.Windows.Forms.Label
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
        Me._workareaPanel.SuspendLayout()
        Me._descriptionPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workareaPanel
        '
        Me._workareaPanel.Controls.Add(Me._livingCheckBox)
        Me._workareaPanel.Controls.Add(Me._alarmSpecGroupCheckBox)
        Me._workareaPanel.Controls.Add(Me._dummyLabel)
        Me._workareaPanel.Controls.Add(Me._headerLabel1)
        Me._workareaPanel.Controls.Add(Me._headerLabel2)
        Me._workareaPanel.Controls.Add(Me._rankGroupCheckBox)
        Me._workareaPanel.Controls.Add(Me._typeGroupCheckBox)
        Me._workareaPanel.Controls.Add(Me._locationGroupCheckBox)
        Me._workareaPanel.Controls.Add(Me._sensorPositionCheckBox)
        Me._workareaPanel.Controls.Add(Me._sensitivityCheckBox)
        Me._workareaPanel.Controls.Add(Me.Label1)
        Me._workareaPanel.Controls.Add(Me._sensorPositionLabel)
        Me._workareaPanel.Controls.Add(Me._sensitivityLabel)
        Me._workareaPanel.Location = New System.Drawing.Point(12, 12)
        Me._workareaPanel.Name = "_workareaPanel"
        Me._workareaPanel.Size = New System.Drawing.Size(600, 707)
        Me._workareaPanel.TabIndex = 3
        '
        '_livingCheckBox
        '
        Me._livingCheckBox.AutoSize = True
        Me._livingCheckBox.Location = New System.Drawing.Point(110, 415)
        Me._livingCheckBox.Margin = New System.Windows.Forms.Padding(13, 8, 3, 3)
        Me._livingCheckBox.Name = "_livingCheckBox"
        Me._livingCheckBox.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me._livingCheckBox.Size = New System.Drawing.Size(154, 16)
        Me._livingCheckBox.TabIndex = 18
        Me._livingCheckBox.Text = "居室のある各階に設置"
        Me._livingCheckBox.UseVisualStyleBackColor = True
        '
        '_alarmSpecGroupCheckBox
        '
        Me._alarmSpecGroupCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._alarmSpecGroupCheckBox.AutoHeight = False
        Me._alarmSpecGroupCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._alarmSpecGroupCheckBox.Exclusive = True
        Me._alarmSpecGroupCheckBox.FixedColumnPitch = False
        Me._alarmSpecGroupCheckBox.GroupBoxText = "音響性能"
        Me._alarmSpecGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.RowPriority
        Me._alarmSpecGroupCheckBox.ItemHeight = 17
        Me._alarmSpecGroupCheckBox.ItemSpace = 5
        Me._alarmSpecGroupCheckBox.ItemVerticalSpace = 5
        Me._alarmSpecGroupCheckBox.Location = New System.Drawing.Point(26, 444)
        Me._alarmSpecGroupCheckBox.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me._alarmSpecGroupCheckBox.MaxColumns = 1
        Me._alarmSpecGroupCheckBox.MaximumColumnSpan = 0
        Me._alarmSpecGroupCheckBox.MaxRows = 1
        Me._alarmSpecGroupCheckBox.Name = "_alarmSpecGroupCheckBox"
        Me._alarmSpecGroupCheckBox.NonItemText = "この項目は等級2以上を選択すると表示されます。"
        Me._alarmSpecGroupCheckBox.RowMode = True
        Me._alarmSpecGroupCheckBox.ShowGroupBox = True
        Me._alarmSpecGroupCheckBox.Size = New System.Drawing.Size(561, 97)
        Me._alarmSpecGroupCheckBox.TabIndex = 20
        Me._alarmSpecGroupCheckBox.Updatable = True
        '
        '_dummyLabel
        '
        Me._dummyLabel.AutoSize = True
        Me._dummyLabel.BackColor = System.Drawing.Color.Red
        Me._dummyLabel.Location = New System.Drawing.Point(3, 693)
        Me._dummyLabel.Name = "_dummyLabel"
        Me._dummyLabel.Size = New System.Drawing.Size(130, 12)
        Me._dummyLabel.TabIndex = 27
        Me._dummyLabel.Text = "AutoScroll制御用dummy"
        '
        '_headerLabel1
        '
        Me._headerLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel1.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel1.Location = New System.Drawing.Point(13, 76)
        Me._headerLabel1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._headerLabel1.Name = "_headerLabel1"
        Me._headerLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel1.Size = New System.Drawing.Size(574, 18)
        Me._headerLabel1.TabIndex = 21
        Me._headerLabel1.Text = "感知部分"
        '
        '_headerLabel2
        '
        Me._headerLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel2.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel2.Location = New System.Drawing.Point(13, 389)
        Me._headerLabel2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._headerLabel2.Name = "_headerLabel2"
        Me._headerLabel2.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel2.Size = New System.Drawing.Size(574, 18)
        Me._headerLabel2.TabIndex = 21
        Me._headerLabel2.Text = "警報部分"
        '
        '_rankGroupCheckBox
        '
        Me._rankGroupCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._rankGroupCheckBox.AutoHeight = False
        Me._rankGroupCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._rankGroupCheckBox.Exclusive = True
        Me._rankGroupCheckBox.FixedColumnPitch = False
        Me._rankGroupCheckBox.GroupBoxText = "等級："
        Me._rankGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.RowPriority
        Me._rankGroupCheckBox.ItemHeight = 17
        Me._rankGroupCheckBox.ItemSpace = 5
        Me._rankGroupCheckBox.ItemVerticalSpace = 5
        Me._rankGroupCheckBox.Location = New System.Drawing.Point(13, 10)
        Me._rankGroupCheckBox.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me._rankGroupCheckBox.MaxColumns = 1
        Me._rankGroupCheckBox.MaximumColumnSpan = 0
        Me._rankGroupCheckBox.MaxRows = 1
        Me._rankGroupCheckBox.Name = "_rankGroupCheckBox"
        Me._rankGroupCheckBox.NonItemText = "選択可能な項目がありません"
        Me._rankGroupCheckBox.RowMode = False
        Me._rankGroupCheckBox.ShowGroupBox = True
        Me._rankGroupCheckBox.Size = New System.Drawing.Size(574, 53)
        Me._rankGroupCheckBox.TabIndex = 20
        Me._rankGroupCheckBox.Updatable = True
        '
        '_typeGroupCheckBox
        '
        Me._typeGroupCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._typeGroupCheckBox.AutoHeight = False
        Me._typeGroupCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._typeGroupCheckBox.Exclusive = True
        Me._typeGroupCheckBox.FixedColumnPitch = False
        Me._typeGroupCheckBox.GroupBoxText = "種類："
        Me._typeGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.RowPriority
        Me._typeGroupCheckBox.ItemHeight = 17
        Me._typeGroupCheckBox.ItemSpace = 5
        Me._typeGroupCheckBox.ItemVerticalSpace = 5
        Me._typeGroupCheckBox.Location = New System.Drawing.Point(26, 104)
        Me._typeGroupCheckBox.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me._typeGroupCheckBox.MaxColumns = 1
        Me._typeGroupCheckBox.MaximumColumnSpan = 0
        Me._typeGroupCheckBox.MaxRows = 1
        Me._typeGroupCheckBox.Name = "_typeGroupCheckBox"
        Me._typeGroupCheckBox.NonItemText = "選択可能な項目がありません"
        Me._typeGroupCheckBox.RowMode = True
        Me._typeGroupCheckBox.ShowGroupBox = True
        Me._typeGroupCheckBox.Size = New System.Drawing.Size(561, 119)
        Me._typeGroupCheckBox.TabIndex = 20
        Me._typeGroupCheckBox.Updatable = True
        '
        '_locationGroupCheckBox
        '
        Me._locationGroupCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._locationGroupCheckBox.AutoHeight = False
        Me._locationGroupCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._locationGroupCheckBox.Exclusive = True
        Me._locationGroupCheckBox.FixedColumnPitch = False
        Me._locationGroupCheckBox.GroupBoxText = "設置場所："
        Me._locationGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.RowPriority
        Me._locationGroupCheckBox.ItemHeight = 17
        Me._locationGroupCheckBox.ItemSpace = 5
        Me._locationGroupCheckBox.ItemVerticalSpace = 5
        Me._locationGroupCheckBox.Location = New System.Drawing.Point(26, 229)
        Me._locationGroupCheckBox.MaxColumns = 1
        Me._locationGroupCheckBox.MaximumColumnSpan = 0
        Me._locationGroupCheckBox.MaxRows = 1
        Me._locationGroupCheckBox.Name = "_locationGroupCheckBox"
        Me._locationGroupCheckBox.NonItemText = "選択可能な項目がありません"
        Me._locationGroupCheckBox.RowMode = True
        Me._locationGroupCheckBox.ShowGroupBox = True
        Me._locationGroupCheckBox.Size = New System.Drawing.Size(561, 97)
        Me._locationGroupCheckBox.TabIndex = 20
        Me._locationGroupCheckBox.Updatable = True
        '
        '_sensorPositionCheckBox
        '
        Me._sensorPositionCheckBox.AutoSize = True
        Me._sensorPositionCheckBox.Location = New System.Drawing.Point(110, 360)
        Me._sensorPositionCheckBox.Margin = New System.Windows.Forms.Padding(13, 8, 3, 3)
        Me._sensorPositionCheckBox.Name = "_sensorPositionCheckBox"
        Me._sensorPositionCheckBox.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me._sensorPositionCheckBox.Size = New System.Drawing.Size(213, 16)
        Me._sensorPositionCheckBox.TabIndex = 18
        Me._sensorPositionCheckBox.Text = "基準に適合した位置に設置している"
        Me._sensorPositionCheckBox.UseVisualStyleBackColor = True
        '
        '_sensitivityCheckBox
        '
        Me._sensitivityCheckBox.AutoSize = True
        Me._sensitivityCheckBox.Location = New System.Drawing.Point(110, 333)
        Me._sensitivityCheckBox.Margin = New System.Windows.Forms.Padding(13, 8, 3, 3)
        Me._sensitivityCheckBox.Name = "_sensitivityCheckBox"
        Me._sensitivityCheckBox.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me._sensitivityCheckBox.Size = New System.Drawing.Size(218, 16)
        Me._sensitivityCheckBox.TabIndex = 18
        Me._sensitivityCheckBox.Text = "種別及び感度の基準に適合している"
        Me._sensitivityCheckBox.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 416)
        Me.Label1.Margin = New System.Windows.Forms.Padding(13, 5, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(64, 12)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "設置場所："
        '
        '_sensorPositionLabel
        '
        Me._sensorPositionLabel.AutoSize = True
        Me._sensorPositionLabel.Location = New System.Drawing.Point(24, 361)
        Me._sensorPositionLabel.Margin = New System.Windows.Forms.Padding(13, 5, 3, 0)
        Me._sensorPositionLabel.Name = "_sensorPositionLabel"
        Me._sensorPositionLabel.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._sensorPositionLabel.Size = New System.Drawing.Size(82, 12)
        Me._sensorPositionLabel.TabIndex = 10
        Me._sensorPositionLabel.Text = "取り付け位置："
        '
        '_sensitivityLabel
        '
        Me._sensitivityLabel.AutoSize = True
        Me._sensitivityLabel.Location = New System.Drawing.Point(24, 334)
        Me._sensitivityLabel.Margin = New System.Windows.Forms.Padding(13, 5, 3, 0)
        Me._sensitivityLabel.Name = "_sensitivityLabel"
        Me._sensitivityLabel.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me._sensitivityLabel.Size = New System.Drawing.Size(70, 12)
        Me._sensitivityLabel.TabIndex = 10
        Me._sensitivityLabel.Text = "種別・感度："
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
        Me._descriptionPanel.Location = New System.Drawing.Point(615, 12)
        Me._descriptionPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._descriptionPanel.Name = "_descriptionPanel"
        Me._descriptionPanel.Size = New System.Drawing.Size(201, 198)
        Me._descriptionPanel.TabIndex = 78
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
        'UnitFireSensorAlarm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(827, 731)
        Me.Controls.Add(Me._descriptionPanel)
        Me.Controls.Add(Me._workareaPanel)
        Me.Name = "UnitFireSensorAlarm"
        Me.Text = "2-1 感知警報(自住戸)"
        Me._workareaPanel.ResumeLayout(False)
        Me._workareaPanel.PerformLayout()
        Me._descriptionPanel.ResumeLayout(False)
        Me._descriptionPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _workareaPanel As System.Windows.Forms.Panel
    Friend WithEvents _locationGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox
    Friend WithEvents _headerLabel1 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel2 As System.Windows.Forms.Label
    Friend WithEvents _rankGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox
    Friend WithEvents _typeGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox
    Friend WithEvents _alarmSpecGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox
    Friend WithEvents _sensitivityLabel As System.Windows.Forms.Label
    Friend WithEvents _sensorPositionCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _sensitivityCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _sensorPositionLabel As System.Windows.Forms.Label
    Friend WithEvents _dummyLabel As System.Windows.Forms.Label
    Friend WithEvents _livingCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _descriptionPanel As System.Windows.Forms.Panel
    Friend WithEvents _descriptionHeaderLabel As System.Windows.Forms.Label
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
End Class
End Namespace
