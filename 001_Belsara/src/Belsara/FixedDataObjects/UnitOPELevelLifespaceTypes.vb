Namespace Belsara.FixedDataObjects
    <System.Serializable()> _
    Public Class UnitOPELevelLifespaceTypes
        Inherits BaseCollections.DataFixedKeyCollection(Of UnitOPELevelLifespaceTypes, UnitOPELevelLifespaceTypeKeys)

        Public Sub New()
            Dim obj1 As BaseCollections.DataFixedKeyObjectItem(Of UnitOPELevelLifespaceTypes, UnitOPELevelLifespaceTypeKeys)
            obj1 = MyBase.Add(UnitOPELevelLifespaceTypeKeys.日常生活空間内の床が段差のない構造, "床は段差のない構造")
            obj1.Note = "床は段差のない構造"
            ' The two exempted-step entries share the same label, so only their key and the extra
            ' Note line tell them apart. The grade 4 to 2 variant also lists the bathroom doorway.
            obj1 = MyBase.Add(UnitOPELevelLifespaceTypeKeys.適用除外の段差有り_等級5, "適用除外の段差有り")
            obj1.Note = "適用除外の段差有り" & vbNewLine & "(玄関出入口、玄関上がりかまち、勝手口出入口、タタミコーナー等、バルコニー出入口で一定の条件に適合しているもの)"
            obj1 = MyBase.Add(UnitOPELevelLifespaceTypeKeys.適用除外の段差有り_等級4_等級2, "適用除外の段差有り")
            obj1.Note = "適用除外の段差有り" & vbNewLine & "(玄関出入口、玄関上がりかまち、勝手口出入口、タタミコーナー等、浴室の出入口、バルコニー出入口で一定の条件に適合しているもの)"
        End Sub

    End Class
End Namespace
