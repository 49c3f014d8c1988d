' Lets the user list the dwelling units whose design is being changed and, in 変更 mode, enter an
' issue number for each one in a three-column sheet. The constructor fits the sheet to the
' document's project mode, resolves the organizer number and fills rows from the document's
' ModifyRooms through LoadData; the Load handler then sets the final row count. Edits to the
' issue-number column go through _entrySheet_ValueChanging and _entrySheet_ValueChanged, and both
' act only in 変更 mode. The OK button checks every row against the backup floor plan and only then
' calls SaveData, which writes new ModifyRooms and issue numbers back into the document.
Imports Belsara.DocumentObjects

Namespace Belsara.DialogObjects
Public Class IssueNumberDialog
    Inherits DialogBase

    ''' <summary>
    ''' The members map to column indices 0, 1 and 2 for Item(column, row); _addRoomButton_Click
    ''' uses the literals 0 and 1 for the same columns.
    ''' </summary>
    Private Enum IssueNumberFields
        住戸番号
        評価書交付番号
        下５桁
    End Enum

    Public Sub New(ByVal appRoot As ZALLALOR.Root)
        MyBase.New(appRoot)

        ' この呼び出しはデザイナで必要です。
        InitializeComponent()

        Me.Size = Root.AppConfig.GetFormSize(Me)
        Root.AppConfig.SetFormPosInScreen(Me)

        ' In 建設 and 変更建設 modes MaxColumns = 1 leaves only the room number column, so no issue
        ' numbers are entered.
        If appRoot.ActiveDocument.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.建設 Or appRoot.ActiveDocument.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.変更建設 Then
            _HIssueNumber.Text = "設計内容を変更する住戸の住戸番号を入力します。"
            _entrySheet.MaxColumns = 1
        End If

        ' A range category of 1 hides the add button, so the user cannot append rows to the loaded
        ' ones.
        If appRoot.ActiveDocument.ApplicationChangeOutline.GetIntValue(Belsara.DocumentObjects.DocumentApplicationChangeOutlineKeys.住戸範囲区分) = 1 Then
            _addRoomButton.Visible = False
        End If

        ' The document's organizer number wins, and the application setting is used only when the
        ' document's is empty; _entrySheet_ValueChanging compares entered values against this
        ' field.
        _organizerNumber = appRoot.ActiveDocument.Properties.EvaluationOrganizationNumber
        If _organizerNumber.Length = 0 Then
            _organizerNumber = appRoot.AppConfig.EvaluationOrganizationNumber
        End If

        ' 文書の交付番号は入力の検査を通さずに読み込む
        RemoveHandler _entrySheet.ValueChanging, AddressOf _entrySheet_ValueChanging
        LoadData()
        AddHandler _entrySheet.ValueChanging, AddressOf _entrySheet_ValueChanging

        appRoot.SetHelpTopic(Me, ZALLALOR.HelpTopicIDs.住戸番号_交付番号の入力)

        _entrySheet.SelectableArea = Nothing
    End Sub

    Protected _quantity As Integer
    ''' <summary>
    ''' Rows below Quantity stand for existing ModifyRooms. SaveData reads them back through
    ''' Rows(r).Tag, and untagged rows are new entries. A Quantity of zero leaves MaxRows
    ''' unchanged.
    ''' </summary>
    Public Property Quantity() As Integer
        Get
            Return _quantity
        End Get
        Set(ByVal value As Integer)
            _quantity = value
            If _quantity > 0 Then
                _entrySheet.MaxRows = _quantity
            End If
        End Set
    End Property

    Private Sub LoadData()
        With _entrySheet
            Dim saveRedraw As Boolean = .Redraw
            .Redraw = False

            Me.Quantity = Root.ActiveDocument.ModifyRooms.Quantity

            Dim r As Integer = 0
            ' Rows are filled in collection order, and r advances only for entries that are
            ' loaded, so skipped entries leave no gap between filled rows.
            For Each modifyRoom As Belsara.DocumentObjects.ModifyRoom In Root.ActiveDocument.ModifyRooms
                Dim load As Boolean = False
                Select Case modifyRoom.Status
                    Case DocumentObjects.ModifyRoomStatusKeys.通常, DocumentObjects.ModifyRoomStatusKeys.住戸番号変更, _
                        DocumentObjects.ModifyRoomStatusKeys.結合による削除, DocumentObjects.ModifyRoomStatusKeys.分割による削除, DocumentObjects.ModifyRoomStatusKeys.削除
                        load = True
                End Select

                ' Only entries with a PreviousRoom and one of the five listed statuses get a row,
                ' although Quantity above counts every entry.
                If Not modifyRoom.PreviousRoom Is Nothing Then
                    If load Then
                        ' The Tag is what lets SaveData update this ModifyRoom in place instead of
                        ' adding a new one.
                        .Rows(r).Tag = modifyRoom
                        If Not modifyRoom.PreviousRoom Is Nothing Then
                            .Item(IssueNumberFields.住戸番号, r).Text = modifyRoom.PreviousRoom.Text
                        ElseIf Not modifyRoom.CurrentRoom Is Nothing Then
                            .Item(IssueNumberFields.住戸番号, r).Text = modifyRoom.CurrentRoom.Text
                        End If

                        ' Issue numbers are shown only in 変更 mode, while both branches clear the
                        ' Locked flag on the room-number cell of the row.
                        If Root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                            .Item(IssueNumberFields.評価書交付番号, r).Text = modifyRoom.DeliveryNumber_High
                            .Item(IssueNumberFields.下５桁, r).Text = modifyRoom.DeliveryNumber_Low
                            .SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(0, r, 0, r), GrapeCity.Win.ElTabelleSheet.CellInfo.Locked, False)
                        Else
                            .SetCellInfo(New GrapeCity.Win.ElTabelleSheet.Range(0, r, 0, r), GrapeCity.Win.ElTabelleSheet.CellInfo.Locked, False)
                        End If
                        r += 1
                    End If
                End If
            Next modifyRoom

            .Redraw = saveRedraw
        End With
    End Sub
    ''' <summary>
    ''' Rows without a Tag become new ModifyRooms with status 通常, and their PreviousRoom comes
    ''' from the backup floor plan. Tagged rows only get their issue numbers updated, and
    ''' only in 変更 mode.
    ''' </summary>
    Private Sub SaveData()
        With _entrySheet
            ' SaveData expects _okButton_Click to have checked every row already, so each nonblank
            ' room text here has a match in the backup plan.
            For r As Integer = 0 To .MaxRows - 1
                If .Rows(r).Tag Is Nothing Then
                    Dim modifyRoom As Belsara.DocumentObjects.ModifyRoom
                    Dim previousRoom As ZALLALOR.DiagramRoom
                    Dim roomText As String = .Item(IssueNumberFields.住戸番号, r).Text
                    If roomText.Length > 0 Then
                        previousRoom = Nothing
                        ' The first backup room whose building-number-included unit number equals
                        ' the text is used; if none matches, the row is skipped without a message.
                        For Each sr As ZALLALOR.DiagramRoom In Root.ActiveDocument.BackupDiagramRoot.Rooms.ToValidUnitsEx
                            If sr.BuildingNumberIncludedUnitNumber = roomText Then
                                previousRoom = sr
                                Exit For
                            End If
                        Next sr
                        If Not previousRoom Is Nothing Then
                            modifyRoom = Root.ActiveDocument.ModifyRooms.Add
                            modifyRoom.Status = DocumentObjects.ModifyRoomStatusKeys.通常
                            modifyRoom.PreviousRoom = previousRoom
                            ' CurrentRoom is set only when the current floor plan still holds a
                            ' room with the same key.
                            If Root.ActiveDocument.DiagramRoot.Rooms.Contains(previousRoom.Key) Then
                                modifyRoom.CurrentRoom = Root.ActiveDocument.DiagramRoot.Rooms.Item(previousRoom.Key)
                            End If
                            If Root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                                modifyRoom.DeliveryNumber_High = .Item(IssueNumberFields.評価書交付番号, r).Text
                                modifyRoom.DeliveryNumber_Low = .Item(IssueNumberFields.下５桁, r).Text
                            End If
                        End If
                    End If
                Else
                    ' Outside 変更 mode tagged rows are left as they were.
                    If Root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                        Dim modifyRoom As DocumentObjects.ModifyRoom = .Rows(r).Tag
                        modifyRoom.DeliveryNumber_High = .Item(IssueNumberFields.評価書交付番号, r).Text
                        modifyRoom.DeliveryNumber_Low = .Item(IssueNumberFields.下５桁, r).Text
                    End If
                End If
            Next r
        End With
        ' The count written is that of the whole collection after any additions, including entries
        ' LoadData did not show.
        Root.ActiveDocument.ApplicationChangeOutline.SetValue(Belsara.DocumentObjects.DocumentApplicationChangeOutlineKeys.変更住戸数, Root.ActiveDocument.ModifyRooms.Quantity.ToString)
    End Sub

    Private _organizerNumber As String = ""

    ''' <summary>
    ''' Run at Load: sets the row count to Quantity, the rows LoadData filled. With Quantity 0 no
    ''' rows remain, and _addRoomButton_Click then creates the first one.
    ''' </summary>
    Private Sub issueNumberCreation()
        With _entrySheet
            .MaxRows = Quantity
            Dim baseNumber As String = ""
        End With
    End Sub

    ''' <summary>
    ''' Load fires after the constructor, so LoadData has already filled the rows when
    ''' issueNumberCreation sets MaxRows.
    ''' </summary>
    Private Sub IssueNumberDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        issueNumberCreation()
    End Sub

    ''' <summary>
    ''' Saving the bounds here is what lets GetFormSize and SetFormPosInScreen in the constructor
    ''' restore the size and position next time.
    ''' </summary>
    Private Sub IssueNumberDialog_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Root.AppConfig.SetFormBounds(Me)
    End Sub

    Private Sub _entrySheet_ValueChanging(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.ValueChangingEventArgs) Handles _entrySheet.ValueChanging
        If Root.ActiveDocument.Properties.ProjectFileMode <> Belsara.DocumentObjects.ProjectFileModeKeys.変更 Then
            Return
        End If

        ' Only column 1, the 評価書交付番号 column, is checked; a Nothing value there is refused.
        If e.Position.Column = 1 Then
            Dim rowIndex As Integer = e.Position.Row
            With _entrySheet
                Dim strValue As String = ""
                If e.Value Is Nothing Then e.Cancel = True : Return
                strValue = e.Value.ToString
                Dim maxLen As Integer
                ' Row 0 holds the 11-character base number and every other row needs 11 + 4 = 15
                ' characters, so a 12-character value in row 0 or an 11-character value in row 3
                ' is cancelled.
                If rowIndex = 0 Then
                    maxLen = 11 ' 基準値は設計住宅性能評価書交付の11桁に固定
                Else
                    maxLen = 11 + 4
                End If
                If strValue.Length <> maxLen Then e.Cancel = True : Return
                ' The length check above guarantees at least three characters for Substring; the
                ' prefix must be numeric and equal to _organizerNumber, so a value can pass only
                ' when _organizerNumber is exactly three characters long.
                Dim topStr As String = strValue.Substring(0, 3)
                If Not IsNumeric(topStr) Then
                    e.Cancel = True : Return
                End If
                If topStr <> _organizerNumber Then
                    e.Cancel = True : Return
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' A numeric row-0 base number of the wrong length is replaced with the organizer number plus a
    ''' fixed suffix.
    ''' </summary>
    Private Sub _entrySheet_ValueChanged(ByVal sender As System.Object, ByVal e As GrapeCity.Win.ElTabelleSheet.ValueChangedEventArgs) Handles _entrySheet.ValueChanged
        If Root.ActiveDocument.Properties.ProjectFileMode <> Belsara.DocumentObjects.ProjectFileModeKeys.変更 Then
            Return
        End If
        With CType(sender, GrapeCity.Win.ElTabelleSheet.Sheet)
            Dim baseStr As String = .Item(IssueNumberFields.評価書交付番号, 0).Text.Trim
            Select Case e.Position.Column
                Case IssueNumberFields.評価書交付番号
                    If e.Position.Row = 0 Then
                        ' A non-numeric value, or a numeric one of exactly 11 characters, is left
                        ' as typed.
                        If IsNumeric(_entrySheet(IssueNumberFields.評価書交付番号, 0).Value) Then
                            If _entrySheet(IssueNumberFields.評価書交付番号, 0).Value.ToString.Length <> 11 Then
                                _entrySheet(IssueNumberFields.評価書交付番号, 0).Value = _organizerNumber & "00000012"
                                Return
                            End If
                        End If
                    End If
            End Select
        End With
    End Sub

    Private Sub _okButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _okButton.Click
        ' The dictionary maps room text to its backup room and serves only to catch two rows that
        ' name the same unit.
        Dim hDic As New Dictionary(Of String, ZALLALOR.DiagramRoom)
        With _entrySheet
            For r As Integer = 0 To .MaxRows - 1
                Dim roomText As String = .Item(IssueNumberFields.住戸番号, r).Text.Trim
                Dim chechRoom As Boolean = False

                ' A blank room cell in any row stops the save, so every row, including a newly
                ' added one, must be filled before OK succeeds.
                If roomText.Length = 0 Then
                    MessageBox.Show("変更対象の住戸を全て入力してください。", Application.ProductName, _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' The duplicate check is reached only after the text matches a backup room; text
                ' with no match falls through to the message below.
                For Each sr As ZALLALOR.DiagramRoom In Root.ActiveDocument.BackupDiagramRoot.Rooms.ToValidUnitsEx
                    If sr.BuildingNumberIncludedUnitNumber = roomText Then
                        If hDic.ContainsKey(roomText) Then
                            MessageBox.Show(roomText & ControlChars.CrLf & "住戸番号が重複しています。", Application.ProductName, _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                        hDic.Add(roomText, sr)
                        chechRoom = True
                        Exit For
                    End If
                Next
                If chechRoom = False Then
                    If chechRoom = False Then
                        MessageBox.Show(roomText & ControlChars.CrLf & "住戸構成図に存在しない住戸番号です。", Application.ProductName, _
                     MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                End If
            Next r
            ' Only the last-five-digits column is required here; the issue-number column relies on
            ' the checks made while editing.
            If Root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                For y As Integer = 0 To .MaxRows - 1
                    If .Item(IssueNumberFields.下５桁, y).Text.Trim = "" Then
                        MessageBox.Show("交付番号を入力してください。", Application.ProductName, _
                         MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                Next
            End If
            ' SaveData runs only after every check has passed, so a rejected sheet leaves the
            ' document unchanged.
            SaveData()
        End With
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub _cancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cancelButton.Click
        ' Nothing is written to the document on cancel, because only the OK path calls SaveData.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Public Sub _addRoomButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _addRoomButton.Click
        With _entrySheet
            Dim saveRedraw As Boolean = .Redraw
            .Redraw = saveRedraw

            ' With no rows, MaxRows becomes 1 and r becomes 0; that new row is empty, so no second
            ' row is added on this click.
            Dim r As Integer = .MaxRows - 1
            If r < 0 Then .MaxRows += 1 : r += 1
            ' A row is appended only when the last row already has a room number, so repeated
            ' clicks do not stack up empty rows.
            If .Item(0, r).Text.Length > 0 Then
                .MaxRows += 1
                If Root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更 AndAlso _
                        .Item(1, r + 1).Text.Length = 0 Then
                    ' The handler is detached because the copied row-0 value has 11 characters and
                    ' _entrySheet_ValueChanging would refuse it in any row other than 0, where 15
                    ' are required.
                    RemoveHandler _entrySheet.ValueChanging, AddressOf _entrySheet_ValueChanging
                    .Item(1, r + 1).Text = .Item(1, 0).Text
                    AddHandler _entrySheet.ValueChanging, AddressOf _entrySheet_ValueChanging
                End If
                ' Focus moves to the room-number cell of the new row so the user can type into it
                ' at once.
                .ActivePosition = New GrapeCity.Win.ElTabelleSheet.Position(0, .MaxRows - 1)
            End If

            .Redraw = saveRedraw
        End With
    End Sub

End Class
End Namespace
