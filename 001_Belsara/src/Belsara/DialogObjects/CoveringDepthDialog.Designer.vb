Namespace Belsara.DialogObjects
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CoveringDepthDialog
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CoveringDepthDialog))
        Me._picture = New System.Windows.Forms.PictureBox
        CType(Me._picture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_picture
        '
        Me._picture.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picture.Image = CType(resources.GetObject("_picture.Image"), System.Drawing.Image)
        Me._picture.Location = New System.Drawing.Point(6, 8)
        Me._picture.Name = "_picture"
        Me._picture.Size = New System.Drawing.Size(392, 302)
        Me._picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me._picture.TabIndex = 0
        Me._picture.TabStop = False
        '
        'CoveringDepthDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(403, 317)
        Me.Controls.Add(Me._picture)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CoveringDepthDialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "最小かぶり厚さ基準値一覧表"
        CType(Me._picture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _picture As System.Windows.Forms.PictureBox
End Class
End Namespace
