' Builds a fixed, serializable collection of wooden pillar material and size options keyed by
' BuildingDeteriorationWoodenPillarTypeKeys. The constructor fills it once with six entries whose
' Note repeats the name text.
Namespace Belsara.FixedDataObjects

    <Serializable()> _
    Public Class BuildingDeteriorationWoodenPillarTypes
        Inherits BaseCollections.DataFixedKeyCollection(Of BuildingDeteriorationWoodenPillarTypes, BuildingDeteriorationWoodenPillarTypeKeys)

        Public Sub New()
            Dim i As BaseCollections.DataFixedKeyObjectItem(Of BuildingDeteriorationWoodenPillarTypes, BuildingDeteriorationWoodenPillarTypeKeys)
            i = MyBase.Add(BuildingDeteriorationWoodenPillarTypeKeys.製材集成材等薬剤処理, "製材、集成材等＋薬剤処理(現場処理可)")
            i.Note = "製材、集成材等＋薬剤処理(現場処理可)"
            ' An identifier cannot hold a dot, so 13.5cm appears as 13_5cm in the key while the
            ' text keeps the dot.
            i = MyBase.Add(BuildingDeteriorationWoodenPillarTypeKeys.製材集成材等小径13_5cm, "製材、集成材等＋小径13.5cm")
            i.Note = "製材、集成材等＋小径13.5cm"
            ' The key says 12cm but the text says 12.0cm, so key spelling need not match the text.
            i = MyBase.Add(BuildingDeteriorationWoodenPillarTypeKeys.製材集成材等小径12cm, "製材、集成材等＋小径12.0cm")
            i.Note = "製材、集成材等＋小径12.0cm"
            i = MyBase.Add(BuildingDeteriorationWoodenPillarTypeKeys.製材集成材等耐久性区分D1小径12cm以上, "製材、集成材等＋耐久性区分D1＋小径12.0cm以上")
            i.Note = "製材、集成材等＋耐久性区分D1＋小径12.0cm以上"
            i = MyBase.Add(BuildingDeteriorationWoodenPillarTypeKeys.製材集成材等耐久性区分D1, "製材、集成材等＋耐久性区分D1")
            i.Note = "製材、集成材等＋耐久性区分D1"
            i = MyBase.Add(BuildingDeteriorationWoodenPillarTypeKeys.耐久性区分D1のうちヒノキ等の高耐久樹種, "耐久性区分D1のうち、ヒノキ等の高耐久樹種")
            i.Note = "耐久性区分D1のうち、ヒノキ等の高耐久樹種"
        End Sub

    End Class

End Namespace
