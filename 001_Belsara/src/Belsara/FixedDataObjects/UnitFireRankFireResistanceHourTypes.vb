' Fixed, serializable lookup of fire-resistance duration categories keyed by
' UnitFireRankFireResistanceHourTypeKeys, filled entirely in the constructor with four entries:
' 60, 45 and 20 minutes or more, plus other.
Namespace Belsara.FixedDataObjects
    <Serializable()> _
Public Class UnitFireRankFireResistanceHourTypes
        Inherits Belsara.BaseCollections.DataFixedKeyCollection(Of UnitFireRankFireResistanceHourTypes, UnitFireRankFireResistanceHourTypeKeys)
        Public Sub New()
            ' One local is reused for every entry, since each Add returns the new item so its Note
            ' can be set right after; here label and Note match.
            Dim item As Belsara.BaseCollections.DataFixedKeyObjectItem(Of UnitFireRankFireResistanceHourTypes, UnitFireRankFireResistanceHourTypeKeys) = Nothing
            item = Me.Add(UnitFireRankFireResistanceHourTypeKeys.耐火時間_60分以上, "60分以上")
            item.Note = "60分以上"
            item = Me.Add(UnitFireRankFireResistanceHourTypeKeys.耐火時間_45分以上, "45分以上")
            item.Note = "45分以上"
            item = Me.Add(UnitFireRankFireResistanceHourTypeKeys.耐火時間_20分以上, "20分以上")
            item.Note = "20分以上"
            item = Me.Add(UnitFireRankFireResistanceHourTypeKeys.耐火時間_その他, "その他")
            item.Note = "その他"
        End Sub
    End Class
End Namespace
