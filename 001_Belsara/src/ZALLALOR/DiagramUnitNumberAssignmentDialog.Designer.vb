Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DiagramUnitNumberAssignmentDialog
    Inherits Belsara.DialogObjects.DialogBase

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._cancelButton = New System.Windows.Forms.Button
        Me._okButton = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me._startNumber = New System.Windows.Forms.NumericUpDown
        Me._digits = New System.Windows.Forms.NumericUpDown
        CType(Me._startNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._digits, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_cancelButton
        '
        Me._cancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me._cancelButton.Location = New System.Drawing.Point(197, 72)
        Me._cancelButton.Name = "_cancelButton"
        Me._cancelButton.Size = New System.Drawing.Size(75, 23)
        Me._cancelButton.TabIndex = 3
        Me._cancelButton.Text = "キャンセル"
        Me._cancelButton.UseVisualStyleBackColor = True
        '
        '_okButton
        '
        Me._okButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me._okButton.Location = New System.Drawing.Point(116, 72)
        Me._okButton.Name = "_okButton"
        Me._okButton.Size = New System.Drawing.Size(75, 23)
        Me._okButton.TabIndex = 2
        Me._okButton.Text = "OK"
        Me._okButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "各階の開始番号:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "連番の桁数:"
        '
        '_startNumber
        '
        Me._startNumber.Location = New System.Drawing.Point(140, 12)
        Me._startNumber.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me._startNumber.Name = "_startNumber"
        Me._startNumber.Size = New System.Drawing.Size(60, 19)
        Me._startNumber.TabIndex = 0
        Me._startNumber.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        '_digits
        '
        Me._digits.Location = New System.Drawing.Point(140, 39)
        Me._digits.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me._digits.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me._digits.Name = "_digits"
        Me._digits.Size = New System.Drawing.Size(60, 19)
        Me._digits.TabIndex = 1
        Me._digits.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'DiagramUnitNumberAssignmentDialog
        '
        Me.AcceptButton = Me._okButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me._cancelButton
        Me.ClientSize = New System.Drawing.Size(284, 107)
        Me.Controls.Add(Me._digits)
        Me.Controls.Add(Me._startNumber)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me._cancelButton)
        Me.Controls.Add(Me._okButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DiagramUnitNumberAssignmentDialog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "住戸番号の割り当て"
        CType(Me._startNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._digits, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _cancelButton As System.Windows.Forms.Button
    Friend WithEvents _okButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents _startNumber As System.Windows.Forms.NumericUpDown
    Friend WithEvents _digits As System.Windows.Forms.NumericUpDown
End Class
End Namespace
