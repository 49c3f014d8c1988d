' Change item types numbered from 1 to 3.
Namespace Belsara.DocumentObjects
    Public Enum ModifiedContentsItemTypeKeys
        None = -1
        変更申告書 = 1
        申請者等変更届
        その他

        ''' <summary>
        ''' max shares 3 with その他, so it must be raised if a member is added.
        ''' </summary>
        max = 3             'リスト作成用の最大値
    End Enum
End Namespace
