' Light-floor codes: fixed keys (1, 10 to 11, 20, 30), Offset_ブロック at 200, and block-relative
' Offset_ keys from 0 to 84. Each 床仕上げ_構造区分n group starts at 30 + 10n, e.g. 区分3 at 60.
Namespace Belsara.DocumentObjects
    Public Enum DocumentUnitSoundLightFloorKeys
        None = -1
        設計タイプ名 = 1
        '基準
        基準_衝撃音対策等級 = 10
        基準_衝撃音レベル低減量

        '上階
        上階_該当なし = 20

        '下階
        下階_該当なし = 30

        'ブロック単位のデータ
        Offset_ブロック = 200
        Offset_等級 = 0
        Offset_受音室名 = 10                            '住戸用プロパティー
        '　　特認
        Offset_特認 = 20
        Offset_特認_認定番号
        '床構造
        Offset_床構造_床構造区分1 = 30
        Offset_床構造_床構造区分2
        Offset_床構造_床構造区分3
        '床仕上げ　構造区分１
        Offset_床仕上げ_構造区分1 = 40
        Offset_床仕上げ_構造区分1_告示
        Offset_床仕上げ_構造区分1_試験
        Offset_床仕上げ_構造区分1_特認
        Offset_床仕上げ_構造区分1_認定番号
        '　　構造区分２
        Offset_床仕上げ_構造区分2 = 50
        Offset_床仕上げ_構造区分2_告示
        Offset_床仕上げ_構造区分2_試験
        Offset_床仕上げ_構造区分2_特認
        Offset_床仕上げ_構造区分2_認定番号
        '　　構造区分３
        Offset_床仕上げ_構造区分3 = 60
        Offset_床仕上げ_構造区分3_告示
        Offset_床仕上げ_構造区分3_試験
        Offset_床仕上げ_構造区分3_特認
        Offset_床仕上げ_構造区分3_認定番号
        '　　構造区分４
        Offset_床仕上げ_構造区分4 = 70
        Offset_床仕上げ_構造区分4_告示
        Offset_床仕上げ_構造区分4_試験
        Offset_床仕上げ_構造区分4_特認
        Offset_床仕上げ_構造区分4_認定番号
        '　　構造区分５
        Offset_床仕上げ_構造区分5 = 80
        ''' <summary>
        ''' 区分5 has no 告示 entry, so 試験 and 特認 fall at 81 and 82, while 認定番号 is fixed at 84 to keep
        ''' the +4 slot.
        ''' </summary>
        Offset_床仕上げ_構造区分5_試験
        Offset_床仕上げ_構造区分5_特認
        Offset_床仕上げ_構造区分5_認定番号 = 84
    End Enum
End Namespace
