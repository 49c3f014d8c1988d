' Lets the user edit the shared list of non-unit room names kept in the common database file.
' LoadDatas opens that file and fills one sheet row per stored name, keeping the name object in
' the row's Tag. It also appends the caller's name in red as an extra row when that name is
' non-empty and not already listed. On OK, SaveDatas walks the rows in order, updates or creates
' names, renumbers them, removes names no longer present and saves the file.
Imports Belsara.DialogObjects
Imports Belsara.CommonDataObjects
Imports Belsara.ElTabelle
Imports GrapeCity.Win.ElTabelleSheet

Namespace ZALLALOR
Partial Public Class DiagramNonUnitRoomNameRegistDialog
    Inherits DialogBase

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Public Sub New(ByVal root As Root, ByVal addRoomName As String)
        MyBase.New(root)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        InitializeForm()
        LoadDatas(addRoomName)

        root.SetHelpTopic(Me, HelpTopicIDs.住戸以外のセルの設定)
    End Sub

    Public Sub LoadDatas(ByVal addRoomName As String)
        '共通データベースを読み込み
        Dim commonDataPath As String = Me.Root.AppConfig.CommonFilePath() + "\" + CommonData.CommonFileName + CommonData.DefaultFileExtension
        Me.Root.CommonData.Open(commonDataPath)

        With _sheet
            '行の高さを設定
            .Rows.SetAllRowsHeight(EditManager.BaseRowHeight)

            'セルにデータを作成
            Dim rowCount As Integer = 0
            Dim roomName As NonUnitRoomName
            Dim isExistedRoomName As Boolean = False

            For Each roomName In Me.Root.CommonData.NonUnitRoomNames
                .Rows(rowCount).Tag = roomName
                .Item(0, rowCount).Text = roomName.Text
                ' Not a <> b is a plain equality test, so a match means the caller's name needs no
                ' extra row.
                If Not .Item(0, rowCount).Text <> addRoomName Then
                    isExistedRoomName = True
                End If
                rowCount = rowCount + 1
            Next
            ' The extra row has no Tag, so SaveDatas creates a new name for it; for example, three
            ' stored names fill rows 0 to 2 and a new name goes in row 3, which becomes active.
            If Not isExistedRoomName And addRoomName.Length > 0 Then
                .Item(0, rowCount).Text = addRoomName
                .Item(0, rowCount).ForeColor = Color.Red
                .ActivePosition = New Position(0, rowCount)
            End If
        End With
    End Sub

    Public Sub SaveDatas()

        Dim targetSheet As GrapeCity.Win.ElTabelleSheet.Sheet = _sheet
        Dim roomNames As NonUnitRoomNameCollection = Me.Root.CommonData.NonUnitRoomNames
        Dim checkedItemCollection As New List(Of NonUnitRoomName)
        Dim rowCount As Integer
        With targetSheet
            Dim roomName As NonUnitRoomName
            For rowCount = 0 To .MaxRows - 1
                roomName = .Rows(rowCount).Tag
                Dim _value As String = targetSheet(0, rowCount).Text
                ' A nonzero length counts as True, so blank rows are skipped and a cleared cell
                ' drops that name in the removal loop below.
                If _value.Length Then
                    If roomName Is Nothing Then
                        roomName = roomNames.Add
                    End If
                    roomName.Text = _value
                    ' Indexes follow the order of non-blank rows, so rows "A", "", "B" give A
                    ' index 0 and B index 1.
                    roomName.SetIndex(checkedItemCollection.Count)
                    checkedItemCollection.Add(roomName)
                End If
            Next
        End With

        ' Runs backwards so that RemoveAt does not shift items the loop has yet to visit.
        For i As Integer = roomNames.Count - 1 To 0 Step -1
            If Not checkedItemCollection.Contains(roomNames.ItemAt(i)) Then
                roomNames.RemoveAt(i)
            End If
        Next

        Me.Root.CommonData.Save()

    End Sub

    Private Sub _okButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _okButton.Click
        SaveDatas()
    End Sub
End Class
End Namespace
