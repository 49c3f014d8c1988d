' Keeps the document's modified-contents items in a collection bound to a Document and lets
' callers look one up by its type key.
Imports Belsara.BaseCollections
Imports Belsara.FixedDataObjects

Namespace Belsara.DocumentObjects
    Public Class ModifiedContentsItemCollection
        Inherits DocumentDataCountKeyCollectionBase(Of ModifiedContentsItemCollection, ModifiedContentsItem)

        Public Sub New(ByVal document As Document)
            MyBase.New(document)
        End Sub

        ''' <summary>
        ''' Scans in collection order and returns the first item whose Type equals findKey, or
        ''' Nothing when none matches or the collection is empty.
        ''' </summary>
        Public Function Find(ByVal findKey As ModifiedContentsItemTypeKeys) As ModifiedContentsItem
            Find = Nothing
            For Each t As ModifiedContentsItem In Me
                If (t.Type = findKey) Then
                    Find = t
                    Exit For
                End If
            Next
        End Function
    End Class
End Namespace
