' Keeps the structure and ground tabs of this page in step with the user's answers, and sets which
' input panels appear, which inputs are enabled, and where the visible panels sit.
' RefreshStructureStatus and RefreshGroundStatus each build an ordered list of controls to show,
' set Enabled states along the way, then stack that list from a fixed anchor and hide every other
' "_block" panel. Checkbox, check-group and Enter-key handlers all lead back into those two
' refresh methods, which do nothing while PageResetting or _pageInitializing is set. Other
' handlers enable free-text boxes from combo selections, swap the pile illustration, and steer
' keyboard movement in the two pile sheets. The sheet handlers read the class fields
' _initializeSheetPositionMode and _initializeRefreshFlag.
Imports Belsara.BaseCollections
Imports Belsara.FixedDataObjects
Imports GrapeCity.Win.ElTabelleSheet

Namespace ZALLALOR

    Partial Public Class BuildingStructDetail

        Inherits BuildingWorkPageFormBase

#Region "被害状況の表示制御"
        ''' <summary>
        ''' Rebuilds the structure tab from the current answers. The isolation checkbox is tested
        ''' first, so if both mode checkboxes are checked only the isolation path runs. If neither
        ''' is checked, eList stays empty and every "_block" panel in the container is hidden. Each
        ''' branch first resets the other mode's panels, then adds its own panels to eList in
        ''' display order while setting Enabled states on their contents.
        ''' </summary>
        Private Sub RefreshStructureStatus()
            ' CheckedChanged events raised while the page is being reset or initialized do no work
            ' here, so no layout pass runs against half-loaded values.
            If PageResetting Or _pageInitializing Then Exit Sub
            Dim eHeight As Integer

            ' Ordered list of controls to show, top to bottom; its order alone decides the
            ' vertical positions assigned below.
            Dim eList As New List(Of Control)

            ' In isolation mode the four "other" panels are cleared, so their old answers do not
            ' remain. The isolation top panel is then shown on every pass through this branch,
            ' whatever else is checked.
            If _structureIsolationCheckBox.Checked Then

                ' 構造躯体のチェック時

                ResetControlValues(_blockOtherRankPanel)
                ResetControlValues(_blockOtherCredentialPanel)
                ResetControlValues(_blockOtherCalcMethodPanel)
                ResetControlValues(_blockOtherCalcMethodWoodenPanel)

                eList.Add(_blockIsolationTopPanel)

                ' Unchecking the H12 box hides its two sub-checkboxes and the document checkbox,
                ' but it does not clear their Checked state. Their old values therefore come back
                ' into effect when the box is checked again.
                If _isolationH12CheckBox.Checked Then

                    ' H12建設省告示第1996号second_impactをチェック時
                    _isolationH12SubCheckBox1.Visible = True
                    _isolationH12SubCheckBox2.Visible = True

                    ' Checks the first CheckBox in _descriptionGroupBox1 whose Tag converts to 5,
                    ' then stops. CInt turns a Nothing Tag into 0, but a non-numeric Tag on any
                    ' CheckBox examined before the match raises an exception.
                    If _isolationH12SubCheckBox1.Checked Then

                        For Each eControl As Control In _descriptionGroupBox1.Controls
                            If TypeOf eControl Is CheckBox Then
                                If CInt(eControl.Tag) = 5 Then
                                    DirectCast(eControl, CheckBox).Checked = True
                                    Exit For
                                End If
                            End If
                        Next
                    End If

                    ' The document checkbox is visible only while at least one of the two
                    ' sub-checkboxes is checked. With both unchecked it is hidden again.
                    If _isolationH12SubCheckBox1.Checked Or _
                       _isolationH12SubCheckBox2.Checked Then

                        ' 建設省告示1446号以外をチェック時
                        _isolationDocumentCheckBox.Visible = True

                        ' Only with the document checkbox checked is the rank panel added below
                        ' the top panel. The wind and snow rank groups are enabled from evaluation
                        ' items 構造1_4 and 構造1_5 held in _document, not from controls on this page.
                        If _isolationDocumentCheckBox.Checked Then

                            Dim canVisibleWind As Boolean = False
                            Dim canVisibleSnow As Boolean = False

                            eList.Add(_blockIsolationRankPanel)


                            ' 建設省告示1446号以外を選択時の被害状況ランク
                            _isolationRankWindGroupBox.Enabled = _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_4).Selected
                            _isolationRankSnowGroupBox.Enabled = _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_5).Selected


                            ' The header labels are disabled only when both evaluation items are
                            ' unselected. If either one is selected, both labels are enabled.
                            If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_4).Selected = False AndAlso _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_5).Selected = False Then

                                'Ｈ．強風、Ｉ．火山噴火、Ｊ．豪雪空き家を非表示にする。
                                _headerLabel2.Enabled = False
                                _headerLabel3.Enabled = False

                            Else

                                'Ｈ．強風、Ｉ．火山噴火、Ｊ．豪雪空き家を表示にする。
                                _headerLabel2.Enabled = True
                                _headerLabel3.Enabled = True

                            End If

                            ' canVisibleWind becomes True only when the wind rank group is enabled
                            ' and its first checkbox is checked. A disabled group leaves it False.
                            If _isolationRankWindGroupBox.Enabled Then
                                If _isolationRankWindCheckBox1.Checked Then canVisibleWind = True
                            End If

                            ' Checking "not applicable" disables both snow rank checkboxes and
                            ' keeps canVisibleSnow False, even if snow checkbox 1 is still
                            ' checked.
                            If _isolationRankSnowGroupBox.Enabled Then
                                _isolationRankSnowCheckBox1.Enabled = Not _isolationRankSnowNotApplicableCheckBox.Checked
                                _isolationRankSnowCheckBox2.Enabled = Not _isolationRankSnowNotApplicableCheckBox.Checked

                                If _isolationRankSnowNotApplicableCheckBox.Checked = False Then
                                    If _isolationRankSnowCheckBox1.Checked Then canVisibleSnow = True
                                End If
                            End If

                            '₁ペ₋ジ目で非表示の場合、選択内容を非表示にする
                            _isolationCredentialWindGroupBox.Enabled = canVisibleWind
                            ' Each credential text box also needs its own checkbox. Example: the
                            ' wind item is selected, rank wind box 1 is checked and the credential
                            ' wind box is unchecked, so the group is enabled but the text box is
                            ' not.
                            _isolationCredentialWindTextBox.Enabled = canVisibleWind And _isolationCredentialWindCheckBox.Checked
                            _isolationCredentialSnowGroupBox.Enabled = canVisibleSnow
                            _isolationCredentialSnowTextBox.Enabled = canVisibleSnow And _isolationCredentialSnowCheckBox.Checked

                        End If

                    Else

                        _isolationDocumentCheckBox.Visible = False

                    End If

                Else

                    _isolationH12SubCheckBox1.Visible = False
                    _isolationH12SubCheckBox2.Visible = False
                    _isolationDocumentCheckBox.Visible = False

                End If

            ElseIf _structureOtherCheckBox.Checked Then

                ' その他の構造躯体のチェック時

                ResetControlValues(_blockIsolationTopPanel)
                ' Together with the reset just above, this clears the isolation panels, so only
                ' this mode's values survive the switch.
                ResetControlValues(_blockIsolationRankPanel)

                ' In "other" mode the rank panel is shown every time. Its damage, wind and snow
                ' groups are enabled from evaluation items 構造1_2, 構造1_4 and 構造1_5, while the
                ' collapse group stays enabled.
                eList.Add(_blockOtherRankPanel)

                ' その他チェック時の被害状況ランク
                _otherRankDamageGroupBox.Enabled = _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_2).Selected
                _otherRankWindGroupBox.Enabled = _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_4).Selected
                _otherRankSnowGroupBox.Enabled = _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_5).Selected

                ' 構造躯体チェック時の選択内容
                Dim canVisible As Boolean = True
                ' canVisible requires a collapse rank in every case. A damage, wind or snow rank
                ' is required only while its group is enabled, and snow is excused when "not
                ' applicable" is checked. Example: collapse is chosen and the damage group is
                ' enabled with nothing chosen, so canVisible is False and the credential panel
                ' stays hidden.
                If _otherRankCollapseCheckGroupManager.CheckedItem Is Nothing Then
                    canVisible = False
                End If
                If _otherRankDamageGroupBox.Enabled Then
                    If canVisible Then
                        If _otherRankDamageCheckGroupManager.CheckedItem Is Nothing Then
                            canVisible = False
                        End If
                    End If
                End If
                If _otherRankWindGroupBox.Enabled Then
                    If canVisible Then
                        If _otherRankWindCheckGroupManager.CheckedItem Is Nothing Then
                            canVisible = False
                        End If
                    End If
                End If
                If _otherRankSnowGroupBox.Enabled Then
                    If canVisible Then
                        If Not _otherRankSnowNotApplicableCheckBox.Checked Then
                            If _otherRankSnowCheckGroupManager.CheckedItem Is Nothing Then
                                canVisible = False
                            End If
                        End If
                    End If
                End If

                ' The snow rank checkboxes follow "not applicable" only while their group is
                ' enabled. Inside a disabled group, their Enabled values are left as they were.
                If _otherRankSnowGroupBox.Enabled Then
                    _otherRankSnowCheckBox1.Enabled = Not _otherRankSnowNotApplicableCheckBox.Checked
                    _otherRankSnowCheckBox2.Enabled = Not _otherRankSnowNotApplicableCheckBox.Checked
                End If

                ' The credential panel appears only once every required rank is answered. The
                ' calculation-method panels depend on it, so they cannot appear before it.
                If canVisible Then

                    Dim canVisible2 As Boolean

                    eList.Add(_blockOtherCredentialPanel)

                    ' The credential groups mirror the enablement of the matching rank groups. The
                    ' snow group is changed again further down according to "not applicable".
                    _otherCredentialDamageGroupBox.Enabled = _otherRankDamageGroupBox.Enabled
                    _otherCredentialWindGroupBox.Enabled = _otherRankWindGroupBox.Enabled
                    _otherCredentialSnowGroupBox.Enabled = _otherRankSnowGroupBox.Enabled


                    Dim canVisibleCollapse As Boolean = False
                    Dim canVisibleDamage As Boolean = False
                    Dim canVisibleWind As Boolean = False
                    Dim canVisibleSnow As Boolean = False


                    ' チェック時の選択内容
                    _otherCredentialCollapseSubCheckBox1.Enabled = _otherCredentialCollapseCheckBox.Checked
                    _otherCredentialCollapseSubCheckBox2.Enabled = _otherCredentialCollapseCheckBox.Checked
                    ' The third collapse sub-option is available only when the credential checkbox
                    ' is checked and rank collapse option 1 or 2 is chosen. Rank option 3 alone
                    ' leaves it disabled.
                    _otherCredentialCollapseSubCheckBox3.Enabled = _otherCredentialCollapseCheckBox.Checked And (_otherRankCollapseCheckBox1.Checked Or _otherRankCollapseCheckBox2.Checked)
                    _otherCredentialCollapseLabel.Enabled = _otherCredentialCollapseCheckBox.Checked
                    _otherCredentialCollapseTextBox.Enabled = _otherCredentialCollapseCheckBox.Checked

                    ' Collapse counts as fully evidenced only with the checkbox, at least one
                    ' sub-option and non-empty text. Unlike the other three items, collapse has no
                    ' disabled-group exemption.
                    If _otherCredentialCollapseCheckBox.Checked Then
                        If _otherCredentialCollapseSubCheckBox1.Checked Or
                           _otherCredentialCollapseSubCheckBox2.Checked Or
                           _otherCredentialCollapseSubCheckBox3.Checked Then
                            If _otherCredentialCollapseTextBox.Text.Length > 0 Then canVisibleCollapse = True
                        End If
                    End If

                    ' A disabled damage group counts as satisfied (canVisibleDamage = True), so
                    ' items that are not being evaluated do not block canVisible2.
                    If _otherCredentialDamageGroupBox.Enabled Then

                        ' チェック時の選択内容
                        _otherCredentialDamageSubCheckBox1.Enabled = _otherCredentialDamageCheckBox.Checked
                        _otherCredentialDamageSubCheckBox2.Enabled = _otherCredentialDamageCheckBox.Checked
                        _otherCredentialDamageSubCheckBox3.Enabled = _otherCredentialDamageCheckBox.Checked And (_otherRankDamageCheckBox1.Checked Or _otherRankDamageCheckBox2.Checked)
                        _otherCredentialDamageLabel.Enabled = _otherCredentialDamageCheckBox.Checked
                        _otherCredentialDamageTextBox.Enabled = _otherCredentialDamageCheckBox.Checked

                        If _otherCredentialDamageCheckBox.Checked Then
                            If _otherCredentialDamageSubCheckBox1.Checked Or
                               _otherCredentialDamageSubCheckBox2.Checked Or
                               _otherCredentialDamageSubCheckBox3.Checked Then
                                If _otherCredentialDamageTextBox.Text.Length > 0 Then canVisibleDamage = True
                            End If
                        End If

                    Else

                        canVisibleDamage = True

                    End If

                    If _otherCredentialWindGroupBox.Enabled Then

                        ' チェック時の選択内容
                        _otherCredentialWindSubCheckBox1.Enabled = _otherCredentialWindCheckBox.Checked
                        _otherCredentialWindSubCheckBox2.Enabled = _otherCredentialWindCheckBox.Checked
                        ' Wind's third sub-option depends only on rank wind checkbox 1, because
                        ' wind has no second qualifying rank option here.
                        _otherCredentialWindSubCheckBox3.Enabled = _otherCredentialWindCheckBox.Checked And _otherRankWindCheckBox1.Checked
                        _otherCredentialWindLabel.Enabled = _otherCredentialWindCheckBox.Checked
                        _otherCredentialWindTextBox.Enabled = _otherCredentialWindCheckBox.Checked

                        If _otherCredentialWindCheckBox.Checked Then
                            If _otherCredentialWindSubCheckBox1.Checked Or
                               _otherCredentialWindSubCheckBox2.Checked Or
                               _otherCredentialWindSubCheckBox3.Checked Then
                                If _otherCredentialWindTextBox.Text.Length > 0 Then canVisibleWind = True
                            End If
                        End If

                    Else

                        canVisibleWind = True

                    End If

                    If _otherCredentialSnowGroupBox.Enabled Then

                        ' "Not applicable" makes snow count as satisfied and disables the
                        ' credential snow group, overriding the value copied from the rank group
                        ' above. The Else branch turns it back on.
                        If _otherRankSnowNotApplicableCheckBox.Checked Then

                            canVisibleSnow = True
                            _otherCredentialSnowGroupBox.Enabled = False

                        Else

                            _otherCredentialSnowGroupBox.Enabled = True
                            ' チェック時の選択内容
                            _otherCredentialSnowSubCheckBox1.Enabled = _otherCredentialSnowCheckBox.Checked
                            _otherCredentialSnowSubCheckBox2.Enabled = _otherCredentialSnowCheckBox.Checked
                            _otherCredentialSnowSubCheckBox3.Enabled = _otherCredentialSnowCheckBox.Checked And _otherRankSnowCheckBox1.Checked
                            _otherCredentialSnowLabel.Enabled = _otherCredentialSnowCheckBox.Checked
                            _otherCredentialSnowTextBox.Enabled = _otherCredentialSnowCheckBox.Checked

                            If _otherCredentialSnowCheckBox.Checked Then
                                If _otherCredentialSnowSubCheckBox1.Checked Or
                                   _otherCredentialSnowSubCheckBox2.Checked Or
                                   _otherCredentialSnowSubCheckBox3.Checked Then
                                    If _otherCredentialSnowTextBox.Text.Length > 0 Then canVisibleSnow = True
                                End If
                            End If

                        End If

                    Else

                        canVisibleSnow = True

                    End If

                    canVisible2 = False
                    ' canVisible2 is True only when all four items are satisfied, and then no
                    ' calculation-method panel is added. Example: collapse and damage are fully
                    ' evidenced and wind and snow groups are disabled, so all four flags are True
                    ' and the panel list ends at the credential panel.
                    If canVisibleCollapse And canVisibleDamage And canVisibleWind And canVisibleSnow Then canVisible2 = True

                    If canVisible2 = False Then

                        ' canVisible3 is True when any "third" rank option is chosen: collapse 3,
                        ' damage 3, wind 2, or snow 2 while snow is applicable. These rank
                        ' checkboxes are read even when their group is disabled.
                        Dim canVisible3 As Boolean = False
                        If _otherRankCollapseCheckBox3.Checked Then canVisible3 = True
                        If _otherRankDamageCheckBox3.Checked Then canVisible3 = True
                        If _otherRankWindCheckBox2.Checked Then canVisible3 = True
                        If _otherRankSnowNotApplicableCheckBox.Checked = False Then
                            If _otherRankSnowCheckBox2.Checked Then canVisible3 = True
                        End If

                        Dim canVisible4 As Boolean = False
                        If _otherCredentialCollapseCheckBox.Checked OrElse
                           _otherCredentialDamageCheckBox.Checked OrElse
                           _otherCredentialWindCheckBox.Checked OrElse
                           _otherCredentialSnowCheckBox.Checked Then
                            canVisible4 = True
                        End If



                        ' Wooden construction gets its own calculation-method panel; every other
                        ' _constructionType gets the general one.
                        If _constructionType = ConstructionTypeKeys.木造 Then

                            eList.Add(_blockOtherCalcMethodWoodenPanel)

                            _calcWallQuantityPanel.Enabled = _otherWoodenCalcMethodCheckBox1.Checked
                            _otherWoodenCalcMethodCheckBox2Sub.Enabled = _otherWoodenCalcMethodCheckBox2.Checked
                            _otherWoodenCalcMethodCheckBox1SubB3.Enabled = canVisible3
                            ' When canVisible3 is False, the option is unchecked as well as
                            ' disabled, so a choice the user can no longer change does not stay in
                            ' the saved values.
                            If canVisible3 = False Then _otherWoodenCalcMethodCheckBox1SubB3.Checked = False
                            _otherWoodenCalcMethodMinisterCheckBox.Enabled = canVisible3
                            If canVisible3 = False Then _otherWoodenCalcMethodMinisterCheckBox.Checked = False

                        Else

                            eList.Add(_blockOtherCalcMethodPanel)

                            _otherCalcMethodMinisterCheckBox.Enabled = canVisible3
                            If canVisible3 = False Then _otherCalcMethodMinisterCheckBox.Checked = False

                        End If
                    End If
                End If
            End If

            ' Layout is suspended while several panels move, and ResumeLayout(True) then performs
            ' a single layout pass.
            _workAreaPanel.SuspendLayout()

            ' 表示状態と表示位置を修正する
            Dim scrollValue As Integer = _containerStructurePanel.VerticalScroll.Value
            ' The scroll offset is saved before moving panels and restored afterwards. Stacking
            ' starts below _structureGroupBox, and each control goes at the running height plus
            ' its top margin, stretched to the client width. Example: a bottom of 100 and a panel
            ' with margins of 3 and height 200 give y = 103 and a next start of 306.
            eHeight = _structureGroupBox.Bottom
            For Each eControl In eList
                eControl.Visible = True
                eControl.Location = New Point(0, eHeight + eControl.Margin.Top)
                eControl.Width = _containerStructurePanel.ClientSize.Width
                eHeight = eControl.Bottom + eControl.Margin.Bottom
            Next

            ' eListに含まれていないコントロールを非表示にする
            For Each ePanel As Control In _containerStructurePanel.Controls
                ' Only Panel controls whose Name contains "_block" are hidden. Any other child of
                ' the container keeps its current visibility.
                If TypeOf ePanel Is Panel AndAlso ePanel.Name.IndexOf("_block") >= 0 Then
                    If Not eList.Contains(ePanel) Then
                        ePanel.Visible = False
                    End If
                End If
            Next

            ' Restoring the offset keeps the user's view in place after panels above it appear or
            ' disappear.
            _containerStructurePanel.VerticalScroll.Value = scrollValue

            _workAreaPanel.ResumeLayout(True)


        End Sub

        ''' <summary>
        ''' Same show-and-stack scheme for the ground tab. The improvement and pile headers and
        ''' checkboxes are in the list on every call, and only their detail panels depend on the
        ''' checkboxes. The ground panel appears only while _groundCheckBox is checked.
        ''' </summary>
        Private Sub RefreshGroundStatus()

            If PageResetting Or _pageInitializing Then Exit Sub

            Dim eHeight As Integer

            Dim eList As New List(Of Control)

            If _groundCheckBox.Checked Then eList.Add(_blockGroundPanel)

            eList.Add(_displayItemHeaderLabel5)
            eList.Add(_improveCheckBox)
            If _improveCheckBox.Checked Then eList.Add(_blockImprovePanel)

            eList.Add(_displayItemHeaderLabel4)
            eList.Add(_pileCheckBox)
            If _pileCheckBox.Checked Then eList.Add(_blockPilePanel)

            ' 杭基礎の状態
            _pileBearingCapacitySheet.Enabled = True
            ' The sheet itself is always enabled, but its group box follows _pileCheckBox, and a
            ' disabled container leaves the sheet unusable.
            _pileBearingCapacityGroupBox.Enabled = _pileCheckBox.Checked

            ' Each free-text box needs both its section checkbox and one specific option checkbox
            ' to be checked.
            _structureMethodTextBox.Enabled = _groundCheckBox.Checked And _structureMethodCheckBox2.Checked
            _groundFormTextBox.Enabled = _groundCheckBox.Checked And _groundFormCheckBox4.Checked
            _improveStructureMethodTextBox.Enabled = _improveCheckBox.Checked And _improveStructureMethodCheckBox2.Checked
            _improveFormTextBox.Enabled = _improveCheckBox.Checked And _improveFormCheckBox4.Checked

            ' 表示状態と表示位置を修正する

            Me.SuspendLayout()
            ' Unlike the structure tab, widths are not changed here. Layout is suspended on the
            ' form, the scroll offset comes from _groundTabPage, and hiding walks
            ' _containerGroundPanel.
            Dim scrollValue As Integer = _groundTabPage.VerticalScroll.Value
            eHeight = _groundCheckBox.Bottom
            For Each eControl In eList
                eControl.Visible = True
                eControl.Location = New Point(0, eHeight + eControl.Margin.Top)
                eHeight = eControl.Bottom + eControl.Margin.Bottom
            Next

            ' eListに含まれていないコントロールを非表示にする
            For Each ePanel As Control In _containerGroundPanel.Controls
                If TypeOf ePanel Is Panel AndAlso ePanel.Name.IndexOf("_block") >= 0 Then
                    If Not eList.Contains(ePanel) Then
                        ePanel.Visible = False
                    End If
                End If
            Next

            _groundTabPage.VerticalScroll.Value = scrollValue
            Me.ResumeLayout(True)

        End Sub

        ''' <summary>
        ''' These four handlers have no Handles clause, so they run only when attached with
        ''' AddHandler. Each one reruns the whole refresh regardless of sender.
        ''' </summary>
        Private Sub OnStructureCheckBox_CheckedChanged(sender As System.Object, e As System.EventArgs)

            RefreshStructureStatus()

        End Sub

        Private Sub OnStructureTabCheckGroupManager_CheckedChanged(sender As Object, e As CheckGroupManager.CheckedChangedEventArgs)

            RefreshStructureStatus()

        End Sub

        Private Sub OnGroundCheckBox_CheckedChanged(sender As System.Object, e As System.EventArgs)

            RefreshGroundStatus()

        End Sub

        Private Sub OnGroundTabCheckGroupManager_CheckedChanged(sender As Object, e As CheckGroupManager.CheckedChangedEventArgs)

            RefreshGroundStatus()

        End Sub

