Imports System.IO

Module Program

    ''' <summary>
    ''' この選択プログラムと同じフォルダにある、App.exe を持つフォルダをインストールされたバージョンとして並べ、
    ''' OK で選ばれたバージョンを、この選択プログラムに渡された引数 (.zallalor ファイル) を付けて起動する。
    ''' </summary>
    Public Sub Main(ByVal args() As String)
        Application.EnableVisualStyles()
        Dim form As New MainForm
        For Each dir As String In Directory.GetDirectories(Application.StartupPath)
            Dim exePath As String = Path.Combine(dir, "App.exe")
            If File.Exists(exePath) Then
                form.AddItem(Path.GetFileName(dir), exePath)
                ' ProgramTitle is reassigned for each folder holding App.exe, so only the
                ' description of the last folder enumerated remains.
                form.ProgramTitle = FileVersionInfo.GetVersionInfo(exePath).FileDescription
            End If
        Next
        If form.ShowDialog() = DialogResult.OK AndAlso form.SelectedPath <> "" Then
            ' Each argument is wrapped in double quotes and joined with spaces, so a .zallalor
            ' path containing spaces reaches the chosen App.exe as one argument.
            Process.Start(form.SelectedPath, String.Join(" ", args.Select(Function(a) """" & a & """")))
        End If
    End Sub

End Module
