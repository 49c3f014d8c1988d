' Builds the fixed list of bathroom size choices, keyed by UnitOPEBathroomDimensionTypeKeys, with
' labels repeated as Notes.
Imports Belsara.BaseCollections

Namespace Belsara.FixedDataObjects

    <Serializable()> _
    Public Class UnitOPEBathroomDimensionTypes
        Inherits DataFixedKeyCollection(Of UnitOPEBathroomDimensionTypes, UnitOPEBathroomDimensionTypeKeys)
        Public Sub New()
            ' Identifiers cannot contain a dot, so 2.5 square metres is written 2_5 in the key,
            ' and 1.8 becomes 1_8 below.
            With Add(UnitOPEBathroomDimensionTypeKeys.短辺内法1400mm以上内法面積2_5m2以上, "短辺内法1,400㎜以上　かつ　内法面積2.5㎡以上")
                .Note = "短辺内法1,400㎜以上　かつ　内法面積2.5㎡以上"
            End With

            With Add(UnitOPEBathroomDimensionTypeKeys.短辺内法1200mm以上内法面積1_8m2以上, "短辺内法1,200㎜以上　かつ　内法面積1.8㎡以上")
                .Note = "短辺内法1,200㎜以上　かつ　内法面積1.8㎡以上"
            End With
        End Sub
    End Class


End Namespace
