Namespace Belsara.DialogObjects
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LiquefactionTextInputDialog
    Inherits DialogBase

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LiquefactionTextInputDialog))
        Me._bottomPanel = New System.Windows.Forms.Panel
        Me._wordWrapLabel = New System.Windows.Forms.Label
        Me._warningLabel = New System.Windows.Forms.Label
        Me._btnClose = New System.Windows.Forms.Button
        Me._btnCancel = New System.Windows.Forms.Button
        Me._btnExec = New System.Windows.Forms.Button
        Me._topPanel = New System.Windows.Forms.Panel
        Me._dataResetButton = New System.Windows.Forms.Button
        Me._deleteRadioButton = New System.Windows.Forms.RadioButton
        Me._updateRadioButton = New System.Windows.Forms.RadioButton
        Me._readRadioButton = New System.Windows.Forms.RadioButton
        Me._titleLabel = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me._mainPanel = New System.Windows.Forms.Panel
        Me._sheet = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._bottomPanel.SuspendLayout()
        Me._topPanel.SuspendLayout()
        Me._mainPanel.SuspendLayout()
        CType(Me._sheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_bottomPanel
        '
        Me._bottomPanel.Controls.Add(Me._wordWrapLabel)
        Me._bottomPanel.Controls.Add(Me._warningLabel)
        Me._bottomPanel.Controls.Add(Me._btnClose)
        Me._bottomPanel.Controls.Add(Me._btnCancel)
        Me._bottomPanel.Controls.Add(Me._btnExec)
        Me._bottomPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me._bottomPanel.Location = New System.Drawing.Point(0, 408)
        Me._bottomPanel.Name = "_bottomPanel"
        Me._bottomPanel.Size = New System.Drawing.Size(624, 44)
        Me._bottomPanel.TabIndex = 2
        '
        '_wordWrapLabel
        '
        Me._wordWrapLabel.AutoSize = True
        Me._wordWrapLabel.ForeColor = System.Drawing.Color.Blue
        Me._wordWrapLabel.Location = New System.Drawing.Point(18, 23)
        Me._wordWrapLabel.Name = "_wordWrapLabel"
        Me._wordWrapLabel.Size = New System.Drawing.Size(205, 12)
        Me._wordWrapLabel.TabIndex = 4
        Me._wordWrapLabel.Text = "※セル内改行は Ctrl+Enter で入力します"
        '
        '_warningLabel
        '
        Me._warningLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._warningLabel.AutoSize = True
        Me._warningLabel.ForeColor = System.Drawing.Color.Red
        Me._warningLabel.Location = New System.Drawing.Point(18, 6)
        Me._warningLabel.Name = "_warningLabel"
        Me._warningLabel.Size = New System.Drawing.Size(188, 12)
        Me._warningLabel.TabIndex = 3
        Me._warningLabel.Text = "※呼び出し元の文章は変更されません"
        '
        '_btnClose
        '
        Me._btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._btnClose.Location = New System.Drawing.Point(537, 10)
        Me._btnClose.Name = "_btnClose"
        Me._btnClose.Size = New System.Drawing.Size(75, 23)
        Me._btnClose.TabIndex = 2
        Me._btnClose.Text = "閉じる"
        Me._btnClose.UseVisualStyleBackColor = True
        '
        '_btnCancel
        '
        Me._btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._btnCancel.Location = New System.Drawing.Point(456, 10)
        Me._btnCancel.Name = "_btnCancel"
        Me._btnCancel.Size = New System.Drawing.Size(75, 23)
        Me._btnCancel.TabIndex = 1
        Me._btnCancel.Text = "キャンセル"
        Me._btnCancel.UseVisualStyleBackColor = True
        '
        '_btnExec
        '
        Me._btnExec.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._btnExec.Location = New System.Drawing.Point(339, 10)
        Me._btnExec.Name = "_btnExec"
        Me._btnExec.Size = New System.Drawing.Size(75, 23)
        Me._btnExec.TabIndex = 0
        Me._btnExec.Text = "確定"
        Me._btnExec.UseVisualStyleBackColor = True
        '
        '_topPanel
        '
        Me._topPanel.Controls.Add(Me._dataResetButton)
        Me._topPanel.Controls.Add(Me._deleteRadioButton)
        Me._topPanel.Controls.Add(Me._updateRadioButton)
        Me._topPanel.Controls.Add(Me._readRadioButton)
        Me._topPanel.Controls.Add(Me._titleLabel)
        Me._topPanel.Controls.Add(Me.Label2)
        Me._topPanel.Controls.Add(Me.Label1)
        Me._topPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me._topPanel.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._topPanel.Location = New System.Drawing.Point(0, 0)
        Me._topPanel.Name = "_topPanel"
        Me._topPanel.Size = New System.Drawing.Size(624, 60)
        Me._topPanel.TabIndex = 0
        '
        '_dataResetButton
        '
        Me._dataResetButton.Location = New System.Drawing.Point(480, 12)
        Me._dataResetButton.Name = "_dataResetButton"
        Me._dataResetButton.Size = New System.Drawing.Size(124, 23)
        Me._dataResetButton.TabIndex = 6
        Me._dataResetButton.TabStop = False
        Me._dataResetButton.Text = "DataReset (Debug)"
        Me._dataResetButton.UseVisualStyleBackColor = True
        Me._dataResetButton.Visible = False
        '
        '_deleteRadioButton
        '
        Me._deleteRadioButton.AutoSize = True
        Me._deleteRadioButton.Location = New System.Drawing.Point(290, 34)
        Me._deleteRadioButton.Name = "_deleteRadioButton"
        Me._deleteRadioButton.Size = New System.Drawing.Size(51, 17)
        Me._deleteRadioButton.TabIndex = 5
        Me._deleteRadioButton.TabStop = True
        Me._deleteRadioButton.Text = "削除"
        Me._deleteRadioButton.UseVisualStyleBackColor = True
        '
        '_updateRadioButton
        '
        Me._updateRadioButton.AutoSize = True
        Me._updateRadioButton.Location = New System.Drawing.Point(183, 34)
        Me._updateRadioButton.Name = "_updateRadioButton"
        Me._updateRadioButton.Size = New System.Drawing.Size(84, 17)
        Me._updateRadioButton.TabIndex = 4
        Me._updateRadioButton.TabStop = True
        Me._updateRadioButton.Text = "追加・更新"
        Me._updateRadioButton.UseVisualStyleBackColor = True
        '
        '_readRadioButton
        '
        Me._readRadioButton.AutoSize = True
        Me._readRadioButton.Location = New System.Drawing.Point(103, 34)
        Me._readRadioButton.Name = "_readRadioButton"
        Me._readRadioButton.Size = New System.Drawing.Size(51, 17)
        Me._readRadioButton.TabIndex = 3
        Me._readRadioButton.TabStop = True
        Me._readRadioButton.Text = "参照"
        Me._readRadioButton.UseVisualStyleBackColor = True
        '
        '_titleLabel
        '
        Me._titleLabel.AutoSize = True
        Me._titleLabel.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._titleLabel.Location = New System.Drawing.Point(100, 12)
        Me._titleLabel.Name = "_titleLabel"
        Me._titleLabel.Size = New System.Drawing.Size(80, 13)
        Me._titleLabel.TabIndex = 1
        Me._titleLabel.Text = "液状化マップ"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(31, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "処　理   ："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(30, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "項目名　："
        '
        '_mainPanel
        '
        Me._mainPanel.Controls.Add(Me._sheet)
        Me._mainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me._mainPanel.Location = New System.Drawing.Point(0, 60)
        Me._mainPanel.Name = "_mainPanel"
        Me._mainPanel.Padding = New System.Windows.Forms.Padding(20, 5, 20, 5)
        Me._mainPanel.Size = New System.Drawing.Size(624, 348)
        Me._mainPanel.TabIndex = 1
        '
        '_sheet
        '
        Me._sheet.Data = CType(resources.GetObject("_sheet.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._sheet.Dock = System.Windows.Forms.DockStyle.Fill
        Me._sheet.Location = New System.Drawing.Point(20, 5)
        Me._sheet.Name = "_sheet"
        Me._sheet.Size = New System.Drawing.Size(584, 338)
        Me._sheet.TabIndex = 0
        '
        'LiquefactionTextInputDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(624, 452)
        Me.Controls.Add(Me._mainPanel)
        Me.Controls.Add(Me._topPanel)
        Me.Controls.Add(Me._bottomPanel)
        Me.Name = "LiquefactionTextInputDialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "地盤の液状化に関すること　参照・登録"
        Me._bottomPanel.ResumeLayout(False)
        Me._bottomPanel.PerformLayout()
        Me._topPanel.ResumeLayout(False)
        Me._topPanel.PerformLayout()
        Me._mainPanel.ResumeLayout(False)
        CType(Me._sheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _bottomPanel As System.Windows.Forms.Panel
    Friend WithEvents _warningLabel As System.Windows.Forms.Label
    Friend WithEvents _btnClose As System.Windows.Forms.Button
    Friend WithEvents _btnCancel As System.Windows.Forms.Button
    Friend WithEvents _btnExec As System.Windows.Forms.Button
    Friend WithEvents _topPanel As System.Windows.Forms.Panel
    Friend WithEvents _deleteRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _updateRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _readRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _titleLabel As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _mainPanel As System.Windows.Forms.Panel
    Friend WithEvents _sheet As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _dataResetButton As System.Windows.Forms.Button
    Friend WithEvents _wordWrapLabel As System.Windows.Forms.Label

End Class
End Namespace
