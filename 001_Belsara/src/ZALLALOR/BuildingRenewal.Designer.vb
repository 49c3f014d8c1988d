Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BuildingRenewal
    Inherits BuildingWorkPageFormBase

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
        Me._blockRenewalPanel = New System.Windows.Forms.Panel
        Me._headerLabel6 = New System.Windows.Forms.Label
        Me._renewalGroupBox = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me._blockConstructionPanel = New System.Windows.Forms.Panel
        Me._constructionGroupBox = New System.Windows.Forms.GroupBox
        Me._multiSelectableLabel2 = New System.Windows.Forms.Label
        Me._constructionCheckBox3 = New System.Windows.Forms.CheckBox
        Me._constructionCheckBox1 = New System.Windows.Forms.CheckBox
        Me._constructionCheckBox2 = New System.Windows.Forms.CheckBox
        Me._pipeRank3CheckBox1 = New System.Windows.Forms.CheckBox
        Me._blockIncreasePanel = New System.Windows.Forms.Panel
        Me._pipeRank3CheckBox2 = New System.Windows.Forms.CheckBox
        Me._increaseGroupBox = New System.Windows.Forms.GroupBox
        Me._multiSelectableLabel3 = New System.Windows.Forms.Label
        Me._increaseCheckBox3 = New System.Windows.Forms.CheckBox
        Me._increaseCheckBox2 = New System.Windows.Forms.CheckBox
        Me._increaseCheckBox1 = New System.Windows.Forms.CheckBox
        Me._rankGroupBox = New System.Windows.Forms.GroupBox
        Me._rankCheckBox3 = New System.Windows.Forms.CheckBox
        Me._rankCheckBox2 = New System.Windows.Forms.CheckBox
        Me._rankCheckBox1 = New System.Windows.Forms.CheckBox
        Me._displayItemHeaderLabel1 = New System.Windows.Forms.Label
        Me._notApplicableCheckBox = New System.Windows.Forms.CheckBox
        Me._blockPipePanel = New System.Windows.Forms.Panel
        Me._sidePipeCheckBox2 = New System.Windows.Forms.CheckBox
        Me._sidePipeCheckBox1 = New System.Windows.Forms.CheckBox
        Me._headerLabel5 = New System.Windows.Forms.Label
        Me._headerLabel4 = New System.Windows.Forms.Label
        Me._headerLabel2 = New System.Windows.Forms.Label
        Me._headerLabel1 = New System.Windows.Forms.Label
        Me._drainPipePositionCheckBox = New System.Windows.Forms.CheckBox
        Me._drainPipeCheckBox1 = New System.Windows.Forms.CheckBox
        Me._drainPipeCheckBox2 = New System.Windows.Forms.CheckBox
        Me._blockPipePositionPanel = New System.Windows.Forms.Panel
        Me._headerLabel3 = New System.Windows.Forms.Label
        Me._standPipeGroupBox = New System.Windows.Forms.GroupBox
        Me._multiSelectableLabel4 = New System.Windows.Forms.Label
        Me._standCheckBox5 = New System.Windows.Forms.CheckBox
        Me._standCheckBox4 = New System.Windows.Forms.CheckBox
        Me._standCheckBox3 = New System.Windows.Forms.CheckBox
        Me._standCheckBox2 = New System.Windows.Forms.CheckBox
        Me._standCheckBox1 = New System.Windows.Forms.CheckBox
        Me._descriptionPanel = New System.Windows.Forms.Panel
        Me._descriptionCheckBox1 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox4 = New System.Windows.Forms.CheckBox
        Me._descriptionCheckBox5 = New System.Windows.Forms.CheckBox
        Me._descriptionHeaderLabel = New System.Windows.Forms.Label
        Me._descriptionCheckBox2 = New System.Windows.Forms.CheckBox
        Me._descriptionLabel1 = New System.Windows.Forms.Label
        Me._descriptionLabel3 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me._descriptionCheckBox3 = New System.Windows.Forms.CheckBox
        Me._descriptionTextBox3 = New System.Windows.Forms.TextBox
        Me._descriptionCheckBox6 = New System.Windows.Forms.CheckBox
        Me._descriptionTextBox2 = New System.Windows.Forms.TextBox
        Me._descriptionTextBox1 = New System.Windows.Forms.TextBox
        Me._descriptionLabel2 = New System.Windows.Forms.Label
        Me._workAreaPanel.SuspendLayout()
        Me._blockRenewalPanel.SuspendLayout()
        Me._renewalGroupBox.SuspendLayout()
        Me._blockConstructionPanel.SuspendLayout()
        Me._constructionGroupBox.SuspendLayout()
        Me._blockIncreasePanel.SuspendLayout()
        Me._increaseGroupBox.SuspendLayout()
        Me._rankGroupBox.SuspendLayout()
        Me._blockPipePanel.SuspendLayout()
        Me._blockPipePositionPanel.SuspendLayout()
        Me._standPipeGroupBox.SuspendLayout()
        Me._descriptionPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.AutoScroll = True
        Me._workAreaPanel.Controls.Add(Me._blockRenewalPanel)
        Me._workAreaPanel.Controls.Add(Me._rankGroupBox)
        Me._workAreaPanel.Controls.Add(Me._displayItemHeaderLabel1)
        Me._workAreaPanel.Controls.Add(Me._notApplicableCheckBox)
        Me._workAreaPanel.Controls.Add(Me._blockPipePanel)
        Me._workAreaPanel.Controls.Add(Me._blockPipePositionPanel)
        Me._workAreaPanel.Location = New System.Drawing.Point(7, 7)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(640, 854)
        Me._workAreaPanel.TabIndex = 184
        '
        '_blockRenewalPanel
        '
        Me._blockRenewalPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockRenewalPanel.Controls.Add(Me._headerLabel6)
        Me._blockRenewalPanel.Controls.Add(Me._renewalGroupBox)
        Me._blockRenewalPanel.Location = New System.Drawing.Point(0, 379)
        Me._blockRenewalPanel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._blockRenewalPanel.Name = "_blockRenewalPanel"
        Me._blockRenewalPanel.Size = New System.Drawing.Size(640, 294)
        Me._blockRenewalPanel.TabIndex = 265
        '
        '_headerLabel6
        '
        Me._headerLabel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel6.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel6.Location = New System.Drawing.Point(13, 0)
        Me._headerLabel6.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me._headerLabel6.Name = "_headerLabel6"
        Me._headerLabel6.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel6.Size = New System.Drawing.Size(616, 18)
        Me._headerLabel6.TabIndex = 223
        Me._headerLabel6.Text = "更新のための措置"
        '
        '_renewalGroupBox
        '
        Me._renewalGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._renewalGroupBox.Controls.Add(Me.Label1)
        Me._renewalGroupBox.Controls.Add(Me._blockConstructionPanel)
        Me._renewalGroupBox.Controls.Add(Me._blockIncreasePanel)
        Me._renewalGroupBox.Location = New System.Drawing.Point(26, 28)
        Me._renewalGroupBox.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me._renewalGroupBox.Name = "_renewalGroupBox"
        Me._renewalGroupBox.Size = New System.Drawing.Size(603, 264)
        Me._renewalGroupBox.TabIndex = 264
        Me._renewalGroupBox.TabStop = False
        Me._renewalGroupBox.Text = "更新措置"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Green
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(477, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(119, 16)
        Me.Label1.TabIndex = 211
        Me.Label1.Text = "いずれかに適合すること"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_blockConstructionPanel
        '
        Me._blockConstructionPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockConstructionPanel.Controls.Add(Me._constructionGroupBox)
        Me._blockConstructionPanel.Controls.Add(Me._pipeRank3CheckBox1)
        Me._blockConstructionPanel.Location = New System.Drawing.Point(3, 18)
        Me._blockConstructionPanel.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me._blockConstructionPanel.Name = "_blockConstructionPanel"
        Me._blockConstructionPanel.Size = New System.Drawing.Size(589, 114)
        Me._blockConstructionPanel.TabIndex = 186
        '
        '_constructionGroupBox
        '
        Me._constructionGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._constructionGroupBox.Controls.Add(Me._multiSelectableLabel2)
        Me._constructionGroupBox.Controls.Add(Me._constructionCheckBox3)
        Me._constructionGroupBox.Controls.Add(Me._constructionCheckBox1)
        Me._constructionGroupBox.Controls.Add(Me._constructionCheckBox2)
        Me._constructionGroupBox.Location = New System.Drawing.Point(13, 25)
        Me._constructionGroupBox.Margin = New System.Windows.Forms.Padding(13, 5, 0, 3)
        Me._constructionGroupBox.Name = "_constructionGroupBox"
        Me._constructionGroupBox.Size = New System.Drawing.Size(576, 88)
        Me._constructionGroupBox.TabIndex = 239
        Me._constructionGroupBox.TabStop = False
        Me._constructionGroupBox.Text = "切断工事等軽減措置"
        '
        '_multiSelectableLabel2
        '
        Me._multiSelectableLabel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._multiSelectableLabel2.BackColor = System.Drawing.Color.Green
        Me._multiSelectableLabel2.ForeColor = System.Drawing.Color.White
        Me._multiSelectableLabel2.Location = New System.Drawing.Point(429, 0)
        Me._multiSelectableLabel2.Margin = New System.Windows.Forms.Padding(3, 0, 8, 0)
        Me._multiSelectableLabel2.Name = "_multiSelectableLabel2"
        Me._multiSelectableLabel2.Size = New System.Drawing.Size(136, 16)
        Me._multiSelectableLabel2.TabIndex = 216
        Me._multiSelectableLabel2.Text = "全ての基準に適合すること"
        Me._multiSelectableLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_constructionCheckBox3
        '
        Me._constructionCheckBox3.AutoSize = True
        Me._constructionCheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me._constructionCheckBox3.Location = New System.Drawing.Point(21, 64)
        Me._constructionCheckBox3.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._constructionCheckBox3.Name = "_constructionCheckBox3"
        Me._constructionCheckBox3.Size = New System.Drawing.Size(347, 16)
        Me._constructionCheckBox3.TabIndex = 215
        Me._constructionCheckBox3.Text = "共用排水管の撤去、接続替えその他更新のための作業空間の確保"
        Me._constructionCheckBox3.UseVisualStyleBackColor = False
        '
        '_constructionCheckBox1
        '
        Me._constructionCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._constructionCheckBox1.AutoEllipsis = True
        Me._constructionCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._constructionCheckBox1.Location = New System.Drawing.Point(21, 20)
        Me._constructionCheckBox1.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._constructionCheckBox1.Name = "_constructionCheckBox1"
        Me._constructionCheckBox1.Size = New System.Drawing.Size(548, 16)
        Me._constructionCheckBox1.TabIndex = 211
        Me._constructionCheckBox1.Text = "共用排水管の切断工事の軽減する措置、かつ、コンクリート貫通部のはつり工事を軽減する措置"
        Me._constructionCheckBox1.UseVisualStyleBackColor = False
        '
        '_constructionCheckBox2
        '
        Me._constructionCheckBox2.AutoSize = True
        Me._constructionCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._constructionCheckBox2.Location = New System.Drawing.Point(21, 42)
        Me._constructionCheckBox2.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._constructionCheckBox2.Name = "_constructionCheckBox2"
        Me._constructionCheckBox2.Size = New System.Drawing.Size(253, 16)
        Me._constructionCheckBox2.TabIndex = 213
        Me._constructionCheckBox2.Text = "専用排水管の接続替えを容易に行うための措置"
        Me._constructionCheckBox2.UseVisualStyleBackColor = False
        '
        '_pipeRank3CheckBox1
        '
        Me._pipeRank3CheckBox1.AutoSize = True
        Me._pipeRank3CheckBox1.Location = New System.Drawing.Point(13, 1)
        Me._pipeRank3CheckBox1.Margin = New System.Windows.Forms.Padding(13, 1, 3, 3)
        Me._pipeRank3CheckBox1.Name = "_pipeRank3CheckBox1"
        Me._pipeRank3CheckBox1.Size = New System.Drawing.Size(132, 16)
        Me._pipeRank3CheckBox1.TabIndex = 241
        Me._pipeRank3CheckBox1.Text = "切断工事等軽減措置"
        Me._pipeRank3CheckBox1.UseVisualStyleBackColor = True
        '
        '_blockIncreasePanel
        '
        Me._blockIncreasePanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockIncreasePanel.Controls.Add(Me._pipeRank3CheckBox2)
        Me._blockIncreasePanel.Controls.Add(Me._increaseGroupBox)
        Me._blockIncreasePanel.Location = New System.Drawing.Point(3, 139)
        Me._blockIncreasePanel.Margin = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me._blockIncreasePanel.Name = "_blockIncreasePanel"
        Me._blockIncreasePanel.Size = New System.Drawing.Size(589, 114)
        Me._blockIncreasePanel.TabIndex = 185
        '
        '_pipeRank3CheckBox2
        '
        Me._pipeRank3CheckBox2.AutoSize = True
        Me._pipeRank3CheckBox2.Location = New System.Drawing.Point(13, 1)
        Me._pipeRank3CheckBox2.Margin = New System.Windows.Forms.Padding(13, 1, 3, 3)
        Me._pipeRank3CheckBox2.Name = "_pipeRank3CheckBox2"
        Me._pipeRank3CheckBox2.Size = New System.Drawing.Size(120, 16)
        Me._pipeRank3CheckBox2.TabIndex = 241
        Me._pipeRank3CheckBox2.Text = "増設更新対応措置"
        Me._pipeRank3CheckBox2.UseVisualStyleBackColor = True
        '
        '_increaseGroupBox
        '
        Me._increaseGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._increaseGroupBox.Controls.Add(Me._multiSelectableLabel3)
        Me._increaseGroupBox.Controls.Add(Me._increaseCheckBox3)
        Me._increaseGroupBox.Controls.Add(Me._increaseCheckBox2)
        Me._increaseGroupBox.Controls.Add(Me._increaseCheckBox1)
        Me._increaseGroupBox.Location = New System.Drawing.Point(13, 25)
        Me._increaseGroupBox.Margin = New System.Windows.Forms.Padding(13, 5, 0, 3)
        Me._increaseGroupBox.Name = "_increaseGroupBox"
        Me._increaseGroupBox.Size = New System.Drawing.Size(576, 88)
        Me._increaseGroupBox.TabIndex = 240
        Me._increaseGroupBox.TabStop = False
        Me._increaseGroupBox.Text = "増設更新対応措置"
        '
        '_multiSelectableLabel3
        '
        Me._multiSelectableLabel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._multiSelectableLabel3.BackColor = System.Drawing.Color.Green
        Me._multiSelectableLabel3.ForeColor = System.Drawing.Color.White
        Me._multiSelectableLabel3.Location = New System.Drawing.Point(429, 0)
        Me._multiSelectableLabel3.Name = "_multiSelectableLabel3"
        Me._multiSelectableLabel3.Size = New System.Drawing.Size(136, 16)
        Me._multiSelectableLabel3.TabIndex = 216
        Me._multiSelectableLabel3.Text = "全ての基準に適合すること"
        Me._multiSelectableLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_increaseCheckBox3
        '
        Me._increaseCheckBox3.AutoSize = True
        Me._increaseCheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me._increaseCheckBox3.Location = New System.Drawing.Point(21, 64)
        Me._increaseCheckBox3.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._increaseCheckBox3.Name = "_increaseCheckBox3"
        Me._increaseCheckBox3.Size = New System.Drawing.Size(347, 16)
        Me._increaseCheckBox3.TabIndex = 215
        Me._increaseCheckBox3.Text = "共用排水管の撤去、接続替えその他更新のための作業空間の確保"
        Me._increaseCheckBox3.UseVisualStyleBackColor = False
        '
        '_increaseCheckBox2
        '
        Me._increaseCheckBox2.AutoSize = True
        Me._increaseCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._increaseCheckBox2.Location = New System.Drawing.Point(21, 42)
        Me._increaseCheckBox2.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._increaseCheckBox2.Name = "_increaseCheckBox2"
        Me._increaseCheckBox2.Size = New System.Drawing.Size(253, 16)
        Me._increaseCheckBox2.TabIndex = 213
        Me._increaseCheckBox2.Text = "専用排水管の接続替えを容易に行うための措置"
        Me._increaseCheckBox2.UseVisualStyleBackColor = False
        '
        '_increaseCheckBox1
        '
        Me._increaseCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._increaseCheckBox1.Location = New System.Drawing.Point(21, 20)
        Me._increaseCheckBox1.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._increaseCheckBox1.Name = "_increaseCheckBox1"
        Me._increaseCheckBox1.Size = New System.Drawing.Size(403, 16)
        Me._increaseCheckBox1.TabIndex = 211
        Me._increaseCheckBox1.Text = "共用排水管の近傍に新たな共用排水管を設置できる空間、スリーブ等の設置"
        Me._increaseCheckBox1.UseVisualStyleBackColor = False
        '
        '_rankGroupBox
        '
        Me._rankGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._rankGroupBox.Controls.Add(Me._rankCheckBox3)
        Me._rankGroupBox.Controls.Add(Me._rankCheckBox2)
        Me._rankGroupBox.Controls.Add(Me._rankCheckBox1)
        Me._rankGroupBox.Location = New System.Drawing.Point(13, 57)
        Me._rankGroupBox.Margin = New System.Windows.Forms.Padding(13, 10, 10, 3)
        Me._rankGroupBox.Name = "_rankGroupBox"
        Me._rankGroupBox.Size = New System.Drawing.Size(616, 42)
        Me._rankGroupBox.TabIndex = 263
        Me._rankGroupBox.TabStop = False
        Me._rankGroupBox.Text = "等級"
        '
        '_rankCheckBox3
        '
        Me._rankCheckBox3.AutoSize = True
        Me._rankCheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me._rankCheckBox3.Location = New System.Drawing.Point(159, 18)
        Me._rankCheckBox3.Margin = New System.Windows.Forms.Padding(3, 13, 13, 3)
        Me._rankCheckBox3.Name = "_rankCheckBox3"
        Me._rankCheckBox3.Size = New System.Drawing.Size(56, 16)
        Me._rankCheckBox3.TabIndex = 116
        Me._rankCheckBox3.Tag = "1"
        Me._rankCheckBox3.Text = "等級１"
        Me._rankCheckBox3.UseVisualStyleBackColor = False
        '
        '_rankCheckBox2
        '
        Me._rankCheckBox2.AutoSize = True
        Me._rankCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._rankCheckBox2.Location = New System.Drawing.Point(87, 18)
        Me._rankCheckBox2.Margin = New System.Windows.Forms.Padding(3, 13, 13, 3)
        Me._rankCheckBox2.Name = "_rankCheckBox2"
        Me._rankCheckBox2.Size = New System.Drawing.Size(56, 16)
        Me._rankCheckBox2.TabIndex = 114
        Me._rankCheckBox2.Tag = "2"
        Me._rankCheckBox2.Text = "等級２"
        Me._rankCheckBox2.UseVisualStyleBackColor = False
        '
        '_rankCheckBox1
        '
        Me._rankCheckBox1.AutoSize = True
        Me._rankCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._rankCheckBox1.Location = New System.Drawing.Point(15, 18)
        Me._rankCheckBox1.Margin = New System.Windows.Forms.Padding(3, 13, 13, 3)
        Me._rankCheckBox1.Name = "_rankCheckBox1"
        Me._rankCheckBox1.Size = New System.Drawing.Size(56, 16)
        Me._rankCheckBox1.TabIndex = 113
        Me._rankCheckBox1.Tag = "3"
        Me._rankCheckBox1.Text = "等級３"
        Me._rankCheckBox1.UseVisualStyleBackColor = False
        '
        '_displayItemHeaderLabel1
        '
        Me._displayItemHeaderLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._displayItemHeaderLabel1.BackColor = System.Drawing.SystemColors.HotTrack
        Me._displayItemHeaderLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._displayItemHeaderLabel1.Location = New System.Drawing.Point(0, 0)
        Me._displayItemHeaderLabel1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._displayItemHeaderLabel1.Name = "_displayItemHeaderLabel1"
        Me._displayItemHeaderLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._displayItemHeaderLabel1.Size = New System.Drawing.Size(640, 18)
        Me._displayItemHeaderLabel1.TabIndex = 262
        Me._displayItemHeaderLabel1.Text = "4-3 更新対策 (共用排水管)"
        '
        '_notApplicableCheckBox
        '
        Me._notApplicableCheckBox.AutoSize = True
        Me._notApplicableCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._notApplicableCheckBox.Location = New System.Drawing.Point(13, 28)
        Me._notApplicableCheckBox.Margin = New System.Windows.Forms.Padding(13, 10, 13, 3)
        Me._notApplicableCheckBox.Name = "_notApplicableCheckBox"
        Me._notApplicableCheckBox.Size = New System.Drawing.Size(67, 16)
        Me._notApplicableCheckBox.TabIndex = 261
        Me._notApplicableCheckBox.Text = "該当なし"
        Me._notApplicableCheckBox.UseVisualStyleBackColor = False
        '
        '_blockPipePanel
        '
        Me._blockPipePanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockPipePanel.Controls.Add(Me._sidePipeCheckBox2)
        Me._blockPipePanel.Controls.Add(Me._sidePipeCheckBox1)
        Me._blockPipePanel.Controls.Add(Me._headerLabel5)
        Me._blockPipePanel.Controls.Add(Me._headerLabel4)
        Me._blockPipePanel.Controls.Add(Me._headerLabel2)
        Me._blockPipePanel.Controls.Add(Me._headerLabel1)
        Me._blockPipePanel.Controls.Add(Me._drainPipePositionCheckBox)
        Me._blockPipePanel.Controls.Add(Me._drainPipeCheckBox1)
        Me._blockPipePanel.Controls.Add(Me._drainPipeCheckBox2)
        Me._blockPipePanel.Location = New System.Drawing.Point(0, 111)
        Me._blockPipePanel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._blockPipePanel.Name = "_blockPipePanel"
        Me._blockPipePanel.Size = New System.Drawing.Size(640, 253)
        Me._blockPipePanel.TabIndex = 185
        '
        '_sidePipeCheckBox2
        '
        Me._sidePipeCheckBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._sidePipeCheckBox2.AutoEllipsis = True
        Me._sidePipeCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._sidePipeCheckBox2.Location = New System.Drawing.Point(26, 164)
        Me._sidePipeCheckBox2.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._sidePipeCheckBox2.Name = "_sidePipeCheckBox2"
        Me._sidePipeCheckBox2.Size = New System.Drawing.Size(603, 16)
        Me._sidePipeCheckBox2.TabIndex = 235
        Me._sidePipeCheckBox2.Text = "人通孔その他人が到達できる経路が設けられている（仕上材等の軽微な除去により到達可能なものを含む）"
        Me._sidePipeCheckBox2.UseVisualStyleBackColor = False
        '
        '_sidePipeCheckBox1
        '
        Me._sidePipeCheckBox1.AutoSize = True
        Me._sidePipeCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._sidePipeCheckBox1.Location = New System.Drawing.Point(26, 142)
        Me._sidePipeCheckBox1.Margin = New System.Windows.Forms.Padding(18, 10, 3, 3)
        Me._sidePipeCheckBox1.Name = "_sidePipeCheckBox1"
        Me._sidePipeCheckBox1.Size = New System.Drawing.Size(208, 16)
        Me._sidePipeCheckBox1.TabIndex = 234
        Me._sidePipeCheckBox1.Text = "排水横主管が共用部に設けられている"
        Me._sidePipeCheckBox1.UseVisualStyleBackColor = False
        '
        '_headerLabel5
        '
        Me._headerLabel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel5.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel5.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel5.Location = New System.Drawing.Point(13, 193)
        Me._headerLabel5.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel5.Name = "_headerLabel5"
        Me._headerLabel5.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel5.Size = New System.Drawing.Size(616, 18)
        Me._headerLabel5.TabIndex = 223
        Me._headerLabel5.Text = "排水管の設置位置"
        '
        '_headerLabel4
        '
        Me._headerLabel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel4.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel4.Location = New System.Drawing.Point(13, 114)
        Me._headerLabel4.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel4.Name = "_headerLabel4"
        Me._headerLabel4.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel4.Size = New System.Drawing.Size(616, 18)
        Me._headerLabel4.TabIndex = 223
        Me._headerLabel4.Text = "横主管の設置位置等"
        '
        '_headerLabel2
        '
        Me._headerLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel2.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel2.Location = New System.Drawing.Point(13, 57)
        Me._headerLabel2.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel2.Name = "_headerLabel2"
        Me._headerLabel2.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel2.Size = New System.Drawing.Size(616, 18)
        Me._headerLabel2.TabIndex = 223
        Me._headerLabel2.Text = "地中埋設管"
        '
        '_headerLabel1
        '
        Me._headerLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel1.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel1.Location = New System.Drawing.Point(13, 0)
        Me._headerLabel1.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me._headerLabel1.Name = "_headerLabel1"
        Me._headerLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel1.Size = New System.Drawing.Size(616, 18)
        Me._headerLabel1.TabIndex = 223
        Me._headerLabel1.Text = "共用排水管"
        '
        '_drainPipePositionCheckBox
        '
        Me._drainPipePositionCheckBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._drainPipePositionCheckBox.AutoEllipsis = True
        Me._drainPipePositionCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._drainPipePositionCheckBox.Location = New System.Drawing.Point(26, 221)
        Me._drainPipePositionCheckBox.Margin = New System.Windows.Forms.Padding(13, 10, 3, 3)
        Me._drainPipePositionCheckBox.Name = "_drainPipePositionCheckBox"
        Me._drainPipePositionCheckBox.Size = New System.Drawing.Size(601, 28)
        Me._drainPipePositionCheckBox.TabIndex = 237
        Me._drainPipePositionCheckBox.Text = "専用部分に立ち入らないで更新できる位置に露出又は更新が行える開口を持つＰＳに設置（仕上材等の軽微な除去により更新可能なものを含む" & _
            "）"
        Me._drainPipePositionCheckBox.UseVisualStyleBackColor = False
        '
        '_drainPipeCheckBox1
        '
        Me._drainPipeCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._drainPipeCheckBox1.AutoEllipsis = True
        Me._drainPipeCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._drainPipeCheckBox1.Location = New System.Drawing.Point(26, 28)
        Me._drainPipeCheckBox1.Margin = New System.Windows.Forms.Padding(13, 10, 3, 3)
        Me._drainPipeCheckBox1.Name = "_drainPipeCheckBox1"
        Me._drainPipeCheckBox1.Size = New System.Drawing.Size(603, 29)
        Me._drainPipeCheckBox1.TabIndex = 225
        Me._drainPipeCheckBox1.Text = "コンクリート内への埋め込み無し（モルタル、コンクリートブロックを含む）"
        Me._drainPipeCheckBox1.UseVisualStyleBackColor = False
        '
        '_drainPipeCheckBox2
        '
        Me._drainPipeCheckBox2.AutoSize = True
        Me._drainPipeCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._drainPipeCheckBox2.Location = New System.Drawing.Point(26, 85)
        Me._drainPipeCheckBox2.Margin = New System.Windows.Forms.Padding(13, 10, 3, 3)
        Me._drainPipeCheckBox2.Name = "_drainPipeCheckBox2"
        Me._drainPipeCheckBox2.Size = New System.Drawing.Size(165, 16)
        Me._drainPipeCheckBox2.TabIndex = 230
        Me._drainPipeCheckBox2.Text = "配管上のコンクリート打設無し"
        Me._drainPipeCheckBox2.UseVisualStyleBackColor = False
        '
        '_blockPipePositionPanel
        '
        Me._blockPipePositionPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockPipePositionPanel.Controls.Add(Me._headerLabel3)
        Me._blockPipePositionPanel.Controls.Add(Me._standPipeGroupBox)
        Me._blockPipePositionPanel.Location = New System.Drawing.Point(0, 683)
        Me._blockPipePositionPanel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._blockPipePositionPanel.Name = "_blockPipePositionPanel"
        Me._blockPipePositionPanel.Size = New System.Drawing.Size(640, 163)
        Me._blockPipePositionPanel.TabIndex = 260
        '
        '_headerLabel3
        '
        Me._headerLabel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel3.BackColor = System.Drawing.SystemColors.Highlight
        Me._headerLabel3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel3.Location = New System.Drawing.Point(13, 0)
        Me._headerLabel3.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me._headerLabel3.Name = "_headerLabel3"
        Me._headerLabel3.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel3.Size = New System.Drawing.Size(616, 18)
        Me._headerLabel3.TabIndex = 227
        Me._headerLabel3.Text = "共用排水立管の位置"
        '
        '_standPipeGroupBox
        '
        Me._standPipeGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._standPipeGroupBox.Controls.Add(Me._multiSelectableLabel4)
        Me._standPipeGroupBox.Controls.Add(Me._standCheckBox5)
        Me._standPipeGroupBox.Controls.Add(Me._standCheckBox4)
        Me._standPipeGroupBox.Controls.Add(Me._standCheckBox3)
        Me._standPipeGroupBox.Controls.Add(Me._standCheckBox2)
        Me._standPipeGroupBox.Controls.Add(Me._standCheckBox1)
        Me._standPipeGroupBox.Location = New System.Drawing.Point(26, 28)
        Me._standPipeGroupBox.Margin = New System.Windows.Forms.Padding(26, 10, 10, 3)
        Me._standPipeGroupBox.Name = "_standPipeGroupBox"
        Me._standPipeGroupBox.Size = New System.Drawing.Size(603, 133)
        Me._standPipeGroupBox.TabIndex = 213
        Me._standPipeGroupBox.TabStop = False
        Me._standPipeGroupBox.Text = "共用排水立管の位置"
        '
        '_multiSelectableLabel4
        '
        Me._multiSelectableLabel4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._multiSelectableLabel4.BackColor = System.Drawing.Color.Green
        Me._multiSelectableLabel4.ForeColor = System.Drawing.Color.White
        Me._multiSelectableLabel4.Location = New System.Drawing.Point(527, 0)
        Me._multiSelectableLabel4.Name = "_multiSelectableLabel4"
        Me._multiSelectableLabel4.Size = New System.Drawing.Size(69, 16)
        Me._multiSelectableLabel4.TabIndex = 211
        Me._multiSelectableLabel4.Text = "複数選択可"
        Me._multiSelectableLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_standCheckBox5
        '
        Me._standCheckBox5.AutoSize = True
        Me._standCheckBox5.BackColor = System.Drawing.SystemColors.Control
        Me._standCheckBox5.Location = New System.Drawing.Point(21, 106)
        Me._standCheckBox5.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._standCheckBox5.Name = "_standCheckBox5"
        Me._standCheckBox5.Size = New System.Drawing.Size(55, 16)
        Me._standCheckBox5.TabIndex = 210
        Me._standCheckBox5.Text = "その他"
        Me._standCheckBox5.UseVisualStyleBackColor = False
        '
        '_standCheckBox4
        '
        Me._standCheckBox4.AutoSize = True
        Me._standCheckBox4.BackColor = System.Drawing.SystemColors.Control
        Me._standCheckBox4.Location = New System.Drawing.Point(21, 84)
        Me._standCheckBox4.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._standCheckBox4.Name = "_standCheckBox4"
        Me._standCheckBox4.Size = New System.Drawing.Size(84, 16)
        Me._standCheckBox4.TabIndex = 209
        Me._standCheckBox4.Text = "住戸専用部"
        Me._standCheckBox4.UseVisualStyleBackColor = False
        '
        '_standCheckBox3
        '
        Me._standCheckBox3.AutoSize = True
        Me._standCheckBox3.BackColor = System.Drawing.SystemColors.Control
        Me._standCheckBox3.Location = New System.Drawing.Point(21, 62)
        Me._standCheckBox3.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._standCheckBox3.Name = "_standCheckBox3"
        Me._standCheckBox3.Size = New System.Drawing.Size(71, 16)
        Me._standCheckBox3.TabIndex = 208
        Me._standCheckBox3.Text = "バルコニー"
        Me._standCheckBox3.UseVisualStyleBackColor = False
        '
        '_standCheckBox2
        '
        Me._standCheckBox2.AutoSize = True
        Me._standCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._standCheckBox2.Location = New System.Drawing.Point(21, 40)
        Me._standCheckBox2.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._standCheckBox2.Name = "_standCheckBox2"
        Me._standCheckBox2.Size = New System.Drawing.Size(191, 16)
        Me._standCheckBox2.TabIndex = 207
        Me._standCheckBox2.Text = "外壁面・吹き抜け等の住戸外周部"
        Me._standCheckBox2.UseVisualStyleBackColor = False
        '
        '_standCheckBox1
        '
        Me._standCheckBox1.AutoSize = True
        Me._standCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._standCheckBox1.Location = New System.Drawing.Point(21, 18)
        Me._standCheckBox1.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._standCheckBox1.Name = "_standCheckBox1"
        Me._standCheckBox1.Size = New System.Drawing.Size(160, 16)
        Me._standCheckBox1.TabIndex = 206
        Me._standCheckBox1.Text = "共用廊下に面する共用部分"
        Me._standCheckBox1.UseVisualStyleBackColor = False
        '
        '_descriptionPanel
        '
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox4)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox5)
        Me._descriptionPanel.Controls.Add(Me._descriptionHeaderLabel)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel1)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel3)
        Me._descriptionPanel.Controls.Add(Me.Label6)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox3)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox3)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox6)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel2)
        Me._descriptionPanel.Location = New System.Drawing.Point(650, 7)
        Me._descriptionPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._descriptionPanel.Name = "_descriptionPanel"
        Me._descriptionPanel.Size = New System.Drawing.Size(201, 178)
        Me._descriptionPanel.TabIndex = 185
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
        '_descriptionCheckBox4
        '
        Me._descriptionCheckBox4.AutoSize = True
        Me._descriptionCheckBox4.Location = New System.Drawing.Point(87, 55)
        Me._descriptionCheckBox4.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox4.Name = "_descriptionCheckBox4"
        Me._descriptionCheckBox4.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox4.TabIndex = 3
        Me._descriptionCheckBox4.Text = "矩計図"
        Me._descriptionCheckBox4.UseVisualStyleBackColor = True
        '
        '_descriptionCheckBox5
        '
        Me._descriptionCheckBox5.AutoSize = True
        Me._descriptionCheckBox5.Location = New System.Drawing.Point(12, 77)
        Me._descriptionCheckBox5.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox5.Name = "_descriptionCheckBox5"
        Me._descriptionCheckBox5.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox5.TabIndex = 4
        Me._descriptionCheckBox5.Text = "構造図"
        Me._descriptionCheckBox5.UseVisualStyleBackColor = True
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
        Me._descriptionHeaderLabel.Text = "記載図書"
        '
        '_descriptionCheckBox2
        '
        Me._descriptionCheckBox2.AutoSize = True
        Me._descriptionCheckBox2.Location = New System.Drawing.Point(87, 33)
        Me._descriptionCheckBox2.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox2.Name = "_descriptionCheckBox2"
        Me._descriptionCheckBox2.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox2.TabIndex = 1
        Me._descriptionCheckBox2.Text = "配置図"
        Me._descriptionCheckBox2.UseVisualStyleBackColor = True
        '
        '_descriptionLabel1
        '
        Me._descriptionLabel1.AutoSize = True
        Me._descriptionLabel1.Location = New System.Drawing.Point(12, 102)
        Me._descriptionLabel1.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._descriptionLabel1.Name = "_descriptionLabel1"
        Me._descriptionLabel1.Size = New System.Drawing.Size(36, 12)
        Me._descriptionLabel1.TabIndex = 6
        Me._descriptionLabel1.Text = "その他"
        '
        '_descriptionLabel3
        '
        Me._descriptionLabel3.AutoSize = True
        Me._descriptionLabel3.Location = New System.Drawing.Point(63, 152)
        Me._descriptionLabel3.Name = "_descriptionLabel3"
        Me._descriptionLabel3.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel3.TabIndex = 11
        Me._descriptionLabel3.Text = "3."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(63, 102)
        Me.Label6.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 12)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "1."
        '
        '_descriptionCheckBox3
        '
        Me._descriptionCheckBox3.AutoSize = True
        Me._descriptionCheckBox3.Location = New System.Drawing.Point(12, 55)
        Me._descriptionCheckBox3.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox3.Name = "_descriptionCheckBox3"
        Me._descriptionCheckBox3.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox3.TabIndex = 2
        Me._descriptionCheckBox3.Text = "平面図"
        Me._descriptionCheckBox3.UseVisualStyleBackColor = True
        '
        '_descriptionTextBox3
        '
        Me._descriptionTextBox3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox3.Location = New System.Drawing.Point(79, 149)
        Me._descriptionTextBox3.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox3.Name = "_descriptionTextBox3"
        Me._descriptionTextBox3.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox3.TabIndex = 12
        '
        '_descriptionCheckBox6
        '
        Me._descriptionCheckBox6.AutoSize = True
        Me._descriptionCheckBox6.Location = New System.Drawing.Point(87, 77)
        Me._descriptionCheckBox6.Margin = New System.Windows.Forms.Padding(12, 3, 3, 3)
        Me._descriptionCheckBox6.Name = "_descriptionCheckBox6"
        Me._descriptionCheckBox6.Size = New System.Drawing.Size(60, 16)
        Me._descriptionCheckBox6.TabIndex = 5
        Me._descriptionCheckBox6.Text = "設備図"
        Me._descriptionCheckBox6.UseVisualStyleBackColor = True
        '
        '_descriptionTextBox2
        '
        Me._descriptionTextBox2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox2.Location = New System.Drawing.Point(79, 124)
        Me._descriptionTextBox2.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox2.Name = "_descriptionTextBox2"
        Me._descriptionTextBox2.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox2.TabIndex = 10
        '
        '_descriptionTextBox1
        '
        Me._descriptionTextBox1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._descriptionTextBox1.Location = New System.Drawing.Point(79, 99)
        Me._descriptionTextBox1.Margin = New System.Windows.Forms.Padding(0, 3, 5, 3)
        Me._descriptionTextBox1.Name = "_descriptionTextBox1"
        Me._descriptionTextBox1.Size = New System.Drawing.Size(80, 19)
        Me._descriptionTextBox1.TabIndex = 8
        '
        '_descriptionLabel2
        '
        Me._descriptionLabel2.AutoSize = True
        Me._descriptionLabel2.Location = New System.Drawing.Point(63, 127)
        Me._descriptionLabel2.Name = "_descriptionLabel2"
        Me._descriptionLabel2.Size = New System.Drawing.Size(13, 12)
        Me._descriptionLabel2.TabIndex = 9
        Me._descriptionLabel2.Text = "2."
        '
        'BuildingRenewal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(880, 898)
        Me.Controls.Add(Me._descriptionPanel)
        Me.Controls.Add(Me._workAreaPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "BuildingRenewal"
        Me.Text = "BuildingRenewal"
        Me._workAreaPanel.ResumeLayout(False)
        Me._workAreaPanel.PerformLayout()
        Me._blockRenewalPanel.ResumeLayout(False)
        Me._renewalGroupBox.ResumeLayout(False)
        Me._blockConstructionPanel.ResumeLayout(False)
        Me._blockConstructionPanel.PerformLayout()
        Me._constructionGroupBox.ResumeLayout(False)
        Me._constructionGroupBox.PerformLayout()
        Me._blockIncreasePanel.ResumeLayout(False)
        Me._blockIncreasePanel.PerformLayout()
        Me._increaseGroupBox.ResumeLayout(False)
        Me._increaseGroupBox.PerformLayout()
        Me._rankGroupBox.ResumeLayout(False)
        Me._rankGroupBox.PerformLayout()
        Me._blockPipePanel.ResumeLayout(False)
        Me._blockPipePanel.PerformLayout()
        Me._blockPipePositionPanel.ResumeLayout(False)
        Me._standPipeGroupBox.ResumeLayout(False)
        Me._standPipeGroupBox.PerformLayout()
        Me._descriptionPanel.ResumeLayout(False)
        Me._descriptionPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
    Friend WithEvents _sidePipeCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _sidePipeCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _drainPipePositionCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _drainPipeCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _drainPipeCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel1 As System.Windows.Forms.Label
    Friend WithEvents _blockPipePositionPanel As System.Windows.Forms.Panel
    Friend WithEvents _headerLabel3 As System.Windows.Forms.Label
    Friend WithEvents _standPipeGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _standCheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents _standCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _standCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _standCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _standCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _constructionCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _increaseGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _increaseCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _increaseCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _increaseCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _blockPipePanel As System.Windows.Forms.Panel
    Friend WithEvents _rankGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _rankCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _rankCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _rankCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _displayItemHeaderLabel1 As System.Windows.Forms.Label
    Friend WithEvents _notApplicableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _blockIncreasePanel As System.Windows.Forms.Panel
    Friend WithEvents _blockConstructionPanel As System.Windows.Forms.Panel
    Friend WithEvents _pipeRank3CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _pipeRank3CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _multiSelectableLabel3 As System.Windows.Forms.Label
    Friend WithEvents _multiSelectableLabel2 As System.Windows.Forms.Label
    Friend WithEvents _multiSelectableLabel4 As System.Windows.Forms.Label
    Friend WithEvents _descriptionPanel As System.Windows.Forms.Panel
    Friend WithEvents _descriptionCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionLabel3 As System.Windows.Forms.Label
    Friend WithEvents _descriptionCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionTextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents _descriptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents _descriptionHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents _headerLabel2 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel5 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel6 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel4 As System.Windows.Forms.Label
    Friend WithEvents _renewalGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _blockRenewalPanel As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
End Namespace
