Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UnitAirFormaldehyde
    Inherits UnitWorkPageFormBase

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
        Me._multiSelectableLabel = New System.Windows.Forms.Label
        Me._multiSelectableLabel2 = New System.Windows.Forms.Label
        Me._dummyLabel = New System.Windows.Forms.Label
        Me._notesLabel = New System.Windows.Forms.Label
        Me._ventilationCheckBox = New System.Windows.Forms.CheckBox
        Me._ventilationLabel = New System.Windows.Forms.Label
        Me._roofGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox
        Me._livingGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox
        Me._roofMaterialGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox
        Me._livingMaterialGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox
        Me._headerLabel3 = New System.Windows.Forms.Label
        Me._headerLabel2 = New System.Windows.Forms.Label
        Me._roofRankGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox
        Me._livingRankGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox
        Me._descriptionPanel = New System.Windows.Forms.Panel
        Me._descriptionLabel3 = New System.Windows.Forms.Label
        Me._descriptionLabel2 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me._descriptionLabel1 = New System.Windows.Forms.Label
        Me._descriptionTextBox3 = New System.Windows.Forms.TextBox
        Me._descriptionTextBox2 = New System.Windows.Forms.TextBox
        Me._descriptionTextBox1 = New System.Windows.Forms.TextBox
        Me._descriptionCheckBox2 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox1 = New System.Windows.Forms.CheckBox
        Me._descriptionHeaderLabel = New System.Windows.Forms.Label
        Me._workAreaPanel.SuspendLayout()
        Me._descriptionPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.Controls.Add(Me._multiSelectableLabel)
        Me._workAreaPanel.Controls.Add(Me._multiSelectableLabel2)
        Me._workAreaPanel.Controls.Add(Me._dummyLabel)
        Me._workAreaPanel.Controls.Add(Me._notesLabel)
        Me._workAreaPanel.Controls.Add(Me._ventilationCheckBox)
        Me._workAreaPanel.Controls.Add(Me._ventilationLabel)
        Me._workAreaPanel.Controls.Add(Me._roofGroupCheckBox)
        Me._workAreaPanel.Controls.Add(Me._livingGroupCheckBox)
        Me._workAreaPanel.Controls.Add(Me._roofMaterialGroupCheckBox)
        Me._workAreaPanel.Controls.Add(Me._livingMaterialGroupCheckBox)
        Me._workAreaPanel.Controls.Add(Me._headerLabel3)
        Me._workAreaPanel.Controls.Add(Me._headerLabel2)
        Me._workAreaPanel.Controls.Add(Me._roofRankGroupCheckBox)
        Me._workAreaPanel.Controls.Add(Me._livingRankGroupCheckBox)
        Me._workAreaPanel.Location = New System.Drawing.Point(0, 0)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(600, 679)
        Me._workAreaPanel.TabIndex = 0
        '
        '_multiSelectableLabel
        '
        Me._multiSelectableLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._multiSelectableLabel.BackColor = System.Drawing.Color.Green
        Me._multiSelectableLabel.ForeColor = System.Drawing.Color.White
        Me._multiSelectableLabel.Location = New System.Drawing.Point(510, 38)
        Me._multiSelectableLabel.Name = "_multiSelectableLabel"
        Me._multiSelectableLabel.Size = New System.Drawing.Size(69, 16)
        Me._multiSelectableLabel.TabIndex = 75
        Me._multiSelectableLabel.Text = "複数選択可"
        Me._multiSelectableLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_multiSelectableLabel2
        '
        Me._multiSelectableLabel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._multiSelectableLabel2.BackColor = System.Drawing.Color.Green
        Me._multiSelectableLabel2.ForeColor = System.Drawing.Color.White
        Me._multiSelectableLabel2.Location = New System.Drawing.Point(510, 338)
        Me._multiSelectableLabel2.Margin = New System.Windows.Forms.Padding(3, 0, 10, 0)
        Me._multiSelectableLabel2.Name = "_multiSelectableLabel2"
        Me._multiSelectableLabel2.Size = New System.Drawing.Size(69, 16)
        Me._multiSelectableLabel2.TabIndex = 74
        Me._multiSelectableLabel2.Text = "複数選択可"
        Me._multiSelectableLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_dummyLabel
        '
        Me._dummyLabel.AutoSize = True
        Me._dummyLabel.BackColor = System.Drawing.Color.Red
        Me._dummyLabel.Location = New System.Drawing.Point(3, 664)
        Me._dummyLabel.Name = "_dummyLabel"
        Me._dummyLabel.Size = New System.Drawing.Size(130, 12)
        Me._dummyLabel.TabIndex = 65
        Me._dummyLabel.Text = "AutoScroll制御用dummy"
        '
        '_notesLabel
        '
        Me._notesLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._notesLabel.ForeColor = System.Drawing.Color.Red
        Me._notesLabel.Location = New System.Drawing.Point(26, 613)
        Me._notesLabel.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._notesLabel.Name = "_notesLabel"
        Me._notesLabel.Size = New System.Drawing.Size(561, 51)
        Me._notesLabel.TabIndex = 2
        Me._notesLabel.Text = "※天井裏等において、「換気又は気密措置」は ""該当なし"" の評価となり、「等級3又は2」と「換気又は気密措置」を併用する場" & _
            "合は ""等級3又は2""の評価となります。また、すべての天井裏等を換気又は気密措置を講じる場合は等級にチェックしないでくださ" & _
            "い。"
        '
        '_ventilationCheckBox
        '
        Me._ventilationCheckBox.AutoSize = True
        Me._ventilationCheckBox.Location = New System.Drawing.Point(89, 588)
        Me._ventilationCheckBox.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me._ventilationCheckBox.Name = "_ventilationCheckBox"
        Me._ventilationCheckBox.Padding = New System.Windows.Forms.Padding(15, 0, 0, 0)
        Me._ventilationCheckBox.Size = New System.Drawing.Size(160, 16)
        Me._ventilationCheckBox.TabIndex = 64
        Me._ventilationCheckBox.Text = "換気又は気密措置による"
        Me._ventilationCheckBox.UseVisualStyleBackColor = True
        '
        '_ventilationLabel
        '
        Me._ventilationLabel.AutoSize = True
        Me._ventilationLabel.Location = New System.Drawing.Point(24, 589)
        Me._ventilationLabel.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._ventilationLabel.Name = "_ventilationLabel"
        Me._ventilationLabel.Size = New System.Drawing.Size(59, 12)
        Me._ventilationLabel.TabIndex = 63
        Me._ventilationLabel.Text = "措置方法："
        '
        '_roofGroupCheckBox
        '
        Me._roofGroupCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._roofGroupCheckBox.AutoHeight = False
        Me._roofGroupCheckBox.BackColor = System.Drawing.Color.Transparent
        Me._roofGroupCheckBox.Exclusive = True
        Me._roofGroupCheckBox.FixedColumnPitch = False
        Me._roofGroupCheckBox.GroupBoxText = "ホルムアルデヒド発散等級"
        Me._roofGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.Column
        Me._roofGroupCheckBox.ItemHeight = 17
        Me._roofGroupCheckBox.ItemSpace = 5
        Me._roofGroupCheckBox.ItemVerticalSpace = 5
        Me._roofGroupCheckBox.Location = New System.Drawing.Point(26, 500)
        Me._roofGroupCheckBox.MaxColumns = 1
        Me._roofGroupCheckBox.MaximumColumnSpan = 0
        Me._roofGroupCheckBox.MaxRows = 1
        Me._roofGroupCheckBox.Name = "_roofGroupCheckBox"
        Me._roofGroupCheckBox.NonItemText = "選択可能な項目がありません"
        Me._roofGroupCheckBox.RowMode = True
        Me._roofGroupCheckBox.ShowGroupBox = True
        Me._roofGroupCheckBox.Size = New System.Drawing.Size(561, 75)
        Me._roofGroupCheckBox.TabIndex = 59
        Me._roofGroupCheckBox.Updatable = True
        '
        '_livingGroupCheckBox
        '
        Me._livingGroupCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._livingGroupCheckBox.AutoHeight = False
        Me._livingGroupCheckBox.BackColor = System.Drawing.Color.Transparent
        Me._livingGroupCheckBox.Exclusive = True
        Me._livingGroupCheckBox.FixedColumnPitch = False
        Me._livingGroupCheckBox.GroupBoxText = "ホルムアルデヒド発散等級"
        Me._livingGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.Column
        Me._livingGroupCheckBox.ItemHeight = 17
        Me._livingGroupCheckBox.ItemSpace = 5
        Me._livingGroupCheckBox.ItemVerticalSpace = 5
        Me._livingGroupCheckBox.Location = New System.Drawing.Point(26, 200)
        Me._livingGroupCheckBox.MaxColumns = 1
        Me._livingGroupCheckBox.MaximumColumnSpan = 0
        Me._livingGroupCheckBox.MaxRows = 1
        Me._livingGroupCheckBox.Name = "_livingGroupCheckBox"
        Me._livingGroupCheckBox.NonItemText = "選択可能な項目がありません"
        Me._livingGroupCheckBox.RowMode = True
        Me._livingGroupCheckBox.ShowGroupBox = True
        Me._livingGroupCheckBox.Size = New System.Drawing.Size(561, 97)
        Me._livingGroupCheckBox.TabIndex = 59
        Me._livingGroupCheckBox.Updatable = True
        '
        '_roofMaterialGroupCheckBox
        '
        Me._roofMaterialGroupCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._roofMaterialGroupCheckBox.AutoHeight = False
        Me._roofMaterialGroupCheckBox.BackColor = System.Drawing.Color.Transparent
        Me._roofMaterialGroupCheckBox.Exclusive = True
        Me._roofMaterialGroupCheckBox.FixedColumnPitch = False
        Me._roofMaterialGroupCheckBox.GroupBoxText = "使用建材"
        Me._roofMaterialGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.Column
        Me._roofMaterialGroupCheckBox.ItemHeight = 17
        Me._roofMaterialGroupCheckBox.ItemSpace = 5
        Me._roofMaterialGroupCheckBox.ItemVerticalSpace = 5
        Me._roofMaterialGroupCheckBox.Location = New System.Drawing.Point(26, 338)
        Me._roofMaterialGroupCheckBox.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me._roofMaterialGroupCheckBox.MaxColumns = 1
        Me._roofMaterialGroupCheckBox.MaximumColumnSpan = 0
        Me._roofMaterialGroupCheckBox.MaxRows = 1
        Me._roofMaterialGroupCheckBox.Name = "_roofMaterialGroupCheckBox"
        Me._roofMaterialGroupCheckBox.NonItemText = "選択可能な項目がありません"
        Me._roofMaterialGroupCheckBox.RowMode = True
        Me._roofMaterialGroupCheckBox.ShowGroupBox = True
        Me._roofMaterialGroupCheckBox.Size = New System.Drawing.Size(561, 97)
        Me._roofMaterialGroupCheckBox.TabIndex = 59
        Me._roofMaterialGroupCheckBox.Updatable = True
        '
        '_livingMaterialGroupCheckBox
        '
        Me._livingMaterialGroupCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._livingMaterialGroupCheckBox.AutoHeight = False
        Me._livingMaterialGroupCheckBox.BackColor = System.Drawing.Color.Transparent
        Me._livingMaterialGroupCheckBox.Exclusive = True
        Me._livingMaterialGroupCheckBox.FixedColumnPitch = False
        Me._livingMaterialGroupCheckBox.GroupBoxText = "使用建材"
        Me._livingMaterialGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.Column
        Me._livingMaterialGroupCheckBox.ItemHeight = 17
        Me._livingMaterialGroupCheckBox.ItemSpace = 5
        Me._livingMaterialGroupCheckBox.ItemVerticalSpace = 5
        Me._livingMaterialGroupCheckBox.Location = New System.Drawing.Point(26, 38)
        Me._livingMaterialGroupCheckBox.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me._livingMaterialGroupCheckBox.MaxColumns = 1
        Me._livingMaterialGroupCheckBox.MaximumColumnSpan = 0
        Me._livingMaterialGroupCheckBox.MaxRows = 1
        Me._livingMaterialGroupCheckBox.Name = "_livingMaterialGroupCheckBox"
        Me._livingMaterialGroupCheckBox.NonItemText = "選択可能な項目がありません"
        Me._livingMaterialGroupCheckBox.RowMode = True
        Me._livingMaterialGroupCheckBox.ShowGroupBox = True
        Me._livingMaterialGroupCheckBox.Size = New System.Drawing.Size(561, 97)
        Me._livingMaterialGroupCheckBox.TabIndex = 59
        Me._livingMaterialGroupCheckBox.Updatable = True
        '
        '_headerLabel3
        '
        Me._headerLabel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel3.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel3.Location = New System.Drawing.Point(13, 310)
        Me._headerLabel3.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._headerLabel3.Name = "_headerLabel3"
        Me._headerLabel3.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel3.Size = New System.Drawing.Size(574, 18)
        Me._headerLabel3.TabIndex = 58
        Me._headerLabel3.Text = "天井裏等の下地材等"
        '
        '_headerLabel2
        '
        Me._headerLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel2.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel2.Location = New System.Drawing.Point(13, 10)
        Me._headerLabel2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._headerLabel2.Name = "_headerLabel2"
        Me._headerLabel2.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel2.Size = New System.Drawing.Size(574, 18)
        Me._headerLabel2.TabIndex = 58
        Me._headerLabel2.Text = "居室の内装の仕上げ材"
        '
        '_roofRankGroupCheckBox
        '
        Me._roofRankGroupCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._roofRankGroupCheckBox.AutoHeight = True
        Me._roofRankGroupCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._roofRankGroupCheckBox.Exclusive = True
        Me._roofRankGroupCheckBox.FixedColumnPitch = False
        Me._roofRankGroupCheckBox.GroupBoxText = "等級"
        Me._roofRankGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.Column
        Me._roofRankGroupCheckBox.ItemHeight = 17
        Me._roofRankGroupCheckBox.ItemSpace = 5
        Me._roofRankGroupCheckBox.ItemVerticalSpace = 5
        Me._roofRankGroupCheckBox.Location = New System.Drawing.Point(26, 441)
        Me._roofRankGroupCheckBox.MaxColumns = 1
        Me._roofRankGroupCheckBox.MaximumColumnSpan = 0
        Me._roofRankGroupCheckBox.MaxRows = 1
        Me._roofRankGroupCheckBox.Name = "_roofRankGroupCheckBox"
        Me._roofRankGroupCheckBox.NonItemText = "選択可能な項目がありません"
        Me._roofRankGroupCheckBox.RowMode = False
        Me._roofRankGroupCheckBox.ShowGroupBox = True
        Me._roofRankGroupCheckBox.Size = New System.Drawing.Size(561, 53)
        Me._roofRankGroupCheckBox.TabIndex = 57
        Me._roofRankGroupCheckBox.Updatable = True
        '
        '_livingRankGroupCheckBox
        '
        Me._livingRankGroupCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._livingRankGroupCheckBox.AutoHeight = True
        Me._livingRankGroupCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._livingRankGroupCheckBox.Exclusive = True
        Me._livingRankGroupCheckBox.FixedColumnPitch = False
        Me._livingRankGroupCheckBox.GroupBoxText = "等級"
        Me._livingRankGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.Column
        Me._livingRankGroupCheckBox.ItemHeight = 17
        Me._livingRankGroupCheckBox.ItemSpace = 5
        Me._livingRankGroupCheckBox.ItemVerticalSpace = 5
        Me._livingRankGroupCheckBox.Location = New System.Drawing.Point(26, 141)
        Me._livingRankGroupCheckBox.MaxColumns = 1
        Me._livingRankGroupCheckBox.MaximumColumnSpan = 0
        Me._livingRankGroupCheckBox.MaxRows = 1
        Me._livingRankGroupCheckBox.Name = "_livingRankGroupCheckBox"
        Me._livingRankGroupCheckBox.NonItemText = "選択可能な項目がありません"
        Me._livingRankGroupCheckBox.RowMode = False
        Me._livingRankGroupCheckBox.ShowGroupBox = True
        Me._livingRankGroupCheckBox.Size = New System.Drawing.Size(561, 53)
        Me._livingRankGroupCheckBox.TabIndex = 57
        Me._livingRankGroupCheckBox.Updatable = True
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
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionHeaderLabel)
        Me._descriptionPanel.Location = New System.Drawing.Point(615, 9)
        Me._descriptionPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._descriptionPanel.Name = "_descriptionPanel"
        Me._descriptionPanel.Size = New System.Drawing.Size(201, 174)
        Me._descriptionPanel.TabIndex = 81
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
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 98)
        Me.Label6.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 12)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "1."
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
        Me._descriptionCheckBox2.Text = "建材表"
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
        'UnitAirFormaldehyde
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(878, 694)
        Me.Controls.Add(Me._descriptionPanel)
        Me.Controls.Add(Me._workAreaPanel)
        Me.Name = "UnitAirFormaldehyde"
        Me.Text = "UnitAirFormaldehyde"
        Me._workAreaPanel.ResumeLayout(False)
        Me._workAreaPanel.PerformLayout()
        Me._descriptionPanel.ResumeLayout(False)
        Me._descriptionPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
    Friend WithEvents _livingMaterialGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox
    Friend WithEvents _livingRankGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox
    Friend WithEvents _livingGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox
    Friend WithEvents _headerLabel2 As System.Windows.Forms.Label
    Friend WithEvents _roofGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox
    Friend WithEvents _headerLabel3 As System.Windows.Forms.Label
    Friend WithEvents _roofRankGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox
    Friend WithEvents _ventilationCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _ventilationLabel As System.Windows.Forms.Label
    Friend WithEvents _dummyLabel As System.Windows.Forms.Label  'AutoScroll制御用
    Friend WithEvents _roofMaterialGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox
    Friend WithEvents _multiSelectableLabel As System.Windows.Forms.Label
    Friend WithEvents _multiSelectableLabel2 As System.Windows.Forms.Label
    Friend WithEvents _descriptionPanel As System.Windows.Forms.Panel
    Friend WithEvents _descriptionLabel3 As System.Windows.Forms.Label
    Friend WithEvents _descriptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents _descriptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents _notesLabel As System.Windows.Forms.Label
End Class
End Namespace
