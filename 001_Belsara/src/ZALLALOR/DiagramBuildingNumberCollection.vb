' Serializable collection of DiagramBuildingNumber items bound to a document, with SetOrder to
' rebuild its contents in a caller-given sequence.
Option Strict On
Namespace ZALLALOR
<Serializable()>
Public Class DiagramBuildingNumberCollection
    Inherits Belsara.DocumentObjects.DocumentDataCountKeyCollectionBase(Of DiagramBuildingNumberCollection, DiagramBuildingNumber)

    Public Sub New(ByVal document As Belsara.DocumentObjects.Document)
        MyBase.New(document)
    End Sub

    ''' <summary>
    ''' Clears the collection and re-adds each item in turn, so the final order is the enumeration
    ''' order of orderItems.
    ''' </summary>
    Public Sub SetOrder(ByVal orderItems As IEnumerable(Of DiagramBuildingNumber))

        Me.Clear()
        For Each item As DiagramBuildingNumber In orderItems
            Me.Add(item)
        Next


    End Sub
End Class
End Namespace
