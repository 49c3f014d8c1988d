' Two sections, 表紙 (1) and 別紙 (2); no member is 0, which is an unset variable's default.
Namespace Belsara.DocumentObjects
    Public Enum ModifySummaryKeys
        表紙 = 1
        別紙
    End Enum
End Namespace
