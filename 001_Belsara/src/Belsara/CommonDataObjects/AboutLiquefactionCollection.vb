' Keeps a flat list of liquefaction-related text entries and finds them by a key triple: a group
' key, a data key and a 1-based index. SetDefaultData seeds the preset Japanese wording for every
' group/data key pair through addItems, which numbers each batch from 1. addItem adds a single
' entry with an index the caller chooses. Lookups in the default property and in GetItem scan the
' whole list and compare only the three keys, never Value, so the first matching entry they meet
' wins. Neither insert method checks for an existing triple, so seeding twice produces duplicate
' keys.
Option Explicit On

Imports Belsara.Utilitys
Imports Belsara.BaseCollections

Namespace Belsara.CommonDataObjects

    ''' <summary>
    ''' Items are created through the base class's Add, and this class fills in each new item's Data
    ''' right after.
    ''' </summary>
    Public Class AboutLiquefactionCollection
        Inherits DataCountKeyCollectionBase(Of AboutLiquefactionCollection, AboutLiquefaction)

        ''' <summary>
        ''' Public constant of 20. The insert methods here do not compare indexes against it. The
        ''' longest seeded batch, 地形分類_名称, reaches index 10.
        ''' </summary>
        Public Const MaxIndexOfRecord As Integer = 20

#Region "Constructor"

        ''' <summary>
        ''' The document argument is not stored and only the base constructor runs, so the
        ''' collection stays empty until SetDefaultData or addItem fills it.
        ''' </summary>
        Public Sub New(ByVal document As CommonData)
            MyBase.New()
        End Sub

#End Region

