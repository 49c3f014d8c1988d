Namespace Belsara.DialogObjects
  Partial Class PrintOptionDialog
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrintOptionDialog))
      Me._printersContainer = New System.Windows.Forms.GroupBox
      Me._installedPrinters = New System.Windows.Forms.ComboBox
      Me._printSetsContainer = New System.Windows.Forms.GroupBox
      Me._printSets = New System.Windows.Forms.NumericUpDown
      Me._cancelButton = New System.Windows.Forms.Button
      Me._printButton = New System.Windows.Forms.Button
      Me.Label1 = New System.Windows.Forms.Label
      Me._colorMonochromeCheckBox = New System.Windows.Forms.CheckBox
      Me._printersContainer.SuspendLayout()
      Me._printSetsContainer.SuspendLayout()
      CType(Me._printSets, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.SuspendLayout()
      '
      '_printersContainer
      '
      Me._printersContainer.Controls.Add(Me._installedPrinters)
      Me._printersContainer.Location = New System.Drawing.Point(9, 12)
      Me._printersContainer.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
      Me._printersContainer.Name = "_printersContainer"
      Me._printersContainer.Padding = New System.Windows.Forms.Padding(8)
      Me._printersContainer.Size = New System.Drawing.Size(384, 53)
      Me._printersContainer.TabIndex = 41
      Me._printersContainer.TabStop = False
      Me._printersContainer.Text = "プリンタ"
      '
      '_installedPrinters
      '
      Me._installedPrinters.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
      Me._installedPrinters.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
      Me._installedPrinters.FormattingEnabled = True
      Me._installedPrinters.ItemHeight = 16
      Me._installedPrinters.Location = New System.Drawing.Point(11, 17)
      Me._installedPrinters.MaxDropDownItems = 16
      Me._installedPrinters.Name = "_installedPrinters"
      Me._installedPrinters.Size = New System.Drawing.Size(362, 22)
      Me._installedPrinters.TabIndex = 0
      '
      '_printSetsContainer
      '
      Me._printSetsContainer.Controls.Add(Me._printSets)
      Me._printSetsContainer.Location = New System.Drawing.Point(9, 71)
      Me._printSetsContainer.Name = "_printSetsContainer"
      Me._printSetsContainer.Size = New System.Drawing.Size(87, 46)
      Me._printSetsContainer.TabIndex = 42
      Me._printSetsContainer.TabStop = False
      Me._printSetsContainer.Text = "部数"
      '
      '_printSets
      '
      Me._printSets.Location = New System.Drawing.Point(11, 18)
      Me._printSets.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
      Me._printSets.Name = "_printSets"
      Me._printSets.Size = New System.Drawing.Size(60, 19)
      Me._printSets.TabIndex = 0
      Me._printSets.Value = New Decimal(New Integer() {1, 0, 0, 0})
      '
      '_cancelButton
      '
      Me._cancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me._cancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
      Me._cancelButton.Location = New System.Drawing.Point(320, 99)
      Me._cancelButton.Margin = New System.Windows.Forms.Padding(0)
      Me._cancelButton.Name = "_cancelButton"
      Me._cancelButton.Size = New System.Drawing.Size(75, 23)
      Me._cancelButton.TabIndex = 44
      Me._cancelButton.Text = "キャンセル"
      Me._cancelButton.UseVisualStyleBackColor = True
      '
      '_printButton
      '
      Me._printButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me._printButton.Location = New System.Drawing.Point(239, 99)
      Me._printButton.Name = "_printButton"
      Me._printButton.Size = New System.Drawing.Size(75, 23)
      Me._printButton.TabIndex = 43
      Me._printButton.Text = "印刷"
      Me._printButton.UseVisualStyleBackColor = True
      '
      'Label1
      '
      Me.Label1.AutoSize = True
      Me.Label1.Location = New System.Drawing.Point(102, 71)
      Me.Label1.Name = "Label1"
      Me.Label1.Size = New System.Drawing.Size(211, 12)
      Me.Label1.TabIndex = 45
      Me.Label1.Text = "※印刷中はEXCELを起動しないでください。"
      '
      '_colorMonochromeCheckBox
      '
      Me._colorMonochromeCheckBox.AutoSize = True
      Me._colorMonochromeCheckBox.Location = New System.Drawing.Point(104, 103)
      Me._colorMonochromeCheckBox.Name = "_colorMonochromeCheckBox"
      Me._colorMonochromeCheckBox.Size = New System.Drawing.Size(111, 16)
      Me._colorMonochromeCheckBox.TabIndex = 46
      Me._colorMonochromeCheckBox.Text = "モノクロで印刷する"
      Me._colorMonochromeCheckBox.UseVisualStyleBackColor = True
      '
      'PrintOptionDialog
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.ClientSize = New System.Drawing.Size(404, 131)
      Me.Controls.Add(Me._colorMonochromeCheckBox)
      Me.Controls.Add(Me.Label1)
      Me.Controls.Add(Me._cancelButton)
      Me.Controls.Add(Me._printButton)
      Me.Controls.Add(Me._printSetsContainer)
      Me.Controls.Add(Me._printersContainer)
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
      Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
      Me.MaximizeBox = False
      Me.MinimizeBox = False
      Me.Name = "PrintOptionDialog"
      Me.ShowInTaskbar = False
      Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
      Me.Text = "印刷設定"
      Me._printersContainer.ResumeLayout(False)
      Me._printSetsContainer.ResumeLayout(False)
      CType(Me._printSets, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ResumeLayout(False)
      Me.PerformLayout()

    End Sub
    Private WithEvents _printersContainer As System.Windows.Forms.GroupBox
    Private WithEvents _installedPrinters As System.Windows.Forms.ComboBox
    Friend WithEvents _printSetsContainer As System.Windows.Forms.GroupBox
    Friend WithEvents _printSets As System.Windows.Forms.NumericUpDown
    Private WithEvents _cancelButton As System.Windows.Forms.Button
    Private WithEvents _printButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _colorMonochromeCheckBox As System.Windows.Forms.CheckBox
  End Class
End Namespace
