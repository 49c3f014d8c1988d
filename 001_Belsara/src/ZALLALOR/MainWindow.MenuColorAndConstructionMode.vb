' Drives the enabled state and colour of the main window's menu buttons for the active document.
' RefreshConstructionModeButtonState decides which buttons and labels are usable and writes a
' guidance message to the status label. It bases this on the document's modify-room list, the
' 住戸範囲区分 value, the selected evaluation items and flags such as RoomDecided and Evaluated, and it
' stores the matching work page command in the Tag of each unit button it enables.
' RefreshMenuButtonBackColor colours each button by whether its data has been entered, and sets
' the shared _noEvaluate flag when a checked button comes out pink. Because the colours depend on
' each button's Enabled value, they reflect the current state only when computed after the
' enabling pass.
Imports Belsara.DocumentObjects
Imports Belsara.DataObjectBase
Imports Belsara.FixedDataObjects
Imports Belsara.CommandObjects
Imports ZALLALOR

Namespace ZALLALOR
Partial Public Class MainWindow
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Colours each menu button to show input progress: PaleGreen when its data is present,
    ''' LightPink when it is missing, and the system control colour when the button is disabled or
    ''' no document is open. It also recomputes _noEvaluate as a side effect.
    ''' </summary>
    Public Sub RefreshMenuButtonBackColor()

        Dim greenColor As Color = Color.PaleGreen
        Dim redColor As Color = Color.LightPink
        Dim systemColor As Color = SystemColors.Control

        ' With no active document, every listed button is reset to the neutral colour and
        ' _noEvaluate is left unchanged. _modifyDisplayItemButton is not touched on this branch.
        If _root.ActiveDocument Is Nothing Then

            _menuApplicationButton.BackColor = systemColor
            _menuDiagramButton.BackColor = systemColor
            _menuBuildingStructureButton.BackColor = systemColor
            _menuBuildingFireButton.BackColor = systemColor
            _menuBuildingDeterirationButton.BackColor = systemColor
            _menuBuildingMaintenanceButton.BackColor = systemColor
            _menuBuildingUpdateButton.BackColor = systemColor
            _menuUnitFireButton.BackColor = systemColor
            _menuUnitMaintenanceButton.BackColor = systemColor
            _menuUnitRenewalButton.BackColor = systemColor
            _menuUnitThermalButton.BackColor = systemColor
            _menuUnitAirButton.BackColor = systemColor
            _menuUnitLightButton.BackColor = systemColor
            _menuUnitOldPersonExclusiveButton.BackColor = systemColor
            _menuUnitOldPersonCommonButton.BackColor = systemColor
            _menuUnitSecurityButton.BackColor = systemColor
            _menuUnitSoundButton.BackColor = systemColor
            _menuLongTermButton.BackColor = systemColor
            _menuLiquefactionButton.BackColor = systemColor



        Else

            Dim document As Document = _root.ActiveDocument
            Dim complete As Boolean
            complete = False

            ' In the two construction modes, application input counts as complete only when both
            ' the summary and the construction outline dictionaries hold at least one entry. Other
            ' modes rely on the document's own IsApplicationInputted flag.
            If _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.建設 Or _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
                If _root.ActiveDocument.ApplicationSummary.DataDictionary.Count > 0 And _root.ActiveDocument.ApplicationConstructionOutline.DataDictionary.Count > 0 Then
                    complete = True
                End If
            Else
                If document.IsApplicationInputted Then

                    complete = True

                End If
            End If
            ' _noEvaluate starts false on each refresh and is set true by any later check whose
            ' button ends up pink, so it reflects only the current pass.
            _noEvaluate = False

            ' The outer If wins: a disabled button always gets the system colour, whether or not
            ' its data is complete, and therefore can never set _noEvaluate. For example, an
            ' enabled application button in 建設 mode with 3 summary entries and 0 outline entries
            ' turns pink and sets _noEvaluate.
            _menuApplicationButton.BackColor = If _
            (_menuApplicationButton.Enabled, If(complete, greenColor, redColor), systemColor)

            If _menuApplicationButton.BackColor = redColor _
            Then _noEvaluate = True

            ' The diagram counts as entered as soon as it has at least one floor.
            complete = document.DiagramRoot.Floors.Count > 0

            _menuDiagramButton.BackColor = If _
            (_menuDiagramButton.Enabled, If(complete, greenColor, redColor), systemColor)

            If _menuDiagramButton.BackColor = redColor _
            Then _noEvaluate = True

            ' Each building-level item is complete when its data dictionary is non-empty. The
            ' unit-level items further down delegate the check to IsInputAssessItemCompleted with
            ' their assess item key.
            If document.BuildingStructureReinforceConcrete.DataDictionary.Count > 0 Then

                complete = True

            Else

                complete = False

            End If

            _menuBuildingStructureButton.BackColor = If _
            (_menuBuildingStructureButton.Enabled, If(complete, greenColor, redColor), systemColor)

            If _menuBuildingStructureButton.BackColor = redColor _
            Then _noEvaluate = True


            complete = document.BuildingFire.DataDictionary.Count > 0

            _menuBuildingFireButton.BackColor = If _
            (_menuBuildingFireButton.Enabled, If(complete, greenColor, redColor), systemColor)

            If _menuBuildingFireButton.BackColor = redColor _
            Then _noEvaluate = True


            complete = document.BuildingDeterioration.DataDictionary.Count > 0

            _menuBuildingDeterirationButton.BackColor = If _
            (_menuBuildingDeterirationButton.Enabled, If(complete, greenColor, redColor), systemColor)

            If _menuBuildingDeterirationButton.BackColor = redColor _
            Then _noEvaluate = True

            complete = document.BuildingMaintenance.DataDictionary.Count > 0

            _menuBuildingMaintenanceButton.BackColor = If _
            (_menuBuildingMaintenanceButton.Enabled, If(complete, greenColor, redColor), systemColor)

            If _menuBuildingMaintenanceButton.BackColor = redColor _
            Then _noEvaluate = True

            complete = document.BuildingRenewal.DataDictionary.Count > 0

            _menuBuildingUpdateButton.BackColor = If _
            (_menuBuildingUpdateButton.Enabled, If(complete, greenColor, redColor), systemColor)

            If _menuBuildingUpdateButton.BackColor = redColor _
            Then _noEvaluate = True


            ' Unit buttons use IsInputAssessItemCompleted rather than a dictionary count, so
            ' completeness there depends on that method's rules for each AssessItemKeys value.
            complete = IsInputAssessItemCompleted(AssessItemKeys.火災時の安全)

            _menuUnitFireButton.BackColor = If _
            (_menuUnitFireButton.Enabled, If(complete, greenColor, redColor), systemColor)

            If _menuUnitFireButton.BackColor = redColor _
            Then _noEvaluate = True

            complete = IsInputAssessItemCompleted(AssessItemKeys.維持管理)

            _menuUnitMaintenanceButton.BackColor = If _
            (_menuUnitMaintenanceButton.Enabled, If(complete, greenColor, redColor), systemColor)

            If _menuUnitMaintenanceButton.BackColor = redColor _
            Then _noEvaluate = True

            complete = IsInputAssessItemCompleted(AssessItemKeys.更新対策)

            _menuUnitRenewalButton.BackColor = If _
            (_menuUnitRenewalButton.Enabled, If(complete, greenColor, redColor), systemColor)

            If _menuUnitRenewalButton.BackColor = redColor _
            Then _noEvaluate = True

            complete = IsInputAssessItemCompleted(AssessItemKeys.温熱環境)

            _menuUnitThermalButton.BackColor = If _
            (_menuUnitThermalButton.Enabled, If(complete, greenColor, redColor), systemColor)

            If _menuUnitThermalButton.BackColor = redColor _
            Then _noEvaluate = True

            complete = IsInputAssessItemCompleted(AssessItemKeys.空気環境)

            _menuUnitAirButton.BackColor = If _
            (_menuUnitAirButton.Enabled, If(complete, greenColor, redColor), systemColor)

            If _menuUnitAirButton.BackColor = redColor _
            Then _noEvaluate = True

            complete = IsInputAssessItemCompleted(AssessItemKeys.光視環境)

            _menuUnitLightButton.BackColor = If _
            (_menuUnitLightButton.Enabled, If(complete, greenColor, redColor), systemColor)

            If _menuUnitLightButton.BackColor = redColor _
            Then _noEvaluate = True


            complete = IsInputAssessItemCompleted(AssessItemKeys.高齢者_専用)

            _menuUnitOldPersonExclusiveButton.BackColor = If _
            (_menuUnitOldPersonExclusiveButton.Enabled, If(complete, greenColor, redColor), systemColor)

            If _menuUnitOldPersonExclusiveButton.BackColor = redColor _
            Then _noEvaluate = True

            complete = IsInputAssessItemCompleted(AssessItemKeys.高齢者_共用)

            _menuUnitOldPersonCommonButton.BackColor = If _
            (_menuUnitOldPersonCommonButton.Enabled, If(complete, greenColor, redColor), systemColor)

            If _menuUnitOldPersonCommonButton.BackColor = redColor _
            Then _noEvaluate = True


            complete = IsInputAssessItemCompleted(AssessItemKeys.防犯)

            _menuUnitSecurityButton.BackColor = If _
            (_menuUnitSecurityButton.Enabled, If(complete, greenColor, redColor), systemColor)

            If _menuUnitSecurityButton.BackColor = redColor _
            Then _noEvaluate = True

            complete = IsInputAssessItemCompleted(AssessItemKeys.音環境)

            _menuUnitSoundButton.BackColor = If _
            (_menuUnitSoundButton.Enabled, If(complete, greenColor, redColor), systemColor)

            If _menuUnitSoundButton.BackColor = redColor _
            Then _noEvaluate = True

            ' The display-item button is only judged in 変更 mode, where RoomDecided decides green
            ' or pink. In every other mode it is forced to the neutral colour.
            If _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then

                _modifyDisplayItemButton.BackColor = If _
                (_modifyDisplayItemButton.Enabled, If(_root.ActiveDocument.Properties.RoomDecided, greenColor, redColor), systemColor)

                If _modifyDisplayItemButton.BackColor = redColor _
                Then _noEvaluate = True

            Else

                _modifyDisplayItemButton.BackColor = systemColor

                If _modifyDisplayItemButton.BackColor = redColor _
                Then _noEvaluate = True

            End If


            complete = False
            ' Long-term input is complete only when all six long-term data sets each hold at least
            ' one entry. AndAlso stops at the first empty one.
            If document.LongTermDeterioration.DataDictionary.Count > 0 AndAlso document.LongTermEarthquake.DataDictionary.Count > 0 AndAlso document.LongTermVariability.DataDictionary.Count > 0 AndAlso document.LongTermMaintenance.DataDictionary.Count > 0 AndAlso document.LongTermOldPerson.DataDictionary.Count > 0 AndAlso document.LongTermEco.DataDictionary.Count > 0 Then
                complete = True
            End If

            '開始時期による変更建設申請は長期使用構造等（可変性）を含んだ住戸の含有確認チェック
            If complete AndAlso _root.ActiveDocument.Properties.TimingOfApplication >= TimingOfApplicationKeys.着工1以降_1年限 AndAlso _root.ActiveDocument.GetEnableLongTermInputCeilingSheet > 0 Then
                ' When the application timing is at or after 着工1以降_1年限 and the ceiling-sheet count
                ' is positive, the long-term item also needs the 可変性 assess item to be complete.
                ' Otherwise an otherwise complete long-term set is turned back to pink.
                If IsInputAssessItemCompleted(AssessItemKeys.長期使用構造等_可変性) = False Then
                    complete = False
                End If
            End If

            _menuLongTermButton.BackColor = If _
            (_menuLongTermButton.Enabled, If(complete, greenColor, redColor), systemColor)

            If _menuLongTermButton.BackColor = redColor _
            Then _noEvaluate = True

            ' Liquefaction counts as entered when the ApplicationLiquefaction object exists. The
            ' button uses Transparent instead of green and has no _noEvaluate check, so missing
            ' liquefaction data never blocks evaluation through this flag.
            complete = (Not _root.ActiveDocument.ApplicationLiquefaction Is Nothing)

            _menuLiquefactionButton.BackColor = If _
            (_menuLiquefactionButton.Enabled, If(complete, Color.Transparent, redColor), systemColor)

            document = Nothing

        End If

    End Sub

    ''' <summary>
    ''' Sets which buttons and labels are enabled or visible for the construction-mode screen,
    ''' assigns their commands and picks the status message. It reads _root.ActiveDocument
    ''' throughout without a Nothing check, so it requires an open document.
    ''' </summary>
    Public Sub RefreshConstructionModeButtonState()

        ' Starting construction is allowed only while no rooms are marked for modification and
        ' 住戸範囲区分 is not 3. For example, 0 modify rooms with 区分 2 enables the button, while 区分 3
        ' disables it.
        _startConstructionButton.Enabled = _
        (_root.ActiveDocument.ModifyRooms.Count = 0 And _
        _root.ActiveDocument.ApplicationConstructionOutline.GetIntValue(DocumentApplicationConstructionOutlineKeys.住戸範囲区分) <> 3)

        ' Keeps the function panel 6 pixels below the construction-mode panel, so the layout
        ' follows that panel's current height.
        _functionPanel.Location = New Point(_functionPanel.Left, _constructionModePanel.Bottom + 6)

        _modifyCountLabel.Visible = False
        _unitEvaluateItemSelectToolStripMenuItem.Enabled = False
        _menuDiagramLabel.Text = "住戸構成図"
        _menuApplicationLabel.Text = "申請情報"
        _menuApplicationButton.Enabled = True
        _menuApplicationLabel.Enabled = True
        _menuApplicationButton.Tag = _root.Commands.Application_Summary

        ' The diagram button becomes usable only once at least one modify room exists.
        Dim roomEffective As Boolean = _root.ActiveDocument.ModifyRooms.Count > 0
        _menuDiagramButton.Enabled = roomEffective
        _menuDiagramLabel.Enabled = roomEffective

        Dim roomStateEffective As Boolean = False

        ' Only 住戸範囲区分 values 1, 2 and 3 make the room state effective. Any other value, including
        ' 0, keeps the display-item controls disabled even when rooms exist.
        Select Case _root.ActiveDocument.ApplicationConstructionOutline.GetIntValue(DocumentApplicationConstructionOutlineKeys.住戸範囲区分)

            Case 1, 2, 3

                roomStateEffective = True

        End Select

        _modifyDisplayItemButton.Enabled = (roomEffective AndAlso roomStateEffective)
        _modifyDisplayItemLabel.Enabled = (roomEffective AndAlso roomStateEffective)

        ' Result confirmation is always open once rooms are decided. Before that, it follows
        ' whether the application information has been entered.
        If _root.ActiveDocument.Properties.RoomDecided = True Then
            _menuConfirmResultButton.Enabled = True
            _menuConfirmResultLabel.Enabled = True
        Else
            _menuConfirmResultButton.Enabled = _root.ActiveDocument.IsApplicationInputted
            _menuConfirmResultLabel.Enabled = _menuConfirmResultButton.Enabled
        End If
        ' Captured here so the status message at the end can give the decided-rooms case priority.
        Dim inputCompletedDesignFile As Boolean = _root.ActiveDocument.Properties.RoomDecided

        ' Every button and label in the building group is disabled first, then the five building
        ' items below are re-enabled one by one. Anything not re-enabled stays off, and controls
        ' of other types are left as they are.
        For Each control As Control In _buildingGroup.Controls

            If TypeOf control Is Button Then

                DirectCast(control, Button).Enabled = False

            ElseIf TypeOf control Is Label Then

                DirectCast(control, Label).Enabled = False

            End If

        Next

        _menuBuildingStructureButton.Enabled = _root.ActiveDocument.ModifyRooms.Contains(AssessItemKeys.構造の安定, True)

        _menuBuildingStructureLabel.Enabled = _menuBuildingStructureButton.Enabled

        ' The building fire item needs a modify room for 火災時の安全 plus either evaluation item 火災2_5
        ' or 火災2_6 to be selected.
        _menuBuildingFireButton.Enabled = _
        _root.ActiveDocument.ModifyRooms.Contains(AssessItemKeys.火災時の安全, True) AndAlso _
        (_root.ActiveDocument.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_5).Selected = True OrElse _
         _root.ActiveDocument.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_6).Selected = True)

        _menuBuildingFireLabel.Enabled = _menuBuildingFireButton.Enabled

        _menuBuildingDeterirationButton.Enabled = _root.ActiveDocument.ModifyRooms.Contains(AssessItemKeys.劣化の軽減, True)

        _menuBuildingDeterirationLabel.Enabled = _menuBuildingDeterirationButton.Enabled

        _menuBuildingMaintenanceButton.Enabled = _root.ActiveDocument.ModifyRooms.Contains(AssessItemKeys.維持管理, True)

        _menuBuildingMaintenanceLabel.Enabled = _menuBuildingMaintenanceButton.Enabled

        _menuBuildingUpdateButton.Enabled = _root.ActiveDocument.ModifyRooms.Contains(AssessItemKeys.更新対策, True)

        _menuBuildingUpdateLabel.Enabled = _menuBuildingUpdateButton.Enabled

        ' The unit group gets the same reset. A unit button is re-enabled only when
        ' GetFirstValidWorkPageCommand returns a command for its assess item and, for most items,
        ' the listed evaluation items pass CheckEvaluationItemSelected. Tag is assigned only when
        ' a button is enabled, so a button left disabled keeps whatever Tag it already had.
        For Each control As Control In _unitGroup.Controls

            If TypeOf control Is Button Then

                DirectCast(control, Button).Enabled = False

            ElseIf TypeOf control Is Label Then

                DirectCast(control, Label).Enabled = False

            End If

        Next

        Dim command As WorkPageCommand


        command = _root.ActiveDocument.ModifyRooms.GetFirstValidWorkPageCommand(AssessItemKeys.火災時の安全)

        If Not command Is Nothing Then

            ' The unit fire item is gated on evaluation items 2_1 to 2_4 and 2_7. 2_5 and 2_6
            ' belong to the building fire item above.
            Dim keys As New List(Of EvaluationItemTypeKeys)

            keys.Add(EvaluationItemTypeKeys.火災2_1)
            keys.Add(EvaluationItemTypeKeys.火災2_2)
            keys.Add(EvaluationItemTypeKeys.火災2_3)
            keys.Add(EvaluationItemTypeKeys.火災2_4)
            keys.Add(EvaluationItemTypeKeys.火災2_7)

            If _root.ActiveDocument.CheckEvaluationItemSelected(keys) Then

                _menuUnitFireButton.Enabled = True
                _menuUnitFireLabel.Enabled = True
                _menuUnitFireButton.Tag = command

            End If

        End If

        ' Maintenance and thermal need only a valid work page command, with no evaluation-item
        ' check.
        command = _root.ActiveDocument.ModifyRooms.GetFirstValidWorkPageCommand(AssessItemKeys.維持管理)

        If Not command Is Nothing Then

            _menuUnitMaintenanceButton.Enabled = True
            _menuUnitMaintenanceLabel.Enabled = True
            _menuUnitMaintenanceButton.Tag = command

        End If

        command = _root.ActiveDocument.ModifyRooms.GetFirstValidWorkPageCommand(AssessItemKeys.更新対策)

        If Not command Is Nothing Then

            If _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.維持4_4) Then

                _menuUnitRenewalButton.Enabled = True
                _menuUnitRenewalLabel.Enabled = True
                _menuUnitRenewalButton.Tag = command

            End If

        End If

        command = _root.ActiveDocument.ModifyRooms.GetFirstValidWorkPageCommand(AssessItemKeys.温熱環境)

        If Not command Is Nothing Then

            _menuUnitThermalButton.Enabled = True
            _menuUnitThermalLabel.Enabled = True
            _menuUnitThermalButton.Tag = command

        End If

        command = _root.ActiveDocument.ModifyRooms.GetFirstValidWorkPageCommand(AssessItemKeys.空気環境)

        If Not command Is Nothing Then

            Dim keys As New List(Of EvaluationItemTypeKeys)

            keys.Add(EvaluationItemTypeKeys.空気6_1)
            keys.Add(EvaluationItemTypeKeys.空気6_2)

            If _root.ActiveDocument.CheckEvaluationItemSelected(keys) Then

                _menuUnitAirButton.Enabled = True
                _menuUnitAirLabel.Enabled = True
                _menuUnitAirButton.Tag = command

            End If

        End If

        command = _root.ActiveDocument.ModifyRooms.GetFirstValidWorkPageCommand(AssessItemKeys.光視環境)

        If Not command Is Nothing Then

            If _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.光視7_1) Then

                _menuUnitLightButton.Enabled = True
                _menuUnitLightLabel.Enabled = True
                _menuUnitLightButton.Tag = command

            End If

        End If

        command = _root.ActiveDocument.ModifyRooms.GetFirstValidWorkPageCommand(AssessItemKeys.高齢者_専用)

        If Not command Is Nothing Then

            If _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.高齢9_1) Then

                _menuUnitOldPersonExclusiveButton.Enabled = True
                _menuUnitOldPersonExclusiveLabel.Enabled = True
                _menuUnitOldPersonExclusiveButton.Tag = command

            End If

        End If

        command = _root.ActiveDocument.ModifyRooms.GetFirstValidWorkPageCommand(AssessItemKeys.高齢者_共用)

        If Not command Is Nothing Then

            If _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.高齢9_2) Then

                _menuUnitOldPersonCommonButton.Enabled = True
                _menuUnitOldPersonCommonLabel.Enabled = True
                _menuUnitOldPersonCommonButton.Tag = command

            End If

        End If

        command = _root.ActiveDocument.ModifyRooms.GetFirstValidWorkPageCommand(AssessItemKeys.防犯)

        If Not command Is Nothing Then

            If _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.防犯10_1) Then

                _menuUnitSecurityButton.Enabled = True
                _menuUnitSecurityLabel.Enabled = True
                _menuUnitSecurityButton.Tag = command

            End If

        End If

        command = _root.ActiveDocument.ModifyRooms.GetFirstValidWorkPageCommand(AssessItemKeys.音環境)

        If Not command Is Nothing Then

            Dim keys As New List(Of EvaluationItemTypeKeys)

            keys.Add(EvaluationItemTypeKeys.音8_1)
            keys.Add(EvaluationItemTypeKeys.音8_2)
            keys.Add(EvaluationItemTypeKeys.音8_3)
            keys.Add(EvaluationItemTypeKeys.音8_4)

            If _root.ActiveDocument.CheckEvaluationItemSelected(keys) Then

                _menuUnitSoundButton.Enabled = True
                _menuUnitSoundLabel.Enabled = True
                _menuUnitSoundButton.Tag = command

            End If

        End If


        ' Both summary flags must be true for the liquefaction controls to be enabled. The
        ' variable names are kept as they stand.
        Dim notParking As Boolean = _
            _root.ActiveDocument.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.地盤の液状化に関する情報提供)
        Dim notFiveStorales As Boolean = _
            _root.ActiveDocument.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.液状化情報は申出書による)

        _menuLiquefactionButton.Enabled = notParking AndAlso notFiveStorales
        _menuLiquefactionLabel.Enabled = notParking AndAlso notFiveStorales

        ' All buttons and labels in the project information group are always enabled in this mode.
        For Each control As Control In _projectInformationGroupBox.Controls

            If TypeOf control Is Button Then

                DirectCast(control, Button).Enabled = True

            ElseIf TypeOf control Is Label Then

                DirectCast(control, Label).Enabled = True

            End If

        Next

        ' An evaluated document shows the evaluated image. Otherwise the picture box is hidden
        ' with the generic frame image, and it and the state label are enabled only when a receipt
        ' number has been entered.
        If _root.ActiveDocument.Properties.Evaluated = True Then

            _evaluatedPictureBox.Visible = _root.ActiveDocument.Properties.Evaluated
            _evaluatedPictureBox.BackgroundImage = My.Resources.評価済み
            _projectStateLabel.Text = ""
            _projectStateLabel.Enabled = True

        Else

            _evaluatedPictureBox.Visible = False
            _evaluatedPictureBox.BackgroundImage = My.Resources.汎用フレーム
            _projectStateLabel.Text = ""
            _evaluatedPictureBox.Enabled = _root.ActiveDocument.Properties.ReceiptNumber.Length > 0
            _projectStateLabel.Enabled = _evaluatedPictureBox.Enabled

        End If

        _evaluatedToolStripLabel.Visible = _root.ActiveDocument.Properties.Evaluated

        ' In this mode, receipt-number issuing is always off and both check buttons are always on.
        _isueReceptNumberButton.Enabled = False

        _checkCompletedButton.Enabled = True

        _betweenCheckButton.Enabled = _checkCompletedButton.Enabled

        ' Revision history and the evaluated button both need at least one recorded revision.
        _revisionHistoryButton.Enabled = _root.ActiveDocument.RevisionHistories.Count > 0

        _evaluatedButton.Enabled = _root.ActiveDocument.RevisionHistories.Count > 0

        _modifyDisplayItemLabel.Visible = True

        _modifyDisplayItemButton.Visible = True

        ' Design modification and construction document export are offered only after evaluation.
        _modifyDesignButton.Visible = _root.ActiveDocument.Properties.Evaluated

        _exportConstructionDocumentButton.Visible = _root.ActiveDocument.Properties.Evaluated

        'MainWindow上の処理メッセージの表示はここでおこなう
        If inputCompletedDesignFile = True Then

            ' The status message is chosen in priority order: rooms decided (with a separate text
            ' for 区分 3), then modify rooms present, then the construction application report not
            ' yet imported, then 区分 0, then a generic prompt.
            If _root.ActiveDocument.ApplicationConstructionOutline.GetIntValue(DocumentApplicationConstructionOutlineKeys.住戸範囲区分) = 3 Then
                Me.StatusLabel.Text = "他に変更がなければ申請ファイルの作成を行ってください。"
            Else
                Me.StatusLabel.Text = "設計内容の変更が終了したら申請ファイルの作成を行ってください。"
            End If


        ElseIf roomEffective = True Then
            Me.StatusLabel.Text = "住戸構成図の変更(任意)、および変更する表示事項を選択してください。"

        ElseIf _root.ActiveDocument.Properties.ConstructionApplicationReportImported = False Then
            Me.StatusLabel.Text = "申請情報から建設評価申請書のインポートを行ってください。"
        Else
            If _root.ActiveDocument.ApplicationConstructionOutline.GetIntValue(DocumentApplicationConstructionOutlineKeys.住戸範囲区分) = 0 Then
                Me.StatusLabel.Text = "設計評価からの変更内容一覧の入力、および評価書データの作成処理を行ってください。"
            Else
                Me.StatusLabel.Text = "処理を選択してください。"
            End If

        End If

        ' Forces the information pane to repaint immediately so it shows the updated states.
        _informationPanePanel.Refresh()

    End Sub

End Class
End Namespace
