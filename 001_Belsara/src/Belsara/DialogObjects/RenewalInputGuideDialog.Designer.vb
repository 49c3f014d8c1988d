Namespace Belsara.DialogObjects
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RenewalInputGuideDialog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RenewalInputGuideDialog))
        Me._imagePictureBox = New System.Windows.Forms.PictureBox()
        Me._openPDFButton = New System.Windows.Forms.Button()
        CType(Me._imagePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_imagePictureBox
        '
        Me._imagePictureBox.BackColor = System.Drawing.SystemColors.Window
        Me._imagePictureBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me._imagePictureBox.Image = CType(resources.GetObject("_imagePictureBox.Image"), System.Drawing.Image)
        Me._imagePictureBox.Location = New System.Drawing.Point(3, 3)
        Me._imagePictureBox.Name = "_imagePictureBox"
        Me._imagePictureBox.Size = New System.Drawing.Size(431, 530)
        Me._imagePictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._imagePictureBox.TabIndex = 1
        Me._imagePictureBox.TabStop = False
        '
        '_openPDFButton
        '
        Me._openPDFButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._openPDFButton.Location = New System.Drawing.Point(362, 0)
        Me._openPDFButton.Margin = New System.Windows.Forms.Padding(0)
        Me._openPDFButton.Name = "_openPDFButton"
        Me._openPDFButton.Size = New System.Drawing.Size(75, 23)
        Me._openPDFButton.TabIndex = 2
        Me._openPDFButton.Text = "PDFを開く..."
        Me._openPDFButton.UseVisualStyleBackColor = True
        '
        'RenewalInputGuideDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(437, 536)
        Me.Controls.Add(Me._openPDFButton)
        Me.Controls.Add(Me._imagePictureBox)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RenewalInputGuideDialog"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "躯体天井高入力ガイド"
        CType(Me._imagePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _imagePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents _openPDFButton As System.Windows.Forms.Button
End Class
End Namespace
