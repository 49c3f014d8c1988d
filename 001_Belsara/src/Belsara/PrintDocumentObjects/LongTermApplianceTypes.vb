' Marks whether long-term-use data is shown; None is 0 here, so No1 is 1 and No4 is 2.
Namespace Belsara.PrintDocumentObjects
    ''' <summary>
    ''' 長期使用構造等のデータの標記の有無（概要書）
    ''' </summary>
    Public Enum LongTermApplianceTypes
        None = 0
        ''' <summary>No1</summary>
        No1
        ''' <summary>No4</summary>
        No4
    End Enum
End Namespace
