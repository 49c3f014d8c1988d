Namespace ZALLALOR
Partial Class LongTermContainer
    Inherits ZALLALOR.ContainerFormBase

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
        Me._mainToolStrip = New System.Windows.Forms.ToolStrip
        Me._returnMenuToolStripButton = New System.Windows.Forms.ToolStripButton
        Me._helpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me._addPlanningToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me._modifyPlanningToolStripButton = New System.Windows.Forms.ToolStripButton
        Me._groupingToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me._showGroupDiagramButton = New System.Windows.Forms.ToolStripButton
        Me._mainPanel = New System.Windows.Forms.Panel
        Me._mainSplitContainer = New System.Windows.Forms.SplitContainer
        Me._descriptionContainerPanel = New System.Windows.Forms.Panel
        Me._longTermInfoPanel = New System.Windows.Forms.Panel
        Me._longTermInfoLabel2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me._workPagesToolStrip = New System.Windows.Forms.ToolStrip
        Me._unitSplitContainer = New System.Windows.Forms.SplitContainer
        Me._workPagePanePanel = New System.Windows.Forms.Panel
        Me._diagramPanel = New System.Windows.Forms.Panel
        Me._mainToolStrip.SuspendLayout()
        Me._mainPanel.SuspendLayout()
        Me._mainSplitContainer.Panel1.SuspendLayout()
        Me._mainSplitContainer.Panel2.SuspendLayout()
        Me._mainSplitContainer.SuspendLayout()
        Me._longTermInfoPanel.SuspendLayout()
        Me._unitSplitContainer.Panel1.SuspendLayout()
        Me._unitSplitContainer.Panel2.SuspendLayout()
        Me._unitSplitContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        '_mainToolStrip
        '
        Me._mainToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me._mainToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._returnMenuToolStripButton, Me._helpToolStripButton, Me._addPlanningToolStripButton, Me.ToolStripSeparator2, Me._modifyPlanningToolStripButton, Me._groupingToolStripButton, Me.ToolStripSeparator3, Me._showGroupDiagramButton})
        Me._mainToolStrip.Location = New System.Drawing.Point(0, 0)
        Me._mainToolStrip.Name = "_mainToolStrip"
        Me._mainToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me._mainToolStrip.Size = New System.Drawing.Size(1027, 29)
        Me._mainToolStrip.TabIndex = 4
        Me._mainToolStrip.Text = "ToolStrip1"
        '
        '_returnMenuToolStripButton
        '
        Me._returnMenuToolStripButton.AutoToolTip = False
        Me._returnMenuToolStripButton.BackColor = System.Drawing.Color.LightGray
        Me._returnMenuToolStripButton.Image = Global.My.Resources.Resources.SaveDocument
        Me._returnMenuToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._returnMenuToolStripButton.Margin = New System.Windows.Forms.Padding(7, 1, 0, 2)
        Me._returnMenuToolStripButton.Name = "_returnMenuToolStripButton"
        Me._returnMenuToolStripButton.Padding = New System.Windows.Forms.Padding(9, 2, 10, 4)
        Me._returnMenuToolStripButton.Size = New System.Drawing.Size(156, 26)
        Me._returnMenuToolStripButton.Text = "保存してメインメニューへ"
        '
        '_helpToolStripButton
        '
        Me._helpToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me._helpToolStripButton.AutoToolTip = False
        Me._helpToolStripButton.BackColor = System.Drawing.Color.LightGray
        Me._helpToolStripButton.Image = Global.My.Resources.Resources.Help
        Me._helpToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._helpToolStripButton.Margin = New System.Windows.Forms.Padding(0, 1, 7, 2)
        Me._helpToolStripButton.Name = "_helpToolStripButton"
        Me._helpToolStripButton.Padding = New System.Windows.Forms.Padding(9, 2, 10, 4)
        Me._helpToolStripButton.Size = New System.Drawing.Size(128, 26)
        Me._helpToolStripButton.Text = "操作方法の表示"
        '
        '_addPlanningToolStripButton
        '
        Me._addPlanningToolStripButton.BackColor = System.Drawing.Color.LightGray
        Me._addPlanningToolStripButton.Image = Global.My.Resources.Resources.NewDocument
        Me._addPlanningToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._addPlanningToolStripButton.Margin = New System.Windows.Forms.Padding(46, 1, 10, 2)
        Me._addPlanningToolStripButton.Name = "_addPlanningToolStripButton"
        Me._addPlanningToolStripButton.Padding = New System.Windows.Forms.Padding(9, 2, 10, 4)
        Me._addPlanningToolStripButton.Size = New System.Drawing.Size(158, 26)
        Me._addPlanningToolStripButton.Text = "新しい設計内容の登録"
        Me._addPlanningToolStripButton.ToolTipText = "新しい設計内容を入力します"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 29)
        '
        '_modifyPlanningToolStripButton
        '
        Me._modifyPlanningToolStripButton.BackColor = System.Drawing.Color.LightGray
        Me._modifyPlanningToolStripButton.Image = Global.My.Resources.Resources.DocumentText
        Me._modifyPlanningToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._modifyPlanningToolStripButton.Margin = New System.Windows.Forms.Padding(10, 1, 5, 2)
        Me._modifyPlanningToolStripButton.Name = "_modifyPlanningToolStripButton"
        Me._modifyPlanningToolStripButton.Padding = New System.Windows.Forms.Padding(9, 2, 10, 4)
        Me._modifyPlanningToolStripButton.Size = New System.Drawing.Size(158, 26)
        Me._modifyPlanningToolStripButton.Text = "設計内容の確認・変更"
        Me._modifyPlanningToolStripButton.ToolTipText = "入力済み設計内容の確認と変更を行います"
        '
        '_groupingToolStripButton
        '
        Me._groupingToolStripButton.BackColor = System.Drawing.Color.LightGray
        Me._groupingToolStripButton.Image = Global.My.Resources.Resources.Diagram_Grouping
        Me._groupingToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._groupingToolStripButton.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me._groupingToolStripButton.Name = "_groupingToolStripButton"
        Me._groupingToolStripButton.Padding = New System.Windows.Forms.Padding(9, 2, 10, 4)
        Me._groupingToolStripButton.Size = New System.Drawing.Size(157, 26)
        Me._groupingToolStripButton.Text = "グループ割り当ての変更"
        Me._groupingToolStripButton.ToolTipText = "グループの割り当てを変更します"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 29)
        '
        '_showGroupDiagramButton
        '
        Me._showGroupDiagramButton.BackColor = System.Drawing.Color.LightGray
        Me._showGroupDiagramButton.Checked = True
        Me._showGroupDiagramButton.CheckOnClick = True
        Me._showGroupDiagramButton.CheckState = System.Windows.Forms.CheckState.Checked
        Me._showGroupDiagramButton.Image = Global.My.Resources.Resources.Diagram_Base
        Me._showGroupDiagramButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._showGroupDiagramButton.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me._showGroupDiagramButton.Name = "_showGroupDiagramButton"
        Me._showGroupDiagramButton.Padding = New System.Windows.Forms.Padding(9, 2, 10, 4)
        Me._showGroupDiagramButton.Size = New System.Drawing.Size(82, 26)
        Me._showGroupDiagramButton.Text = "分類図"
        Me._showGroupDiagramButton.ToolTipText = "分類図の表示/非表示を切りかえます"
        '
        '_mainPanel
        '
        Me._mainPanel.Controls.Add(Me._mainSplitContainer)
        Me._mainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._mainPanel.Location = New System.Drawing.Point(0, 29)
        Me._mainPanel.Name = "_mainPanel"
        Me._mainPanel.Size = New System.Drawing.Size(1027, 550)
        Me._mainPanel.TabIndex = 28
        '
        '_mainSplitContainer
        '
        Me._mainSplitContainer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._mainSplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me._mainSplitContainer.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me._mainSplitContainer.Location = New System.Drawing.Point(0, 0)
        Me._mainSplitContainer.Name = "_mainSplitContainer"
        '
        '_mainSplitContainer.Panel1
        '
        Me._mainSplitContainer.Panel1.Controls.Add(Me._descriptionContainerPanel)
        Me._mainSplitContainer.Panel1.Controls.Add(Me._longTermInfoPanel)
        Me._mainSplitContainer.Panel1.Controls.Add(Me._workPagesToolStrip)
        '
        '_mainSplitContainer.Panel2
        '
        Me._mainSplitContainer.Panel2.Controls.Add(Me._unitSplitContainer)
        Me._mainSplitContainer.Size = New System.Drawing.Size(1027, 550)
        Me._mainSplitContainer.SplitterDistance = 216
        Me._mainSplitContainer.SplitterWidth = 2
        Me._mainSplitContainer.TabIndex = 0
        '
        '_descriptionContainerPanel
        '
        Me._descriptionContainerPanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._descriptionContainerPanel.AutoScroll = True
        Me._descriptionContainerPanel.Location = New System.Drawing.Point(3, 325)
        Me._descriptionContainerPanel.Name = "_descriptionContainerPanel"
        Me._descriptionContainerPanel.Size = New System.Drawing.Size(140, 220)
        Me._descriptionContainerPanel.TabIndex = 34
        '
        '_longTermInfoPanel
        '
        Me._longTermInfoPanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._longTermInfoPanel.AutoScroll = True
        Me._longTermInfoPanel.Controls.Add(Me._longTermInfoLabel2)
        Me._longTermInfoPanel.Controls.Add(Me.Label1)
        Me._longTermInfoPanel.Location = New System.Drawing.Point(11, 210)
        Me._longTermInfoPanel.Name = "_longTermInfoPanel"
        Me._longTermInfoPanel.Size = New System.Drawing.Size(127, 81)
        Me._longTermInfoPanel.TabIndex = 35
        '
        '_longTermInfoLabel2
        '
        Me._longTermInfoLabel2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._longTermInfoLabel2.Location = New System.Drawing.Point(0, 25)
        Me._longTermInfoLabel2.Name = "_longTermInfoLabel2"
        Me._longTermInfoLabel2.Padding = New System.Windows.Forms.Padding(3)
        Me._longTermInfoLabel2.Size = New System.Drawing.Size(127, 52)
        Me._longTermInfoLabel2.TabIndex = 239
        Me._longTermInfoLabel2.Text = "※性能評価と等級が異なる場合はERIへご相談ください"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(3)
        Me.Label1.Size = New System.Drawing.Size(127, 23)
        Me.Label1.TabIndex = 238
        Me.Label1.Text = "長期使用構造等"
        '
        '_workPagesToolStrip
        '
        Me._workPagesToolStrip.Dock = System.Windows.Forms.DockStyle.Fill
        Me._workPagesToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me._workPagesToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me._workPagesToolStrip.Location = New System.Drawing.Point(0, 0)
        Me._workPagesToolStrip.Name = "_workPagesToolStrip"
        Me._workPagesToolStrip.Padding = New System.Windows.Forms.Padding(0)
        Me._workPagesToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me._workPagesToolStrip.Size = New System.Drawing.Size(214, 548)
        Me._workPagesToolStrip.Stretch = True
        Me._workPagesToolStrip.TabIndex = 33
        '
        '_unitSplitContainer
        '
        Me._unitSplitContainer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._unitSplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me._unitSplitContainer.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me._unitSplitContainer.Location = New System.Drawing.Point(0, 0)
        Me._unitSplitContainer.Name = "_unitSplitContainer"
        '
        '_unitSplitContainer.Panel1
        '
        Me._unitSplitContainer.Panel1.Controls.Add(Me._workPagePanePanel)
        '
        '_unitSplitContainer.Panel2
        '
        Me._unitSplitContainer.Panel2.Controls.Add(Me._diagramPanel)
        Me._unitSplitContainer.Size = New System.Drawing.Size(809, 550)
        Me._unitSplitContainer.SplitterDistance = 535
        Me._unitSplitContainer.SplitterWidth = 2
        Me._unitSplitContainer.TabIndex = 35
        '
        '_workPagePanePanel
        '
        Me._workPagePanePanel.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me._workPagePanePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._workPagePanePanel.Location = New System.Drawing.Point(0, 0)
        Me._workPagePanePanel.Name = "_workPagePanePanel"
        Me._workPagePanePanel.Padding = New System.Windows.Forms.Padding(1, 0, 0, 1)
        Me._workPagePanePanel.Size = New System.Drawing.Size(533, 548)
        Me._workPagePanePanel.TabIndex = 28
        '
        '_diagramPanel
        '
        Me._diagramPanel.BackColor = System.Drawing.SystemColors.Control
        Me._diagramPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._diagramPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._diagramPanel.Location = New System.Drawing.Point(0, 0)
        Me._diagramPanel.Name = "_diagramPanel"
        Me._diagramPanel.Padding = New System.Windows.Forms.Padding(1, 0, 0, 1)
        Me._diagramPanel.Size = New System.Drawing.Size(270, 548)
        Me._diagramPanel.TabIndex = 28
        '
        'LongTermContainer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1027, 579)
        Me.Controls.Add(Me._mainPanel)
        Me.Controls.Add(Me._mainToolStrip)
        Me.Name = "LongTermContainer"
        Me.Text = "LongTermContainer"
        Me._mainToolStrip.ResumeLayout(False)
        Me._mainToolStrip.PerformLayout()
        Me._mainPanel.ResumeLayout(False)
        Me._mainSplitContainer.Panel1.ResumeLayout(False)
        Me._mainSplitContainer.Panel1.PerformLayout()
        Me._mainSplitContainer.Panel2.ResumeLayout(False)
        Me._mainSplitContainer.ResumeLayout(False)
        Me._longTermInfoPanel.ResumeLayout(False)
        Me._longTermInfoPanel.PerformLayout()
        Me._unitSplitContainer.Panel1.ResumeLayout(False)
        Me._unitSplitContainer.Panel2.ResumeLayout(False)
        Me._unitSplitContainer.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _mainToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents _returnMenuToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _helpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _mainPanel As System.Windows.Forms.Panel
    Friend WithEvents _mainSplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents _descriptionContainerPanel As System.Windows.Forms.Panel
    Private WithEvents _workPagesToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents _longTermInfoPanel As System.Windows.Forms.Panel
    Friend WithEvents _longTermInfoLabel2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _addPlanningToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _unitSplitContainer As System.Windows.Forms.SplitContainer
    Private WithEvents _workPagePanePanel As System.Windows.Forms.Panel
    Private WithEvents _diagramPanel As System.Windows.Forms.Panel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _modifyPlanningToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _groupingToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _showGroupDiagramButton As System.Windows.Forms.ToolStripButton
End Class
End Namespace
