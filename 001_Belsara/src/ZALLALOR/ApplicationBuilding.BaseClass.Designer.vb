Namespace ZALLALOR
Partial Class ApplicationBuilding
    Inherits ZALLALOR.WorkPageFormBase

End Class
End Namespace
