Namespace Belsara.DialogObjects
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfirmSelfEvaluationDialog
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._closeButton = New System.Windows.Forms.Button()
        Me._mainTabControl = New System.Windows.Forms.TabControl()
        Me._buildingTabPage = New System.Windows.Forms.TabPage()
        Me._unitTabPage = New System.Windows.Forms.TabPage()
        Me._orderPanel = New System.Windows.Forms.Panel()
        Me._orderRadioButton2 = New System.Windows.Forms.RadioButton()
        Me._orderRadioButton1 = New System.Windows.Forms.RadioButton()
        Me._unit_MainSubSelectPanel = New System.Windows.Forms.Panel()
        Me._unit_DataCodeRefreshButton = New System.Windows.Forms.RadioButton()
        Me._unit_CheckCompreteButton = New System.Windows.Forms.RadioButton()
        Me._buillding_MainSubSelectPanel = New System.Windows.Forms.Panel()
        Me._buillding_DataCodeRefreshButton = New System.Windows.Forms.RadioButton()
        Me._buillding_CheckCompleteButton = New System.Windows.Forms.RadioButton()
        Me._mainTabControl.SuspendLayout()
        Me._orderPanel.SuspendLayout()
        Me._unit_MainSubSelectPanel.SuspendLayout()
        Me._buillding_MainSubSelectPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        '_closeButton
        '
        Me._closeButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._closeButton.Location = New System.Drawing.Point(735, 574)
        Me._closeButton.Margin = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me._closeButton.Name = "_closeButton"
        Me._closeButton.Size = New System.Drawing.Size(75, 23)
        Me._closeButton.TabIndex = 1
        Me._closeButton.Text = "閉じる"
        Me._closeButton.UseVisualStyleBackColor = True
        '
        '_mainTabControl
        '
        Me._mainTabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._mainTabControl.Controls.Add(Me._buildingTabPage)
        Me._mainTabControl.Controls.Add(Me._unitTabPage)
        Me._mainTabControl.Location = New System.Drawing.Point(9, 9)
        Me._mainTabControl.Margin = New System.Windows.Forms.Padding(0)
        Me._mainTabControl.Name = "_mainTabControl"
        Me._mainTabControl.SelectedIndex = 0
        Me._mainTabControl.Size = New System.Drawing.Size(801, 560)
        Me._mainTabControl.TabIndex = 2
        '
        '_buildingTabPage
        '
        Me._buildingTabPage.Location = New System.Drawing.Point(4, 22)
        Me._buildingTabPage.Name = "_buildingTabPage"
        Me._buildingTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me._buildingTabPage.Size = New System.Drawing.Size(793, 534)
        Me._buildingTabPage.TabIndex = 0
        Me._buildingTabPage.Text = "住棟"
        Me._buildingTabPage.UseVisualStyleBackColor = True
        '
        '_unitTabPage
        '
        Me._unitTabPage.Location = New System.Drawing.Point(4, 22)
        Me._unitTabPage.Name = "_unitTabPage"
        Me._unitTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me._unitTabPage.Size = New System.Drawing.Size(793, 534)
        Me._unitTabPage.TabIndex = 1
        Me._unitTabPage.Text = "住戸"
        Me._unitTabPage.UseVisualStyleBackColor = True
        '
        '_orderPanel
        '
        Me._orderPanel.Controls.Add(Me._orderRadioButton2)
        Me._orderPanel.Controls.Add(Me._orderRadioButton1)
        Me._orderPanel.Enabled = False
        Me._orderPanel.Location = New System.Drawing.Point(123, 1)
        Me._orderPanel.Name = "_orderPanel"
        Me._orderPanel.Size = New System.Drawing.Size(183, 26)
        Me._orderPanel.TabIndex = 30
        '
        '_orderRadioButton2
        '
        Me._orderRadioButton2.AutoSize = True
        Me._orderRadioButton2.BackColor = System.Drawing.SystemColors.Control
        Me._orderRadioButton2.Location = New System.Drawing.Point(97, 5)
        Me._orderRadioButton2.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me._orderRadioButton2.Name = "_orderRadioButton2"
        Me._orderRadioButton2.Size = New System.Drawing.Size(73, 16)
        Me._orderRadioButton2.TabIndex = 25
        Me._orderRadioButton2.Text = "タイプ名順"
        Me._orderRadioButton2.UseVisualStyleBackColor = False
        '
        '_orderRadioButton1
        '
        Me._orderRadioButton1.AutoSize = True
        Me._orderRadioButton1.BackColor = System.Drawing.SystemColors.Control
        Me._orderRadioButton1.Checked = True
        Me._orderRadioButton1.Location = New System.Drawing.Point(3, 5)
        Me._orderRadioButton1.Name = "_orderRadioButton1"
        Me._orderRadioButton1.Size = New System.Drawing.Size(83, 16)
        Me._orderRadioButton1.TabIndex = 24
        Me._orderRadioButton1.TabStop = True
        Me._orderRadioButton1.Text = "住戸番号順"
        Me._orderRadioButton1.UseVisualStyleBackColor = False
        '
        '_unit_MainSubSelectPanel
        '
        Me._unit_MainSubSelectPanel.Controls.Add(Me._unit_DataCodeRefreshButton)
        Me._unit_MainSubSelectPanel.Controls.Add(Me._unit_CheckCompreteButton)
        Me._unit_MainSubSelectPanel.Enabled = False
        Me._unit_MainSubSelectPanel.Location = New System.Drawing.Point(335, 1)
        Me._unit_MainSubSelectPanel.Name = "_unit_MainSubSelectPanel"
        Me._unit_MainSubSelectPanel.Size = New System.Drawing.Size(213, 26)
        Me._unit_MainSubSelectPanel.TabIndex = 31
        '
        '_unit_DataCodeRefreshButton
        '
        Me._unit_DataCodeRefreshButton.AutoSize = True
        Me._unit_DataCodeRefreshButton.BackColor = System.Drawing.SystemColors.Control
        Me._unit_DataCodeRefreshButton.Location = New System.Drawing.Point(98, 5)
        Me._unit_DataCodeRefreshButton.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me._unit_DataCodeRefreshButton.Name = "_unit_DataCodeRefreshButton"
        Me._unit_DataCodeRefreshButton.Size = New System.Drawing.Size(102, 16)
        Me._unit_DataCodeRefreshButton.TabIndex = 25
        Me._unit_DataCodeRefreshButton.Text = "データコード更新"
        Me._unit_DataCodeRefreshButton.UseVisualStyleBackColor = False
        '
        '_unit_CheckCompreteButton
        '
        Me._unit_CheckCompreteButton.AutoSize = True
        Me._unit_CheckCompreteButton.BackColor = System.Drawing.SystemColors.Control
        Me._unit_CheckCompreteButton.Checked = True
        Me._unit_CheckCompreteButton.Location = New System.Drawing.Point(3, 5)
        Me._unit_CheckCompreteButton.Name = "_unit_CheckCompreteButton"
        Me._unit_CheckCompreteButton.Size = New System.Drawing.Size(78, 16)
        Me._unit_CheckCompreteButton.TabIndex = 24
        Me._unit_CheckCompreteButton.TabStop = True
        Me._unit_CheckCompreteButton.Text = "チェック完了"
        Me._unit_CheckCompreteButton.UseVisualStyleBackColor = False
        '
        '_buillding_MainSubSelectPanel
        '
        Me._buillding_MainSubSelectPanel.Controls.Add(Me._buillding_DataCodeRefreshButton)
        Me._buillding_MainSubSelectPanel.Controls.Add(Me._buillding_CheckCompleteButton)
        Me._buillding_MainSubSelectPanel.Enabled = False
        Me._buillding_MainSubSelectPanel.Location = New System.Drawing.Point(335, 1)
        Me._buillding_MainSubSelectPanel.Name = "_buillding_MainSubSelectPanel"
        Me._buillding_MainSubSelectPanel.Size = New System.Drawing.Size(213, 26)
        Me._buillding_MainSubSelectPanel.TabIndex = 32
        '
        '_buillding_DataCodeRefreshButton
        '
        Me._buillding_DataCodeRefreshButton.AutoSize = True
        Me._buillding_DataCodeRefreshButton.BackColor = System.Drawing.SystemColors.Control
        Me._buillding_DataCodeRefreshButton.Location = New System.Drawing.Point(98, 5)
        Me._buillding_DataCodeRefreshButton.Margin = New System.Windows.Forms.Padding(8, 3, 3, 3)
        Me._buillding_DataCodeRefreshButton.Name = "_buillding_DataCodeRefreshButton"
        Me._buillding_DataCodeRefreshButton.Size = New System.Drawing.Size(102, 16)
        Me._buillding_DataCodeRefreshButton.TabIndex = 25
        Me._buillding_DataCodeRefreshButton.Text = "データコード更新"
        Me._buillding_DataCodeRefreshButton.UseVisualStyleBackColor = False
        '
        '_buillding_CheckCompleteButton
        '
        Me._buillding_CheckCompleteButton.AutoSize = True
        Me._buillding_CheckCompleteButton.BackColor = System.Drawing.SystemColors.Control
        Me._buillding_CheckCompleteButton.Checked = True
        Me._buillding_CheckCompleteButton.Location = New System.Drawing.Point(3, 5)
        Me._buillding_CheckCompleteButton.Name = "_buillding_CheckCompleteButton"
        Me._buillding_CheckCompleteButton.Size = New System.Drawing.Size(78, 16)
        Me._buillding_CheckCompleteButton.TabIndex = 24
        Me._buillding_CheckCompleteButton.TabStop = True
        Me._buillding_CheckCompleteButton.Text = "チェック完了"
        Me._buillding_CheckCompleteButton.UseVisualStyleBackColor = False
        '
        'ConfirmSelfEvaluationDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(819, 606)
        Me.Controls.Add(Me._buillding_MainSubSelectPanel)
        Me.Controls.Add(Me._unit_MainSubSelectPanel)
        Me.Controls.Add(Me._orderPanel)
        Me.Controls.Add(Me._mainTabControl)
        Me.Controls.Add(Me._closeButton)
        Me.MinimizeBox = False
        Me.Name = "ConfirmSelfEvaluationDialog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "変更内容確認用自己評価一覧表"
        Me._mainTabControl.ResumeLayout(False)
        Me._orderPanel.ResumeLayout(False)
        Me._orderPanel.PerformLayout()
        Me._unit_MainSubSelectPanel.ResumeLayout(False)
        Me._unit_MainSubSelectPanel.PerformLayout()
        Me._buillding_MainSubSelectPanel.ResumeLayout(False)
        Me._buillding_MainSubSelectPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _closeButton As System.Windows.Forms.Button
    Friend WithEvents _mainTabControl As System.Windows.Forms.TabControl
    Friend WithEvents _buildingTabPage As System.Windows.Forms.TabPage
    Friend WithEvents _unitTabPage As System.Windows.Forms.TabPage
    Friend WithEvents _orderPanel As System.Windows.Forms.Panel
    Friend WithEvents _orderRadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents _orderRadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents _unit_MainSubSelectPanel As System.Windows.Forms.Panel
    Friend WithEvents _unit_DataCodeRefreshButton As System.Windows.Forms.RadioButton
    Friend WithEvents _unit_CheckCompreteButton As System.Windows.Forms.RadioButton
    Friend WithEvents _buillding_MainSubSelectPanel As System.Windows.Forms.Panel
    Friend WithEvents _buillding_DataCodeRefreshButton As System.Windows.Forms.RadioButton
    Friend WithEvents _buillding_CheckCompleteButton As System.Windows.Forms.RadioButton
End Class
End Namespace
