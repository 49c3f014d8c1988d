Namespace ZALLALOR
Partial Class LongTermEarthquake
    Inherits ZALLALOR.LongTermWorkPageFormBase

End Class
End Namespace
