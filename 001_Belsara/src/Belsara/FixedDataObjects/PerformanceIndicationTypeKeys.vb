' Defines the fixed performance-indication list of four keyed floor and wall categories, each with
' a Note equal to its text. None has no entry here.
Imports Belsara.BaseCollections
Namespace Belsara.FixedDataObjects
#Region "性能表示用 Keys"
#If False Then
    Public Enum PerformanceIndicationTypeKeys
        None

        重量床
        軽量床
        界壁
        外壁開口部
    End Enum
#End If
#End Region
#Region "性能表示用 本体"
    <Serializable()> Public Class PerformanceIndicationTypes
        Inherits DataFixedKeyCollection(Of PerformanceIndicationTypes, PerformanceIndicationTypeKeys)
        Public Sub New()

            Dim o As DataFixedKeyObjectItem(Of PerformanceIndicationTypes, PerformanceIndicationTypeKeys) = Nothing
            ' Add returns the registered item, so Note is assigned right after each call.
            o = Add(PerformanceIndicationTypeKeys.重量床, "重量床")
            o.Note = "重量床"

            o = Add(PerformanceIndicationTypeKeys.軽量床, "軽量床")
            o.Note = "軽量床"

            o = Add(PerformanceIndicationTypeKeys.界壁, "界壁")
            o.Note = "界壁"

            o = Add(PerformanceIndicationTypeKeys.外壁開口部, "外壁開口部")
            o.Note = "外壁開口部"

        End Sub
    End Class
#End Region

End Namespace
