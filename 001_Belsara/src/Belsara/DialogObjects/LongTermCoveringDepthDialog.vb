' Dialog form that takes its location from the app configuration on load, stores its bounds there
' on close, then raises FormClose; the constructor registers a help topic.
Namespace Belsara.DialogObjects
Public Class LongTermCoveringDepthDialog : Inherits DialogBase
   Public Sub New(ByVal root As ZALLALOR.Root)
      MyBase.New(root)

      ' この呼び出しは Windows フォーム デザイナで必要です。
      InitializeComponent()

      ' InitializeComponent() 呼び出しの後で初期化を追加します。
      root.SetHelpTopic(Me, ZALLALOR.HelpTopicIDs.劣化の軽減)
   End Sub
   Private Sub CoveringDepthDialog_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
      Root.AppConfig.SetFormBounds(Me)
      ' Raised after the bounds are stored, so handlers run with the configuration already
      ' updated.
      RaiseEvent FormClose()
   End Sub
   Private Sub CoveringDepthDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      Me.Location = Root.AppConfig.GetFormLocation(Me)
      Root.AppConfig.SetFormPosInScreen(Me)
   End Sub

   Public Event FormClose()
End Class
End Namespace
