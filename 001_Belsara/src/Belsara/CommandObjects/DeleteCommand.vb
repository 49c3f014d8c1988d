' Defines the Delete command. It works like the other edit commands: a manager passed at
' construction is used directly, and otherwise the active work page's manager is used. Enabled and
' Click share that choice.
Namespace Belsara.CommandObjects
    Public Class DeleteCommand
        Inherits Command

        ''' <summary>
        ''' Nothing means resolve the target through Root.ActiveWorkPage on each use.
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
                Return "削除"
            End Get
        End Property

        ''' <summary>
        ''' Mirrors the shared EditManager.DeleteEnabled flag. In the unbound case it first requires
        ''' an active work page, so it returns False when none is open.
        ''' </summary>
        Public Overrides ReadOnly Property Enabled() As Boolean
            Get
                Dim result As Boolean = False
                If Me._editManager Is Nothing Then
                    If Me.Root.ActiveWorkPage IsNot Nothing Then
                        result = Belsara.ElTabelle.EditManager.DeleteEnabled
                    End If
                Else
                    result = Belsara.ElTabelle.EditManager.DeleteEnabled
                End If
                Return result
            End Get
        End Property

        ''' <summary>
        ''' Both branches pass True to Delete. The unbound branch depends on the active page that
        ''' Enabled required.
        ''' </summary>
        Public Overrides Sub Click()
            If Me._editManager Is Nothing Then
                Me.Root.ActiveWorkPage.EditManager.Delete(True)
            Else
                Me._editManager.Delete(True)
            End If
        End Sub

    End Class

End Namespace
