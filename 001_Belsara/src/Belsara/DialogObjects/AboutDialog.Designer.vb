Namespace Belsara.DialogObjects
Partial Class AboutDialog
    Inherits DialogBase

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer = Nothing

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    Private Sub InitializeComponent()
        Me.appInfoLabel = New System.Windows.Forms.Label()
        Me.okButton = New System.Windows.Forms.Button()
        Me.label1 = New System.Windows.Forms.Label()
        Me.copyrightLabel = New System.Windows.Forms.Label()
        Me._mainImagePictureBox = New System.Windows.Forms.PictureBox()
        Me._modeLabel = New System.Windows.Forms.Label()
        CType(Me._mainImagePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'appInfoLabel
        '
        Me.appInfoLabel.AutoSize = True
        Me.appInfoLabel.Location = New System.Drawing.Point(8, 236)
        Me.appInfoLabel.Name = "appInfoLabel"
        Me.appInfoLabel.Size = New System.Drawing.Size(44, 48)
        Me.appInfoLabel.TabIndex = 0
        Me.appInfoLabel.Text = "Version" & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(10) & "組織名" & Global.Microsoft.VisualBasic.ChrW(10) & "名前"
        '
        'okButton
        '
        Me.okButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.okButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.okButton.Location = New System.Drawing.Point(344, 261)
        Me.okButton.Name = "okButton"
        Me.okButton.Size = New System.Drawing.Size(89, 21)
        Me.okButton.TabIndex = 1
        Me.okButton.Text = "OK"
        Me.okButton.UseVisualStyleBackColor = True
        '
        'label1
        '
        Me.label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.label1.Location = New System.Drawing.Point(8, 253)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(424, 2)
        Me.label1.TabIndex = 2
        '
        'copyrightLabel
        '
        Me.copyrightLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.copyrightLabel.BackColor = System.Drawing.Color.Transparent
        Me.copyrightLabel.Location = New System.Drawing.Point(8, 202)
        Me.copyrightLabel.Name = "copyrightLabel"
        Me.copyrightLabel.Size = New System.Drawing.Size(424, 24)
        Me.copyrightLabel.TabIndex = 3
        Me.copyrightLabel.Text = "copyright"
        Me.copyrightLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_mainImagePictureBox
        '
        Me._mainImagePictureBox.Location = New System.Drawing.Point(167, 0)
        Me._mainImagePictureBox.Name = "_mainImagePictureBox"
        Me._mainImagePictureBox.Size = New System.Drawing.Size(100, 50)
        Me._mainImagePictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._mainImagePictureBox.TabIndex = 5
        Me._mainImagePictureBox.TabStop = False
        '
        '_modeLabel
        '
        Me._modeLabel.AutoSize = True
        Me._modeLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._modeLabel.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._modeLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me._modeLabel.Location = New System.Drawing.Point(350, 9)
        Me._modeLabel.Name = "_modeLabel"
        Me._modeLabel.Size = New System.Drawing.Size(78, 18)
        Me._modeLabel.TabIndex = 6
        Me._modeLabel.Text = "管理者用"
        Me._modeLabel.Visible = False
        '
        'AboutDialog
        '
        Me.AcceptButton = Me.okButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CancelButton = Me.okButton
        Me.ClientSize = New System.Drawing.Size(440, 289)
        Me.Controls.Add(Me._modeLabel)
        Me.Controls.Add(Me._mainImagePictureBox)
        Me.Controls.Add(Me.copyrightLabel)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.appInfoLabel)
        Me.Controls.Add(Me.okButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutDialog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "バージョン情報"
        CType(Me._mainImagePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private appInfoLabel As System.Windows.Forms.Label
    Private okButton As System.Windows.Forms.Button
    Private label1 As System.Windows.Forms.Label
    Private copyrightLabel As System.Windows.Forms.Label
    Friend WithEvents _mainImagePictureBox As System.Windows.Forms.PictureBox
    Private WithEvents _modeLabel As System.Windows.Forms.Label
End Class
End Namespace
