' Serializable item identified by an integer key and owned by a DiagramBuildingNumberCollection;
' it adds nothing beyond its generic base class.
Namespace ZALLALOR
<Serializable()>
Public Class DiagramBuildingNumber
    Inherits Belsara.DocumentObjects.DocumentDataCountKeyObjectItemBase(Of DiagramBuildingNumberCollection, DiagramBuildingNumber)


    Public Sub New(ByVal ownerCollection As DiagramBuildingNumberCollection, ByVal key As Integer)
        MyBase.New(ownerCollection, key)
    End Sub
End Class
End Namespace
