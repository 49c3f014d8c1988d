' GroupCollection holds a document's groups and tracks which one is active. Activating a member
' group raises ActiveGroupChanged unless ActiveGroupChangeEventCancel is set. GroupDocumentBase
' listens to this event to redirect its value reads and writes.
Imports Belsara.WinShare
Imports Belsara.Utilitys

Namespace Belsara.DocumentObjects

    Public Class GroupCollection
        Inherits DocumentDataCountKeyCollectionBase(Of GroupCollection, Group)

#Region "イベント"
        Public Event ActiveGroupChanged(ByVal sender As Object, ByVal e As EventArgs)
#End Region
#Region "変数"
        Private _activeGroup As Group = Nothing
        Private _activeGroupChangeEventCancel As Boolean = False
#End Region
#Region "プロパティ"
        ''' <summary>
        ''' When True, the active group still changes but no ActiveGroupChanged event is raised.
        ''' </summary>
        Public Property ActiveGroupChangeEventCancel As Boolean
            Get
                Return _activeGroupChangeEventCancel
            End Get
            Set(value As Boolean)
                _activeGroupChangeEventCancel = value
            End Set
        End Property

        Public Property ActiveGroup() As Group
            Get
                Return _activeGroup
            End Get
            Set(ByVal value As Group)
                ' Clearing to Nothing raises no event. A group that is not a member shows a
                ' warning and leaves the active group unchanged. Assigning the group that is
                ' already active raises the event again.
                If value Is Nothing Then
                    _activeGroup = Nothing
                ElseIf MyBase.Contains(value) Then
                    _activeGroup = value
                    If _activeGroupChangeEventCancel = False Then
                        RaiseEvent ActiveGroupChanged(Me, New EventArgs)
                    End If
                Else
                    MessageBox.Show("コレクションに存在しないグループをアクティブ化しようとしました。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End Set
        End Property
        Public Overrides Sub Clear()
            MyBase.Clear()
            For Each group In Me
                group.Clear()
            Next
            ' Resets the active group without raising ActiveGroupChanged.
            _activeGroup = Nothing
        End Sub
#End Region
#Region "コンストラクタ"
        Public Sub New(ByVal document As Document)
            MyBase.New(document)
        End Sub
#End Region
    End Class
End Namespace
