' Lets the user reorder a document's groups in a two-column list and, when OK is pressed, writes
' the new order back. Setting ActiveDocument fills the list through LoadGroups. The move buttons
' only rearrange list rows, and SortGroup applies the final row order, so Cancel leaves the
' document untouched. DocumentUnitRenewal and DocumentLongTermVariability keep each group as a
' numbered key range in DataDictionary, so their rows carry the load-time position and SortGroup
' rebuilds the dictionary. Any other document is treated as a GroupDocumentBase whose rows carry
' the Group object, and those groups are moved in place.
Option Explicit On
Option Strict On

Imports Belsara.DocumentObjects
Imports Belsara.BaseCollections
Imports ZALLALOR

Namespace Belsara.DialogObjects
Public Class GroupSortDialog
    Inherits DialogBase

#Region " 生成と破棄 "

    ''' <summary>
    ''' Designer constructor: it does none of the size, position or help-topic setup that the Root
    ''' overload performs.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    Public Sub New(ByVal rootObject As ZALLALOR.Root)

        MyBase.New(rootObject)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' Size and position come from AppConfig here and are saved back by the FormClosed handler,
        ' so the dialog reopens where it was left.
        Me.Size = Root.AppConfig.GetFormSize(Me)

        Root.AppConfig.SetFormPosInScreen(Me)

        rootObject.SetHelpTopic(Me, ZALLALOR.HelpTopicIDs.設計内容説明書_住戸)
    End Sub

#End Region

    '========================================================================================
    ' [機  能] 表示事項名
    ' [備  考] 
    '========================================================================================
    Public Property DisplayItemName() As String
        Get
            Return _displayItemNameLabel.Text
        End Get
        Set(ByVal Value As String)
            _displayItemNameLabel.Text = Value
        End Set
    End Property

    '========================================================================================
    ' [機  能] 対象ドキュメント
    ' [備  考] 
    '========================================================================================
    Private _activeDocument As SimpleDocumentBase = Nothing
    ''' <summary>
    ''' The list stays empty until this setter runs, because the setter is what calls LoadGroups; it
    ''' also overwrites DisplayItemName with the document's own value.
    ''' </summary>
    Public Property ActiveDocument() As SimpleDocumentBase
        Get
            Return _activeDocument
        End Get
        Set(ByVal Value As SimpleDocumentBase)
            _activeDocument = Value
            DisplayItemName = _activeDocument.DisplayItemName
            LoadGroups()
        End Set
    End Property

    '========================================================================================
    ' [機  能] Formのクローズ時に位置とサイズを保存する
    ' [引き数] e - FormClosedイベント
    ' [備  考] 
    '========================================================================================
    Private Sub GroupSortDialog_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Root.AppConfig.SetFormBounds(Me)
    End Sub

    ''' <summary>
    ''' Rebuilds every row from scratch, and the Tag type differs by branch: an Integer position for
    ''' the two key-range documents, a Group otherwise.
    ''' </summary>
    Private Sub LoadGroups()
        Me.SuspendLayout()
        With _groupListView.Items
            .Clear()

            If TypeOf _activeDocument Is DocumentUnitRenewal Then
                Dim renewalFile As DocumentUnitRenewal = DirectCast(_activeDocument, DocumentUnitRenewal)
                _groupListView.Columns(0).Text = "No"
                _messageLabel.Text = "※NoはOKボタンを押した後、上から順にふり直されます。"

                ' Rows come from the work page form of Root.ActiveDocument, not from
                ' _activeDocument. If that form is of another type the list stays empty, and
                ' SortGroup then returns without changing anything.
                If TypeOf (Root.ActiveDocument.ActiveWorkPage.WorkPageForm) Is UnitRenewal Then
                    Dim form As UnitRenewal = DirectCast(Root.ActiveDocument.ActiveWorkPage.WorkPageForm, UnitRenewal)
                    Dim group As Group
                    Dim item As ListViewItem
                    For Each group In form.InputGroups
                        item = _groupListView.Items.Add(group.Number.ToString)
                        item.SubItems.Add(New ListViewItem.ListViewSubItem(item, group.Summary))
                        ' Tag is the row's zero-based position at load time; SortGroup reads it as
                        ' the group's old number.
                        item.Tag = _groupListView.Items.Count - 1
                    Next
                End If
            ElseIf TypeOf _activeDocument Is DocumentLongTermVariability Then
                Dim renewalFile As DocumentLongTermVariability = DirectCast(_activeDocument, DocumentLongTermVariability)
                _groupListView.Columns(0).Text = "No"
                _messageLabel.Text = "※NoはOKボタンを押した後、上から順にふり直されます。"

                If TypeOf (Root.ActiveDocument.ActiveWorkPage.WorkPageForm) Is LongTermVariability Then
                    Dim form As LongTermVariability = DirectCast(Root.ActiveDocument.ActiveWorkPage.WorkPageForm, LongTermVariability)
                    Dim group As Group
                    Dim item As ListViewItem
                    For Each group In form.InputGroups
                        item = _groupListView.Items.Add(group.Number.ToString)
                        item.SubItems.Add(New ListViewItem.ListViewSubItem(item, group.Summary))
                        item.Tag = _groupListView.Items.Count - 1
                    Next
                End If
            Else
                ' Any document that is not one of the two types above must be a GroupDocumentBase,
                ' or DirectCast throws InvalidCastException.
                Dim groupDocument As GroupDocumentBase = DirectCast(_activeDocument, GroupDocumentBase)
                Dim group As Group
                Dim item As ListViewItem
                For Each group In groupDocument.Groups
                    item = .Add(group.Number.ToString)
                    item.SubItems.Add(New ListViewItem.ListViewSubItem(item, group.Summary))
                    ' Here the Group object itself is kept, so SortGroup can move it without
                    ' renumbering keys.
                    item.Tag = group
                Next
            End If
        End With

        ' A freshly filled list has no selection, so this disables both move buttons.
        RefreshButtonEnabled()

        Me.ResumeLayout(True)
    End Sub

    ''' <summary>
    ''' Only the first selected row counts. Up is enabled unless it is the top row, and down unless
    ''' it is the bottom row; for example, with 3 rows and index 2 selected, up is on and down is
    ''' off.
    ''' </summary>
    Private Sub RefreshButtonEnabled()
        If _groupListView.SelectedItems.Count = 0 Then
            _moveUpButton.Enabled = False
            _moveDownButton.Enabled = False
            Return
        End If

        If _groupListView.SelectedItems(0).Index > 0 Then
            _moveUpButton.Enabled = True
        Else
            _moveUpButton.Enabled = False
        End If

        If _groupListView.SelectedItems(0).Index < (_groupListView.Items.Count - 1) Then
            _moveDownButton.Enabled = True
        Else
            _moveDownButton.Enabled = False
        End If
    End Sub

    Private Sub OnMoveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    _moveUpButton.Click, _moveDownButton.Click

        If _groupListView.SelectedItems.Count = 0 Then Return

        ' One handler serves both buttons, and the sender decides the direction.
        Dim isMoveUp As Boolean = (sender Is _moveUpButton)

        With _groupListView
            Dim selectedItem As ListViewItem = .SelectedItems(0)

            If isMoveUp Then
                If selectedItem.Index > 0 Then
                    ' The target index is taken before Remove, because removal renumbers the rows
                    ' below.
                    Dim index As Integer = selectedItem.Index - 1
                    .Items.Remove(selectedItem)
                    .Items.Insert(index, selectedItem)
                End If
            Else
                If selectedItem.Index < .Items.Count Then
                    ' Remove shifts the following rows up by one, so inserting at index+1 lands
                    ' after the former next row; for example, A,B,C with A moved down becomes
                    ' B,A,C.
                    Dim index As Integer = selectedItem.Index + 1
                    .Items.Remove(selectedItem)
                    .Items.Insert(index, selectedItem)
                End If
            End If
        End With

        RefreshButtonEnabled()
    End Sub

    Private Sub _groupListView_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _groupListView.SelectedIndexChanged

        RefreshButtonEnabled()

    End Sub

    Private Sub _okButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _okButton.Click

        ' The result is set before SortGroup runs so the caller sees OK once the dialog closes.
        Me.DialogResult = DialogResult.OK

        SortGroup()

        Me.Close()

    End Sub

    Private Sub _cancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cancelButton.Click

        Me.DialogResult = DialogResult.Cancel

        Me.Close()

    End Sub

    ''' <summary>
    ''' Applies the list's top-to-bottom order to the document; it is reached only from the OK
    ''' button.
    ''' </summary>
    Private Sub SortGroup()
        ' With no rows loaded there is no order to apply, so the data is left as it is.
        If _groupListView.Items.Count = 0 Then Return

        If TypeOf _activeDocument Is DocumentUnitRenewal Then
            Dim renewalFile As DocumentUnitRenewal = DirectCast(_activeDocument, DocumentUnitRenewal)

            ' A snapshot is needed because DataDictionary is cleared and refilled while old values
            ' are still being read.
            Dim workDictionary As Dictionary(Of Integer, String) = New Dictionary(Of Integer, String)
            For Each item As KeyValuePair(Of Integer, String) In renewalFile.DataDictionary
                workDictionary.Add(item.Key, item.Value)
            Next

            renewalFile.DataDictionary.Clear()

            ' Keys 10 and 15 lie outside the group ranges and are restored first; both must exist
            ' in the snapshot, since the indexer throws KeyNotFoundException for a missing key.
            renewalFile.DataDictionary.Add(10, workDictionary(10))  '型式区分
            renewalFile.DataDictionary.Add(15, workDictionary(15))  '型式区分

            ' groupNumber is the new zero-based group number, assigned in row order.
            Dim groupNumber As Integer = 0
            For Each item As ListViewItem In _groupListView.Items
                Dim oldGroupNumber As Integer = CInt(item.Tag)
                Const GROUPKEY_LENGTH As Integer = 200
                ' Each old group's entries are searched in a 200-key window starting at that
                ' group's タイプ名 key; snapshot entries outside the kept keys and these windows are
                ' not copied back.
                Dim keyBase1 As Integer = CInt(renewalFile.GetDataKey(oldGroupNumber, DocumentUnitRenewalKeys.タイプ名, 0))
                For currentKey As Integer = keyBase1 To keyBase1 + GROUPKEY_LENGTH - 1
                    If workDictionary.ContainsKey(currentKey) Then
                        ' The column number is recovered by removing the old group's offset; for
                        ' example, old group 2 and key 520 give 520 - 400 - 100 = 20, which is
                        ' then stored under GetDataKey(newGroup, 20, 0).
                        Dim currentColumnNumber As Integer = currentKey - oldGroupNumber * GROUPKEY_LENGTH - 100
                        renewalFile.DataDictionary.Add(CInt(renewalFile.GetDataKey(groupNumber, CType(currentColumnNumber, DocumentUnitRenewalKeys), 0)), workDictionary(currentKey))
                    End If
                Next
                groupNumber += 1
            Next

        ElseIf TypeOf _activeDocument Is DocumentLongTermVariability Then
            Dim renewalFile As DocumentLongTermVariability = DirectCast(_activeDocument, DocumentLongTermVariability)

            Dim workDictionary As Dictionary(Of Integer, String) = New Dictionary(Of Integer, String)
            For Each item As KeyValuePair(Of Integer, String) In renewalFile.DataDictionary
                workDictionary.Add(item.Key, item.Value)
            Next

            renewalFile.DataDictionary.Clear()

            ' Keys 910 and 915 must be present; keys 100, 110 and 120 are optional and copied only
            ' when found.
            renewalFile.DataDictionary.Add(910, workDictionary(910))  '型式区分
            renewalFile.DataDictionary.Add(915, workDictionary(915))  '型式区分
            If workDictionary.ContainsKey(100) Then renewalFile.DataDictionary.Add(100, workDictionary(100))
            If workDictionary.ContainsKey(110) Then renewalFile.DataDictionary.Add(110, workDictionary(110))
            If workDictionary.ContainsKey(120) Then renewalFile.DataDictionary.Add(120, workDictionary(120))

            Dim groupNumber As Integer = 0
            For Each item As ListViewItem In _groupListView.Items
                Dim oldGroupNumber As Integer = CInt(item.Tag)
                Const GROUPKEY_LENGTH As Integer = 200
                Dim keyBase1 As Integer = CInt(renewalFile.GetDataKey(oldGroupNumber, DocumentLongTermVariabilityKeys.タイプ名, 0))
                For currentKey As Integer = keyBase1 To keyBase1 + GROUPKEY_LENGTH - 1
                    If workDictionary.ContainsKey(currentKey) Then
                        ' Same inversion as above with a base of 1000; for example, old group 1
                        ' and key 1230 give 1230 - 200 - 1000 = 30.
                        Dim currentColumnNumber As Integer = currentKey - oldGroupNumber * GROUPKEY_LENGTH - 1000
                        renewalFile.DataDictionary.Add(CInt(renewalFile.GetDataKey(groupNumber, CType(currentColumnNumber, DocumentLongTermVariabilityKeys), 0)), workDictionary(currentKey))
                    End If
                Next
                groupNumber += 1
            Next

        Else
            ' index counts only the rows already placed, so each group is asked to go before
            ' whatever currently sits at that position, filling the collection from the front in
            ' list order.
            Dim index As Integer = 0
            For Each item As ListViewItem In _groupListView.Items
                If TypeOf item.Tag Is Group Then
                    Dim group As Group = DirectCast(item.Tag, Group)
                    Dim groupDocument As GroupDocumentBase = DirectCast(_activeDocument, GroupDocumentBase)
                    groupDocument.Groups.MovePositionBefore(group, groupDocument.Groups.ItemAt(index).Key)
                    index += 1
                End If
            Next

        End If
    End Sub

End Class
End Namespace