#Region "Properties"

        ''' <summary>
        ''' Reports whether any stored entry has the same group key, data key and index as item.
        ''' Value is ignored, so an entry with different text still counts as present. Both
        ''' item.Data and each stored entry's Data are dereferenced, so all of them must be set or a
        ''' NullReferenceException is raised. On an empty collection the loop never runs and the
        ''' result is False.
        ''' </summary>
        Default Public ReadOnly Property ContaitsData(ByVal item As AboutLiquefaction) As Boolean
            Get
                For Each target As AboutLiquefaction In Me
                    ' All three keys must match because indexes restart at 1 for every group/data
                    ' key pair. Comparing DataIndex alone would confuse, for example, index 2 of
                    ' the map wording with index 2 of the history notes.
                    If target.Data.GroupKey = item.Data.GroupKey _
                    AndAlso target.Data.DataKey = item.Data.DataKey _
                    AndAlso target.Data.DataIndex = item.Data.DataIndex Then
                        Return True
                    End If
                Next
                Return False
            End Get
        End Property

#End Region

#Region "Methods"

        ''' <summary>
        ''' Returns the first entry met during enumeration whose triple matches, or Nothing when
        ''' none does, so callers must test for Nothing. For example, after SetDefaultData, (地盤工事,
        ''' 地盤工事_名称, 3) returns the third string of that batch. An index of 0 or 6 returns Nothing
        ''' because that batch is numbered 1 to 5.
        ''' </summary>
        Public Function GetItem(ByVal groupKey As AboutLiquefaction.LqGroupKey, ByVal dataKey As AboutLiquefaction.LqDataKey, ByVal dataIndex As Integer) As AboutLiquefaction
            For Each item As AboutLiquefaction In Me
                If item.Data.GroupKey = groupKey _
                    AndAlso item.Data.DataKey = dataKey _
                    AndAlso item.Data.DataIndex = dataIndex Then
                    Return item
                End If
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' Appends the preset choices for every group/data key pair, one addItems call per pair, in
        ''' the order shown. Nothing is cleared first. Running it on a filled collection adds a
        ''' second set with the same triples, and lookups then return whichever duplicate they meet
        ''' first.
        ''' </summary>
        Public Sub SetDefaultData()
            ' These local constants feed only the first batch; the later calls pass their keys
            ' inline.
            Const groupKey As AboutLiquefaction.LqGroupKey = AboutLiquefaction.LqGroupKey.液状化マップ
            Const dataKey As AboutLiquefaction.LqDataKey = AboutLiquefaction.LqDataKey.液状化マップ_表記
            ' These seven risk-level wordings become indexes 1 to 7 under 液状化マップ and 液状化マップ_表記.
            addItems(New String() {"液状化の危険度　無", _
                                        "液状化の危険度　低い", _
                                        "液状化の危険度　やや低い", _
                                        "液状化の危険度　極めて低い", _
                                        "液状化の危険度　高い", _
                                        "液状化の危険度　やや高い", _
                                        "液状化の危険度　極めて高い"}, groupKey, dataKey)
            addItems(New String() {"液状化危険度予測図（平成19年度千葉県地震被害想定調査） 想定地震：東京湾北部地震", _
                                        "○○地質株式会社 液状化危険度マップ", _
                                        "千葉県ハザードマップ（液状化しやすさマップ）直下地震 震度6", _
                                        "千葉県ハザードマップ（液状化しやすさマップ）巨大地震 震度6強", _
                                        "横浜市HP 液状化分布図 東京湾北部地震", _
                                        "想定東海・東南海地震連動の予測結果（愛知県防災局）", _
                                        "名古屋市での震度・液状化・被害の予想（名古屋市住宅都市局）", _
                                        "大阪市HP 液状化予測", _
                                        "○○○デジタル液状化マップ"}, _
                                        AboutLiquefaction.LqGroupKey.液状化マップ, AboutLiquefaction.LqDataKey.液状化マップ_備考)
            addItems(New String() {"若松加寿江 日本の液状化履歴マップ", _
                                        "若松加寿江 日本の液状化履歴マップ 過去に液状化した地点まで150m", _
                                        "若松加寿江 日本の液状化履歴マップ745-2008", _
                                        "町内で履歴なし：国交省 災害履歴図（地震災害）東京東南部2010年度調査", _
                                        "関東大震災時 液状化発生したという情報あり", _
                                        "東北地方太平洋沖地震による関東地方の地盤液状化現象の実態解析 報告書：地盤工学会", _
                                        "2011.3.11東北地方太平洋沖地震にて液状化", _
                                        "1995年兵庫県南部地震にて建設地から200m南西部付近で履歴あり（出典：若松加寿江 日本の液状化履歴マップ745-2008）"}, _
                                        AboutLiquefaction.LqGroupKey.液状化履歴, AboutLiquefaction.LqDataKey.液状化履歴_備考)
            addItems(New String() {"三角州", _
                                "埋立地", _
                                "盛土地（埋土地）", _
                                "高い盛土地", _
                                "人工地形 盛土地", _
                                "人工地形 高い盛土地", _
                                "水部", _
                                "旧河道", _
                                "台地・段丘（上位面）", _
                                "自然堤防"}, AboutLiquefaction.LqGroupKey.地形分類, AboutLiquefaction.LqDataKey.地形分類_名称)
            addItems(New String() {"国土地理院 土地条件図", _
                                "国土地理院 土地条件図25,000", _
                                "国土地理院 数値地図25,000（土地条件図）", _
                                "神奈川県防災マップ"}, _
                                AboutLiquefaction.LqGroupKey.地形分類, AboutLiquefaction.LqDataKey.地形分類_備考)
            addItems(New String() {"砂丘", _
                                "駐車場", _
                                "宅地"}, AboutLiquefaction.LqGroupKey.土地利用履歴, AboutLiquefaction.LqDataKey.土地利用履歴_その他)
            addItems(New String() {"国土地理院 旧版地形図：昭和6年6月30日発行", _
                                "国土地理院 旧版地形図 （明治20年測量）", _
                                "国土地理院 旧版地形図50,000（昭和7年11月30日発行）", _
                                "国土地理院 旧版地形図50,000（昭和21年9月30日発行）", _
                                "国土地理院 旧版地形図50,000（昭和21年10月30日発行）", _
                                "国土地理院 旧版地形図25,000（昭和63年3月30日発行）", _
                                "国土地理院 旧版地形図25,000（昭和21年11月30日発行）", _
                                "大日本帝国陸地測量部 2.5万地形図 1924年発行", _
                                "米軍航空写真 撮影：1947/7/22 昭和22年"}, _
                                AboutLiquefaction.LqGroupKey.土地利用履歴, AboutLiquefaction.LqDataKey.土地利用履歴_備考)
            addItems(New String() {"スウェーデン式サウンディング試験", _
                                "標準貫入試験"}, AboutLiquefaction.LqGroupKey.敷地地盤調査, AboutLiquefaction.LqDataKey.敷地地盤調査_方法)
            addItems(New String() {"数量 ○ヶ所 ・深度 ○～○ｍ"}, AboutLiquefaction.LqGroupKey.敷地地盤調査, AboutLiquefaction.LqDataKey.敷地地盤調査_仕様)
            addItems(New String() {"スウェーデン調査孔を利用し、かきとり式（開閉型）にて採取", _
                                "かきとり式（開口型）", _
                                "かきとり式（開閉型）", _
                                "近隣ボーリングデータ参照、宅地西約50m付近（昭和50年2月調査）出典：コロナ社 大阪地盤図"}, _
                                AboutLiquefaction.LqGroupKey.敷地地盤調査, AboutLiquefaction.LqDataKey.敷地地盤調査_備考)
            addItems(New String() {"地表面から ○ｍ 付近", _
                                "観測されず"}, AboutLiquefaction.LqGroupKey.地下水位, AboutLiquefaction.LqDataKey.地下水位_水位)
            addItems(New String() {"通電比抵抗式水位計", _
                            "通電感知式水位計", _
                            "スウェーデン調査孔を利用し測定", _
                            "スウェーデン調査孔を利用し、スケールにて測定", _
                            "試験孔においてスケールで計測", _
                            "ボーリング孔内水位", _
                            "ボーリング孔より目視", _
                            "貫入ロッドの湿り具合により推定"}, AboutLiquefaction.LqGroupKey.地下水位, AboutLiquefaction.LqDataKey.地下水位_方法)
            addItems(New String() {"地表面から○ｍまで確認したが観測されず"}, AboutLiquefaction.LqGroupKey.地下水位, AboutLiquefaction.LqDataKey.地下水位_備考)
            ' Chr(13) & Chr(10) embeds a CR LF pair, so each of these Values holds a multi-line
            ' note in one string. Code that reads them must allow for the line break.
            addItems(New String() {"非液状化層厚H1＝○m、液状化層厚H2＝○m" & Chr(13) & Chr(10) & "スウェーデン式サウンディング試験結果から、小規模建築物基礎設計指針に準じた考え方により設定", _
                                "スウェーデン式サウンディング試験結果および小規模建築物等のための液状化マップと対策工法（ぎょうせい）に記載の方法などを参考指標とし、" & Chr(13) & Chr(10) & "非液状化層厚Ｈ1＝○ｍ　液状化可能性評価値ＮＬ＝○", _
                                "Dcy値＝○cm" & Chr(13) & Chr(10) & "スウェーデン式サウンディング試験結果から、○gal M○として国総研のプログラムにより算出", _
                                "Dcy値＝○cm PL値＝○" & Chr(13) & Chr(10) & "想定地震動：○gal M○ N値：SWS試験（稲田式で推定） Fc：推定 日本建築学会 建築基礎構造設計指針（国総研プログラム）による", _
                                "Dcy値＝○cm PL値＝○" & Chr(13) & Chr(10) & "標準貫入試験結果から、○gal M○として国総研プログラムにより算出", _
                                "建築H1－Dcy法による判定結果　H1＝○ｍ、Dcy＝○ｃｍ " & Chr(13) & Chr(10) & "想定地震動：マグニチュード○、最大加速度○ｇａｌ" & Chr(13) & Chr(10) & "（国交省都市局 宅地の液状化被害可能性判定に係る技術指針）", _
                                "建築H1－Dcy法による判定結果⇒C（顕著な被害の可能性が高い）" & Chr(13) & Chr(10) & "想定地震動○gal M○" & Chr(13) & Chr(10) & "（国交省都市局 宅地の液状化被害可能性判定に係る技術指針）"}, _
                                AboutLiquefaction.LqGroupKey.調査指標, AboutLiquefaction.LqDataKey.調査指標_備考)
            addItems(New String() {"昭和○年～○年 埋立実施", _
                                "昭和○年○○公団による宅地造成", _
                                "昭和○年○○不動産株式会社による造成", _
                                "昭和○年○○公社による造成", _
                                "平成○年○○区画整理組合による造成"}, _
                                AboutLiquefaction.LqGroupKey.宅地造成工事, AboutLiquefaction.LqDataKey.宅地造成工事_備考)
            addItems(New String() {"密度増大工法", _
                                "固化工法", _
                                "せん断変形抑制工法", _
                                "間隙水圧抑制・消散"}, AboutLiquefaction.LqGroupKey.地盤工事, AboutLiquefaction.LqDataKey.地盤工事_分類)
            addItems(New String() {"サンドコンパクションパイル工法", _
                                "バイブロフローテーション工法", _
                                "グラベルドレーン工法", _
                                "深層混合処理工法", _
                                "連続地中壁"}, AboutLiquefaction.LqGroupKey.地盤工事, AboutLiquefaction.LqDataKey.地盤工事_名称)
            addItems(New String() {"改良径○mm 改良長○m ○mピッチ配置", _
                                "杭径○mm、杭長○m", _
                                "φ有効壁厚○cm 改良深度GL-○～○m", _
                                "砕石パイル、GL-○mまで造成", _
                                "不明"}, AboutLiquefaction.LqGroupKey.地盤工事, AboutLiquefaction.LqDataKey.地盤工事_内容)
            addItems(New String() {"圧密促進工法", _
                                "固結工法", _
                                "表層固化工法", _
                                "基礎の強化"}, AboutLiquefaction.LqGroupKey.その他工事, AboutLiquefaction.LqDataKey.その他工事_分類)
            addItems(New String() {"プレロード工法", _
                                "表層安定処理", _
                                "浅層混合処理工法", _
                                "杭基礎"}, AboutLiquefaction.LqGroupKey.その他工事, AboutLiquefaction.LqDataKey.その他工事_名称)
            addItems(New String() {"盛土高さ○ｍ 載荷期間○年", _
                                "改良厚○m程度", _
                                "φ○鉄筋コンクリート杭"}, AboutLiquefaction.LqGroupKey.その他工事, AboutLiquefaction.LqDataKey.その他工事_内容)
            addItems(New String() {"（ロ）において地盤に対して対策が講じられていることを考慮", _
                        "解体した建築物の杭基礎"}, AboutLiquefaction.LqGroupKey.その他工事, AboutLiquefaction.LqDataKey.その他工事_備考)
            addItems(New String() {"建築物の基礎で対応する方法", _
                        "地盤を改良して対応する工法", _
                        "地盤を囲い込み対応する工法"}, AboutLiquefaction.LqGroupKey.基礎工事, AboutLiquefaction.LqDataKey.基礎工事_分類)
            addItems(New String() {"杭状地盤補強工法", _
                        "壁状締切工法", _
                        "直接基礎"}, AboutLiquefaction.LqGroupKey.基礎工事, AboutLiquefaction.LqDataKey.基礎工事_名称)
            addItems(New String() {"小口径鋼管杭", _
                        "深層混合処理工法", _
                        "柱状改良工法", _
                        "薄鋼矢板工法", _
                        "鉄筋コンクリート造", _
                        "べた基礎"}, AboutLiquefaction.LqGroupKey.基礎工事, AboutLiquefaction.LqDataKey.基礎工事_内容)
            addItems(New String() {"常時の不同沈下対策として向上地盤補強を予定", _
                        "液状化による不同沈下被害の低減策として実施予定", _
                        "液状化を許容・上部構造の損傷を抑える・沈下低減", _
                        "液状化を許容・上部構造の損傷を抑える"}, AboutLiquefaction.LqGroupKey.基礎工事, AboutLiquefaction.LqDataKey.基礎工事_備考)
            addItems(New String() {"上記の記載事項は、日本住宅性能表示基準に従って表示された性能ではなく、液状化に関する情報提供です。", _
                                "上記の記載事項は、液状化に関する情報提供であり、日本住宅性能表示基準に従って表示された性能ではありません。", _
                                "上記の記載事項は、液状化に関する参考情報の提供であり、請負契約の内容を成すものではありません。"}, AboutLiquefaction.LqGroupKey.備考, AboutLiquefaction.LqDataKey.備考)
        End Sub

        ''' <summary>
        ''' Turns each array element into one new entry. Add() creates the item, a fresh
        ''' DataStructClass receives the keys, the 1-based index and the text, and the struct is
        ''' then assigned to item.Data. Indexes restart at 1 on every call, so they are unique only
        ''' within one group/data key pair, and only if that pair is seeded once.
        ''' </summary>
        Private Sub addItems(ByVal values As String(), _
                                ByVal groupKey As AboutLiquefaction.LqGroupKey, _
                                ByVal dataKey As AboutLiquefaction.LqDataKey)
            ' String array literals start at 0, so i + 1 numbers the entries 1 to n. A
            ' three-string batch gets indexes 1, 2 and 3. An empty array has UBound -1 and adds
            ' nothing.
            For i As Integer = LBound(values) To UBound(values)
                Dim item As AboutLiquefaction = Add()
                ' A new DataStructClass per element means no two entries share one Data object, so
                ' editing one entry's fields leaves the others unchanged.
                Dim _DataStruct As New AboutLiquefaction.DataStructClass
                _DataStruct.GroupKey = groupKey
                _DataStruct.DataKey = dataKey
                _DataStruct.DataIndex = i + 1
                _DataStruct.Value = values(i)
                item.Data = _DataStruct
            Next
        End Sub

        ''' <summary>
        ''' Adds one entry with a caller-chosen index and performs no duplicate check. If the triple
        ''' already exists, a second entry is stored, and lookups may keep returning the earlier
        ''' one. To extend a seeded batch without overlap, use the next index, for example 5 after
        ''' the four 地形分類_備考 sources.
        ''' </summary>
        Public Sub addItem(ByVal value As String, _
                                ByVal groupKey As AboutLiquefaction.LqGroupKey, _
                                ByVal dataKey As AboutLiquefaction.LqDataKey, _
                                ByVal dataIndex As Integer)
            Dim item As AboutLiquefaction = Add()
            Dim _DataStruct As New AboutLiquefaction.DataStructClass
            _DataStruct.GroupKey = groupKey
            _DataStruct.DataKey = dataKey
            _DataStruct.DataIndex = dataIndex
            _DataStruct.Value = value
            item.Data = _DataStruct
        End Sub

#End Region

    End Class

End Namespace
