Namespace ZALLALOR
Partial Class BuildingContainer
    Inherits ContainerFormBase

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
        Me._mainToolStrip = New System.Windows.Forms.ToolStrip()
        Me._returnMenuToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me._helpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me._mainPanel = New System.Windows.Forms.Panel()
        Me._mainSplitContainer = New System.Windows.Forms.SplitContainer()
        Me._descriptionContainerPanel = New System.Windows.Forms.Panel()
        Me._workPagesToolStrip = New System.Windows.Forms.ToolStrip()
        Me._workPagePanePanel = New System.Windows.Forms.Panel()
        Me._mainToolStrip.SuspendLayout()
        Me._mainPanel.SuspendLayout()
        Me._mainSplitContainer.Panel1.SuspendLayout()
        Me._mainSplitContainer.Panel2.SuspendLayout()
        Me._mainSplitContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        '_mainToolStrip
        '
        Me._mainToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me._mainToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._returnMenuToolStripButton, Me._helpToolStripButton})
        Me._mainToolStrip.Location = New System.Drawing.Point(0, 0)
        Me._mainToolStrip.Name = "_mainToolStrip"
        Me._mainToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me._mainToolStrip.Size = New System.Drawing.Size(767, 31)
        Me._mainToolStrip.TabIndex = 4
        Me._mainToolStrip.Text = "ToolStrip1"
        '
        '_returnMenuToolStripButton
        '
        Me._returnMenuToolStripButton.AutoToolTip = False
        Me._returnMenuToolStripButton.BackColor = System.Drawing.Color.LightGray
        Me._returnMenuToolStripButton.Image = My.Resources.Resources.SaveDocument
        Me._returnMenuToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._returnMenuToolStripButton.Margin = New System.Windows.Forms.Padding(7, 1, 0, 2)
        Me._returnMenuToolStripButton.Name = "_returnMenuToolStripButton"
        Me._returnMenuToolStripButton.Padding = New System.Windows.Forms.Padding(9, 2, 10, 4)
        Me._returnMenuToolStripButton.Size = New System.Drawing.Size(191, 28)
        Me._returnMenuToolStripButton.Text = "保存してメインメニューへ"
        '
        '_helpToolStripButton
        '
        Me._helpToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me._helpToolStripButton.AutoToolTip = False
        Me._helpToolStripButton.BackColor = System.Drawing.Color.LightGray
        Me._helpToolStripButton.Image = My.Resources.Resources.Help
        Me._helpToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._helpToolStripButton.Margin = New System.Windows.Forms.Padding(0, 1, 7, 2)
        Me._helpToolStripButton.Name = "_helpToolStripButton"
        Me._helpToolStripButton.Padding = New System.Windows.Forms.Padding(9, 2, 10, 4)
        Me._helpToolStripButton.Size = New System.Drawing.Size(131, 28)
        Me._helpToolStripButton.Text = "操作方法の表示"
        '
        '_mainPanel
        '
        Me._mainPanel.Controls.Add(Me._mainSplitContainer)
        Me._mainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._mainPanel.Location = New System.Drawing.Point(0, 31)
        Me._mainPanel.Name = "_mainPanel"
        Me._mainPanel.Size = New System.Drawing.Size(767, 548)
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
        Me._mainSplitContainer.Panel1.Controls.Add(Me._workPagesToolStrip)
        '
        '_mainSplitContainer.Panel2
        '
        Me._mainSplitContainer.Panel2.Controls.Add(Me._workPagePanePanel)
        Me._mainSplitContainer.Size = New System.Drawing.Size(767, 548)
        Me._mainSplitContainer.SplitterDistance = 216
        Me._mainSplitContainer.SplitterWidth = 2
        Me._mainSplitContainer.TabIndex = 0
        '
        '_descriptionContainerPanel
        '
        Me._descriptionContainerPanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._descriptionContainerPanel.AutoScroll = True
        Me._descriptionContainerPanel.Location = New System.Drawing.Point(3, 323)
        Me._descriptionContainerPanel.Name = "_descriptionContainerPanel"
        Me._descriptionContainerPanel.Size = New System.Drawing.Size(140, 220)
        Me._descriptionContainerPanel.TabIndex = 34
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
        Me._workPagesToolStrip.Size = New System.Drawing.Size(214, 546)
        Me._workPagesToolStrip.Stretch = True
        Me._workPagesToolStrip.TabIndex = 33
        '
        '_workPagePanePanel
        '
        Me._workPagePanePanel.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me._workPagePanePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._workPagePanePanel.Location = New System.Drawing.Point(0, 0)
        Me._workPagePanePanel.Name = "_workPagePanePanel"
        Me._workPagePanePanel.Padding = New System.Windows.Forms.Padding(1, 0, 0, 1)
        Me._workPagePanePanel.Size = New System.Drawing.Size(547, 546)
        Me._workPagePanePanel.TabIndex = 33
        '
        'BuildingContainer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(767, 579)
        Me.Controls.Add(Me._mainPanel)
        Me.Controls.Add(Me._mainToolStrip)
        Me.Name = "BuildingContainer"
        Me.Text = "BuildingContainer"
        Me._mainToolStrip.ResumeLayout(False)
        Me._mainToolStrip.PerformLayout()
        Me._mainPanel.ResumeLayout(False)
        Me._mainSplitContainer.Panel1.ResumeLayout(False)
        Me._mainSplitContainer.Panel1.PerformLayout()
        Me._mainSplitContainer.Panel2.ResumeLayout(False)
        Me._mainSplitContainer.ResumeLayout(False)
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
    Private WithEvents _workPagePanePanel As System.Windows.Forms.Panel

End Class
End Namespace
