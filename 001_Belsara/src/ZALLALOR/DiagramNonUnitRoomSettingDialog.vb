' Sets the given diagram rooms to the non-unit room type and gives them a name picked from a combo
' box, with loading and saving done by shared DiagramCellPropertyDialog helpers. The combo box is
' filled from the common non-unit room name list. The register button opens the name editor seeded
' with the current text, and changes are written to the rooms only when OK is pressed.
Imports Belsara.DialogObjects

Namespace ZALLALOR
Partial Public Class DiagramNonUnitRoomSettingDialog
    Inherits DialogBase

    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub

    Public Sub New(ByVal root As Root, ByVal rooms As IEnumerable(Of DiagramRoom))
        MyBase.New(root)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        InitializeForm()

        _rooms = rooms
        LoadData(_rooms)

        root.SetHelpTopic(Me, HelpTopicIDs.住戸以外のセルの設定)
    End Sub

    Private _rooms As IEnumerable(Of DiagramRoom) = Nothing

    Protected Sub LoadData(ByVal rooms As IEnumerable(Of DiagramRoom))
        DiagramCellPropertyDialog.LoadNonUnitRoomName(rooms, _nonUnitRoomNameComboBox, Me.Root.CommonData.NonUnitRoomNames)
    End Sub

    Protected Sub SaveData(ByVal rooms As IEnumerable(Of DiagramRoom))
        DiagramCellPropertyDialog.SaveRoomType(rooms, DiagramRoom.RoomTypes.住戸以外)
        DiagramCellPropertyDialog.SaveNonUnitRoomName(rooms, _nonUnitRoomNameComboBox)
    End Sub

    Private Sub _okButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _okButton.Click
        SaveData(_rooms)
    End Sub


    Private Sub _callNameRegistButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _callNameRegistButton.Click
        Dim dialog As New DiagramNonUnitRoomNameRegistDialog(Me.Root, _nonUnitRoomNameComboBox.Text)
        dialog.ShowDialog()
        ' The editor may have changed and saved the common name list, so the combo box is refilled
        ' before the editor is disposed.
        LoadData(_rooms)
        dialog.Dispose()
    End Sub

End Class
End Namespace
