Namespace Belsara.DialogObjects
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PreviewOptionDialog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PreviewOptionDialog))
        Me._exitButton = New System.Windows.Forms.Button
        Me._resaltList = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me._resaltList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_exitButton
        '
        Me._exitButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._exitButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me._exitButton.Location = New System.Drawing.Point(452, 134)
        Me._exitButton.Margin = New System.Windows.Forms.Padding(3, 5, 0, 0)
        Me._exitButton.Name = "_exitButton"
        Me._exitButton.Size = New System.Drawing.Size(89, 21)
        Me._exitButton.TabIndex = 44
        Me._exitButton.Text = "閉じる"
        Me._exitButton.UseVisualStyleBackColor = True
        '
        '_resaltList
        '
        Me._resaltList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._resaltList.Data = CType(resources.GetObject("_resaltList.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._resaltList.Location = New System.Drawing.Point(9, 9)
        Me._resaltList.Margin = New System.Windows.Forms.Padding(0)
        Me._resaltList.Name = "_resaltList"
        Me._resaltList.Size = New System.Drawing.Size(532, 118)
        Me._resaltList.TabIndex = 45
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 144)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(231, 12)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "※プレビュー中はEXCELを起動しないでください。"
        '
        'PreviewOptionDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(551, 165)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me._resaltList)
        Me.Controls.Add(Me._exitButton)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PreviewOptionDialog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "印刷プレビュー"
        CType(Me._resaltList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents _exitButton As System.Windows.Forms.Button
    Friend WithEvents _resaltList As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
End Namespace
