Namespace Belsara.DialogObjects
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IssueNumberDialog
    Inherits Belsara.DialogObjects.DialogBase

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IssueNumberDialog))
        Me._entrySheet = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._HIssueNumber = New System.Windows.Forms.Label
        Me._cancelButton = New System.Windows.Forms.Button
        Me._okButton = New System.Windows.Forms.Button
        Me._addRoomButton = New System.Windows.Forms.Button
        CType(Me._entrySheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_entrySheet
        '
        Me._entrySheet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me._entrySheet.Data = CType(resources.GetObject("_entrySheet.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._entrySheet.Location = New System.Drawing.Point(9, 38)
        Me._entrySheet.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me._entrySheet.Name = "_entrySheet"
        Me._entrySheet.Size = New System.Drawing.Size(298, 238)
        Me._entrySheet.TabIndex = 1
        '
        '_HIssueNumber
        '
        Me._HIssueNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._HIssueNumber.Location = New System.Drawing.Point(9, 9)
        Me._HIssueNumber.Margin = New System.Windows.Forms.Padding(0)
        Me._HIssueNumber.Name = "_HIssueNumber"
        Me._HIssueNumber.Size = New System.Drawing.Size(298, 29)
        Me._HIssueNumber.TabIndex = 0
        Me._HIssueNumber.Text = "設計内容を変更する住戸の住戸番号および、設計住宅性能評価交付番号を入力します。"
        '
        '_cancelButton
        '
        Me._cancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._cancelButton.Location = New System.Drawing.Point(232, 284)
        Me._cancelButton.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me._cancelButton.Name = "_cancelButton"
        Me._cancelButton.Size = New System.Drawing.Size(75, 23)
        Me._cancelButton.TabIndex = 3
        Me._cancelButton.Text = "キャンセル"
        Me._cancelButton.UseVisualStyleBackColor = True
        '
        '_okButton
        '
        Me._okButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._okButton.Location = New System.Drawing.Point(136, 284)
        Me._okButton.Name = "_okButton"
        Me._okButton.Size = New System.Drawing.Size(90, 23)
        Me._okButton.TabIndex = 2
        Me._okButton.Text = "保存して閉じる"
        Me._okButton.UseVisualStyleBackColor = True
        '
        '_addRoomButton
        '
        Me._addRoomButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._addRoomButton.Location = New System.Drawing.Point(9, 284)
        Me._addRoomButton.Margin = New System.Windows.Forms.Padding(0)
        Me._addRoomButton.Name = "_addRoomButton"
        Me._addRoomButton.Size = New System.Drawing.Size(100, 23)
        Me._addRoomButton.TabIndex = 2
        Me._addRoomButton.Text = "変更住戸を追加"
        Me._addRoomButton.UseVisualStyleBackColor = True
        '
        'IssueNumberDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(316, 316)
        Me.Controls.Add(Me._addRoomButton)
        Me.Controls.Add(Me._okButton)
        Me.Controls.Add(Me._cancelButton)
        Me.Controls.Add(Me._HIssueNumber)
        Me.Controls.Add(Me._entrySheet)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "IssueNumberDialog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "住戸番号、交付番号の入力"
        CType(Me._entrySheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _entrySheet As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents _HIssueNumber As System.Windows.Forms.Label
    Private WithEvents _cancelButton As System.Windows.Forms.Button
    Private WithEvents _okButton As System.Windows.Forms.Button
    Private WithEvents _addRoomButton As System.Windows.Forms.Button
End Class
End Namespace
