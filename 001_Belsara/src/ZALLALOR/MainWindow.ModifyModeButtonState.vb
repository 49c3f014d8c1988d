' Recomputes which main-window menu buttons and their paired labels are usable or visible while
' the active document is in change handling, reading mode, modify count, modify rooms, selected
' evaluation items, application summary flags and revision histories from _root.ActiveDocument.
' The building and unit groups are first switched off as a whole, and then single buttons are
' switched back on only where the document supports them. Each unit button that is turned on also
' receives, in its Tag, the first valid WorkPageCommand that ModifyRooms returns for its
' assessment item. The method ends by choosing the status bar prompt and repainting the
' information pane, so it can be called again after any document change.
Option Explicit On
Option Strict On

Imports Belsara.BaseCollections
Imports Belsara.FixedDataObjects
Imports Belsara.DocumentObjects
Imports Belsara.CommandObjects

Namespace ZALLALOR
    Partial Public Class MainWindow
        Inherits System.Windows.Forms.Form

#Region "フィールド変数の宣言"

#End Region

#Region "変更モードボタンの状態（使用・非使用）を設定"
        ''' <summary>
        ''' 変更モードボタンの状態（使用・非使用）を設定します。
        ''' </summary>
        Public Sub RefreshModifyModeButtonState()
            ' Read from Properties.RoomDecided further down; it drives both the project
            ' information group and the first status bar message.
            Dim roomDecided As Boolean
            Dim liquefactionFlag As Boolean
            Dim reportIsInputted As Boolean
            ' True once ModifyRooms holds at least one entry; reused at the end as the second
            ' choice for the status bar text.
            Dim decided As Boolean

            ' The count label is only shown in 変更 mode, e.g. a ModifyCount of 2 gives the text "変更
            ' 2 回目"; in any other mode it is hidden.
            If _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                '変更モードの場合、変更回数を表示します。
                _modifyCountLabel.Text = "変更 " & _root.ActiveDocument.Properties.ModifyCount.ToString & " 回目"
                _modifyCountLabel.Visible = True
            Else
                _modifyCountLabel.Visible = False
            End If

            'ユニットメニューの更新はいつでも使用不可です。
            _unitEvaluateItemSelectToolStripMenuItem.Enabled = False

            '処理選択メニューの更新はいつでも使用できます。
            _menuApplicationButton.Enabled = True
            _menuApplicationLabel.Enabled = True
            ' The Tag is set again on every refresh, so the button carries the
            ' Application_Division command from _root.Commands.
            _menuApplicationButton.Tag = _root.Commands.Application_Division

            '処理選択メニューの更新以外はいつでも使用不可ですが、初期建物または変更住戸が追加されていれば
            '変更可能な住戸が検知されているので使用可能としています。
            decided = _root.ActiveDocument.ModifyRooms.Count > 0

            ' The diagram menu and the display-item button and label share the single decided
            ' flag, so all four switch together.
            _menuDiagramButton.Enabled = decided
            _menuDiagramLabel.Enabled = decided
            _modifyDisplayItemButton.Enabled = decided    '_menuDiagramButtonと連動している必要はありませんけど。。。
            _modifyDisplayItemLabel.Enabled = decided

            '確認結果メニューの更新以外はいつでも使用不可ですが、申請データが一度でもインポートされていれば使用可能です。
            _menuConfirmResultButton.Enabled = _root.ActiveDocument.IsApplicationInputted
            ' Copies the button state after it is assigned, so the label cannot drift from its
            ' button.
            _menuConfirmResultLabel.Enabled = _menuConfirmResultButton.Enabled


            ' Read once here so the project information loop and the status bar use the same
            ' value.
            roomDecided = _root.ActiveDocument.Properties.RoomDecided

            '建物メニュー
            For Each buildingControl As System.Windows.Forms.Control In _buildingGroup.Controls
                ' Every Button and Label in _buildingGroup is switched off; other control types
                ' are left as they are. The building assignments below must come after this loop,
                ' or it would undo them.
                If TypeOf buildingControl Is Button Then
                    CType(buildingControl, Button).Enabled = False
                ElseIf TypeOf buildingControl Is Label Then
                    CType(buildingControl, Label).Enabled = False
                End If
            Next

            '確認結果がインポートされているので住戸が決定している際、有効な評価項目があればそのメニューをクリック
            '可能とします。
            _menuBuildingStructureButton.Enabled = _root.ActiveDocument.ModifyRooms.Contains(AssessItemKeys.構造の安定, True)
            _menuBuildingStructureLabel.Enabled = _menuBuildingStructureButton.Enabled

            ' Needs two things: Contains for 火災時の安全, and a selection of 火災2_5 or 火災2_6. For
            ' example, with Contains true, 2_5 unselected and 2_6 selected, the button is enabled.
            _menuBuildingFireButton.Enabled = _root.ActiveDocument.ModifyRooms.Contains(AssessItemKeys.火災時の安全, True) _
                                                AndAlso (_root.ActiveDocument.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_5).Selected _
                                                OrElse _root.ActiveDocument.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_6).Selected)
            _menuBuildingFireLabel.Enabled = _menuBuildingFireButton.Enabled

            _menuBuildingDeterirationButton.Enabled = _root.ActiveDocument.ModifyRooms.Contains(AssessItemKeys.劣化の軽減, True)
            _menuBuildingDeterirationLabel.Enabled = _menuBuildingDeterirationButton.Enabled

            _menuBuildingMaintenanceButton.Enabled = _root.ActiveDocument.ModifyRooms.Contains(AssessItemKeys.維持管理, True)
            _menuBuildingMaintenanceLabel.Enabled = _menuBuildingMaintenanceButton.Enabled

            _menuBuildingUpdateButton.Enabled = _root.ActiveDocument.ModifyRooms.Contains(AssessItemKeys.更新対策, True)
            _menuBuildingUpdateLabel.Enabled = _menuBuildingUpdateButton.Enabled

            '住戸全体メニュー
            For Each unitControl As System.Windows.Forms.Control In _unitGroup.Controls
                ' Same wholesale disable for _unitGroup. Each block below can only switch a unit
                ' button on, so a unit button stays off unless all of its block's conditions hold.
                If TypeOf unitControl Is Button Then
                    CType(unitControl, Button).Enabled = False
                ElseIf TypeOf unitControl Is Label Then
                    CType(unitControl, Label).Enabled = False
                End If
            Next

            ' Reassigned before each assessment item check, so a command found for one item is
            ' never left in another button's Tag.
            Dim managed As WorkPageCommand

            ' A Nothing result skips the whole block, leaving the unit fire button disabled from
            ' the loop above.
            managed = _root.ActiveDocument.ModifyRooms.GetFirstValidWorkPageCommand(AssessItemKeys.火災時の安全)
            If managed IsNot Nothing Then
                Dim fireCastSelecteds As New List(Of EvaluationItemTypeKeys)

                fireCastSelecteds.Add(EvaluationItemTypeKeys.火災2_1)
                fireCastSelecteds.Add(EvaluationItemTypeKeys.火災2_2)
                fireCastSelecteds.Add(EvaluationItemTypeKeys.火災2_3)
                fireCastSelecteds.Add(EvaluationItemTypeKeys.火災2_4)
                fireCastSelecteds.Add(EvaluationItemTypeKeys.火災2_7)
                ' The list passed to the check holds 火災2_1 to 2_4 and 2_7; 2_5 and 2_6 are tested
                ' instead for the building fire menu.
                If _root.ActiveDocument.CheckEvaluationItemSelected(fireCastSelecteds) Then

                    _menuUnitFireButton.Enabled = True
                    _menuUnitFireLabel.Enabled = True
                    _menuUnitFireButton.Tag = managed
                End If
            End If

            managed = _root.ActiveDocument.ModifyRooms.GetFirstValidWorkPageCommand(AssessItemKeys.維持管理)
            If managed IsNot Nothing Then
                ' Maintenance has no evaluation item check, so a valid work page command alone
                ' enables it.
                _menuUnitMaintenanceButton.Enabled = True
                _menuUnitMaintenanceLabel.Enabled = True
                _menuUnitMaintenanceButton.Tag = managed
            End If

            managed = _root.ActiveDocument.ModifyRooms.GetFirstValidWorkPageCommand(AssessItemKeys.更新対策)
            If managed IsNot Nothing Then
                ' The renewal menu is gated on the single key 維持4_4 through the one-key overload,
                ' not on a list.
                If _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.維持4_4) Then
                    _menuUnitRenewalButton.Enabled = True
                    _menuUnitRenewalLabel.Enabled = True
                    _menuUnitRenewalButton.Tag = managed
                End If

            End If

            managed = _root.ActiveDocument.ModifyRooms.GetFirstValidWorkPageCommand(AssessItemKeys.温熱環境)
            If managed IsNot Nothing Then
                Dim thermalEvaluationItems As New List(Of EvaluationItemTypeKeys)

                thermalEvaluationItems.Add(EvaluationItemTypeKeys.温熱5_1)
                thermalEvaluationItems.Add(EvaluationItemTypeKeys.温熱5_2)

                ' Only 温熱5_1 and 温熱5_2 are passed; the Tag is set only when the check passes.
                If _root.ActiveDocument.CheckEvaluationItemSelected(thermalEvaluationItems) Then
                    _menuUnitThermalButton.Enabled = True
                    _menuUnitThermalLabel.Enabled = True
                    _menuUnitThermalButton.Tag = managed
                End If

            End If

            managed = _root.ActiveDocument.ModifyRooms.GetFirstValidWorkPageCommand(AssessItemKeys.空気環境)
            If managed IsNot Nothing Then
                Dim airEvaluationItems As New List(Of EvaluationItemTypeKeys)

                airEvaluationItems.Add(EvaluationItemTypeKeys.空気6_1)
                airEvaluationItems.Add(EvaluationItemTypeKeys.空気6_2)

                If _root.ActiveDocument.CheckEvaluationItemSelected(airEvaluationItems) Then

                    _menuUnitAirButton.Enabled = True
                    _menuUnitAirLabel.Enabled = True
                    _menuUnitAirButton.Tag = managed
                End If

            End If

            managed = _root.ActiveDocument.ModifyRooms.GetFirstValidWorkPageCommand(AssessItemKeys.光視環境)
            If managed IsNot Nothing Then
                ' The light menu needs both a valid command for 光視環境 and the single item 光視7_1.
                If _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.光視7_1) Then

                    _menuUnitLightButton.Enabled = True
                    _menuUnitLightLabel.Enabled = True
                    _menuUnitLightButton.Tag = managed
                End If

            End If

            managed = _root.ActiveDocument.ModifyRooms.GetFirstValidWorkPageCommand(AssessItemKeys.高齢者_専用)
            If managed IsNot Nothing Then
                ' The exclusive and common elderly menus are tested separately, against 高齢9_1 and
                ' 高齢9_2 respectively.
                If _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.高齢9_1) Then

                    _menuUnitOldPersonExclusiveButton.Enabled = True
                    _menuUnitOldPersonExclusiveLabel.Enabled = True
                    _menuUnitOldPersonExclusiveButton.Tag = managed
                End If

            End If

            managed = _root.ActiveDocument.ModifyRooms.GetFirstValidWorkPageCommand(AssessItemKeys.高齢者_共用)
            If managed IsNot Nothing Then
                If _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.高齢9_2) Then

                    _menuUnitOldPersonCommonButton.Enabled = True
                    _menuUnitOldPersonCommonLabel.Enabled = True
                    _menuUnitOldPersonCommonButton.Tag = managed
                End If

            End If

            managed = _root.ActiveDocument.ModifyRooms.GetFirstValidWorkPageCommand(AssessItemKeys.防犯)
            If managed IsNot Nothing Then
                If _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.防犯10_1) Then

                    _menuUnitSecurityButton.Enabled = True
                    _menuUnitSecurityLabel.Enabled = True
                    _menuUnitSecurityButton.Tag = managed
                End If

            End If

            managed = _root.ActiveDocument.ModifyRooms.GetFirstValidWorkPageCommand(AssessItemKeys.音環境)
            If managed IsNot Nothing Then
                Dim soundEvaluationItems As New List(Of EvaluationItemTypeKeys)
                soundEvaluationItems.Add(EvaluationItemTypeKeys.音8_1)
                soundEvaluationItems.Add(EvaluationItemTypeKeys.音8_2)
                soundEvaluationItems.Add(EvaluationItemTypeKeys.音8_3)
                soundEvaluationItems.Add(EvaluationItemTypeKeys.音8_4)
                ' The four sound items 音8_1 to 音8_4 go into one list check.
                If _root.ActiveDocument.CheckEvaluationItemSelected(soundEvaluationItems) Then
                    _menuUnitSoundButton.Enabled = True
                    _menuUnitSoundLabel.Enabled = True
                    _menuUnitSoundButton.Tag = managed
                End If
            End If

            managed = _root.ActiveDocument.ModifyRooms.GetFirstValidWorkPageCommand(AssessItemKeys.長期使用構造等)
            If managed IsNot Nothing Then
                Dim longItems As New List(Of EvaluationItemTypeKeys)
                longItems.Add(EvaluationItemTypeKeys.長期要否)
                ' The list overload is used here with a single element, 長期要否.
                If _root.ActiveDocument.CheckEvaluationItemSelected(longItems) Then

                    _menuLongTermButton.Enabled = True
                    _menuLongTermLabel.Enabled = True
                    _menuLongTermButton.Tag = managed
                End If
            End If

            '液状化メニュー
            liquefactionFlag = _root.ActiveDocument.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.地盤の液状化に関する情報提供)
            ' Both summary flags must be True; either one False keeps the liquefaction button and
            ' label off.
            reportIsInputted = _root.ActiveDocument.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.液状化情報は申出書による)

            _menuLiquefactionButton.Enabled = liquefactionFlag AndAlso reportIsInputted
            _menuLiquefactionLabel.Enabled = liquefactionFlag AndAlso reportIsInputted

            'その他項目
            For Each infoControl As System.Windows.Forms.Control In _projectInformationGroupBox.Controls
                ' Unlike the building and unit groups, this group follows roomDecided both ways,
                ' so every Button and Label in it is turned on as well as off.
                If TypeOf infoControl Is Button Then
                    CType(infoControl, Button).Enabled = roomDecided
                ElseIf TypeOf infoControl Is Label Then
                    CType(infoControl, Label).Enabled = roomDecided
                End If
            Next


            ' After evaluation the 評価済み image is shown and the state label text is cleared; before
            ' it, a frame image and GetProjectStateText are shown instead.
            If _root.ActiveDocument.Properties.Evaluated Then
                '評価確定後ならば、「評価済み」の表示とする。
                _evaluatedPictureBox.Visible = _root.ActiveDocument.Properties.Evaluated
                _evaluatedPictureBox.BackgroundImage = My.Resources.評価済み
                _projectStateLabel.Text = ""
                _projectStateLabel.Enabled = True
            Else
                '評価確定前ならば、「評価中」等の表示とする。
                '（屋根かけ工事中の場合は、その他の値で判断。）
                _evaluatedPictureBox.Visible = True
                _evaluatedPictureBox.BackgroundImage = My.Resources.汎用フレーム
                _projectStateLabel.Text = GetProjectStateText()
                ' The picture box and the state label are enabled only when ReceiptNumber has at
                ' least one character.
                _evaluatedPictureBox.Enabled = _root.ActiveDocument.Properties.ReceiptNumber.Length > 0
                _projectStateLabel.Enabled = _evaluatedPictureBox.Enabled
            End If
            '版構成の表示
            _evaluatedToolStripLabel.Visible = _root.ActiveDocument.Properties.Evaluated

            ' The receipt number button is enabled on every refresh, whatever the document state.
            _isueReceptNumberButton.Enabled = True

            'チェック完了メニューの更新は評価未確定なら実行可能とします。
            _checkCompletedButton.Enabled = Not _root.ActiveDocument.Properties.Evaluated
            _betweenCheckButton.Enabled = _checkCompletedButton.Enabled

            '履歴メニューは、編集で必ず編集履歴（つまりは版）が作られるため、履歴が一つでも作成されていれば常に実行可能とします。
            _revisionHistoryButton.Enabled = _root.ActiveDocument.RevisionHistories.Count > 0

            '版構成は、履歴メニュー（ファイルログを含む）の更新に対連動して状態を保持します。
            _evaluatedButton.Enabled = _root.ActiveDocument.RevisionHistories.Count > 0

            _modifyDisplayItemLabel.Visible = True
            _modifyDisplayItemButton.Visible = True
            ' Design modification and construction document export appear only after evaluation.
            _modifyDesignButton.Visible = _root.ActiveDocument.Properties.Evaluated

            _exportConstructionDocumentButton.Visible = _root.ActiveDocument.Properties.Evaluated

            ' The construction start button and its panel are hidden on every refresh in this
            ' mode.
            _startConstructionButton.Visible = False
            _constructionModePanel.Visible = False

            'ステータスバーの更新
            If roomDecided Then
                StatusLabel.Text = "処理を選択してください。"
            ElseIf decided Then
                StatusLabel.Text = "住戸構成図の変更(任意)、および変更する表示事項を選択してください。"
            Else
                StatusLabel.Text = "変更概要を入力してください。"
            End If

            ' Repaints the information pane after all the state changes above.
            _informationPanePanel.Refresh()
        End Sub

#End Region

    End Class
End Namespace
