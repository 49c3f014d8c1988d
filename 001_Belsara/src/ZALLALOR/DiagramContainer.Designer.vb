Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DiagramContainer
  Inherits ContainerFormBase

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
    Me._workPagePanePanel = New System.Windows.Forms.Panel
    Me.SuspendLayout()
    '
    '_workPagePanePanel
    '
    Me._workPagePanePanel.BackColor = System.Drawing.SystemColors.AppWorkspace
    Me._workPagePanePanel.Dock = System.Windows.Forms.DockStyle.Fill
    Me._workPagePanePanel.Location = New System.Drawing.Point(0, 0)
    Me._workPagePanePanel.Name = "_workPagePanePanel"
    Me._workPagePanePanel.Padding = New System.Windows.Forms.Padding(1, 0, 0, 1)
    Me._workPagePanePanel.Size = New System.Drawing.Size(786, 594)
    Me._workPagePanePanel.TabIndex = 26
    '
    'DiagramContainer
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(786, 594)
    Me.Controls.Add(Me._workPagePanePanel)
    Me.Name = "DiagramContainer"
    Me.Text = "DwellingUnitContainer"
    Me.ResumeLayout(False)

  End Sub
  Private WithEvents _workPagePanePanel As System.Windows.Forms.Panel
End Class
End Namespace
