' Dialog for editing the unit number and building-number settings of a group of diagram rooms
' together. The constructor copies the rooms' current values into the controls, and the OK click
' writes the controls back to the same rooms. Both steps go through shared load and save helpers
' on DiagramCellPropertyDialog.
Imports Belsara.Utilitys
Imports Belsara.DialogObjects

Namespace ZALLALOR
Public Class DiagramUnitNumberInputDialog
    Inherits DialogBase

    Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' 自動表示時に使ってください(サブクラス推奨)
    ''' </summary>
    Sub New(ByVal root As Root, ByVal rooms As IEnumerable(Of DiagramRoom))
        MyBase.New(root)
        InitializeComponent()
        InitializeForm()
        ' The rooms are kept so that the OK handler saves to exactly the rooms that were loaded.
        _rooms = rooms
        LoadData(_rooms)
        ' Runs after loading so the combo box's enabled state matches the check state that was
        ' just loaded.
        SetControlEnables()
    End Sub

    Protected Sub LoadData(ByVal rooms As IEnumerable(Of DiagramRoom))
        DiagramCellPropertyDialog.LoadUnitNumber(rooms, _unitNumberTextBox)
        DiagramCellPropertyDialog.LoadIsBuildingNumber(rooms, _isBuildingNumberCheckBox)
        DiagramCellPropertyDialog.LoadBuildingNumber(rooms, _buildingNumberComboBox, Document.DiagramRoot.BuildingNumbers)
    End Sub

    Protected Sub SaveData(ByVal rooms As IEnumerable(Of DiagramRoom))
        DiagramCellPropertyDialog.SaveUnitNumber(rooms, _unitNumberTextBox)
        DiagramCellPropertyDialog.SaveIsBuildingNumber(rooms, _isBuildingNumberCheckBox)
        ' The same BuildingNumbers list is passed here as on load, so the combo box entries map to
        ' one list.
        DiagramCellPropertyDialog.SaveBuildingNumber(rooms, _buildingNumberComboBox, Document.DiagramRoot.BuildingNumbers)
    End Sub

    Private _rooms As IEnumerable(Of DiagramRoom) = Nothing

    Private Sub _okButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _okButton.Click
        SaveData(_rooms)
    End Sub

    Private Sub _isBuildingNumberCheckBox_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _isBuildingNumberCheckBox.CheckStateChanged
        SetControlEnables()
    End Sub

    Protected Sub SetControlEnables()
        ' Indeterminate enables the combo box as well; only Unchecked disables it.
        _buildingNumberComboBox.Enabled = (_isBuildingNumberCheckBox.CheckState <> CheckState.Unchecked)
    End Sub

End Class
End Namespace
