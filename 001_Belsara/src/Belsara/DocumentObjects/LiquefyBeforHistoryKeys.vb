' Coded choices from 水田 (1) to その他 (4), with None as -1.
Namespace Belsara.DocumentObjects
    Public Enum LiquefyBeforHistoryKeys
        None = -1
        水田 = 1
        i
        海
        その他
    End Enum
End Namespace
