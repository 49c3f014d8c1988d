' Generic base for count-keyed collections that belong to a Document. It keeps a back-reference to
' the owning document and exposes it, and the document's Root, to the collection. Through
' DocumentCountKeyObjectItemBase, each item reaches them too.
Option Explicit On
Option Strict On

Imports Belsara.BaseCollections
Imports Belsara.DocumentObjects
Namespace Belsara.DocumentObjects
    ''' <summary>プロジェクトを起点とした2重キーをもつコレクションの基本クラス</summary>
    ''' <remarks>
    ''' </remarks>
    <System.Serializable()> _
        Public MustInherit Class DocumentCountKeyCollectionBase(Of TCollection As DocumentCountKeyCollectionBase(Of TCollection, TItem), TItem As DocumentCountKeyObjectItemBase(Of TCollection, TItem))
        Inherits CountKeyCollectionBase(Of TCollection, TItem)

        ''' <summary>
        ''' Marked NonSerialized, so a deserialized collection holds Nothing here.
        ''' </summary>
        <System.NonSerialized()> _
        Protected m_document As Document = Nothing


#Region "初期化"

        ''' <summary>
        ''' Keys start at 1 unless the two-argument constructor supplies another start value.
        ''' </summary>
        Public Sub New(ByVal document As Document)
            Me.New(document, 1)
        End Sub

        Public Sub New(ByVal document As Document, ByVal startKey As Integer)
            MyBase.New(startKey)
            m_document = document
        End Sub

#End Region

#Region "関連付けデータ"

        ''' <summary>リソースの開放</summary>
        ''' <remarks></remarks>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' The _disposed guard makes a second Dispose do nothing, and the base Dispose is
            ' called only within that guard.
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

        ''' <summary>
        ''' Dereferences m_document, so this throws NullReferenceException when the field is
        ''' Nothing, as after Dispose or deserialization.
        ''' </summary>
        Public ReadOnly Property Root() As ZALLALOR.Root
            Get
                Return m_document.Root
            End Get
        End Property
#End Region

    End Class
End Namespace
