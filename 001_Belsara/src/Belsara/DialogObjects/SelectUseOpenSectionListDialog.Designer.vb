Namespace Belsara.DialogObjects
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectUseOpenSectionListDialog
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
        Me._acceptButton = New System.Windows.Forms.Button
        Me._radiobuttonGroupBox = New System.Windows.Forms.GroupBox
        Me._notUseLabel = New System.Windows.Forms.Label
        Me._useLabel = New System.Windows.Forms.Label
        Me._notUseRadioButton = New System.Windows.Forms.RadioButton
        Me._useRadioButton = New System.Windows.Forms.RadioButton
        Me._przSelectLabel = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me._radiobuttonGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        '_cancelButton
        '
        Me._cancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._cancelButton.Location = New System.Drawing.Point(256, 202)
        Me._cancelButton.Name = "_cancelButton"
        Me._cancelButton.Size = New System.Drawing.Size(75, 23)
        Me._cancelButton.TabIndex = 1
        Me._cancelButton.Text = "キャンセル"
        Me._cancelButton.UseVisualStyleBackColor = True
        '
        '_acceptButton
        '
        Me._acceptButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._acceptButton.Location = New System.Drawing.Point(175, 202)
        Me._acceptButton.Name = "_acceptButton"
        Me._acceptButton.Size = New System.Drawing.Size(75, 23)
        Me._acceptButton.TabIndex = 2
        Me._acceptButton.Text = "設定"
        Me._acceptButton.UseVisualStyleBackColor = True
        '
        '_radiobuttonGroupBox
        '
        Me._radiobuttonGroupBox.Controls.Add(Me._notUseLabel)
        Me._radiobuttonGroupBox.Controls.Add(Me.Label1)
        Me._radiobuttonGroupBox.Controls.Add(Me._useLabel)
        Me._radiobuttonGroupBox.Controls.Add(Me._notUseRadioButton)
        Me._radiobuttonGroupBox.Controls.Add(Me._useRadioButton)
        Me._radiobuttonGroupBox.Location = New System.Drawing.Point(12, 12)
        Me._radiobuttonGroupBox.Margin = New System.Windows.Forms.Padding(3, 3, 3, 6)
        Me._radiobuttonGroupBox.Name = "_radiobuttonGroupBox"
        Me._radiobuttonGroupBox.Size = New System.Drawing.Size(319, 148)
        Me._radiobuttonGroupBox.TabIndex = 1
        Me._radiobuttonGroupBox.TabStop = False
        Me._radiobuttonGroupBox.Text = "開口部"
        '
        '_notUseLabel
        '
        Me._notUseLabel.AutoSize = True
        Me._notUseLabel.Location = New System.Drawing.Point(29, 122)
        Me._notUseLabel.Name = "_notUseLabel"
        Me._notUseLabel.Size = New System.Drawing.Size(264, 12)
        Me._notUseLabel.TabIndex = 3
        Me._notUseLabel.Text = "※開口部は設計内容ごとにその都度直接入力します。"
        '
        '_useLabel
        '
        Me._useLabel.Location = New System.Drawing.Point(30, 72)
        Me._useLabel.Name = "_useLabel"
        Me._useLabel.Size = New System.Drawing.Size(273, 28)
        Me._useLabel.TabIndex = 2
        Me._useLabel.Text = "※予め開口符号と寸法を登録しておき、開口符号の一覧から選択します。"
        '
        '_notUseRadioButton
        '
        Me._notUseRadioButton.AutoSize = True
        Me._notUseRadioButton.Location = New System.Drawing.Point(15, 103)
        Me._notUseRadioButton.Name = "_notUseRadioButton"
        Me._notUseRadioButton.Size = New System.Drawing.Size(179, 16)
        Me._notUseRadioButton.TabIndex = 1
        Me._notUseRadioButton.TabStop = True
        Me._notUseRadioButton.Text = "開口部を登録せず直接入力する"
        Me._notUseRadioButton.UseVisualStyleBackColor = True
        '
        '_useRadioButton
        '
        Me._useRadioButton.AutoSize = True
        Me._useRadioButton.Location = New System.Drawing.Point(15, 53)
        Me._useRadioButton.Margin = New System.Windows.Forms.Padding(12, 6, 3, 3)
        Me._useRadioButton.Name = "_useRadioButton"
        Me._useRadioButton.Size = New System.Drawing.Size(193, 16)
        Me._useRadioButton.TabIndex = 0
        Me._useRadioButton.TabStop = True
        Me._useRadioButton.Text = "予め開口部を登録してから選択する"
        Me._useRadioButton.UseVisualStyleBackColor = True
        '
        '_przSelectLabel
        '
        Me._przSelectLabel.ForeColor = System.Drawing.Color.Red
        Me._przSelectLabel.Location = New System.Drawing.Point(12, 169)
        Me._przSelectLabel.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me._przSelectLabel.Name = "_przSelectLabel"
        Me._przSelectLabel.Size = New System.Drawing.Size(319, 30)
        Me._przSelectLabel.TabIndex = 2
        Me._przSelectLabel.Text = "後から開口部を登録するかどうか選択し直すこともできますが、その場合入力済みの開口部は全てクリアされます。"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(291, 29)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "設計内容を入力する際、予め開口部を登録しておいて選択するか、その都度直接入力するかを選択します。"
        '
        'SelectUseOpenSectionListDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(343, 237)
        Me.Controls.Add(Me._cancelButton)
        Me.Controls.Add(Me._przSelectLabel)
        Me.Controls.Add(Me._acceptButton)
        Me.Controls.Add(Me._radiobuttonGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SelectUseOpenSectionListDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "光視環境の設計内容入力方法"
        Me._radiobuttonGroupBox.ResumeLayout(False)
        Me._radiobuttonGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _radiobuttonGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _notUseLabel As System.Windows.Forms.Label
    Friend WithEvents _useLabel As System.Windows.Forms.Label
    Friend WithEvents _notUseRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _useRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _cancelButton As System.Windows.Forms.Button
    Friend WithEvents _acceptButton As System.Windows.Forms.Button
    Friend WithEvents _przSelectLabel As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
End Namespace
