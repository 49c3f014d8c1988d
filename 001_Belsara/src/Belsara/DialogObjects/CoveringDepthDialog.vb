' Dialog that restores its saved position when loaded and fits it to the screen, then on closing
' stores its bounds and raises FormClose so listeners learn it has closed.
Namespace Belsara.DialogObjects
Public Class CoveringDepthDialog
    Inherits DialogBase

#Region " 宣言"

    Public Delegate Sub FormCloseEventHandler()
    Public Event FormClose As FormCloseEventHandler
#End Region

#Region " コンストラクタ・デストラクタ"

    Public Sub New(ByVal root As ZALLALOR.Root)

        MyBase.New(root)

        InitializeComponent()
        'ヘルプトピックＩＤを設定する
        root.SetHelpTopic(Me, ZALLALOR.HelpTopicIDs.劣化の軽減)
    End Sub

#End Region

    Private Sub CoveringDepthDialog_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '閉じる際にウィンドウ位置を保存しておく
        Root.AppConfig.SetFormBounds(Me)
        '閉じたイベント発生
        RaiseEvent FormClose()
    End Sub

    Private Sub CoveringDepthDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The saved location is set before SetFormPosInScreen runs, so that call works on the
        ' restored position.
        Me.Location = Root.AppConfig.GetFormLocation(Me)
        Root.AppConfig.SetFormPosInScreen(Me)

    End Sub
End Class
End Namespace
