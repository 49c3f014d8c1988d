' Builds a fixed, serializable set of doorway effective-width options, each keyed by a
' UnitOPEDoorwayWidthTypeKeys value and carrying a Japanese label. The constructor adds each entry
' through the base collection's Add, which returns the new item so its Note can be set right away.
' Here every Note repeats its label word for word. obj1 is reused for each entry and only serves
' to reach the item just added.
Namespace Belsara.FixedDataObjects
    <System.Serializable()> _
    Public Class UnitOPEDoorwayWidthTypes
        Inherits BaseCollections.DataFixedKeyCollection(Of UnitOPEDoorwayWidthTypes, UnitOPEDoorwayWidthTypeKeys)

        Public Sub New()
            Dim obj1 As BaseCollections.DataFixedKeyObjectItem(Of UnitOPEDoorwayWidthTypes, UnitOPEDoorwayWidthTypeKeys)
            obj1 = MyBase.Add(UnitOPEDoorwayWidthTypeKeys.玄関出入口の有効幅員800mm以上, "玄関出入口の有効幅員800㎜以上")
            obj1.Note = "玄関出入口の有効幅員800㎜以上"
            obj1 = MyBase.Add(UnitOPEDoorwayWidthTypeKeys.浴室出入口の有効幅員800mm以上, "浴室出入口の有効幅員800㎜以上")
            obj1.Note = "浴室出入口の有効幅員800㎜以上"
            obj1 = MyBase.Add(UnitOPEDoorwayWidthTypeKeys.その他の出入口800mm以上_工事を伴わない撤去を含む, "その他の出入口800㎜以上(工事を伴わない撤去を含む)")
            obj1.Note = "その他の出入口800㎜以上(工事を伴わない撤去を含む)"
            obj1 = MyBase.Add(UnitOPEDoorwayWidthTypeKeys.玄関出入口の有効幅員750mm以上, "玄関出入口の有効幅員750㎜以上")
            obj1.Note = "玄関出入口の有効幅員750㎜以上"
            obj1 = MyBase.Add(UnitOPEDoorwayWidthTypeKeys.浴室出入口の有効幅員650mm以上, "浴室出入口の有効幅員650mm以上")
            obj1.Note = "浴室出入口の有効幅員650mm以上"
            obj1 = MyBase.Add(UnitOPEDoorwayWidthTypeKeys.浴室出入口の有効幅員600mm以上, "浴室出入口の有効幅員600mm以上")
            obj1.Note = "浴室出入口の有効幅員600mm以上"
            obj1 = MyBase.Add(UnitOPEDoorwayWidthTypeKeys.その他の出入口750mm以上_工事を伴わない撤去を含む, "その他の出入口750㎜以上(工事を伴わない撤去を含む)")
            obj1.Note = "その他の出入口750㎜以上(工事を伴わない撤去を含む)"
            ' The two 750 mm "other doorway" entries differ only in their parenthetical: removal
            ' without construction work versus minor alteration. Each therefore needs its own key.
            obj1 = MyBase.Add(UnitOPEDoorwayWidthTypeKeys.その他の出入口750mm以上_軽微な改造を含む, "その他の出入口750㎜以上(軽微な改造を含む)")
            obj1.Note = "その他の出入口750㎜以上(軽微な改造を含む)"
        End Sub

    End Class
End Namespace
