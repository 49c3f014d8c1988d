Namespace Belsara.FixedDataObjects
    <System.Serializable()> _
    Public Class UnitOPEStairsNosingTypes
        Inherits BaseCollections.DataFixedKeyCollection(Of UnitOPEStairsNosingTypes, UnitOPEStairsNosingTypeKeys)

        Public Sub New()
            Dim obj1 As BaseCollections.DataFixedKeyObjectItem(Of UnitOPEStairsNosingTypes, UnitOPEStairsNosingTypeKeys)
            obj1 = MyBase.Add(UnitOPEStairsNosingTypeKeys.段鼻の出なし, "段鼻の出　なし")
            obj1.Note = "段鼻の出　なし"
            ' As in the other stair option sets, installing a home elevator stands as an
            ' alternative option.
            obj1 = MyBase.Add(UnitOPEStairsNosingTypeKeys.ホームエレベーター設置, "ホームエレベーター設置")
            obj1.Note = "ホームエレベーター設置"
        End Sub

    End Class
End Namespace
