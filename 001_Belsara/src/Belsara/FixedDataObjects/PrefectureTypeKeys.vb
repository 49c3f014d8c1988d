' Defines the fixed prefecture list keyed by PrefectureTypeKeys: an entry for None with empty
' text, then the 47 prefectures in enum order. Unlike the other fixed lists, Note is not set with
' each Add call. A loop at the end copies each item's Text into its Note, so the two match once
' construction finishes.
Imports Belsara.BaseCollections
Namespace Belsara.FixedDataObjects
#Region "都道府県 Keys"
#If False Then
    Public Enum PrefectureTypeKeys
        None
        北海道
        青森県
        岩手県
        宮城県
        秋田県
        山形県
        福島県
        茨城県
        栃木県
        群馬県
        埼玉県
        千葉県
        東京都
        神奈川県
        新潟県
        富山県
        石川県
        福井県
        山梨県
        長野県
        岐阜県
        静岡県
        愛知県
        三重県
        滋賀県
        京都府
        大阪府
        兵庫県
        奈良県
        和歌山県
        鳥取県
        島根県
        岡山県
        広島県
        山口県
        徳島県
        香川県
        愛媛県
        高知県
        福岡県
        佐賀県
        長崎県
        熊本県
        大分県
        宮崎県
        鹿児島県
        沖縄県
    End Enum
#End If
#End Region
#Region "都道府県 本体"
    <Serializable()> Public Class PrefectureTypes
        Inherits DataFixedKeyCollection(Of PrefectureTypes, PrefectureTypeKeys)
        Public Sub New()
            Dim o As DataFixedKeyObjectItem(Of PrefectureTypes, PrefectureTypeKeys) = Nothing
            ' None is registered with empty text, which gives the list a blank entry ahead of the
            ' prefectures. After the final loop its Note is empty too.
            o = Add(PrefectureTypeKeys.None, "")
            ' Each text is identical to its key's name, e.g. key 東京都 has text "東京都". A prefecture
            ' added later needs the same pairing.
            o = Add(PrefectureTypeKeys.北海道, "北海道")
            o = Add(PrefectureTypeKeys.青森県, "青森県")
            o = Add(PrefectureTypeKeys.岩手県, "岩手県")
            o = Add(PrefectureTypeKeys.宮城県, "宮城県")
            o = Add(PrefectureTypeKeys.秋田県, "秋田県")
            o = Add(PrefectureTypeKeys.山形県, "山形県")
            o = Add(PrefectureTypeKeys.福島県, "福島県")
            o = Add(PrefectureTypeKeys.茨城県, "茨城県")
            o = Add(PrefectureTypeKeys.栃木県, "栃木県")
            o = Add(PrefectureTypeKeys.群馬県, "群馬県")
            o = Add(PrefectureTypeKeys.埼玉県, "埼玉県")
            o = Add(PrefectureTypeKeys.千葉県, "千葉県")
            o = Add(PrefectureTypeKeys.東京都, "東京都")
            o = Add(PrefectureTypeKeys.神奈川県, "神奈川県")
            o = Add(PrefectureTypeKeys.新潟県, "新潟県")
            o = Add(PrefectureTypeKeys.富山県, "富山県")
            o = Add(PrefectureTypeKeys.石川県, "石川県")
            o = Add(PrefectureTypeKeys.福井県, "福井県")
            o = Add(PrefectureTypeKeys.山梨県, "山梨県")
            o = Add(PrefectureTypeKeys.長野県, "長野県")
            o = Add(PrefectureTypeKeys.岐阜県, "岐阜県")
            o = Add(PrefectureTypeKeys.静岡県, "静岡県")
            o = Add(PrefectureTypeKeys.愛知県, "愛知県")
            o = Add(PrefectureTypeKeys.三重県, "三重県")
            o = Add(PrefectureTypeKeys.滋賀県, "滋賀県")
            o = Add(PrefectureTypeKeys.京都府, "京都府")
            o = Add(PrefectureTypeKeys.大阪府, "大阪府")
            o = Add(PrefectureTypeKeys.兵庫県, "兵庫県")
            o = Add(PrefectureTypeKeys.奈良県, "奈良県")
            o = Add(PrefectureTypeKeys.和歌山県, "和歌山県")
            o = Add(PrefectureTypeKeys.鳥取県, "鳥取県")
            o = Add(PrefectureTypeKeys.島根県, "島根県")
            o = Add(PrefectureTypeKeys.岡山県, "岡山県")
            o = Add(PrefectureTypeKeys.広島県, "広島県")
            o = Add(PrefectureTypeKeys.山口県, "山口県")
            o = Add(PrefectureTypeKeys.徳島県, "徳島県")
            o = Add(PrefectureTypeKeys.香川県, "香川県")
            o = Add(PrefectureTypeKeys.愛媛県, "愛媛県")
            o = Add(PrefectureTypeKeys.高知県, "高知県")
            o = Add(PrefectureTypeKeys.福岡県, "福岡県")
            o = Add(PrefectureTypeKeys.佐賀県, "佐賀県")
            o = Add(PrefectureTypeKeys.長崎県, "長崎県")
            o = Add(PrefectureTypeKeys.熊本県, "熊本県")
            o = Add(PrefectureTypeKeys.大分県, "大分県")
            o = Add(PrefectureTypeKeys.宮崎県, "宮崎県")
            o = Add(PrefectureTypeKeys.鹿児島県, "鹿児島県")
            o = Add(PrefectureTypeKeys.沖縄県, "沖縄県")
            ' This loop runs after all 48 Adds, so every item, None included, gets a Note equal to
            ' its Text. An item added after this loop would keep its default Note.
            For Each o In Me
                o.Note = o.Text
            Next
        End Sub
    End Class
#End Region
End Namespace
