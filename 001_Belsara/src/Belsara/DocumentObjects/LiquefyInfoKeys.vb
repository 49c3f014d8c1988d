' Liquefaction-information states numbered from 1 to 3, with None as -1.
Namespace Belsara.DocumentObjects
    Public Enum LiquefyInfoKeys
        None = -1
        情報あり = 1
        情報なし
        情報不明
    End Enum
End Namespace
