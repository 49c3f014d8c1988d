Namespace Belsara.DialogObjects
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RevisionHistoryDialog
    Inherits Belsara.DialogObjects.DialogBase

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RevisionHistoryDialog))
        Me._mainSheet = New GrapeCity.Win.ElTabelleSheet.Sheet
        Me._showSelfEvaluationTableButton = New System.Windows.Forms.Button
        Me._closeButton = New System.Windows.Forms.Button
        Me._modifiedItemListBox = New System.Windows.Forms.ListBox
        Me._modifiedItemTitleLabel = New System.Windows.Forms.Label
        Me._removeButton = New System.Windows.Forms.Button
        CType(Me._mainSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_mainSheet
        '
        Me._mainSheet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._mainSheet.Data = CType(resources.GetObject("_mainSheet.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me._mainSheet.Location = New System.Drawing.Point(12, 12)
        Me._mainSheet.Name = "_mainSheet"
        Me._mainSheet.Size = New System.Drawing.Size(373, 265)
        Me._mainSheet.TabIndex = 0
        '
        '_showSelfEvaluationTableButton
        '
        Me._showSelfEvaluationTableButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._showSelfEvaluationTableButton.Location = New System.Drawing.Point(12, 286)
        Me._showSelfEvaluationTableButton.Name = "_showSelfEvaluationTableButton"
        Me._showSelfEvaluationTableButton.Size = New System.Drawing.Size(150, 23)
        Me._showSelfEvaluationTableButton.TabIndex = 2
        Me._showSelfEvaluationTableButton.Text = "自己評価一覧表の表示..."
        Me._showSelfEvaluationTableButton.UseVisualStyleBackColor = True
        '
        '_closeButton
        '
        Me._closeButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._closeButton.Location = New System.Drawing.Point(629, 286)
        Me._closeButton.Margin = New System.Windows.Forms.Padding(5, 3, 0, 0)
        Me._closeButton.Name = "_closeButton"
        Me._closeButton.Size = New System.Drawing.Size(75, 23)
        Me._closeButton.TabIndex = 2
        Me._closeButton.Text = "閉じる"
        Me._closeButton.UseVisualStyleBackColor = True
        '
        '_modifiedItemListBox
        '
        Me._modifiedItemListBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._modifiedItemListBox.FormattingEnabled = True
        Me._modifiedItemListBox.IntegralHeight = False
        Me._modifiedItemListBox.ItemHeight = 12
        Me._modifiedItemListBox.Location = New System.Drawing.Point(393, 27)
        Me._modifiedItemListBox.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
        Me._modifiedItemListBox.Name = "_modifiedItemListBox"
        Me._modifiedItemListBox.ScrollAlwaysVisible = True
        Me._modifiedItemListBox.Size = New System.Drawing.Size(311, 250)
        Me._modifiedItemListBox.TabIndex = 3
        '
        '_modifiedItemTitleLabel
        '
        Me._modifiedItemTitleLabel.AutoSize = True
        Me._modifiedItemTitleLabel.Location = New System.Drawing.Point(391, 12)
        Me._modifiedItemTitleLabel.Name = "_modifiedItemTitleLabel"
        Me._modifiedItemTitleLabel.Size = New System.Drawing.Size(59, 12)
        Me._modifiedItemTitleLabel.TabIndex = 4
        Me._modifiedItemTitleLabel.Text = "修正内容："
        '
        '_removeButton
        '
        Me._removeButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._removeButton.Location = New System.Drawing.Point(243, 286)
        Me._removeButton.Name = "_removeButton"
        Me._removeButton.Size = New System.Drawing.Size(142, 23)
        Me._removeButton.TabIndex = 2
        Me._removeButton.Text = "チェックした履歴を削除..."
        Me._removeButton.UseVisualStyleBackColor = True
        '
        'RevisionHistoryDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(713, 318)
        Me.Controls.Add(Me._modifiedItemTitleLabel)
        Me.Controls.Add(Me._modifiedItemListBox)
        Me.Controls.Add(Me._closeButton)
        Me.Controls.Add(Me._removeButton)
        Me.Controls.Add(Me._showSelfEvaluationTableButton)
        Me.Controls.Add(Me._mainSheet)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RevisionHistoryDialog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "修正履歴"
        CType(Me._mainSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _mainSheet As GrapeCity.Win.ElTabelleSheet.Sheet

    Friend WithEvents _showSelfEvaluationTableButton As System.Windows.Forms.Button
    Friend WithEvents _closeButton As System.Windows.Forms.Button
    Friend WithEvents _modifiedItemListBox As System.Windows.Forms.ListBox
    Friend WithEvents _modifiedItemTitleLabel As System.Windows.Forms.Label
    Friend WithEvents _removeButton As System.Windows.Forms.Button
End Class
End Namespace
