' Builds a fixed collection of the three vapour barrier input kinds. Each key is added with a
' display text and a Note that repeats that text, in key order 1, 2, 3.
Namespace Belsara.FixedDataObjects
    <System.Serializable()> _
    Public Class UnitThermalVapourBarrierTypes
        Inherits Belsara.BaseCollections.DataFixedKeyCollection(Of UnitThermalVapourBarrierTypes, UnitThermalVapourBarrierTypeKeys)
        Public Sub New()
            Dim item As Belsara.BaseCollections.DataFixedKeyObjectItem(Of UnitThermalVapourBarrierTypes, UnitThermalVapourBarrierTypeKeys) = Nothing
            item = Me.Add(UnitThermalVapourBarrierTypeKeys.防湿層の設置, "防湿層の設置")
            item.Note = "防湿層の設置"
            ' For this entry and the last, the stored text adds a parenthetical to the key name,
            ' so the key's ToString() and the item's text differ.
            item = Me.Add(UnitThermalVapourBarrierTypeKeys.除外規定適用, "除外規定適用(添付図書に内容を記載)")
            item.Note = "除外規定適用(添付図書に内容を記載)"
            item = Me.Add(UnitThermalVapourBarrierTypeKeys.認定書等の活用, "認定書等(品確法)の活用")
            item.Note = "認定書等(品確法)の活用"
        End Sub
    End Class
End Namespace
