' Builds a fixed lookup of display entries keyed by WorkPageKeys values, where each entry pairs
' one key with a short on-screen label and a longer Note. All work happens in the constructor: it
' calls the inherited Add with a key and label, then sets Note on the item Add returns. The
' entries cover application-form sections, building-wide and per-unit evaluation items, long-term
' certification items and result-check pages.
Imports Belsara.BaseCollections
Imports ZALLALOR


Namespace Belsara.FixedDataObjects

''' <summary>
''' 表示項目タイプ
''' </summary>
<Serializable()> Public Class DisplayItemTypes
    Inherits DataFixedKeyCollection(Of DisplayItemTypes, WorkPageKeys)

    ''' <summary>
    ''' Each Add is paired with a Note assignment on the returned item. Every key is added exactly
    ''' once. Where Note matches the label, the pairing still sets it explicitly. Where they differ,
    ''' Note carries the fuller wording, such as the full grade name or an attachment marker.
    ''' </summary>
    Sub New()
        ' This variable is reused as a handle to the entry just added. It is only used to set that
        ' entry's Note before the next Add replaces it.
        Dim items As DataFixedKeyObjectItem(Of DisplayItemTypes, WorkPageKeys)

        items = Add(WorkPageKeys.申請書_変更概要, "変更概要")
        items.Note = "変更概要"

        items = Add(WorkPageKeys.申請書_申請者等の概要, "申請者等の概要")
        items.Note = "申請者等の概要"

        items = Add(WorkPageKeys.申請書_建築物に関する事項, "建築物に関する事項")
        items.Note = "建築物に関する事項"

        items = Add(WorkPageKeys.申請書_申請する工事の概要, "申請する工事の概要")
        items.Note = "申請する工事の概要"

        ' The label leaves off the attachment wording that Note adds, so screens showing the label
        ' and screens showing Note display different text.
        items = Add(WorkPageKeys.申請書_地盤の液状化に関する情報提供_申出書, "地盤の液状化に関する情報提供")
        items.Note = "地盤の液状化に関する情報提供 申出書(別添)"

        items = Add(WorkPageKeys.住戸構成図, "住戸構成図の作成")
        items.Note = "住戸構成図の作成"

        items = Add(WorkPageKeys.住棟_構造, "1-1～1-7 構造の安定")
        items.Note = "1-1～1-7 構造の安定に関すること"

        items = Add(WorkPageKeys.住棟_構造_鉄筋コンクリート, "鉄筋コンクリート造等")
        items.Note = "鉄筋コンクリート造等"


        items = Add(WorkPageKeys.住棟_構造_鉄骨, "鉄骨造")
        items.Note = "鉄骨造"

        items = Add(WorkPageKeys.住棟_構造_木造, "木造軸組・枠組壁工法")
        items.Note = "木造軸組・枠組壁工法"

        ' A single key covers two grades, 2-5 and 2-6. Note spells out both of them, while the
        ' label only gives their numbers.
        items = Add(WorkPageKeys.住棟_火災_耐火等級, "2-5、2-6 耐火等級")
        items.Note = "2-5 耐火等級(開口部)、2-6 耐火等級(開口部以外)"

        items = Add(WorkPageKeys.住棟_劣化の軽減, "3-1 劣化対策等級(構造躯体等)")
        items.Note = "3-1 劣化対策等級(構造躯体等)"

        items = Add(WorkPageKeys.住棟_維持管理, "4-2 維持管理対策等級(共用配管)")
        items.Note = "4-2 維持管理対策等級(共用配管)"

        items = Add(WorkPageKeys.住棟_更新対策, "4-3 更新対策(共用排水管)")
        items.Note = "4-3 更新対策(共用排水管)"

        items = Add(WorkPageKeys.住戸_火災_感知警報_自住戸, "2-1 感知警報(自住戸)")
        items.Note = "2-1 感知警報装置設置等級(自住戸火災時)"

        items = Add(WorkPageKeys.住戸_火災_感知警報_他住戸, "2-2 感知警報(他住戸等)")
        items.Note = "2-2 感知警報装置設置等級(他住戸等火災時)"

        items = Add(WorkPageKeys.住戸_火災_排煙形式, "2-3 避難安全対策(排煙形式)")
        items.Note = "2-3 避難安全対策(排煙形式)"

        items = Add(WorkPageKeys.住戸_火災_平面形状, "2-3 避難安全対策(平面形状)")
        items.Note = "2-3 避難安全対策(平面形状)"

        items = Add(WorkPageKeys.住戸_火災_脱出対策, "2-4 脱出対策")
        items.Note = "2-4 脱出対策"

        items = Add(WorkPageKeys.住戸_火災_耐火等級, "2-7 耐火等級(界壁及び界床)")
        items.Note = "2-7 耐火等級(界壁及び界床)"

        items = Add(WorkPageKeys.住戸_維持管理, "4-1 維持管理(専用配管)")
        items.Note = "4-1 維持管理対策等級(専用配管)"

        items = Add(WorkPageKeys.住戸_更新対策, "4-4 更新対策(住戸専用部)")
        items.Note = "4-4 更新対策(住戸専用部)"

        items = Add(WorkPageKeys.住戸_温熱環境_断熱性能, "5-1 断熱等性能等級")
        items.Note = "5-1 断熱等性能等級"

        items = Add(WorkPageKeys.住戸_温熱環境_一次エネ, "5-2 一次エネルギー消費量等級")
        items.Note = "5-2 一次エネルギー消費量等級"

        items = Add(WorkPageKeys.住戸_空気_ホルムアルデヒド, "6-1 ホルムアルデヒド対策")
        items.Note = "6-1 ホルムアルデヒド対策(内装及び天井裏等)"

        items = Add(WorkPageKeys.住戸_空気_換気, "6-2 換気対策")
        items.Note = "6-2 換気対策"

        ' This is another combined entry: one key stands for both 7-1 and 7-2, and the label and
        ' Note are identical.
        items = Add(WorkPageKeys.住戸_光視環境, "7-1 単純開口率、7-2 方位別開口比")
        items.Note = "7-1 単純開口率、7-2 方位別開口比"

        items = Add(WorkPageKeys.住戸_高齢者_専用, "9-1 高齢者等への配慮(専用部分)")
        items.Note = "9-1 高齢者等配慮対策等級(専用部分)"

        items = Add(WorkPageKeys.住戸_高齢者_共用, "9-2 高齢者等への配慮(共用部分)")
        items.Note = "9-2 高齢者等配慮対策等級(共用部分)"

        items = Add(WorkPageKeys.住戸_防犯, "10-1 開口部の侵入防止対策")
        items.Note = "10-1 開口部の侵入防止対策"

        ' The 8-1 to 8-4 sound entries are added after 10-1. The numbers in the labels therefore
        ' do not follow the order of the Add calls.
        items = Add(WorkPageKeys.住戸_音_重量床, "8-1 重量床")
        items.Note = "8-1 重量床"

        items = Add(WorkPageKeys.住戸_音_軽量床, "8-2 軽量床")
        items.Note = "8-2 軽量床"

        items = Add(WorkPageKeys.住戸_音_界壁, "8-3 透過損失等級(界壁)")
        items.Note = "8-3 透過損失等級(界壁)"

        items = Add(WorkPageKeys.住戸_音_外壁開口部, "8-4 透過損失等級(外壁開口部)")
        items.Note = "8-4 透過損失等級(外壁開口部)"

        ' The long-term entries use their own 1 to 6 numbering in their labels, separate from the
        ' hyphenated 1-1 to 10-1 scheme above.
        items = Add(WorkPageKeys.長期_構造躯体等劣化, "1.構造躯体等の劣化対策")
        items.Note = "1.構造躯体等の劣化対策"

        items = Add(WorkPageKeys.長期_耐震性, "2.耐震性")
        items.Note = "2.耐震性"

        items = Add(WorkPageKeys.長期_可変性, "3.可変性")
        items.Note = "3.可変性"

        items = Add(WorkPageKeys.長期_維持管理, "4.維持管理・更新の容易性")
        items.Note = "4.維持管理・更新の容易性"

        items = Add(WorkPageKeys.長期_高齢者, "5.高齢者等配慮対策等級（共用部分）")
        items.Note = "5.高齢者等配慮対策等級（共用部分）"

        items = Add(WorkPageKeys.長期_省エネ, "6.省エネルギー対策")
        items.Note = "6.省エネルギー対策"

        items = Add(WorkPageKeys.長期_認定申請書, "認定申請書")
        items.Note = "認定申請書"

        items = Add(WorkPageKeys.長期_設計内容説明書行政用, "設計内容説明書（行政用）")
        items.Note = "設計内容説明書（行政用）"

        items = Add(WorkPageKeys.結果確認_自己評価一覧_住棟, "自己評価一覧表(住棟)")
        items.Note = "自己評価一覧表(住棟)"

        items = Add(WorkPageKeys.結果確認_自己評価一覧_住戸, "自己評価一覧表(住戸)")
        items.Note = "自己評価一覧表(住戸)"

        ' This is the last entry. Its label is the short word for printing, while Note adds the
        ' finalising of submission codes.
        items = Add(WorkPageKeys.結果確認_印刷, "印刷")
        items.Note = "提出用コード確定・印刷"

    End Sub
End Class


End Namespace
