Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LongTermGroupDiagramForm
    Inherits System.Windows.Forms.Form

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
        Me._dockingButton = New System.Windows.Forms.Button()
        Me._groupSplitContainer = New System.Windows.Forms.SplitContainer()
        Me._diagramPanePanel = New System.Windows.Forms.Panel()
        Me._diagramPanel = New System.Windows.Forms.Panel()
        Me._diagramToolStrip = New System.Windows.Forms.ToolStrip()
        Me._zoomComboBox = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me._zoomInButton = New System.Windows.Forms.ToolStripButton()
        Me._zoomOutButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me._allUnitSelectButton = New System.Windows.Forms.ToolStripButton()
        Me._groupPanePanel = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me._groupListView = New System.Windows.Forms.ListView()
        Me._groupNumber = New System.Windows.Forms.ColumnHeader()
        Me._groupSummary = New System.Windows.Forms.ColumnHeader()
        Me._titleLabel = New System.Windows.Forms.Label()
        Me._groupingToolStrip = New System.Windows.Forms.ToolStrip()
        Me._sortGroupToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me._groupSplitContainer.Panel1.SuspendLayout()
        Me._groupSplitContainer.Panel2.SuspendLayout()
        Me._groupSplitContainer.SuspendLayout()
        Me._diagramPanePanel.SuspendLayout()
        Me._diagramToolStrip.SuspendLayout()
        Me._groupPanePanel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me._groupingToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        '_dockingButton
        '
        Me._dockingButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._dockingButton.BackColor = System.Drawing.SystemColors.Control
        Me._dockingButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._dockingButton.Location = New System.Drawing.Point(282, 1)
        Me._dockingButton.Name = "_dockingButton"
        Me._dockingButton.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me._dockingButton.Size = New System.Drawing.Size(20, 19)
        Me._dockingButton.TabIndex = 0
        Me._dockingButton.Text = "+"
        Me._dockingButton.UseVisualStyleBackColor = False
        Me._dockingButton.Visible = False
        '
        '_groupSplitContainer
        '
        Me._groupSplitContainer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._groupSplitContainer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._groupSplitContainer.Location = New System.Drawing.Point(0, 21)
        Me._groupSplitContainer.Margin = New System.Windows.Forms.Padding(0)
        Me._groupSplitContainer.Name = "_groupSplitContainer"
        Me._groupSplitContainer.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        '_groupSplitContainer.Panel1
        '
        Me._groupSplitContainer.Panel1.Controls.Add(Me._diagramPanePanel)
        '
        '_groupSplitContainer.Panel2
        '
        Me._groupSplitContainer.Panel2.Controls.Add(Me._groupPanePanel)
        Me._groupSplitContainer.Size = New System.Drawing.Size(303, 549)
        Me._groupSplitContainer.SplitterDistance = 339
        Me._groupSplitContainer.TabIndex = 3
        '
        '_diagramPanePanel
        '
        Me._diagramPanePanel.Controls.Add(Me._diagramPanel)
        Me._diagramPanePanel.Controls.Add(Me._diagramToolStrip)
        Me._diagramPanePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._diagramPanePanel.Location = New System.Drawing.Point(0, 0)
        Me._diagramPanePanel.Margin = New System.Windows.Forms.Padding(0)
        Me._diagramPanePanel.Name = "_diagramPanePanel"
        Me._diagramPanePanel.Size = New System.Drawing.Size(301, 337)
        Me._diagramPanePanel.TabIndex = 0
        '
        '_diagramPanel
        '
        Me._diagramPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._diagramPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._diagramPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._diagramPanel.Location = New System.Drawing.Point(0, 26)
        Me._diagramPanel.Name = "_diagramPanel"
        Me._diagramPanel.Size = New System.Drawing.Size(301, 311)
        Me._diagramPanel.TabIndex = 8
        '
        '_diagramToolStrip
        '
        Me._diagramToolStrip.AutoSize = False
        Me._diagramToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me._diagramToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._zoomComboBox, Me.ToolStripSeparator2, Me._zoomInButton, Me._zoomOutButton, Me.ToolStripSeparator1, Me._allUnitSelectButton})
        Me._diagramToolStrip.Location = New System.Drawing.Point(0, 0)
        Me._diagramToolStrip.Name = "_diagramToolStrip"
        Me._diagramToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me._diagramToolStrip.Size = New System.Drawing.Size(301, 26)
        Me._diagramToolStrip.TabIndex = 6
        Me._diagramToolStrip.Text = "ToolStrip1"
        '
        '_zoomComboBox
        '
        Me._zoomComboBox.AutoSize = False
        Me._zoomComboBox.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._zoomComboBox.Name = "_zoomComboBox"
        Me._zoomComboBox.Size = New System.Drawing.Size(90, 20)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 26)
        '
        '_zoomInButton
        '
        Me._zoomInButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._zoomInButton.Image = Global.My.Resources.Resources.ZoomIn
        Me._zoomInButton.ImageTransparentColor = System.Drawing.Color.Silver
        Me._zoomInButton.Name = "_zoomInButton"
        Me._zoomInButton.Size = New System.Drawing.Size(23, 23)
        Me._zoomInButton.Text = "ToolStripButton4"
        '
        '_zoomOutButton
        '
        Me._zoomOutButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._zoomOutButton.Image = Global.My.Resources.Resources.ZoomOut
        Me._zoomOutButton.ImageTransparentColor = System.Drawing.Color.Silver
        Me._zoomOutButton.Name = "_zoomOutButton"
        Me._zoomOutButton.Size = New System.Drawing.Size(23, 23)
        Me._zoomOutButton.Text = "ToolStripButton5"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 26)
        '
        '_allUnitSelectButton
        '
        Me._allUnitSelectButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me._allUnitSelectButton.AutoSize = False
        Me._allUnitSelectButton.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._allUnitSelectButton.Image = Global.My.Resources.Resources.Diagram_AllGroup
        Me._allUnitSelectButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._allUnitSelectButton.Margin = New System.Windows.Forms.Padding(0, 1, 22, 2)
        Me._allUnitSelectButton.Name = "_allUnitSelectButton"
        Me._allUnitSelectButton.Size = New System.Drawing.Size(100, 22)
        Me._allUnitSelectButton.Text = "全住戸を選択"
        Me._allUnitSelectButton.Visible = False
        '
        '_groupPanePanel
        '
        Me._groupPanePanel.Controls.Add(Me.Panel1)
        Me._groupPanePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._groupPanePanel.Location = New System.Drawing.Point(0, 0)
        Me._groupPanePanel.Name = "_groupPanePanel"
        Me._groupPanePanel.Size = New System.Drawing.Size(301, 204)
        Me._groupPanePanel.TabIndex = 8
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me._groupListView)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(301, 204)
        Me.Panel1.TabIndex = 7
        '
        '_groupListView
        '
        Me._groupListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._groupNumber, Me._groupSummary})
        Me._groupListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me._groupListView.GridLines = True
        Me._groupListView.Location = New System.Drawing.Point(0, 0)
        Me._groupListView.Name = "_groupListView"
        Me._groupListView.OwnerDraw = True
        Me._groupListView.Size = New System.Drawing.Size(301, 204)
        Me._groupListView.TabIndex = 7
        Me._groupListView.UseCompatibleStateImageBehavior = False
        Me._groupListView.View = System.Windows.Forms.View.Details
        '
        '_groupNumber
        '
        Me._groupNumber.Text = "グループ"
        Me._groupNumber.Width = 50
        '
        '_groupSummary
        '
        Me._groupSummary.Text = "設計内容の要約"
        Me._groupSummary.Width = 196
        '
        '_titleLabel
        '
        Me._titleLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._titleLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._titleLabel.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._titleLabel.Location = New System.Drawing.Point(0, 0)
        Me._titleLabel.Name = "_titleLabel"
        Me._titleLabel.Size = New System.Drawing.Size(303, 21)
        Me._titleLabel.TabIndex = 6
        Me._titleLabel.Text = " グループ分類図"
        Me._titleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_groupingToolStrip
        '
        Me._groupingToolStrip.Dock = System.Windows.Forms.DockStyle.Bottom
        Me._groupingToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me._groupingToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._sortGroupToolStripButton})
        Me._groupingToolStrip.Location = New System.Drawing.Point(0, 546)
        Me._groupingToolStrip.Name = "_groupingToolStrip"
        Me._groupingToolStrip.Size = New System.Drawing.Size(303, 25)
        Me._groupingToolStrip.TabIndex = 7
        Me._groupingToolStrip.Text = "ToolStrip1"
        '
        '_sortGroupToolStripButton
        '
        Me._sortGroupToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me._sortGroupToolStripButton.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._sortGroupToolStripButton.Image = Global.My.Resources.Resources.SortGroup
        Me._sortGroupToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._sortGroupToolStripButton.Margin = New System.Windows.Forms.Padding(5, 2, 0, 2)
        Me._sortGroupToolStripButton.Name = "_sortGroupToolStripButton"
        Me._sortGroupToolStripButton.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me._sortGroupToolStripButton.Size = New System.Drawing.Size(136, 21)
        Me._sortGroupToolStripButton.Text = " グループの並べ替え..."
        '
        'LongTermGroupDiagramForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(303, 571)
        Me.Controls.Add(Me._groupingToolStrip)
        Me.Controls.Add(Me._dockingButton)
        Me.Controls.Add(Me._titleLabel)
        Me.Controls.Add(Me._groupSplitContainer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "LongTermGroupDiagramForm"
        Me.Text = "グループ分類図"
        Me._groupSplitContainer.Panel1.ResumeLayout(False)
        Me._groupSplitContainer.Panel2.ResumeLayout(False)
        Me._groupSplitContainer.ResumeLayout(False)
        Me._diagramPanePanel.ResumeLayout(False)
        Me._diagramToolStrip.ResumeLayout(False)
        Me._diagramToolStrip.PerformLayout()
        Me._groupPanePanel.ResumeLayout(False)
        Me._groupingToolStrip.ResumeLayout(False)
        Me._groupingToolStrip.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _dockingButton As System.Windows.Forms.Button
    Friend WithEvents _groupSplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents _titleLabel As System.Windows.Forms.Label
    Friend WithEvents _diagramPanePanel As System.Windows.Forms.Panel
    Friend WithEvents _diagramPanel As System.Windows.Forms.Panel
    Friend WithEvents _diagramToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents _zoomComboBox As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _zoomInButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _zoomOutButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _allUnitSelectButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _groupPanePanel As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents _groupListView As System.Windows.Forms.ListView
    Friend WithEvents _groupNumber As System.Windows.Forms.ColumnHeader
    Friend WithEvents _groupSummary As System.Windows.Forms.ColumnHeader
    Friend WithEvents _groupingToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents _sortGroupToolStripButton As System.Windows.Forms.ToolStripButton
End Class
End Namespace
