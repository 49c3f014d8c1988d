Namespace Belsara.DialogObjects
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ColorSettingDialog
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
        Me._forDisplayGroupBox = New System.Windows.Forms.GroupBox
        Me._chooseColorButton1 = New System.Windows.Forms.Button
        Me._colorPictureBox1 = New System.Windows.Forms.PictureBox
        Me._colorLabel = New System.Windows.Forms.Label
        Me._forPrintGroupBox = New System.Windows.Forms.GroupBox
        Me._fillPatternComboBox = New System.Windows.Forms.ComboBox
        Me._chooseColorButton3 = New System.Windows.Forms.Button
        Me._chooseColorButton2 = New System.Windows.Forms.Button
        Me._colorPictureBox3 = New System.Windows.Forms.PictureBox
        Me._colorPictureBox2 = New System.Windows.Forms.PictureBox
        Me._backColorLabel = New System.Windows.Forms.Label
        Me._foreColorLabel = New System.Windows.Forms.Label
        Me._fillPatternLabel = New System.Windows.Forms.Label
        Me._okButton = New System.Windows.Forms.Button
        Me._cancelButton = New System.Windows.Forms.Button
        Me._forDisplayGroupBox.SuspendLayout()
        CType(Me._colorPictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._forPrintGroupBox.SuspendLayout()
        CType(Me._colorPictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._colorPictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_forDisplayGroupBox
        '
        Me._forDisplayGroupBox.Controls.Add(Me._chooseColorButton1)
        Me._forDisplayGroupBox.Controls.Add(Me._colorPictureBox1)
        Me._forDisplayGroupBox.Controls.Add(Me._colorLabel)
        Me._forDisplayGroupBox.Location = New System.Drawing.Point(9, 9)
        Me._forDisplayGroupBox.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me._forDisplayGroupBox.Name = "_forDisplayGroupBox"
        Me._forDisplayGroupBox.Size = New System.Drawing.Size(209, 70)
        Me._forDisplayGroupBox.TabIndex = 0
        Me._forDisplayGroupBox.TabStop = False
        Me._forDisplayGroupBox.Text = "画面用"
        '
        '_chooseColorButton1
        '
        Me._chooseColorButton1.Location = New System.Drawing.Point(121, 33)
        Me._chooseColorButton1.Name = "_chooseColorButton1"
        Me._chooseColorButton1.Size = New System.Drawing.Size(75, 23)
        Me._chooseColorButton1.TabIndex = 2
        Me._chooseColorButton1.Text = "色の選択..."
        Me._chooseColorButton1.UseVisualStyleBackColor = True
        '
        '_colorPictureBox1
        '
        Me._colorPictureBox1.BackColor = System.Drawing.Color.White
        Me._colorPictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._colorPictureBox1.Location = New System.Drawing.Point(15, 33)
        Me._colorPictureBox1.Name = "_colorPictureBox1"
        Me._colorPictureBox1.Size = New System.Drawing.Size(100, 23)
        Me._colorPictureBox1.TabIndex = 1
        Me._colorPictureBox1.TabStop = False
        '
        '_colorLabel
        '
        Me._colorLabel.AutoSize = True
        Me._colorLabel.Location = New System.Drawing.Point(13, 18)
        Me._colorLabel.Margin = New System.Windows.Forms.Padding(10, 3, 3, 0)
        Me._colorLabel.Name = "_colorLabel"
        Me._colorLabel.Size = New System.Drawing.Size(19, 12)
        Me._colorLabel.TabIndex = 0
        Me._colorLabel.Text = "色:"
        '
        '_forPrintGroupBox
        '
        Me._forPrintGroupBox.Controls.Add(Me._fillPatternComboBox)
        Me._forPrintGroupBox.Controls.Add(Me._chooseColorButton3)
        Me._forPrintGroupBox.Controls.Add(Me._chooseColorButton2)
        Me._forPrintGroupBox.Controls.Add(Me._colorPictureBox3)
        Me._forPrintGroupBox.Controls.Add(Me._colorPictureBox2)
        Me._forPrintGroupBox.Controls.Add(Me._backColorLabel)
        Me._forPrintGroupBox.Controls.Add(Me._foreColorLabel)
        Me._forPrintGroupBox.Controls.Add(Me._fillPatternLabel)
        Me._forPrintGroupBox.Location = New System.Drawing.Point(9, 85)
        Me._forPrintGroupBox.Name = "_forPrintGroupBox"
        Me._forPrintGroupBox.Size = New System.Drawing.Size(209, 157)
        Me._forPrintGroupBox.TabIndex = 0
        Me._forPrintGroupBox.TabStop = False
        Me._forPrintGroupBox.Text = "印刷用"
        '
        '_fillPatternComboBox
        '
        Me._fillPatternComboBox.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me._fillPatternComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._fillPatternComboBox.FormattingEnabled = True
        Me._fillPatternComboBox.Location = New System.Drawing.Point(15, 33)
        Me._fillPatternComboBox.Name = "_fillPatternComboBox"
        Me._fillPatternComboBox.Size = New System.Drawing.Size(181, 20)
        Me._fillPatternComboBox.TabIndex = 3
        '
        '_chooseColorButton3
        '
        Me._chooseColorButton3.Location = New System.Drawing.Point(121, 121)
        Me._chooseColorButton3.Name = "_chooseColorButton3"
        Me._chooseColorButton3.Size = New System.Drawing.Size(75, 23)
        Me._chooseColorButton3.TabIndex = 2
        Me._chooseColorButton3.Text = "色の選択..."
        Me._chooseColorButton3.UseVisualStyleBackColor = True
        '
        '_chooseColorButton2
        '
        Me._chooseColorButton2.Location = New System.Drawing.Point(121, 77)
        Me._chooseColorButton2.Name = "_chooseColorButton2"
        Me._chooseColorButton2.Size = New System.Drawing.Size(75, 23)
        Me._chooseColorButton2.TabIndex = 2
        Me._chooseColorButton2.Text = "色の選択..."
        Me._chooseColorButton2.UseVisualStyleBackColor = True
        '
        '_colorPictureBox3
        '
        Me._colorPictureBox3.BackColor = System.Drawing.Color.White
        Me._colorPictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._colorPictureBox3.Location = New System.Drawing.Point(15, 121)
        Me._colorPictureBox3.Name = "_colorPictureBox3"
        Me._colorPictureBox3.Size = New System.Drawing.Size(100, 23)
        Me._colorPictureBox3.TabIndex = 1
        Me._colorPictureBox3.TabStop = False
        '
        '_colorPictureBox2
        '
        Me._colorPictureBox2.BackColor = System.Drawing.Color.White
        Me._colorPictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._colorPictureBox2.Location = New System.Drawing.Point(15, 77)
        Me._colorPictureBox2.Name = "_colorPictureBox2"
        Me._colorPictureBox2.Size = New System.Drawing.Size(100, 23)
        Me._colorPictureBox2.TabIndex = 1
        Me._colorPictureBox2.TabStop = False
        '
        '_backColorLabel
        '
        Me._backColorLabel.AutoSize = True
        Me._backColorLabel.Location = New System.Drawing.Point(13, 106)
        Me._backColorLabel.Margin = New System.Windows.Forms.Padding(10, 3, 3, 0)
        Me._backColorLabel.Name = "_backColorLabel"
        Me._backColorLabel.Size = New System.Drawing.Size(43, 12)
        Me._backColorLabel.TabIndex = 0
        Me._backColorLabel.Text = "背景色:"
        '
        '_foreColorLabel
        '
        Me._foreColorLabel.AutoSize = True
        Me._foreColorLabel.Location = New System.Drawing.Point(13, 62)
        Me._foreColorLabel.Margin = New System.Windows.Forms.Padding(10, 3, 3, 0)
        Me._foreColorLabel.Name = "_foreColorLabel"
        Me._foreColorLabel.Size = New System.Drawing.Size(43, 12)
        Me._foreColorLabel.TabIndex = 0
        Me._foreColorLabel.Text = "前景色:"
        '
        '_fillPatternLabel
        '
        Me._fillPatternLabel.AutoSize = True
        Me._fillPatternLabel.Location = New System.Drawing.Point(13, 18)
        Me._fillPatternLabel.Margin = New System.Windows.Forms.Padding(10, 3, 3, 0)
        Me._fillPatternLabel.Name = "_fillPatternLabel"
        Me._fillPatternLabel.Size = New System.Drawing.Size(92, 12)
        Me._fillPatternLabel.TabIndex = 0
        Me._fillPatternLabel.Text = "塗りつぶしパターン:"
        '
        '_okButton
        '
        Me._okButton.Location = New System.Drawing.Point(234, 9)
        Me._okButton.Margin = New System.Windows.Forms.Padding(10, 0, 3, 3)
        Me._okButton.Name = "_okButton"
        Me._okButton.Size = New System.Drawing.Size(75, 23)
        Me._okButton.TabIndex = 2
        Me._okButton.Text = "OK"
        Me._okButton.UseVisualStyleBackColor = True
        '
        '_cancelButton
        '
        Me._cancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me._cancelButton.Location = New System.Drawing.Point(234, 38)
        Me._cancelButton.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._cancelButton.Name = "_cancelButton"
        Me._cancelButton.Size = New System.Drawing.Size(75, 23)
        Me._cancelButton.TabIndex = 2
        Me._cancelButton.Text = "キャンセル"
        Me._cancelButton.UseVisualStyleBackColor = True
        '
        'ColorSettingDialog
        '
        Me.AcceptButton = Me._okButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me._cancelButton
        Me.ClientSize = New System.Drawing.Size(317, 250)
        Me.Controls.Add(Me._forPrintGroupBox)
        Me.Controls.Add(Me._forDisplayGroupBox)
        Me.Controls.Add(Me._cancelButton)
        Me.Controls.Add(Me._okButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ColorSettingDialog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "グループ描画設定"
        Me._forDisplayGroupBox.ResumeLayout(False)
        Me._forDisplayGroupBox.PerformLayout()
        CType(Me._colorPictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me._forPrintGroupBox.ResumeLayout(False)
        Me._forPrintGroupBox.PerformLayout()
        CType(Me._colorPictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._colorPictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _forDisplayGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _chooseColorButton1 As System.Windows.Forms.Button
    Friend WithEvents _colorPictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents _colorLabel As System.Windows.Forms.Label
    Friend WithEvents _forPrintGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _fillPatternComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _chooseColorButton3 As System.Windows.Forms.Button
    Friend WithEvents _chooseColorButton2 As System.Windows.Forms.Button
    Friend WithEvents _colorPictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents _colorPictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents _backColorLabel As System.Windows.Forms.Label
    Friend WithEvents _foreColorLabel As System.Windows.Forms.Label
    Friend WithEvents _fillPatternLabel As System.Windows.Forms.Label
    Friend WithEvents _okButton As System.Windows.Forms.Button
    Friend WithEvents _cancelButton As System.Windows.Forms.Button
End Class
End Namespace
