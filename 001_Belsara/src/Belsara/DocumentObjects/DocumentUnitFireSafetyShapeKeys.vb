' Fire-safety shape codes: 該当なし is 1, the plan-shape options are 100 to 102, 耐火等級 is 200 and the
' fire-door options are 210 to 212.
Namespace Belsara.DocumentObjects
    Public Enum DocumentUnitFireSafetyShapeKeys
        None = -1
        該当なし = 1
        '平面形状
        平面形状_通常の歩行経路による2方向へ避難可 = 100
        平面形状_直通階段との間に他住戸なし
        平面形状_その他
        '耐火等級
        耐火等級 = 200
        '防火設備の仕様
        防火設備の仕様_特定防火設備60分以上 = 210
        防火設備の仕様_防火設備20分以上
        防火設備の仕様_その他
    End Enum
End Namespace
