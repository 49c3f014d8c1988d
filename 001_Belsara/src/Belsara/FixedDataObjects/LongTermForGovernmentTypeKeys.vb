' Defines the fixed long-term housing item list: three keyed items, each with display text and a
' Note carrying a numbered heading such as "7.住宅の規模".
Imports Belsara.BaseCollections
Namespace Belsara.FixedDataObjects
#Region "長期優良住宅 Keys"
#If False Then
    Public Enum LongTermForGovernmentTypeKeys
        None
        規模
        維持保全
        資金計画
    End Enum
#End If
#End Region
#Region "長期優良住宅 本体"
    <Serializable()> Public Class LongTermForGovernmentTypes
        Inherits DataFixedKeyCollection(Of LongTermForGovernmentTypes, LongTermForGovernmentTypeKeys)
        Public Sub New()

            Dim o As DataFixedKeyObjectItem(Of LongTermForGovernmentTypes, LongTermForGovernmentTypeKeys) = Nothing
            ' Add returns the created item, so its Note is set right after the item is registered.
            o = Add(LongTermForGovernmentTypeKeys.規模, "住宅の規模")
            o.Note = "7.住宅の規模"

            o = Add(LongTermForGovernmentTypeKeys.維持保全, "維持保全の方法")
            o.Note = "9.維持保全の方法"

            o = Add(LongTermForGovernmentTypeKeys.資金計画, "資金計画")
            o.Note = "10.資金計画"

        End Sub
    End Class
#End Region
End Namespace
