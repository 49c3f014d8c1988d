Namespace ZALLALOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LongTermEco
    Inherits ZALLALOR.LongTermWorkPageFormBase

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
        Me._workAreaPanel = New System.Windows.Forms.Panel()
        Me._displayItemHeaderLabel2 = New System.Windows.Forms.Label()
        Me._displayItemHeaderLabel1 = New System.Windows.Forms.Label()
        Me._designContentManualCheckBox = New System.Windows.Forms.CheckBox()
        Me._workAreaNewPanel = New System.Windows.Forms.Panel()
        Me._mainTab = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me._workAreaPanel.SuspendLayout()
        Me._workAreaNewPanel.SuspendLayout()
        Me._mainTab.SuspendLayout()
        Me.SuspendLayout()
        '
        '_workAreaPanel
        '
        Me._workAreaPanel.AutoScroll = True
        Me._workAreaPanel.Controls.Add(Me._displayItemHeaderLabel2)
        Me._workAreaPanel.Controls.Add(Me._displayItemHeaderLabel1)
        Me._workAreaPanel.Controls.Add(Me._designContentManualCheckBox)
        Me._workAreaPanel.Location = New System.Drawing.Point(7, 7)
        Me._workAreaPanel.Name = "_workAreaPanel"
        Me._workAreaPanel.Size = New System.Drawing.Size(600, 55)
        Me._workAreaPanel.TabIndex = 1
        '
        '_displayItemHeaderLabel2
        '
        Me._displayItemHeaderLabel2.AutoSize = True
        Me._displayItemHeaderLabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._displayItemHeaderLabel2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._displayItemHeaderLabel2.Location = New System.Drawing.Point(123, 3)
        Me._displayItemHeaderLabel2.Margin = New System.Windows.Forms.Padding(12, 6, 3, 0)
        Me._displayItemHeaderLabel2.Name = "_displayItemHeaderLabel2"
        Me._displayItemHeaderLabel2.Size = New System.Drawing.Size(425, 12)
        Me._displayItemHeaderLabel2.TabIndex = 248
        Me._displayItemHeaderLabel2.Text = "※性能評価5-1が等級4、等級5以外の場合はERIホームページの帳票を活用してください"
        '
        '_displayItemHeaderLabel1
        '
        Me._displayItemHeaderLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._displayItemHeaderLabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._displayItemHeaderLabel1.ForeColor = System.Drawing.SystemColors.HighlightText
        Me._displayItemHeaderLabel1.Location = New System.Drawing.Point(0, 0)
        Me._displayItemHeaderLabel1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 0)
        Me._displayItemHeaderLabel1.Name = "_displayItemHeaderLabel1"
        Me._displayItemHeaderLabel1.Padding = New System.Windows.Forms.Padding(3)
        Me._displayItemHeaderLabel1.Size = New System.Drawing.Size(600, 18)
        Me._displayItemHeaderLabel1.TabIndex = 188
        Me._displayItemHeaderLabel1.Text = "6.省エネルギー対策"
        '
        '_designContentManualCheckBox
        '
        Me._designContentManualCheckBox.AutoSize = True
        Me._designContentManualCheckBox.Location = New System.Drawing.Point(13, 28)
        Me._designContentManualCheckBox.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me._designContentManualCheckBox.Name = "_designContentManualCheckBox"
        Me._designContentManualCheckBox.Size = New System.Drawing.Size(255, 16)
        Me._designContentManualCheckBox.TabIndex = 72
        Me._designContentManualCheckBox.Text = "5-1　断熱等性能等級の設計内容説明書による"
        Me._designContentManualCheckBox.UseVisualStyleBackColor = True
        '
        '_workAreaNewPanel
        '
        Me._workAreaNewPanel.AutoScroll = True
        Me._workAreaNewPanel.Controls.Add(Me._mainTab)
        Me._workAreaNewPanel.Location = New System.Drawing.Point(7, 7)
        Me._workAreaNewPanel.Name = "_workAreaNewPanel"
        Me._workAreaNewPanel.Size = New System.Drawing.Size(600, 389)
        Me._workAreaNewPanel.TabIndex = 2
        '
        '_mainTab
        '
        Me._mainTab.Controls.Add(Me.TabPage1)
        Me._mainTab.Controls.Add(Me.TabPage2)
        Me._mainTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me._mainTab.Location = New System.Drawing.Point(0, 0)
        Me._mainTab.Name = "_mainTab"
        Me._mainTab.SelectedIndex = 0
        Me._mainTab.Size = New System.Drawing.Size(600, 389)
        Me._mainTab.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(592, 363)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(611, 520)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'LongTermEco
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(614, 403)
        Me.Controls.Add(Me._workAreaPanel)
        Me.Controls.Add(Me._workAreaNewPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "LongTermEco"
        Me.Text = "LongTermEco"
        Me._workAreaPanel.ResumeLayout(False)
        Me._workAreaPanel.PerformLayout()
        Me._workAreaNewPanel.ResumeLayout(False)
        Me._mainTab.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
    Friend WithEvents _designContentManualCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _displayItemHeaderLabel1 As System.Windows.Forms.Label
    Friend WithEvents _displayItemHeaderLabel2 As System.Windows.Forms.Label
    Friend WithEvents _workAreaNewPanel As System.Windows.Forms.Panel
    Friend WithEvents _mainTab As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
End Class
End Namespace
