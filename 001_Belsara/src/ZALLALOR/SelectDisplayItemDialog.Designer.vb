Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectDisplayItemDialog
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelectDisplayItemDialog))
        Me._mainPanel = New System.Windows.Forms.Panel()
        Me._mainSheet = New GrapeCity.Win.ElTabelleSheet.Sheet()
        Me._upperPanel = New System.Windows.Forms.Panel()
        Me._infoSheet = New GrapeCity.Win.ElTabelleSheet.Sheet()
        Me._modifyEvaluationContaintsCheckBox = New System.Windows.Forms.CheckBox()
        Me._messageLabel = New System.Windows.Forms.Label()
        Me._bottomPanel = New System.Windows.Forms.Panel()
        Me._okButton = New System.Windows.Forms.Button()
        Me._cancelButton = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._rightClickContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me._setCheckToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me._resetCheckToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me._mainPanel.SuspendLayout()
        CType(Me._mainSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._upperPanel.SuspendLayout()
        CType(Me._infoSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._bottomPanel.SuspendLayout()
        Me._rightClickContextMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        '_mainPanel
        '
        Me._mainPanel.Controls.Add(Me._mainSheet)
        Me._mainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._mainPanel.Location = New System.Drawing.Point(0, 66)
        Me._mainPanel.Name = "_mainPanel"
        Me._mainPanel.Padding = New System.Windows.Forms.Padding(10, 5, 10, 5)
        Me._mainPanel.Size = New System.Drawing.Size(884, 460)
        Me._mainPanel.TabIndex = 1
        '
        '_mainSheet
        '
        Me._mainSheet.Data = CType(resources.GetObject("_mainSheet.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._mainSheet.Dock = System.Windows.Forms.DockStyle.Fill
        Me._mainSheet.Location = New System.Drawing.Point(10, 5)
        Me._mainSheet.Name = "_mainSheet"
        Me._mainSheet.Size = New System.Drawing.Size(864, 450)
        Me._mainSheet.TabIndex = 0
        '
        '_upperPanel
        '
        Me._upperPanel.Controls.Add(Me._infoSheet)
        Me._upperPanel.Controls.Add(Me._modifyEvaluationContaintsCheckBox)
        Me._upperPanel.Controls.Add(Me._messageLabel)
        Me._upperPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me._upperPanel.Location = New System.Drawing.Point(0, 0)
        Me._upperPanel.Name = "_upperPanel"
        Me._upperPanel.Size = New System.Drawing.Size(884, 66)
        Me._upperPanel.TabIndex = 2
        '
        '_infoSheet
        '
        Me._infoSheet.AutoSize = True
        Me._infoSheet.Data = CType(resources.GetObject("_infoSheet.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._infoSheet.Location = New System.Drawing.Point(10, 24)
        Me._infoSheet.Name = "_infoSheet"
        Me._infoSheet.Size = New System.Drawing.Size(673, 38)
        Me._infoSheet.TabIndex = 9
        Me._infoSheet.TabStop = False
        '
        '_modifyEvaluationContaintsCheckBox
        '
        Me._modifyEvaluationContaintsCheckBox.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me._modifyEvaluationContaintsCheckBox.AutoSize = True
        Me._modifyEvaluationContaintsCheckBox.Location = New System.Drawing.Point(750, 27)
        Me._modifyEvaluationContaintsCheckBox.Name = "_modifyEvaluationContaintsCheckBox"
        Me._modifyEvaluationContaintsCheckBox.Size = New System.Drawing.Size(110, 28)
        Me._modifyEvaluationContaintsCheckBox.TabIndex = 8
        Me._modifyEvaluationContaintsCheckBox.Text = " 性能表示項目の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 追加・削除を行う"
        Me._modifyEvaluationContaintsCheckBox.UseVisualStyleBackColor = True
        '
        '_messageLabel
        '
        Me._messageLabel.AutoSize = True
        Me._messageLabel.Location = New System.Drawing.Point(10, 9)
        Me._messageLabel.Name = "_messageLabel"
        Me._messageLabel.Size = New System.Drawing.Size(245, 12)
        Me._messageLabel.TabIndex = 7
        Me._messageLabel.Text = "設計内容を変更する表示事項を選択してください。"
        '
        '_bottomPanel
        '
        Me._bottomPanel.Controls.Add(Me._okButton)
        Me._bottomPanel.Controls.Add(Me._cancelButton)
        Me._bottomPanel.Controls.Add(Me.Label3)
        Me._bottomPanel.Controls.Add(Me.Label2)
        Me._bottomPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me._bottomPanel.Location = New System.Drawing.Point(0, 526)
        Me._bottomPanel.Name = "_bottomPanel"
        Me._bottomPanel.Size = New System.Drawing.Size(884, 36)
        Me._bottomPanel.TabIndex = 0
        '
        '_okButton
        '
        Me._okButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._okButton.Location = New System.Drawing.Point(596, 7)
        Me._okButton.Name = "_okButton"
        Me._okButton.Size = New System.Drawing.Size(196, 23)
        Me._okButton.TabIndex = 9
        Me._okButton.Text = "変更する表示事項を確定して閉じる"
        Me._okButton.UseVisualStyleBackColor = True
        '
        '_cancelButton
        '
        Me._cancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._cancelButton.Location = New System.Drawing.Point(799, 7)
        Me._cancelButton.Margin = New System.Windows.Forms.Padding(0)
        Me._cancelButton.Name = "_cancelButton"
        Me._cancelButton.Size = New System.Drawing.Size(75, 23)
        Me._cancelButton.TabIndex = 10
        Me._cancelButton.Text = "キャンセル"
        Me._cancelButton.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(12, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(371, 12)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "※住戸を分割した場合の交付番号については、ERIまでお問い合わせください。"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(12, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(274, 12)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "※住戸を結合した場合は、交付番号を入力してください。"
        '
        '_rightClickContextMenuStrip
        '
        Me._rightClickContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._setCheckToolStripMenuItem, Me._resetCheckToolStripMenuItem})
        Me._rightClickContextMenuStrip.Name = "_rightClickContextMenuStrip"
        Me._rightClickContextMenuStrip.Size = New System.Drawing.Size(160, 48)
        '
        '_setCheckToolStripMenuItem
        '
        Me._setCheckToolStripMenuItem.Name = "_setCheckToolStripMenuItem"
        Me._setCheckToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me._setCheckToolStripMenuItem.Text = "チェックする"
        '
        '_resetCheckToolStripMenuItem
        '
        Me._resetCheckToolStripMenuItem.Name = "_resetCheckToolStripMenuItem"
        Me._resetCheckToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me._resetCheckToolStripMenuItem.Text = "チェックを解除する"
        '
        'SelectDisplayItemDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 562)
        Me.Controls.Add(Me._mainPanel)
        Me.Controls.Add(Me._upperPanel)
        Me.Controls.Add(Me._bottomPanel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "SelectDisplayItemDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "変更する表示事項の選択"
        Me._mainPanel.ResumeLayout(False)
        CType(Me._mainSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me._upperPanel.ResumeLayout(False)
        Me._upperPanel.PerformLayout()
        CType(Me._infoSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me._bottomPanel.ResumeLayout(False)
        Me._bottomPanel.PerformLayout()
        Me._rightClickContextMenuStrip.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _bottomPanel As System.Windows.Forms.Panel
    Friend WithEvents _mainPanel As System.Windows.Forms.Panel
    Friend WithEvents _mainSheet As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _upperPanel As System.Windows.Forms.Panel
    Friend WithEvents _modifyEvaluationContaintsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _messageLabel As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents _okButton As System.Windows.Forms.Button
    Private WithEvents _cancelButton As System.Windows.Forms.Button
    Friend WithEvents _infoSheet As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _rightClickContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _setCheckToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _resetCheckToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
