' Fills the building-structure detail form from the document's BuildingStructureReinforceConcrete
' record, which is the reverse of reading the form back into the document. SetData first reduces
' the application building's construction type to one of two values and stores it in
' _constructionType. It then loads the structure frame, the ground and foundation, and the pile
' sections in turn. Whether the wind, snow and damage parts load depends on which evaluation items
' are selected in the document. Before handing three description group boxes to LoadDescription,
' it edits the record's description dictionaries so that their keys match the construction type.
Imports Belsara.Windows.Collections

Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects
Imports Belsara.FixedDataObjects.FixedDatas

Namespace ZALLALOR
Partial Public Class BuildingStructDetail
    Inherits BuildingWorkPageFormBase

    ''' <summary>設定する</summary>
    Private Sub SetData()
        ' Any construction type other than 木造 is treated as 鉄筋, so after this If _constructionType
        ' holds only one of these two values. Both the calculation-method block and the
        ' description relabelling further down branch on it.
        If _document.ApplicationBuilding.GetConstructionType(False) = ConstructionTypeKeys.木造 Then
            _constructionType = ConstructionTypeKeys.木造
        Else
            _constructionType = ConstructionTypeKeys.鉄筋
        End If

        ' Every unqualified GetBoolValue, GetIntValue, GetValue and Item call below reads or edits
        ' this one record. The description dictionaries reached through Item are changed in place,
        ' so the document itself is modified and not just the form.
        With _document.BuildingStructureReinforceConcrete

            '''''''''''''''
            '躯体
            '''''''''''''''
            If .GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物) Then
                ' The frame kind is exclusive through ElseIf. If both 構造躯体_免震建築物 and 構造躯体_その他 are
                ' stored as true, only the isolation branch loads, and the other-structure
                ' controls stay as they were.
                _structureIsolationCheckBox.Checked = True

                If .GetBoolValue(DocumentBuildingStructureKeys.免震_免震建築物_平成12年建設省告示) Then
                    _isolationH12CheckBox.Checked = True

                    ' ElseIf gives 大臣認定書の活用 priority over その他, so at most one of the two sub check
                    ' boxes is set from the document.
                    If .GetBoolValue(DocumentBuildingStructureKeys.免震_免震建築物_大臣認定書の活用) Then
                        _isolationH12SubCheckBox1.Checked = True
                    ElseIf .GetBoolValue(DocumentBuildingStructureKeys.免震_免震建築物_その他) Then
                        _isolationH12SubCheckBox2.Checked = True
                    End If

                    ' This condition reads the two sub check boxes just set above, not the
                    ' document. The document-creation flag and all of the isolation wind and snow
                    ' data load only when one of those sub boxes is checked and the
                    ' document-creation flag is stored.
                    If (_isolationH12SubCheckBox1.Checked Or _isolationH12SubCheckBox2.Checked) _
                        AndAlso .GetBoolValue(DocumentBuildingStructureKeys.免震_免震建築物_免震層及び免震材料の維持管理に関する図書の作成) Then

                        _isolationDocumentCheckBox.Checked = True

                        '耐風
                        If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_4).Selected Then
                            Dim etKey As Integer = .GetIntValue(DocumentBuildingStructureKeys.免震_耐風_等級)

                            ' The stored rank is matched against check-box tags through the group
                            ' manager. If no box carries that rank, nothing is checked and the
                            ' rank is silently dropped.
                            Dim checkBox As CheckBox = _isolationRankWindCheckGroupManager.FindTag(etKey, True)
                            If Not checkBox Is Nothing Then checkBox.Checked = True

                            ' The credential is read only for rank 2. For example, a stored rank 1
                            ' with 特別評価方法認定 true leaves the credential box and text box unchanged.
                            If etKey = 2 Then
                                If .GetBoolValue(DocumentBuildingStructureKeys.免震_認定書等_耐風_特別評価方法認定) Then
                                    _isolationCredentialWindCheckBox.Checked = True
                                    _isolationCredentialWindTextBox.Text = .GetValue(DocumentBuildingStructureKeys.免震_認定書等_耐風_認定番号)
                                End If
                            End If
                        Else
                            ' When evaluation item 構造1_4 is not selected, the certificate number
                            ' is blanked and every CheckBox that is a direct child of the two wind
                            ' group boxes is unchecked. Controls holds only direct children, so
                            ' check boxes nested inside inner containers are not touched.
                            _isolationCredentialWindTextBox.Text = ""
                            For Each cnt As Control In _isolationRankWindGroupBox.Controls
                                If TypeOf cnt Is CheckBox Then
                                    Dim chk As CheckBox = DirectCast(cnt, CheckBox)
                                    chk.Checked = False
                                End If
                            Next
                            For Each cnt As Control In _isolationCredentialWindGroupBox.Controls
                                If TypeOf cnt Is CheckBox Then
                                    Dim chk As CheckBox = DirectCast(cnt, CheckBox)
                                    chk.Checked = False
                                End If
                            Next
                        End If

                        '耐積雪
                        If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_5).Selected Then
                            ' 該当なし takes priority: when it is set, neither the snow rank nor the
                            ' snow credential is read.
                            If .GetBoolValue(DocumentBuildingStructureKeys.免震_耐積雪_該当なし) Then
                                _isolationRankSnowNotApplicableCheckBox.Checked = True
                            Else
                                Dim etKey As Integer = .GetIntValue(DocumentBuildingStructureKeys.免震_耐積雪_等級)

                                Dim checkBox As CheckBox = _isolationRankSnowCheckGroupManager.FindTag(etKey, True)
                                If Not checkBox Is Nothing Then checkBox.Checked = True

                                If etKey = 2 Then
                                    If .GetBoolValue(DocumentBuildingStructureKeys.免震_認定書等_耐積雪_特別評価方法認定) Then
                                        _isolationCredentialSnowCheckBox.Checked = True
                                        _isolationCredentialSnowTextBox.Text = .GetValue(DocumentBuildingStructureKeys.免震_認定書等_耐積雪_認定番号)
                                    End If
                                End If
                            End If
                        Else
                            ' This clears the same way as the wind block, but for evaluation item
                            ' 構造1_5 and the snow group boxes.
                            _isolationCredentialSnowTextBox.Text = ""
                            For Each cnt As Control In _isolationRankSnowGroupBox.Controls
                                If TypeOf cnt Is CheckBox Then
                                    Dim chk As CheckBox = DirectCast(cnt, CheckBox)
                                    chk.Checked = False
                                End If
                            Next
                            For Each cnt As Control In _isolationCredentialSnowGroupBox.Controls
                                If TypeOf cnt Is CheckBox Then
                                    Dim chk As CheckBox = DirectCast(cnt, CheckBox)
                                    chk.Checked = False
                                End If
                            Next
                        End If
                    End If
                End If
            ElseIf .GetBoolValue(DocumentBuildingStructureKeys.構造躯体_その他) Then
                _structureOtherCheckBox.Checked = True

                ' The collapse rank is always read for the other-structure branch, with no
                ' evaluation-item check, and it feeds the gate further down.
                Dim rCollapse As Integer = .GetIntValue(DocumentBuildingStructureKeys.その他_耐震倒壊_等級)

                Dim checkBox As CheckBox = _otherRankCollapseCheckGroupManager.FindTag(rCollapse, True)
                If Not checkBox Is Nothing Then checkBox.Checked = True

                ' rDamage, rWind and rSnow start at 0, take the stored rank when their evaluation
                ' item is selected, and become -1 when it is not. Only 0 blocks the credential and
                ' calculation-method loading further down, so -1 works as a pass marker.
                Dim rDamage As Integer = 0
                If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_2).Selected Then
                    rDamage = .GetIntValue(DocumentBuildingStructureKeys.その他_耐震損傷_等級)

                    checkBox = _otherRankDamageCheckGroupManager.FindTag(rDamage, True)
                    If Not checkBox Is Nothing Then checkBox.Checked = True
                Else
                    ' With 構造1_2 unselected, the damage rank and damage credential check boxes are
                    ' cleared so that values from an earlier load do not remain visible.
                    For Each cnt As Control In _otherRankDamageGroupBox.Controls
                        If TypeOf cnt Is CheckBox Then
                            Dim chk As CheckBox = DirectCast(cnt, CheckBox)
                            chk.Checked = False
                        End If
                    Next
                    For Each cnt As Control In _otherCredentialDamageGroupBox.Controls
                        If TypeOf cnt Is CheckBox Then
                            Dim chk As CheckBox = DirectCast(cnt, CheckBox)
                            chk.Checked = False
                        End If
                    Next
                    ' -1 rather than 0 keeps this unselected item from blocking the combined check
                    ' further down.
                    rDamage = -1
                End If

                Dim rWind As Integer = 0
                If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_4).Selected Then
                    rWind = .GetIntValue(DocumentBuildingStructureKeys.その他_耐風_等級)

                    checkBox = _otherRankWindCheckGroupManager.FindTag(rWind, True)
                    If Not checkBox Is Nothing Then checkBox.Checked = True
                Else
                    For Each cnt As Control In _otherRankWindGroupBox.Controls
                        If TypeOf cnt Is CheckBox Then
                            Dim chk As CheckBox = DirectCast(cnt, CheckBox)
                            chk.Checked = False
                        End If
                    Next
                    For Each cnt As Control In _otherCredentialWindGroupBox.Controls
                        If TypeOf cnt Is CheckBox Then
                            Dim chk As CheckBox = DirectCast(cnt, CheckBox)
                            chk.Checked = False
                        End If
                    Next
                    rWind = -1
                End If

                Dim rSnow As Integer = 0
                If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_5).Selected Then
                    If .GetBoolValue(DocumentBuildingStructureKeys.その他_耐積雪_該当なし) Then
                        _otherRankSnowNotApplicableCheckBox.Checked = True
                        ' Not applicable counts as passing (-1). The snow credential block further
                        ' down then skips itself by reading the check box set here.
                        rSnow = -1
                    Else
                        rSnow = .GetIntValue(DocumentBuildingStructureKeys.その他_耐積雪_等級)

                        checkBox = _otherRankSnowCheckGroupManager.FindTag(rSnow, True)
                        If Not checkBox Is Nothing Then checkBox.Checked = True
                    End If
                Else
                    For Each cnt As Control In _otherRankSnowGroupBox.Controls
                        If TypeOf cnt Is CheckBox Then
                            Dim chk As CheckBox = DirectCast(cnt, CheckBox)
                            chk.Checked = False
                        End If
                    Next
                    For Each cnt As Control In _otherCredentialSnowGroupBox.Controls
                        If TypeOf cnt Is CheckBox Then
                            Dim chk As CheckBox = DirectCast(cnt, CheckBox)
                            chk.Checked = False
                        End If
                    Next
                    rSnow = -1
                End If

                ' All four ranks are already computed, so non-short-circuit And has no side
                ' effects to worry about. For example, collapse 1, damage unselected (-1), wind 2
                ' and snow 該当なし (-1) passes, while a selected wind item whose stored rank comes
                ' back as 0 stops the credentials and calculation methods from loading.
                If rCollapse <> 0 And rDamage <> 0 And rWind <> 0 And rSnow <> 0 Then

                    '倒壊
                    If .GetBoolValue(DocumentBuildingStructureKeys.その他_耐震倒壊_認定書等の活用) Then
                        _otherCredentialCollapseCheckBox.Checked = True
                        If .GetBoolValue(DocumentBuildingStructureKeys.その他_耐震倒壊_製造者認証) Then _otherCredentialCollapseSubCheckBox1.Checked = True
                        If .GetBoolValue(DocumentBuildingStructureKeys.その他_耐震倒壊_型式認定) Then _otherCredentialCollapseSubCheckBox2.Checked = True
                        ' Collapse and damage accept the special evaluation certificate at rank 2
                        ' or higher. Wind and snow, further down, accept it only at rank exactly
                        ' 2.
                        If rCollapse >= 2 AndAlso .GetBoolValue(DocumentBuildingStructureKeys.その他_耐震倒壊_特別評価方法認定) Then _otherCredentialCollapseSubCheckBox3.Checked = True
                        _otherCredentialCollapseTextBox.Text = .GetValue(DocumentBuildingStructureKeys.その他_耐震倒壊_認定番号)
                    End If

                    '損傷
                    If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_2).Selected Then
                        If .GetBoolValue(DocumentBuildingStructureKeys.その他_耐震損傷_認定書等の活用) Then
                            _otherCredentialDamageCheckBox.Checked = True
                            If .GetBoolValue(DocumentBuildingStructureKeys.その他_耐震損傷_製造者認証) Then _otherCredentialDamageSubCheckBox1.Checked = True
                            If .GetBoolValue(DocumentBuildingStructureKeys.その他_耐震損傷_型式認定) Then _otherCredentialDamageSubCheckBox2.Checked = True
                            If rDamage >= 2 AndAlso .GetBoolValue(DocumentBuildingStructureKeys.その他_耐震損傷_特別評価方法認定) Then _otherCredentialDamageSubCheckBox3.Checked = True
                            _otherCredentialDamageTextBox.Text = .GetValue(DocumentBuildingStructureKeys.その他_耐震損傷_認定番号)
                        End If
                    Else
                        ' Only the text box needs clearing here, because the damage check boxes
                        ' were already unchecked when rDamage was set to -1.
                        _otherCredentialDamageTextBox.Text = ""
                    End If

                    '耐風
                    If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_4).Selected Then
                        If .GetBoolValue(DocumentBuildingStructureKeys.その他_耐風_認定書等の活用) Then
                            _otherCredentialWindCheckBox.Checked = True
                            If .GetBoolValue(DocumentBuildingStructureKeys.その他_耐風_製造者認証) Then _otherCredentialWindSubCheckBox1.Checked = True
                            If .GetBoolValue(DocumentBuildingStructureKeys.その他_耐風_型式認定) Then _otherCredentialWindSubCheckBox2.Checked = True
                            If rWind = 2 AndAlso .GetBoolValue(DocumentBuildingStructureKeys.その他_耐風_特別評価方法認定) Then _otherCredentialWindSubCheckBox3.Checked = True
                            _otherCredentialWindTextBox.Text = .GetValue(DocumentBuildingStructureKeys.その他_耐風_認定番号)
                        End If
                    Else
                        _otherCredentialWindTextBox.Text = ""
                    End If

                    '耐積雪
                    If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_5).Selected Then
                        ' This reads the control state set when 該当なし was loaded, not the document,
                        ' so a record with 該当なし set never loads its snow credential.
                        If Not _otherRankSnowNotApplicableCheckBox.Checked Then
                            If .GetBoolValue(DocumentBuildingStructureKeys.その他_耐積雪_認定書等の活用) Then
                                _otherCredentialSnowCheckBox.Checked = True
                                If .GetBoolValue(DocumentBuildingStructureKeys.その他_耐積雪_製造者認証) Then _otherCredentialSnowSubCheckBox1.Checked = True
                                If .GetBoolValue(DocumentBuildingStructureKeys.その他_耐積雪_型式認定) Then _otherCredentialSnowSubCheckBox2.Checked = True
                                If rSnow = 2 AndAlso .GetBoolValue(DocumentBuildingStructureKeys.その他_耐積雪_特別評価方法認定) Then _otherCredentialSnowSubCheckBox3.Checked = True
                                _otherCredentialSnowTextBox.Text = .GetValue(DocumentBuildingStructureKeys.その他_耐積雪_認定番号)
                            End If
                        End If
                    Else
                        _otherCredentialSnowTextBox.Text = ""
                    End If

                    ' Wooden and non-wooden buildings read the same その他_構造計算方法 keys into separate
                    ' check-box sets. Only the wooden set has sub-options, and those are stored
                    ' under 木造その他 keys.
                    If _constructionType = ConstructionTypeKeys.木造 Then
                        If .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_限界耐力計算) Then
                            _otherWoodenCalcMethodCheckBox1.Checked = True
                            ' These sub-options load only when 限界耐力計算 is set. If the parent flag
                            ' is false, stored sub flags are ignored.
                            If .GetBoolValue(DocumentBuildingStructureKeys.木造その他_構造計算方法_壁量計算等_横架材_許容応力度計算) Then _otherWoodenCalcMethodCheckBox1SubA1.Checked = True
                            If .GetBoolValue(DocumentBuildingStructureKeys.木造その他_構造計算方法_壁量計算等_横架材_スパン) Then _otherWoodenCalcMethodCheckBox1SubA2.Checked = True
                            If .GetBoolValue(DocumentBuildingStructureKeys.木造その他_構造計算方法_壁量計算等_基礎_許容応力度計算) Then _otherWoodenCalcMethodCheckBox1SubB1.Checked = True
                            If .GetBoolValue(DocumentBuildingStructureKeys.木造その他_構造計算方法_壁量計算等_基礎_スパン) Then _otherWoodenCalcMethodCheckBox1SubB2.Checked = True
                            If .GetBoolValue(DocumentBuildingStructureKeys.木造その他_構造計算方法_壁量計算等_基礎_基準法の規定) Then _otherWoodenCalcMethodCheckBox1SubB3.Checked = True
                        End If
                        If .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_保有水平耐力計算_ルート3) Then
                            _otherWoodenCalcMethodCheckBox2.Checked = True
                            ' The 偏心率0点3以下 sub-option belongs to the ルート3 box. It is read only
                            ' when that flag is true.
                            If .GetBoolValue(DocumentBuildingStructureKeys.木造その他_構造計算方法_許容応力度計算_偏心率0点3以下) Then _otherWoodenCalcMethodCheckBox2Sub.Checked = True
                        End If
                        If .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_許容応力度等計算_ルート2) Then _otherWoodenCalcMethodCheckBox3.Checked = True
                        If .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_許容応力度計算_ルート1) Then _otherWoodenCalcMethodCheckBox4.Checked = True
                        If .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_その他の計算方法) Then _otherWoodenCalcMethodCheckBox5.Checked = True
                        If .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_大臣認定書の活用) Then _otherWoodenCalcMethodMinisterCheckBox.Checked = True
                    Else
                        If .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_限界耐力計算) Then _otherCalcMethodCheckBox1.Checked = True
                        If .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_保有水平耐力計算_ルート3) Then _otherCalcMethodCheckBox2.Checked = True
                        If .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_許容応力度等計算_ルート2) Then _otherCalcMethodCheckBox3.Checked = True
                        If .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_許容応力度計算_ルート1) Then _otherCalcMethodCheckBox4.Checked = True
                        If .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_その他の計算方法) Then _otherCalcMethodCheckBox5.Checked = True
                        If .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_大臣認定書の活用) Then _otherCalcMethodMinisterCheckBox.Checked = True
                    End If

                End If
            End If


            '''''''''''''''
            '地盤
            '''''''''''''''
            Dim num As Integer = 0
            ' The survey method is stored as text and parsed into a code. Text that does not
            ' parse, or a code not in BuildingStructureGroundSurveyMethodTypes, leaves the combo
            ' box unchanged. Free text is shown only for the その他 code.
            If Integer.TryParse(.GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤調査方法等), num) Then
                ' Assigning an Integer to an enum variable without a cast is an implicit narrowing
                ' conversion, which Visual Basic accepts only when Option Strict is off.
                Dim groundSurveyMethod As BuildingStructureGroundSurveyMethodTypeKeys = num
                If FixedDatas.BuildingStructureGroundSurveyMethodTypes.Contains(groundSurveyMethod) Then
                    _groundSurveyMethodComboBox1.SelectedItem = FixedDatas.BuildingStructureGroundSurveyMethodTypes(groundSurveyMethod)
                    If groundSurveyMethod = BuildingStructureGroundSurveyMethodTypeKeys.その他 Then _groundSurveyMethodTextBox1.Text = .GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤調査方法等_その他)
                End If
            End If

            ' num is reused for the second slot. TryParse overwrites it whether it succeeds or
            ' not, so the first slot's value never leaks into this one.
            If Integer.TryParse(.GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤調査方法等2), num) Then
                Dim groundSurveyMethod As BuildingStructureGroundSurveyMethodTypeKeys = num
                If FixedDatas.BuildingStructureGroundSurveyMethodTypes.Contains(groundSurveyMethod) Then
                    _groundSurveyMethodComboBox2.SelectedItem = FixedDatas.BuildingStructureGroundSurveyMethodTypes(groundSurveyMethod)
                    If groundSurveyMethod = BuildingStructureGroundSurveyMethodTypeKeys.その他 Then _groundSurveyMethodTextBox2.Text = .GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤調査方法等_その他2)
                End If
            End If

            ' The survey methods above load regardless of this flag. The allowable stress,
            ' improvement methods and direct-foundation details load only when it is set.
            If .GetBoolValue(DocumentBuildingStructureKeys.地盤基礎_地盤の許容応力度) Then
                _groundCheckBox.Checked = True
                _groundTextBox.Text = .GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_許容応力度)

                ' 地盤改良方法
                num = 0
                ' Same parse, Contains and その他 pattern as the survey methods, checked against
                ' BuildingStructureGroundImproveMethodTypes.
                If Integer.TryParse(.GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法), num) Then
                    Dim groundImproveMethod As BuildingStructureGroundImproveMethodTypeKeys = num
                    If FixedDatas.BuildingStructureGroundImproveMethodTypes.Contains(groundImproveMethod) Then
                        _groundImproveComboBox1.SelectedItem = FixedDatas.BuildingStructureGroundImproveMethodTypes(groundImproveMethod)
                        If groundImproveMethod = BuildingStructureGroundImproveMethodTypeKeys.その他 Then _groundImproveTextBox1.Text = .GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法_その他)
                    End If
                End If
                If Integer.TryParse(.GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法2), num) Then
                    Dim groundImproveMethod As BuildingStructureGroundImproveMethodTypeKeys = num
                    If FixedDatas.BuildingStructureGroundImproveMethodTypes.Contains(groundImproveMethod) Then
                        _groundImproveComboBox2.SelectedItem = FixedDatas.BuildingStructureGroundImproveMethodTypes(groundImproveMethod)
                        If groundImproveMethod = BuildingStructureGroundImproveMethodTypeKeys.その他 Then _groundImproveTextBox2.Text = .GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法_その他2)
                    End If
                End If

                ' The structure-method and form flags are independent, so several can be checked
                ' at once. Each その他 flag also loads its free-text detail.
                If .GetBoolValue(DocumentBuildingStructureKeys.直接基礎_構造方法_鉄筋コンクリート造) Then
                    _structureMethodCheckBox1.Checked = True
                End If
                If .GetBoolValue(DocumentBuildingStructureKeys.直接基礎_構造方法_その他) Then
                    _structureMethodCheckBox2.Checked = True
                    _structureMethodTextBox.Text = .GetValue(DocumentBuildingStructureKeys.直接基礎_構造方法_その他_内容)
                End If
                If .GetBoolValue(DocumentBuildingStructureKeys.直接基礎_形式_布基礎) Then
                    _groundFormCheckBox1.Checked = True
                End If
                If .GetBoolValue(DocumentBuildingStructureKeys.直接基礎_形式_べた基礎) Then
                    _groundFormCheckBox2.Checked = True
                End If
                If .GetBoolValue(DocumentBuildingStructureKeys.直接基礎_形式_独立基礎) Then
                    _groundFormCheckBox3.Checked = True
                End If
                If .GetBoolValue(DocumentBuildingStructureKeys.直接基礎_形式_その他) Then
                    _groundFormCheckBox4.Checked = True
                    _groundFormTextBox.Text = .GetValue(DocumentBuildingStructureKeys.直接基礎_形式_その他_内容)
                End If
            End If

            ' This pile-shaped improved-ground section repeats the ground section's layout, but
            ' uses its own document keys and its own controls.
            If .GetBoolValue(DocumentBuildingStructureKeys.地盤基礎_杭状改良地盤) Then
                _improveCheckBox.Checked = True

                ' Unlike the rest of SetData, these two boxes are also set explicitly to False, so
                ' their state always follows the document. Their text boxes are filled only when
                ' the box is checked.
                If .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_許容支持力度_選択) Then
                    _improveModeCheckBox1.Checked = True
                    _improveModeTextBox1.Text = .GetValue(DocumentBuildingStructureKeys.杭状改良地盤_許容支持力度)
                Else
                    _improveModeCheckBox1.Checked = False
                End If
                If .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_許容支持力_選択) Then
                    _improveModeCheckBox2.Checked = True
                    _improveModeTextBox2.Text = .GetValue(DocumentBuildingStructureKeys.杭状改良地盤_許容支持力)
                Else
                    _improveModeCheckBox2.Checked = False
                End If

                Dim improveMethodEtKey1 As Integer = 0
                Dim improveMethodEtKey2 As Integer = 0

                ' 地盤改良方法
                If Integer.TryParse(.GetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法), improveMethodEtKey2) Then
                    Dim groundImproveMethod As BuildingStructureGroundImproveMethodTypeKeys = improveMethodEtKey2
                    If FixedDatas.BuildingStructureGroundImproveMethodTypes.Contains(groundImproveMethod) Then
                        _improveMethodComboBox1.SelectedItem = FixedDatas.BuildingStructureGroundImproveMethodTypes(groundImproveMethod)
                        If groundImproveMethod = BuildingStructureGroundImproveMethodTypeKeys.その他 Then _improveMethodTextBox1.Text = .GetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法_その他)
                    End If
                End If
                If Integer.TryParse(.GetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法2), improveMethodEtKey2) Then
                    Dim groundImproveMethod As BuildingStructureGroundImproveMethodTypeKeys = improveMethodEtKey2
                    If FixedDatas.BuildingStructureGroundImproveMethodTypes.Contains(groundImproveMethod) Then
                        _improveMethodComboBox2.SelectedItem = FixedDatas.BuildingStructureGroundImproveMethodTypes(groundImproveMethod)
                        If groundImproveMethod = BuildingStructureGroundImproveMethodTypeKeys.その他 Then _improveMethodTextBox2.Text = .GetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法_その他2)
                    End If
                End If

                ' These use the 杭状改良地盤_直接基礎 keys, so they do not mirror the direct-foundation
                ' flags loaded in the ground section.
                If .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_構造方法_鉄筋コンクリート造) Then
                    _improveStructureMethodCheckBox1.Checked = True
                End If
                If .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_構造方法_その他) Then
                    _improveStructureMethodCheckBox2.Checked = True
                    _improveStructureMethodTextBox.Text = .GetValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_構造方法_その他_内容)
                End If
                If .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_布基礎) Then
                    _improveFormCheckBox1.Checked = True
                End If
                If .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_べた基礎) Then
                    _improveFormCheckBox2.Checked = True
                End If
                If .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_独立基礎) Then
                    _improveFormCheckBox3.Checked = True
                End If
                If .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_その他) Then
                    _improveFormCheckBox4.Checked = True
                    _improveFormTextBox.Text = .GetValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_その他_内容)
                End If
            End If

            If .GetBoolValue(DocumentBuildingStructureKeys.地盤基礎_杭の許容支持力) Then
                _pileCheckBox.Checked = True
                ' The minimum bearing capacity goes in the cell with first index 0 and the maximum
                ' in the cell with first index 1, both in row 0.
                _pileBearingCapacitySheet(0, 0).Text = .GetValue(DocumentBuildingStructureKeys.杭の許容支持力_最低)
                _pileBearingCapacitySheet(1, 0).Text = .GetValue(DocumentBuildingStructureKeys.杭の許容支持力_最高)

                ' Pile type and construction method flags are independent, so both boxes in a pair
                ' can be checked.
                If .GetBoolValue(DocumentBuildingStructureKeys.杭基礎_杭種_支持杭) Then
                    _pileFoundationTypeCheckBox1.Checked = True
                End If
                If .GetBoolValue(DocumentBuildingStructureKeys.杭基礎_杭種_摩擦杭) Then
                    _pileFoundationTypeCheckBox2.Checked = True
                End If

                If .GetBoolValue(DocumentBuildingStructureKeys.杭基礎_工法_場所打ち杭) Then
                    _pileFoundationMethodCheckBox1.Checked = True
                End If
                If .GetBoolValue(DocumentBuildingStructureKeys.杭基礎_工法_既製杭) Then
                    _pileFoundationMethodCheckBox2.Checked = True
                End If

                ' The document key is computed as a row base plus the column's integer value. Rows
                ' 0 to 3 use bases 830, 840, 850 and 860. For example, column 1 in row 2 reads key
                ' 851. This works only while those DocumentBuildingStructureKeys values stay
                ' spaced this way.
                For col As ColumnKeys = ColumnKeys.最小値 To CType(1, ColumnKeys)
                    _pileSheet(col, 0).Text = .GetValue(CType(830 + CInt(col), DocumentBuildingStructureKeys))
                    _pileSheet(col, 1).Text = .GetValue(CType(840 + CInt(col), DocumentBuildingStructureKeys))
                    _pileSheet(col, 2).Text = .GetValue(CType(850 + CInt(col), DocumentBuildingStructureKeys))
                    _pileSheet(col, 3).Text = .GetValue(CType(860 + CInt(col), DocumentBuildingStructureKeys))
                Next
            End If

            ' Description check box 2 is relabelled and retagged for the construction type. The
            ' unused item key is then removed from group 1's dictionary in the document, so
            ' LoadDescription sees only the key matching the label. The group box Tag must hold a
            ' DescriptionGroupKeys value, or the CType fails.
            If _constructionType = ConstructionTypeKeys.木造 Then
                _descriptionCheckBox2.Text = "伏図等"
                _descriptionCheckBox2.Tag = DescriptionItemKeys.伏図等

                .Item(CType(_descriptionGroupBox1.Tag, DescriptionGroupKeys)).Remove(DescriptionItemKeys.構造図)

                Dim group As DescriptionGroupKeys = CType(_descriptionGroupBox3.Tag, DescriptionGroupKeys)
                ' For wooden buildings, a 伏図等 entry in group 3 is moved to 調査書. It overwrites an
                ' existing 調査書 value or adds a new one, then the 伏図等 key is deleted, so a later
                ' load finds nothing left to move.
                If .Item(group).ContainsKey(DescriptionItemKeys.伏図等) Then
                    Dim str As String = .Item(group)(DescriptionItemKeys.伏図等)
                    If .Item(group).ContainsKey(DescriptionItemKeys.調査書) Then
                        .Item(group)(DescriptionItemKeys.調査書) = str
                    Else
                        .Item(group).Add(DescriptionItemKeys.調査書, str)
                    End If
                    .Item(group).Remove(DescriptionItemKeys.伏図等)
                End If
            Else
                _descriptionCheckBox2.Text = "構造図"
                _descriptionCheckBox2.Tag = DescriptionItemKeys.構造図

                .Item(CType(_descriptionGroupBox1.Tag, DescriptionGroupKeys)).Remove(DescriptionItemKeys.伏図等)
            End If

            ' The three description groups are loaded only after the dictionaries have been edited
            ' above. Calling LoadDescription earlier would show keys that do not match the
            ' construction type.
            LoadDescription(_descriptionGroupBox1, _document.BuildingStructureReinforceConcrete)
            LoadDescription(_descriptionGroupBox2, _document.BuildingStructureReinforceConcrete)
            LoadDescription(_descriptionGroupBox3, _document.BuildingStructureReinforceConcrete)
        End With
    End Sub

End Class
End Namespace
