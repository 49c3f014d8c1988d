' GroupModifyReasonCollection holds a group's modification reasons and can stamp unassigned
' reasons with the document's latest revision key.
Namespace Belsara.DocumentObjects
    Public Class GroupModifyReasonCollection
        Inherits DocumentDataCountKeyCollectionBase(Of GroupModifyReasonCollection, GroupModifyReason)
#Region "メソッド"
        Public Sub RefreshUndefinedReasons()
            Dim targetRevisionHistoryKey As Integer = 0
            ' A missing last revision leaves the key at 0, and keys of 0 or less change nothing.
            ' With a last key of 4, reasons at -1 become 4 and reasons already at 2 stay at 2.
            If Document.RevisionHistories.Last IsNot Nothing Then targetRevisionHistoryKey = Document.RevisionHistories.Last.Key
            If targetRevisionHistoryKey > 0 Then
                For Each reason In Me
                    If reason.RevisionHistoryKey = GroupModifyReason.UndefinedRevisionHistoryKey Then reason.RevisionHistoryKey = targetRevisionHistoryKey
                Next
            End If
        End Sub
#End Region
#Region "コンストラクタ"
        Public Sub New(ByVal document As Document)
            MyBase.New(document)
        End Sub

#End Region
    End Class
End Namespace
