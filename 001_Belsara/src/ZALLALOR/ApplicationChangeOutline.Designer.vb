Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ApplicationChangeOutline
    Inherits WorkPageFormBase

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ApplicationChangeOutline))
        Me._updateGroupBox = New System.Windows.Forms.GroupBox
        Me._modifyRangeLabel = New System.Windows.Forms.Label
        Me._partPanel = New System.Windows.Forms.Panel
        Me._changeModifyRangeButton = New System.Windows.Forms.Button
        Me._quantityLabel = New System.Windows.Forms.Label
        Me._HQuantity = New System.Windows.Forms.Label
        Me._registIssueNumberButton = New System.Windows.Forms.Button
        Me._allPanel = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me._TIssue = New System.Windows.Forms.Label
        Me._issueBranchTo = New System.Windows.Forms.TextBox
        Me._HFromTo = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me._issueBranchFrom = New System.Windows.Forms.TextBox
        Me._issueNumber3 = New System.Windows.Forms.TextBox
        Me._HIssue = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me._issueNumber2 = New System.Windows.Forms.TextBox
        Me._editAllIssueNumbersButton = New System.Windows.Forms.Button
        Me._outlinePanel = New System.Windows.Forms.Panel
        Me._inputSeparateButton = New System.Windows.Forms.Button
        Me._separateSheet = New System.Windows.Forms.RadioButton
        Me._outline = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._titleSheet = New System.Windows.Forms.RadioButton
        Me._issueBody = New ZALLALOR.WheelEventCancelComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me._roomCountInformationLabel = New System.Windows.Forms.Label
        Me._HIssueBody = New System.Windows.Forms.Label
        Me._issueDate = New System.Windows.Forms.DateTimePicker
        Me._HIssueDate = New System.Windows.Forms.Label
        Me._HIssueNumber = New System.Windows.Forms.Label
        Me._HMode = New System.Windows.Forms.Label
        Me._modifyInformationLabel = New System.Windows.Forms.Label
        Me._issueBodyName = New System.Windows.Forms.TextBox
        Me._updateGroupBox.SuspendLayout()
        Me._partPanel.SuspendLayout()
        Me._allPanel.SuspendLayout()
        Me._outlinePanel.SuspendLayout()
        CType(Me._outline, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_updateGroupBox
        '
        Me._updateGroupBox.Controls.Add(Me._issueBodyName)
        Me._updateGroupBox.Controls.Add(Me._modifyRangeLabel)
        Me._updateGroupBox.Controls.Add(Me._partPanel)
        Me._updateGroupBox.Controls.Add(Me._allPanel)
        Me._updateGroupBox.Controls.Add(Me._editAllIssueNumbersButton)
        Me._updateGroupBox.Controls.Add(Me._outlinePanel)
        Me._updateGroupBox.Controls.Add(Me._issueBody)
        Me._updateGroupBox.Controls.Add(Me.Label6)
        Me._updateGroupBox.Controls.Add(Me._roomCountInformationLabel)
        Me._updateGroupBox.Controls.Add(Me._HIssueBody)
        Me._updateGroupBox.Controls.Add(Me._issueDate)
        Me._updateGroupBox.Controls.Add(Me._HIssueDate)
        Me._updateGroupBox.Controls.Add(Me._HIssueNumber)
        Me._updateGroupBox.Location = New System.Drawing.Point(12, 36)
        Me._updateGroupBox.Margin = New System.Windows.Forms.Padding(3, 12, 3, 3)
        Me._updateGroupBox.Name = "_updateGroupBox"
        Me._updateGroupBox.Size = New System.Drawing.Size(614, 422)
        Me._updateGroupBox.TabIndex = 3
        Me._updateGroupBox.TabStop = False
        Me._updateGroupBox.Text = "変更設計申請"
        '
        '_modifyRangeLabel
        '
        Me._modifyRangeLabel.AutoSize = True
        Me._modifyRangeLabel.ForeColor = System.Drawing.SystemColors.HotTrack
        Me._modifyRangeLabel.Location = New System.Drawing.Point(80, 22)
        Me._modifyRangeLabel.Name = "_modifyRangeLabel"
        Me._modifyRangeLabel.Size = New System.Drawing.Size(41, 12)
        Me._modifyRangeLabel.TabIndex = 1
        Me._modifyRangeLabel.Text = "全住戸"
        '
        '_partPanel
        '
        Me._partPanel.Controls.Add(Me._changeModifyRangeButton)
        Me._partPanel.Controls.Add(Me._quantityLabel)
        Me._partPanel.Controls.Add(Me._HQuantity)
        Me._partPanel.Controls.Add(Me._registIssueNumberButton)
        Me._partPanel.Location = New System.Drawing.Point(18, 79)
        Me._partPanel.Margin = New System.Windows.Forms.Padding(12, 5, 3, 3)
        Me._partPanel.Name = "_partPanel"
        Me._partPanel.Size = New System.Drawing.Size(590, 32)
        Me._partPanel.TabIndex = 34
        Me._partPanel.Visible = False
        '
        '_changeModifyRangeButton
        '
        Me._changeModifyRangeButton.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._changeModifyRangeButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._changeModifyRangeButton.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._changeModifyRangeButton.Location = New System.Drawing.Point(394, 2)
        Me._changeModifyRangeButton.Name = "_changeModifyRangeButton"
        Me._changeModifyRangeButton.Size = New System.Drawing.Size(188, 23)
        Me._changeModifyRangeButton.TabIndex = 27
        Me._changeModifyRangeButton.Text = "変更範囲を全住戸に切り替える..."
        Me._changeModifyRangeButton.UseVisualStyleBackColor = False
        Me._changeModifyRangeButton.Visible = False
        '
        '_quantityLabel
        '
        Me._quantityLabel.AutoSize = True
        Me._quantityLabel.ForeColor = System.Drawing.SystemColors.HotTrack
        Me._quantityLabel.Location = New System.Drawing.Point(89, 8)
        Me._quantityLabel.Name = "_quantityLabel"
        Me._quantityLabel.Size = New System.Drawing.Size(22, 12)
        Me._quantityLabel.TabIndex = 1
        Me._quantityLabel.Text = "?戸"
        '
        '_HQuantity
        '
        Me._HQuantity.AutoSize = True
        Me._HQuantity.Location = New System.Drawing.Point(12, 8)
        Me._HQuantity.Name = "_HQuantity"
        Me._HQuantity.Size = New System.Drawing.Size(71, 12)
        Me._HQuantity.TabIndex = 19
        Me._HQuantity.Text = "変更住戸数："
        '
        '_registIssueNumberButton
        '
        Me._registIssueNumberButton.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._registIssueNumberButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._registIssueNumberButton.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._registIssueNumberButton.Location = New System.Drawing.Point(164, 2)
        Me._registIssueNumberButton.Name = "_registIssueNumberButton"
        Me._registIssueNumberButton.Size = New System.Drawing.Size(224, 23)
        Me._registIssueNumberButton.TabIndex = 21
        Me._registIssueNumberButton.Text = "住戸番号および交付番号の確認と追加..."
        Me._registIssueNumberButton.UseVisualStyleBackColor = False
        '
        '_allPanel
        '
        Me._allPanel.Controls.Add(Me.Label5)
        Me._allPanel.Controls.Add(Me._TIssue)
        Me._allPanel.Controls.Add(Me._issueBranchTo)
        Me._allPanel.Controls.Add(Me._HFromTo)
        Me._allPanel.Controls.Add(Me.Label4)
        Me._allPanel.Controls.Add(Me._issueBranchFrom)
        Me._allPanel.Controls.Add(Me._issueNumber3)
        Me._allPanel.Controls.Add(Me._HIssue)
        Me._allPanel.Controls.Add(Me.Label3)
        Me._allPanel.Controls.Add(Me._issueNumber2)
        Me._allPanel.Location = New System.Drawing.Point(18, 39)
        Me._allPanel.Margin = New System.Windows.Forms.Padding(12, 5, 3, 3)
        Me._allPanel.Name = "_allPanel"
        Me._allPanel.Size = New System.Drawing.Size(466, 32)
        Me._allPanel.TabIndex = 34
        Me._allPanel.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 8)
        Me.Label5.Margin = New System.Windows.Forms.Padding(12, 8, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(149, 12)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "設計住宅性能評価交付番号"
        '
        '_TIssue
        '
        Me._TIssue.AutoSize = True
        Me._TIssue.Location = New System.Drawing.Point(444, 8)
        Me._TIssue.Name = "_TIssue"
        Me._TIssue.Size = New System.Drawing.Size(17, 12)
        Me._TIssue.TabIndex = 17
        Me._TIssue.Text = "号"
        '
        '_issueBranchTo
        '
        Me._issueBranchTo.BackColor = System.Drawing.SystemColors.Window
        Me._issueBranchTo.Enabled = False
        Me._issueBranchTo.Location = New System.Drawing.Point(398, 4)
        Me._issueBranchTo.MaxLength = 5
        Me._issueBranchTo.Name = "_issueBranchTo"
        Me._issueBranchTo.Size = New System.Drawing.Size(44, 19)
        Me._issueBranchTo.TabIndex = 16
        Me._issueBranchTo.Text = "11111"
        '
        '_HFromTo
        '
        Me._HFromTo.AutoSize = True
        Me._HFromTo.Location = New System.Drawing.Point(375, 8)
        Me._HFromTo.Name = "_HFromTo"
        Me._HFromTo.Size = New System.Drawing.Size(17, 12)
        Me._HFromTo.TabIndex = 15
        Me._HFromTo.Text = "～"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(289, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 12)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "-1-2-"
        '
        '_issueBranchFrom
        '
        Me._issueBranchFrom.BackColor = System.Drawing.SystemColors.Window
        Me._issueBranchFrom.Enabled = False
        Me._issueBranchFrom.Location = New System.Drawing.Point(325, 4)
        Me._issueBranchFrom.MaxLength = 5
        Me._issueBranchFrom.Name = "_issueBranchFrom"
        Me._issueBranchFrom.Size = New System.Drawing.Size(44, 19)
        Me._issueBranchFrom.TabIndex = 14
        Me._issueBranchFrom.Text = "11111"
        '
        '_issueNumber3
        '
        Me._issueNumber3.BackColor = System.Drawing.SystemColors.Window
        Me._issueNumber3.Enabled = False
        Me._issueNumber3.Location = New System.Drawing.Point(251, 4)
        Me._issueNumber3.MaxLength = 4
        Me._issueNumber3.Name = "_issueNumber3"
        Me._issueNumber3.Size = New System.Drawing.Size(36, 19)
        Me._issueNumber3.TabIndex = 12
        Me._issueNumber3.Text = "0000"
        '
        '_HIssue
        '
        Me._HIssue.AutoSize = True
        Me._HIssue.Location = New System.Drawing.Point(165, 8)
        Me._HIssue.Name = "_HIssue"
        Me._HIssue.Size = New System.Drawing.Size(49, 12)
        Me._HIssue.TabIndex = 9
        Me._HIssue.Text = "第 019 -"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(240, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(11, 12)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "-"
        '
        '_issueNumber2
        '
        Me._issueNumber2.BackColor = System.Drawing.SystemColors.Window
        Me._issueNumber2.Enabled = False
        Me._issueNumber2.Location = New System.Drawing.Point(215, 4)
        Me._issueNumber2.MaxLength = 2
        Me._issueNumber2.Name = "_issueNumber2"
        Me._issueNumber2.Size = New System.Drawing.Size(22, 19)
        Me._issueNumber2.TabIndex = 10
        Me._issueNumber2.Text = "00"
        '
        '_editAllIssueNumbersButton
        '
        Me._editAllIssueNumbersButton.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._editAllIssueNumbersButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._editAllIssueNumbersButton.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._editAllIssueNumbersButton.Location = New System.Drawing.Point(490, 41)
        Me._editAllIssueNumbersButton.Name = "_editAllIssueNumbersButton"
        Me._editAllIssueNumbersButton.Size = New System.Drawing.Size(110, 23)
        Me._editAllIssueNumbersButton.TabIndex = 21
        Me._editAllIssueNumbersButton.Text = "交付番号の更新..."
        Me._editAllIssueNumbersButton.UseVisualStyleBackColor = False
        '
        '_outlinePanel
        '
        Me._outlinePanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._outlinePanel.Controls.Add(Me._inputSeparateButton)
        Me._outlinePanel.Controls.Add(Me._separateSheet)
        Me._outlinePanel.Controls.Add(Me._outline)
        Me._outlinePanel.Controls.Add(Me._titleSheet)
        Me._outlinePanel.Location = New System.Drawing.Point(18, 101)
        Me._outlinePanel.Name = "_outlinePanel"
        Me._outlinePanel.Size = New System.Drawing.Size(590, 169)
        Me._outlinePanel.TabIndex = 23
        '
        '_inputSeparateButton
        '
        Me._inputSeparateButton.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._inputSeparateButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._inputSeparateButton.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._inputSeparateButton.Location = New System.Drawing.Point(199, 132)
        Me._inputSeparateButton.Name = "_inputSeparateButton"
        Me._inputSeparateButton.Size = New System.Drawing.Size(166, 23)
        Me._inputSeparateButton.TabIndex = 27
        Me._inputSeparateButton.Text = "別紙に入力する..."
        Me._inputSeparateButton.UseVisualStyleBackColor = False
        '
        '_separateSheet
        '
        Me._separateSheet.AutoSize = True
        Me._separateSheet.Location = New System.Drawing.Point(13, 135)
        Me._separateSheet.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._separateSheet.Name = "_separateSheet"
        Me._separateSheet.Size = New System.Drawing.Size(134, 16)
        Me._separateSheet.TabIndex = 26
        Me._separateSheet.Text = "別紙　（4000文字まで）"
        Me._separateSheet.UseVisualStyleBackColor = True
        '
        '_outline
        '
        Me._outline.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._outline.Data = CType(resources.GetObject("_outline.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._outline.Location = New System.Drawing.Point(31, 30)
        Me._outline.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._outline.Name = "_outline"
        Me._outline.Size = New System.Drawing.Size(551, 94)
        Me._outline.TabIndex = 25
        '
        '_titleSheet
        '
        Me._titleSheet.AutoSize = True
        Me._titleSheet.Location = New System.Drawing.Point(13, 8)
        Me._titleSheet.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._titleSheet.Name = "_titleSheet"
        Me._titleSheet.Size = New System.Drawing.Size(128, 16)
        Me._titleSheet.TabIndex = 24
        Me._titleSheet.Text = "表紙　（320文字まで）"
        Me._titleSheet.UseVisualStyleBackColor = True
        '
        '_issueBody
        '
        Me._issueBody.FormattingEnabled = True
        Me._issueBody.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me._issueBody.Location = New System.Drawing.Point(28, 360)
        Me._issueBody.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me._issueBody.Name = "_issueBody"
        Me._issueBody.Size = New System.Drawing.Size(306, 20)
        Me._issueBody.TabIndex = 32
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 86)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 12, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 12)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "変更の概要："
        '
        '_roomCountInformationLabel
        '
        Me._roomCountInformationLabel.AutoSize = True
        Me._roomCountInformationLabel.Location = New System.Drawing.Point(146, 22)
        Me._roomCountInformationLabel.Name = "_roomCountInformationLabel"
        Me._roomCountInformationLabel.Size = New System.Drawing.Size(97, 12)
        Me._roomCountInformationLabel.TabIndex = 5
        Me._roomCountInformationLabel.Text = "（全住戸数 24 戸）"
        '
        '_HIssueBody
        '
        Me._HIssueBody.AutoSize = True
        Me._HIssueBody.Location = New System.Drawing.Point(16, 340)
        Me._HIssueBody.Margin = New System.Windows.Forms.Padding(3, 12, 3, 0)
        Me._HIssueBody.Name = "_HIssueBody"
        Me._HIssueBody.Size = New System.Drawing.Size(155, 12)
        Me._HIssueBody.TabIndex = 31
        Me._HIssueBody.Text = "設計住宅性能評価書交付者："
        '
        '_issueDate
        '
        Me._issueDate.Location = New System.Drawing.Point(32, 306)
        Me._issueDate.Name = "_issueDate"
        Me._issueDate.Size = New System.Drawing.Size(152, 19)
        Me._issueDate.TabIndex = 30
        '
        '_HIssueDate
        '
        Me._HIssueDate.AutoSize = True
        Me._HIssueDate.Location = New System.Drawing.Point(16, 285)
        Me._HIssueDate.Margin = New System.Windows.Forms.Padding(3, 12, 3, 0)
        Me._HIssueDate.Name = "_HIssueDate"
        Me._HIssueDate.Size = New System.Drawing.Size(179, 12)
        Me._HIssueDate.TabIndex = 28
        Me._HIssueDate.Text = "設計住宅性能評価書交付年月日："
        '
        '_HIssueNumber
        '
        Me._HIssueNumber.AutoSize = True
        Me._HIssueNumber.Location = New System.Drawing.Point(16, 22)
        Me._HIssueNumber.Margin = New System.Windows.Forms.Padding(13, 0, 3, 0)
        Me._HIssueNumber.Name = "_HIssueNumber"
        Me._HIssueNumber.Size = New System.Drawing.Size(59, 12)
        Me._HIssueNumber.TabIndex = 4
        Me._HIssueNumber.Text = "変更範囲："
        '
        '_HMode
        '
        Me._HMode.AutoSize = True
        Me._HMode.Location = New System.Drawing.Point(12, 12)
        Me._HMode.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me._HMode.Name = "_HMode"
        Me._HMode.Size = New System.Drawing.Size(59, 12)
        Me._HMode.TabIndex = 0
        Me._HMode.Text = "申請区分："
        '
        '_modifyInformationLabel
        '
        Me._modifyInformationLabel.AutoSize = True
        Me._modifyInformationLabel.ForeColor = System.Drawing.SystemColors.HotTrack
        Me._modifyInformationLabel.Location = New System.Drawing.Point(77, 12)
        Me._modifyInformationLabel.Name = "_modifyInformationLabel"
        Me._modifyInformationLabel.Size = New System.Drawing.Size(82, 12)
        Me._modifyInformationLabel.TabIndex = 1
        Me._modifyInformationLabel.Text = "変更申請?回目"
        '
        '_issueBodyName
        '
        Me._issueBodyName.Location = New System.Drawing.Point(28, 386)
        Me._issueBodyName.Name = "_issueBodyName"
        Me._issueBodyName.Size = New System.Drawing.Size(306, 19)
        Me._issueBodyName.TabIndex = 35
        '
        'ApplicationChangeOutline
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(628, 637)
        Me.Controls.Add(Me._modifyInformationLabel)
        Me.Controls.Add(Me._HMode)
        Me.Controls.Add(Me._updateGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ApplicationChangeOutline"
        Me.Text = "変更の概要"
        Me._updateGroupBox.ResumeLayout(False)
        Me._updateGroupBox.PerformLayout()
        Me._partPanel.ResumeLayout(False)
        Me._partPanel.PerformLayout()
        Me._allPanel.ResumeLayout(False)
        Me._allPanel.PerformLayout()
        Me._outlinePanel.ResumeLayout(False)
        Me._outlinePanel.PerformLayout()
        CType(Me._outline, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _updateGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _HIssueBody As System.Windows.Forms.Label
    Friend WithEvents _issueDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents _HIssueDate As System.Windows.Forms.Label
    Friend WithEvents _HIssueNumber As System.Windows.Forms.Label
    Friend WithEvents _HMode As System.Windows.Forms.Label
    Friend WithEvents _modifyInformationLabel As System.Windows.Forms.Label
    Friend WithEvents _roomCountInformationLabel As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents _outlinePanel As System.Windows.Forms.Panel
    Friend WithEvents _inputSeparateButton As System.Windows.Forms.Button
    Friend WithEvents _separateSheet As System.Windows.Forms.RadioButton
    Friend WithEvents _outline As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _titleSheet As System.Windows.Forms.RadioButton
    Friend WithEvents _registIssueNumberButton As System.Windows.Forms.Button
    Friend WithEvents _HQuantity As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents _issueNumber3 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents _issueNumber2 As System.Windows.Forms.TextBox
    Friend WithEvents _HIssue As System.Windows.Forms.Label
    Friend WithEvents _issueBranchFrom As System.Windows.Forms.TextBox
    Friend WithEvents _HFromTo As System.Windows.Forms.Label
    Friend WithEvents _issueBranchTo As System.Windows.Forms.TextBox
    Friend WithEvents _TIssue As System.Windows.Forms.Label
    Friend WithEvents _modifyRangeLabel As System.Windows.Forms.Label
    Friend WithEvents _partPanel As System.Windows.Forms.Panel
    Friend WithEvents _quantityLabel As System.Windows.Forms.Label
    Friend WithEvents _allPanel As System.Windows.Forms.Panel
    Friend WithEvents _changeModifyRangeButton As System.Windows.Forms.Button
    Friend WithEvents _issueBody As ZALLALOR.WheelEventCancelComboBox
    Friend WithEvents _editAllIssueNumbersButton As System.Windows.Forms.Button
    Friend WithEvents _issueBodyName As System.Windows.Forms.TextBox

End Class
End Namespace
