' Holds the fixed selection keys for building-description choices: structure, ground survey and
' improvement, planning and fire areas, ownership, sound items, prefecture and dwelling
' arrangement. Every enum reserves None = -1 for "no selection", and most number their real
' choices from 1. The types hold no state and call nothing; they only name integer codes. Under
' Option Strict On, turning a stored integer into one of these keys needs an explicit conversion
' such as CType.
Option Strict On
Imports Belsara.fixedDataObjects

Namespace Belsara.FixedDataObjects
    ''' <summary>
    ''' 劣化_木造の柱の仕様
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum BuildingDeteriorationWoodenPillarTypeKeys
        ''' <summary>
        ''' No member here is 0, so a field of this type that was never assigned holds 0, which
        ''' names no choice; set None explicitly to mean unselected.
        ''' </summary>
        None = -1
        製材集成材等薬剤処理 = 1
        製材集成材等小径13_5cm = 2
        製材集成材等小径12cm = 3
        製材集成材等耐久性区分D1小径12cm以上 = 4
        製材集成材等耐久性区分D1 = 5
        耐久性区分D1のうちヒノキ等の高耐久樹種 = 6
    End Enum
    ''' <summary>
    ''' 構造_地盤改良方法
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum BuildingStructureGroundImproveMethodTypeKeys
        None = -1
        表層改良 = 1
        補強土工法 = 2
        置換工法 = 3
        柱状改良 = 4
        小口径鋼管工法 = 5
        ''' <summary>
        ''' Values run without gaps from 1 to 8, with その他 last.
        ''' </summary>
        RES_P工法 = 6
        木杭 = 7
        その他 = 8
    End Enum
    ''' <summary>
    ''' 構造_地盤調査方法
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum BuildingStructureGroundSurveyMethodTypeKeys
        ''' <summary>
        ''' その他 is 6 but スクリューウエイト貫入試験 is 7, so その他 is not the highest value and a range check such
        ''' as value &lt;= 6 leaves out 7.
        ''' </summary>
        None = -1
        標準貫入試験 = 1
        スウェーデン式サウンディング試験 = 2
        平板載荷試験 = 3
        オートマチック_ラム_サウンディング試験 = 4
        レーリー波探査 = 5
        その他 = 6
        スクリューウエイト貫入試験 = 7
    End Enum
    ''' <summary>
    ''' 都市計画区域の区分
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum CityPlanningTypeKeys
        ''' <summary>
        ''' その他 is 998, not 6, so a table indexed 1 to 5 or a check such as value &lt;= 5 misses it.
        ''' </summary>
        None = -1
        市街化区域 = 1
        市街化調整区域 = 2
        区域区分未設定 = 3
        準都市計画区域内 = 4
        区域外 = 5
        その他 = 998
    End Enum
    ''' <summary>
    ''' 構造・工法の詳細
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum ConstructionDetailTypeKeys
        None = -1
        木造_在来工法 = 1
        木造_２Ｘ４ = 2
        木造_プレハブ = 3
        ＲＣ造_一般 = 4
        ＲＣ造_プレハブ = 5
        Ｓ造_一般 = 6
        Ｓ造_プレハブ = 7
        ＳＲＣ造 = 8
    End Enum
    ''' <summary>
    ''' 構造の種別
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum ConstructionTypeKeys
        None = -1
        鉄筋 = 1
        鉄骨 = 2
        木造 = 3
    End Enum
    ''' <summary>
    ''' 防火上の地域の区分
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum DisasterAreaTypeKeys
        ''' <summary>
        ''' Combined areas are separate keys, not bit flags: 防火地域 (1) with 準防火地域 (2) is 4, while 1
        ''' Or 2 gives 3, which is 指定なし.
        ''' </summary>
        None = -1
        防火地域 = 1
        準防火地域 = 2
        指定なし = 3
        防火地域と準防火地域 = 4
        防火地域と指定なし = 5
        準防火地域と指定なし = 6
        防火地域と準防火地域と指定なし = 7
    End Enum
    ''' <summary>
    ''' 長期使用構造等_所管行政庁向けの項目
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum LongTermForGovernmentTypeKeys
        None = -1
        規模 = 1
        維持保全 = 2
        資金計画 = 3
    End Enum
    ''' <summary>
    ''' 利用関係の区分
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum OwnershipTypeKeys
        None = -1
        持家 = 1
        賃貸 = 2
        給与住宅 = 3
        分譲住宅 = 4
    End Enum
    ''' <summary>
    ''' 音環境の性能表示の区分
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum PerformanceIndicationTypeKeys
        None = -1
        重量床 = 1
        軽量床 = 2
        界壁 = 3
        外壁開口部 = 4
    End Enum
    ''' <summary>
    ''' 都道府県
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum PrefectureTypeKeys
        ''' <summary>
        ''' Unlike the other keys, prefectures start at 0, so the 47 members run 0 to 46; 北海道 equals
        ''' the default 0 of an unassigned field, and only None (-1) means unselected.
        ''' </summary>
        None = -1
        北海道 = 0
        青森県 = 1
        岩手県 = 2
        宮城県 = 3
        秋田県 = 4
        山形県 = 5
        福島県 = 6
        茨城県 = 7
        栃木県 = 8
        群馬県 = 9
        埼玉県 = 10
        千葉県 = 11
        東京都 = 12
        神奈川県 = 13
        新潟県 = 14
        富山県 = 15
        石川県 = 16
        福井県 = 17
        山梨県 = 18
        長野県 = 19
        岐阜県 = 20
        静岡県 = 21
        愛知県 = 22
        三重県 = 23
        滋賀県 = 24
        京都府 = 25
        大阪府 = 26
        兵庫県 = 27
        奈良県 = 28
        和歌山県 = 29
        鳥取県 = 30
        島根県 = 31
        岡山県 = 32
        広島県 = 33
        山口県 = 34
        徳島県 = 35
        香川県 = 36
        愛媛県 = 37
        高知県 = 38
        福岡県 = 39
        佐賀県 = 40
        長崎県 = 41
        熊本県 = 42
        大分県 = 43
        宮崎県 = 44
        鹿児島県 = 45
        沖縄県 = 46
    End Enum
    ''' <summary>
    ''' 建て方の区分
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum ResidentialTypeKeys
        ''' <summary>
        ''' Only two arrangements exist, 1 and 2; any other value besides None names no member.
        ''' </summary>
        None = -1
        共同住宅等 = 1
        長屋 = 2
    End Enum
End Namespace
