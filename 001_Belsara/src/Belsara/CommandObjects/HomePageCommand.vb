' Defines a command that opens a fixed web address through the shell. A failure is reported to the
' user in a warning box instead of being allowed to propagate.
Namespace Belsara.CommandObjects
    Public Class HomePageCommand
        Inherits Command

        Public Sub New(ByVal ownerCollection As Commands, ByVal image As System.Drawing.Image)
            MyBase.New(ownerCollection, image)
        End Sub

        Public Overrides ReadOnly Property Text() As String
            Get
                Return "CAPS-NET ホームページ"
            End Get
        End Property

        Public Overrides Sub Click()
            ' The main window may be Nothing, so every cursor change is guarded.
            Dim frm As Form = Me.Root.MainWindow
            If frm IsNot Nothing Then
                frm.Cursor = Cursors.WaitCursor
            End If
            Dim s As String = "http://www.housing-center.example/capsnet/"
            Try
                Belsara.Utilitys.FileTools.OpenWithShell(s)
            Catch ex As System.Exception
                ' The cursor is reset before the message box so the wait cursor is not shown while
                ' the warning is open. The message puts the quoted target first, then a blank
                ' line, then the exception text.
                If frm IsNot Nothing Then
                    frm.Cursor = Cursors.Default
                End If
                Dim msg As String = "'" & s & "' を開くことができませんでした。" & System.Environment.NewLine _
                                    & System.Environment.NewLine _
                                    & ex.Message
                MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
            ' Runs after both success and failure, so the cursor ends in its default state either
            ' way.
            If frm IsNot Nothing Then
                frm.Cursor = Cursors.Default
            End If
        End Sub
    End Class
End Namespace