#End Region

#Region "コントロール状態の初期化"

        Private Sub _otherCredentialTextBox_keyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _
        _otherCredentialCollapseTextBox.KeyDown, _
        _otherCredentialDamageTextBox.KeyDown, _
        _otherCredentialSnowTextBox.KeyDown, _
        _otherCredentialWindTextBox.KeyDown


            ' Typing alone does not trigger a refresh, so the Text.Length > 0 conditions in
            ' RefreshStructureStatus are re-evaluated only when Enter is pressed or another
            ' checkbox changes.
            If e.KeyCode = Keys.Enter Then

                RefreshStructureStatus()

            End If

        End Sub

#End Region

#Region "地盤調査方法"

        Private Sub OnSurveyMethodComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            _groundSurveyMethodComboBox1.SelectedIndexChanged, _
            _groundSurveyMethodComboBox2.SelectedIndexChanged

            Dim eCombo As ComboBox

            eCombo = DirectCast(sender, ComboBox)
            ' A Nothing selection leaves the text box untouched, whereas the improvement handler
            ' below disables it in the same case.
            If eCombo.SelectedItem Is Nothing Then Exit Sub

            ' A String item disables and clears the matching text box. A typed item enables it
            ' only for the その他 key, and any change clears the text.
            If TypeOf eCombo.SelectedItem Is String Then

                If sender Is _groundSurveyMethodComboBox1 Then
                    _groundSurveyMethodTextBox1.Enabled = False
                    _groundSurveyMethodTextBox1.Text = ""
                ElseIf sender Is _groundSurveyMethodComboBox2 Then
                    _groundSurveyMethodTextBox2.Enabled = False
                    _groundSurveyMethodTextBox2.Text = ""
                End If

            Else

                ' Any item that is neither a String nor this generic type makes DirectCast throw.
                Dim eItem As DataFixedKeyObjectItem(Of BuildingStructureGroundSurveyMethodTypes, BuildingStructureGroundSurveyMethodTypeKeys) = _
                    DirectCast(eCombo.SelectedItem, DataFixedKeyObjectItem(Of BuildingStructureGroundSurveyMethodTypes, BuildingStructureGroundSurveyMethodTypeKeys))

                If sender Is _groundSurveyMethodComboBox1 Then
                    _groundSurveyMethodTextBox1.Enabled = (eItem.Key = BuildingStructureGroundSurveyMethodTypeKeys.その他)
                    _groundSurveyMethodTextBox1.Text = ""
                ElseIf sender Is _groundSurveyMethodComboBox2 Then
                    _groundSurveyMethodTextBox2.Enabled = (eItem.Key = BuildingStructureGroundSurveyMethodTypeKeys.その他)
                    _groundSurveyMethodTextBox2.Text = ""
                End If

            End If

        End Sub

