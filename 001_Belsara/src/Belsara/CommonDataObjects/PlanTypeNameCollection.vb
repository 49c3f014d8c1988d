' Collection of plan type names that starts with 26 index labels.
Imports Belsara.BaseCollections
Imports Belsara.CommonDataObjects.PlanTypeName
Imports Belsara.Utilitys.TextTools
Imports Belsara.Utilitys.TextTools.IndexLabelTypes

Namespace Belsara.CommonDataObjects
    <Serializable()> _
    Public Class PlanTypeNameCollection
        Inherits DataCountKeyCollectionBase(Of PlanTypeNameCollection, PlanTypeName)

        Public Sub New(ByVal document As CommonData)
            ' Indexes 0 through 25 give 26 labels in GetIndexLabel's ExcelAlphabet style.
            For i As Integer = 0 To 25
                Add(GetIndexLabel(i, IndexLabelTypes.ExcelAlphabet))
            Next
        End Sub

    End Class
End Namespace
