Namespace Belsara.DialogObjects
Partial Class LongTermCoveringDepthDialog
   Inherits DialogBase

   'Windows フォーム デザイナで必要です。
   Private components As System.ComponentModel.IContainer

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

   'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
   'Windows フォーム デザイナを使用して変更できます。  
   'コード エディタを使って変更しないでください。
   <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LongTermCoveringDepthDialog))
      Me._picture = New System.Windows.Forms.PictureBox
      CType(Me._picture, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.SuspendLayout()
      '
      '_picture
      '
      Me._picture.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                  Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
      Me._picture.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
      Me._picture.Image = CType(resources.GetObject("_picture.Image"), System.Drawing.Image)
      Me._picture.Location = New System.Drawing.Point(6, 8)
      Me._picture.Name = "_picture"
      Me._picture.Size = New System.Drawing.Size(480, 302)
      Me._picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
      Me._picture.TabIndex = 0
      Me._picture.TabStop = False
      '
      'LongTermCoveringDepthDialog
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
      Me.ClientSize = New System.Drawing.Size(491, 317)
      Me.Controls.Add(Me._picture)
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
      Me.MaximizeBox = False
      Me.MinimizeBox = False
      Me.Name = "LongTermCoveringDepthDialog"
      Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
      Me.Text = "最小かぶり厚さ基準値一覧表"
      CType(Me._picture, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ResumeLayout(False)

   End Sub
   Friend WithEvents _picture As System.Windows.Forms.PictureBox
End Class
End Namespace
