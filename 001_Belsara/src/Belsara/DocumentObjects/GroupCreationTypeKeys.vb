' Group creation types, explicitly numbered from 1 to 4, with None as -1.
Namespace Belsara.DocumentObjects
    Public Enum GroupCreationTypeKeys
        None = -1
        新規設計 = 1
        変更設計 = 2
        建設評価 = 3
        変更建設 = 4
    End Enum
End Namespace
