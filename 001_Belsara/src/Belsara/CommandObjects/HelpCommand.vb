' Defines the help command, which opens the help source named by Root's HelpProvider.HelpNamespace
' with the main window as parent.
Namespace Belsara.CommandObjects
    Public Class HelpCommand
        Inherits Command

        Public Sub New(ByVal ownerCollection As Commands, ByVal image As System.Drawing.Image)
            MyBase.New(ownerCollection, image)
        End Sub

        Public Overrides ReadOnly Property Text() As String
            Get
                Return "ヘルプの表示"
            End Get
        End Property

        Public Overrides Sub Click()
            ' The wait cursor covers the time Help.ShowHelp takes to start, and the default cursor
            ' is restored once that call returns.
            Me.Root.MainWindow.Cursor = Cursors.WaitCursor
            Help.ShowHelp(Me.Root.MainWindow, Me.Root.HelpProvider.HelpNamespace)
            Me.Root.MainWindow.Cursor = Cursors.Default
        End Sub
    End Class
End Namespace
