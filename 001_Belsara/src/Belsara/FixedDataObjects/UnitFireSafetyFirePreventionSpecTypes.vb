' Fixed, serializable lookup of fire-door specification categories keyed by
' UnitFireSafetyFirePreventionSpecTypeKeys, populated once in the constructor with three entries
' whose label and Note are identical.
Namespace Belsara.FixedDataObjects
    <Serializable()> _
Public Class UnitFireSafetyFirePreventionSpecTypes
        Inherits Belsara.BaseCollections.DataFixedKeyCollection(Of UnitFireSafetyFirePreventionSpecTypes, UnitFireSafetyFirePreventionSpecTypeKeys)
        Public Sub New()
            Dim item As Belsara.BaseCollections.DataFixedKeyObjectItem(Of UnitFireSafetyFirePreventionSpecTypes, UnitFireSafetyFirePreventionSpecTypeKeys) = Nothing
            ' The two rated entries differ by legal basis and rating, a specified fire-prevention
            ' door of 60 minutes or more versus the Building Standards Act door of 20 minutes or
            ' more; other catches the rest.
            item = Me.Add(UnitFireSafetyFirePreventionSpecTypeKeys.特定防火設備_60分以上, "令第112条第1項に基底する特定防火設備(60分以上)")
            item.Note = "令第112条第1項に基底する特定防火設備(60分以上)"
            item = Me.Add(UnitFireSafetyFirePreventionSpecTypeKeys.防火設備_20分以上, "建築基準法第2条第9号の2ロの防火設備(20分以上)")
            item.Note = "建築基準法第2条第9号の2ロの防火設備(20分以上)"
            item = Me.Add(UnitFireSafetyFirePreventionSpecTypeKeys.その他, "その他")
            item.Note = "その他"
        End Sub
    End Class
End Namespace
