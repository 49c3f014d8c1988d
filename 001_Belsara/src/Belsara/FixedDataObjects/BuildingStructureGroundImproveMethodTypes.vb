' Builds a fixed, serializable collection of ground improvement methods keyed by
' BuildingStructureGroundImproveMethodTypeKeys. The constructor fills it once with eight entries,
' and each Note equals its name text.
Namespace Belsara.FixedDataObjects

    <Serializable()> _
    Public Class BuildingStructureGroundImproveMethodTypes
        Inherits BaseCollections.DataFixedKeyCollection(Of BuildingStructureGroundImproveMethodTypes, BuildingStructureGroundImproveMethodTypeKeys)

        Public Sub New()
            Dim i As BaseCollections.DataFixedKeyObjectItem(Of BuildingStructureGroundImproveMethodTypes, BuildingStructureGroundImproveMethodTypeKeys)
            ' Add returns the new item, and the following line sets its Note through the reused
            ' variable.
            i = MyBase.Add(BuildingStructureGroundImproveMethodTypeKeys.表層改良, "表層改良")
            i.Note = "表層改良"
            i = MyBase.Add(BuildingStructureGroundImproveMethodTypeKeys.補強土工法, "補強土工法")
            i.Note = "補強土工法"
            i = MyBase.Add(BuildingStructureGroundImproveMethodTypeKeys.置換工法, "置換工法")
            i.Note = "置換工法"
            i = MyBase.Add(BuildingStructureGroundImproveMethodTypeKeys.柱状改良, "柱状改良")
            i.Note = "柱状改良"
            i = MyBase.Add(BuildingStructureGroundImproveMethodTypeKeys.小口径鋼管工法, "小口径鋼管工法")
            i.Note = "小口径鋼管工法"
            ' A hyphen cannot appear in an identifier, so the key uses RES_P while the text keeps
            ' RES-P.
            i = MyBase.Add(BuildingStructureGroundImproveMethodTypeKeys.RES_P工法, "RES-P工法")
            i.Note = "RES-P工法"
            i = MyBase.Add(BuildingStructureGroundImproveMethodTypeKeys.木杭, "木杭")
            i.Note = "木杭"
            ' その他 is the catch-all entry for methods not listed above.
            i = MyBase.Add(BuildingStructureGroundImproveMethodTypeKeys.その他, "その他")
            i.Note = "その他"
        End Sub

    End Class

End Namespace
