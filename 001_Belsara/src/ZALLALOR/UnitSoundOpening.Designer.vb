Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UnitSoundOpening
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
        Me._workAreaPanel = New System.Windows.Forms.Panel()
        Me._block8_4Panel = New System.Windows.Forms.Panel()
        Me._openingWestGroupBox = New System.Windows.Forms.GroupBox()
        Me._westOpeningCredentialTextBox = New System.Windows.Forms.TextBox()
        Me._westOpeningCredentialCheckBox = New System.Windows.Forms.CheckBox()
        Me._westJISGroupBox = New System.Windows.Forms.GroupBox()
        Me._westJISCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._westJISCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._westRankGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox()
        Me._westOpeningCredentialLabel = New System.Windows.Forms.Label()
        Me._westA4706GroupBox = New System.Windows.Forms.GroupBox()
        Me._westA4706CheckBox1 = New System.Windows.Forms.CheckBox()
        Me._westA4706CheckBox2 = New System.Windows.Forms.CheckBox()
        Me._westNotApplicableCheckBox = New System.Windows.Forms.CheckBox()
        Me._openingSouthGroupBox = New System.Windows.Forms.GroupBox()
        Me._southOpeningCredentialTextBox = New System.Windows.Forms.TextBox()
        Me._southOpeningCredentialCheckBox = New System.Windows.Forms.CheckBox()
        Me._southJISGroupBox = New System.Windows.Forms.GroupBox()
        Me._southJISCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._southJISCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._southOpeningCredentialLabel = New System.Windows.Forms.Label()
        Me._southRankGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox()
        Me._southA4706GroupBox = New System.Windows.Forms.GroupBox()
        Me._southA4706CheckBox1 = New System.Windows.Forms.CheckBox()
        Me._southA4706CheckBox2 = New System.Windows.Forms.CheckBox()
        Me._southNotApplicableCheckBox = New System.Windows.Forms.CheckBox()
        Me._openingEastGroupBox = New System.Windows.Forms.GroupBox()
        Me._eastOpeningCredentialTextBox = New System.Windows.Forms.TextBox()
        Me._eastOpeningCredentialCheckBox = New System.Windows.Forms.CheckBox()
        Me._eastOpeningCredentialLabel = New System.Windows.Forms.Label()
        Me._eastJISGroupBox = New System.Windows.Forms.GroupBox()
        Me._eastJISCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._eastJISCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._eastRankGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox()
        Me._eastA4706GroupBox = New System.Windows.Forms.GroupBox()
        Me._eastA4706CheckBox1 = New System.Windows.Forms.CheckBox()
        Me._eastA4706CheckBox2 = New System.Windows.Forms.CheckBox()
        Me._eastNotApplicableCheckBox = New System.Windows.Forms.CheckBox()
        Me._openingNorthGroupBox = New System.Windows.Forms.GroupBox()
        Me._northOpeningCredentialTextBox = New System.Windows.Forms.TextBox()
        Me._northOpeningCredentialLabel = New System.Windows.Forms.Label()
        Me._northOpeningCredentialCheckBox = New System.Windows.Forms.CheckBox()
        Me._northJISGroupBox = New System.Windows.Forms.GroupBox()
        Me._northJISCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._northJISCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._northRankGroupCheckBox = New Belsara.UserControlObjects.GroupCheckBox()
        Me._northA4706GroupBox = New System.Windows.Forms.GroupBox()
        Me._northA4706CheckBox1 = New System.Windows.Forms.CheckBox()
        Me._northA4706CheckBox2 = New System.Windows.Forms.CheckBox()
        Me._northNotApplicableCheckBox = New System.Windows.Forms.CheckBox()
        Me._headerLabel2 = New System.Windows.Forms.Label()
        Me._descriptionPanel = New System.Windows.Forms.Panel()
        Me._descriptionLabel3 = New System.Windows.Forms.Label()
        Me._descriptionLabel2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me._descriptionLabel1 = New System.Windows.Forms.Label()
        Me._descriptionTextBox3 = New System.Windows.Forms.TextBox()
        Me._descriptionTextBox2 = New System.Windows.Forms.TextBox()
        Me._descriptionTextBox1 = New System.Windows.Forms.TextBox()
        Me._descriptionCheckBox4 = New System.Windows.Forms.CheckBox()
        Me._descriptionCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._descriptionCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._descriptionCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._descriptionHeaderLabel = New System.Windows.Forms.Label()
        Me._workAreaPanel.SuspendLayout()
        Me._block8_4Panel.SuspendLayout()
        Me._openingWestGroupBox.SuspendLayout()
        Me._westJISGroupBox.SuspendLayout()
        Me._westA4706GroupBox.SuspendLayout()
        Me._openingSouthGroupBox.SuspendLayout()
        Me._southJISGroupBox.SuspendLayout()
        Me._southA4706GroupBox.SuspendLayout()
        Me._openingEastGroupBox.SuspendLayout()
        Me._eastJISGroupBox.SuspendLayout()
        Me._eastA4706GroupBox.SuspendLayout()
        Me._openingNorthGroupBox.SuspendLayout()
        Me._northJISGroupBox.SuspendLayout()
        Me._northA4706GroupBox.SuspendLayout()
        Me._descriptionPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.AutoScroll = True
        Me._workAreaPanel.Controls.Add(Me._block8_4Panel)
        Me._workAreaPanel.Location = New System.Drawing.Point(12, 12)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(600, 1176)
        Me._workAreaPanel.TabIndex = 2
        '
        '_block8_4Panel
        '
        Me._block8_4Panel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._block8_4Panel.Controls.Add(Me._openingWestGroupBox)
        Me._block8_4Panel.Controls.Add(Me._openingSouthGroupBox)
        Me._block8_4Panel.Controls.Add(Me._openingEastGroupBox)
        Me._block8_4Panel.Controls.Add(Me._openingNorthGroupBox)
        Me._block8_4Panel.Controls.Add(Me._headerLabel2)
        Me._block8_4Panel.Location = New System.Drawing.Point(0, 0)
        Me._block8_4Panel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._block8_4Panel.Name = "_block8_4Panel"
        Me._block8_4Panel.Size = New System.Drawing.Size(600, 1165)
        Me._block8_4Panel.TabIndex = 212
        '
        '_openingWestGroupBox
        '
        Me._openingWestGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._openingWestGroupBox.Controls.Add(Me._westOpeningCredentialTextBox)
        Me._openingWestGroupBox.Controls.Add(Me._westOpeningCredentialCheckBox)
        Me._openingWestGroupBox.Controls.Add(Me._westJISGroupBox)
        Me._openingWestGroupBox.Controls.Add(Me._westRankGroupCheckBox)
        Me._openingWestGroupBox.Controls.Add(Me._westOpeningCredentialLabel)
        Me._openingWestGroupBox.Controls.Add(Me._westA4706GroupBox)
        Me._openingWestGroupBox.Controls.Add(Me._westNotApplicableCheckBox)
        Me._openingWestGroupBox.Location = New System.Drawing.Point(26, 888)
        Me._openingWestGroupBox.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._openingWestGroupBox.Name = "_openingWestGroupBox"
        Me._openingWestGroupBox.Size = New System.Drawing.Size(561, 276)
        Me._openingWestGroupBox.TabIndex = 212
        Me._openingWestGroupBox.TabStop = False
        Me._openingWestGroupBox.Text = "西の方位のサッシ・ドアセット (最低のもの)"
        '
        '_westOpeningCredentialTextBox
        '
        Me._westOpeningCredentialTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._westOpeningCredentialTextBox.Location = New System.Drawing.Point(262, 101)
        Me._westOpeningCredentialTextBox.MaxLength = 30
        Me._westOpeningCredentialTextBox.Name = "_westOpeningCredentialTextBox"
        Me._westOpeningCredentialTextBox.Size = New System.Drawing.Size(180, 19)
        Me._westOpeningCredentialTextBox.TabIndex = 216
        '
        '_westOpeningCredentialCheckBox
        '
        Me._westOpeningCredentialCheckBox.AutoSize = True
        Me._westOpeningCredentialCheckBox.Location = New System.Drawing.Point(17, 103)
        Me._westOpeningCredentialCheckBox.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._westOpeningCredentialCheckBox.Name = "_westOpeningCredentialCheckBox"
        Me._westOpeningCredentialCheckBox.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._westOpeningCredentialCheckBox.Size = New System.Drawing.Size(157, 16)
        Me._westOpeningCredentialCheckBox.TabIndex = 214
        Me._westOpeningCredentialCheckBox.Text = "認定書等(品確法)の活用"
        Me._westOpeningCredentialCheckBox.UseVisualStyleBackColor = True
        '
        '_westJISGroupBox
        '
        Me._westJISGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._westJISGroupBox.Controls.Add(Me._westJISCheckBox1)
        Me._westJISGroupBox.Controls.Add(Me._westJISCheckBox2)
        Me._westJISGroupBox.Location = New System.Drawing.Point(11, 205)
        Me._westJISGroupBox.Margin = New System.Windows.Forms.Padding(8, 5, 8, 8)
        Me._westJISGroupBox.Name = "_westJISGroupBox"
        Me._westJISGroupBox.Size = New System.Drawing.Size(539, 64)
        Me._westJISGroupBox.TabIndex = 190
        Me._westJISGroupBox.TabStop = False
        Me._westJISGroupBox.Text = "JISの遮音等級表示品"
        '
        '_westJISCheckBox1
        '
        Me._westJISCheckBox1.AutoSize = True
        Me._westJISCheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._westJISCheckBox1.Name = "_westJISCheckBox1"
        Me._westJISCheckBox1.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._westJISCheckBox1.Size = New System.Drawing.Size(74, 16)
        Me._westJISCheckBox1.TabIndex = 4
        Me._westJISCheckBox1.Text = "T-2以上"
        Me._westJISCheckBox1.UseVisualStyleBackColor = True
        '
        '_westJISCheckBox2
        '
        Me._westJISCheckBox2.AutoSize = True
        Me._westJISCheckBox2.Location = New System.Drawing.Point(6, 40)
        Me._westJISCheckBox2.Name = "_westJISCheckBox2"
        Me._westJISCheckBox2.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._westJISCheckBox2.Size = New System.Drawing.Size(74, 16)
        Me._westJISCheckBox2.TabIndex = 4
        Me._westJISCheckBox2.Text = "T-1以上"
        Me._westJISCheckBox2.UseVisualStyleBackColor = True
        '
        '_westRankGroupCheckBox
        '
        Me._westRankGroupCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._westRankGroupCheckBox.AutoHeight = True
        Me._westRankGroupCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._westRankGroupCheckBox.Exclusive = True
        Me._westRankGroupCheckBox.FixedColumnPitch = False
        Me._westRankGroupCheckBox.GroupBoxText = "等級"
        Me._westRankGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.PriorityRow
        Me._westRankGroupCheckBox.ItemHeight = 17
        Me._westRankGroupCheckBox.ItemSpace = 5
        Me._westRankGroupCheckBox.ItemVerticalSpace = 5
        Me._westRankGroupCheckBox.Location = New System.Drawing.Point(11, 42)
        Me._westRankGroupCheckBox.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._westRankGroupCheckBox.MaxColumns = 1
        Me._westRankGroupCheckBox.MaximumColumnSpan = 0
        Me._westRankGroupCheckBox.MaxRows = 1
        Me._westRankGroupCheckBox.Name = "_westRankGroupCheckBox"
        Me._westRankGroupCheckBox.NonItemText = "選択可能な項目がありません"
        Me._westRankGroupCheckBox.ShowGroupBox = True
        Me._westRankGroupCheckBox.Size = New System.Drawing.Size(539, 53)
        Me._westRankGroupCheckBox.TabIndex = 56
        Me._westRankGroupCheckBox.Updatable = True
        '
        '_westOpeningCredentialLabel
        '
        Me._westOpeningCredentialLabel.AutoSize = True
        Me._westOpeningCredentialLabel.Location = New System.Drawing.Point(197, 104)
        Me._westOpeningCredentialLabel.Margin = New System.Windows.Forms.Padding(20, 0, 3, 0)
        Me._westOpeningCredentialLabel.Name = "_westOpeningCredentialLabel"
        Me._westOpeningCredentialLabel.Size = New System.Drawing.Size(59, 12)
        Me._westOpeningCredentialLabel.TabIndex = 215
        Me._westOpeningCredentialLabel.Text = "認定番号："
        '
        '_westA4706GroupBox
        '
        Me._westA4706GroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._westA4706GroupBox.Controls.Add(Me._westA4706CheckBox1)
        Me._westA4706GroupBox.Controls.Add(Me._westA4706CheckBox2)
        Me._westA4706GroupBox.Location = New System.Drawing.Point(11, 133)
        Me._westA4706GroupBox.Margin = New System.Windows.Forms.Padding(8, 5, 8, 3)
        Me._westA4706GroupBox.Name = "_westA4706GroupBox"
        Me._westA4706GroupBox.Size = New System.Drawing.Size(539, 64)
        Me._westA4706GroupBox.TabIndex = 190
        Me._westA4706GroupBox.TabStop = False
        Me._westA4706GroupBox.Text = "JIS-A4706(A4702)の試験方法による透過損失の平均値"
        '
        '_westA4706CheckBox1
        '
        Me._westA4706CheckBox1.AutoSize = True
        Me._westA4706CheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._westA4706CheckBox1.Name = "_westA4706CheckBox1"
        Me._westA4706CheckBox1.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._westA4706CheckBox1.Size = New System.Drawing.Size(81, 16)
        Me._westA4706CheckBox1.TabIndex = 4
        Me._westA4706CheckBox1.Text = "25dB以上"
        Me._westA4706CheckBox1.UseVisualStyleBackColor = True
        '
        '_westA4706CheckBox2
        '
        Me._westA4706CheckBox2.AutoSize = True
        Me._westA4706CheckBox2.Location = New System.Drawing.Point(6, 40)
        Me._westA4706CheckBox2.Name = "_westA4706CheckBox2"
        Me._westA4706CheckBox2.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._westA4706CheckBox2.Size = New System.Drawing.Size(81, 16)
        Me._westA4706CheckBox2.TabIndex = 4
        Me._westA4706CheckBox2.Text = "20dB以上"
        Me._westA4706CheckBox2.UseVisualStyleBackColor = True
        '
        '_westNotApplicableCheckBox
        '
        Me._westNotApplicableCheckBox.AutoSize = True
        Me._westNotApplicableCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._westNotApplicableCheckBox.Location = New System.Drawing.Point(11, 18)
        Me._westNotApplicableCheckBox.Margin = New System.Windows.Forms.Padding(8, 3, 13, 3)
        Me._westNotApplicableCheckBox.Name = "_westNotApplicableCheckBox"
        Me._westNotApplicableCheckBox.Size = New System.Drawing.Size(67, 16)
        Me._westNotApplicableCheckBox.TabIndex = 189
        Me._westNotApplicableCheckBox.Text = "該当なし"
        Me._westNotApplicableCheckBox.UseVisualStyleBackColor = False
        '
        '_openingSouthGroupBox
        '
        Me._openingSouthGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._openingSouthGroupBox.Controls.Add(Me._southOpeningCredentialTextBox)
        Me._openingSouthGroupBox.Controls.Add(Me._southOpeningCredentialCheckBox)
        Me._openingSouthGroupBox.Controls.Add(Me._southJISGroupBox)
        Me._openingSouthGroupBox.Controls.Add(Me._southOpeningCredentialLabel)
        Me._openingSouthGroupBox.Controls.Add(Me._southRankGroupCheckBox)
        Me._openingSouthGroupBox.Controls.Add(Me._southA4706GroupBox)
        Me._openingSouthGroupBox.Controls.Add(Me._southNotApplicableCheckBox)
        Me._openingSouthGroupBox.Location = New System.Drawing.Point(26, 604)
        Me._openingSouthGroupBox.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._openingSouthGroupBox.Name = "_openingSouthGroupBox"
        Me._openingSouthGroupBox.Size = New System.Drawing.Size(561, 276)
        Me._openingSouthGroupBox.TabIndex = 212
        Me._openingSouthGroupBox.TabStop = False
        Me._openingSouthGroupBox.Text = "南の方位のサッシ・ドアセット (最低のもの)"
        '
        '_southOpeningCredentialTextBox
        '
        Me._southOpeningCredentialTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._southOpeningCredentialTextBox.Location = New System.Drawing.Point(262, 101)
        Me._southOpeningCredentialTextBox.MaxLength = 30
        Me._southOpeningCredentialTextBox.Name = "_southOpeningCredentialTextBox"
        Me._southOpeningCredentialTextBox.Size = New System.Drawing.Size(180, 19)
        Me._southOpeningCredentialTextBox.TabIndex = 216
        '
        '_southOpeningCredentialCheckBox
        '
        Me._southOpeningCredentialCheckBox.AutoSize = True
        Me._southOpeningCredentialCheckBox.Location = New System.Drawing.Point(17, 103)
        Me._southOpeningCredentialCheckBox.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._southOpeningCredentialCheckBox.Name = "_southOpeningCredentialCheckBox"
        Me._southOpeningCredentialCheckBox.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._southOpeningCredentialCheckBox.Size = New System.Drawing.Size(157, 16)
        Me._southOpeningCredentialCheckBox.TabIndex = 214
        Me._southOpeningCredentialCheckBox.Text = "認定書等(品確法)の活用"
        Me._southOpeningCredentialCheckBox.UseVisualStyleBackColor = True
        '
        '_southJISGroupBox
        '
        Me._southJISGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._southJISGroupBox.Controls.Add(Me._southJISCheckBox1)
        Me._southJISGroupBox.Controls.Add(Me._southJISCheckBox2)
        Me._southJISGroupBox.Location = New System.Drawing.Point(11, 201)
        Me._southJISGroupBox.Margin = New System.Windows.Forms.Padding(8, 5, 8, 8)
        Me._southJISGroupBox.Name = "_southJISGroupBox"
        Me._southJISGroupBox.Size = New System.Drawing.Size(539, 64)
        Me._southJISGroupBox.TabIndex = 190
        Me._southJISGroupBox.TabStop = False
        Me._southJISGroupBox.Text = "JISの遮音等級表示品"
        '
        '_southJISCheckBox1
        '
        Me._southJISCheckBox1.AutoSize = True
        Me._southJISCheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._southJISCheckBox1.Name = "_southJISCheckBox1"
        Me._southJISCheckBox1.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._southJISCheckBox1.Size = New System.Drawing.Size(74, 16)
        Me._southJISCheckBox1.TabIndex = 4
        Me._southJISCheckBox1.Text = "T-2以上"
        Me._southJISCheckBox1.UseVisualStyleBackColor = True
        '
        '_southJISCheckBox2
        '
        Me._southJISCheckBox2.AutoSize = True
        Me._southJISCheckBox2.Location = New System.Drawing.Point(6, 40)
        Me._southJISCheckBox2.Name = "_southJISCheckBox2"
        Me._southJISCheckBox2.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._southJISCheckBox2.Size = New System.Drawing.Size(74, 16)
        Me._southJISCheckBox2.TabIndex = 4
        Me._southJISCheckBox2.Text = "T-1以上"
        Me._southJISCheckBox2.UseVisualStyleBackColor = True
        '
        '_southOpeningCredentialLabel
        '
        Me._southOpeningCredentialLabel.AutoSize = True
        Me._southOpeningCredentialLabel.Location = New System.Drawing.Point(197, 104)
        Me._southOpeningCredentialLabel.Margin = New System.Windows.Forms.Padding(20, 0, 3, 0)
        Me._southOpeningCredentialLabel.Name = "_southOpeningCredentialLabel"
        Me._southOpeningCredentialLabel.Size = New System.Drawing.Size(59, 12)
        Me._southOpeningCredentialLabel.TabIndex = 215
        Me._southOpeningCredentialLabel.Text = "認定番号："
        '
        '_southRankGroupCheckBox
        '
        Me._southRankGroupCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._southRankGroupCheckBox.AutoHeight = True
        Me._southRankGroupCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._southRankGroupCheckBox.Exclusive = True
        Me._southRankGroupCheckBox.FixedColumnPitch = False
        Me._southRankGroupCheckBox.GroupBoxText = "等級"
        Me._southRankGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.PriorityRow
        Me._southRankGroupCheckBox.ItemHeight = 17
        Me._southRankGroupCheckBox.ItemSpace = 5
        Me._southRankGroupCheckBox.ItemVerticalSpace = 5
        Me._southRankGroupCheckBox.Location = New System.Drawing.Point(11, 42)
        Me._southRankGroupCheckBox.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._southRankGroupCheckBox.MaxColumns = 1
        Me._southRankGroupCheckBox.MaximumColumnSpan = 0
        Me._southRankGroupCheckBox.MaxRows = 1
        Me._southRankGroupCheckBox.Name = "_southRankGroupCheckBox"
        Me._southRankGroupCheckBox.NonItemText = "選択可能な項目がありません"
        Me._southRankGroupCheckBox.ShowGroupBox = True
        Me._southRankGroupCheckBox.Size = New System.Drawing.Size(539, 53)
        Me._southRankGroupCheckBox.TabIndex = 56
        Me._southRankGroupCheckBox.Updatable = True
        '
        '_southA4706GroupBox
        '
        Me._southA4706GroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._southA4706GroupBox.Controls.Add(Me._southA4706CheckBox1)
        Me._southA4706GroupBox.Controls.Add(Me._southA4706CheckBox2)
        Me._southA4706GroupBox.Location = New System.Drawing.Point(11, 129)
        Me._southA4706GroupBox.Margin = New System.Windows.Forms.Padding(8, 5, 8, 3)
        Me._southA4706GroupBox.Name = "_southA4706GroupBox"
        Me._southA4706GroupBox.Size = New System.Drawing.Size(539, 64)
        Me._southA4706GroupBox.TabIndex = 190
        Me._southA4706GroupBox.TabStop = False
        Me._southA4706GroupBox.Text = "JIS-A4706(A4702)の試験方法による透過損失の平均値"
        '
        '_southA4706CheckBox1
        '
        Me._southA4706CheckBox1.AutoSize = True
        Me._southA4706CheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._southA4706CheckBox1.Name = "_southA4706CheckBox1"
        Me._southA4706CheckBox1.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._southA4706CheckBox1.Size = New System.Drawing.Size(81, 16)
        Me._southA4706CheckBox1.TabIndex = 4
        Me._southA4706CheckBox1.Text = "25dB以上"
        Me._southA4706CheckBox1.UseVisualStyleBackColor = True
        '
        '_southA4706CheckBox2
        '
        Me._southA4706CheckBox2.AutoSize = True
        Me._southA4706CheckBox2.Location = New System.Drawing.Point(6, 40)
        Me._southA4706CheckBox2.Name = "_southA4706CheckBox2"
        Me._southA4706CheckBox2.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._southA4706CheckBox2.Size = New System.Drawing.Size(81, 16)
        Me._southA4706CheckBox2.TabIndex = 4
        Me._southA4706CheckBox2.Text = "20dB以上"
        Me._southA4706CheckBox2.UseVisualStyleBackColor = True
        '
        '_southNotApplicableCheckBox
        '
        Me._southNotApplicableCheckBox.AutoSize = True
        Me._southNotApplicableCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._southNotApplicableCheckBox.Location = New System.Drawing.Point(11, 18)
        Me._southNotApplicableCheckBox.Margin = New System.Windows.Forms.Padding(8, 3, 13, 3)
        Me._southNotApplicableCheckBox.Name = "_southNotApplicableCheckBox"
        Me._southNotApplicableCheckBox.Size = New System.Drawing.Size(67, 16)
        Me._southNotApplicableCheckBox.TabIndex = 189
        Me._southNotApplicableCheckBox.Text = "該当なし"
        Me._southNotApplicableCheckBox.UseVisualStyleBackColor = False
        '
        '_openingEastGroupBox
        '
        Me._openingEastGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._openingEastGroupBox.Controls.Add(Me._eastOpeningCredentialTextBox)
        Me._openingEastGroupBox.Controls.Add(Me._eastOpeningCredentialCheckBox)
        Me._openingEastGroupBox.Controls.Add(Me._eastOpeningCredentialLabel)
        Me._openingEastGroupBox.Controls.Add(Me._eastJISGroupBox)
        Me._openingEastGroupBox.Controls.Add(Me._eastRankGroupCheckBox)
        Me._openingEastGroupBox.Controls.Add(Me._eastA4706GroupBox)
        Me._openingEastGroupBox.Controls.Add(Me._eastNotApplicableCheckBox)
        Me._openingEastGroupBox.Location = New System.Drawing.Point(26, 320)
        Me._openingEastGroupBox.Margin = New System.Windows.Forms.Padding(26, 5, 3, 3)
        Me._openingEastGroupBox.Name = "_openingEastGroupBox"
        Me._openingEastGroupBox.Size = New System.Drawing.Size(561, 276)
        Me._openingEastGroupBox.TabIndex = 212
        Me._openingEastGroupBox.TabStop = False
        Me._openingEastGroupBox.Text = "東の方位のサッシ・ドアセット (最低のもの)"
        '
        '_eastOpeningCredentialTextBox
        '
        Me._eastOpeningCredentialTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._eastOpeningCredentialTextBox.Location = New System.Drawing.Point(262, 101)
        Me._eastOpeningCredentialTextBox.MaxLength = 30
        Me._eastOpeningCredentialTextBox.Name = "_eastOpeningCredentialTextBox"
        Me._eastOpeningCredentialTextBox.Size = New System.Drawing.Size(180, 19)
        Me._eastOpeningCredentialTextBox.TabIndex = 216
        '
        '_eastOpeningCredentialCheckBox
        '
        Me._eastOpeningCredentialCheckBox.AutoSize = True
        Me._eastOpeningCredentialCheckBox.Location = New System.Drawing.Point(17, 103)
        Me._eastOpeningCredentialCheckBox.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._eastOpeningCredentialCheckBox.Name = "_eastOpeningCredentialCheckBox"
        Me._eastOpeningCredentialCheckBox.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._eastOpeningCredentialCheckBox.Size = New System.Drawing.Size(157, 16)
        Me._eastOpeningCredentialCheckBox.TabIndex = 213
        Me._eastOpeningCredentialCheckBox.Text = "認定書等(品確法)の活用"
        Me._eastOpeningCredentialCheckBox.UseVisualStyleBackColor = True
        '
        '_eastOpeningCredentialLabel
        '
        Me._eastOpeningCredentialLabel.AutoSize = True
        Me._eastOpeningCredentialLabel.Location = New System.Drawing.Point(197, 104)
        Me._eastOpeningCredentialLabel.Margin = New System.Windows.Forms.Padding(20, 0, 3, 0)
        Me._eastOpeningCredentialLabel.Name = "_eastOpeningCredentialLabel"
        Me._eastOpeningCredentialLabel.Size = New System.Drawing.Size(59, 12)
        Me._eastOpeningCredentialLabel.TabIndex = 215
        Me._eastOpeningCredentialLabel.Text = "認定番号："
        '
        '_eastJISGroupBox
        '
        Me._eastJISGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._eastJISGroupBox.Controls.Add(Me._eastJISCheckBox1)
        Me._eastJISGroupBox.Controls.Add(Me._eastJISCheckBox2)
        Me._eastJISGroupBox.Location = New System.Drawing.Point(11, 201)
        Me._eastJISGroupBox.Margin = New System.Windows.Forms.Padding(8, 5, 8, 8)
        Me._eastJISGroupBox.Name = "_eastJISGroupBox"
        Me._eastJISGroupBox.Size = New System.Drawing.Size(539, 64)
        Me._eastJISGroupBox.TabIndex = 190
        Me._eastJISGroupBox.TabStop = False
        Me._eastJISGroupBox.Text = "JISの遮音等級表示品"
        '
        '_eastJISCheckBox1
        '
        Me._eastJISCheckBox1.AutoSize = True
        Me._eastJISCheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._eastJISCheckBox1.Name = "_eastJISCheckBox1"
        Me._eastJISCheckBox1.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._eastJISCheckBox1.Size = New System.Drawing.Size(74, 16)
        Me._eastJISCheckBox1.TabIndex = 4
        Me._eastJISCheckBox1.Text = "T-2以上"
        Me._eastJISCheckBox1.UseVisualStyleBackColor = True
        '
        '_eastJISCheckBox2
        '
        Me._eastJISCheckBox2.AutoSize = True
        Me._eastJISCheckBox2.Location = New System.Drawing.Point(6, 40)
        Me._eastJISCheckBox2.Name = "_eastJISCheckBox2"
        Me._eastJISCheckBox2.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._eastJISCheckBox2.Size = New System.Drawing.Size(74, 16)
        Me._eastJISCheckBox2.TabIndex = 4
        Me._eastJISCheckBox2.Text = "T-1以上"
        Me._eastJISCheckBox2.UseVisualStyleBackColor = True
        '
        '_eastRankGroupCheckBox
        '
        Me._eastRankGroupCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._eastRankGroupCheckBox.AutoHeight = True
        Me._eastRankGroupCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._eastRankGroupCheckBox.Exclusive = True
        Me._eastRankGroupCheckBox.FixedColumnPitch = False
        Me._eastRankGroupCheckBox.GroupBoxText = "等級"
        Me._eastRankGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.PriorityRow
        Me._eastRankGroupCheckBox.ItemHeight = 17
        Me._eastRankGroupCheckBox.ItemSpace = 5
        Me._eastRankGroupCheckBox.ItemVerticalSpace = 5
        Me._eastRankGroupCheckBox.Location = New System.Drawing.Point(11, 42)
        Me._eastRankGroupCheckBox.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._eastRankGroupCheckBox.MaxColumns = 1
        Me._eastRankGroupCheckBox.MaximumColumnSpan = 0
        Me._eastRankGroupCheckBox.MaxRows = 1
        Me._eastRankGroupCheckBox.Name = "_eastRankGroupCheckBox"
        Me._eastRankGroupCheckBox.NonItemText = "選択可能な項目がありません"
        Me._eastRankGroupCheckBox.ShowGroupBox = True
        Me._eastRankGroupCheckBox.Size = New System.Drawing.Size(539, 53)
        Me._eastRankGroupCheckBox.TabIndex = 56
        Me._eastRankGroupCheckBox.Updatable = True
        '
        '_eastA4706GroupBox
        '
        Me._eastA4706GroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._eastA4706GroupBox.Controls.Add(Me._eastA4706CheckBox1)
        Me._eastA4706GroupBox.Controls.Add(Me._eastA4706CheckBox2)
        Me._eastA4706GroupBox.Location = New System.Drawing.Point(11, 129)
        Me._eastA4706GroupBox.Margin = New System.Windows.Forms.Padding(8, 5, 8, 3)
        Me._eastA4706GroupBox.Name = "_eastA4706GroupBox"
        Me._eastA4706GroupBox.Size = New System.Drawing.Size(539, 64)
        Me._eastA4706GroupBox.TabIndex = 190
        Me._eastA4706GroupBox.TabStop = False
        Me._eastA4706GroupBox.Text = "JIS-A4706(A4702)の試験方法による透過損失の平均値"
        '
        '_eastA4706CheckBox1
        '
        Me._eastA4706CheckBox1.AutoSize = True
        Me._eastA4706CheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._eastA4706CheckBox1.Name = "_eastA4706CheckBox1"
        Me._eastA4706CheckBox1.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._eastA4706CheckBox1.Size = New System.Drawing.Size(81, 16)
        Me._eastA4706CheckBox1.TabIndex = 4
        Me._eastA4706CheckBox1.Text = "25dB以上"
        Me._eastA4706CheckBox1.UseVisualStyleBackColor = True
        '
        '_eastA4706CheckBox2
        '
        Me._eastA4706CheckBox2.AutoSize = True
        Me._eastA4706CheckBox2.Location = New System.Drawing.Point(6, 40)
        Me._eastA4706CheckBox2.Name = "_eastA4706CheckBox2"
        Me._eastA4706CheckBox2.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._eastA4706CheckBox2.Size = New System.Drawing.Size(81, 16)
        Me._eastA4706CheckBox2.TabIndex = 4
        Me._eastA4706CheckBox2.Text = "20dB以上"
        Me._eastA4706CheckBox2.UseVisualStyleBackColor = True
        '
        '_eastNotApplicableCheckBox
        '
        Me._eastNotApplicableCheckBox.AutoSize = True
        Me._eastNotApplicableCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._eastNotApplicableCheckBox.Location = New System.Drawing.Point(11, 18)
        Me._eastNotApplicableCheckBox.Margin = New System.Windows.Forms.Padding(8, 3, 13, 3)
        Me._eastNotApplicableCheckBox.Name = "_eastNotApplicableCheckBox"
        Me._eastNotApplicableCheckBox.Size = New System.Drawing.Size(67, 16)
        Me._eastNotApplicableCheckBox.TabIndex = 189
        Me._eastNotApplicableCheckBox.Text = "該当なし"
        Me._eastNotApplicableCheckBox.UseVisualStyleBackColor = False
        '
        '_openingNorthGroupBox
        '
        Me._openingNorthGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._openingNorthGroupBox.Controls.Add(Me._northOpeningCredentialTextBox)
        Me._openingNorthGroupBox.Controls.Add(Me._northOpeningCredentialLabel)
        Me._openingNorthGroupBox.Controls.Add(Me._northOpeningCredentialCheckBox)
        Me._openingNorthGroupBox.Controls.Add(Me._northJISGroupBox)
        Me._openingNorthGroupBox.Controls.Add(Me._northRankGroupCheckBox)
        Me._openingNorthGroupBox.Controls.Add(Me._northA4706GroupBox)
        Me._openingNorthGroupBox.Controls.Add(Me._northNotApplicableCheckBox)
        Me._openingNorthGroupBox.Location = New System.Drawing.Point(26, 36)
        Me._openingNorthGroupBox.Margin = New System.Windows.Forms.Padding(26, 8, 3, 3)
        Me._openingNorthGroupBox.Name = "_openingNorthGroupBox"
        Me._openingNorthGroupBox.Size = New System.Drawing.Size(561, 276)
        Me._openingNorthGroupBox.TabIndex = 212
        Me._openingNorthGroupBox.TabStop = False
        Me._openingNorthGroupBox.Text = "北の方位のサッシ・ドアセット (最低のもの)"
        '
        '_northOpeningCredentialTextBox
        '
        Me._northOpeningCredentialTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._northOpeningCredentialTextBox.Location = New System.Drawing.Point(262, 101)
        Me._northOpeningCredentialTextBox.MaxLength = 30
        Me._northOpeningCredentialTextBox.Name = "_northOpeningCredentialTextBox"
        Me._northOpeningCredentialTextBox.Size = New System.Drawing.Size(180, 19)
        Me._northOpeningCredentialTextBox.TabIndex = 216
        '
        '_northOpeningCredentialLabel
        '
        Me._northOpeningCredentialLabel.AutoSize = True
        Me._northOpeningCredentialLabel.Location = New System.Drawing.Point(197, 104)
        Me._northOpeningCredentialLabel.Margin = New System.Windows.Forms.Padding(20, 0, 3, 0)
        Me._northOpeningCredentialLabel.Name = "_northOpeningCredentialLabel"
        Me._northOpeningCredentialLabel.Size = New System.Drawing.Size(59, 12)
        Me._northOpeningCredentialLabel.TabIndex = 215
        Me._northOpeningCredentialLabel.Text = "認定番号："
        '
        '_northOpeningCredentialCheckBox
        '
        Me._northOpeningCredentialCheckBox.AutoSize = True
        Me._northOpeningCredentialCheckBox.Location = New System.Drawing.Point(17, 103)
        Me._northOpeningCredentialCheckBox.Margin = New System.Windows.Forms.Padding(13, 3, 3, 3)
        Me._northOpeningCredentialCheckBox.Name = "_northOpeningCredentialCheckBox"
        Me._northOpeningCredentialCheckBox.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._northOpeningCredentialCheckBox.Size = New System.Drawing.Size(157, 16)
        Me._northOpeningCredentialCheckBox.TabIndex = 214
        Me._northOpeningCredentialCheckBox.Text = "認定書等(品確法)の活用"
        Me._northOpeningCredentialCheckBox.UseVisualStyleBackColor = True
        '
        '_northJISGroupBox
        '
        Me._northJISGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._northJISGroupBox.Controls.Add(Me._northJISCheckBox1)
        Me._northJISGroupBox.Controls.Add(Me._northJISCheckBox2)
        Me._northJISGroupBox.Location = New System.Drawing.Point(11, 201)
        Me._northJISGroupBox.Margin = New System.Windows.Forms.Padding(8, 5, 8, 8)
        Me._northJISGroupBox.Name = "_northJISGroupBox"
        Me._northJISGroupBox.Size = New System.Drawing.Size(539, 64)
        Me._northJISGroupBox.TabIndex = 190
        Me._northJISGroupBox.TabStop = False
        Me._northJISGroupBox.Text = "JISの遮音等級表示品"
        '
        '_northJISCheckBox1
        '
        Me._northJISCheckBox1.AutoSize = True
        Me._northJISCheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._northJISCheckBox1.Name = "_northJISCheckBox1"
        Me._northJISCheckBox1.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._northJISCheckBox1.Size = New System.Drawing.Size(74, 16)
        Me._northJISCheckBox1.TabIndex = 4
        Me._northJISCheckBox1.Text = "T-2以上"
        Me._northJISCheckBox1.UseVisualStyleBackColor = True
        '
        '_northJISCheckBox2
        '
        Me._northJISCheckBox2.AutoSize = True
        Me._northJISCheckBox2.Location = New System.Drawing.Point(6, 40)
        Me._northJISCheckBox2.Name = "_northJISCheckBox2"
        Me._northJISCheckBox2.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._northJISCheckBox2.Size = New System.Drawing.Size(74, 16)
        Me._northJISCheckBox2.TabIndex = 4
        Me._northJISCheckBox2.Text = "T-1以上"
        Me._northJISCheckBox2.UseVisualStyleBackColor = True
        '
        '_northRankGroupCheckBox
        '
        Me._northRankGroupCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._northRankGroupCheckBox.AutoHeight = True
        Me._northRankGroupCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._northRankGroupCheckBox.Exclusive = True
        Me._northRankGroupCheckBox.FixedColumnPitch = False
        Me._northRankGroupCheckBox.GroupBoxText = "等級"
        Me._northRankGroupCheckBox.GroupCheckBoxRowColumnPriorityKey = Belsara.UserControlObjects.GroupCheckBox.GroupCheckBoxRowColumnPriorityKeys.PriorityRow
        Me._northRankGroupCheckBox.ItemHeight = 17
        Me._northRankGroupCheckBox.ItemSpace = 5
        Me._northRankGroupCheckBox.ItemVerticalSpace = 5
        Me._northRankGroupCheckBox.Location = New System.Drawing.Point(11, 42)
        Me._northRankGroupCheckBox.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._northRankGroupCheckBox.MaxColumns = 1
        Me._northRankGroupCheckBox.MaximumColumnSpan = 0
        Me._northRankGroupCheckBox.MaxRows = 1
        Me._northRankGroupCheckBox.Name = "_northRankGroupCheckBox"
        Me._northRankGroupCheckBox.NonItemText = "選択可能な項目がありません"
        Me._northRankGroupCheckBox.ShowGroupBox = True
        Me._northRankGroupCheckBox.Size = New System.Drawing.Size(539, 53)
        Me._northRankGroupCheckBox.TabIndex = 56
        Me._northRankGroupCheckBox.Updatable = True
        '
        '_northA4706GroupBox
        '
        Me._northA4706GroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._northA4706GroupBox.Controls.Add(Me._northA4706CheckBox1)
        Me._northA4706GroupBox.Controls.Add(Me._northA4706CheckBox2)
        Me._northA4706GroupBox.Location = New System.Drawing.Point(11, 129)
        Me._northA4706GroupBox.Margin = New System.Windows.Forms.Padding(8, 5, 8, 3)
        Me._northA4706GroupBox.Name = "_northA4706GroupBox"
        Me._northA4706GroupBox.Size = New System.Drawing.Size(539, 64)
        Me._northA4706GroupBox.TabIndex = 190
        Me._northA4706GroupBox.TabStop = False
        Me._northA4706GroupBox.Text = "JIS-A4706(A4702)の試験方法による透過損失の平均値"
        '
        '_northA4706CheckBox1
        '
        Me._northA4706CheckBox1.AutoSize = True
        Me._northA4706CheckBox1.Location = New System.Drawing.Point(6, 18)
        Me._northA4706CheckBox1.Name = "_northA4706CheckBox1"
        Me._northA4706CheckBox1.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._northA4706CheckBox1.Size = New System.Drawing.Size(81, 16)
        Me._northA4706CheckBox1.TabIndex = 4
        Me._northA4706CheckBox1.Text = "25dB以上"
        Me._northA4706CheckBox1.UseVisualStyleBackColor = True
        '
        '_northA4706CheckBox2
        '
        Me._northA4706CheckBox2.AutoSize = True
        Me._northA4706CheckBox2.Location = New System.Drawing.Point(6, 40)
        Me._northA4706CheckBox2.Name = "_northA4706CheckBox2"
        Me._northA4706CheckBox2.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me._northA4706CheckBox2.Size = New System.Drawing.Size(81, 16)
        Me._northA4706CheckBox2.TabIndex = 4
        Me._northA4706CheckBox2.Text = "20dB以上"
        Me._northA4706CheckBox2.UseVisualStyleBackColor = True
        '
        '_northNotApplicableCheckBox
        '
        Me._northNotApplicableCheckBox.AutoSize = True
        Me._northNotApplicableCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._northNotApplicableCheckBox.Location = New System.Drawing.Point(11, 18)
        Me._northNotApplicableCheckBox.Margin = New System.Windows.Forms.Padding(8, 3, 13, 3)
        Me._northNotApplicableCheckBox.Name = "_northNotApplicableCheckBox"
        Me._northNotApplicableCheckBox.Size = New System.Drawing.Size(67, 16)
        Me._northNotApplicableCheckBox.TabIndex = 189
        Me._northNotApplicableCheckBox.Text = "該当なし"
        Me._northNotApplicableCheckBox.UseVisualStyleBackColor = False
        '
        '_headerLabel2
        '
        Me._headerLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel2.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel2.Location = New System.Drawing.Point(13, 10)
        Me._headerLabel2.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel2.Name = "_headerLabel2"
        Me._headerLabel2.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel2.Size = New System.Drawing.Size(574, 18)
        Me._headerLabel2.TabIndex = 191
        Me._headerLabel2.Text = "居室の外壁開口部の遮音性能"
        '
        '_descriptionPanel
        '
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel3)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel2)
        Me._descriptionPanel.Controls.Add(Me.Label3)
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
        Me._descriptionLabel3.Location = New System.Drawing.Point(10, 193)
        Me._descriptionLabel3.Name = "_descriptionLabel3"
        Me._descriptionLabel3.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel3.TabIndex = 8
        Me._descriptionLabel3.Text = "3."
        '
        '_descriptionLabel2
        '
        Me._descriptionLabel2.AutoSize = True
        Me._descriptionLabel2.Location = New System.Drawing.Point(10, 168)
        Me._descriptionLabel2.Name = "_descriptionLabel2"
        Me._descriptionLabel2.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel2.TabIndex = 6
        Me._descriptionLabel2.Text = "2."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 143)
        Me.Label3.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "1."
        '
        '_descriptionLabel1
        '
        Me._descriptionLabel1.AutoSize = True
        Me._descriptionLabel1.Location = New System.Drawing.Point(10, 125)
        Me._descriptionLabel1.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._descriptionLabel1.Name = "_descriptionLabel1"
        Me._descriptionLabel1.Size = New System.Drawing.Size(94, 12)
        Me._descriptionLabel1.TabIndex = 3
        Me._descriptionLabel1.Text = "その他の記載図書"
        '
        '_descriptionTextBox3
        '
        Me._descriptionTextBox3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox3.Location = New System.Drawing.Point(26, 190)
        Me._descriptionTextBox3.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox3.Name = "_descriptionTextBox3"
        Me._descriptionTextBox3.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox3.TabIndex = 9
        '
        '_descriptionTextBox2
        '
        Me._descriptionTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox2.Location = New System.Drawing.Point(26, 165)
        Me._descriptionTextBox2.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox2.Name = "_descriptionTextBox2"
        Me._descriptionTextBox2.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox2.TabIndex = 7
        '
        '_descriptionTextBox1
        '
        Me._descriptionTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox1.Location = New System.Drawing.Point(26, 140)
        Me._descriptionTextBox1.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox1.Name = "_descriptionTextBox1"
        Me._descriptionTextBox1.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox1.TabIndex = 5
        '
        '_descriptionCheckBox4
        '
        Me._descriptionCheckBox4.AutoSize = True
        Me._descriptionCheckBox4.Location = New System.Drawing.Point(12, 100)
        Me._descriptionCheckBox4.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox4.Name = "_descriptionCheckBox4"
        Me._descriptionCheckBox4.Size = New System.Drawing.Size(84, 16)
        Me._descriptionCheckBox4.TabIndex = 2
        Me._descriptionCheckBox4.Text = "試験成績書"
        Me._descriptionCheckBox4.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox3
        '
        Me._descriptionCheckBox3.AutoSize = True
        Me._descriptionCheckBox3.Location = New System.Drawing.Point(12, 78)
        Me._descriptionCheckBox3.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox3.Name = "_descriptionCheckBox3"
        Me._descriptionCheckBox3.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox3.TabIndex = 2
        Me._descriptionCheckBox3.Text = "建具表"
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
        'UnitSoundOpening
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(823, 727)
        Me.Controls.Add(Me._descriptionPanel)
        Me.Controls.Add(Me._workAreaPanel)
        Me.Name = "UnitSoundOpening"
        Me.Text = "UnitSoundWallAndOpening"
        Me._workAreaPanel.ResumeLayout(False)
        Me._block8_4Panel.ResumeLayout(False)
        Me._openingWestGroupBox.ResumeLayout(False)
        Me._openingWestGroupBox.PerformLayout()
        Me._westJISGroupBox.ResumeLayout(False)
        Me._westJISGroupBox.PerformLayout()
        Me._westA4706GroupBox.ResumeLayout(False)
        Me._westA4706GroupBox.PerformLayout()
        Me._openingSouthGroupBox.ResumeLayout(False)
        Me._openingSouthGroupBox.PerformLayout()
        Me._southJISGroupBox.ResumeLayout(False)
        Me._southJISGroupBox.PerformLayout()
        Me._southA4706GroupBox.ResumeLayout(False)
        Me._southA4706GroupBox.PerformLayout()
        Me._openingEastGroupBox.ResumeLayout(False)
        Me._openingEastGroupBox.PerformLayout()
        Me._eastJISGroupBox.ResumeLayout(False)
        Me._eastJISGroupBox.PerformLayout()
        Me._eastA4706GroupBox.ResumeLayout(False)
        Me._eastA4706GroupBox.PerformLayout()
        Me._openingNorthGroupBox.ResumeLayout(False)
        Me._openingNorthGroupBox.PerformLayout()
        Me._northJISGroupBox.ResumeLayout(False)
        Me._northJISGroupBox.PerformLayout()
        Me._northA4706GroupBox.ResumeLayout(False)
        Me._northA4706GroupBox.PerformLayout()
        Me._descriptionPanel.ResumeLayout(False)
        Me._descriptionPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
    Friend WithEvents _block8_4Panel As System.Windows.Forms.Panel
    Friend WithEvents _eastOpeningCredentialCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _openingNorthGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _northJISGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _northJISCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _northJISCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _northA4706GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _northA4706CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _northA4706CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _northNotApplicableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _openingSouthGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _southJISGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _southJISCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _southJISCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _southA4706GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _southA4706CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _southA4706CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _southNotApplicableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _openingWestGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _westJISGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _westJISCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _westJISCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _westA4706GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _westA4706CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _westA4706CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _westNotApplicableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _openingEastGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _eastJISGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _eastJISCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _eastJISCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _eastA4706GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _eastA4706CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _eastA4706CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _eastNotApplicableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel2 As System.Windows.Forms.Label
    Friend WithEvents _eastRankGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox
    Friend WithEvents _westRankGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox
    Friend WithEvents _northRankGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox
    Friend WithEvents _southRankGroupCheckBox As Belsara.UserControlObjects.GroupCheckBox
    Friend WithEvents _westOpeningCredentialCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _northOpeningCredentialCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _southOpeningCredentialCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionPanel As System.Windows.Forms.Panel
    Friend WithEvents _descriptionLabel3 As System.Windows.Forms.Label
    Friend WithEvents _descriptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents _descriptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents _westOpeningCredentialTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _westOpeningCredentialLabel As System.Windows.Forms.Label
    Friend WithEvents _southOpeningCredentialTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _southOpeningCredentialLabel As System.Windows.Forms.Label
    Friend WithEvents _eastOpeningCredentialTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _eastOpeningCredentialLabel As System.Windows.Forms.Label
    Friend WithEvents _northOpeningCredentialTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _northOpeningCredentialLabel As System.Windows.Forms.Label
    Friend WithEvents _descriptionCheckBox4 As System.Windows.Forms.CheckBox
End Class
End Namespace
