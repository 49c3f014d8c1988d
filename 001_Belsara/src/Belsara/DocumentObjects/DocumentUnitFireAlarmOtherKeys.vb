' Codes numbered consecutively from 該当なし (1), so the 種類_ options take 3 to 6 and the 設置場所_ options
' take 7 and 8.
Namespace Belsara.DocumentObjects
    Public Enum DocumentUnitFireAlarmOtherKeys
        None = -1
        該当なし = 1
        等級
        種類_共同住宅用自動火災報知設備又は同等品
        種類_住宅用自動火災報知設備共同住宅用非常警報設備自動鳴動
        種類_住宅用自動火災報知設備共同住宅用非常警報設備
        種類_共同住宅用非常警報設備
        設置場所_当該階及び直下の階
        設置場所_その他
    End Enum
End Namespace
