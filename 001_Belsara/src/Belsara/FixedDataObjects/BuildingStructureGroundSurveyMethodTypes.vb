' Builds a fixed, serializable collection of ground survey methods keyed by
' BuildingStructureGroundSurveyMethodTypeKeys. The constructor fills it once with seven entries,
' and each Note equals its name text.
Namespace Belsara.FixedDataObjects

    <Serializable()> _
    Public Class BuildingStructureGroundSurveyMethodTypes
        Inherits BaseCollections.DataFixedKeyCollection(Of BuildingStructureGroundSurveyMethodTypes, BuildingStructureGroundSurveyMethodTypeKeys)

        Public Sub New()
            Dim i As BaseCollections.DataFixedKeyObjectItem(Of BuildingStructureGroundSurveyMethodTypes, BuildingStructureGroundSurveyMethodTypeKeys)
            ' Add returns the new item, and the following line sets its Note through the reused
            ' variable.
            i = MyBase.Add(BuildingStructureGroundSurveyMethodTypeKeys.標準貫入試験, "標準貫入試験")
            i.Note = "標準貫入試験"
            i = MyBase.Add(BuildingStructureGroundSurveyMethodTypeKeys.スウェーデン式サウンディング試験, "スウェーデン式サウンディング試験")
            i.Note = "スウェーデン式サウンディング試験"
            i = MyBase.Add(BuildingStructureGroundSurveyMethodTypeKeys.平板載荷試験, "平板載荷試験")
            i.Note = "平板載荷試験"
            ' Where the text separates words with middle dots, the key joins them with
            ' underscores.
            i = MyBase.Add(BuildingStructureGroundSurveyMethodTypeKeys.オートマチック_ラム_サウンディング試験, "オートマチック・ラム・サウンディング試験")
            i.Note = "オートマチック・ラム・サウンディング試験"
            i = MyBase.Add(BuildingStructureGroundSurveyMethodTypeKeys.レーリー波探査, "レーリー波探査")
            i.Note = "レーリー波探査"
            i = MyBase.Add(BuildingStructureGroundSurveyMethodTypeKeys.スクリューウエイト貫入試験, "スクリューウエイト貫入試験")
            i.Note = "スクリューウエイト貫入試験"
            ' その他 is the catch-all entry for survey methods not listed above.
            i = MyBase.Add(BuildingStructureGroundSurveyMethodTypeKeys.その他, "その他")
            i.Note = "その他"
        End Sub

    End Class

End Namespace
