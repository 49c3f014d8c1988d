Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LongTermGroupConfirmDialog
    Inherits Belsara.DialogObjects.DialogBase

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
        Me._messageLabel = New System.Windows.Forms.Label
        Me._groupTitleLabel = New System.Windows.Forms.Label
        Me._summaryLabel = New System.Windows.Forms.Label
        Me._groupNumberLabel = New System.Windows.Forms.Label
        Me._beforeLabel = New System.Windows.Forms.Label
        Me._afterLabel = New System.Windows.Forms.Label
        Me._beforeTextBox = New System.Windows.Forms.TextBox
        Me._summaryTextBox = New System.Windows.Forms.TextBox
        Me._cancelButton = New System.Windows.Forms.Button
        Me._okButton = New System.Windows.Forms.Button
        Me._diagramGroupBox = New System.Windows.Forms.GroupBox
        Me._diagramPanePanel = New System.Windows.Forms.Panel
        Me._diagramPanel = New System.Windows.Forms.Panel
        Me._diagramToolStrip = New System.Windows.Forms.ToolStrip
        Me._zoomComboBox = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me._zoomInButton = New System.Windows.Forms.ToolStripButton
        Me._zoomOutButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me._allUnitSelectButton = New System.Windows.Forms.ToolStripButton
        Me._informationLabel = New System.Windows.Forms.Label
        Me._planTypeTitleLabel = New System.Windows.Forms.Label
        Me._planTypeLabel = New System.Windows.Forms.Label
        Me._diagramGroupBox.SuspendLayout()
        Me._diagramPanePanel.SuspendLayout()
        Me._diagramToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        '_messageLabel
        '
        Me._messageLabel.AutoSize = True
        Me._messageLabel.Location = New System.Drawing.Point(12, 9)
        Me._messageLabel.Name = "_messageLabel"
        Me._messageLabel.Size = New System.Drawing.Size(166, 12)
        Me._messageLabel.TabIndex = 0
        Me._messageLabel.Text = "以下の内容で上書き保存します。"
        '
        '_groupTitleLabel
        '
        Me._groupTitleLabel.AutoSize = True
        Me._groupTitleLabel.Location = New System.Drawing.Point(12, 42)
        Me._groupTitleLabel.Name = "_groupTitleLabel"
        Me._groupTitleLabel.Size = New System.Drawing.Size(63, 12)
        Me._groupTitleLabel.TabIndex = 0
        Me._groupTitleLabel.Text = "グループNo："
        '
        '_summaryLabel
        '
        Me._summaryLabel.AutoSize = True
        Me._summaryLabel.Location = New System.Drawing.Point(12, 77)
        Me._summaryLabel.Name = "_summaryLabel"
        Me._summaryLabel.Size = New System.Drawing.Size(93, 12)
        Me._summaryLabel.TabIndex = 0
        Me._summaryLabel.Text = "設計内容の要約："
        '
        '_groupNumberLabel
        '
        Me._groupNumberLabel.BackColor = System.Drawing.Color.Red
        Me._groupNumberLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._groupNumberLabel.Location = New System.Drawing.Point(109, 38)
        Me._groupNumberLabel.Name = "_groupNumberLabel"
        Me._groupNumberLabel.Size = New System.Drawing.Size(60, 21)
        Me._groupNumberLabel.TabIndex = 1
        Me._groupNumberLabel.Text = "1"
        Me._groupNumberLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_beforeLabel
        '
        Me._beforeLabel.AutoSize = True
        Me._beforeLabel.Location = New System.Drawing.Point(120, 77)
        Me._beforeLabel.Name = "_beforeLabel"
        Me._beforeLabel.Size = New System.Drawing.Size(49, 12)
        Me._beforeLabel.TabIndex = 0
        Me._beforeLabel.Text = "(変更前)"
        '
        '_afterLabel
        '
        Me._afterLabel.AutoSize = True
        Me._afterLabel.Location = New System.Drawing.Point(120, 104)
        Me._afterLabel.Name = "_afterLabel"
        Me._afterLabel.Size = New System.Drawing.Size(49, 12)
        Me._afterLabel.TabIndex = 0
        Me._afterLabel.Text = "(変更後)"
        '
        '_beforeTextBox
        '
        Me._beforeTextBox.BackColor = System.Drawing.SystemColors.Control
        Me._beforeTextBox.Location = New System.Drawing.Point(175, 74)
        Me._beforeTextBox.Name = "_beforeTextBox"
        Me._beforeTextBox.Size = New System.Drawing.Size(264, 19)
        Me._beforeTextBox.TabIndex = 2
        '
        '_summaryTextBox
        '
        Me._summaryTextBox.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._summaryTextBox.Location = New System.Drawing.Point(175, 101)
        Me._summaryTextBox.Name = "_summaryTextBox"
        Me._summaryTextBox.Size = New System.Drawing.Size(264, 19)
        Me._summaryTextBox.TabIndex = 2
        '
        '_cancelButton
        '
        Me._cancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._cancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me._cancelButton.Location = New System.Drawing.Point(375, 510)
        Me._cancelButton.Margin = New System.Windows.Forms.Padding(0)
        Me._cancelButton.Name = "_cancelButton"
        Me._cancelButton.Size = New System.Drawing.Size(75, 23)
        Me._cancelButton.TabIndex = 4
        Me._cancelButton.Text = "キャンセル"
        Me._cancelButton.UseVisualStyleBackColor = True
        '
        '_okButton
        '
        Me._okButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._okButton.Location = New System.Drawing.Point(297, 510)
        Me._okButton.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me._okButton.Name = "_okButton"
        Me._okButton.Size = New System.Drawing.Size(75, 23)
        Me._okButton.TabIndex = 5
        Me._okButton.Text = "OK"
        Me._okButton.UseVisualStyleBackColor = True
        '
        '_diagramGroupBox
        '
        Me._diagramGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me._diagramGroupBox.Controls.Add(Me._diagramPanePanel)
        Me._diagramGroupBox.Location = New System.Drawing.Point(9, 135)
        Me._diagramGroupBox.Margin = New System.Windows.Forms.Padding(0, 3, 0, 5)
        Me._diagramGroupBox.Name = "_diagramGroupBox"
        Me._diagramGroupBox.Size = New System.Drawing.Size(441, 370)
        Me._diagramGroupBox.TabIndex = 7
        Me._diagramGroupBox.TabStop = False
        Me._diagramGroupBox.Text = "このグループに属する住戸"
        '
        '_diagramPanePanel
        '
        Me._diagramPanePanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._diagramPanePanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._diagramPanePanel.Controls.Add(Me._diagramPanel)
        Me._diagramPanePanel.Controls.Add(Me._diagramToolStrip)
        Me._diagramPanePanel.Location = New System.Drawing.Point(6, 18)
        Me._diagramPanePanel.Name = "_diagramPanePanel"
        Me._diagramPanePanel.Size = New System.Drawing.Size(429, 346)
        Me._diagramPanePanel.TabIndex = 7
        '
        '_diagramPanel
        '
        Me._diagramPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._diagramPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._diagramPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._diagramPanel.Location = New System.Drawing.Point(0, 26)
        Me._diagramPanel.Name = "_diagramPanel"
        Me._diagramPanel.Size = New System.Drawing.Size(425, 316)
        Me._diagramPanel.TabIndex = 8
        '
        '_diagramToolStrip
        '
        Me._diagramToolStrip.AutoSize = False
        Me._diagramToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me._diagramToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._zoomComboBox, Me.ToolStripSeparator2, Me._zoomInButton, Me._zoomOutButton, Me.ToolStripButton6, Me.ToolStripSeparator1, Me._allUnitSelectButton})
        Me._diagramToolStrip.Location = New System.Drawing.Point(0, 0)
        Me._diagramToolStrip.Name = "_diagramToolStrip"
        Me._diagramToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me._diagramToolStrip.Size = New System.Drawing.Size(425, 26)
        Me._diagramToolStrip.TabIndex = 6
        Me._diagramToolStrip.Text = "ToolStrip1"
        '
        '_zoomComboBox
        '
        Me._zoomComboBox.AutoSize = False
        Me._zoomComboBox.Margin = New System.Windows.Forms.Padding(1, 1, 1, 2)
        Me._zoomComboBox.Name = "_zoomComboBox"
        Me._zoomComboBox.Size = New System.Drawing.Size(96, 26)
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
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Image = Global.My.Resources.Resources.ZoomArea
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Silver
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(23, 23)
        Me.ToolStripButton6.Text = "ToolStripButton6"
        Me.ToolStripButton6.Visible = False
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
        Me._allUnitSelectButton.Image = Global.My.Resources.Resources.Diagram_AllGroup
        Me._allUnitSelectButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._allUnitSelectButton.Name = "_allUnitSelectButton"
        Me._allUnitSelectButton.Size = New System.Drawing.Size(130, 22)
        Me._allUnitSelectButton.Text = "全住戸を選択する"
        '
        '_informationLabel
        '
        Me._informationLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._informationLabel.AutoSize = True
        Me._informationLabel.ForeColor = System.Drawing.Color.Blue
        Me._informationLabel.Location = New System.Drawing.Point(14, 516)
        Me._informationLabel.Name = "_informationLabel"
        Me._informationLabel.Size = New System.Drawing.Size(199, 12)
        Me._informationLabel.TabIndex = 8
        Me._informationLabel.Text = "※住戸の割り当ては後からでも行えます。"
        '
        '_planTypeTitleLabel
        '
        Me._planTypeTitleLabel.AutoSize = True
        Me._planTypeTitleLabel.Location = New System.Drawing.Point(192, 42)
        Me._planTypeTitleLabel.Margin = New System.Windows.Forms.Padding(20, 0, 3, 0)
        Me._planTypeTitleLabel.Name = "_planTypeTitleLabel"
        Me._planTypeTitleLabel.Size = New System.Drawing.Size(73, 12)
        Me._planTypeTitleLabel.TabIndex = 0
        Me._planTypeTitleLabel.Text = "設計タイプ名："
        Me._planTypeTitleLabel.Visible = False
        '
        '_planTypeLabel
        '
        Me._planTypeLabel.AutoSize = True
        Me._planTypeLabel.Location = New System.Drawing.Point(271, 42)
        Me._planTypeLabel.Name = "_planTypeLabel"
        Me._planTypeLabel.Size = New System.Drawing.Size(23, 12)
        Me._planTypeLabel.TabIndex = 0
        Me._planTypeLabel.Text = "***"
        Me._planTypeLabel.Visible = False
        '
        'LongTermGroupConfirmDialog
        '
        Me.AcceptButton = Me._okButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me._cancelButton
        Me.ClientSize = New System.Drawing.Size(459, 542)
        Me.Controls.Add(Me._informationLabel)
        Me.Controls.Add(Me._diagramGroupBox)
        Me.Controls.Add(Me._okButton)
        Me.Controls.Add(Me._cancelButton)
        Me.Controls.Add(Me._summaryTextBox)
        Me.Controls.Add(Me._beforeTextBox)
        Me.Controls.Add(Me._groupNumberLabel)
        Me.Controls.Add(Me._afterLabel)
        Me.Controls.Add(Me._beforeLabel)
        Me.Controls.Add(Me._summaryLabel)
        Me.Controls.Add(Me._planTypeLabel)
        Me.Controls.Add(Me._planTypeTitleLabel)
        Me.Controls.Add(Me._groupTitleLabel)
        Me.Controls.Add(Me._messageLabel)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(467, 300)
        Me.Name = "LongTermGroupConfirmDialog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "上書き保存の確認"
        Me._diagramGroupBox.ResumeLayout(False)
        Me._diagramPanePanel.ResumeLayout(False)
        Me._diagramToolStrip.ResumeLayout(False)
        Me._diagramToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _messageLabel As System.Windows.Forms.Label
    Friend WithEvents _groupTitleLabel As System.Windows.Forms.Label
    Friend WithEvents _summaryLabel As System.Windows.Forms.Label
    Friend WithEvents _groupNumberLabel As System.Windows.Forms.Label
    Friend WithEvents _beforeLabel As System.Windows.Forms.Label
    Friend WithEvents _afterLabel As System.Windows.Forms.Label
    Friend WithEvents _beforeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _summaryTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _cancelButton As System.Windows.Forms.Button
    Friend WithEvents _okButton As System.Windows.Forms.Button
    Friend WithEvents _diagramGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _diagramPanePanel As System.Windows.Forms.Panel
    Friend WithEvents _diagramPanel As System.Windows.Forms.Panel
    Friend WithEvents _diagramToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents _zoomComboBox As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _zoomInButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _zoomOutButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _allUnitSelectButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _informationLabel As System.Windows.Forms.Label
    Friend WithEvents _planTypeTitleLabel As System.Windows.Forms.Label
    Friend WithEvents _planTypeLabel As System.Windows.Forms.Label
End Class
End Namespace
