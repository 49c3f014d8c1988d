Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfirmResultSelfEvaluationBuilding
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ConfirmResultSelfEvaluationBuilding))
        Me._displayItemHeaderLabel1 = New System.Windows.Forms.Label()
        Me._mainSheet = New GrapeCity.Win.ElTabelleSheet.Sheet()
        CType(Me._mainSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_displayItemHeaderLabel1
        '
        Me._displayItemHeaderLabel1.BackColor = System.Drawing.SystemColors.Highlight
        Me._displayItemHeaderLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._displayItemHeaderLabel1.Location = New System.Drawing.Point(0, 0)
        Me._displayItemHeaderLabel1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._displayItemHeaderLabel1.Name = "_displayItemHeaderLabel1"
        Me._displayItemHeaderLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._displayItemHeaderLabel1.Size = New System.Drawing.Size(681, 18)
        Me._displayItemHeaderLabel1.TabIndex = 23
        Me._displayItemHeaderLabel1.Text = "自己評価一覧表 - 住棟"
        '
        '_mainSheet
        '
        Me._mainSheet.AutoSize = True
        Me._mainSheet.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me._mainSheet.Data = CType(resources.GetObject("_mainSheet.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._mainSheet.Location = New System.Drawing.Point(1, 19)
        Me._mainSheet.Name = "_mainSheet"
        Me._mainSheet.Size = New System.Drawing.Size(631, 598)
        Me._mainSheet.TabIndex = 24
        '
        'ConfirmResultSelfEvaluationBuilding
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(682, 639)
        Me.Controls.Add(Me._displayItemHeaderLabel1)
        Me.Controls.Add(Me._mainSheet)
        Me.Name = "ConfirmResultSelfEvaluationBuilding"
        Me.Text = "SelfEvaluationBuilding"
        CType(Me._mainSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _displayItemHeaderLabel1 As System.Windows.Forms.Label
    Friend WithEvents _mainSheet As GrapeCity.Win.ElTabelleSheet.Sheet
End Class
End Namespace
