' Renewal codes mix document keys, spacing constants (Offset 200, LayerOffset 40, グループデータ_開始位置
' 100) and group fields that restart at タイプ名 0 and rise to 29.
Namespace Belsara.DocumentObjects
    Public Enum DocumentUnitRenewalKeys
        ''' <summary>
        ''' Values repeat across these sets; for example, 低減値 and 躯体天井高_設計値 are both 15, so
        ''' converting 15 back to a name cannot tell them apart.
        ''' </summary>
        None = -1
        '基本情報
        設計内容数 = 10
        低減値 = 15
        'グループデータ
        Offset = 200
        LayerOffset = 40
        '基本情報
        グループデータ_開始位置 = 100
        タイプ名 = 0
        最終グループ番号
        住戸Key
        設計内容の要約
        層数
        行番号
        '階高
        階高 = 10
        '躯体天井高　：　住戸用プロパティ
        躯体天井高_対象住戸床レベル差
        躯体天井高_上階床レベル差
        躯体天井高_上階スラブ符号
        躯体天井高_上階床厚
        躯体天井高_設計値
        躯体天井高_低減値
        躯体天井高_表示値
        '最低部室　：　住戸用プロパティ
        最低部室_対象住戸床レベル差
        最低部室_上階床レベル差
        最低部室_上階スラブ符号
        最低部室_上階梁成床厚
        最低部室_内法高さ_設計値
        最低部室_内法高さ_低減値
        最低部室_内法高さ_表示値
        最低部室_部位_梁
        最低部室_部位_傾斜屋根
        最低部室_部位_その他
        '住戸専用部　：　住戸用プロパティ
        住戸専用部_壁の有無
        住戸専用部_柱の有無
    End Enum
End Namespace
