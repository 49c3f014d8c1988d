Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BuildingDeterioration
    Inherits BuildingWorkPageFormBase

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
        Me._workAreaPanel = New System.Windows.Forms.Panel
        Me._mainTab = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me._nonConstructionTypeMessageLinkLabel = New System.Windows.Forms.LinkLabel
        Me._workAreaPanel.SuspendLayout()
        Me._mainTab.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.AutoScroll = True
        Me._workAreaPanel.Controls.Add(Me._mainTab)
        Me._workAreaPanel.Location = New System.Drawing.Point(12, 12)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(625, 546)
        Me._workAreaPanel.TabIndex = 0
        '
        '_mainTab
        '
        Me._mainTab.Controls.Add(Me.TabPage1)
        Me._mainTab.Controls.Add(Me.TabPage2)
        Me._mainTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me._mainTab.Location = New System.Drawing.Point(0, 0)
        Me._mainTab.Name = "_mainTab"
        Me._mainTab.SelectedIndex = 0
        Me._mainTab.Size = New System.Drawing.Size(625, 546)
        Me._mainTab.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me._nonConstructionTypeMessageLinkLabel)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(617, 520)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(617, 520)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        '_nonConstructionTypeMessageLinkLabel
        '
        Me._nonConstructionTypeMessageLinkLabel.AutoSize = True
        Me._nonConstructionTypeMessageLinkLabel.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me._nonConstructionTypeMessageLinkLabel.Location = New System.Drawing.Point(22, 26)
        Me._nonConstructionTypeMessageLinkLabel.Name = "_nonConstructionTypeMessageLinkLabel"
        Me._nonConstructionTypeMessageLinkLabel.Size = New System.Drawing.Size(373, 12)
        Me._nonConstructionTypeMessageLinkLabel.TabIndex = 2
        Me._nonConstructionTypeMessageLinkLabel.TabStop = True
        Me._nonConstructionTypeMessageLinkLabel.Text = "※「申請書の作成-建築物に関する事項」で、建物の構造を選択してください。"
        '
        'BuildingDeterioration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(766, 685)
        Me.Controls.Add(Me._workAreaPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "BuildingDeterioration"
        Me.Text = "BuildingDeterioration"
        Me._workAreaPanel.ResumeLayout(False)
        Me._mainTab.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents _mainTab As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
    Friend WithEvents _nonConstructionTypeMessageLinkLabel As System.Windows.Forms.LinkLabel
End Class
End Namespace
