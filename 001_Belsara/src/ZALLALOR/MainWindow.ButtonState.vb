' Recomputes the enabled and visible state of the main window's menu buttons, labels, panels and
' status text from the active document held by `_root`. It reads the application timing, the
' project-file mode, the evaluated flag, whether the application and the unit diagram have been
' entered, the selected evaluation items, the receipt number and the revision history. The 変更, 建設
' and 変更建設 modes hand off to their own refresh methods part-way through. The 新規 mode and any other
' mode run on through the group loops, the badge and time-selection updates and the status
' message. `GetProjectStateText` supplies the status badge text. The method reads a snapshot, so
' it has to run again after the document changes.
Option Strict On
Option Explicit On
Option Infer Off

Imports System
Imports System.Windows.Forms
Imports Belsara.Utilitys
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects

Namespace ZALLALOR


Partial Public Class MainWindow

    Inherits Form

    '住戸グループ

    ' 共用部

    ''' <summary>
    ''' ユーザインターフェースの状態を更新する
    ''' </summary>
    Public Sub RefreshButtonState()

        ' Computed once and reused at the end, so the badge, time-selection and status sections
        ' branch on the document's presence as it was at entry.
        Dim haveActiveDocument As Boolean = Me._root.ActiveDocument IsNot Nothing

        Dim documentWasInputted As Boolean = False

        Dim diagramDocumentWasInputted As Boolean = False

        ' Stays False when there is no document, so every later test on it also covers the
        ' missing-document case.
        Dim timingOfApplicationIsNotNone As Boolean = (Me._root.ActiveDocument IsNot Nothing _
                                            AndAlso Me._root.ActiveDocument.Properties.TimingOfApplication <> TimingOfApplicationKeys.None)


        ' This is only the starting value. Below it is forced to True for non-新規 modes and for
        ' evaluated documents, so only an unevaluated 新規 document with no timing chosen ends up
        ' False.
        Dim canInputDiagramAndResult As Boolean = (Me._root.ActiveDocument IsNot Nothing _
                                            AndAlso timingOfApplicationIsNotNone)

        ' The time-selection panel is hidden when there is no document, when the mode is not 新規,
        ' or when the document is already evaluated. Otherwise it is shown.
        Me._informationPanePanel.Refresh()
        If (Me._root.ActiveDocument Is Nothing) Then
            Me._requestTimeSelectPanel.Visible = False
        ElseIf (Me._root.ActiveDocument.Properties.ProjectFileMode <> ProjectFileModeKeys.新規) Then
            Me._requestTimeSelectPanel.Visible = False
            canInputDiagramAndResult = True
        ElseIf (Me._root.ActiveDocument.Properties.Evaluated) Then
            Me._requestTimeSelectPanel.Visible = False
            canInputDiagramAndResult = True
        Else
            If (timingOfApplicationIsNotNone = False) Then
                Me._requestTimeSelectPanel.Visible = True
            Else
                Me._requestTimeSelectPanel.Visible = True
            End If
        End If
        ' The function panel follows the final value of `canInputDiagramAndResult`, so it is
        ' hidden only when there is no document or for a new, unevaluated document whose timing is
        ' still None.
        Me._functionPanel.Visible = canInputDiagramAndResult

        ' These controls are reset to hidden or disabled first. The mode-specific refresh methods
        ' called below, and the tools-menu branch, can then enable them again where they apply.
        Me._modifyCountLabel.Visible = False
        Me._menuEvaluationItemSelectButton.Visible = False
        Me._menuEvaluationItemSelectLabel.Visible = False
        If (Me.toolsMenuItem.Visible) Then
            Me._unitEvaluateItemSelectToolStripMenuItem.Enabled = False
        End If

        'コマンド割り当て
        If (Me._root.ActiveDocument IsNot Nothing) Then

            ' A diagram counts as entered only when it has at least one room and the application
            ' is also entered. For example, 3 rooms with no application gives False.
            documentWasInputted = Me._root.ActiveDocument.IsApplicationInputted
            diagramDocumentWasInputted = Me._root.ActiveDocument.DiagramRoot.Rooms.Count > 0

            If Not documentWasInputted Then diagramDocumentWasInputted = False

            ' Given how `canInputDiagramAndResult` was set, this fires only for an unevaluated 新規
            ' document with no timing. All diagram and result commands stay locked until a timing
            ' is chosen.
            If timingOfApplicationIsNotNone = False AndAlso canInputDiagramAndResult = False Then
                documentWasInputted = False
                diagramDocumentWasInputted = False
            End If

            ' Opening the unit diagram page always disables the evaluation-item selector. In 新規
            ' mode on any other page it follows the diagram flag. In any other mode it keeps the
            ' False set above.
            If (Me.toolsMenuItem.Visible) Then
                If (Me._root.ActiveWorkPage IsNot Nothing AndAlso Me._root.ActiveWorkPage.Key = WorkPageKeys.住戸構成図) Then
                    Me._unitEvaluateItemSelectToolStripMenuItem.Enabled = False
                ElseIf (Me._root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.新規) Then
                    Me._unitEvaluateItemSelectToolStripMenuItem.Enabled = diagramDocumentWasInputted
                End If
            End If

            Me._importDesignDocumentButton.Visible = False

            ' Both branches return, so the Tag assignments, group loops, badge, time-selection and
            ' status-label code below never run for 変更, 建設 or 変更建設. Those methods must set
            ' everything those modes need.
            If (Me._root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更) Then
                Me.RefreshModifyModeButtonState()
                Return
            ElseIf Me._root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.建設 _
            Or Me._root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
                Me.RefreshConstructionModeButtonState()
                Return
            End If

            'コマンドの割り当て
            Me._menuApplicationButton.Tag = Me._root.Commands.Application_Summary
            Me._menuUnitFireButton.Tag = Me._root.Commands.Unit_FireAlarm
            Me._menuUnitMaintenanceButton.Tag = Me._root.Commands.Unit_Maintenance
            Me._menuUnitRenewalButton.Tag = Me._root.Commands.Unit_Renewal
            Me._menuUnitThermalButton.Tag = Me._root.Commands.Unit_ThermalEnergySavingRank
            Me._menuUnitAirButton.Tag = Me._root.Commands.Unit_AirFormaldehyde
            Me._menuUnitLightButton.Tag = Me._root.Commands.Unit_LightEnvironment
            Me._menuUnitOldPersonExclusiveButton.Tag = Me._root.Commands.Unit_OldPersonExclusive
            Me._menuUnitOldPersonCommonButton.Tag = Me._root.Commands.Unit_OldPersonCommon
            Me._menuUnitSecurityButton.Tag = Me._root.Commands.Unit_Security
            Me._menuUnitSoundButton.Tag = Me._root.Commands.Unit_SoundHeavyFloor
            Me._menuLongTermButton.Tag = Me._root.Commands.LongTerm_Deterioration

        Else
            Me._importDesignDocumentButton.Visible = False
        End If

        ' The application entry is gated on being allowed to input. The diagram and
        ' result-confirmation entries also need the application itself to be entered.
        Me._menuApplicationButton.Enabled = canInputDiagramAndResult
        Me._menuApplicationLabel.Enabled = canInputDiagramAndResult

        Me._menuDiagramButton.Enabled = documentWasInputted
        Me._menuDiagramLabel.Enabled = documentWasInputted

        Me._menuConfirmResultButton.Enabled = documentWasInputted
        Me._menuConfirmResultLabel.Enabled = documentWasInputted

        '共用部
        For Each temp As Control In Me._buildingGroup.Controls
            If (TypeOf (temp) Is Button) Then
                If DirectCast(temp, Button).Name = Me._menuBuildingFireButton.Name Then
                    With DirectCast(temp, Button)
                        ' When there is no document, `diagramDocumentWasInputted` is False.
                        ' `AndAlso` then stops before `ActiveDocument` is dereferenced.
                        Dim flag As Boolean = diagramDocumentWasInputted _
                                                AndAlso (Me._root.ActiveDocument.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_5).Selected _
                                                    OrElse Me._root.ActiveDocument.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_6).Selected)
                        .Enabled = flag
                        Me._menuBuildingFireLabel.Enabled = flag
                    End With
                Else
                    DirectCast(temp, Button).Enabled = diagramDocumentWasInputted
                End If
            ElseIf (TypeOf (temp) Is Label) Then
                ' The fire label is skipped here because the fire-button branch already set it.
                ' Treating it like the other labels would overwrite that result.
                If DirectCast(temp, Label).Name = Me._menuBuildingFireLabel.Name Then
                Else
                    DirectCast(temp, Label).Enabled = diagramDocumentWasInputted
                End If
            End If
        Next

        '住戸
        For Each presentButton As Control In Me._unitGroup.Controls

            ' 住戸の場合
            If TypeOf (presentButton) Is Button Then
                Dim enabled As Boolean = False
                Dim buttonTemp As Button = DirectCast(presentButton, Button)
                Dim labelTemp As Label = Nothing
                ' Each known unit button is matched by control name and paired with its label,
                ' which gets the same state. A button whose name matches no case keeps `enabled`
                ' False and has no paired label. Labels in the group are only changed through
                ' their button.
                Select Case buttonTemp.Name

                    ' The fire button asks `CheckEvaluationItemSelected` about the item list 火災2_1
                    ' to 2_4 and 2_7. Items 2_5 and 2_6 belong to the building group above.
                    Case Me._menuUnitFireButton.Name
                        '必要
                        labelTemp = Me._menuUnitFireLabel
                        Dim unitFire As New List(Of EvaluationItemTypeKeys)
                        unitFire.Add(EvaluationItemTypeKeys.火災2_1)
                        unitFire.Add(EvaluationItemTypeKeys.火災2_2)
                        unitFire.Add(EvaluationItemTypeKeys.火災2_3)
                        unitFire.Add(EvaluationItemTypeKeys.火災2_4)
                        unitFire.Add(EvaluationItemTypeKeys.火災2_7)
                        enabled = (diagramDocumentWasInputted AndAlso Me._root.ActiveDocument.CheckEvaluationItemSelected(unitFire))

                    ' Maintenance and thermal need only an entered diagram and check no evaluation
                    ' item selection.
                    Case Me._menuUnitMaintenanceButton.Name
                        '必須
                        labelTemp = Me._menuUnitMaintenanceLabel
                        enabled = diagramDocumentWasInputted

                    Case Me._menuUnitRenewalButton.Name
                        labelTemp = Me._menuUnitRenewalLabel
                        enabled = (diagramDocumentWasInputted AndAlso Me._root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.維持4_4))

                    Case Me._menuUnitThermalButton.Name
                        '必要
                        labelTemp = Me._menuUnitThermalLabel
                        enabled = diagramDocumentWasInputted

                    Case Me._menuUnitAirButton.Name
                        '必要
                        labelTemp = Me._menuUnitAirLabel
                        Dim unitAir As New List(Of EvaluationItemTypeKeys)
                        unitAir.Add(EvaluationItemTypeKeys.空気6_1)
                        unitAir.Add(EvaluationItemTypeKeys.空気6_2)
                        enabled = (diagramDocumentWasInputted AndAlso Me._root.ActiveDocument.CheckEvaluationItemSelected(unitAir))

                    Case Me._menuUnitLightButton.Name
                        '必要
                        labelTemp = Me._menuUnitLightLabel
                        enabled = diagramDocumentWasInputted AndAlso Me._root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.光視7_1)

                    Case Me._menuUnitOldPersonExclusiveButton.Name
                        '必要
                        labelTemp = Me._menuUnitOldPersonExclusiveLabel
                        enabled = diagramDocumentWasInputted AndAlso _
                                  Me._root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.高齢9_1)

                    Case Me._menuUnitOldPersonCommonButton.Name
                        '必要
                        labelTemp = Me._menuUnitOldPersonCommonLabel
                        enabled = diagramDocumentWasInputted AndAlso _
                                  Me._root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.高齢9_2)

                    Case Me._menuUnitSecurityButton.Name
                        '必要
                        labelTemp = Me._menuUnitSecurityLabel
                        enabled = diagramDocumentWasInputted AndAlso _
                                  Me._root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.防犯10_1)

                    Case Me._menuUnitSoundButton.Name
                        '必要
                        labelTemp = Me._menuUnitSoundLabel
                        Dim unitSound As New List(Of EvaluationItemTypeKeys)
                        unitSound.Add(EvaluationItemTypeKeys.音8_1)
                        unitSound.Add(EvaluationItemTypeKeys.音8_2)
                        unitSound.Add(EvaluationItemTypeKeys.音8_3)
                        unitSound.Add(EvaluationItemTypeKeys.音8_4)
                        enabled = (diagramDocumentWasInputted AndAlso Me._root.ActiveDocument.CheckEvaluationItemSelected(unitSound))

                End Select

                If (buttonTemp IsNot Nothing) Then
                    buttonTemp.Enabled = enabled
                End If
                If (labelTemp IsNot Nothing) Then
                    labelTemp.Enabled = enabled
                End If

            End If

        Next

        ' Liquefaction is enabled only when the diagram is entered and the application summary's
        ' liquefaction-information value is True. Without a summary it is disabled.
        If Me._root.ActiveDocument IsNot Nothing AndAlso _
        Me._root.ActiveDocument.ApplicationSummary IsNot Nothing AndAlso _
        diagramDocumentWasInputted Then
            Me._menuLiquefactionButton.Enabled = _
            Me._root.ActiveDocument.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.地盤の液状化に関する情報提供)
        Else
            Me._menuLiquefactionButton.Enabled = False
        End If
        Me._menuLiquefactionLabel.Enabled = Me._menuLiquefactionButton.Enabled

        ' Every button and label in the project information box follows `canInputDiagramAndResult`
        ' and not the application or diagram flags.
        For Each controlTemp As Control In Me._projectInformationGroupBox.Controls
            If TypeOf (controlTemp) Is Button Then
                DirectCast(controlTemp, Button).Enabled = canInputDiagramAndResult
            ElseIf TypeOf (controlTemp) Is Label Then
                DirectCast(controlTemp, Label).Enabled = canInputDiagramAndResult
            End If
        Next

        Dim flg_長期使用構造等であることの確認の要否 As Boolean = False
        ' This relies on the enum ordering of timing keys. Before220219 and None fall below
        ' After220220 and leave long-term disabled. After220220 and later read the summary flag,
        ' provided the diagram is entered.
        If (Me._root.ActiveDocument IsNot Nothing AndAlso Me._root.ActiveDocument.Properties.TimingOfApplication >= TimingOfApplicationKeys.After220220) Then
            If (diagramDocumentWasInputted) Then
                If Me._root.ActiveDocument.ApplicationSummary IsNot Nothing Then
                    flg_長期使用構造等であることの確認の要否 = Me._root.ActiveDocument.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否)
                End If
            End If
        End If
        Me._menuLongTermButton.Enabled = flg_長期使用構造等であることの確認の要否
        Me._menuLongTermLabel.Enabled = flg_長期使用構造等であることの確認の要否

        If (haveActiveDocument) Then

            Me._isueReceptNumberButton.Enabled = True

            ' Revision history and the evaluated view need at least one history entry.
            Me._revisionHistoryButton.Enabled = Me._root.ActiveDocument.RevisionHistories.Count > 0
            Me._evaluatedButton.Enabled = Me._root.ActiveDocument.RevisionHistories.Count > 0

            If (Me._root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.新規) Then

                ' An evaluated document shows the evaluated image with an empty state label. An
                ' unevaluated one shows the plain frame with the computed state text. Both are
                ' enabled only once a receipt number exists.
                If (Me._root.ActiveDocument.Properties.Evaluated) Then
                    Me._evaluatedPictureBox.Visible = Me._root.ActiveDocument.Properties.Evaluated
                    Me._evaluatedPictureBox.BackgroundImage = My.Resources.評価済み
                    '評価済なら下のラベルは消しておく。
                    Me._projectStateLabel.Text = ""
                    Me._projectStateLabel.Enabled = True
                Else
                    Me._evaluatedPictureBox.Visible = True
                    Me._evaluatedPictureBox.BackgroundImage = My.Resources.汎用フレーム
                    Me._projectStateLabel.Text = Me.GetProjectStateText()
                    Me._evaluatedPictureBox.Enabled = Me._root.ActiveDocument.Properties.ReceiptNumber.Length > 0
                    Me._projectStateLabel.Enabled = Me._evaluatedPictureBox.Enabled
                End If
                Me._evaluatedToolStripLabel.Visible = Me._root.ActiveDocument.Properties.Evaluated

                ' In 新規 mode, the receipt-number entry and both check buttons lock once evaluated.
                ' The check buttons otherwise need a non-empty receipt number.
                Me._isueReceptNumberButton.Enabled = Not Me._root.ActiveDocument.Properties.Evaluated
                If (Me._root.ActiveDocument.Properties.Evaluated) Then
                    Me._checkCompletedButton.Enabled = False
                    Me._betweenCheckButton.Enabled = False
                Else
                    Me._checkCompletedButton.Enabled = Me._root.ActiveDocument.Properties.ReceiptNumber.Length > 0
                    Me._betweenCheckButton.Enabled = Me._checkCompletedButton.Enabled
                End If
                Me._modifyDisplayItemLabel.Visible = False
                Me._modifyDisplayItemButton.Visible = False
            Else
                ' Reached only for modes other than 新規, 変更, 建設 and 変更建設, since those either take
                ' the branch above or have already returned. Check buttons and modify-display
                ' controls are always available here.
                Me._evaluatedToolStripLabel.Visible = False
                Me._isueReceptNumberButton.Enabled = False

                Me._checkCompletedButton.Enabled = True
                Me._betweenCheckButton.Enabled = True
                Me._modifyDisplayItemLabel.Visible = True
                Me._modifyDisplayItemButton.Visible = True

            End If

            ' Design modification and construction export appear only for evaluated documents. The
            ' construction-start button and panel stay hidden in this path.
            Me._modifyDesignButton.Visible = Me._root.ActiveDocument.Properties.Evaluated
            Me._exportConstructionDocumentButton.Visible = Me._root.ActiveDocument.Properties.Evaluated
            Me._startConstructionButton.Visible = False
            Me._constructionModePanel.Visible = False
        Else
            Me._isueReceptNumberButton.Enabled = False
            Me._checkCompletedButton.Enabled = False
            Me._betweenCheckButton.Enabled = False
            Me._revisionHistoryButton.Enabled = False
            Me._evaluatedButton.Enabled = False
            Me._evaluatedToolStripLabel.Visible = False
            Me._modifyDisplayItemLabel.Visible = False
            Me._modifyDisplayItemButton.Visible = False
            Me._modifyDesignButton.Visible = False
            Me._exportConstructionDocumentButton.Visible = False
            Me._startConstructionButton.Visible = False
        End If

        If haveActiveDocument Then
            If Me._root.ActiveDocument IsNot Nothing Then
                Dim timeButton As Button = Nothing
                ' Timing keys without a dedicated button, including None, leave `timeButton`
                ' Nothing and reset the selection UI. A mapped key selects its button and stores
                ' the timing.
                Select Case Me._root.ActiveDocument.Properties.TimingOfApplication
                    Case TimingOfApplicationKeys.Before220219
                        timeButton = Me._select20220219BeforeButton
                    Case TimingOfApplicationKeys.After220220
                        timeButton = Me._select20220220AfterButton
                    Case TimingOfApplicationKeys.After220401
                        timeButton = Me._select20220401AfterButton
                    Case TimingOfApplicationKeys.After221001
                        timeButton = Me._select20221001AfterButton
                    Case TimingOfApplicationKeys.After230401
                        timeButton = Me._select20230401AfterButton
                End Select

                If (timeButton Is Nothing) Then
                    Me.ResetRequestTimeSelectUI()
                Else
                    Me.SetSelectRequestTimeData(Me._root.ActiveDocument.Properties.TimingOfApplication)
                    Me.SetRequestTimeSelectUI(timeButton)
                End If

            End If
        Else
            ' With no document, the stored previous timing and the selection data are cleared, so
            ' a later document starts from None.
            Me._beforeTime = TimingOfApplicationKeys.None
            Me.SetSelectRequestTimeData(TimingOfApplicationKeys.None)
            Me.ResetRequestTimeSelectUI()
        End If

        ' The message follows a fixed priority. No timing asks for a timing even when data exists.
        ' Next an entered diagram asks for a process, then an entered application asks for the
        ' diagram, and otherwise the application is requested.
        If (haveActiveDocument) Then
            If (timingOfApplicationIsNotNone = False) Then
                Me.StatusLabel.Text = "申請予定時期を選択してください。"
            ElseIf (diagramDocumentWasInputted) Then
                Me.StatusLabel.Text = "処理を選択してください。"
            ElseIf (documentWasInputted) Then
                Me.StatusLabel.Text = "住戸構成図を入力してください。"
            Else
                Me.StatusLabel.Text = "申請書を入力してください。"
            End If
        Else
            Me.StatusLabel.Text = "新規作成または、既存の物件ファイルを開いてください。"
        End If
    End Sub

   

    ''' <summary>
    ''' Builds the status badge text. It returns "" with no document, "申 請 前" with no receipt
    ''' number, and "unknown" for modes other than 新規 and 変更.
    ''' </summary>
    Private Function GetProjectStateText() As String
        Dim ret_val As String = ""
        If Me._root.ActiveDocument IsNot Nothing Then
            If Me._root.ActiveDocument.Properties.ReceiptNumber.Length = 0 Then
                ret_val = "申 請 前"
            Else
                Select Case Me._root.ActiveDocument.Properties.ProjectFileMode
                    Case ProjectFileModeKeys.新規, ProjectFileModeKeys.変更
                        If Me._root.ActiveDocument.RevisionHistories.Count > 0 Then
                            Dim idx As Integer
                            ' Walks the history from newest to oldest and stops at the first entry
                            ' that sets a text. Entry types not listed are passed over.
                            For idx = Me._root.ActiveDocument.RevisionHistories.Count - 1 To 0 Step -1
                                Select Case Me._root.ActiveDocument.RevisionHistories.ItemAt(idx).Type
                                    Case Belsara.DocumentObjects.RevisionHistoryTypeKeys.チェック完了
                                        ' Uses the document's `CheckCount` and not the entry's
                                        ' position. For example, histories [受付番号入力, チェック完了] with
                                        ' `CheckCount` 2 give "チェック2".
                                        ret_val = "チェック" + Me._root.ActiveDocument.Properties.CheckCount.ToString()
                                    Case Belsara.DocumentObjects.RevisionHistoryTypeKeys.評価済み
                                        ret_val = "評 価 済"
                                    Case Belsara.DocumentObjects.RevisionHistoryTypeKeys.受付番号入力
                                        ' A receipt entry counts only when it is the oldest entry.
                                        ' For example, [受付番号入力, 受付番号入力] skips index 1 and returns
                                        ' "受 付 済" from index 0.
                                        If idx = 0 Then ret_val = "受 付 済"
                                End Select
                                If ret_val.Length > 0 Then Exit For
                            Next
                        End If
                    Case Else
                        ret_val = "unknown"
                End Select
            End If
        End If
        ' With a receipt number but no matching history entry, for example an empty history, the
        ' result stays "".
        Return ret_val
    End Function

End Class
End Namespace
