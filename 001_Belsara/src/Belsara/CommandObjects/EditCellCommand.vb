' Defines the cell-edit command. It always goes through the active work page's edit manager,
' because it has no constructor for binding a specific manager.
Namespace Belsara.CommandObjects
    Public Class EditCellCommand
        Inherits Command

        Public Sub New(ByVal ownerCollection As Commands, ByVal image As System.Drawing.Image)
            MyBase.New(ownerCollection, image)
        End Sub

        Public Overrides ReadOnly Property Text() As String
            Get
                Return "セルの編集"
            End Get
        End Property

        ''' <summary>
        ''' False when no work page is active; otherwise it follows the shared
        ''' EditManager.EditCellEnabled flag.
        ''' </summary>
        Public Overrides ReadOnly Property Enabled() As Boolean
            Get
                Dim result As Boolean = False
                If Me.Root.ActiveWorkPage IsNot Nothing Then
                    result = Belsara.ElTabelle.EditManager.EditCellEnabled
                End If

                Return result
            End Get
        End Property

        ''' <summary>
        ''' Assumes an active work page, as Enabled requires.
        ''' </summary>
        Public Overrides Sub Click()
            Me.Root.ActiveWorkPage.EditManager.EditCell()
        End Sub

    End Class

End Namespace
