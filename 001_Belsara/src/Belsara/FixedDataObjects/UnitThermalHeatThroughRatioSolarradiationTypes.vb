' Builds a fixed collection of the three solar-radiation input kinds. Each one is registered
' through the base Add with its key and a display text, and its Note is then set to the same
' string. Entries are added in key order 1, 2, 3, so the list order follows the key numbers.
Namespace Belsara.FixedDataObjects
    <System.Serializable()> _
    Public Class UnitThermalHeatThroughRatioSolarradiationTypes
        Inherits Belsara.BaseCollections.DataFixedKeyCollection(Of UnitThermalHeatThroughRatioSolarradiationTypes, UnitThermalHeatThroughRatioSolarradiationTypeKeys)
        Public Sub New()
            ' Add returns the item it just created, and that item is reused each time to set Note
            ' right away; the starting Nothing is overwritten by the first Add.
            Dim item As Belsara.BaseCollections.DataFixedKeyObjectItem(Of UnitThermalHeatThroughRatioSolarradiationTypes, UnitThermalHeatThroughRatioSolarradiationTypeKeys) = Nothing
            item = Me.Add(UnitThermalHeatThroughRatioSolarradiationTypeKeys.夏期日射侵入率, "夏期日射侵入率")
            item.Note = "夏期日射侵入率"
            item = Me.Add(UnitThermalHeatThroughRatioSolarradiationTypeKeys.建具等基準, "建具等基準")
            item.Note = "建具等基準"
            item = Me.Add(UnitThermalHeatThroughRatioSolarradiationTypeKeys.夏期日射取得係数, "夏期日射取得係数")
            item.Note = "夏期日射取得係数"
        End Sub
    End Class
End Namespace
