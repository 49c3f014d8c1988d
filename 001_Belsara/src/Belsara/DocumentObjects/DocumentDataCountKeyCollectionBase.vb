' Document-owned variant of DataCountKeyCollectionBase. It stores a non-serialized back-reference
' to the Document and hands it, and the document's Root, to DocumentDataCountKeyObjectItemBase
' items.
Option Explicit On
Option Strict On

Imports Belsara.BaseCollections
Imports Belsara.DocumentObjects
Namespace Belsara.DocumentObjects
    ''' <summary>プロジェクトを起点としたデータをもつ2重キーコレクションの基本クラス</summary>
    ''' <remarks></remarks>
    <System.Serializable()> _
        Public MustInherit Class DocumentDataCountKeyCollectionBase(Of TCollection As DocumentDataCountKeyCollectionBase(Of TCollection, TItem), TItem As DocumentDataCountKeyObjectItemBase(Of TCollection, TItem))
        Inherits DataCountKeyCollectionBase(Of TCollection, TItem)

        <System.NonSerialized()> _
        Protected m_document As Document = Nothing


#Region "初期化"

        ''' <summary>
        ''' Unlike DocumentCountKeyCollectionBase there is no start-key argument; the base
        ''' constructor is called without arguments.
        ''' </summary>
        Public Sub New(ByVal document As Document)
            MyBase.New()
            m_document = document
        End Sub

#End Region

#Region "関連付けデータ"

        ''' <summary>リソースの開放</summary>
        ''' <remarks></remarks>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' Clears the back-reference once; later calls skip both the clearing and the base
            ' Dispose.
            If _disposed = False Then
                m_document = Nothing
                MyBase.Dispose(disposing)
            End If
        End Sub

        Public ReadOnly Property Document() As Document
            Get
                Return m_document
            End Get
        End Property

        Public ReadOnly Property Root() As ZALLALOR.Root
            Get
                ' Throws NullReferenceException when m_document is Nothing, as after Dispose or
                ' deserialization.
                Return m_document.Root
            End Get
        End Property
#End Region

    End Class

End Namespace
