' Decides whether the per-unit input for one assessment item is complete, shows the active
' project's details and mode-dependent panels on the main window, and dispatches main-menu button
' clicks to commands. All three members read the shared `_root.ActiveDocument`.
' `IsInputAssessItemCompleted` dereferences it without a check, so it needs an open document.
' `MenuButton_Click` may redirect a button to another command, runs the command, and then, while
' the window is still open, calls `RefreshProjectInformation` together with the title and
' tool-strip refreshes. This keeps the labels and panels in step with whatever the command
' changed.
Imports ZALLALOR.Controls
Imports ZALLALOR.Exporter
Imports ZALLALOR.Importer
Imports ZALLALOR.Interface
Imports FENLANIX.CommonClass
Imports FENLANIX.CommonClass.Interface
Imports FENLANIX.FormCommon
Imports FENLANIX.FormCommon.Interface
Imports Belsara.BaseCollections
Imports Belsara.CommandObjects
Imports Belsara.DocumentObjects
Imports Belsara.ElTabelle
Imports Belsara.FixedDataObjects
Imports Belsara.UserControls.Extensions
Imports Belsara.UserControls.Utility
Imports Belsara.UserControls
Imports Belsara.Utility

Namespace ZALLALOR
''' <summary>
''' メインウィンドウ
''' </summary>
''' <remarks></remarks>
Partial Public Class MainWindow
    Inherits System.Windows.Forms.Form

    '  表のルート

    Private Function IsInputAssessItemCompleted(ByVal key As AssessItemKeys) As Boolean

        ' `allTargetsEntered` is the returned verdict. `hasErrors` is only ever set by the 火災2_7
        ' check in the generic branch, and it is applied there after the per-group counts.
        Dim allTargetsEntered As Boolean = False
        Dim hasErrors As Boolean = False

        ' Renewal branch. The target units are the valid units with 維持4_4 selected. Completion
        ' means every target unit appears in at least one design entry's unit-key list.
        If key = AssessItemKeys.更新対策 Then
            Dim unitRenewal As Belsara.DocumentObjects.DocumentUnitRenewal = _root.ActiveDocument.UnitRenewal
            Dim targetUnitAll As New List(Of DiagramRoom)

            '更新性 ステータスグループ ユニット入力対象：設計内容数のみ必須

            For Each Unit As DiagramRoom In _root.ActiveDocument.DiagramRoot.Rooms.ToValidUnitsEx
                If Unit.EvaluationItemSelectedStates(EvaluationItemTypeKeys.維持4_4).Selected = True Then
                    targetUnitAll.Add(Unit)
                End If
            Next

            ' In change mode the target set is replaced, not filtered. Only the current rooms of
            ' modified units whose change list includes the renewal page count as targets.
            If _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                targetUnitAll.Clear()

                For Each Unit As Belsara.DocumentObjects.ModifyRoom In _root.ActiveDocument.ModifyRooms
                    ' Several modified units can share one `CurrentRoom`, so the `Contains` check
                    ' keeps each room in the target list once.
                    If Unit.ModifyItems.Contains(WorkPageKeys.住戸_更新対策) = True AndAlso targetUnitAll.Contains(Unit.CurrentRoom) = False Then
                        targetUnitAll.Add(Unit.CurrentRoom)
                    End If
                Next
            End If

            Dim targetUnitEntered As New List(Of DiagramRoom)
            Dim enteredUnitCount As Integer = 0

            ' Each design entry stores its rooms as one comma-separated string of room keys. When
            ' the entry count is 0 the loop does not run and `enteredUnitCount` stays 0.
            For i As Integer = 0 To unitRenewal.GetIntValue(DocumentUnitRenewalKeys.設計内容数) - 1
                Dim unitKeyString As String = unitRenewal.GetValue(unitRenewal.GetDataKey(i, DocumentUnitRenewalKeys.住戸Key, 0))

                ' For example, "3,7,x" splits into three parts. "3" and "7" are looked up, and "x"
                ' fails `TryParse` and is ignored. Keys with no matching room are also ignored.
                Dim tmpUnitKeyArray() As String = unitKeyString.Split(","c)
                For m As Integer = 0 To tmpUnitKeyArray.Count - 1
                    Dim unitKey As Integer = 0

                    If Integer.TryParse(tmpUnitKeyArray(m), unitKey) = True AndAlso _root.ActiveDocument.DiagramRoot.Rooms.Contains(unitKey) = True Then

                        Dim diaRoom As DiagramRoom = _root.ActiveDocument.DiagramRoot.Rooms(unitKey)
                        ' Rooms outside the target set are skipped, so they cannot inflate the
                        ' count and make a smaller target set look complete.
                        If targetUnitAll.Contains(diaRoom) = False Then
                            Continue For
                        End If

                        ' Even a targeted room only counts when 維持4_4 is selected on it. In change
                        ' mode, a modified room without that selection stays in the target list
                        ' but is never counted, so the result is False.
                        If diaRoom.EvaluationItemSelectedStates(EvaluationItemTypeKeys.維持4_4).Selected = True Then
                            ' A room listed in two design entries is counted once, because
                            ' `targetUnitEntered` records the rooms already counted.
                            If targetUnitEntered.Contains(diaRoom) = False Then
                                targetUnitEntered.Add(diaRoom)
                                enteredUnitCount += 1
                            End If
                        End If
                    End If
                Next
            Next

            ' Take 4 targets with entries listing 1, 2, 2 and 3: the count is 3, so the result is
            ' False. With no targets and no entries, 0 = 0 gives True.
            allTargetsEntered = targetUnitAll.Count = enteredUnitCount

        ElseIf key = AssessItemKeys.長期使用構造等_可変性 Then
            ' Long-term variability branch. The targets are the valid units for which
            ' `IsLongTerm(False)` is True. The counting below mirrors the renewal branch.
            Dim longTermVariability As Belsara.DocumentObjects.DocumentLongTermVariability = _root.ActiveDocument.LongTermVariability
            Dim targetUnitAll As New List(Of DiagramRoom)

            For Each Unit As DiagramRoom In _root.ActiveDocument.DiagramRoot.Rooms.ToValidUnitsEx
                If Unit.IsLongTerm(False) = True Then
                    targetUnitAll.Add(Unit)
                End If
            Next

            Dim targetUnitEntered As New List(Of DiagramRoom)
            Dim enteredUnitCount As Integer = 0

            For i As Integer = 0 To longTermVariability.GetIntValue(Belsara.DocumentObjects.DocumentLongTermVariabilityKeys.設計内容数) - 1
                Dim unitKeyString As String = longTermVariability.GetValue(longTermVariability.GetDataKey(i, Belsara.DocumentObjects.DocumentLongTermVariabilityKeys.住戸Key, 0))

                Dim tmpUnitKeyArray() As String = unitKeyString.Split(","c)
                For m As Integer = 0 To tmpUnitKeyArray.Count - 1
                    Dim unitKey As Integer = 0

                    If Integer.TryParse(tmpUnitKeyArray(m), unitKey) = True AndAlso _root.ActiveDocument.DiagramRoot.Rooms.Contains(unitKey) = True Then

                        Dim diaRoom As DiagramRoom = _root.ActiveDocument.DiagramRoot.Rooms(unitKey)
                        ' Unlike the renewal branch, entered rooms are not checked for membership
                        ' in `targetUnitAll`. Any listed room with `IsLongTerm(False)` True counts
                        ' once.
                        If targetUnitEntered.Contains(diaRoom) = False AndAlso diaRoom.IsLongTerm(False) = True Then
                            targetUnitEntered.Add(diaRoom)
                            enteredUnitCount += 1
                        End If
                    End If
                Next
            Next

            ' When the document reports 2 here, the item is treated as complete whatever the
            ' counts are.
            If _root.ActiveDocument.GetEnableLongTermInputCeilingSheet = 2 Then
                allTargetsEntered = True
            Else
                allTargetsEntered = targetUnitAll.Count = enteredUnitCount
            End If

        Else
            ' Generic branch. It starts as complete, and the first page group that fails a check
            ' below sets it to False and stops the loop.
            allTargetsEntered = True

            ' Collects the input page groups that apply to the key. A group is added only when its
            ' evaluation item is selected in the document. 維持管理 is the exception and is added
            ' unconditionally.
            Dim targetUnitGroups As New List(Of GroupDocumentBase)

            Select Case key
                Case AssessItemKeys.火災時の安全
                    If _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_1) = True Then
                        targetUnitGroups.Add(_root.ActiveDocument.UnitFireSensorAlarm)
                    End If
                    If _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_2) = True Then
                        targetUnitGroups.Add(_root.ActiveDocument.UnitFireSensorAlarmOther)
                    End If
                    If _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_3) = True Then
                        targetUnitGroups.Add(_root.ActiveDocument.UnitFireSafetySmoke)
                        targetUnitGroups.Add(_root.ActiveDocument.UnitFireSafetyShape)
                    End If
                    If _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_4) = True Then
                        targetUnitGroups.Add(_root.ActiveDocument.UnitFireEscape)
                    End If
                    If _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_7) = True Then
                        ' For 火災2_7, each group on the 耐火等級 page must hold data key 100 or 110,
                        ' and also 200 or 210. A group lacking either pair sets `hasErrors`, and
                        ' the scan stops at the first such group.
                        Dim targetUnitGroup As GroupDocumentBase = _root.ActiveDocument(WorkPageKeys.住戸_火災_耐火等級)
                        For Each targetGroup As Group In targetUnitGroup.Groups
                            If targetGroup.DataDictionary.ContainsKey(100) = False AndAlso targetGroup.DataDictionary.ContainsKey(110) = False Then
                                hasErrors = True
                            End If

                            If targetGroup.DataDictionary.ContainsKey(200) = False AndAlso targetGroup.DataDictionary.ContainsKey(210) = False Then
                                hasErrors = True
                            End If

                            If hasErrors = True Then
                                Exit For
                            End If
                        Next

                        ' The rank group is added even when `hasErrors` is set, so its unit count
                        ' is still checked before the error is applied.
                        targetUnitGroups.Add(_root.ActiveDocument.UnitFireRank)
                    End If
                Case AssessItemKeys.維持管理
                    targetUnitGroups.Add(_root.ActiveDocument.UnitMaintenance)
                Case AssessItemKeys.温熱環境
                    If _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.温熱5_1) = True Then
                        targetUnitGroups.Add(_root.ActiveDocument.UnitThermalInsulation)
                    End If
                    If _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.温熱5_2) = True Then
                        targetUnitGroups.Add(_root.ActiveDocument.UnitThermalPrimaryEnergy)
                    End If
                Case AssessItemKeys.空気環境
                    If _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.空気6_1) = True Then
                        targetUnitGroups.Add(_root.ActiveDocument.UnitAirFormaldehyde)
                    End If
                    If _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.空気6_2) = True Then
                        targetUnitGroups.Add(_root.ActiveDocument.UnitAirVentilation)
                    End If
                Case AssessItemKeys.光視環境
                    If _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.光視7_1) = True Then
                        targetUnitGroups.Add(_root.ActiveDocument.UnitLightEnvironment)
                    End If
                Case AssessItemKeys.高齢者_専用
                    If _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.高齢9_1) = True Then
                        targetUnitGroups.Add(_root.ActiveDocument.UnitOldPersonExclusive)
                    End If
                Case AssessItemKeys.高齢者_共用
                    If _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.高齢9_2) = True Then
                        targetUnitGroups.Add(_root.ActiveDocument.UnitOldPersonCommon)
                    End If
                Case AssessItemKeys.防犯
                    If _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.防犯10_1) = True Then
                        targetUnitGroups.Add(_root.ActiveDocument.UnitSecurity)
                    End If
                Case AssessItemKeys.音環境
                    If _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.音8_1) = True Then
                        targetUnitGroups.Add(_root.ActiveDocument.UnitSoundHeavyFloor)
                    End If
                    If _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.音8_2) = True Then
                        targetUnitGroups.Add(_root.ActiveDocument.UnitSoundLightFloor)
                    End If
                    If _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.音8_3) = True Then
                        targetUnitGroups.Add(_root.ActiveDocument.UnitSoundWall)
                    End If
                    If _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.音8_4) = True Then
                        targetUnitGroups.Add(_root.ActiveDocument.UnitSoundOpening)
                    End If
                ' Keys with no case leave the list empty, so the result stays True.
                Case Else
            End Select

            If targetUnitGroups.Count > 0 Then
                For Each targetUnitGroup As GroupDocumentBase In targetUnitGroups
                    Dim evaluationItemTypeKey As EvaluationItemTypeKeys = EvaluationItemTypeKeys.None

                    ' Maps each group's page back to its evaluation item, so the target units for
                    ' that group are the ones with that item selected. Both fire 2_3 pages share
                    ' 火災2_3, and both light pages share 光視7_1.
                    Select Case targetUnitGroup.DisplayItemKey
                        Case WorkPageKeys.住戸_火災_感知警報_自住戸 : evaluationItemTypeKey = EvaluationItemTypeKeys.火災2_1
                        Case WorkPageKeys.住戸_火災_感知警報_他住戸 : evaluationItemTypeKey = EvaluationItemTypeKeys.火災2_2
                        Case WorkPageKeys.住戸_火災_排煙形式, WorkPageKeys.住戸_火災_平面形状 : evaluationItemTypeKey = EvaluationItemTypeKeys.火災2_3
                        Case WorkPageKeys.住戸_火災_脱出対策 : evaluationItemTypeKey = EvaluationItemTypeKeys.火災2_4
                        Case WorkPageKeys.住戸_火災_耐火等級 : evaluationItemTypeKey = EvaluationItemTypeKeys.火災2_7
                        Case WorkPageKeys.住戸_維持管理 : evaluationItemTypeKey = EvaluationItemTypeKeys.維持4_1
                        Case WorkPageKeys.住戸_温熱環境_断熱性能 : evaluationItemTypeKey = EvaluationItemTypeKeys.温熱5_1
                        Case WorkPageKeys.住戸_温熱環境_一次エネ : evaluationItemTypeKey = EvaluationItemTypeKeys.温熱5_2
                        Case WorkPageKeys.住戸_空気_ホルムアルデヒド : evaluationItemTypeKey = EvaluationItemTypeKeys.空気6_1
                        Case WorkPageKeys.住戸_空気_換気 : evaluationItemTypeKey = EvaluationItemTypeKeys.空気6_2
                        Case WorkPageKeys.住戸_光視環境, WorkPageKeys.住戸_光視_開口部 : evaluationItemTypeKey = EvaluationItemTypeKeys.光視7_1
                        Case WorkPageKeys.住戸_高齢者_専用 : evaluationItemTypeKey = EvaluationItemTypeKeys.高齢9_1
                        Case WorkPageKeys.住戸_高齢者_共用 : evaluationItemTypeKey = EvaluationItemTypeKeys.高齢9_2
                        Case WorkPageKeys.住戸_防犯 : evaluationItemTypeKey = EvaluationItemTypeKeys.防犯10_1
                        Case WorkPageKeys.住戸_音_重量床 : evaluationItemTypeKey = EvaluationItemTypeKeys.音8_1
                        Case WorkPageKeys.住戸_音_軽量床 : evaluationItemTypeKey = EvaluationItemTypeKeys.音8_2
                        Case WorkPageKeys.住戸_音_界壁 : evaluationItemTypeKey = EvaluationItemTypeKeys.音8_3
                        Case WorkPageKeys.住戸_音_外壁開口部 : evaluationItemTypeKey = EvaluationItemTypeKeys.音8_4

                        ' The long-term pages map to 長期要否, although no case above adds a long-term
                        ' group to this list.
                        Case WorkPageKeys.長期_可変性, WorkPageKeys.長期_維持管理, WorkPageKeys.長期_高齢者, WorkPageKeys.長期_省エネ : evaluationItemTypeKey = EvaluationItemTypeKeys.長期要否

                        Case Else
                    End Select

                    Dim targetUnitAll As New List(Of DiagramRoom)

                    For Each Unit As DiagramRoom In _root.ActiveDocument.DiagramRoot.Rooms.ToValidUnitsEx
                        ' The target set is rebuilt for every group, because each group may map to
                        ' a different evaluation item.
                        If Unit.EvaluationItemSelectedStates(evaluationItemTypeKey).Selected = True Then
                            targetUnitAll.Add(Unit)
                        End If
                    Next

                    Dim targetUnitEntered As New List(Of DiagramRoom)
                    Dim enteredUnitCount As Integer = 0

                    ' Counts the distinct target units that appear in any group's `UnitList`.
                    ' Units listed in a group but not targeted are ignored.
                    For Each Group As Group In targetUnitGroup.Groups
                        For Each diaRoom As DiagramRoom In Group.UnitList
                            If targetUnitAll.Contains(diaRoom) = True AndAlso targetUnitEntered.Contains(diaRoom) = False Then
                                targetUnitEntered.Add(diaRoom)
                                enteredUnitCount += 1
                            End If
                        Next
                    Next

                    ' A group fails when its count differs from the target count, or when nothing
                    ' was entered. With 0 targets, 0 entered therefore gives False here, unlike
                    ' the two branches above. For example, 5 targets all listed passes, while 5
                    ' targets with 4 listed fails.
                    If enteredUnitCount <> targetUnitAll.Count Or enteredUnitCount = 0 Then
                        allTargetsEntered = False
                        Exit For
                    End If

                    ' `hasErrors` was computed before the loop, so for fire safety it fails the
                    ' first group that passes its count check.
                    If key = AssessItemKeys.火災時の安全 Then
                        If hasErrors = True Then
                            allTargetsEntered = False
                            Exit For
                        End If
                    End If
                Next
            End If
        End If

        Return allTargetsEntered
    End Function

    ''' <summary>
    ''' プロジェクト情報を表示します.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshProjectInformation()
        ' With a document, the labels are filled from its properties. Without one, every label
        ' falls back to "-" and the mode panels reset to the design layout.
        If _root.ActiveDocument Is Nothing = False Then
            '物件名
            If _root.ActiveDocument.Properties.SubjectName.Length = 0 Then
                _projectNameLabel.Text = "-"
            Else
                _projectNameLabel.Text = _root.ActiveDocument.Properties.SubjectName
            End If

            '受付番号
            If _root.ActiveDocument.Properties.ReceiptNumber.Length = 0 Then
                _receiptNumberLabel.Text = "入力されていません"
            Else
                _receiptNumberLabel.Text = _root.ActiveDocument.Properties.ReceiptNumber
            End If

            ' The receipt label was set just above to either the number or a fixed message, so its
            ' text is never empty here. The receipt date therefore shows whenever any revision
            ' history exists. `And` evaluates both sides.
            If _root.ActiveDocument.RevisionHistories.Count > 0 And _receiptNumberLabel.Text.Length > 0 Then
                '受理年月日
                _receiptDateLabel.Text = _root.ActiveDocument.Properties.ReceiptDate.ToShortDateString()
            Else
                _receiptDateLabel.Text = "-"
            End If

            '更新年月日
            Dim tmpDateString As String
            ' Walks the history from the last entry back toward the first, stopping at index 1, so
            ' entry 0 is never examined. The first check-complete, intermediate-check-complete or
            ' evaluated entry found supplies the date.
            If _root.ActiveDocument.RevisionHistories.Count > 0 Then
                tmpDateString = "-"
                ' For example, with 4 entries where entry 3 is some other type and entry 2 is
                ' チェック完了, the label shows entry 2's date. With no matching entry it stays "-".
                For i As Integer = _root.ActiveDocument.RevisionHistories.Count - 1 To 1 Step -1
                    Select Case _root.ActiveDocument.RevisionHistories.ItemAt(i).Type
                        Case RevisionHistoryTypeKeys.チェック完了, RevisionHistoryTypeKeys.中間チェック完了, RevisionHistoryTypeKeys.評価済み
                            tmpDateString = _root.ActiveDocument.RevisionHistories.ItemAt(i).DateProperty.ToShortDateString
                            Exit For
                    End Select
                Next

                _lastUpdateDateLabel.Text = tmpDateString
            Else
                _lastUpdateDateLabel.Text = "-"
            End If

            ' The date caption follows the evaluated flag, while the date itself comes from the
            ' history scan above.
            If _root.ActiveDocument.Properties.Evaluated = True Then
                _lastUpdateDateTitleLabel.Text = "評価済み:"
            Else
                _lastUpdateDateTitleLabel.Text = "チェック完了日:"
            End If

            '申請IDの表示
            _printCompareIDLabel.Text = _root.ActiveDocument.Properties.SubmissionCode

            ' New and change projects show the design panels. Construction and change-construction
            ' projects show the construction panel instead. Unknown modes get no mode image.
            Select Case _root.ActiveDocument.Properties.ProjectFileMode
                Case ProjectFileModeKeys.新規
                    _projectModePictureBox.Image = My.Resources.動作モード_新規
                    _designModePanel.Visible = True
                    _constructionModePanel.Visible = False
                    _designModeControlPanel.Visible = True
                Case ProjectFileModeKeys.変更
                    _projectModePictureBox.Image = My.Resources.動作モード_変更
                    _designModePanel.Visible = True
                    _constructionModePanel.Visible = False
                    _designModeControlPanel.Visible = True
                Case ProjectFileModeKeys.建設
                    _projectModePictureBox.Image = My.Resources.動作モード_建設申請
                    _designModePanel.Visible = False
                    _constructionModePanel.Visible = True
                    _designModeControlPanel.Visible = False
                    ' In construction mode the second export button appears only once the project
                    ' is evaluated. In change-construction mode it is always hidden.
                    _exportConstructionDocumentButton2.Visible = _root.ActiveDocument.Properties.Evaluated

                Case ProjectFileModeKeys.変更建設
                    _projectModePictureBox.Image = My.Resources.動作モード_変更建設申請
                    _designModePanel.Visible = False
                    _constructionModePanel.Visible = True
                    _designModeControlPanel.Visible = False
                    _exportConstructionDocumentButton2.Visible = False

                Case Else
                    _projectModePictureBox.Image = Nothing
                    _designModePanel.Visible = True
                    _constructionModePanel.Visible = False
                    _designModeControlPanel.Visible = True
            End Select

            '評価済みボタン
            If (_root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.建設 Or _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設) Then
                _evaluatedButton.Parent = _functionPanel
                _evaluatedButton.Location = New Point(_outputXMLButton.Left, _outputXMLButton.Top - _evaluatedButton.Height - _outputXMLButton.Margin.Top - _evaluatedButton.Margin.Bottom)
                '  評価済み
                _startModifyButton.Enabled = Not _root.ActiveDocument.Properties.Evaluated
                _startModifyConstructionButton.Visible = _root.ActiveDocument.Properties.Evaluated

                If _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
                    _startModifyButton.Visible = False
                Else
                    _startModifyButton.Visible = True
                End If

            Else
                _evaluatedButton.Parent = _designModeControlPanel
                _evaluatedButton.Location = New Point(_revisionHistoryButton.Left, _revisionHistoryButton.Top - _evaluatedButton.Height - _revisionHistoryButton.Margin.Top - _evaluatedButton.Margin.Bottom)
                '  評価済み
                _startModifyButton.Enabled = False
                _startModifyConstructionButton.Visible = False
            End If

            ' Made visible on every call with a document, because the no-document path hides it.
            _projectModePictureBox.Visible = True

            ' An empty saved version is shown as 不明 rather than left blank.
            _versionToolStripStatusLabel.Text = "保存したプログラムのバージョン " & If(_root.ActiveDocument.Properties.VersionOfLastSaved.Length = 0, "不明", _root.ActiveDocument.Properties.VersionOfLastSaved)

            ' The status text turns red only when a saved version is recorded and differs from the
            ' running application's product version. An unknown version keeps the normal colour.
            If _root.ActiveDocument.Properties.VersionOfLastSaved.Length > 0 AndAlso _root.ActiveDocument.Properties.VersionOfLastSaved <> Application.ProductVersion Then
                _versionToolStripStatusLabel.ForeColor = Color.Red
            Else
                _versionToolStripStatusLabel.ForeColor = SystemColors.ControlText
            End If

        Else
            _projectNameLabel.Text = "-"
            _receiptNumberLabel.Text = "-"
            _receiptDateLabel.Text = "-"
            _lastUpdateDateLabel.Text = "-"
            _printCompareIDLabel.Text = "-"
            _projectModePictureBox.Visible = False
            ' The evaluated picture box is hidden only on this path. Nothing in this method shows
            ' it again.
            _evaluatedPictureBox.Visible = False
            _lastUpdateDateTitleLabel.Text = "チェック完了日："
            _designModePanel.Visible = True
            _constructionModePanel.Visible = False
            _designModeControlPanel.Visible = True
            _versionToolStripStatusLabel.Text = ""
        End If

        ' The receipt date, check date and collation ID rows are shown only for an open document
        ' in a non-construction mode. They are hidden in both construction modes and when no
        ' document is open.
        Dim tmpProjectInfoVisible As Boolean = False

        If (_root.ActiveDocument IsNot Nothing) Then
            If _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.建設 Or _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
                tmpProjectInfoVisible = False
            Else
                tmpProjectInfoVisible = True
            End If
        Else
            tmpProjectInfoVisible = False
        End If

        _receiptDateTitleLabel.Visible = tmpProjectInfoVisible
        _receiptDateLabel.Visible = tmpProjectInfoVisible
        _lastUpdateDateTitleLabel.Visible = tmpProjectInfoVisible
        _lastUpdateDateLabel.Visible = tmpProjectInfoVisible
        _collationIDTitleLabel.Visible = tmpProjectInfoVisible
        _printCompareIDLabel.Visible = tmpProjectInfoVisible
    End Sub

    ''' <summary>
    ''' メインメニューの項目が押下された時の動作です.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MenuButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim tmpButton As Button = TryCast(sender, Button)
        If tmpButton IsNot Nothing AndAlso tmpButton.Tag IsNot Nothing AndAlso tmpButton.Tag.GetType IsNot GetType(String) Then

            ' Runs before any redirection, so it happens whatever command is finally executed.
            MenuClickPreRoutine()
            Dim tmpCommand As Command

            ' When the page a menu button opens by default belongs to an unselected evaluation
            ' item, the tag is replaced by the command of the first selected sibling item. The new
            ' tag stays on the button, so the next click starts from the redirected command rather
            ' than `Unit_FireAlarm`.
            If tmpButton.Tag Is _root.Commands.Unit_FireAlarm Then
                If _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_1) = False Then
                    ' `Select Case True` takes the first true case, in the order 2_2, 2_3, 2_4,
                    ' 2_7. If none is selected, the tag is left unchanged.
                    Select Case True
                        Case _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_2) : tmpButton.Tag = _root.Commands.Unit_FireAlarmOther
                        Case _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_3) : tmpButton.Tag = _root.Commands.Unit_FireSafetySmoke
                        Case _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_4) : tmpButton.Tag = _root.Commands.Unit_FireEscape
                        Case _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_7) : tmpButton.Tag = _root.Commands.Unit_FireRank
                    End Select
                End If
            ElseIf tmpButton.Tag Is _root.Commands.Unit_ThermalEnergySavingRank Then
                ' The thermal button falls back to primary energy whenever 5_1 is unselected,
                ' without checking whether 5_2 is selected.
                If _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.温熱5_1) = False Then
                    tmpButton.Tag = _root.Commands.Unit_ThermalPrimaryEnergyRank
                End If
            ElseIf tmpButton.Tag Is _root.Commands.Unit_AirFormaldehyde Then
                ' The air button switches only when 6_2 is selected. Otherwise it keeps the
                ' formaldehyde command even when 6_1 is unselected.
                If _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.空気6_1) = False Then
                    If _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.空気6_2) = True Then
                        tmpButton.Tag = _root.Commands.Unit_AirVentilation
                    End If
                End If
            ElseIf tmpButton.Tag Is _root.Commands.Unit_SoundHeavyFloor Then
                ' Like the fire case, the first selected item among 8_2, 8_3 and 8_4 wins. If none
                ' is selected, the heavy-floor command stays.
                If _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.音8_1) = False Then
                    Select Case True
                        Case _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.音8_2) : tmpButton.Tag = _root.Commands.Unit_SoundLightFloor
                        Case _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.音8_3) : tmpButton.Tag = _root.Commands.Unit_SoundWallAndWall
                        Case _root.ActiveDocument.CheckEvaluationItemSelected(EvaluationItemTypeKeys.音8_4) : tmpButton.Tag = _root.Commands.Unit_SoundWallAndOpening
                    End Select
                End If
            End If

            tmpCommand = CType(tmpButton.Tag, Command)
            tmpCommand.Click()

            ' When `_closed` is True after the command has run, the title, project information and
            ' tool-strip refreshes are all skipped.
            If _closed = False Then
                ' タイトルを更新します.
                RefreshTitle()
                ' プロジェクト情報を更新します.
                RefreshProjectInformation()
                ' ToolStripの有効/無効状況を更新します.
                RefreshToolStripItems()
            End If
        End If
    End Sub

End Class
End Namespace
