Namespace Belsara.DialogObjects
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RegistOpeningDialog
    Inherits Belsara.DialogObjects.DialogBase

    'フォームは Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RegistOpeningDialog))
		Me._workAreaPanel = New System.Windows.Forms.Panel
		Me._groupTab = New System.Windows.Forms.TabControl
		Me._to200TabPage = New System.Windows.Forms.TabPage
		Me._openingSheet = New GrapeCity.Win.ElTabelleSheet.Sheet
		Me._to400TabPage = New System.Windows.Forms.TabPage
		Me._to600TabPage = New System.Windows.Forms.TabPage
		Me._cancelButton = New System.Windows.Forms.Button
		Me._registButton = New System.Windows.Forms.Button
		Me.Label1 = New System.Windows.Forms.Label
		Me._workAreaPanel.SuspendLayout()
		Me._groupTab.SuspendLayout()
		Me._to200TabPage.SuspendLayout()
		CType(Me._openingSheet, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'_workAreaPanel
		'
		Me._workAreaPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._workAreaPanel.Controls.Add(Me._groupTab)
		Me._workAreaPanel.Location = New System.Drawing.Point(9, 9)
		Me._workAreaPanel.Margin = New System.Windows.Forms.Padding(0)
		Me._workAreaPanel.Name = "_workAreaPanel"
		Me._workAreaPanel.Size = New System.Drawing.Size(678, 475)
		Me._workAreaPanel.TabIndex = 3
		'
		'_groupTab
		'
		Me._groupTab.Controls.Add(Me._to200TabPage)
		Me._groupTab.Controls.Add(Me._to400TabPage)
		Me._groupTab.Controls.Add(Me._to600TabPage)
		Me._groupTab.Dock = System.Windows.Forms.DockStyle.Fill
		Me._groupTab.Location = New System.Drawing.Point(0, 0)
		Me._groupTab.Name = "_groupTab"
		Me._groupTab.SelectedIndex = 0
		Me._groupTab.Size = New System.Drawing.Size(678, 475)
		Me._groupTab.TabIndex = 1
		'
		'_to200TabPage
		'
		Me._to200TabPage.Controls.Add(Me._openingSheet)
		Me._to200TabPage.Location = New System.Drawing.Point(4, 22)
		Me._to200TabPage.Name = "_to200TabPage"
		Me._to200TabPage.Padding = New System.Windows.Forms.Padding(3)
		Me._to200TabPage.Size = New System.Drawing.Size(670, 449)
		Me._to200TabPage.TabIndex = 0
		Me._to200TabPage.Text = "No.1～No.200"
		Me._to200TabPage.UseVisualStyleBackColor = True
		'
		'_openingSheet
		'
		Me._openingSheet.Data = CType(resources.GetObject("_openingSheet.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
		Me._openingSheet.Dock = System.Windows.Forms.DockStyle.Fill
		Me._openingSheet.Location = New System.Drawing.Point(3, 3)
		Me._openingSheet.Name = "_openingSheet"
		Me._openingSheet.Size = New System.Drawing.Size(664, 443)
		Me._openingSheet.TabIndex = 0
		'
		'_to400TabPage
		'
		Me._to400TabPage.Location = New System.Drawing.Point(4, 22)
		Me._to400TabPage.Name = "_to400TabPage"
		Me._to400TabPage.Padding = New System.Windows.Forms.Padding(3)
		Me._to400TabPage.Size = New System.Drawing.Size(670, 449)
		Me._to400TabPage.TabIndex = 1
		Me._to400TabPage.Text = "No.201～No.400"
		Me._to400TabPage.UseVisualStyleBackColor = True
		'
		'_to600TabPage
		'
		Me._to600TabPage.Location = New System.Drawing.Point(4, 22)
		Me._to600TabPage.Name = "_to600TabPage"
		Me._to600TabPage.Padding = New System.Windows.Forms.Padding(3)
		Me._to600TabPage.Size = New System.Drawing.Size(670, 449)
		Me._to600TabPage.TabIndex = 2
		Me._to600TabPage.Text = "No.401～No.600"
		Me._to600TabPage.UseVisualStyleBackColor = True
		'
		'_cancelButton
		'
		Me._cancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._cancelButton.Location = New System.Drawing.Point(612, 490)
		Me._cancelButton.Margin = New System.Windows.Forms.Padding(0)
		Me._cancelButton.Name = "_cancelButton"
		Me._cancelButton.Size = New System.Drawing.Size(75, 23)
		Me._cancelButton.TabIndex = 13
		Me._cancelButton.Text = "キャンセル"
		Me._cancelButton.UseVisualStyleBackColor = True
		'
		'_registButton
		'
		Me._registButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._registButton.Location = New System.Drawing.Point(506, 490)
		Me._registButton.Name = "_registButton"
		Me._registButton.Size = New System.Drawing.Size(100, 23)
		Me._registButton.TabIndex = 12
		Me._registButton.Text = "登録して閉じる"
		Me._registButton.UseVisualStyleBackColor = True
		'
		'Label1
		'
		Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(7, 487)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(354, 24)
		Me.Label1.TabIndex = 14
		Me.Label1.Text = "※アルファベットの大文字・小文字のみ異なる仕様符合は登録できません。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　(""A" & _
				"BC"" と ""abc""は同一と判定します。)"
		'
		'RegistOpeningDialog
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(696, 522)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me._cancelButton)
		Me.Controls.Add(Me._registButton)
		Me.Controls.Add(Me._workAreaPanel)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MinimizeBox = False
		Me.Name = "RegistOpeningDialog"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "開口部の登録"
		Me._workAreaPanel.ResumeLayout(False)
		Me._groupTab.ResumeLayout(False)
		Me._to200TabPage.ResumeLayout(False)
		CType(Me._openingSheet, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents _workAreaPanel As System.Windows.Forms.Panel
	Friend WithEvents _openingSheet As GrapeCity.Win.ElTabelleSheet.Sheet
	Friend WithEvents _groupTab As System.Windows.Forms.TabControl
	Friend WithEvents _to200TabPage As System.Windows.Forms.TabPage
	Friend WithEvents _to400TabPage As System.Windows.Forms.TabPage
	Friend WithEvents _to600TabPage As System.Windows.Forms.TabPage
	Private WithEvents _cancelButton As System.Windows.Forms.Button
	Private WithEvents _registButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
End Namespace
