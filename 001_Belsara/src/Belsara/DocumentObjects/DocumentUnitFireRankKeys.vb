' Party-wall codes sit in the 100s and floor codes in the 200s with the same layout, so each 界床
' key is its 界壁 twin plus 100, e.g. 223 and 123.
Namespace Belsara.DocumentObjects
    Public Enum DocumentUnitFireRankKeys
        None = -1
        '界壁
        界壁_該当なし = 100
        界壁_等級 = 110
        '耐火時間
        界壁_耐火時間_60分以上 = 120
        界壁_耐火時間_45分以上
        界壁_耐火時間_20分以上
        界壁_耐火時間_その他
        '界床
        界床_該当なし = 200
        界床_等級 = 210
        '耐火時間
        界床_耐火時間_60分以上 = 220
        界床_耐火時間_45分以上
        界床_耐火時間_20分以上
        界床_耐火時間_その他
    End Enum
End Namespace
