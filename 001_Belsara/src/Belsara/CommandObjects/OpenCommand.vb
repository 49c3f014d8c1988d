' Defines the Open command. It asks the main window to open a document with an empty path and
' False, differing from the New command only in that flag.
Namespace Belsara.CommandObjects
    Public Class OpenCommand
        Inherits Command

        Public Sub New(ByVal ownerCollection As Commands, ByVal image As System.Drawing.Image)
            MyBase.New(ownerCollection, image)
        End Sub

        Public Overrides ReadOnly Property Text() As String
            Get
                Return "開く"
            End Get
        End Property

        ''' <summary>
        ''' Enabled only while no work page is active, the same rule the New command uses.
        ''' </summary>
        Public Overrides ReadOnly Property Enabled() As Boolean
            Get
                If Me.Root.ActiveWorkPage IsNot Nothing Then
                    Return False
                Else
                    Return True
                End If
            End Get
        End Property

        Public Overrides Sub Click()
            Me.Root.MainWindow.OpenDocument("", False)
        End Sub
    End Class
End Namespace