#End Region

#Region "地盤改良"


        Private Sub OnImproveMethodComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                    _groundImproveComboBox1.SelectedIndexChanged, _
                    _groundImproveComboBox2.SelectedIndexChanged, _
                    _improveMethodComboBox1.SelectedIndexChanged, _
                    _improveMethodComboBox2.SelectedIndexChanged

            Dim eCombo As ComboBox

            eCombo = DirectCast(sender, ComboBox)
            ' Nothing or a String item disables the matching text box but keeps its text. Unlike
            ' the survey handler, no branch here clears text.
            If eCombo.SelectedItem Is Nothing OrElse TypeOf eCombo.SelectedItem Is String Then

                If sender Is _groundImproveComboBox1 Then
                    _groundImproveTextBox1.Enabled = False
                ElseIf sender Is _groundImproveComboBox2 Then
                    _groundImproveTextBox2.Enabled = False
                ElseIf sender Is _improveMethodComboBox1 Then
                    _improveMethodTextBox1.Enabled = False
                ElseIf sender Is _improveMethodComboBox2 Then
                    _improveMethodTextBox2.Enabled = False
                End If
                Exit Sub

            End If


            Dim eItem As DataFixedKeyObjectItem(Of BuildingStructureGroundImproveMethodTypes, BuildingStructureGroundImproveMethodTypeKeys) = _
                DirectCast(eCombo.SelectedItem, DataFixedKeyObjectItem(Of BuildingStructureGroundImproveMethodTypes, BuildingStructureGroundImproveMethodTypeKeys))

            ' The text box is enabled only when the selected key is その他. Any other key disables it
            ' without clearing what was typed.
            If sender Is _groundImproveComboBox1 Then
                _groundImproveTextBox1.Enabled = (eItem.Key = BuildingStructureGroundImproveMethodTypeKeys.その他)
            ElseIf sender Is _groundImproveComboBox2 Then
                _groundImproveTextBox2.Enabled = (eItem.Key = BuildingStructureGroundImproveMethodTypeKeys.その他)
            ElseIf sender Is _improveMethodComboBox1 Then
                _improveMethodTextBox1.Enabled = (eItem.Key = BuildingStructureGroundImproveMethodTypeKeys.その他)
            ElseIf sender Is _improveMethodComboBox2 Then
                _improveMethodTextBox2.Enabled = (eItem.Key = BuildingStructureGroundImproveMethodTypeKeys.その他)
            End If

        End Sub

