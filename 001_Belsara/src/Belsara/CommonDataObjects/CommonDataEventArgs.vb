' Event data that carries one CommonData document. CommonDatas raises it for ItemAdded and
' ActiveItemChanged, and its document is Nothing when the active item is cleared.
Imports System

Namespace Belsara.CommonDataObjects
    <Serializable()> _
    Public Class CommonDataEventArgs

        Inherits System.EventArgs

#Region "CommonDataEventArgs"

        Protected _document As CommonData
        Public Sub New(ByVal document As CommonData)
            MyBase.New()
            _document = document
        End Sub

        Public ReadOnly Property Document() As CommonData
            Get
                Return _document
            End Get
        End Property

#End Region 'CommonDataEventArgs
    End Class

End Namespace
