' Fixed, serializable lookup of sensor location categories keyed by
' UnitFireSensorLocationOtherTypeKeys, built in the constructor with two entries.
Namespace Belsara.FixedDataObjects
    <Serializable()> _
Public Class UnitFireSensorLocationOtherTypes
        Inherits Belsara.BaseCollections.DataFixedKeyCollection(Of UnitFireSensorLocationOtherTypes, UnitFireSensorLocationOtherTypeKeys)
        Public Sub New()
            Dim item As Belsara.BaseCollections.DataFixedKeyObjectItem(Of UnitFireSensorLocationOtherTypes, UnitFireSensorLocationOtherTypeKeys) = Nothing
            item = Me.Add(UnitFireSensorLocationOtherTypeKeys.当該階及び直下の階, "当該階及び直下の階")
            item.Note = "当該階及び直下の階"
            ' The other key is labelled with a stairwell-type dwelling example, and its Note
            ' repeats that label.
            item = Me.Add(UnitFireSensorLocationOtherTypeKeys.その他, "その他(階段室型住戸等)")
            item.Note = "その他(階段室型住戸等)"
        End Sub
    End Class
End Namespace
