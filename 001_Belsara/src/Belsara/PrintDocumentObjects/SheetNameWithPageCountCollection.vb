' Maps sheet names to page counts, and its Add forwards to the dictionary's Add, so adding a name
' that is already present throws.
Namespace Belsara.PrintDocumentObjects
    Public Class SheetNameWithPageCountCollection
        Inherits Dictionary(Of String, Integer)

        Public Shadows Sub Add(sheetName As String, pageCount As Integer)
            MyBase.Add(sheetName, pageCount)
        End Sub
    End Class
End Namespace
