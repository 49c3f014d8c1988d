' Holds the row-index enumerations for the client, contractor and designer input sheets and the
' evaluation list, together with event handlers that move focus between chained sheets, bulk-set
' the evaluation checkboxes and enable or disable controls. Each part sheet's Tab/Enter handler
' hands focus to the next sheet from its last field row and to the previous sheet from row 0,
' entering at column 2. Because of this, the enum values double as row numbers and must match the
' sheet layouts. Several handlers act only in certain values of
' _document.Properties.ProjectFileMode. The fields _saveRedraw and _beforeScheduledApplicationDate
' carry state between handlers.
Imports GrapeCity.Win.ElTabelleSheet
Imports Belsara.DocumentObjects

Namespace ZALLALOR
Partial Public Class ApplicationSummary
    Inherits WorkPageFormBase

    ''' <summary>
    ''' Values 0 to 8 are row indexes in the client part sheets; 電話番号 = 8 is the last row, which the
    ''' KeyDown handlers test before leaving a sheet and use as the target row when entering one
    ''' backward.
    ''' </summary>
    Private Enum ApplicationFields
        会社名フリガナ
        会社名
        氏名フリガナ
        氏名
        郵便番号
        都道府県＿市区郡
        区町村
        番地
        電話番号
    End Enum

    ''' <summary>
    ''' Members without explicit values count 0 to 7 from 氏名, then 会社名 = 0 and 氏名_正 = 1 reuse the
    ''' values of 氏名 and 営業所名, so each pair refers to the same row and compares equal.
    ''' </summary>
    Private Enum ContractorFields
        '--建設業者用
        氏名
        営業所名
        建設業の許可
        郵便番号
        都道府県＿市区郡
        区町村
        番地
        電話番号
        会社名 = 0
        氏名_正 = 1
    End Enum

    ''' <summary>
    ''' Row indexes 0 to 8 for the designer part sheets; 電話番号 = 8 is the last row, and 事務所名 = 2 is
    ''' also compared against a column index when moving backward, matching the column 2 used on
    ''' entry.
    ''' </summary>
    Private Enum DesignerFields
        資格＿登録
        氏名
        事務所名
        事務所名＿知事登録
        郵便番号
        都道府県＿市区郡
        区町村
        番地
        電話番号
    End Enum

    ''' <summary>
    ''' 評価計算のチェックステータス
    ''' </summary>
    Private Enum EvaluatCheckStats As Short
        ''' <summary>
        ''' With none fixed at -1 the later members count on as NoCheck = 0, AllCheck = 1 and
        ''' PartCheck = 2, stored as Short.
        ''' </summary>
        none = -1
        NoCheck
        AllCheck
        PartCheck
    End Enum

    ''' <summary>
    ''' 評価項目リストの列項目列挙体
    ''' </summary>
    Private Enum evaluatItemCol
        ''' <summary>
        ''' Column indexes 0 to 2 of the evaluation item sheet; checkBoxCol = 2 is the column the
        ''' checkbox handlers touch, and mainSection = 0 is also compared with a row index in the
        ''' KeyDown handler.
        ''' </summary>
        mainSection
        subSection
        checkBoxCol
    End Enum


    '--------------------------------------------------------------
    '■スプレットシート関連

#Region "■チェックボタン制御"
    '----------------------------------------------------
    ' チェックボタン制御関係

    ''' <summary>
    ''' 次のテキストボックスにすすめる
    ''' </summary>
    Private Sub _clientsPart2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _clientsPart2.KeyDown

        ' The sender is the sheet from the Handles clause, so its active cell decides whether
        ' focus leaves it.
        Dim currentSheet As Sheet = DirectCast(sender, Sheet)
        Dim currentPos As Position = currentSheet.ActivePosition

        ' Only Tab and Enter move between sheets, with Shift reversing the direction; for other
        ' keys and other rows this handler does nothing.
        If e.KeyCode = System.Windows.Forms.Keys.Tab Or e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If e.Shift Then
                ' At row 0 Shift goes back to part 1, landing in column 2 of its 電話番号 row (8), the
                ' last field, so entry continues where that sheet ends.
                If currentPos.Row = 0 Then
                    currentSheet = Me._clientsPart1
                    currentSheet.ActivePosition = New Position(2, ApplicationFields.電話番号)
                    currentSheet.Focus()
                End If
            Else
                ' On the 電話番号 row (8) a forward key jumps to row 0, column 2 of part 3; the column
                ' is not checked, so any cell in row 8 triggers it.
                If currentPos.Row = ApplicationFields.電話番号 Then
                    currentSheet = Me._clientsPart3
                    currentSheet.ActivePosition = New Position(2, 0)
                    currentSheet.Focus()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' 次のテキストボックスにすすめる
    ''' </summary>
    Private Sub _clientsPart3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _clientsPart3.KeyDown

        Dim currentSheet As Sheet = DirectCast(sender, Sheet)
        Dim currentPos As Position = currentSheet.ActivePosition

        If e.KeyCode = System.Windows.Forms.Keys.Tab Or e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If e.Shift Then
                ' Same rules as part 2, with part 2 behind and part 4 ahead in the chain.
                If currentPos.Row = 0 Then
                    currentSheet = Me._clientsPart2
                    currentSheet.ActivePosition = New Position(2, ApplicationFields.電話番号)
                    currentSheet.Focus()
                End If
            Else
                If currentPos.Row = ApplicationFields.電話番号 Then
                    currentSheet = Me._clientsPart4
                    currentSheet.ActivePosition = New Position(2, 0)
                    currentSheet.Focus()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' 次のテキストボックスにすすめる
    ''' </summary>
    Private Sub _clientsPart4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _clientsPart4.KeyDown

        Dim currentSheet As Sheet = DirectCast(sender, Sheet)
        Dim currentPos As Position = currentSheet.ActivePosition

        If e.KeyCode = System.Windows.Forms.Keys.Tab Or e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If e.Shift Then
                ' Same rules again, with part 3 behind and part 5 ahead.
                If currentPos.Row = 0 Then
                    currentSheet = Me._clientsPart3
                    currentSheet.ActivePosition = New Position(2, ApplicationFields.電話番号)
                    currentSheet.Focus()
                End If
            Else
                If currentPos.Row = ApplicationFields.電話番号 Then
                    currentSheet = Me._clientsPart5
                    currentSheet.ActivePosition = New Position(2, 0)
                    currentSheet.Focus()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' 次のテキストボックスにすすめる
    ''' </summary>
    Private Sub _clientsPart5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _clientsPart5.KeyDown

        Dim currentSheet As Sheet = DirectCast(sender, Sheet)
        Dim currentPos As Position = currentSheet.ActivePosition

        If e.KeyCode = System.Windows.Forms.Keys.Tab Or e.KeyCode = System.Windows.Forms.Keys.Enter Then
            ' Part 5 ends the client chain: backward goes to part 4, forward from row 8 leaves the
            ' sheets for _clientsMemo.
            If e.Shift Then
                If currentPos.Row = 0 Then
                    currentSheet = Me._clientsPart4
                    currentSheet.ActivePosition = New Position(2, ApplicationFields.電話番号)
                    currentSheet.Focus()
                End If
            Else
                If currentPos.Row = ApplicationFields.電話番号 Then
                    '次のコントロールへフォーカスセット
                    Me._clientsMemo.Focus()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' 次のテキストボックスにすすめる
    ''' </summary>
    Private Sub _designersPart1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _designersPart1.KeyDown

        Dim currentSheet As Sheet = DirectCast(sender, Sheet)
        Dim currentPos As Position = currentSheet.ActivePosition

        ' The first designer sheet handles only the forward direction, so Shift with Tab or Enter
        ' never leaves it through this handler.
        If Not e.Shift Then
            If e.KeyCode = System.Windows.Forms.Keys.Tab Or e.KeyCode = System.Windows.Forms.Keys.Enter Then
                If currentPos.Row = DesignerFields.電話番号 Then
                    currentSheet = Me._designersPart2
                    currentSheet.ActivePosition = New Position(2, 0)
                    currentSheet.Focus()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' 次のテキストボックスにすすめる
    ''' </summary>
    Private Sub _designersPart2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _designersPart2.KeyDown

        Dim currentSheet As Sheet = DirectCast(sender, Sheet)
        Dim currentPos As Position = currentSheet.ActivePosition

        If e.KeyCode = System.Windows.Forms.Keys.Tab Or e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If e.Shift Then
                ' Backward moves only from row 0 in column 事務所名, whose value 2 equals the entry
                ' column; Shift on row 0 in another column stays in the sheet.
                If currentPos.Row = 0 And currentPos.Column = DesignerFields.事務所名 Then
                    currentSheet = Me._designersPart1
                    currentSheet.ActivePosition = New Position(2, DesignerFields.電話番号)
                    currentSheet.Focus()
                End If
            Else
                ' Forward from the 電話番号 row (8) enters part 3 at row 0, column 2.
                If currentPos.Row = DesignerFields.電話番号 Then
                    currentSheet = Me._designersPart3
                    currentSheet.ActivePosition = New Position(2, 0)
                    currentSheet.Focus()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' 次のテキストボックスにすすめる
    ''' </summary>
    Private Sub _designersPart3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _designersPart3.KeyDown

        Dim currentSheet As Sheet = DirectCast(sender, Sheet)
        Dim currentPos As Position = currentSheet.ActivePosition

        If e.KeyCode = System.Windows.Forms.Keys.Tab Or e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If e.Shift Then
                ' Same two-way rule as part 2, between parts 2 and 4.
                If currentPos.Row = 0 And currentPos.Column = DesignerFields.事務所名 Then
                    currentSheet = Me._designersPart2
                    currentSheet.ActivePosition = New Position(2, DesignerFields.電話番号)
                    currentSheet.Focus()
                End If
            Else
                If currentPos.Row = DesignerFields.電話番号 Then
                    currentSheet = Me._designersPart4
                    currentSheet.ActivePosition = New Position(2, 0)
                    currentSheet.Focus()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' 次のテキストボックスにすすめる
    ''' </summary>
    Private Sub _designersPart4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _designersPart4.KeyDown

        Dim currentSheet As Sheet = DirectCast(sender, Sheet)
        Dim currentPos As Position = currentSheet.ActivePosition

        If e.KeyCode = System.Windows.Forms.Keys.Tab Or e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If e.Shift Then
                ' Same two-way rule, between parts 3 and 5.
                If currentPos.Row = 0 And currentPos.Column = DesignerFields.事務所名 Then
                    currentSheet = Me._designersPart3
                    currentSheet.ActivePosition = New Position(2, DesignerFields.電話番号)
                    currentSheet.Focus()
                End If
            Else
                If currentPos.Row = DesignerFields.電話番号 Then
                    currentSheet = Me._designersPart5
                    currentSheet.ActivePosition = New Position(2, 0)
                    currentSheet.Focus()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' 次のテキストボックスにすすめる
    ''' </summary>
    Private Sub _designersPart5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _designersPart5.KeyDown

        Dim currentSheet As Sheet = DirectCast(sender, Sheet)
        Dim currentPos As Position = currentSheet.ActivePosition

        If e.KeyCode = System.Windows.Forms.Keys.Tab Or e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If e.Shift Then
                ' Last designer sheet: backward goes to part 4, forward from row 8 leaves for
                ' _designersMemo.
                If currentPos.Row = 0 And currentPos.Column = DesignerFields.事務所名 Then
                    currentSheet = Me._designersPart4
                    currentSheet.ActivePosition = New Position(2, DesignerFields.電話番号)
                    currentSheet.Focus()
                End If
            Else
                If currentPos.Row = DesignerFields.電話番号 Then
                    '次のコントロールへフォーカスセット
                    Me._designersMemo.Focus()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Copies _measureCheckBox.Checked onto three labels and four checkboxes, so clearing it
    ''' disables the whole specified-substance block while each checkbox keeps its own Checked
    ''' value.
    ''' </summary>
    Private Sub RefreshSpecifiedSubstanceEnabled()

        Dim isChecked As Boolean = _measureCheckBox.Checked

        Me._specifiedSubstanceLabel1.Enabled = isChecked
        Me._specifiedSubstanceLabel2.Enabled = isChecked
        Me._specifiedSubstanceFormLabel.Enabled = isChecked

        Me._specifiedSubstanceCheckBox1.Enabled = isChecked
        Me._specifiedSubstanceCheckBox2.Enabled = isChecked
        Me._specifiedSubstanceCheckBox3.Enabled = isChecked
        Me._specifiedSubstanceCheckBox4.Enabled = isChecked

    End Sub

    '-----------------------------------------------
    '選択された特定の物質による汚染があるチェックボックスの変更
    Private Sub _checkGroupManager_CheckedChanged(ByVal sender As Object, ByVal e As CheckGroupManager.CheckedChangedEventArgs) Handles _checkGroupManager.CheckedChanged

        ' Every CheckedChanged from the group manager recomputes the enabled state from
        ' _measureCheckBox rather than from the event arguments.
        Call Me.RefreshSpecifiedSubstanceEnabled()

    End Sub

    Private Sub _scrollPanelApplicants_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _scrollPanelApplicants.Paint

    End Sub

#End Region

#Region "■その他スプレットシート関連処理"

    ''' <summary>
    ''' 評価項目のチェック結果一覧でチェック欄に三状態が発生した場合
    ''' ３状態入力を解除するよう設定する
    ''' </summary>
    Private Sub _evaluatItemSheet_CellNotify(ByVal sender As System.Object, ByVal e As GrapeCity.Win.ElTabelleSheet.CellNotifyEventArgs) Handles _evaluatItemSheet.CellNotify
        ' Only value changes in the checkbox column are acted on, and the editor is read from the
        ' active cell, not from e.Position.
        If e.Name = CellNotifyEvents.ValueChanged Then
            If e.Position.Column = evaluatItemCol.checkBoxCol Then
                Dim currentSheet As Sheet = _evaluatItemSheet
                Dim checkEditor As New Editors.CheckBoxEditor
                checkEditor = DirectCast(currentSheet.ActiveCell.Editor, Editors.CheckBoxEditor)
                ' After a value change the indeterminate state is switched off, and the editor is
                ' assigned back to the cell so the cell uses the changed setting.
                If checkEditor.ThreeState = True Then
                    checkEditor.ThreeState = False
                    currentSheet.ActiveCell.Editor = checkEditor
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' チェックリストスプレットのマウスホイールイベントを中止させる
    ''' </summary>
    Private Sub _evaluatItemSheet_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _evaluatItemSheet.MouseWheel
        ' Marking the wheel event handled keeps the list from acting on it; the cast requires the
        ' arguments to be HandledMouseEventArgs.
        Dim getHandle As System.Windows.Forms.HandledMouseEventArgs = DirectCast(e, System.Windows.Forms.HandledMouseEventArgs)
        getHandle.Handled = True
    End Sub

    ''' <summary>
    ''' マウスホイールで中止した時の対応
    ''' </summary>
    Private Sub _evaluatItemSheet_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _evaluatItemSheet.MouseLeave
        ' Focus moves to _scrollPanel when the pointer leaves the list, so wheel input can again
        ' scroll the surrounding panel.
        Me._scrollPanel.Focus()
    End Sub

    ''' <summary>
    ''' フォーカス移動シートを制御する
    ''' </summary>
    Private Sub _evaluatItemSheet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _evaluatItemSheet.KeyDown

        ' Only Tab is intercepted here; Enter is left alone.
        If e.KeyCode = System.Windows.Forms.Keys.Tab Then

            '最初の項目のコントロールで逆方向
            If e.Shift Then
                Dim currentSheet As Sheet = DirectCast(sender, Sheet)
                Dim currentPos As Position = currentSheet.ActivePosition
                ' Shift+Tab at row 0 (mainSection) in the checkbox column leaves the list
                ' backward, with the target chosen by project mode; in any mode not listed focus
                ' does not change.
                If currentPos.Row = evaluatItemCol.mainSection And _
                    currentPos.Column = evaluatItemCol.checkBoxCol Then
                    Select Case _document.Properties.ProjectFileMode
                        Case ProjectFileModeKeys.新規, ProjectFileModeKeys.変更
                            Me._designer.Focus()
                        Case ProjectFileModeKeys.建設, ProjectFileModeKeys.変更建設
                            Me._specifiedSubstanceGroupBox.Focus()
                    End Select
                End If
            Else
                '通常方向
                '最後のコントロールでフォーカスセット
                Dim currentSheet As Sheet = DirectCast(sender, Sheet)
                Dim currentPos As Position = currentSheet.ActivePosition
                ' Forward Tab on the second-to-last row moves to _memo, e.g. row 18 when MaxRows
                ' is 20; the column is not checked.
                If currentPos.Row = _evaluatItemSheet.MaxRows - 2 Then
                    Me._memo.Focus()
                End If
            End If

        End If

    End Sub

    Private Sub _evaluationAllCheckButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _evaluationAllCheckButton.Click
        With _evaluatItemSheet
            ' Redraw is switched off during the loop and restored from _saveRedraw, a field shared
            ' with the uncheck button, so the sheet repaints once at the end.
            _saveRedraw = .Redraw
            .Redraw = False
            For rowIndex As Integer = 0 To .MaxRows - 1
                ' Locked cells are skipped, so their values stay as they are.
                If Not .Item(evaluatItemCol.checkBoxCol, rowIndex).Lock Then
                    Dim checkEditor As New Editors.CheckBoxEditor
                    checkEditor = DirectCast(.Item(evaluatItemCol.checkBoxCol, rowIndex).Editor, Editors.CheckBoxEditor)
                    ' ThreeState is cleared and the editor assigned back before the value is set,
                    ' so the cell ends in a plain two-state checked value of 1.0.
                    If checkEditor.ThreeState = True Then
                        checkEditor.ThreeState = False
                        .Item(evaluatItemCol.checkBoxCol, rowIndex).Editor = checkEditor
                    End If
                    .Item(evaluatItemCol.checkBoxCol, rowIndex).Value = 1.0
                End If
            Next
            .Redraw = _saveRedraw
        End With
    End Sub

    Private Sub _evaluationAllUnCheckButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _evaluationAllUnCheckButton.Click
        With _evaluatItemSheet
            ' Same procedure as the check-all button, but it writes 0.0, the unchecked value, to
            ' every unlocked row.
            _saveRedraw = .Redraw
            .Redraw = False
            For rowIndex As Integer = 0 To .MaxRows - 1
                If Not .Item(evaluatItemCol.checkBoxCol, rowIndex).Lock Then
                    Dim checkEditor As New Editors.CheckBoxEditor
                    checkEditor = DirectCast(.Item(evaluatItemCol.checkBoxCol, rowIndex).Editor, Editors.CheckBoxEditor)
                    If checkEditor.ThreeState = True Then
                        checkEditor.ThreeState = False
                        .Item(evaluatItemCol.checkBoxCol, rowIndex).Editor = checkEditor
                    End If
                    .Item(evaluatItemCol.checkBoxCol, rowIndex).Value = 0.0
                End If
            Next
            .Redraw = _saveRedraw
        End With
    End Sub

