Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DiagramUnitTableDialog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DiagramUnitTableDialog))
        Me._sheet = New GrapeCity.Win.ElTabelleSheet.Sheet()
        Me._okButton = New System.Windows.Forms.Button()
        Me._cancelButton = New System.Windows.Forms.Button()
        Me._orderByUnit = New System.Windows.Forms.RadioButton()
        Me._orderByType = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LabelLongTermInputAreaExplanation = New System.Windows.Forms.Label()
        CType(Me._sheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_sheet
        '
        Me._sheet.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._sheet.Data = CType(resources.GetObject("_sheet.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._sheet.Location = New System.Drawing.Point(12, 38)
        Me._sheet.Name = "_sheet"
        Me._sheet.Size = New System.Drawing.Size(816, 437)
        Me._sheet.TabIndex = 0
        '
        '_okButton
        '
        Me._okButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._okButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me._okButton.Location = New System.Drawing.Point(647, 484)
        Me._okButton.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me._okButton.Name = "_okButton"
        Me._okButton.Size = New System.Drawing.Size(100, 23)
        Me._okButton.TabIndex = 1
        Me._okButton.Text = "保存して閉じる"
        Me._okButton.UseVisualStyleBackColor = True
        '
        '_cancelButton
        '
        Me._cancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._cancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me._cancelButton.Location = New System.Drawing.Point(753, 484)
        Me._cancelButton.Name = "_cancelButton"
        Me._cancelButton.Size = New System.Drawing.Size(75, 23)
        Me._cancelButton.TabIndex = 2
        Me._cancelButton.Text = "キャンセル"
        Me._cancelButton.UseVisualStyleBackColor = True
        '
        '_orderByUnit
        '
        Me._orderByUnit.AutoSize = True
        Me._orderByUnit.Location = New System.Drawing.Point(108, 12)
        Me._orderByUnit.Name = "_orderByUnit"
        Me._orderByUnit.Size = New System.Drawing.Size(83, 16)
        Me._orderByUnit.TabIndex = 4
        Me._orderByUnit.Text = "住戸番号順"
        Me._orderByUnit.UseVisualStyleBackColor = True
        '
        '_orderByType
        '
        Me._orderByType.AutoSize = True
        Me._orderByType.Checked = True
        Me._orderByType.Location = New System.Drawing.Point(12, 12)
        Me._orderByType.Name = "_orderByType"
        Me._orderByType.Size = New System.Drawing.Size(73, 16)
        Me._orderByType.TabIndex = 3
        Me._orderByType.TabStop = True
        Me._orderByType.Text = "タイプ名順"
        Me._orderByType.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(136, 480)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(440, 12)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "※1 住戸の居室面積は、性能表示項目で光・視環境が未選択の住戸のみ編集可能です。"
        '
        'LabelLongTermInputAreaExplanation
        '
        Me.LabelLongTermInputAreaExplanation.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelLongTermInputAreaExplanation.AutoSize = True
        Me.LabelLongTermInputAreaExplanation.ForeColor = System.Drawing.Color.Red
        Me.LabelLongTermInputAreaExplanation.Location = New System.Drawing.Point(136, 498)
        Me.LabelLongTermInputAreaExplanation.Name = "LabelLongTermInputAreaExplanation"
        Me.LabelLongTermInputAreaExplanation.Size = New System.Drawing.Size(502, 12)
        Me.LabelLongTermInputAreaExplanation.TabIndex = 6
        Me.LabelLongTermInputAreaExplanation.Text = "※2 長期優良住宅の規模基準における床面積を入力してください。（評価書に転記される面積になります）"
        '
        'DiagramUnitTableDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me._cancelButton
        Me.ClientSize = New System.Drawing.Size(840, 519)
        Me.Controls.Add(Me.LabelLongTermInputAreaExplanation)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me._orderByUnit)
        Me.Controls.Add(Me._orderByType)
        Me.Controls.Add(Me._cancelButton)
        Me.Controls.Add(Me._okButton)
        Me.Controls.Add(Me._sheet)
        Me.MinimizeBox = False
        Me.Name = "DiagramUnitTableDialog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "住戸に関する事項一覧"
        CType(Me._sheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _sheet As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _okButton As System.Windows.Forms.Button
    Friend WithEvents _cancelButton As System.Windows.Forms.Button
    Friend WithEvents _orderByUnit As System.Windows.Forms.RadioButton
    Friend WithEvents _orderByType As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As Label
    Friend WithEvents LabelLongTermInputAreaExplanation As Label
End Class
End Namespace
