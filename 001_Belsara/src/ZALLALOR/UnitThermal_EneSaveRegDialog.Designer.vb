Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UnitThermal_EneSaveRegDialog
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
        Me._cancelButton = New System.Windows.Forms.Button
        Me._okButton = New System.Windows.Forms.Button
        Me._searchMunicipalityTextBox = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me._searchPreviousButton = New System.Windows.Forms.Button
        Me._searchNextButton = New System.Windows.Forms.Button
        Me._municipalityTextBox = New System.Windows.Forms.TextBox
        Me._energySavingRegionTypeListBox = New System.Windows.Forms.ListBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me._prefectureLabel = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        '_cancelButton
        '
        Me._cancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._cancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me._cancelButton.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._cancelButton.Location = New System.Drawing.Point(416, 398)
        Me._cancelButton.Name = "_cancelButton"
        Me._cancelButton.Size = New System.Drawing.Size(88, 32)
        Me._cancelButton.TabIndex = 6
        Me._cancelButton.Text = "キャンセル"
        Me._cancelButton.UseVisualStyleBackColor = True
        '
        '_okButton
        '
        Me._okButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._okButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me._okButton.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._okButton.Location = New System.Drawing.Point(322, 398)
        Me._okButton.Name = "_okButton"
        Me._okButton.Size = New System.Drawing.Size(88, 32)
        Me._okButton.TabIndex = 5
        Me._okButton.Text = "OK"
        Me._okButton.UseVisualStyleBackColor = True
        '
        '_searchMunicipalityTextBox
        '
        Me._searchMunicipalityTextBox.Location = New System.Drawing.Point(97, 33)
        Me._searchMunicipalityTextBox.Name = "_searchMunicipalityTextBox"
        Me._searchMunicipalityTextBox.Size = New System.Drawing.Size(181, 19)
        Me._searchMunicipalityTextBox.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 12)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "市区町村検索:"
        '
        '_searchPreviousButton
        '
        Me._searchPreviousButton.Location = New System.Drawing.Point(284, 32)
        Me._searchPreviousButton.Name = "_searchPreviousButton"
        Me._searchPreviousButton.Size = New System.Drawing.Size(61, 21)
        Me._searchPreviousButton.TabIndex = 1
        Me._searchPreviousButton.Text = "前へ"
        Me._searchPreviousButton.UseVisualStyleBackColor = True
        '
        '_searchNextButton
        '
        Me._searchNextButton.Location = New System.Drawing.Point(351, 32)
        Me._searchNextButton.Name = "_searchNextButton"
        Me._searchNextButton.Size = New System.Drawing.Size(61, 21)
        Me._searchNextButton.TabIndex = 2
        Me._searchNextButton.Text = "次へ"
        Me._searchNextButton.UseVisualStyleBackColor = True
        '
        '_municipalityTextBox
        '
        Me._municipalityTextBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._municipalityTextBox.Location = New System.Drawing.Point(124, 112)
        Me._municipalityTextBox.Multiline = True
        Me._municipalityTextBox.Name = "_municipalityTextBox"
        Me._municipalityTextBox.ReadOnly = True
        Me._municipalityTextBox.Size = New System.Drawing.Size(380, 280)
        Me._municipalityTextBox.TabIndex = 4
        Me._municipalityTextBox.TabStop = False
        '
        '_energySavingRegionTypeListBox
        '
        Me._energySavingRegionTypeListBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._energySavingRegionTypeListBox.FormattingEnabled = True
        Me._energySavingRegionTypeListBox.ItemHeight = 12
        Me._energySavingRegionTypeListBox.Location = New System.Drawing.Point(12, 112)
        Me._energySavingRegionTypeListBox.Name = "_energySavingRegionTypeListBox"
        Me._energySavingRegionTypeListBox.Size = New System.Drawing.Size(100, 268)
        Me._energySavingRegionTypeListBox.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 97)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 12)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "地域区分:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(122, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 12)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "市区町村:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 12)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "都道府県:"
        '
        '_prefectureLabel
        '
        Me._prefectureLabel.AutoSize = True
        Me._prefectureLabel.Location = New System.Drawing.Point(97, 12)
        Me._prefectureLabel.Name = "_prefectureLabel"
        Me._prefectureLabel.Size = New System.Drawing.Size(11, 12)
        Me._prefectureLabel.TabIndex = 11
        Me._prefectureLabel.Text = "-"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(97, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 12)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Label5"
        '
        'UnitThermal_EneSaveRegDialog
        '
        Me.AcceptButton = Me._okButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me._cancelButton
        Me.ClientSize = New System.Drawing.Size(516, 442)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me._prefectureLabel)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me._energySavingRegionTypeListBox)
        Me.Controls.Add(Me._municipalityTextBox)
        Me.Controls.Add(Me._searchNextButton)
        Me.Controls.Add(Me._searchPreviousButton)
        Me.Controls.Add(Me._searchMunicipalityTextBox)
        Me.Controls.Add(Me._cancelButton)
        Me.Controls.Add(Me._okButton)
        Me.Controls.Add(Me.Label1)
        Me.MinimizeBox = False
        Me.Name = "UnitThermal_EneSaveRegDialog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "地域区分の参照"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _cancelButton As System.Windows.Forms.Button
    Friend WithEvents _okButton As System.Windows.Forms.Button
    Friend WithEvents _searchMunicipalityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _searchPreviousButton As System.Windows.Forms.Button
    Friend WithEvents _searchNextButton As System.Windows.Forms.Button
    Friend WithEvents _municipalityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _energySavingRegionTypeListBox As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents _prefectureLabel As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
End Namespace
