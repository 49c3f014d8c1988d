Namespace Belsara.DialogObjects
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ApplicationSeparateSheet
    Inherits DialogBase

    'フォームが dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ApplicationSeparateSheet))
        Me._entrySheet = New GrapeCity.Win.ElTabelleSheet.Sheet()
        Me._okButton = New System.Windows.Forms.Button()
        Me._exitButton = New System.Windows.Forms.Button()
        Me._comment = New System.Windows.Forms.Label()
        CType(Me._entrySheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_entrySheet
        '
        Me._entrySheet.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._entrySheet.Data = CType(resources.GetObject("_entrySheet.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._entrySheet.Location = New System.Drawing.Point(9, 9)
        Me._entrySheet.Margin = New System.Windows.Forms.Padding(0)
        Me._entrySheet.MinimumSize = New System.Drawing.Size(282, 22)
        Me._entrySheet.Name = "_entrySheet"
        Me._entrySheet.Size = New System.Drawing.Size(713, 381)
        Me._entrySheet.TabIndex = 0
        '
        '_okButton
        '
        Me._okButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._okButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me._okButton.Location = New System.Drawing.Point(541, 402)
        Me._okButton.Margin = New System.Windows.Forms.Padding(0, 0, 6, 0)
        Me._okButton.Name = "_okButton"
        Me._okButton.Size = New System.Drawing.Size(100, 23)
        Me._okButton.TabIndex = 1
        Me._okButton.Text = "保存して閉じる"
        Me._okButton.UseVisualStyleBackColor = True
        '
        '_exitButton
        '
        Me._exitButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._exitButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me._exitButton.Location = New System.Drawing.Point(647, 402)
        Me._exitButton.Margin = New System.Windows.Forms.Padding(0)
        Me._exitButton.Name = "_exitButton"
        Me._exitButton.Size = New System.Drawing.Size(75, 23)
        Me._exitButton.TabIndex = 2
        Me._exitButton.Text = "キャンセル"
        Me._exitButton.UseVisualStyleBackColor = True
        '
        '_comment
        '
        Me._comment.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._comment.AutoSize = True
        Me._comment.ForeColor = System.Drawing.Color.Red
        Me._comment.Location = New System.Drawing.Point(12, 402)
        Me._comment.Margin = New System.Windows.Forms.Padding(3, 12, 3, 0)
        Me._comment.Name = "_comment"
        Me._comment.Size = New System.Drawing.Size(69, 12)
        Me._comment.TabIndex = 29
        Me._comment.Text = "※５０行／頁"
        '
        'ApplicationSeparateSheet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(731, 434)
        Me.Controls.Add(Me._comment)
        Me.Controls.Add(Me._okButton)
        Me.Controls.Add(Me._exitButton)
        Me.Controls.Add(Me._entrySheet)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(324, 130)
        Me.Name = "ApplicationSeparateSheet"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "別紙による変更の概要"
        CType(Me._entrySheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _entrySheet As GrapeCity.Win.ElTabelleSheet.Sheet
    Private WithEvents _okButton As System.Windows.Forms.Button
    Private WithEvents _exitButton As System.Windows.Forms.Button
    Friend WithEvents _comment As System.Windows.Forms.Label
End Class
End Namespace
