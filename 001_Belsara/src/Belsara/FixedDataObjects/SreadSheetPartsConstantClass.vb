' Holds the keys for architect licence, architect office class, assessment areas and
' self-evaluation items, each with None = -1 for no choice. EvaluationItemTypeKeys numbers each
' group in tens and lets later members count up, so 構造1_3 is 12, 火災2_7 is 26 and 長期不適 is 111.
' These keys give names to integer codes and hold no state.
Option Strict On
Imports Belsara.fixedDataObjects

Namespace Belsara.FixedDataObjects
    ''' <summary>
    ''' 建築士資格名称キー
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum ArchitectLicenseTypeKeys
        ''' <summary>
        ''' 一級 and 二級 share the values 1 and 2 with the full names, so they compare equal, and which
        ''' of the two names ToString returns for 1 or 2 is not defined.
        ''' </summary>
        None = -1
        一級建築士 = 1
        二級建築士 = 2
        一級 = 一級建築士 : 二級 = 二級建築士 ' 呼び出し側の別名
    End Enum
    ''' <summary>
    ''' 建築士事務所の区分のキー
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum ArchitectsOfficeTypeKeys
        None = -1
        一級建築士事務所 = 1
        二級建築士事務所 = 2
    End Enum
    ''' <summary>
    ''' The 14 areas run 1 to 14 without gaps. Their values do not match the tens digit of
    ''' EvaluationItemTypeKeys: 音環境 is 12 while 音8_1 is 80.
    ''' </summary>
    Public Enum AssessItemKeys
        None = -1
        構造の安定 = 1
        火災時の安全 = 2
        劣化の軽減 = 3
        維持管理 = 4
        更新対策 = 5
        温熱環境 = 6
        空気環境 = 7
        光視環境 = 8
        高齢者_専用 = 9
        高齢者_共用 = 10
        防犯 = 11
        音環境 = 12
        長期使用構造等 = 13
        長期使用構造等_可変性 = 14
    End Enum
    ''' <summary>
    ''' 自己評価項目のキー値
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum EvaluationItemTypeKeys
        ''' <summary>選択肢無し</summary>
        None = -1
        ''' <summary>1-1</summary>
        構造1_1 = 10
        ''' <summary>1-2</summary>
        構造1_2
        ''' <summary>1-3</summary>
        構造1_3
        ''' <summary>1-4</summary>
        構造1_4
        ''' <summary>1-5</summary>
        構造1_5
        ''' <summary>1-6</summary>
        構造1_6
        ''' <summary>1-7</summary>
        構造1_7

        ''' <summary>2-1</summary>
        火災2_1 = 20
        ''' <summary>2-2</summary>
        火災2_2
        ''' <summary>2-3</summary>
        火災2_3
        ''' <summary>2-4</summary>
        火災2_4
        ''' <summary>2-5</summary>
        火災2_5
        ''' <summary>2-6</summary>
        火災2_6
        ''' <summary>2-7</summary>
        火災2_7

        ''' <summary>3-1</summary>
        劣化3_1 = 30

        ''' <summary>4-1</summary>
        維持4_1 = 40
        ''' <summary>4-2</summary>
        維持4_2
        ''' <summary>4-3</summary>
        維持4_3
        ''' <summary>4-4</summary>
        維持4_4

        ''' <summary>5-1</summary>
        温熱5_1 = 50
        ''' <summary>5-2</summary>
        温熱5_2

        ''' <summary>6-1</summary>
        空気6_1 = 60
        ''' <summary>6-2</summary>
        空気6_2
        ''' <summary>6-3</summary>
        空気6_3

        ''' <summary>7-1</summary>
        光視7_1 = 70

        ''' <summary>8-1</summary>
        音8_1 = 80
        ''' <summary>8-2</summary>
        音8_2
        ''' <summary>8-3</summary>
        音8_3
        ''' <summary>8-4</summary>
        音8_4

        ''' <summary>高齢9_1</summary>
        高齢9_1 = 90
        ''' <summary>高齢9_2</summary>
        高齢9_2

        ''' <summary>防犯10_1</summary>
        防犯10_1 = 100

        ''' <summary>長期適要否</summary>
        長期要否 = 110
        ''' <summary>長期適用外要否</summary>
        長期不適
    End Enum
End Namespace
