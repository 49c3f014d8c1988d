' Shows the active document's building numbers in a list so the user can reorder them, and stores
' the new order when OK is clicked. LoadData adds one item per building number and keeps the
' object in the item's Tag. The move buttons swap selected items with a neighbour. SaveData reads
' the Tags back in list order and passes them to SetOrder. SetControlEnabled runs after every
' selection change or move, so each button is enabled only when the selection can move that way.
Namespace ZALLALOR
Public Class DiagramBuildingNumberOrderDialog

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal root As Root)
        MyBase.New(root)

        InitializeComponent()

        InitializeForm()

        LoadData()

        ' The first row is selected before the buttons are updated, so they start in a state that
        ' matches that selection.
        If _itemListView.Items.Count <> 0 Then
            _itemListView.Items(0).Selected = True
        End If
        SetControlEnabled()

        root.SetHelpTopic(Me, HelpTopicIDs.住戸番号の設定)
    End Sub

    Protected Sub LoadData()
        _itemListView.Items.Clear()

        Dim item As ListViewItem
        For Each buildingNumber As DiagramBuildingNumber In Root.ActiveDocument.DiagramRoot.BuildingNumbers
            item = New ListViewItem(buildingNumber.Text)
            item.Tag = buildingNumber
            _itemListView.Items.Add(item)
        Next
    End Sub

    Protected Function SaveData() As Boolean
        Dim orders As List(Of DiagramBuildingNumber) = New List(Of DiagramBuildingNumber)()
        For Each item As ListViewItem In _itemListView.Items
            orders.Add(CType(item.Tag, DiagramBuildingNumber))
        Next
        Root.ActiveDocument.DiagramRoot.BuildingNumbers.SetOrder(orders)
    End Function

    Protected Sub SetControlEnabled()
        Dim selCount = _itemListView.SelectedIndices.Count
        ' SelectedIndices are in ascending order, so index 0 is the topmost selected row, and
        ' moving up is disabled once that row is at the top.
        _moveUpButton.Enabled = selCount <> 0 AndAlso _itemListView.SelectedIndices(0) <> 0
        _moveDownButton.Enabled = selCount <> 0 AndAlso _itemListView.SelectedIndices(selCount - 1) <> _itemListView.Items.Count - 1
    End Sub

    Private Sub _okButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _okButton.Click
        SaveData()
    End Sub

    Private Sub _moveUpButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _moveUpButton.Click
        _itemListView.BeginUpdate()
        ' Iterating upward carries the unselected row above a selected run past the whole run.
        ' With A, B, C and B, C selected, i=1 gives B A C and i=2 gives B C A. Selected items are
        ' never removed, so they stay selected.
        For i As Integer = 1 To _itemListView.Items.Count - 1
            If _itemListView.Items(i).Selected Then
                Dim item As ListViewItem = _itemListView.Items(i - 1)
                _itemListView.Items.RemoveAt(i - 1)
                _itemListView.Items.Insert(i, item)
            End If
        Next
        _itemListView.EndUpdate()
        SetControlEnabled()
    End Sub

    Private Sub _moveDownButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _moveDownButton.Click
        _itemListView.BeginUpdate()
        ' Iterating downward is the mirror case: the row below a selected run moves above the
        ' whole run.
        For i As Integer = _itemListView.Items.Count - 2 To 0 Step -1
            If _itemListView.Items(i).Selected Then
                Dim item As ListViewItem = _itemListView.Items(i + 1)
                _itemListView.Items.RemoveAt(i + 1)
                _itemListView.Items.Insert(i, item)
            End If
        Next
        _itemListView.EndUpdate()
        SetControlEnabled()
    End Sub

    Private Sub _itemListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _itemListView.SelectedIndexChanged
        SetControlEnabled()
    End Sub
End Class
End Namespace
