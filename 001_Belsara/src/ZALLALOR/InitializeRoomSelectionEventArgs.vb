Imports System.Windows.Forms

Namespace ZALLALOR
Public Class InitializeRoomSelectionEventArgs

    Private _dde As DiagramDrawingEditer = Nothing


    Public Property DDE() As DiagramDrawingEditer
        Get
            Return _dde
        End Get
        Set(ByVal Value As DiagramDrawingEditer)
            _dde = Value
        End Set
    End Property


    ''' <summary>
    ''' The only constructor requires the editor, so DDE is set at creation. The setter still allows
    ''' it to be replaced later, even with Nothing.
    ''' </summary>
    Public Sub New(ByVal dde As DiagramDrawingEditer)

        Me._dde = dde

    End Sub

End Class
End Namespace
