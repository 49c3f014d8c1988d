' Holds the node names used to read and write the data tree of a building confirmation application
' (建築物): basic information, then each face of the form, in page order. Every member is a shared
' read-only string, so callers use them through the class name and no state changes at run time.
' Many values repeat across fields, such as "氏名", "番号" and "郵便番号", so a name alone is not unique
' and the parent node chosen by the caller decides which field is meant. Values holding "/" carry
' more than one level in a single string.
Namespace ZALLALOR
''' <summary>
''' ReadOnly rather than Const means callers read each value from this class at run time instead of
''' copying the literal into their own compiled code.
''' </summary>
Public NotInheritable Class SupportToolNodeName
    '基本情報
    Public Shared ReadOnly 基本情報 As String = "基本情報"
    Public Shared ReadOnly 基本_区分 As String = "区分"
    Public Shared ReadOnly 基本_種別 As String = "申請書種別"

    '確認申請書（建築物）
    Public Shared ReadOnly 確認申請書_建築物 As String = "確認申請書_建築物"
    '第一面
    Public Shared ReadOnly 第一面 As String = "第一面"
    '申請者
    Public Shared ReadOnly 申請者 As String = "申請者"
    '申請者のその他欄
    Public Shared ReadOnly その他の申請者 As String = "その他の申請者"
    ''' <summary>
    ''' Same strings as 建築主_会社名 and 建築主_氏名, so which person is meant depends on whether the lookup
    ''' starts under 申請者 or 建築主.
    ''' </summary>
    Public Shared ReadOnly 申請者_会社名 As String = "会社名"
    Public Shared ReadOnly 申請者_氏名 As String = "氏名"
    '他の申請者(連事業)
    Public Shared ReadOnly 他の申請者 As String = "申請者"
    ''' <summary>
    ''' "番号" is also the value of 他の建築主_番号, 他の設計者_番号, 他の監理者_番号, 他の施工者_番号 and 番号, so each one
    ''' resolves only under its own parent.
    ''' </summary>
    Public Shared ReadOnly 他の申請者_番号 As String = "番号"


    '第二面
    Public Shared ReadOnly 第二面 As String = "第二面"
    '建築主
    Public Shared ReadOnly 建築主 As String = "建築主"
    '建築主のその他欄
    Public Shared ReadOnly その他の建築主 As String = "その他の建築主"
    Public Shared ReadOnly 建築主_会社名カナ As String = "会社名のフリガナ"
    Public Shared ReadOnly 建築主_氏名カナ As String = "氏名のフリガナ"
    Public Shared ReadOnly 建築主_会社名 As String = "会社名"
    Public Shared ReadOnly 建築主_氏名 As String = "氏名"
    Public Shared ReadOnly 建築主_郵便番号 As String = "郵便番号"
    Public Shared ReadOnly 建築主_都道府県 As String = "住所_都道府県"
    Public Shared ReadOnly 建築主_市区郡 As String = "住所_市区郡"
    Public Shared ReadOnly 建築主_区町村 As String = "住所_区町村"
    Public Shared ReadOnly 建築主_番地 As String = "住所_番地"
    Public Shared ReadOnly 建築主_電話番号 As String = "電話番号"

    '他の建築主（連事業）
    Public Shared ReadOnly 他の建築主 As String = "建築主"
    Public Shared ReadOnly 他の建築主_番号 As String = "番号"

    '設計者、工事監理者欄
    '代理者
    Public Shared ReadOnly 代理者 As String = "代理者"
    '設計者
    Public Shared ReadOnly 設計者 As String = "設計者"
    '設計者のその他欄
    Public Shared ReadOnly その他の設計者 As String = "その他の設計者"
    '工事監理者
    Public Shared ReadOnly 工事監理者 As String = "工事監理者"
    '工事監理者欄その他
    Public Shared ReadOnly その他の工事監理者 As String = "その他の工事監理者"

    '設計者、工事監理者共通
    Public Shared ReadOnly 代設監_種別 As String = "資格_種別"
    Public Shared ReadOnly 代設監_建設業許可 As String = "資格_建設業許可"
    Public Shared ReadOnly 代設監_登録番号 As String = "資格_登録番号"
    Public Shared ReadOnly 代設監_氏名 As String = "氏名"

    Public Shared ReadOnly 代設監_事務所種別 As String = "建築士事務所名_種別"
    Public Shared ReadOnly 代設監_事務所建設業許可 As String = "建築士事務所名_建設業許可"
    Public Shared ReadOnly 代設監_事務所登録番号 As String = "建築士事務所名_登録番号"
    Public Shared ReadOnly 代設監_事務所名 As String = "建築士事務所名_事務所名"
    Public Shared ReadOnly 代設監_郵便番号 As String = "郵便番号"
    Public Shared ReadOnly 代設監_都道府県 As String = "所在地_都道府県"
    Public Shared ReadOnly 代設監_市区郡 As String = "所在地_市区郡"
    Public Shared ReadOnly 代設監_区町村 As String = "所在地_区町村"
    Public Shared ReadOnly 代設監_番地 As String = "所在地_番地"
    Public Shared ReadOnly 代設監_電話番号 As String = "電話番号"

    '他の設計者
    Public Shared ReadOnly 他の設計者 As String = "設計者"
    Public Shared ReadOnly 他の設計者_番号 As String = "番号"
    '他の工事監理者
    Public Shared ReadOnly 他の監理者 As String = "工事監理者"
    Public Shared ReadOnly 他の監理者_番号 As String = "番号"

    '工事施工者
    Public Shared ReadOnly 工事施工者 As String = "工事施工者"
    '工事施工者のその他欄
    Public Shared ReadOnly その他の工事施工者 As String = "その他の工事施工者"
    ''' <summary>
    ''' The location parts match the 代設監_ values exactly, but the office prefix is 営業所名_ rather than
    ''' 建築士事務所名_, and no 種別 entry exists.
    ''' </summary>
    Public Shared ReadOnly 施工_氏名 As String = "氏名"
    Public Shared ReadOnly 施工_建設業許可 As String = "営業所名_建設業許可"
    Public Shared ReadOnly 施工_登録番号 As String = "営業所名_登録番号"
    Public Shared ReadOnly 施工_営業所名 As String = "営業所名_営業所名"
    Public Shared ReadOnly 施工_郵便番号 As String = "郵便番号"
    Public Shared ReadOnly 施工_都道府県 As String = "所在地_都道府県"
    Public Shared ReadOnly 施工_市区郡 As String = "所在地_市区郡"
    Public Shared ReadOnly 施工_区町村 As String = "所在地_区町村"
    Public Shared ReadOnly 施工_番地 As String = "所在地_番地"
    Public Shared ReadOnly 施工_電話番号 As String = "電話番号"

    '他の施工者
    Public Shared ReadOnly 他の施工者 As String = "工事施工者"
    Public Shared ReadOnly 他の施工者_番号 As String = "番号"

    '施工者欄-工事名・建築物名称
    Public Shared ReadOnly 備考_名称or工事名 As String = "備考/建築物の名称又は工事名"

    '第三面
    Public Shared ReadOnly 第三面 As String = "第三面"

    Public Shared ReadOnly 地名地番 As String = "地名地番"

    Public Shared ReadOnly 住居表示 As String = "住居表示"
    ''' <summary>
    ''' These lack the 住所_ or 所在地_ prefix used on the second face; the parent 住居表示 gives the context
    ''' instead.
    ''' </summary>
    Public Shared ReadOnly 三面_都道府県 As String = "都道府県"
    Public Shared ReadOnly 三面_市区郡 As String = "市区郡"
    Public Shared ReadOnly 三面_区町村 As String = "区町村"
    Public Shared ReadOnly 三面_番地 As String = "番地"

    Public Shared ReadOnly 都市計画区域の内外の別等 As String = "都市計画区域の内外の別等"
    Public Shared ReadOnly 都市計画区域内 As String = "都市計画区域内"
    Public Shared ReadOnly 準都市計画区域内 As String = "準都市計画区域内"
    Public Shared ReadOnly 都市計画区域及び準都市計画区域外 As String = "都市計画区域及び準都市計画区域外"

    Public Shared ReadOnly 都市計画区域区分 As String = "都市計画区域区分"
    Public Shared ReadOnly 市街化区域 As String = "市街化区域"
    Public Shared ReadOnly 市街化調整区域 As String = "市街化調整区域"
    Public Shared ReadOnly 区域区分非設定 As String = "区域区分非設定"

    Public Shared ReadOnly 防火地域 As String = "防火地域"
    Public Shared ReadOnly 準防火地域 As String = "準防火地域"
    Public Shared ReadOnly 指定なし As String = "指定なし"

    ''' <summary>
    ''' The trailing "1" is part of the stored name, so lookups must match it exactly.
    ''' </summary>
    Public Shared ReadOnly 敷地面積合計 As String = "敷地面積/敷地面積の合計1"

    Public Shared ReadOnly 主要用途_区分 As String = "主要用途/区分"

    Public Shared ReadOnly 建築面積申請部分 As String = "建築面積/建築面積_申請部分"
    Public Shared ReadOnly 建築面積建築物全体合計 As String = "建築面積/建築物全体_合計"

    Public Shared ReadOnly 延べ面積申請部分 As String = "延べ面積/建築物全体_申請部分"

    Public Shared ReadOnly 建築物の高さ等 As String = "建築物の高さ等"
    ''' <summary>
    ''' Each of these three values ends in "_申請に係る建築物", which must match exactly.
    ''' </summary>
    Public Shared ReadOnly 最高の高さ As String = "最高の高さ_申請に係る建築物"
    Public Shared ReadOnly 階数_地上 As String = "階数_地上_申請に係る建築物"
    Public Shared ReadOnly 階数_地下 As String = "階数_地下_申請に係る建築物"

    Public Shared ReadOnly 構造_主要 As String = "構造_主要"
    Public Shared ReadOnly 構造_一部 As String = "構造_一部"

    '第三面下部分
    Public Shared ReadOnly 工事着手予定年月日 As String = "工事着手予定年月日"
    Public Shared ReadOnly 工事完了予定年月日 As String = "工事完了予定年月日"
    Public Shared ReadOnly 特定工程工事終了予定年月日 As String = "特定工程工事終了予定年月日"

    ''' <summary>
    ''' No parent prefix is built in, so the caller must first pick the right parent node before
    ''' using these names.
    ''' </summary>
    Public Shared ReadOnly 番号 As String = "番号"
    Public Shared ReadOnly 回数 As String = "回数"
    Public Shared ReadOnly 予定年月日 As String = "予定年月日"
    Public Shared ReadOnly 特定工程 As String = "特定工程"

    '第四面は書かれていないので第四面の高さ（ノードとしていいのか）の共通高さを定義している
    Public Shared ReadOnly 第四面軒高さ As String = "第四面/高さ/最高の軒の高さ"

End Class
End Namespace
