Namespace Belsara.DialogObjects
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CreateApplicationDocumentDialog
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
        Me._exportButton = New System.Windows.Forms.Button
        Me._cancelButton = New System.Windows.Forms.Button
        Me._itemTree = New System.Windows.Forms.TreeView
        Me._openOutputFolderCheckBox = New System.Windows.Forms.CheckBox
        Me._folderGroupBox = New System.Windows.Forms.GroupBox
        Me._exportFolderPathRefButton = New System.Windows.Forms.Button
        Me._exportFolderPathTextBox = New System.Windows.Forms.TextBox
        Me._mapOrientationGroupBox = New System.Windows.Forms.GroupBox
        Me._portraitoRadioButton = New System.Windows.Forms.RadioButton
        Me._landScapeRadioButton = New System.Windows.Forms.RadioButton
        Me._folderGroupBox.SuspendLayout()
        Me._mapOrientationGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        '_exportButton
        '
        Me._exportButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._exportButton.Location = New System.Drawing.Point(189, 390)
        Me._exportButton.Name = "_exportButton"
        Me._exportButton.Size = New System.Drawing.Size(156, 23)
        Me._exportButton.TabIndex = 3
        Me._exportButton.Text = "チェックした申請書を作成する"
        '
        '_cancelButton
        '
        Me._cancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._cancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me._cancelButton.Location = New System.Drawing.Point(351, 390)
        Me._cancelButton.Name = "_cancelButton"
        Me._cancelButton.Size = New System.Drawing.Size(75, 23)
        Me._cancelButton.TabIndex = 4
        Me._cancelButton.Text = "キャンセル"
        '
        '_itemTree
        '
        Me._itemTree.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._itemTree.CheckBoxes = True
        Me._itemTree.Indent = 24
        Me._itemTree.ItemHeight = 16
        Me._itemTree.Location = New System.Drawing.Point(9, 9)
        Me._itemTree.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me._itemTree.Name = "_itemTree"
        Me._itemTree.Size = New System.Drawing.Size(417, 280)
        Me._itemTree.TabIndex = 0
        '
        '_openOutputFolderCheckBox
        '
        Me._openOutputFolderCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._openOutputFolderCheckBox.AutoSize = True
        Me._openOutputFolderCheckBox.Checked = True
        Me._openOutputFolderCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me._openOutputFolderCheckBox.Location = New System.Drawing.Point(13, 394)
        Me._openOutputFolderCheckBox.Name = "_openOutputFolderCheckBox"
        Me._openOutputFolderCheckBox.Size = New System.Drawing.Size(155, 16)
        Me._openOutputFolderCheckBox.TabIndex = 2
        Me._openOutputFolderCheckBox.Text = "作成後に出力フォルダを開く"
        Me._openOutputFolderCheckBox.UseVisualStyleBackColor = True
        '
        '_folderGroupBox
        '
        Me._folderGroupBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._folderGroupBox.Controls.Add(Me._exportFolderPathRefButton)
        Me._folderGroupBox.Controls.Add(Me._exportFolderPathTextBox)
        Me._folderGroupBox.Location = New System.Drawing.Point(9, 300)
        Me._folderGroupBox.Name = "_folderGroupBox"
        Me._folderGroupBox.Size = New System.Drawing.Size(417, 46)
        Me._folderGroupBox.TabIndex = 1
        Me._folderGroupBox.TabStop = False
        Me._folderGroupBox.Text = "出力フォルダ"
        '
        '_exportFolderPathRefButton
        '
        Me._exportFolderPathRefButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._exportFolderPathRefButton.Location = New System.Drawing.Point(377, 16)
        Me._exportFolderPathRefButton.Margin = New System.Windows.Forms.Padding(3, 3, 5, 3)
        Me._exportFolderPathRefButton.Name = "_exportFolderPathRefButton"
        Me._exportFolderPathRefButton.Size = New System.Drawing.Size(32, 21)
        Me._exportFolderPathRefButton.TabIndex = 1
        Me._exportFolderPathRefButton.Text = "..."
        Me._exportFolderPathRefButton.UseVisualStyleBackColor = True
        '
        '_exportFolderPathTextBox
        '
        Me._exportFolderPathTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._exportFolderPathTextBox.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._exportFolderPathTextBox.Location = New System.Drawing.Point(11, 18)
        Me._exportFolderPathTextBox.MaxLength = 255
        Me._exportFolderPathTextBox.Name = "_exportFolderPathTextBox"
        Me._exportFolderPathTextBox.Size = New System.Drawing.Size(360, 19)
        Me._exportFolderPathTextBox.TabIndex = 0
        '
        '_mapOrientationGroupBox
        '
        Me._mapOrientationGroupBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._mapOrientationGroupBox.Controls.Add(Me._portraitoRadioButton)
        Me._mapOrientationGroupBox.Controls.Add(Me._landScapeRadioButton)
        Me._mapOrientationGroupBox.Location = New System.Drawing.Point(9, 350)
        Me._mapOrientationGroupBox.Name = "_mapOrientationGroupBox"
        Me._mapOrientationGroupBox.Size = New System.Drawing.Size(159, 36)
        Me._mapOrientationGroupBox.TabIndex = 5
        Me._mapOrientationGroupBox.TabStop = False
        Me._mapOrientationGroupBox.Text = "タイプ分類図の印刷方向"
        '
        '_portraitoRadioButton
        '
        Me._portraitoRadioButton.AutoSize = True
        Me._portraitoRadioButton.Location = New System.Drawing.Point(92, 16)
        Me._portraitoRadioButton.Name = "_portraitoRadioButton"
        Me._portraitoRadioButton.Size = New System.Drawing.Size(35, 16)
        Me._portraitoRadioButton.TabIndex = 1
        Me._portraitoRadioButton.Text = "縦"
        Me._portraitoRadioButton.UseVisualStyleBackColor = True
        '
        '_landScapeRadioButton
        '
        Me._landScapeRadioButton.AutoSize = True
        Me._landScapeRadioButton.Checked = True
        Me._landScapeRadioButton.Location = New System.Drawing.Point(30, 16)
        Me._landScapeRadioButton.Name = "_landScapeRadioButton"
        Me._landScapeRadioButton.Size = New System.Drawing.Size(35, 16)
        Me._landScapeRadioButton.TabIndex = 0
        Me._landScapeRadioButton.TabStop = True
        Me._landScapeRadioButton.Text = "横"
        Me._landScapeRadioButton.UseVisualStyleBackColor = True
        '
        'CreateApplicationDocumentDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me._cancelButton
        Me.ClientSize = New System.Drawing.Size(435, 422)
        Me.Controls.Add(Me._mapOrientationGroupBox)
        Me.Controls.Add(Me._folderGroupBox)
        Me.Controls.Add(Me._itemTree)
        Me.Controls.Add(Me._exportButton)
        Me.Controls.Add(Me._cancelButton)
        Me.Controls.Add(Me._openOutputFolderCheckBox)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CreateApplicationDocumentDialog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "建設評価エクセルファイルエクスポート"
        Me._folderGroupBox.ResumeLayout(False)
        Me._folderGroupBox.PerformLayout()
        Me._mapOrientationGroupBox.ResumeLayout(False)
        Me._mapOrientationGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _exportButton As System.Windows.Forms.Button
    Friend WithEvents _cancelButton As System.Windows.Forms.Button
    Friend WithEvents _itemTree As System.Windows.Forms.TreeView
    Friend WithEvents _openOutputFolderCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _folderGroupBox As System.Windows.Forms.GroupBox
    Private WithEvents _exportFolderPathRefButton As System.Windows.Forms.Button
    Private WithEvents _exportFolderPathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _mapOrientationGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _portraitoRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _landScapeRadioButton As System.Windows.Forms.RadioButton
End Class
End Namespace