#End Region

#Region "■記録・工事費用積算設定"

    Private Sub _liqueInfoOfferRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _liqueInfoOfferRadioButton.CheckedChanged
        ' Outside 新規 mode the second liquefaction group box follows this radio button; in 新規 mode
        ' this handler leaves it unchanged.
        If Not _document.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then
            Me._liquefyInfoProvideGroupBox2.Enabled = DirectCast(sender, RadioButton).Checked
        End If
    End Sub

    ''' <summary>
    ''' 計画時項目の定期日変更時
    ''' </summary>
    Private Sub _longTermRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _longTermRadioButton.CheckedChanged

        ' The long-term handlers act only in 新規 mode and return at once otherwise.
        Dim isEnable As Boolean = _document.Properties.ProjectFileMode = ProjectFileModeKeys.新規
        If Not isEnable Then Exit Sub

        Me._longTermDateGroupBox.Enabled = DirectCast(sender, RadioButton).Checked

        ' Resetting the remembered date to the DateTime default makes the next validation see a
        ' change and run the application-date check again.
        Me._beforeScheduledApplicationDate = Nothing

    End Sub

    ''' <summary>
    ''' 定期の日付を有効化した際
    ''' </summary>
    Private Sub _longTermDate_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles _scheduledApplicationDate.EnabledChanged, _longTermConstructionStartDate.EnabledChanged

        ' Enabled pickers show the long date format and disabled ones switch to the Custom format;
        ' both pickers named in Handles share this.
        Dim isEnable As Boolean = _document.Properties.ProjectFileMode = ProjectFileModeKeys.新規
        If Not isEnable Then Exit Sub

        Dim dateTimePic As DateTimePicker = DirectCast(sender, DateTimePicker)
        dateTimePic.Format = If(dateTimePic.Enabled, DateTimePickerFormat.Long, DateTimePickerFormat.Custom)

    End Sub

    Private Sub _scheduledApplicationDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _scheduledApplicationDate.Validating

        ' Runs only for a visible, enabled picker whose value differs from the last checked value,
        ' then remembers the value whether or not it warned, so the same date is checked once and
        ' revisiting the control unchanged stays silent.
        If Me._scheduledApplicationDate.Visible AndAlso
           Me._scheduledApplicationDate.Enabled AndAlso
           Not (DateTime.Compare(Me._beforeScheduledApplicationDate, Me._scheduledApplicationDate.Value) = 0) Then

            ' 申請時期より以前の場合はメッセージ
            If DateTime.Compare(Me._scheduledApplicationDate.Value, _document.Properties.ApplicationStartDate) < 0 Then
                Dim message As String
                message = "申請時期以前の認定申請予定日となっています。"
                ' A date earlier than ApplicationStartDate only shows a warning; e.Cancel is never
                ' set, so focus still leaves the control and the value is kept.
                Call MessageBox.Show(message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            ' 監視する
            Me._beforeScheduledApplicationDate = Me._scheduledApplicationDate.Value
        End If

    End Sub

#End Region

End Class
End Namespace
