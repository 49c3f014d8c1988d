' Base for items of a DocumentDataCountKeyCollectionBase; Document and Root are not stored on the
' item but read from its owner collection on each access.
Option Explicit On
Option Strict On

Imports Belsara.BaseCollections
Namespace Belsara.DocumentObjects
    <System.Serializable()> _
    Public MustInherit Class DocumentDataCountKeyObjectItemBase(Of TCollection As DocumentDataCountKeyCollectionBase(Of TCollection, TItem), TItem As DocumentDataCountKeyObjectItemBase(Of TCollection, TItem))
        Inherits DataCountKeyObjectItemBase(Of TCollection, TItem)

        Public Sub New(ByVal ownerCollection As TCollection, ByVal key As Integer)
            MyBase.New(ownerCollection, key)
        End Sub

#Region "関連付けデータ"
        Public ReadOnly Property Document() As Document
            Get
                ' Reflects the owner's current reference, so it becomes Nothing once the owner is
                ' disposed.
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
