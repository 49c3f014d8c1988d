Namespace ZALLALOR
Partial Public Class BuildingDeteriorationWooden
    Inherits BuildingWorkPageFormBase

End Class
End Namespace
