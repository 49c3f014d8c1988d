Namespace ZALLALOR
Partial Class LongTermEcoPrimaryEnergy
    Inherits LongTermWorkPageFormBase

    Private WithEvents _blockStd1Panel1 As System.Windows.Forms.Panel
End Class
End Namespace
