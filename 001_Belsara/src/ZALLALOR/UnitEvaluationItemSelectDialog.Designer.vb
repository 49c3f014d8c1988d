Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UnitEvaluationItemSelectDialog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UnitEvaluationItemSelectDialog))
        Me._cancelButton = New System.Windows.Forms.Button
        Me._bottomPanel = New System.Windows.Forms.Panel
        Me._okButton = New System.Windows.Forms.Button
        Me._afterEvalLabel = New System.Windows.Forms.Label
        Me._thermalInfoLabel = New System.Windows.Forms.Label
        Me._thermalLabel = New System.Windows.Forms.Label
        Me._essentialColorLabel = New System.Windows.Forms.Label
        Me._informationLabel = New System.Windows.Forms.Label
        Me._middlePanel = New System.Windows.Forms.Panel
        Me._dataSheet = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._bottomPanel.SuspendLayout()
        Me._middlePanel.SuspendLayout()
        CType(Me._dataSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_cancelButton
        '
        Me._cancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._cancelButton.Location = New System.Drawing.Point(724, 8)
        Me._cancelButton.Name = "_cancelButton"
        Me._cancelButton.Size = New System.Drawing.Size(75, 23)
        Me._cancelButton.TabIndex = 3
        Me._cancelButton.Text = "キャンセル"
        Me._cancelButton.UseVisualStyleBackColor = True
        '
        '_bottomPanel
        '
        Me._bottomPanel.Controls.Add(Me._okButton)
        Me._bottomPanel.Controls.Add(Me._afterEvalLabel)
        Me._bottomPanel.Controls.Add(Me._thermalInfoLabel)
        Me._bottomPanel.Controls.Add(Me._thermalLabel)
        Me._bottomPanel.Controls.Add(Me._essentialColorLabel)
        Me._bottomPanel.Controls.Add(Me._informationLabel)
        Me._bottomPanel.Controls.Add(Me._cancelButton)
        Me._bottomPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me._bottomPanel.Location = New System.Drawing.Point(0, 514)
        Me._bottomPanel.Name = "_bottomPanel"
        Me._bottomPanel.Size = New System.Drawing.Size(806, 38)
        Me._bottomPanel.TabIndex = 1
        '
        '_okButton
        '
        Me._okButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._okButton.Location = New System.Drawing.Point(616, 8)
        Me._okButton.Name = "_okButton"
        Me._okButton.Size = New System.Drawing.Size(100, 23)
        Me._okButton.TabIndex = 2
        Me._okButton.Text = "確定して閉じる"
        Me._okButton.UseVisualStyleBackColor = True
        '
        '_afterEvalLabel
        '
        Me._afterEvalLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._afterEvalLabel.AutoSize = True
        Me._afterEvalLabel.ForeColor = System.Drawing.Color.Red
        Me._afterEvalLabel.Location = New System.Drawing.Point(570, 14)
        Me._afterEvalLabel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me._afterEvalLabel.Name = "_afterEvalLabel"
        Me._afterEvalLabel.Size = New System.Drawing.Size(155, 12)
        Me._afterEvalLabel.TabIndex = 8
        Me._afterEvalLabel.Text = "評価済物件は変更できません。"
        '
        '_thermalInfoLabel
        '
        Me._thermalInfoLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._thermalInfoLabel.AutoSize = True
        Me._thermalInfoLabel.Location = New System.Drawing.Point(227, 13)
        Me._thermalInfoLabel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me._thermalInfoLabel.Name = "_thermalInfoLabel"
        Me._thermalInfoLabel.Size = New System.Drawing.Size(207, 12)
        Me._thermalInfoLabel.TabIndex = 7
        Me._thermalInfoLabel.Text = "[5-1] と [5-2] は、どちらか選択必須です。"
        '
        '_thermalLabel
        '
        Me._thermalLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._thermalLabel.BackColor = System.Drawing.Color.LemonChiffon
        Me._thermalLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._thermalLabel.Location = New System.Drawing.Point(186, 11)
        Me._thermalLabel.Name = "_thermalLabel"
        Me._thermalLabel.Size = New System.Drawing.Size(40, 16)
        Me._thermalLabel.TabIndex = 6
        '
        '_essentialColorLabel
        '
        Me._essentialColorLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._essentialColorLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._essentialColorLabel.Location = New System.Drawing.Point(12, 11)
        Me._essentialColorLabel.Name = "_essentialColorLabel"
        Me._essentialColorLabel.Size = New System.Drawing.Size(40, 16)
        Me._essentialColorLabel.TabIndex = 5
        '
        '_informationLabel
        '
        Me._informationLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._informationLabel.AutoSize = True
        Me._informationLabel.Location = New System.Drawing.Point(55, 13)
        Me._informationLabel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me._informationLabel.Name = "_informationLabel"
        Me._informationLabel.Size = New System.Drawing.Size(115, 12)
        Me._informationLabel.TabIndex = 4
        Me._informationLabel.Text = "は選択必須項目です。"
        '
        '_middlePanel
        '
        Me._middlePanel.Controls.Add(Me._dataSheet)
        Me._middlePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._middlePanel.Location = New System.Drawing.Point(0, 0)
        Me._middlePanel.Name = "_middlePanel"
        Me._middlePanel.Padding = New System.Windows.Forms.Padding(12, 12, 12, 6)
        Me._middlePanel.Size = New System.Drawing.Size(806, 514)
        Me._middlePanel.TabIndex = 4
        '
        '_dataSheet
        '
        Me._dataSheet.Data = CType(resources.GetObject("_dataSheet.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._dataSheet.Dock = System.Windows.Forms.DockStyle.Fill
        Me._dataSheet.Location = New System.Drawing.Point(12, 12)
        Me._dataSheet.Margin = New System.Windows.Forms.Padding(3, 3, 3, 8)
        Me._dataSheet.Name = "_dataSheet"
        Me._dataSheet.Size = New System.Drawing.Size(782, 496)
        Me._dataSheet.TabIndex = 1
        '
        'UnitEvaluationItemSelectDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(806, 552)
        Me.Controls.Add(Me._middlePanel)
        Me.Controls.Add(Me._bottomPanel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "UnitEvaluationItemSelectDialog"
        Me.Text = "住戸ごとの性能表示項目の選択"
        Me._bottomPanel.ResumeLayout(False)
        Me._bottomPanel.PerformLayout()
        Me._middlePanel.ResumeLayout(False)
        CType(Me._dataSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _cancelButton As System.Windows.Forms.Button
    Friend WithEvents _bottomPanel As System.Windows.Forms.Panel
    Friend WithEvents _okButton As System.Windows.Forms.Button
    Friend WithEvents _middlePanel As System.Windows.Forms.Panel
    Friend WithEvents _dataSheet As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _essentialColorLabel As System.Windows.Forms.Label
    Friend WithEvents _informationLabel As System.Windows.Forms.Label
    Friend WithEvents _afterEvalLabel As System.Windows.Forms.Label
    Friend WithEvents _thermalInfoLabel As System.Windows.Forms.Label
    Friend WithEvents _thermalLabel As System.Windows.Forms.Label
End Class
End Namespace
