' Defines the Exit command. Its Click closes the main window held by Root, so any closing logic
' runs in that window's own handling.
Namespace Belsara.CommandObjects
    Public Class ExitCommand
        Inherits Command

        Public Sub New(ByVal ownerCollection As Commands, ByVal image As System.Drawing.Image)
            MyBase.New(ownerCollection, image)
        End Sub

        Public Overrides ReadOnly Property Text() As String
            Get
                Return "終了"
            End Get
        End Property

        Public Overrides Sub Click()
            Me.Root.MainWindow.Close()
        End Sub
    End Class
End Namespace