#End Region

#Region "杭基礎"

        Private Sub OnPileFoundationMethod_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Both methods checked shows the combined image, one checked shows its own image, and
            ' none removes the image. The pile sheet is enabled when at least one method is
            ' checked.
            If _pileFoundationMethodCheckBox1.Checked And _pileFoundationMethodCheckBox2.Checked Then
                _pileImagePanel.BackgroundImage = My.Resources.杭基礎_場所打ち杭_既製杭
            ElseIf _pileFoundationMethodCheckBox1.Checked Then
                _pileImagePanel.BackgroundImage = My.Resources.杭基礎_場所打ち杭
            ElseIf _pileFoundationMethodCheckBox2.Checked Then
                _pileImagePanel.BackgroundImage = My.Resources.杭基礎_既製杭
            Else
                _pileImagePanel.BackgroundImage = Nothing
            End If

            _pileSheet.Enabled = _pileFoundationMethodCheckBox1.Checked Or _pileFoundationMethodCheckBox2.Checked

        End Sub

#End Region


        ''' <summary>スクロールバーを動かしたときにフォーカスを移動して表示スクロールバーを動かすようにする</summary>
        Private Sub _mainTabControl_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles _
                _mainTabControl.SelectedIndexChanged
            ' Only the structure and ground tabs move focus. Selecting any other tab leaves focus
            ' where it was.
            If _mainTabControl.SelectedTab Is _structureTabpage Then
                _containerStructurePanel.Focus()
            ElseIf _mainTabControl.SelectedTab Is _groundTabPage Then
                _containerGroundPanel.Focus()
            End If
        End Sub

        ''' <summary>スクロールバーを動かしたときにフォーカスを移動して表示スクロールバーを動かすようにする</summary>
        Private Sub OnContainerPanel_MouseEnter(sender As Object, e As System.EventArgs) Handles _
                _containerStructurePanel.MouseEnter, _
                _containerGroundPanel.MouseEnter
            ' Focus goes to whichever container panel the pointer enters, so the container
            ' receives wheel input while the pointer is over it.
            DirectCast(sender, Panel).Focus()
        End Sub


        Private Sub BuildingStructDetail_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
            ' Set on Load after designer initialization, and only for _pileSheet.
            ' _pileBearingCapacitySheet does not get this setting.
            _pileSheet.ProcessTabKey = True
        End Sub


        Private Sub _pileBearingCapacitySheet_KeyDown(sender As Object, e As KeyEventArgs) Handles _pileBearingCapacitySheet.KeyDown
            ' The bearing-capacity sheet is navigated as a single row of two columns. Enter or Tab
            ' goes from column 0 to column 1 and from column 1 to _pileFoundationTypeCheckBox1.
            ' With Shift it goes from 1 back to 0 and from 0 to _pileCheckBox. The key press is
            ' suppressed.
            If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Tab Then
                e.SuppressKeyPress = True
                If e.Shift Then
                    If _pileBearingCapacitySheet.ActivePosition.Column = 0 Then
                        _pileCheckBox.Focus()
                    ElseIf _pileBearingCapacitySheet.ActivePosition.Column = 1 Then
                        _pileBearingCapacitySheet.ActivePosition = New Position(0, 0)
                    End If
                Else
                    If _pileBearingCapacitySheet.ActivePosition.Column = 1 Then
                        _pileFoundationTypeCheckBox1.Focus()
                    ElseIf _pileBearingCapacitySheet.ActivePosition.Column = 0 Then
                        _pileBearingCapacitySheet.ActivePosition = New Position(1, 0)
                    End If
                End If
            End If
        End Sub

        Private Sub _pileSheet_KeyPress(sender As Object, e As KeyPressEventArgs) Handles _pileSheet.KeyPress
            ' Enter ends the current cell edit, if one is in progress.
            If e.KeyChar = vbCr Then
                If _pileSheet.EditState Then
                    _pileSheet.EditState = False
                End If
            End If
        End Sub

        Private Sub _pileSheet_GotFocus(sender As Object, e As EventArgs) Handles _pileSheet.GotFocus, _pileBearingCapacitySheet.GotFocus
            ' Mode 1 places the cursor at the first cell, and mode 2 places it in column 1 of the
            ' last row. Resetting the mode to 0 makes each request apply to one focus arrival
            ' only.
            If _initializeSheetPositionMode = 0 Then Exit Sub
            If _initializeSheetPositionMode = 1 Then
                _pileSheet.ActivePosition = New Position(0, 0)
            ElseIf _initializeSheetPositionMode = 2 Then
                _pileSheet.ActivePosition = New Position(1, _pileSheet.Rows.Count - 1)
            End If
            _initializeSheetPositionMode = 0
        End Sub

        Private Sub _pileSheet_ValueChanged(sender As Object, e As ValueChangedEventArgs) Handles _pileSheet.ValueChanged
            ' The warning is skipped until _initializeRefreshFlag is True. Only Double values are
            ' checked. Example: 499.9 passes silently, while 500 shows the message.
            If _initializeRefreshFlag = False Then Exit Sub

            Dim value As Object = _pileSheet(e.Position.Column, e.Position.Row).Value
            If TypeOf value Is Double AndAlso CDbl(value) >= 500 Then
                MessageBox.Show("cm表示となります、入力内容をご確認ください。")
            End If
        End Sub

        Private Sub _pileSheet_KeyDown(sender As Object, e As KeyEventArgs) Handles _pileSheet.KeyDown
            ' Movement runs down each column. Example with 3 rows: Enter at (0,2) goes to (1,0),
            ' at (1,2) the position stays, and Shift at (1,0) goes to (0,2). Shift at (0,0) moves
            ' focus to _pileFoundationMethodCheckBox2.
            If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Tab Then
                e.SuppressKeyPress = False
                If e.Shift Then
                    If _pileSheet.ActivePosition.Row = 0 Then
                        If _pileSheet.ActivePosition.Column = 1 Then
                            _pileSheet.ActivePosition = New Position(0, _pileSheet.MaxRows - 1)
                        ElseIf _pileSheet.ActivePosition.Column = 0 Then
                            _pileFoundationMethodCheckBox2.Focus()
                        End If
                    Else
                        _pileSheet.ActivePosition = New Position(_pileSheet.ActivePosition.Column, _pileSheet.ActivePosition.Row - 1)
                    End If
                Else
                    If _pileSheet.ActivePosition.Row = _pileSheet.MaxRows - 1 Then
                        If _pileSheet.ActivePosition.Column = 1 Then
                        ElseIf _pileSheet.ActivePosition.Column = 0 Then
                            _pileSheet.ActivePosition = New Position(1, 0)
                        End If
                    Else
                        _pileSheet.ActivePosition = New Position(_pileSheet.ActivePosition.Column, _pileSheet.ActivePosition.Row + 1)
                    End If
                End If
                ' Editing is ended after every Enter or Tab move, so the next cell opens out of
                ' edit mode.
                _pileSheet.EditState = False
            End If
        End Sub

    End Class

End Namespace
