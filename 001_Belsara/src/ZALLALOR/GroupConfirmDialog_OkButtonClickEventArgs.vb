Imports System.Windows.Forms

Namespace ZALLALOR
''' <summary>
''' Passes values between whoever raises the OK click and its handlers. It has no constructor, so
''' every field keeps its default until its property is set.
''' </summary>
Public Class GroupConfirmDialog_OkButtonClickEventArgs
    Private _dde As DiagramDrawingEditer = Nothing
    Private _summary As String = ""
    Private _groupNumber As Integer = 0
    ''' <summary>
    ''' Starts False and changes only through the Cancel setter.
    ''' </summary>
    Private _cancel As Boolean = False


    Public Property DDE() As DiagramDrawingEditer
        Get
            Return _dde
        End Get
        Set(ByVal Value As DiagramDrawingEditer)
            _dde = Value
        End Set
    End Property

    ''' <summary>
    ''' Starts at 0 and is not range-checked, so any Integer is stored as given.
    ''' </summary>
    Public Property GroupNumber() As Integer
        Get
            Return _groupNumber
        End Get
        Set(ByVal Value As Integer)
            _groupNumber = Value
        End Set
    End Property

    Public Property Summary() As String
        Get
            Return _summary
        End Get
        Set(ByVal Value As String)
            _summary = Value
        End Set
    End Property

    Public Property Cancel() As Boolean
        Get
            Return _cancel
        End Get
        Set(ByVal Value As Boolean)
            _cancel = Value
        End Set
    End Property
End Class
End Namespace
