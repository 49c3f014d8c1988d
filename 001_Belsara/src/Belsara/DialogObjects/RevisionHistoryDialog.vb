' Shows the active document's RevisionHistories in a sheet and lets the user delete checked
' entries. LoadHistory rebuilds every row from the collection and stores each RevisionHistory in
' its row Tag, which the delete, cell-entry and enable-state handlers read back. A deletion
' removes entries from the document collection and then reloads the whole sheet.
' RefreshEnableState enables the Remove button only while some チェック cell holds 1, and runs after
' loads, deletions and edits in the チェック column.
Imports ZALLALOR
Imports Belsara.DocumentObjects
Imports GrapeCity.Win.ElTabelleSheet

Namespace Belsara.DialogObjects
Public Class RevisionHistoryDialog
    Inherits DialogBase

    Private _currentRow As Integer = -1

    ' 初期化
    Sub New(ByVal rootObject As Root)
        MyBase.New(rootObject)

        ' デザイナーのサポートに必要なメソッドと呼び出します。
        InitializeComponent()

        InitializeForm()

        ' The size comes from AppConfig, which FormClosed updates through SetFormBounds.
        Me.Size = Root.AppConfig.GetFormSize(Me)
        Root.AppConfig.SetFormPosInScreen(Me)

        Me.RefreshEnableState()

        '「日付」列は非表示とする
        With Me._mainSheet
            ' The widths of 日付 and チェック are added to 内容 before both are set to 0, so the total
            ' width is unchanged; for example, widths 20, 80 and 200 give 内容 a width of 300.
            .Columns(ColumnKeys.内容).Width += .Columns(ColumnKeys.日付).Width _
                + .Columns(ColumnKeys.チェック).Width
            .Columns(ColumnKeys.日付).Width = 0
            .Columns(ColumnKeys.チェック).Width = 0
        End With

        rootObject.SetHelpTopic(Me, HelpTopicIDs.修正履歴)
    End Sub

    ' フォームを閉じる前
    Private Sub RevisionHistoryDialog_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' ユーザー設定を保存
        Root.AppConfig.SetFormBounds(Me)
    End Sub

    ''' <summary>
    ''' Values are the sheet column indexes: チェック 0, 日付 1, 内容 2, 提出用コード 3; max is set explicitly to
    ''' 2.
    ''' </summary>
    Private Enum ColumnKeys
        None = -1
        チェック = 0
        日付
        内容
        提出用コード
        max = 2
    End Enum

    Private Sub RevisionHistoryDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' History rows are filled on Load, not in the constructor.
        LoadHistory()
        Me.RefreshEnableState()
    End Sub

    Private Sub LoadHistory()
        With Me._mainSheet
            .Redraw = False
            ' Setting MaxRows to 0 drops the previous rows, so a reload after a deletion starts
            ' from an empty sheet and adds one row per history.
            .MaxRows = 0
            Dim rowIndex As Integer = 0
            For Each history As RevisionHistory In Me.Root.ActiveDocument.RevisionHistories
                If rowIndex > .Rows.Count - 1 Then
                    .MaxRows += 1
                End If

                ' Colour and borders cover only 日付 through 内容.
                Dim pos As New Range(ColumnKeys.日付, rowIndex, ColumnKeys.内容, rowIndex)
                Dim bgColor As Color = Color.White
                Select Case history.Type
                    Case RevisionHistoryTypeKeys.提出用コード更新
                        bgColor = ZALLALORConstants.RevisionHistoryBackColor_Applicant
                    Case Else
                        bgColor = ZALLALORConstants.RevisionHistoryBackColor_FENLANIX
                End Select
                .SetCellInfo(pos, CellInfo.BackColor, bgColor)
                .SetBorder(pos, New BorderLine(Color.LightGray, BorderLineStyle.Thin), _
                    Borders.Around Or Borders.RightInside Or Borders.BottomInside)

                .Rows(rowIndex).Tag = history
                ' Every reload clears all check marks.
                .Item(ColumnKeys.チェック, rowIndex).Value = 0
                .Item(ColumnKeys.日付, rowIndex).Value = history.DateProperty
                .Item(ColumnKeys.内容, rowIndex).Text = history.Text
                .Item(ColumnKeys.提出用コード, rowIndex).Text = history.PrintCompareID

                rowIndex += 1
            Next

            ' Activates the last row, which holds the last entry of the collection.
            If .MaxRows > 0 And rowIndex > 0 Then
                If rowIndex - 1 <= .MaxRows - 1 Then
                    .ActivePosition = New Position(ColumnKeys.日付, rowIndex - 1)
                End If
            End If

            Dim checkCompleteExists As Boolean = False
            ' The scan runs bottom-up, so only the lowest チェック完了 row keeps an enabled checkbox.
            ' For example, with チェック完了 rows at 1, 4 and 6, row 6 is enabled and rows 1 and 4 are
            ' disabled.
            For rowIndex = .MaxRows - 1 To 0 Step -1
                Dim history As RevisionHistory = CType(.Rows(rowIndex).Tag, RevisionHistory)

                Select Case history.Type
                    Case RevisionHistoryTypeKeys.提出用コード更新
                        Continue For
                    Case RevisionHistoryTypeKeys.チェック完了
                        ' 最後のチェック完了操作の履歴のみ削除可能とする
                        If Not checkCompleteExists Then
                            checkCompleteExists = True
                            .Item(ColumnKeys.チェック, rowIndex).Enabled = True
                        Else
                            .Item(ColumnKeys.チェック, rowIndex).Enabled = False
                        End If
                    ' Rows of other types keep whatever Enabled state they already had.
                    Case Else
                        Continue For
                End Select
            Next

            .Redraw = True
        End With

        ' Called directly so that the modified-item list matches the active row after a reload.
        Me._mainSheet_EnteredCell(Me._mainSheet, New System.EventArgs)
    End Sub

    Private Sub _closeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _closeButton.Click
        Me.Close()
    End Sub

    Private Sub _removeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _removeButton.Click
        ' チェックされた項目があるか調べる
        Dim checked As Boolean = False
        ' This check only decides whether to warn the user. Deletion happens in the loop below.
        For rowIndex As Integer = 0 To Me._mainSheet.Rows.Count - 1
            If Me._mainSheet.Item(ColumnKeys.チェック, rowIndex).Value IsNot Nothing _
                AndAlso CInt(Me._mainSheet.Item(ColumnKeys.チェック, rowIndex).Value) = 1 Then
                checked = True
                Exit For
            End If
        Next

        If Not checked Then
            MessageBox.Show("削除する履歴をチェックしてください。", Application.ProductName, _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show("チェックした履歴を削除します。" & ControlChars.CrLf & _
                "よろしいですか?", Application.ProductName, _
                MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) _
                    <> DialogResult.Yes Then
            Exit Sub
        End If

        Dim removeOK As Boolean = False
        ' Each pass handles the first checked row, removes its history and restarts. The loop
        ' stops after a pass that finds no checked row.
        Do
            removeOK = False
            For rowIndex As Integer = 0 To Me._mainSheet.Rows.Count - 1
                ' CInt turns an empty cell value (Nothing) into 0, so empty cells count as
                ' unchecked.
                If CInt(Me._mainSheet.Item(ColumnKeys.チェック, rowIndex).Value) = 1 Then
                    ' The row is not reloaded during the loop, so clearing its mark stops later
                    ' passes from processing it again.
                    Me._mainSheet.Item(ColumnKeys.チェック, rowIndex).Value = 0

                    Dim history As RevisionHistory = _
                        CType(Me._mainSheet.Rows(rowIndex).Tag, RevisionHistory)
                    If history.Type = RevisionHistoryTypeKeys.チェック完了 Then
                        ' Removing a チェック完了 entry also lowers the document's check count.
                        Root.ActiveDocument.Properties.DecrementCheckCount()
                    End If

                    Root.ActiveDocument.RevisionHistories.Remove(history)

                    removeOK = True
                    Exit For
                End If
            Next
        Loop While removeOK

        ' The sheet is rebuilt from the shrunken collection, which also re-applies the rule that
        ' enables only the last チェック完了 checkbox.
        LoadHistory()
        Me.RefreshEnableState()
    End Sub

    Private Sub _showSelfEvaluationTableButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _showSelfEvaluationTableButton.Click
        Using dialog As New ConfirmSelfEvaluationDialog(Root)
            dialog.ShowDialog(Me)
        End Using
    End Sub

    Private Sub _mainSheet_CellNotify(ByVal sender As System.Object, ByVal e As GrapeCity.Win.ElTabelleSheet.CellNotifyEventArgs) Handles _mainSheet.CellNotify
        ' Only edits in the チェック column can change whether Remove should be enabled.
        If e.Position.Column = ColumnKeys.チェック Then
            Me.RefreshEnableState()
        End If
    End Sub

    Private Sub _mainSheet_EnteredCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles _mainSheet.EnteredCell
        ' The list is cleared first, so an out-of-range row or a row without a Tag leaves it
        ' empty.
        Me._modifiedItemListBox.Items.Clear()
        Dim pos As Position = Me._mainSheet.ActivePosition

        If pos.Row >= 0 And pos.Row <= Me._mainSheet.MaxRows - 1 Then
            If Me._mainSheet.Rows(pos.Row).Tag Is Nothing Then
                Exit Sub
            End If

            Dim history As RevisionHistory = CType(Me._mainSheet.Rows(pos.Row).Tag, RevisionHistory)
            For Each modifiedItem As String In history.ModifiedItems
                Me._modifiedItemListBox.Items.Add(modifiedItem)
            Next
        End If
    End Sub

    Private Sub RefreshEnableState()
        ' チェックされた項目があるか調べる
        Dim checked As Boolean = False
        ' The active cell's current value is read through ActiveCell when it is a checkbox.
        If Me._mainSheet.ActiveCell IsNot Nothing _
            AndAlso TypeOf Me._mainSheet.ActiveCell.Editor Is GrapeCity.Win.ElTabelleSheet.Editors.CheckBoxEditor Then
            checked = CInt(Me._mainSheet.ActiveCell.Value) = 1
        End If

        If Not checked Then
            ' Scans the other rows, skipping the active row, until one checked row is found.
            For rowIndex As Integer = 0 To Me._mainSheet.Rows.Count - 1
                ' アクティブセルは除く
                If rowIndex <> Me._mainSheet.ActivePosition.Row _
                    AndAlso Me._mainSheet.Item(ColumnKeys.チェック, rowIndex).Value IsNot Nothing _
                    AndAlso CInt(Me._mainSheet.Item(ColumnKeys.チェック, rowIndex).Value) = 1 Then
                    checked = True
                    Exit For
                End If
            Next
        End If

        Me._removeButton.Enabled = checked
    End Sub
End Class
End Namespace
