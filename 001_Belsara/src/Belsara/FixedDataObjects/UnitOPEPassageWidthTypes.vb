Namespace Belsara.FixedDataObjects
    <System.Serializable()> _
    Public Class UnitOPEPassageWidthTypes
        Inherits BaseCollections.DataFixedKeyCollection(Of UnitOPEPassageWidthTypes, UnitOPEPassageWidthTypeKeys)

        Public Sub New()
            Dim obj1 As BaseCollections.DataFixedKeyObjectItem(Of UnitOPEPassageWidthTypes, UnitOPEPassageWidthTypeKeys)
            obj1 = MyBase.Add(UnitOPEPassageWidthTypeKeys.通路の幅員_等級5, "通路最小有効幅員850㎜以上(柱等の箇所800㎜以上)")
            obj1.Note = "通路最小有効幅員850㎜以上(柱等の箇所800㎜以上)"
            ' The lower option, 780 mm with 750 mm at columns, is keyed to both grade 4 and grade
            ' 3, so one entry serves two grades.
            obj1 = MyBase.Add(UnitOPEPassageWidthTypeKeys.通路の幅員_等級4_等級3, "通路最小有効幅員780㎜以上(柱等の箇所750㎜以上)")
            obj1.Note = "通路最小有効幅員780㎜以上(柱等の箇所750㎜以上)"
        End Sub

    End Class
End Namespace
