Namespace Belsara.DialogObjects
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GroupSortDialog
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
        Me._cancelButton = New System.Windows.Forms.Button
        Me._okButton = New System.Windows.Forms.Button
        Me._displayItemNameTitleLabel = New System.Windows.Forms.Label
        Me._displayItemNameLabel = New System.Windows.Forms.Label
        Me._groupListView = New System.Windows.Forms.ListView
        Me._groupColumnHeader = New System.Windows.Forms.ColumnHeader
        Me._summaryColumnHeader = New System.Windows.Forms.ColumnHeader
        Me._moveUpButton = New System.Windows.Forms.Button
        Me._moveDownButton = New System.Windows.Forms.Button
        Me._messageLabel = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        '_cancelButton
        '
        Me._cancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._cancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me._cancelButton.Location = New System.Drawing.Point(435, 41)
        Me._cancelButton.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me._cancelButton.Name = "_cancelButton"
        Me._cancelButton.Size = New System.Drawing.Size(75, 23)
        Me._cancelButton.TabIndex = 13
        Me._cancelButton.Text = "キャンセル"
        Me._cancelButton.UseVisualStyleBackColor = True
        '
        '_okButton
        '
        Me._okButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._okButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me._okButton.Location = New System.Drawing.Point(435, 12)
        Me._okButton.Name = "_okButton"
        Me._okButton.Size = New System.Drawing.Size(75, 23)
        Me._okButton.TabIndex = 12
        Me._okButton.Text = "OK"
        Me._okButton.UseVisualStyleBackColor = True
        '
        '_displayItemNameTitleLabel
        '
        Me._displayItemNameTitleLabel.AutoSize = True
        Me._displayItemNameTitleLabel.Location = New System.Drawing.Point(12, 9)
        Me._displayItemNameTitleLabel.Name = "_displayItemNameTitleLabel"
        Me._displayItemNameTitleLabel.Size = New System.Drawing.Size(55, 12)
        Me._displayItemNameTitleLabel.TabIndex = 14
        Me._displayItemNameTitleLabel.Text = "表示事項:"
        '
        '_displayItemNameLabel
        '
        Me._displayItemNameLabel.AutoSize = True
        Me._displayItemNameLabel.ForeColor = System.Drawing.Color.Blue
        Me._displayItemNameLabel.Location = New System.Drawing.Point(73, 9)
        Me._displayItemNameLabel.Name = "_displayItemNameLabel"
        Me._displayItemNameLabel.Size = New System.Drawing.Size(23, 12)
        Me._displayItemNameLabel.TabIndex = 14
        Me._displayItemNameLabel.Text = "***"
        '
        '_groupListView
        '
        Me._groupListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._groupListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._groupColumnHeader, Me._summaryColumnHeader})
        Me._groupListView.FullRowSelect = True
        Me._groupListView.GridLines = True
        Me._groupListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me._groupListView.HideSelection = False
        Me._groupListView.Location = New System.Drawing.Point(9, 29)
        Me._groupListView.Margin = New System.Windows.Forms.Padding(0, 8, 0, 3)
        Me._groupListView.MultiSelect = False
        Me._groupListView.Name = "_groupListView"
        Me._groupListView.Size = New System.Drawing.Size(416, 320)
        Me._groupListView.TabIndex = 15
        Me._groupListView.UseCompatibleStateImageBehavior = False
        Me._groupListView.View = System.Windows.Forms.View.Details
        '
        '_groupColumnHeader
        '
        Me._groupColumnHeader.Text = "グループ番号"
        Me._groupColumnHeader.Width = 80
        '
        '_summaryColumnHeader
        '
        Me._summaryColumnHeader.Text = "設計内容の要約"
        Me._summaryColumnHeader.Width = 300
        '
        '_moveUpButton
        '
        Me._moveUpButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._moveUpButton.Location = New System.Drawing.Point(435, 104)
        Me._moveUpButton.Name = "_moveUpButton"
        Me._moveUpButton.Size = New System.Drawing.Size(75, 23)
        Me._moveUpButton.TabIndex = 12
        Me._moveUpButton.Text = "上へ移動"
        Me._moveUpButton.UseVisualStyleBackColor = True
        '
        '_moveDownButton
        '
        Me._moveDownButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._moveDownButton.Location = New System.Drawing.Point(435, 133)
        Me._moveDownButton.Name = "_moveDownButton"
        Me._moveDownButton.Size = New System.Drawing.Size(75, 23)
        Me._moveDownButton.TabIndex = 12
        Me._moveDownButton.Text = "下へ移動"
        Me._moveDownButton.UseVisualStyleBackColor = True
        '
        '_messageLabel
        '
        Me._messageLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._messageLabel.AutoSize = True
        Me._messageLabel.ForeColor = System.Drawing.Color.Blue
        Me._messageLabel.Location = New System.Drawing.Point(12, 354)
        Me._messageLabel.Name = "_messageLabel"
        Me._messageLabel.Size = New System.Drawing.Size(317, 12)
        Me._messageLabel.TabIndex = 16
        Me._messageLabel.Text = "※グループ番号はOKボタンを押した後、上から順にふり直されます。"
        '
        'GroupSortDialog
        '
        Me.AcceptButton = Me._okButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me._cancelButton
        Me.ClientSize = New System.Drawing.Size(519, 373)
        Me.Controls.Add(Me._messageLabel)
        Me.Controls.Add(Me._groupListView)
        Me.Controls.Add(Me._displayItemNameLabel)
        Me.Controls.Add(Me._displayItemNameTitleLabel)
        Me.Controls.Add(Me._cancelButton)
        Me.Controls.Add(Me._moveDownButton)
        Me.Controls.Add(Me._moveUpButton)
        Me.Controls.Add(Me._okButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GroupSortDialog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "グループの並べ替え"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents _cancelButton As System.Windows.Forms.Button
    Private WithEvents _okButton As System.Windows.Forms.Button
    Friend WithEvents _displayItemNameTitleLabel As System.Windows.Forms.Label
    Friend WithEvents _displayItemNameLabel As System.Windows.Forms.Label
    Friend WithEvents _groupListView As System.Windows.Forms.ListView
    Friend WithEvents _groupColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents _summaryColumnHeader As System.Windows.Forms.ColumnHeader
    Private WithEvents _moveUpButton As System.Windows.Forms.Button
    Private WithEvents _moveDownButton As System.Windows.Forms.Button
    Friend WithEvents _messageLabel As System.Windows.Forms.Label

End Class
End Namespace
