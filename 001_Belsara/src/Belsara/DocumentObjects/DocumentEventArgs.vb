' Carries a Document reference to event handlers; the constructor sets it once and the read-only
' Document property exposes it, with no other state.
Namespace Belsara.DocumentObjects
''' <summary>
''' ドキュメントイベントの引数
''' </summary>
<Serializable()> _
Public Class DocumentEventArgs
    Inherits EventArgs

    Protected _document As Document = Nothing    '文書オーナー
    Public Sub New(ByVal document As Document)
        MyBase.New()
        _document = document
    End Sub
    Public ReadOnly Property Document() As Document
        Get
            Return _document
        End Get
    End Property
End Class
End Namespace
