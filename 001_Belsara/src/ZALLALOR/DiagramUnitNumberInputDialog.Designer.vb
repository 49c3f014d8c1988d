Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DiagramUnitNumberInputDialog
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
        Me._cancelButton = New System.Windows.Forms.Button
        Me._okButton = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me._buildingNumberComboBox = New System.Windows.Forms.ComboBox
        Me._isBuildingNumberCheckBox = New System.Windows.Forms.CheckBox
        Me._unitNumberTextBox = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        '_cancelButton
        '
        Me._cancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._cancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me._cancelButton.Location = New System.Drawing.Point(197, 92)
        Me._cancelButton.Name = "_cancelButton"
        Me._cancelButton.Size = New System.Drawing.Size(75, 23)
        Me._cancelButton.TabIndex = 5
        Me._cancelButton.Text = "キャンセル"
        Me._cancelButton.UseVisualStyleBackColor = True
        '
        '_okButton
        '
        Me._okButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._okButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me._okButton.Location = New System.Drawing.Point(116, 92)
        Me._okButton.Name = "_okButton"
        Me._okButton.Size = New System.Drawing.Size(75, 23)
        Me._okButton.TabIndex = 4
        Me._okButton.Text = "OK"
        Me._okButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 0, 3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(145, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "住戸番号を入力してください。"
        '
        '_buildingNumberComboBox
        '
        Me._buildingNumberComboBox.FormattingEnabled = True
        Me._buildingNumberComboBox.Location = New System.Drawing.Point(179, 58)
        Me._buildingNumberComboBox.MaxDropDownItems = 16
        Me._buildingNumberComboBox.Name = "_buildingNumberComboBox"
        Me._buildingNumberComboBox.Size = New System.Drawing.Size(90, 20)
        Me._buildingNumberComboBox.TabIndex = 3
        '
        '_isBuildingNumberCheckBox
        '
        Me._isBuildingNumberCheckBox.AutoSize = True
        Me._isBuildingNumberCheckBox.Location = New System.Drawing.Point(73, 60)
        Me._isBuildingNumberCheckBox.Name = "_isBuildingNumberCheckBox"
        Me._isBuildingNumberCheckBox.Size = New System.Drawing.Size(100, 16)
        Me._isBuildingNumberCheckBox.TabIndex = 2
        Me._isBuildingNumberCheckBox.Text = "棟番号を付ける"
        Me._isBuildingNumberCheckBox.UseVisualStyleBackColor = True
        '
        '_unitNumberTextBox
        '
        Me._unitNumberTextBox.Location = New System.Drawing.Point(73, 33)
        Me._unitNumberTextBox.Name = "_unitNumberTextBox"
        Me._unitNumberTextBox.Size = New System.Drawing.Size(90, 19)
        Me._unitNumberTextBox.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 12)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "住戸番号:"
        '
        'DiagramUnitNumberInputDialog
        '
        Me.AcceptButton = Me._okButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me._cancelButton
        Me.ClientSize = New System.Drawing.Size(284, 127)
        Me.Controls.Add(Me._buildingNumberComboBox)
        Me.Controls.Add(Me._isBuildingNumberCheckBox)
        Me.Controls.Add(Me._unitNumberTextBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me._cancelButton)
        Me.Controls.Add(Me._okButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DiagramUnitNumberInputDialog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "住戸番号の入力"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _cancelButton As System.Windows.Forms.Button
    Friend WithEvents _okButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _buildingNumberComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _isBuildingNumberCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _unitNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
End Namespace
