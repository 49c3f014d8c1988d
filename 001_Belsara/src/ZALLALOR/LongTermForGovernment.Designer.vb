Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class LongTermForGovernment
    Inherits LongTermWorkPageFormBase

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
        Me._displayItemHeaderLabel2 = New System.Windows.Forms.Label
        Me._displayItemHeaderLabel1 = New System.Windows.Forms.Label
        Me._mainTab = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me._workAreaPanel.SuspendLayout()
        Me._mainTab.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.AutoScroll = True
        Me._workAreaPanel.Controls.Add(Me._displayItemHeaderLabel2)
        Me._workAreaPanel.Controls.Add(Me._displayItemHeaderLabel1)
        Me._workAreaPanel.Controls.Add(Me._mainTab)
        Me._workAreaPanel.Location = New System.Drawing.Point(12, 12)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(625, 546)
        Me._workAreaPanel.TabIndex = 0
        '
        '_displayItemHeaderLabel2
        '
        Me._displayItemHeaderLabel2.AutoSize = True
        Me._displayItemHeaderLabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._displayItemHeaderLabel2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._displayItemHeaderLabel2.Location = New System.Drawing.Point(240, 3)
        Me._displayItemHeaderLabel2.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._displayItemHeaderLabel2.Name = "_displayItemHeaderLabel2"
        Me._displayItemHeaderLabel2.Size = New System.Drawing.Size(155, 12)
        Me._displayItemHeaderLabel2.TabIndex = 244
        Me._displayItemHeaderLabel2.Text = "※必要に応じて使用してください"
        '
        '_displayItemHeaderLabel1
        '
        Me._displayItemHeaderLabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._displayItemHeaderLabel1.Dock = System.Windows.Forms.DockStyle.Top
        Me._displayItemHeaderLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._displayItemHeaderLabel1.Location = New System.Drawing.Point(0, 0)
        Me._displayItemHeaderLabel1.Margin = New System.Windows.Forms.Padding(13, 10, 3, 0)
        Me._displayItemHeaderLabel1.Name = "_displayItemHeaderLabel1"
        Me._displayItemHeaderLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._displayItemHeaderLabel1.Size = New System.Drawing.Size(625, 18)
        Me._displayItemHeaderLabel1.TabIndex = 243
        Me._displayItemHeaderLabel1.Text = "設計内容説明書（行政用）"
        '
        '_mainTab
        '
        Me._mainTab.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me._mainTab.Controls.Add(Me.TabPage1)
        Me._mainTab.Controls.Add(Me.TabPage2)
        Me._mainTab.Controls.Add(Me.TabPage3)
        Me._mainTab.Location = New System.Drawing.Point(0, 21)
        Me._mainTab.Name = "_mainTab"
        Me._mainTab.SelectedIndex = 0
        Me._mainTab.Size = New System.Drawing.Size(625, 525)
        Me._mainTab.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(617, 499)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(617, 499)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(617, 499)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'LongTermForGovernment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(649, 568)
        Me.Controls.Add(Me._workAreaPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "LongTermForGovernment"
        Me.Text = "LongTermDeteriotation"
        Me._workAreaPanel.ResumeLayout(False)
        Me._workAreaPanel.PerformLayout()
        Me._mainTab.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents _mainTab As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents _displayItemHeaderLabel1 As System.Windows.Forms.Label
    Friend WithEvents _displayItemHeaderLabel2 As System.Windows.Forms.Label
End Class
End Namespace
