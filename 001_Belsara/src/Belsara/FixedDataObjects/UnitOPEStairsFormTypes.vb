Namespace Belsara.FixedDataObjects
    <System.Serializable()> _
    Public Class UnitOPEStairsFormTypes
        Inherits BaseCollections.DataFixedKeyCollection(Of UnitOPEStairsFormTypes, UnitOPEStairsFormTypeKeys)

        Public Sub New()
            Dim obj1 As BaseCollections.DataFixedKeyObjectItem(Of UnitOPEStairsFormTypes, UnitOPEStairsFormTypeKeys)
            obj1 = MyBase.Add(UnitOPEStairsFormTypeKeys.通路等への食い込み及び突出回り階段等の設置無し, "通路等への食い込み及び突出、回り階段等の設置　なし")
            obj1.Note = "通路等への食い込み及び突出、回り階段等の設置　なし"
            obj1 = MyBase.Add(UnitOPEStairsFormTypeKeys.ホームエレベーター設置, "ホームエレベーター設置")
            obj1.Note = "ホームエレベーター設置"
            ' This third option covers stairs outside the daily living space. The anti-slip and
            ' nosing option sets in these files do not list that case.
            obj1 = MyBase.Add(UnitOPEStairsFormTypeKeys.日常生活空間外の階段, "日常生活空間外の階段")
            obj1.Note = "日常生活空間外の階段"
        End Sub

    End Class
End Namespace
