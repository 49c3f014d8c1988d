' Defines the New command. It asks the main window to open a document with an empty path and True,
' and it is available only when no work page is active.
Namespace Belsara.CommandObjects
    Public Class NewCommand
        Inherits Command
        Public Sub New(ByVal ownerCollection As Commands, ByVal image As System.Drawing.Image)
            MyBase.New(ownerCollection, image)
        End Sub

        Public Overrides ReadOnly Property Text() As String
            Get
                Return "新規作成"
            End Get
        End Property

        ''' <summary>
        ''' Returns the opposite of whether a work page is active, so a new document can be started
        ''' only while none is open.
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
            Me.Root.MainWindow.OpenDocument("", True)
        End Sub
    End Class
End Namespace
