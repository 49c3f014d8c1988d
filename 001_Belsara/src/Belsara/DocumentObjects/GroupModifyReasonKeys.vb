' Modify reasons: only None is numbered (-1), so 入力ミス is 0.
Namespace Belsara.DocumentObjects
    Public Enum GroupModifyReasonKeys
        None = -1
        入力ミス
        設計変更
        その他
    End Enum
End Namespace
