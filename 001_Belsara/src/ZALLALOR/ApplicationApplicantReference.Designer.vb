Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ApplicationApplicantReference
    Inherits ZALLALOR.WorkPageFormBase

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ApplicationApplicantReference))
        Me._EditUpdate = New System.Windows.Forms.Button
        Me._submit = New System.Windows.Forms.Button
        Me._cancel = New System.Windows.Forms.Button
        Me._resaltList = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._HResaltList = New System.Windows.Forms.Label
        Me._applicant = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._designer = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._deleteButton = New System.Windows.Forms.Button
        Me._contractor = New GrapeCity.Win.ElTabelleSheet.Sheet
        CType(Me._resaltList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._applicant, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._designer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._contractor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_EditUpdate
        '
        Me._EditUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._EditUpdate.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._EditUpdate.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._EditUpdate.Location = New System.Drawing.Point(240, 235)
        Me._EditUpdate.Name = "_EditUpdate"
        Me._EditUpdate.Size = New System.Drawing.Size(102, 23)
        Me._EditUpdate.TabIndex = 3
        Me._EditUpdate.TabStop = False
        Me._EditUpdate.Text = "登録情報の修正"
        Me._EditUpdate.UseVisualStyleBackColor = True
        '
        '_submit
        '
        Me._submit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._submit.BackColor = System.Drawing.SystemColors.Control
        Me._submit.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._submit.Location = New System.Drawing.Point(591, 235)
        Me._submit.Name = "_submit"
        Me._submit.Size = New System.Drawing.Size(75, 23)
        Me._submit.TabIndex = 5
        Me._submit.Text = "選択"
        Me._submit.UseVisualStyleBackColor = True
        '
        '_cancel
        '
        Me._cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._cancel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._cancel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._cancel.Location = New System.Drawing.Point(672, 235)
        Me._cancel.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me._cancel.Name = "_cancel"
        Me._cancel.Size = New System.Drawing.Size(75, 23)
        Me._cancel.TabIndex = 6
        Me._cancel.Text = "キャンセル"
        Me._cancel.UseVisualStyleBackColor = True
        '
        '_resaltList
        '
        Me._resaltList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._resaltList.Data = CType(resources.GetObject("_resaltList.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._resaltList.Location = New System.Drawing.Point(14, 24)
        Me._resaltList.Name = "_resaltList"
        Me._resaltList.Size = New System.Drawing.Size(203, 234)
        Me._resaltList.TabIndex = 1
        Me._resaltList.TabStop = False
        '
        '_HResaltList
        '
        Me._HResaltList.AutoSize = True
        Me._HResaltList.Location = New System.Drawing.Point(12, 9)
        Me._HResaltList.Name = "_HResaltList"
        Me._HResaltList.Size = New System.Drawing.Size(93, 12)
        Me._HResaltList.TabIndex = 0
        Me._HResaltList.Text = "氏名又は会社名："
        '
        '_applicant
        '
        Me._applicant.AutoSize = True
        Me._applicant.Data = CType(resources.GetObject("_applicant.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._applicant.Location = New System.Drawing.Point(240, 23)
        Me._applicant.Name = "_applicant"
        Me._applicant.Size = New System.Drawing.Size(507, 166)
        Me._applicant.TabIndex = 3
        '
        '_designer
        '
        Me._designer.AutoSize = True
        Me._designer.Data = CType(resources.GetObject("_designer.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._designer.Location = New System.Drawing.Point(240, 23)
        Me._designer.Name = "_designer"
        Me._designer.Size = New System.Drawing.Size(507, 166)
        Me._designer.TabIndex = 2
        '
        '_deleteButton
        '
        Me._deleteButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._deleteButton.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._deleteButton.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._deleteButton.Location = New System.Drawing.Point(348, 235)
        Me._deleteButton.Name = "_deleteButton"
        Me._deleteButton.Size = New System.Drawing.Size(102, 23)
        Me._deleteButton.TabIndex = 4
        Me._deleteButton.TabStop = False
        Me._deleteButton.Text = "登録情報の削除"
        Me._deleteButton.UseVisualStyleBackColor = True
        '
        '_contractor
        '
        Me._contractor.Data = CType(resources.GetObject("_contractor.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._contractor.Location = New System.Drawing.Point(240, 23)
        Me._contractor.Margin = New System.Windows.Forms.Padding(3, 10, 3, 3)
        Me._contractor.Name = "_contractor"
        Me._contractor.Size = New System.Drawing.Size(507, 148)
        Me._contractor.TabIndex = 259
        '
        'ApplicationApplicantReference
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(761, 271)
        Me.Controls.Add(Me._contractor)
        Me.Controls.Add(Me._deleteButton)
        Me.Controls.Add(Me._EditUpdate)
        Me.Controls.Add(Me._HResaltList)
        Me.Controls.Add(Me._resaltList)
        Me.Controls.Add(Me._cancel)
        Me.Controls.Add(Me._submit)
        Me.Controls.Add(Me._designer)
        Me.Controls.Add(Me._applicant)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ApplicationApplicantReference"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "申請者等の登録情報"
        CType(Me._resaltList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._applicant, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._designer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._contractor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _resaltList As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _HResaltList As System.Windows.Forms.Label
    Private WithEvents _submit As System.Windows.Forms.Button
    Private WithEvents _cancel As System.Windows.Forms.Button
    Private WithEvents _EditUpdate As System.Windows.Forms.Button
    Friend WithEvents _applicant As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _designer As GrapeCity.Win.ElTabelleSheet.Sheet
    Private WithEvents _deleteButton As System.Windows.Forms.Button
    Friend WithEvents _contractor As GrapeCity.Win.ElTabelleSheet.Sheet
End Class
End Namespace
