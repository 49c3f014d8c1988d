Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ApplicationLiquefactionContainer
    Inherits ContainerFormBase

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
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
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._mainToolStrip = New System.Windows.Forms.ToolStrip()
        Me._returnMenuToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me._helpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me._importToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me._mainPanel = New System.Windows.Forms.Panel()
        Me._mainSplitContainer = New System.Windows.Forms.SplitContainer()
        Me.workPagesToolStrip = New System.Windows.Forms.ToolStrip()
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
        Me._mainToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._returnMenuToolStripButton, Me._helpToolStripButton, Me._importToolStripSeparator})
        Me._mainToolStrip.Location = New System.Drawing.Point(0, 0)
        Me._mainToolStrip.Name = "_mainToolStrip"
        Me._mainToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me._mainToolStrip.Size = New System.Drawing.Size(817, 31)
        Me._mainToolStrip.TabIndex = 3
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
        Me._returnMenuToolStripButton.Size = New System.Drawing.Size(191, 28)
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
        Me._helpToolStripButton.Size = New System.Drawing.Size(131, 28)
        Me._helpToolStripButton.Text = "操作方法の表示"
        '
        '_importToolStripSeparator
        '
        Me._importToolStripSeparator.Margin = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me._importToolStripSeparator.Name = "_importToolStripSeparator"
        Me._importToolStripSeparator.Size = New System.Drawing.Size(6, 31)
        '
        '_mainPanel
        '
        Me._mainPanel.Controls.Add(Me._mainSplitContainer)
        Me._mainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._mainPanel.Location = New System.Drawing.Point(0, 31)
        Me._mainPanel.Name = "_mainPanel"
        Me._mainPanel.Size = New System.Drawing.Size(817, 543)
        Me._mainPanel.TabIndex = 30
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
        Me._mainSplitContainer.Panel1.Controls.Add(Me.workPagesToolStrip)
        '
        '_mainSplitContainer.Panel2
        '
        Me._mainSplitContainer.Panel2.Controls.Add(Me._workPagePanePanel)
        Me._mainSplitContainer.Size = New System.Drawing.Size(817, 543)
        Me._mainSplitContainer.SplitterDistance = 216
        Me._mainSplitContainer.SplitterWidth = 2
        Me._mainSplitContainer.TabIndex = 0
        '
        'workPagesToolStrip
        '
        Me.workPagesToolStrip.Dock = System.Windows.Forms.DockStyle.Fill
        Me.workPagesToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.workPagesToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.workPagesToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.workPagesToolStrip.Name = "workPagesToolStrip"
        Me.workPagesToolStrip.Padding = New System.Windows.Forms.Padding(0)
        Me.workPagesToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.workPagesToolStrip.ShowItemToolTips = False
        Me.workPagesToolStrip.Size = New System.Drawing.Size(214, 541)
        Me.workPagesToolStrip.Stretch = True
        Me.workPagesToolStrip.TabIndex = 32
        '
        '_workPagePanePanel
        '
        Me._workPagePanePanel.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me._workPagePanePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._workPagePanePanel.Location = New System.Drawing.Point(0, 0)
        Me._workPagePanePanel.Name = "_workPagePanePanel"
        Me._workPagePanePanel.Padding = New System.Windows.Forms.Padding(1, 0, 0, 1)
        Me._workPagePanePanel.Size = New System.Drawing.Size(597, 541)
        Me._workPagePanePanel.TabIndex = 30
        '
        'ApplicationLiquefactionContainer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(817, 574)
        Me.Controls.Add(Me._mainPanel)
        Me.Controls.Add(Me._mainToolStrip)
        Me.Name = "ApplicationLiquefactionContainer"
        Me.Text = "ApplicationContainer"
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
    Private WithEvents workPagesToolStrip As System.Windows.Forms.ToolStrip
    Private WithEvents _workPagePanePanel As System.Windows.Forms.Panel
    Friend WithEvents _importToolStripSeparator As System.Windows.Forms.ToolStripSeparator
End Class
End Namespace
