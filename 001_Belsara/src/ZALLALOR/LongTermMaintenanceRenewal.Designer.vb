Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LongTermMaintenanceRenewal
    Inherits LongTermWorkPageFormBase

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
        Me._workAreaPanel = New System.Windows.Forms.Panel()
        Me._blockRenewalPanel = New System.Windows.Forms.Panel()
        Me._headerLabel5 = New System.Windows.Forms.Label()
        Me._renewalGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._blockConstructionPanel = New System.Windows.Forms.Panel()
        Me._constructionGroupBox = New System.Windows.Forms.GroupBox()
        Me._multiSelectableLabel2 = New System.Windows.Forms.Label()
        Me._constructionCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._constructionCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._constructionCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._pipeRank3CheckBox1 = New System.Windows.Forms.CheckBox()
        Me._blockIncreasePanel = New System.Windows.Forms.Panel()
        Me._pipeRank3CheckBox2 = New System.Windows.Forms.CheckBox()
        Me._increaseGroupBox = New System.Windows.Forms.GroupBox()
        Me._multiSelectableLabel3 = New System.Windows.Forms.Label()
        Me._increaseCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._increaseCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._increaseCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._displayItemHeaderLabel1 = New System.Windows.Forms.Label()
        Me._notApplicableCheckBox = New System.Windows.Forms.CheckBox()
        Me._blockPipePanel = New System.Windows.Forms.Panel()
        Me.Label49 = New System.Windows.Forms.Label()
        Me._sidePipeCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._drainPipePositionCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._sidePipeCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._sidePipeCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._headerLabel4 = New System.Windows.Forms.Label()
        Me._headerLabel3 = New System.Windows.Forms.Label()
        Me._headerLabel2 = New System.Windows.Forms.Label()
        Me._headerLabel1 = New System.Windows.Forms.Label()
        Me._drainPipePositionCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._drainPipeCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._drainPipeCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._descriptionPanel = New System.Windows.Forms.Panel()
        Me._descriptionCheckBox1 = New System.Windows.Forms.CheckBox()
        Me._descriptionCheckBox4 = New System.Windows.Forms.CheckBox()
        Me._descriptionCheckBox5 = New System.Windows.Forms.CheckBox()
        Me._descriptionHeaderLabel = New System.Windows.Forms.Label()
        Me._descriptionCheckBox2 = New System.Windows.Forms.CheckBox()
        Me._descriptionLabel1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me._descriptionCheckBox3 = New System.Windows.Forms.CheckBox()
        Me._descriptionCheckBox6 = New System.Windows.Forms.CheckBox()
        Me._descriptionTextBox2 = New System.Windows.Forms.TextBox()
        Me._descriptionTextBox1 = New System.Windows.Forms.TextBox()
        Me._descriptionLabel2 = New System.Windows.Forms.Label()
        Me._workAreaPanel.SuspendLayout()
        Me._blockRenewalPanel.SuspendLayout()
        Me._renewalGroupBox.SuspendLayout()
        Me._blockConstructionPanel.SuspendLayout()
        Me._constructionGroupBox.SuspendLayout()
        Me._blockIncreasePanel.SuspendLayout()
        Me._increaseGroupBox.SuspendLayout()
        Me._blockPipePanel.SuspendLayout()
        Me._descriptionPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.AutoScroll = True
        Me._workAreaPanel.Controls.Add(Me._blockRenewalPanel)
        Me._workAreaPanel.Controls.Add(Me._displayItemHeaderLabel1)
        Me._workAreaPanel.Controls.Add(Me._notApplicableCheckBox)
        Me._workAreaPanel.Controls.Add(Me._blockPipePanel)
        Me._workAreaPanel.Location = New System.Drawing.Point(7, 7)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(640, 656)
        Me._workAreaPanel.TabIndex = 0
        '
        '_blockRenewalPanel
        '
        Me._blockRenewalPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockRenewalPanel.Controls.Add(Me._headerLabel5)
        Me._blockRenewalPanel.Controls.Add(Me._renewalGroupBox)
        Me._blockRenewalPanel.Location = New System.Drawing.Point(0, 357)
        Me._blockRenewalPanel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._blockRenewalPanel.Name = "_blockRenewalPanel"
        Me._blockRenewalPanel.Size = New System.Drawing.Size(640, 299)
        Me._blockRenewalPanel.TabIndex = 3
        '
        '_headerLabel5
        '
        Me._headerLabel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel5.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel5.Location = New System.Drawing.Point(13, 0)
        Me._headerLabel5.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me._headerLabel5.Name = "_headerLabel5"
        Me._headerLabel5.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel5.Size = New System.Drawing.Size(616, 18)
        Me._headerLabel5.TabIndex = 0
        Me._headerLabel5.Text = "更新のための措置"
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
        Me._renewalGroupBox.TabIndex = 1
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
        Me.Label1.TabIndex = 0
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
        Me._blockConstructionPanel.TabIndex = 1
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
        Me._constructionGroupBox.TabIndex = 1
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
        Me._multiSelectableLabel2.TabIndex = 0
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
        Me._constructionCheckBox3.TabIndex = 3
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
        Me._constructionCheckBox1.TabIndex = 1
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
        Me._constructionCheckBox2.TabIndex = 2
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
        Me._pipeRank3CheckBox1.TabIndex = 0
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
        Me._blockIncreasePanel.TabIndex = 2
        '
        '_pipeRank3CheckBox2
        '
        Me._pipeRank3CheckBox2.AutoSize = True
        Me._pipeRank3CheckBox2.Location = New System.Drawing.Point(13, 1)
        Me._pipeRank3CheckBox2.Margin = New System.Windows.Forms.Padding(13, 1, 3, 3)
        Me._pipeRank3CheckBox2.Name = "_pipeRank3CheckBox2"
        Me._pipeRank3CheckBox2.Size = New System.Drawing.Size(120, 16)
        Me._pipeRank3CheckBox2.TabIndex = 0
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
        Me._increaseGroupBox.TabIndex = 1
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
        Me._multiSelectableLabel3.TabIndex = 0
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
        Me._increaseCheckBox3.TabIndex = 3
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
        Me._increaseCheckBox2.TabIndex = 2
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
        Me._increaseCheckBox1.TabIndex = 1
        Me._increaseCheckBox1.Text = "共用排水管の近傍に新たな共用排水管を設置できる空間、スリーブ等の設置"
        Me._increaseCheckBox1.UseVisualStyleBackColor = False
        '
        '_displayItemHeaderLabel1
        '
        Me._displayItemHeaderLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._displayItemHeaderLabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._displayItemHeaderLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._displayItemHeaderLabel1.Location = New System.Drawing.Point(0, 0)
        Me._displayItemHeaderLabel1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._displayItemHeaderLabel1.Name = "_displayItemHeaderLabel1"
        Me._displayItemHeaderLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._displayItemHeaderLabel1.Size = New System.Drawing.Size(640, 18)
        Me._displayItemHeaderLabel1.TabIndex = 0
        Me._displayItemHeaderLabel1.Text = "4-3 更新対策等級 (共用排水管)"
        '
        '_notApplicableCheckBox
        '
        Me._notApplicableCheckBox.AutoSize = True
        Me._notApplicableCheckBox.BackColor = System.Drawing.SystemColors.Control
        Me._notApplicableCheckBox.Location = New System.Drawing.Point(13, 28)
        Me._notApplicableCheckBox.Margin = New System.Windows.Forms.Padding(13, 10, 13, 3)
        Me._notApplicableCheckBox.Name = "_notApplicableCheckBox"
        Me._notApplicableCheckBox.Size = New System.Drawing.Size(67, 16)
        Me._notApplicableCheckBox.TabIndex = 1
        Me._notApplicableCheckBox.Text = "該当なし"
        Me._notApplicableCheckBox.UseVisualStyleBackColor = False
        '
        '_blockPipePanel
        '
        Me._blockPipePanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._blockPipePanel.Controls.Add(Me.Label49)
        Me._blockPipePanel.Controls.Add(Me._sidePipeCheckBox3)
        Me._blockPipePanel.Controls.Add(Me._drainPipePositionCheckBox2)
        Me._blockPipePanel.Controls.Add(Me._sidePipeCheckBox2)
        Me._blockPipePanel.Controls.Add(Me._sidePipeCheckBox1)
        Me._blockPipePanel.Controls.Add(Me._headerLabel4)
        Me._blockPipePanel.Controls.Add(Me._headerLabel3)
        Me._blockPipePanel.Controls.Add(Me._headerLabel2)
        Me._blockPipePanel.Controls.Add(Me._headerLabel1)
        Me._blockPipePanel.Controls.Add(Me._drainPipePositionCheckBox1)
        Me._blockPipePanel.Controls.Add(Me._drainPipeCheckBox1)
        Me._blockPipePanel.Controls.Add(Me._drainPipeCheckBox2)
        Me._blockPipePanel.Location = New System.Drawing.Point(0, 54)
        Me._blockPipePanel.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me._blockPipePanel.Name = "_blockPipePanel"
        Me._blockPipePanel.Size = New System.Drawing.Size(640, 297)
        Me._blockPipePanel.TabIndex = 2
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.ForeColor = System.Drawing.Color.Red
        Me.Label49.Location = New System.Drawing.Point(388, 187)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(204, 12)
        Me.Label49.TabIndex = 8
        Me.Label49.Text = "※区分所有住宅以外の場合に適用可能"
        '
        '_sidePipeCheckBox3
        '
        Me._sidePipeCheckBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._sidePipeCheckBox3.AutoSize = True
        Me._sidePipeCheckBox3.Location = New System.Drawing.Point(26, 186)
        Me._sidePipeCheckBox3.Margin = New System.Windows.Forms.Padding(13, 5, 3, 3)
        Me._sidePipeCheckBox3.Name = "_sidePipeCheckBox3"
        Me._sidePipeCheckBox3.Size = New System.Drawing.Size(353, 16)
        Me._sidePipeCheckBox3.TabIndex = 7
        Me._sidePipeCheckBox3.Text = "ただし書き規定を適用（維持管理の円滑な実施のために必要な措置）"
        Me._sidePipeCheckBox3.UseVisualStyleBackColor = False
        '
        '_drainPipePositionCheckBox2
        '
        Me._drainPipePositionCheckBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._drainPipePositionCheckBox2.AutoEllipsis = True
        Me._drainPipePositionCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._drainPipePositionCheckBox2.Location = New System.Drawing.Point(26, 273)
        Me._drainPipePositionCheckBox2.Margin = New System.Windows.Forms.Padding(18, 3, 3, 3)
        Me._drainPipePositionCheckBox2.Name = "_drainPipePositionCheckBox2"
        Me._drainPipePositionCheckBox2.Size = New System.Drawing.Size(603, 16)
        Me._drainPipePositionCheckBox2.TabIndex = 11
        Me._drainPipePositionCheckBox2.Text = "ただし書き規定を適用(維持管理の円滑な実施のために必要な措置)"
        Me._drainPipePositionCheckBox2.UseVisualStyleBackColor = False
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
        Me._sidePipeCheckBox2.TabIndex = 6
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
        Me._sidePipeCheckBox1.TabIndex = 5
        Me._sidePipeCheckBox1.Text = "排水横主管が共用部に設けられている"
        Me._sidePipeCheckBox1.UseVisualStyleBackColor = False
        '
        '_headerLabel4
        '
        Me._headerLabel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel4.Location = New System.Drawing.Point(13, 215)
        Me._headerLabel4.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel4.Name = "_headerLabel4"
        Me._headerLabel4.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel4.Size = New System.Drawing.Size(616, 18)
        Me._headerLabel4.TabIndex = 9
        Me._headerLabel4.Text = "排水管の設置位置"
        '
        '_headerLabel3
        '
        Me._headerLabel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel3.Location = New System.Drawing.Point(13, 114)
        Me._headerLabel3.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._headerLabel3.Name = "_headerLabel3"
        Me._headerLabel3.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel3.Size = New System.Drawing.Size(616, 18)
        Me._headerLabel3.TabIndex = 3
        Me._headerLabel3.Text = "横主管の設置位置等"
        '
        '_headerLabel2
        '
        Me._headerLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._headerLabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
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
        Me._headerLabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._headerLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._headerLabel1.Location = New System.Drawing.Point(13, 0)
        Me._headerLabel1.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me._headerLabel1.Name = "_headerLabel1"
        Me._headerLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._headerLabel1.Size = New System.Drawing.Size(616, 18)
        Me._headerLabel1.TabIndex = 0
        Me._headerLabel1.Text = "共用排水管"
        '
        '_drainPipePositionCheckBox1
        '
        Me._drainPipePositionCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._drainPipePositionCheckBox1.AutoEllipsis = True
        Me._drainPipePositionCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._drainPipePositionCheckBox1.Location = New System.Drawing.Point(26, 243)
        Me._drainPipePositionCheckBox1.Margin = New System.Windows.Forms.Padding(13, 10, 3, 3)
        Me._drainPipePositionCheckBox1.Name = "_drainPipePositionCheckBox1"
        Me._drainPipePositionCheckBox1.Size = New System.Drawing.Size(601, 28)
        Me._drainPipePositionCheckBox1.TabIndex = 10
        Me._drainPipePositionCheckBox1.Text = "専用部分に立ち入らないで更新できる位置に露出又は更新が行える開口を持つＰＳに設置（仕上材等の軽微な除去により更新可能なも" & _
            "のを含む）"
        Me._drainPipePositionCheckBox1.UseVisualStyleBackColor = False
        '
        '_drainPipeCheckBox1
        '
        Me._drainPipeCheckBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._drainPipeCheckBox1.AutoSize = True
        Me._drainPipeCheckBox1.BackColor = System.Drawing.SystemColors.Control
        Me._drainPipeCheckBox1.Location = New System.Drawing.Point(26, 28)
        Me._drainPipeCheckBox1.Margin = New System.Windows.Forms.Padding(13, 10, 3, 3)
        Me._drainPipeCheckBox1.Name = "_drainPipeCheckBox1"
        Me._drainPipeCheckBox1.Size = New System.Drawing.Size(413, 16)
        Me._drainPipeCheckBox1.TabIndex = 1
        Me._drainPipeCheckBox1.Text = "共用排水管のコンクリート内への埋め込み無し（モルタル、コンクリートブロックを含む）"
        Me._drainPipeCheckBox1.UseVisualStyleBackColor = False
        '
        '_drainPipeCheckBox2
        '
        Me._drainPipeCheckBox2.AutoSize = True
        Me._drainPipeCheckBox2.BackColor = System.Drawing.SystemColors.Control
        Me._drainPipeCheckBox2.Location = New System.Drawing.Point(26, 85)
        Me._drainPipeCheckBox2.Margin = New System.Windows.Forms.Padding(13, 10, 3, 3)
        Me._drainPipeCheckBox2.Name = "_drainPipeCheckBox2"
        Me._drainPipeCheckBox2.Size = New System.Drawing.Size(201, 16)
        Me._drainPipeCheckBox2.TabIndex = 2
        Me._drainPipeCheckBox2.Text = "共用排水管上のコンクリート打設無し"
        Me._drainPipeCheckBox2.UseVisualStyleBackColor = False
        '
        '_descriptionPanel
        '
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox4)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox5)
        Me._descriptionPanel.Controls.Add(Me._descriptionHeaderLabel)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel1)
        Me._descriptionPanel.Controls.Add(Me.Label6)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox3)
        Me._descriptionPanel.Controls.Add(Me._descriptionCheckBox6)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox2)
        Me._descriptionPanel.Controls.Add(Me._descriptionTextBox1)
        Me._descriptionPanel.Controls.Add(Me._descriptionLabel2)
        Me._descriptionPanel.Location = New System.Drawing.Point(650, 7)
        Me._descriptionPanel.Margin = New System.Windows.Forms.Padding(0)
        Me._descriptionPanel.Name = "_descriptionPanel"
        Me._descriptionPanel.Size = New System.Drawing.Size(201, 153)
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
        Me._descriptionHeaderLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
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
        'LongTermMaintenanceRenewal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(858, 671)
        Me.Controls.Add(Me._descriptionPanel)
        Me.Controls.Add(Me._workAreaPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "LongTermMaintenanceRenewal"
        Me.Text = "LongTermMaintenanceRenewal"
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
        Me._blockPipePanel.ResumeLayout(False)
        Me._blockPipePanel.PerformLayout()
        Me._descriptionPanel.ResumeLayout(False)
        Me._descriptionPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
    Friend WithEvents _sidePipeCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _sidePipeCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _drainPipePositionCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _drainPipeCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _drainPipeCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _headerLabel1 As System.Windows.Forms.Label
    Friend WithEvents _constructionGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _constructionCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _constructionCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _increaseGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _increaseCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _increaseCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _increaseCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _blockPipePanel As System.Windows.Forms.Panel
    Friend WithEvents _displayItemHeaderLabel1 As System.Windows.Forms.Label
    Friend WithEvents _notApplicableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _blockIncreasePanel As System.Windows.Forms.Panel
    Friend WithEvents _blockConstructionPanel As System.Windows.Forms.Panel
    Friend WithEvents _pipeRank3CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _pipeRank3CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _multiSelectableLabel3 As System.Windows.Forms.Label
    Friend WithEvents _multiSelectableLabel2 As System.Windows.Forms.Label
    Friend WithEvents _descriptionPanel As System.Windows.Forms.Panel
    Friend WithEvents _descriptionCheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptionTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents _descriptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents _descriptionTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents _descriptionLabel1 As System.Windows.Forms.Label
    Friend WithEvents _descriptionHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents _headerLabel2 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel4 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel5 As System.Windows.Forms.Label
    Friend WithEvents _headerLabel3 As System.Windows.Forms.Label
    Friend WithEvents _renewalGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _blockRenewalPanel As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _drainPipePositionCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents _sidePipeCheckBox3 As System.Windows.Forms.CheckBox
End Class
End Namespace
