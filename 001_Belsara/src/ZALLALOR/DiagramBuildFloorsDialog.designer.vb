Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DiagramBuildFloorsDialog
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
        Me._okButton = New System.Windows.Forms.Button()
        Me._cancelButton = New System.Windows.Forms.Button()
        Me._colCountPerFloorNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me._messageLabel = New System.Windows.Forms.Label()
        Me._groundFloorCountNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me._undergroundFloorCountNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me._floorNameAddTextBox = New System.Windows.Forms.TextBox()
        CType(Me._colCountPerFloorNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._groundFloorCountNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._undergroundFloorCountNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_okButton
        '
        Me._okButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._okButton.Location = New System.Drawing.Point(108, 176)
        Me._okButton.Name = "_okButton"
        Me._okButton.Size = New System.Drawing.Size(123, 23)
        Me._okButton.TabIndex = 11
        Me._okButton.Text = "この条件で作成する"
        Me._okButton.UseVisualStyleBackColor = True
        '
        '_cancelButton
        '
        Me._cancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._cancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me._cancelButton.Location = New System.Drawing.Point(156, 1)
        Me._cancelButton.Name = "_cancelButton"
        Me._cancelButton.Size = New System.Drawing.Size(75, 23)
        Me._cancelButton.TabIndex = 12
        Me._cancelButton.Text = "キャンセル"
        Me._cancelButton.UseVisualStyleBackColor = True
        Me._cancelButton.Visible = False
        '
        '_colCountPerFloorNumericUpDown
        '
        Me._colCountPerFloorNumericUpDown.Location = New System.Drawing.Point(97, 85)
        Me._colCountPerFloorNumericUpDown.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me._colCountPerFloorNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me._colCountPerFloorNumericUpDown.Name = "_colCountPerFloorNumericUpDown"
        Me._colCountPerFloorNumericUpDown.Size = New System.Drawing.Size(62, 19)
        Me._colCountPerFloorNumericUpDown.TabIndex = 6
        Me._colCountPerFloorNumericUpDown.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 35)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 8, 3, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "地上階:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 60)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 8, 3, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "地下階:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 87)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 8, 3, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "階の列数:"
        '
        '_messageLabel
        '
        Me._messageLabel.AutoSize = True
        Me._messageLabel.Location = New System.Drawing.Point(12, 12)
        Me._messageLabel.Margin = New System.Windows.Forms.Padding(3)
        Me._messageLabel.Name = "_messageLabel"
        Me._messageLabel.Size = New System.Drawing.Size(86, 12)
        Me._messageLabel.TabIndex = 0
        Me._messageLabel.Text = "階を作成します。"
        '
        '_groundFloorCountNumericUpDown
        '
        Me._groundFloorCountNumericUpDown.Location = New System.Drawing.Point(97, 35)
        Me._groundFloorCountNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me._groundFloorCountNumericUpDown.Name = "_groundFloorCountNumericUpDown"
        Me._groundFloorCountNumericUpDown.Size = New System.Drawing.Size(62, 19)
        Me._groundFloorCountNumericUpDown.TabIndex = 2
        Me._groundFloorCountNumericUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        '_undergroundFloorCountNumericUpDown
        '
        Me._undergroundFloorCountNumericUpDown.Location = New System.Drawing.Point(97, 60)
        Me._undergroundFloorCountNumericUpDown.Name = "_undergroundFloorCountNumericUpDown"
        Me._undergroundFloorCountNumericUpDown.Size = New System.Drawing.Size(62, 19)
        Me._undergroundFloorCountNumericUpDown.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(29, 139)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0, 3, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(191, 24)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "各階の列数の初期値は5列です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "申請建物の列数を再入力してください。"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 139)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 6, 0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 12)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "※"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 113)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 8, 3, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 12)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "階名追加文字:"
        '
        '_floorNameAddTextBox
        '
        Me._floorNameAddTextBox.Location = New System.Drawing.Point(97, 110)
        Me._floorNameAddTextBox.Name = "_floorNameAddTextBox"
        Me._floorNameAddTextBox.Size = New System.Drawing.Size(62, 19)
        Me._floorNameAddTextBox.TabIndex = 8
        '
        'DiagramBuildFloorsDialog
        '
        Me.AcceptButton = Me._okButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me._cancelButton
        Me.ClientSize = New System.Drawing.Size(243, 211)
        Me.ControlBox = False
        Me.Controls.Add(Me._floorNameAddTextBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me._messageLabel)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me._undergroundFloorCountNumericUpDown)
        Me.Controls.Add(Me._groundFloorCountNumericUpDown)
        Me.Controls.Add(Me._colCountPerFloorNumericUpDown)
        Me.Controls.Add(Me._cancelButton)
        Me.Controls.Add(Me._okButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DiagramBuildFloorsDialog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "階の作成"
        CType(Me._colCountPerFloorNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._groundFloorCountNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._undergroundFloorCountNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _okButton As System.Windows.Forms.Button
    Friend WithEvents _cancelButton As System.Windows.Forms.Button
    Friend WithEvents _colCountPerFloorNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents _messageLabel As System.Windows.Forms.Label
    Friend WithEvents _groundFloorCountNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents _undergroundFloorCountNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents _floorNameAddTextBox As System.Windows.Forms.TextBox

End Class
End Namespace
