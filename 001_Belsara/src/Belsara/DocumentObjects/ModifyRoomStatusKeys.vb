''' <summary>
''' 変更申告住戸別明細書 
''' [住戸情報]表の状態に使用
''' </summary>
''' <remarks></remarks>
Namespace Belsara.DocumentObjects
    Public Enum ModifyRoomStatusKeys
        ''' <summary>
        ''' With None at -1, the unnumbered members run from 通常 (0) to 削除 (6).
        ''' </summary>
        None = -1
        通常
        住戸番号変更
        結合による削除
        結合による追加
        分割による削除
        分割による追加
        削除
    End Enum
End Namespace
