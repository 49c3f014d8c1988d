' Defines the Copy command for menus and toolbars. It acts either on an EditManager passed to the
' constructor or, when none was passed, on the edit manager of the page that is active at the
' moment. Enabled and Click make the same choice, so the state the command shows and the action it
' takes always refer to the same target.
Namespace Belsara.CommandObjects
    Public Class CopyCommand
        Inherits Command

        ''' <summary>
        ''' Set only by the three-argument constructor; Nothing means the command follows whichever
        ''' work page is active.
        ''' </summary>
        Private _editManager As Belsara.ElTabelle.EditManager = Nothing

        Public Sub New(ByVal ownerCollection As Commands, ByVal image As System.Drawing.Image)
            MyBase.New(ownerCollection, image)
        End Sub

        Public Sub New(ByVal ownerCollection As Commands, ByVal image As System.Drawing.Image, ByVal editManager As Belsara.ElTabelle.EditManager)
            MyBase.New(ownerCollection, image)
            Me._editManager = editManager
        End Sub

        Public Overrides ReadOnly Property Text() As String
            Get
                Return "コピー"
            End Get
        End Property

        ''' <summary>
        ''' Reads the shared EditManager.CopyEnabled flag. When no manager is bound, the result
        ''' stays False unless a work page is active.
        ''' </summary>
        Public Overrides ReadOnly Property Enabled() As Boolean
            Get
                Dim result As Boolean = False
                If Me._editManager Is Nothing Then
                    If Me.Root.ActiveWorkPage IsNot Nothing Then
                        result = Belsara.ElTabelle.EditManager.CopyEnabled
                    End If
                Else
                    result = Belsara.ElTabelle.EditManager.CopyEnabled
                End If
                Return result
            End Get
        End Property

        ''' <summary>
        ''' The fallback branch dereferences ActiveWorkPage, so it relies on Enabled having kept the
        ''' command off when no page is open. Copy receives the Copy work type here.
        ''' </summary>
        Public Overrides Sub Click()
            If Me._editManager Is Nothing Then
                Me.Root.ActiveWorkPage.EditManager.Copy(Belsara.Utilitys.AppClipboardWorkTypes.Copy)
            Else
                Me._editManager.Copy(Belsara.Utilitys.AppClipboardWorkTypes.Copy)
            End If
        End Sub

    End Class
End Namespace
