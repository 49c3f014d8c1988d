Option Strict On
Option Explicit On

Namespace My

    'メモ: このファイルはプロジェクトの [アプリケーション] 設定に相当します。
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        ' アプリケーションオブジェクトを作り、メインウィンドウに渡す
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = New Global.ZALLALOR.MainWindow(New Global.ZALLALOR.Root())
        End Sub
    End Class

End Namespace
