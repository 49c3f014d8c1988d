Namespace Belsara.FixedDataObjects
    <System.Serializable()> _
    Public Class UnitOPESpecialBedroomAreaTypes
        Inherits BaseCollections.DataFixedKeyCollection(Of UnitOPESpecialBedroomAreaTypes, UnitOPESpecialBedroomAreaTypeKeys)

        Public Sub New()
            Dim obj1 As BaseCollections.DataFixedKeyObjectItem(Of UnitOPESpecialBedroomAreaTypes, UnitOPESpecialBedroomAreaTypeKeys)
            ' The larger 12 ㎡ requirement is added first, followed by the 9 ㎡ one.
            obj1 = MyBase.Add(UnitOPESpecialBedroomAreaTypeKeys.特定寝室の内法面積12m2以上, "特定寝室の内法面積 12㎡以上")
            obj1.Note = "特定寝室の内法面積 12㎡以上"
            obj1 = MyBase.Add(UnitOPESpecialBedroomAreaTypeKeys.特定寝室の内法面積9m2以上, "特定寝室の内法面積 9㎡以上")
            obj1.Note = "特定寝室の内法面積 9㎡以上"
        End Sub

    End Class
End Namespace
