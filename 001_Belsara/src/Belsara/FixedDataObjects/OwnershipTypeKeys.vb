' Defines the fixed ownership-type list of four keyed items whose Note repeats the display text.
' Keys.None gets no entry.
Imports Belsara.BaseCollections
Namespace Belsara.FixedDataObjects

#Region "所有類型 Keys"
#If False Then
    Public Enum OwnershipTypeKeys
        None

        持家
        賃貸
        給与住宅
        分譲住宅

    End Enum
#End If
#End Region
#Region "所有類型"
    <Serializable()> Public Class OwnershipTypes
        Inherits DataFixedKeyCollection(Of OwnershipTypes, OwnershipTypeKeys)
        Public Sub New()

            Dim o As DataFixedKeyObjectItem(Of OwnershipTypes, OwnershipTypeKeys) = Nothing
            ' Each Add returns the new item, so Note is set on it in place. New types should be
            ' added with the same two steps.
            o = Add(OwnershipTypeKeys.持家, "持家")
            o.Note = "持家"

            o = Add(OwnershipTypeKeys.賃貸, "賃貸")
            o.Note = "賃貸"

            o = Add(OwnershipTypeKeys.給与住宅, "給与住宅")
            o.Note = "給与住宅"

            o = Add(OwnershipTypeKeys.分譲住宅, "分譲住宅")
            o.Note = "分譲住宅"

        End Sub
    End Class
#End Region
End Namespace
