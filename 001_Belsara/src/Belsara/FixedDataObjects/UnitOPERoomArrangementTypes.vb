Namespace Belsara.FixedDataObjects
    <System.Serializable()> _
    Public Class UnitOPERoomArrangementTypes
        Inherits BaseCollections.DataFixedKeyCollection(Of UnitOPERoomArrangementTypes, UnitOPERoomArrangementTypeKeys)

        Public Sub New()
            Dim obj1 As BaseCollections.DataFixedKeyObjectItem(Of UnitOPERoomArrangementTypes, UnitOPERoomArrangementTypeKeys)
            ' The first three entries narrow the set of rooms step by step, from six rooms down to
            ' the toilet alone.
            obj1 = MyBase.Add(UnitOPERoomArrangementTypeKeys.玄関_便所_浴室_食事室_脱衣室_洗面所, "玄関・便所・浴室・食事室・脱衣室・洗面所")
            obj1.Note = "玄関・便所・浴室・食事室・脱衣室・洗面所"
            obj1 = MyBase.Add(UnitOPERoomArrangementTypeKeys.便所_浴室, "便所・浴室")
            obj1.Note = "便所・浴室"
            obj1 = MyBase.Add(UnitOPERoomArrangementTypeKeys.便所, "便所")
            obj1.Note = "便所"
            obj1 = MyBase.Add(UnitOPERoomArrangementTypeKeys.ホームエレベーター設置特定寝室と同一階に便所を設置, "ホームエレベーター設置、かつ、特定寝室と同一階に便所を設置")
            ' Only this home-elevator entry's Note adds a second line, giving the elevator doorway
            ' width: 750 mm, or 650 mm when the elevator is reached straight from the passage.
            obj1.Note = "ホームエレベーター設置、かつ、特定寝室と同一階に便所を設置" & vbNewLine & "ホームエレベーター出入口の幅750㎜(通路より直進可能な場合は650㎜)以上"
        End Sub

    End Class
End Namespace
