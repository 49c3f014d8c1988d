''' <summary>
''' 変更申告書　：　住戸情報の変更項目　変更範囲
''' </summary>
''' <remarks></remarks>
Namespace Belsara.DocumentObjects
    Public Enum ModifyRoomRangeKeys
        ''' <summary>
        ''' None has no explicit value, so it is 0, the default of an unset field. 全住戸 is 1.
        ''' </summary>
        None
        全住戸
        一部住戸
        変更無し
    End Enum
End Namespace
