' Defines the Options command. Its Click hands off to Root.Dialogs.ShowOptionDialog, and it
' overrides neither Enabled nor Visible, so the Command base decides both.
Namespace Belsara.CommandObjects
    Public Class OptionCommand
        Inherits Command

        Public Sub New(ByVal ownerCollection As Commands, ByVal image As System.Drawing.Image)
            MyBase.New(ownerCollection, image)
        End Sub

        Public Overrides ReadOnly Property Text() As String
            Get
                Return "オプション"
            End Get
        End Property

        Public Overrides Sub Click()
            Me.Root.Dialogs.ShowOptionDialog()
        End Sub

    End Class

End Namespace
