Imports System.IO
Imports Xunit
Imports ZALLALOR

' ヘルプの表示: 起動と同じ Root のヘルプコマンドが、App.exe の横に置かれたヘルプファイルを開く
Public Class HelpTests
    <Fact>
    Public Sub HelpCommandOpensTheShippedHelpFile()
        ' Mono の Help.ShowHelp は MONO_HELP_VIEWER のプログラムにファイルを渡す（ここでは何もしない true）
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", "true")
        Dim root As New Root()
        Using window As New MainWindow(root)
            root.Commands.Help.Click()
            Assert.True(File.Exists(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Path.GetFileName(root.HelpProvider.HelpNamespace))))
        End Using
    End Sub
End Class
