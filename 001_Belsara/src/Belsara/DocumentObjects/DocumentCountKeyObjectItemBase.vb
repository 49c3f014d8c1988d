' Base for items stored in a DocumentCountKeyCollectionBase; the item holds no document reference
' of its own and reads Document and Root from its owner collection.
Option Explicit On
Option Strict On

Imports Belsara.BaseCollections
Namespace Belsara.DocumentObjects
    <System.Serializable()> _
    Public MustInherit Class DocumentCountKeyObjectItemBase(Of TCollection As DocumentCountKeyCollectionBase(Of TCollection, TItem), TItem As DocumentCountKeyObjectItemBase(Of TCollection, TItem))
        Inherits CountKeyObjectItemBase(Of TCollection, TItem)

        Public Sub New(ByVal ownerCollection As TCollection, ByVal key As Integer)
            MyBase.New(ownerCollection, key)
        End Sub

#Region "関連付けデータ"
        Public ReadOnly Property Document() As Document
            Get
                ' Reads the owner's current value on every call, so after the owner is disposed
                ' this returns Nothing.
                Return (Me.OwnerCollection).Document
            End Get
        End Property

        Public ReadOnly Property Root() As ZALLALOR.Root
            Get
                Return (Me.OwnerCollection).Root
            End Get
        End Property
#End Region

    End Class
End Namespace
