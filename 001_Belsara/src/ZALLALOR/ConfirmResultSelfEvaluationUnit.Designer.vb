Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfirmResultSelfEvaluationUnit
    Inherits WorkPageFormBase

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ConfirmResultSelfEvaluationUnit))
        Me._mainSheet = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._displayItemHeaderLabel1 = New System.Windows.Forms.Label
        CType(Me._mainSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_mainSheet
        '
        Me._mainSheet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me._mainSheet.Data = CType(resources.GetObject("_mainSheet.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._mainSheet.Location = New System.Drawing.Point(0, 17)
        Me._mainSheet.Margin = New System.Windows.Forms.Padding(0, 8, 0, 0)
        Me._mainSheet.Name = "_mainSheet"
        Me._mainSheet.Size = New System.Drawing.Size(773, 596)
        Me._mainSheet.TabIndex = 2
        '
        '_displayItemHeaderLabel1
        '
        Me._displayItemHeaderLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._displayItemHeaderLabel1.BackColor = System.Drawing.SystemColors.Highlight
        Me._displayItemHeaderLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._displayItemHeaderLabel1.Location = New System.Drawing.Point(0, 0)
        Me._displayItemHeaderLabel1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._displayItemHeaderLabel1.Name = "_displayItemHeaderLabel1"
        Me._displayItemHeaderLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._displayItemHeaderLabel1.Size = New System.Drawing.Size(773, 18)
        Me._displayItemHeaderLabel1.TabIndex = 22
        Me._displayItemHeaderLabel1.Text = "自己評価一覧表 - 住戸"
        '
        'ConfirmResultSelfEvaluationUnit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(773, 613)
        Me.Controls.Add(Me._displayItemHeaderLabel1)
        Me.Controls.Add(Me._mainSheet)
        Me.Name = "ConfirmResultSelfEvaluationUnit"
        Me.Text = "SelfEvaluationUnit"
        CType(Me._mainSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _mainSheet As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _displayItemHeaderLabel1 As System.Windows.Forms.Label
End Class
End Namespace
