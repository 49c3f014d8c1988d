' A dialog for editing the list of light-environment room names kept in the shared common data
' file. The constructor restores the size and screen position, sets Cancel as the default result,
' reloads the common file from the configured folder, and fills the sheet with one row per room.
' OK rebuilds the room list from the sheet's nonblank trimmed cells and saves it. Cancel closes
' without touching the list. Every close path stores the window bounds.
Imports Belsara.SharedPropertys
Imports Belsara.CommonDataObjects
Imports Belsara.DialogObjects

Namespace ZALLALOR
Public Class RegistRoomNameDialog

    '---------------------------------------------------------------------------
    ' コンストラクタ
    '---------------------------------------------------------------------------
    Public Sub New(ByVal root As Root)
        MyBase.new(root)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' フォームの位置、サイズを復元
        Me.Size = Me.Root.AppConfig.GetFormSize(Me)
        Me.Root.AppConfig.SetFormPosInScreen(Me)

        ' Cancel is the default, so closing from the title bar also reports Cancel.
        Me.DialogResult = DialogResult.Cancel

        LoadRoomName()

        'ヘルプトピックの設定
        root.SetHelpTopic(Me, HelpTopicIDs.室名の登録)
    End Sub

    '---------------------------------------------------------------------------
    ' 部屋名ロード
    '---------------------------------------------------------------------------
    Private Sub LoadRoomName()
        '一覧の読み込み
        Dim fileName As String = Me.Root.AppConfig.CommonFilePath & "\" & CommonData.CommonFileName & CommonData.DefaultFileExtension
        ' Reloads from disk so the sheet shows the file's current contents rather than any earlier
        ' in-memory edits.
        Me.Root.CommonData.Open(fileName)

        With Me._roomSheet
            .Redraw = False

            Dim i As Integer = 0
            For Each lightEnvironmentRoom As LightEnvironmentRoom In Me.Root.CommonData.LightEnvironmentRooms
                i += 1
                ' Rows are not added here, so the sheet must already have at least as many rows as
                ' there are rooms. The room key goes in the row Tag.
                .Rows(i - 1).Tag = lightEnvironmentRoom.Key
                .Item(RoomSheetColumns.室名, i - 1).Text = lightEnvironmentRoom.Text
            Next

            .Redraw = True
        End With

    End Sub

    '---------------------------------------------------------------------------
    ' 部屋名セーブ
    '---------------------------------------------------------------------------
    Private Sub SaveRoomName()
        '一覧の読み込み
        With Me._roomSheet

            ' Clearing first means the saved list is exactly the sheet's nonblank rows in order.
            ' For example, rows "A", "", " B " give two rooms, "A" and "B".
            Me.Root.CommonData.LightEnvironmentRooms.Clear()
            For i As Integer = 1 To .Rows.Count
                ' Rows that hold only whitespace are skipped.
                If Trim(.Item(RoomSheetColumns.室名, i - 1).Text).Length > 0 Then
                    Dim lightEnvironmentRoom As LightEnvironmentRoom = Me.Root.CommonData.LightEnvironmentRooms.Add
                    lightEnvironmentRoom.Text = Trim(.Item(RoomSheetColumns.室名, i - 1).Text)
                End If
            Next
        End With

    End Sub



    '---------------------------------------------------------------------------
    ' OKボタン押下
    '---------------------------------------------------------------------------
    Private Sub _okButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _okButton.Click

        ' テーブルデータセット
        SaveRoomName()

        Me.Root.CommonData.Save()

        'OKボタン処理
        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    '---------------------------------------------------------------------------
    ' キャンセルボタン押下
    '---------------------------------------------------------------------------
    Private Sub _cancelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cancelButton.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ' ダイアログが閉じられた時の処理
    Private Sub RegistRoomNameDialog_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Runs after OK, Cancel or a title-bar close alike.
        Me.Root.AppConfig.SetFormBounds(Me)
    End Sub


#Region "インデックスシート項目"
    Private Enum RoomSheetColumns
        ''' <summary>
        ''' -1 marks the header row, and the room-name column is index 0.
        ''' </summary>
        Header = -1 'ヘッダ行
        室名 = 0
    End Enum
#End Region


End Class
End Namespace
