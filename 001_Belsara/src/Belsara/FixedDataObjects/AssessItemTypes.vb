' Builds a fixed, serializable collection of assessment items keyed by AssessItemKeys. The
' constructor fills it once with thirteen entries, each pairing a short name with a longer Note.
Namespace Belsara.FixedDataObjects

    <Serializable()> _
    Public Class AssessItemTypes
        Inherits BaseCollections.DataFixedKeyCollection(Of AssessItemTypes, AssessItemKeys)

        Public Sub New()
            Dim i As BaseCollections.DataFixedKeyObjectItem(Of AssessItemTypes, AssessItemKeys)
            i = MyBase.Add(AssessItemKeys.構造の安定, "構造の安定")
            i.Note = "構造の安定に関すること"
            i = MyBase.Add(AssessItemKeys.火災時の安全, "火災時の安全")
            i.Note = "火災時の安全に関すること"
            i = MyBase.Add(AssessItemKeys.劣化の軽減, "劣化の軽減")
            i.Note = "劣化の軽減に関すること"
            i = MyBase.Add(AssessItemKeys.維持管理, "維持管理")
            ' This Note covers both upkeep and renewal, while 更新対策 below has its own narrower
            ' Note.
            i.Note = "維持管理・更新への配慮に関すること"
            i = MyBase.Add(AssessItemKeys.更新対策, "更新対策")
            i.Note = "更新への配慮に関すること"
            i = MyBase.Add(AssessItemKeys.温熱環境, "温熱環境")
            i.Note = "温熱環境に関すること"
            i = MyBase.Add(AssessItemKeys.空気環境, "空気環境")
            i.Note = "空気環境に関すること"
            i = MyBase.Add(AssessItemKeys.光視環境, "光視環境")
            i.Note = "光視環境に関すること"
            ' The two 高齢者 entries share the same base wording, and only their names and the 共用
            ' Note tell the common-area variant apart.
            i = MyBase.Add(AssessItemKeys.高齢者_専用, "高齢者等への配慮(専用)")
            i.Note = "高齢者等への配慮に関すること"
            i = MyBase.Add(AssessItemKeys.高齢者_共用, "高齢者等への配慮(共用)")
            i.Note = "高齢者等への配慮に関すること(共用部分)"
            i = MyBase.Add(AssessItemKeys.防犯, "防犯")
            i.Note = "防犯に関すること"
            i = MyBase.Add(AssessItemKeys.音環境, "音環境")
            i.Note = "音環境に関すること"
            i = MyBase.Add(AssessItemKeys.長期使用構造等, "長期使用構造等")
            ' Unlike the entries above, this Note equals the name and has no に関すること suffix.
            i.Note = "長期使用構造等"
        End Sub

    End Class

End Namespace
