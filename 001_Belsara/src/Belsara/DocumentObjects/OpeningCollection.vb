Namespace Belsara.DocumentObjects

    ''' <summary>
    ''' Holds the document's openings; each lookup below scans the collection in order and stops at
    ''' the first match.
    ''' </summary>
    Public Class OpeningCollection
        Inherits DocumentDataCountKeyCollectionBase(Of OpeningCollection, Opening)

        Sub New(ByVal document As Document)
            MyBase.New(document)
        End Sub

        ''' <summary>
        ''' Uses case-sensitive equality, so a symbol that differs only in case gives False even
        ''' though FindSymbol would return it.
        ''' </summary>
        Function ContainsSpecSymbol(ByVal symbol As String) As Boolean
            For Each opening In Me
                If opening.SpecSymbol = symbol Then Return True
            Next
            Return False
        End Function

        ''' <summary>
        ''' Gives Nothing when no opening has that number, including when the collection is empty.
        ''' </summary>
        Function FindNumber(ByVal number As Integer) As Opening
            For Each opening In Me
                If opening.Number = number Then Return opening
            Next
            Return Nothing
        End Function

        Function FindSymbol(ByVal symbol As String) As Opening
            For Each opening In Me
                If opening.SpecSymbol = symbol Then Return opening
            Next
            ' Exact match first, then a lower-cased match. An exact match anywhere in the
            ' collection wins over a case-only match.
            For Each opening In Me
                ' ToLower follows the current culture, so what counts as a case-only match can
                ' vary with it.
                If opening.SpecSymbol.ToLower = symbol.ToLower Then Return opening
            Next
            Return Nothing
        End Function

    End Class

End Namespace
