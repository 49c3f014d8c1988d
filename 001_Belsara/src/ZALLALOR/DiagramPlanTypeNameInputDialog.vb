' Edits the plan type name of the given diagram rooms, with loading and saving done by
' DiagramCellPropertyDialog helpers. Loading also receives every room of the active document and
' the common plan type name list. While the user types, the text-change handler trims the name to
' a byte limit without leaving half of a double-byte character.
Imports System.Text
Imports Belsara.DialogObjects

Namespace ZALLALOR
Partial Public Class DiagramPlanTypeNameInputDialog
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

        root.SetHelpTopic(Me, HelpTopicIDs.設計タイプ名の設定)
    End Sub

    Private _rooms As IEnumerable(Of DiagramRoom) = Nothing

    Protected Sub LoadData(ByVal rooms As IEnumerable(Of DiagramRoom))
        DiagramCellPropertyDialog.LoadPlanTypeName(rooms, _planTypeNameComboBox, Me.Root.ActiveDocument.DiagramRoot.Rooms, Me.Root.CommonData.PlanTypeNames)
    End Sub

    Protected Sub SaveData(ByVal rooms As IEnumerable(Of DiagramRoom))
        DiagramCellPropertyDialog.SavePlanTypeName(rooms, _planTypeNameComboBox)
    End Sub

    Private Sub _okButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _okButton.Click
        SaveData(_rooms)
    End Sub

    Private Sub nameComboBox_TextChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _planTypeNameComboBox.TextChanged
        ' js is the byte limit for the name, as measured by ZALLALORConstants.LenB.
        Dim js As Integer = 17
        Dim str As String
        str = _planTypeNameComboBox.Text
        If ZALLALORConstants.LenB(str) > js Then
            Dim boundary As String = ZALLALORConstants.MidB(str, js, 2)
            ' If the Shift_JIS byte count of the piece at the limit differs from its character
            ' count, it holds a double-byte character, and the text is cut to js - 1 bytes instead
            ' of js.
            If Not Encoding.GetEncoding("Shift_JIS").GetByteCount(boundary) = Len(boundary) Then
                _planTypeNameComboBox.Text = ZALLALORConstants.MidB(str, 1, js - 1)
                _planTypeNameComboBox.SelectionStart = js - 1
            Else
                _planTypeNameComboBox.Text = ZALLALORConstants.MidB(str, 1, js)
                _planTypeNameComboBox.SelectionStart = js
            End If
            ' The caret is placed at the cut point with nothing selected, so typing continues from
            ' the end of the trimmed text.
            _planTypeNameComboBox.SelectionLength = 0
        End If
    End Sub
End Class
End Namespace
