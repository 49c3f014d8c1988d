' Copies the building-structure page's controls into the document's reinforced-concrete structure
' record. It first clears that record, so only the current screen state is kept. After the base
' StorePage runs, it writes one of two exclusive structural branches: isolation, or "other" only
' when isolation is unchecked. It then writes the ground survey, ground foundation, pile-shaped
' improved ground and pile foundation sections, and last the three description boxes. Checkboxes
' become the string "True", check-group and combo selections become numeric or Tag text, and text
' boxes are copied only when non-empty except where noted. Wind, snow and damage grades and
' certificates depend on the document's evaluation item selection states, so those states must be
' set before this runs.
Imports Belsara.BaseCollections
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects

Namespace ZALLALOR
Partial Public Class BuildingStructDetail
    Inherits BuildingWorkPageFormBase

    ''' <summary>保存内容を文書情報に格納します。</summary>
    Public Overrides Sub StorePage()
        ' The base class stores its own part before any of this page's values are written.
        MyBase.StorePage()

        ' 保存先の鉄筋コンクリート造住宅性能詳細を参照する。
        ' このとき既存のデータは全てクリアする。
        Dim buildingStructure As DocumentBuildingStructure = _document.BuildingStructureReinforceConcrete
        ' Clearing before any write means every key this call does not set ends up absent. For
        ' example, a page switched from isolation to "other" keeps no isolation keys. An absent
        ' key therefore means the control was off, unselected or blank at save time.
        buildingStructure.Clear()

        '---------------------------------------------------
        ' 構造躯体のうち、免震構造
        '---------------------------------------------------
        If (_structureIsolationCheckBox.Checked) Then

            ' The isolation branch is tested first with ElseIf, so if both structure checkboxes
            ' are checked, only the isolation keys are written and the "other" grades are ignored.
            buildingStructure.SetValue(DocumentBuildingStructureKeys.構造躯体_免震建築物, "True")

            ' 免震建築物(平成12年建設省告示第2009号第5に定めるもの)
            If (_isolationH12CheckBox.Checked) Then

                buildingStructure.SetValue(DocumentBuildingStructureKeys.免震_免震建築物_平成12年建設省告示, "True")

                ' 大臣認定書の活用
                If (_isolationH12SubCheckBox1.Checked) Then
                    ' Because the second option is an ElseIf, only one of the two sub-options is
                    ' stored. If both are checked, only the minister-certificate flag is kept.
                    buildingStructure.SetValue(DocumentBuildingStructureKeys.免震_免震建築物_大臣認定書の活用, "True")

                    ' その他
                ElseIf (_isolationH12SubCheckBox2.Checked) Then
                    buildingStructure.SetValue(DocumentBuildingStructureKeys.免震_免震建築物_その他, "True")

                End If

                ' 免震層及び免震材料の維持管理に関する図書の作成
                If (_isolationDocumentCheckBox.Checked) Then

                    ' Every isolation grade and certificate below is nested under this checkbox.
                    ' Without it, nothing beyond the two isolation flags is written, even if grade
                    ' groups have selections.
                    buildingStructure.SetValue(DocumentBuildingStructureKeys.免震_免震建築物_免震層及び免震材料の維持管理に関する図書の作成, "True")

                    ' 耐風 等級
                    Dim rankWind As Integer = 0
                    If (_document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_4).Selected = True) Then
                        If (Not _isolationRankWindCheckGroupManager.CheckedItem Is Nothing) Then
                            ' CInt converts the Tag to an Integer, and the Tag must be convertible
                            ' or the call throws. The value is kept in rankWind for the
                            ' certificate check further down. It stays 0 when 構造1_4 is unselected
                            ' or no item is checked.
                            rankWind = CInt(_isolationRankWindCheckGroupManager.CheckedItem.Tag)
                            buildingStructure.SetValue(DocumentBuildingStructureKeys.免震_耐風_等級, rankWind.ToString)
                        End If
                    End If

                    ' 耐積雪 等級
                    Dim rankSnow As Integer = 0
                    ' "Not applicable" takes precedence over the grade group. When it is checked,
                    ' no snow grade is stored and rankSnow stays 0, even if the group still has a
                    ' checked item.
                    If (_document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_5).Selected = True) Then
                        ' 耐積雪該当なしの場合
                        If (_isolationRankSnowNotApplicableCheckBox.Checked = True) Then
                            buildingStructure.SetValue(DocumentBuildingStructureKeys.免震_耐積雪_該当なし, "True")

                        Else
                            If (Not _isolationRankSnowCheckGroupManager.CheckedItem Is Nothing) Then
                                ' rankSnow is kept so that the snow certificate block can test for
                                ' grade 2.
                                rankSnow = CInt(_isolationRankSnowCheckGroupManager.CheckedItem.Tag)
                                buildingStructure.SetValue(DocumentBuildingStructureKeys.免震_耐積雪_等級, rankSnow.ToString)
                            End If
                        End If
                    End If

                    ' 耐風に関する認定書
                    Dim isCredentialWind As Boolean = False
                    ' The wind certificate is read only for grade 2. For example, with grade 3
                    ' selected and the certificate box ticked, no wind certificate key is written.
                    If (_document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_4).Selected = True) Then
                        ' 等級2は特別評価方法認定
                        If (rankWind = 2) Then
                            If (_isolationCredentialWindCheckBox.Checked = True) Then
                                ' The special-evaluation flag is written as soon as the checkbox
                                ' is ticked, but isCredentialWind becomes True only when a number
                                ' is also entered. With grade 2, the box ticked and the text
                                ' empty, the flag is stored without a number and the usage flag
                                ' below stays unwritten.
                                buildingStructure.SetValue(DocumentBuildingStructureKeys.免震_認定書等_耐風_特別評価方法認定, "True")
                                If (_isolationCredentialWindTextBox.Text.Length > 0) Then
                                    buildingStructure.SetValue(DocumentBuildingStructureKeys.免震_認定書等_耐風_認定番号, _isolationCredentialWindTextBox.Text)
                                    isCredentialWind = True
                                End If
                            End If
                        End If
                    End If

                    ' 耐積雪に関する認定書
                    Dim isCredentialSnow As Boolean = False
                    ' 耐積雪該当なしの場合
                    If (_document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_5).Selected = True) Then
                        ' "Not applicable" counts as satisfied for the usage flag without writing
                        ' any snow certificate key.
                        If (_isolationRankSnowNotApplicableCheckBox.Checked = True) Then
                            isCredentialSnow = True

                        Else
                            ' 等級2は特別評価方法認定
                            If (rankSnow = 2) Then
                                If (_isolationCredentialSnowCheckBox.Checked = True) Then
                                    buildingStructure.SetValue(DocumentBuildingStructureKeys.免震_認定書等_耐積雪_特別評価方法認定, "True")
                                    If (_isolationCredentialSnowTextBox.Text.Length > 0) Then
                                        ' As with wind, the number is what sets isCredentialSnow.
                                        ' A ticked box with empty text stores only the
                                        ' special-evaluation flag.
                                        buildingStructure.SetValue(DocumentBuildingStructureKeys.免震_認定書等_耐積雪_認定番号, _isolationCredentialSnowTextBox.Text)
                                        isCredentialSnow = True
                                    End If
                                End If
                            End If
                        End If
                    Else
                        isCredentialSnow = True
                    End If

                    ' 認定書等がない場合は、活用状況を削除
                    If ((isCredentialWind = True) And (isCredentialSnow = True)) Then
                        ' The usage flag is written only when both flags are true. Snow can set
                        ' its flag through not applicable, or when 構造1_5 is not selected, without
                        ' any certificate. Wind has no
                        ' such path, so the flag is never written when 構造1_4 is not selected, when
                        ' the wind grade is not 2, or when the wind number box is empty.
                        buildingStructure.SetValue(DocumentBuildingStructureKeys.認定書等の活用, "True")
                    End If

                End If

            End If

            '---------------------------------------------------
            ' 構造躯体のうち、その他
            '---------------------------------------------------
        ElseIf (_structureOtherCheckBox.Checked) Then

            ' The "other" branch stores grades first and counts the required ones. Certificates
            ' and calculation methods are written only when all four are accounted for.
            buildingStructure.SetValue(DocumentBuildingStructureKeys.構造躯体_その他, "True")

            ' 全ての等級が入力されているか確認(必須項目)
            Dim othernCheckCount As Integer = 0

            '耐震倒壊 等級
            If (Not _otherRankCollapseCheckGroupManager.CheckedItem Is Nothing) Then
                ' Unlike the isolation branch, the Tag is written through ToString without CInt,
                ' so the stored text is whatever the Tag's ToString returns. The collapse grade is
                ' not gated by an evaluation item and is always required.
                buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_耐震倒壊_等級, _otherRankCollapseCheckGroupManager.CheckedItem.Tag.ToString())
                othernCheckCount = othernCheckCount + 1
            End If

            ' 耐震損傷 等級
            If (_document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_2).Selected = True) Then
                If (Not _otherRankDamageCheckGroupManager.CheckedItem Is Nothing) Then
                    ' The damage grade is required only when 構造1_2 is selected. An unselected item
                    ' adds to the count without writing a key.
                    buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_耐震損傷_等級, _otherRankDamageCheckGroupManager.CheckedItem.Tag.ToString())
                    othernCheckCount = othernCheckCount + 1
                End If
            Else
                ' Counting unselected items as filled lets the check below always compare against
                ' 4, whichever of 構造1_2, 1_4 and 1_5 are evaluated.
                othernCheckCount = othernCheckCount + 1 '評価しない場合は+1
            End If

            ' 耐風 等級
            If (_document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_4).Selected = True) Then
                If (Not _otherRankWindCheckGroupManager.CheckedItem Is Nothing) Then
                    ' The wind grade follows the same rule as damage: it counts when it is
                    ' written, or when 構造1_4 is not evaluated.
                    buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_耐風_等級, _otherRankWindCheckGroupManager.CheckedItem.Tag.ToString())
                    othernCheckCount = othernCheckCount + 1
                End If
            Else
                othernCheckCount = othernCheckCount + 1 '評価しない場合は+1
            End If

            ' 耐積雪 等級
            If (_document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_5).Selected = True) Then

                If (_otherRankSnowNotApplicableCheckBox.Checked = True) Then
                    buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_耐積雪_該当なし, "True")
                    ' "Not applicable" fills the snow requirement on its own. The snow grade group
                    ' is then neither read nor stored.
                    othernCheckCount = othernCheckCount + 1
                Else
                    If (Not _otherRankSnowCheckGroupManager.CheckedItem Is Nothing) Then
                        buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_耐積雪_等級, _otherRankSnowCheckGroupManager.CheckedItem.Tag.ToString())
                        othernCheckCount = othernCheckCount + 1
                    End If
                End If
            Else
                ' Example count: collapse picked (1), 構造1_2 unselected (2), wind picked (3), snow
                ' not applicable (4). Four means the certificates below are written.
                othernCheckCount = othernCheckCount + 1 '評価しない場合は+1
            End If


            '必須項目に入力があったときのみ書き込み
            If othernCheckCount = 4 Then
                ' 耐震倒壊 認定等
                If (_otherCredentialCollapseCheckBox.Checked = True) Then

                    ' This is reached only when othernCheckCount is 4. If the count falls short,
                    ' for example when no collapse grade is picked, the grades already written
                    ' above remain, and only the certificate and calculation-method keys are
                    ' skipped.
                    buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_耐震倒壊_認定書等の活用, "True")

                    ' The three sub-flags are independent, so any combination, including none, can
                    ' be stored alongside the usage flag.
                    If (_otherCredentialCollapseSubCheckBox1.Checked = True) Then
                        buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_耐震倒壊_製造者認証, "True")
                    End If

                    If (_otherCredentialCollapseSubCheckBox2.Checked = True) Then
                        buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_耐震倒壊_型式認定, "True")
                    End If

                    If (_otherCredentialCollapseSubCheckBox3.Checked = True) Then
                        buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_耐震倒壊_特別評価方法認定, "True")
                    End If

                    ' 認定書等がある場合は、認定番号を入力
                    If (_otherCredentialCollapseTextBox.Text.Length > 0) Then
                        ' The certificate number is written whenever text is present, regardless
                        ' of which sub-flags are checked. It is read only while the usage checkbox
                        ' is ticked.
                        buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_耐震倒壊_認定番号, _otherCredentialCollapseTextBox.Text)
                    End If
                End If

                ' 耐震損傷 認定等
                If (_document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_2).Selected = True) Then
                    ' Damage certificates use the same 構造1_2 gate as the damage grade. When the
                    ' item is unselected, ticked certificate boxes are ignored.
                    If (_otherCredentialDamageCheckBox.Checked = True) Then

                        buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_耐震損傷_認定書等の活用, "True")

                        If (_otherCredentialDamageSubCheckBox1.Checked = True) Then
                            buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_耐震損傷_製造者認証, "True")
                        End If

                        If (_otherCredentialDamageSubCheckBox2.Checked = True) Then
                            buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_耐震損傷_型式認定, "True")
                        End If

                        If (_otherCredentialDamageSubCheckBox3.Checked = True) Then
                            buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_耐震損傷_特別評価方法認定, "True")
                        End If

                        ' 認定書等がある場合は、認定番号を入力
                        If (_otherCredentialDamageTextBox.Text.Length > 0) Then
                            buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_耐震損傷_認定番号, _otherCredentialDamageTextBox.Text)
                        End If
                    End If
                End If

                ' 耐風 認定等
                If (_document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_4).Selected = True) Then
                    ' Wind certificates are read only when 構造1_4 is selected. The pattern matches
                    ' the other certificate blocks: a usage flag, three independent sub-flags and
                    ' an optional number.
                    If (_otherCredentialWindCheckBox.Checked = True) Then

                        buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_耐風_認定書等の活用, "True")

                        If (_otherCredentialWindSubCheckBox1.Checked = True) Then
                            buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_耐風_製造者認証, "True")
                        End If

                        If (_otherCredentialWindSubCheckBox2.Checked = True) Then
                            buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_耐風_型式認定, "True")
                        End If

                        If (_otherCredentialWindSubCheckBox3.Checked = True) Then
                            buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_耐風_特別評価方法認定, "True")
                        End If

                        ' 認定書等がある場合は、認定番号を入力
                        If (_otherCredentialWindTextBox.Text.Length > 0) Then
                            buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_耐風_認定番号, _otherCredentialWindTextBox.Text)
                        End If
                    End If
                End If

                ' 耐積雪 認定等
                If (_document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_5).Selected = True) Then
                    ' Snow certificates are gated only by 構造1_5, not by "not applicable". A ticked
                    ' certificate box is stored even when the snow grade was marked not
                    ' applicable.
                    If (_otherCredentialSnowCheckBox.Checked = True) Then

                        buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_耐積雪_認定書等の活用, "True")

                        If (_otherCredentialSnowSubCheckBox1.Checked = True) Then
                            buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_耐積雪_製造者認証, "True")
                        End If

                        If (_otherCredentialSnowSubCheckBox2.Checked = True) Then
                            buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_耐積雪_型式認定, "True")
                        End If

                        If (_otherCredentialSnowSubCheckBox3.Checked = True) Then
                            buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_耐積雪_特別評価方法認定, "True")
                        End If

                        ' 認定書等がある場合は、認定番号を入力
                        If (_otherCredentialSnowTextBox.Text.Length > 0) Then
                            buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_耐積雪_認定番号, _otherCredentialSnowTextBox.Text)
                        End If
                    End If
                End If

                ' 構造計算方法
                ' 木造
                If (_constructionType = ConstructionTypeKeys.木造) Then

                    ' Wooden construction reads its own set of checkboxes but writes the main
                    ' method flags to the same keys as the non-wooden branch. Only the sub-options
                    ' have wooden-specific keys.
                    If (_otherWoodenCalcMethodCheckBox1.Checked = True) Then

                        buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_構造計算方法_限界耐力計算, "True")

                        If (_otherWoodenCalcMethodCheckBox1SubA1.Checked = True) Then
                            ' The sub-options are read only while the first method checkbox is
                            ' checked. A ticked sub-option under an unticked parent is not saved.
                            buildingStructure.SetValue(DocumentBuildingStructureKeys.木造その他_構造計算方法_壁量計算等_横架材_許容応力度計算, "True")
                        End If

                        If (_otherWoodenCalcMethodCheckBox1SubA2.Checked = True) Then
                            buildingStructure.SetValue(DocumentBuildingStructureKeys.木造その他_構造計算方法_壁量計算等_横架材_スパン, "True")
                        End If

                        If (_otherWoodenCalcMethodCheckBox1SubB1.Checked = True) Then
                            buildingStructure.SetValue(DocumentBuildingStructureKeys.木造その他_構造計算方法_壁量計算等_基礎_許容応力度計算, "True")
                        End If

                        If (_otherWoodenCalcMethodCheckBox1SubB2.Checked = True) Then
                            buildingStructure.SetValue(DocumentBuildingStructureKeys.木造その他_構造計算方法_壁量計算等_基礎_スパン, "True")
                        End If

                        If (_otherWoodenCalcMethodCheckBox1SubB3.Checked = True) Then
                            buildingStructure.SetValue(DocumentBuildingStructureKeys.木造その他_構造計算方法_壁量計算等_基礎_基準法の規定, "True")
                        End If

                    End If

                    If (_otherWoodenCalcMethodCheckBox2.Checked = True) Then

                        ' This is the same ルート3 key the non-wooden second checkbox writes. The
                        ' eccentricity sub-option is stored only under it.
                        buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_構造計算方法_保有水平耐力計算_ルート3, "True")

                        ' (b)偏心率0.3以下
                        If (_otherWoodenCalcMethodCheckBox2Sub.Checked = True) Then
                            buildingStructure.SetValue(DocumentBuildingStructureKeys.木造その他_構造計算方法_許容応力度計算_偏心率0点3以下, "True")
                        End If

                    End If

                    If (_otherWoodenCalcMethodCheckBox3.Checked = True) Then
                        ' The remaining wooden method checkboxes are independent Ifs, so several
                        ' calculation methods can be stored together.
                        buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_構造計算方法_許容応力度等計算_ルート2, "True")
                    End If

                    If (_otherWoodenCalcMethodCheckBox4.Checked = True) Then
                        buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_構造計算方法_許容応力度計算_ルート1, "True")
                    End If

                    If (_otherWoodenCalcMethodCheckBox5.Checked = True) Then
                        buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_構造計算方法_その他の計算方法, "True")
                    End If

                    ' 大臣認定
                    If (_otherWoodenCalcMethodMinisterCheckBox.Checked = True) Then
                        ' The minister-certificate flag does not depend on any method checkbox
                        ' being ticked.
                        buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_構造計算方法_大臣認定書の活用, "True")
                    End If

                    ' 木造以外
                Else

                    ' In the non-wooden branch the five method checkboxes and the minister flag
                    ' are independent, so any combination can be stored. There are no sub-options
                    ' here.
                    If (_otherCalcMethodCheckBox1.Checked = True) Then
                        buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_構造計算方法_限界耐力計算, "True")
                    End If

                    If (_otherCalcMethodCheckBox2.Checked = True) Then
                        buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_構造計算方法_保有水平耐力計算_ルート3, "True")
                    End If

                    If (_otherCalcMethodCheckBox3.Checked = True) Then
                        buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_構造計算方法_許容応力度等計算_ルート2, "True")
                    End If

                    If (_otherCalcMethodCheckBox4.Checked = True) Then
                        buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_構造計算方法_許容応力度計算_ルート1, "True")
                    End If

                    If (_otherCalcMethodCheckBox5.Checked = True) Then
                        buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_構造計算方法_その他の計算方法, "True")
                    End If

                    ' 大臣認定
                    If (_otherCalcMethodMinisterCheckBox.Checked = True) Then
                        buildingStructure.SetValue(DocumentBuildingStructureKeys.その他_構造計算方法_大臣認定書の活用, "True")
                    End If

                End If
            End If
        End If

        '---------------------------------------------------
        ' 地盤の許容応力度
        '---------------------------------------------------

        ' 地盤調査方法等(1)
        If (Not _groundSurveyMethodComboBox1.SelectedItem Is Nothing AndAlso _
            TypeOf (_groundSurveyMethodComboBox1.SelectedItem) IsNot String) Then
            ' The guard skips an empty selection and any item that is a String. Any other
            ' non-DataFixedKeyObjectItem type would make CType throw.
            Dim value As DataFixedKeyObjectItem(Of BuildingStructureGroundSurveyMethodTypes, BuildingStructureGroundSurveyMethodTypeKeys) = _
                CType(_groundSurveyMethodComboBox1.SelectedItem, DataFixedKeyObjectItem(Of BuildingStructureGroundSurveyMethodTypes, BuildingStructureGroundSurveyMethodTypeKeys))
            ' CInt of the enum key stores its underlying number as text, so the stored value
            ' follows the enum's numbering, not its name.
            buildingStructure.SetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤調査方法等, CInt(value.Key).ToString)

            ' その他の場合は、内容を記入
            If ((value.Key = BuildingStructureGroundSurveyMethodTypeKeys.その他) And _
                (_groundSurveyMethodTextBox1.Text.Length > 0)) Then
                ' The free text is stored only when the selected key is その他 and the box is
                ' non-empty. With any other method selected, the text box is not saved.
                buildingStructure.SetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤調査方法等_その他, _groundSurveyMethodTextBox1.Text)
            End If
        End If

        ' 地盤調査方法等(2)
        If (Not _groundSurveyMethodComboBox2.SelectedItem Is Nothing AndAlso _
            TypeOf (_groundSurveyMethodComboBox2.SelectedItem) IsNot String) Then
            Dim value As DataFixedKeyObjectItem(Of BuildingStructureGroundSurveyMethodTypes, BuildingStructureGroundSurveyMethodTypeKeys) = _
                CType(_groundSurveyMethodComboBox2.SelectedItem, DataFixedKeyObjectItem(Of BuildingStructureGroundSurveyMethodTypes, BuildingStructureGroundSurveyMethodTypeKeys))
            ' The second survey combo is written independently of the first, so the same method
            ' can end up under both keys. Survey methods are stored whether or not the ground
            ' checkbox below is ticked.
            buildingStructure.SetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤調査方法等2, CInt(value.Key).ToString)

            ' その他の場合は、内容を記入
            If (value.Key = BuildingStructureGroundSurveyMethodTypeKeys.その他 And _
                _groundSurveyMethodTextBox2.Text.Length > 0) Then
                buildingStructure.SetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤調査方法等_その他2, _groundSurveyMethodTextBox2.Text)
            End If
        End If

        '---------------------------------------------------
        ' 地盤基礎
        '---------------------------------------------------

        ' 地盤の許容応力度
        If (_groundCheckBox.Checked = True) Then

            ' Everything from here to the end of this block, including the improvement combos and
            ' direct-foundation choices, requires this checkbox.
            buildingStructure.SetValue(DocumentBuildingStructureKeys.地盤基礎_地盤の許容応力度, "True")

            ' 許容応力度が入力されている場合は書き込む
            If (_groundTextBox.Text.Length > 0) Then
                buildingStructure.SetValue(DocumentBuildingStructureKeys.地盤の許容応力度_許容応力度, _groundTextBox.Text)
            End If

            ' 地盤改良方法(1)
            If (Not _groundImproveComboBox1.SelectedItem Is Nothing AndAlso _
                TypeOf (_groundImproveComboBox1.SelectedItem) IsNot String) Then
                Dim value As DataFixedKeyObjectItem(Of BuildingStructureGroundImproveMethodTypes, BuildingStructureGroundImproveMethodTypeKeys) = _
                    CType(_groundImproveComboBox1.SelectedItem, DataFixedKeyObjectItem(Of BuildingStructureGroundImproveMethodTypes, BuildingStructureGroundImproveMethodTypeKeys))
                ' The improvement method is stored as the numeric enum key, the same way as the
                ' survey combos. The guard and その他 text rule are identical.
                buildingStructure.SetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法, CInt(value.Key).ToString)

                If ((value.Key = BuildingStructureGroundImproveMethodTypeKeys.その他) And _
                    (_groundImproveTextBox1.Text.Length > 0)) Then
                    buildingStructure.SetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法_その他, _groundImproveTextBox1.Text)
                End If
            End If

            ' 地盤改良方法(2)
            If (Not _groundImproveComboBox2.SelectedItem Is Nothing AndAlso _
                TypeOf (_groundImproveComboBox2.SelectedItem) IsNot String) Then
                Dim value As DataFixedKeyObjectItem(Of BuildingStructureGroundImproveMethodTypes, BuildingStructureGroundImproveMethodTypeKeys) = _
                    CType(_groundImproveComboBox2.SelectedItem, DataFixedKeyObjectItem(Of BuildingStructureGroundImproveMethodTypes, BuildingStructureGroundImproveMethodTypeKeys))
                ' The second improvement combo writes to its own "2" keys and is independent of
                ' the first.
                buildingStructure.SetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法2, CInt(value.Key).ToString)

                If (value.Key = BuildingStructureGroundImproveMethodTypeKeys.その他 And _
                    _groundImproveTextBox2.Text.Length > 0) Then
                    buildingStructure.SetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法_その他2, _groundImproveTextBox2.Text)
                End If
            End If

            ' 直接基礎(1) 構造方法
            If (_structureMethodCheckBox1.Checked = True) Then

                ' Both structure-method checkboxes here are separate Ifs, so reinforced concrete
                ' and その他 can be stored together. The pile-shaped section below uses ElseIf
                ' instead.
                buildingStructure.SetValue(DocumentBuildingStructureKeys.直接基礎_構造方法_鉄筋コンクリート造, "True")
            End If

            ' 直接基礎(1) 構造方法(その他)
            If (_structureMethodCheckBox2.Checked = True) Then

                buildingStructure.SetValue(DocumentBuildingStructureKeys.直接基礎_構造方法_その他, "True")

                If (_structureMethodTextBox.Text.Length > 0) Then
                    ' The その他 description is kept only while its checkbox is ticked and the text
                    ' is non-empty.
                    buildingStructure.SetValue(DocumentBuildingStructureKeys.直接基礎_構造方法_その他_内容, _structureMethodTextBox.Text)
                End If

            End If

            ' 直接基礎(1) 形式(布基礎)
            If (_groundFormCheckBox1.Checked = True) Then
                ' The four form checkboxes are independent, so any mix of foundation forms can be
                ' recorded.
                buildingStructure.SetValue(DocumentBuildingStructureKeys.直接基礎_形式_布基礎, "True")
            End If

            ' 直接基礎(1) 形式(べた基礎)
            If (_groundFormCheckBox2.Checked = True) Then
                buildingStructure.SetValue(DocumentBuildingStructureKeys.直接基礎_形式_べた基礎, "True")
            End If

            ' 直接基礎(1) 形式(独立基礎)
            If (_groundFormCheckBox3.Checked = True) Then
                buildingStructure.SetValue(DocumentBuildingStructureKeys.直接基礎_形式_独立基礎, "True")
            End If

            ' 直接基礎(1) 形式(その他)
            If (_groundFormCheckBox4.Checked = True) Then

                buildingStructure.SetValue(DocumentBuildingStructureKeys.直接基礎_形式_その他, "True")

                If (_groundFormTextBox.Text.Length > 0) Then
                    ' The その他 form text follows the same rule as the structure-method text: it
                    ' needs its checkbox and non-empty text.
                    buildingStructure.SetValue(DocumentBuildingStructureKeys.直接基礎_形式_その他_内容, _groundFormTextBox.Text)
                End If

            End If

        End If

        ' 杭状改良地盤
        If (_improveCheckBox.Checked = True) Then

            ' This section is independent of the ground checkbox, so both foundation types can be
            ' stored in one save.
            buildingStructure.SetValue(DocumentBuildingStructureKeys.地盤基礎_杭状改良地盤, "True")

            ' 杭状改良地盤 許容支持力度
            If (_improveModeCheckBox1.Checked = True) Then

                ' Unlike most text boxes on this page, the value is written without a length
                ' check.
                buildingStructure.SetValue(DocumentBuildingStructureKeys.杭状改良地盤_許容支持力度_選択, "True")

                ' 内容はdoubleしか入らないテキストボックスなので常にテキストは書かれている(書き込む)
                buildingStructure.SetValue(DocumentBuildingStructureKeys.杭状改良地盤_許容支持力度, _improveModeTextBox1.Text)

            End If

            ' 杭状改良地盤 許容支持力
            If (_improveModeCheckBox2.Checked = True) Then

                buildingStructure.SetValue(DocumentBuildingStructureKeys.杭状改良地盤_許容支持力_選択, "True")

                ' 内容はdoubleしか入らないテキストボックスなので常にテキストは書かれている(書き込む)
                buildingStructure.SetValue(DocumentBuildingStructureKeys.杭状改良地盤_許容支持力, _improveModeTextBox2.Text)

            End If

            ' 地盤改良方法(1)
            If (Not _improveMethodComboBox1.SelectedItem Is Nothing AndAlso _
                TypeOf (_improveMethodComboBox1.SelectedItem) IsNot String) Then
                Dim value As DataFixedKeyObjectItem(Of BuildingStructureGroundImproveMethodTypes, BuildingStructureGroundImproveMethodTypeKeys) = _
                    CType(_improveMethodComboBox1.SelectedItem, DataFixedKeyObjectItem(Of BuildingStructureGroundImproveMethodTypes, BuildingStructureGroundImproveMethodTypeKeys))
                ' This uses the same improvement-method item type and その他 rule as the ground
                ' section, but writes to the 杭状改良地盤 keys.
                buildingStructure.SetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法, CInt(value.Key).ToString)

                If ((value.Key = BuildingStructureGroundImproveMethodTypeKeys.その他) And _
                    (_improveMethodTextBox1.Text.Length > 0)) Then
                    buildingStructure.SetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法_その他, _improveMethodTextBox1.Text)
                End If
            End If

            ' 地盤改良方法(2)
            If (Not _improveMethodComboBox2.SelectedItem Is Nothing AndAlso _
                TypeOf (_improveMethodComboBox2.SelectedItem) IsNot String) Then
                Dim value As DataFixedKeyObjectItem(Of BuildingStructureGroundImproveMethodTypes, BuildingStructureGroundImproveMethodTypeKeys) = _
                    CType(_improveMethodComboBox2.SelectedItem, DataFixedKeyObjectItem(Of BuildingStructureGroundImproveMethodTypes, BuildingStructureGroundImproveMethodTypeKeys))
                buildingStructure.SetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法2, CInt(value.Key).ToString)

                If ((value.Key = BuildingStructureGroundImproveMethodTypeKeys.その他) And _
                    (_improveMethodTextBox2.Text.Length > 0)) Then
                    buildingStructure.SetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法_その他2, _improveMethodTextBox2.Text)
                End If
            End If

            ' 直接基礎(2) 構造方法
            If (_improveStructureMethodCheckBox1.Checked = True) Then

                ' Because the second choice is an ElseIf, reinforced concrete takes precedence. If
                ' both are checked, the その他 flag and its text are not stored.
                buildingStructure.SetValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_構造方法_鉄筋コンクリート造, "True")


                ' 直接基礎(2) 構造方法(その他)
            ElseIf (_improveStructureMethodCheckBox2.Checked = True) Then

                buildingStructure.SetValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_構造方法_その他, "True")

                If (_improveStructureMethodTextBox.Text.Length > 0) Then
                    buildingStructure.SetValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_構造方法_その他_内容, _improveStructureMethodTextBox.Text)
                End If

            End If

            ' 直接基礎(2) 形式(布基礎)
            If (_improveFormCheckBox1.Checked = True) Then
                ' The form checkboxes are independent here, as in the ground section.
                buildingStructure.SetValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_布基礎, "True")
            End If

            ' 直接基礎(2) 形式(べた基礎)
            If (_improveFormCheckBox2.Checked = True) Then
                buildingStructure.SetValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_べた基礎, "True")
            End If

            ' 直接基礎(2) 形式(独立基礎)
            If (_improveFormCheckBox3.Checked = True) Then
                buildingStructure.SetValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_独立基礎, "True")
            End If

            ' 直接基礎(2) 形式(その他)
            If (_improveFormCheckBox4.Checked = True) Then

                buildingStructure.SetValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_その他, "True")

                If (_improveFormTextBox.Text.Length > 0) Then
                    buildingStructure.SetValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_その他_内容, _improveFormTextBox.Text)
                End If
            End If

        End If

        ' 杭基礎
        If (_pileCheckBox.Checked = True) Then

            ' The pile section is gated only by its own checkbox and can coexist with the ground
            ' and pile-shaped sections.
            buildingStructure.SetValue(DocumentBuildingStructureKeys.地盤基礎_杭の許容支持力, "True")

            ' 杭の許容支持力 最低
            If (_pileBearingCapacitySheet(0, 0).Text.Length > 0) Then
                ' Sheet cell (0,0) holds the minimum and (1,0) the maximum. Each is written only
                ' when non-empty, so one can be stored without the other.
                buildingStructure.SetValue(DocumentBuildingStructureKeys.杭の許容支持力_最低, _pileBearingCapacitySheet(0, 0).Text)
            End If

            ' 杭の許容支持力 最高
            If (_pileBearingCapacitySheet(1, 0).Text.Length > 0) Then
                buildingStructure.SetValue(DocumentBuildingStructureKeys.杭の許容支持力_最高, _pileBearingCapacitySheet(1, 0).Text)
            End If

            ' 杭種 支持杭
            If (_pileFoundationTypeCheckBox1.Checked = True) Then
                ' The pile type and method checkboxes are independent pairs, so both options of a
                ' pair can be stored.
                buildingStructure.SetValue(DocumentBuildingStructureKeys.杭基礎_杭種_支持杭, "True")
            End If

            ' 杭種 摩擦杭
            If (_pileFoundationTypeCheckBox2.Checked = True) Then
                buildingStructure.SetValue(DocumentBuildingStructureKeys.杭基礎_杭種_摩擦杭, "True")
            End If

            ' 工法 場所打ち杭
            If (_pileFoundationMethodCheckBox1.Checked = True) Then
                buildingStructure.SetValue(DocumentBuildingStructureKeys.杭基礎_工法_場所打ち杭, "True")
            End If

            ' 工法 既製杭
            If (_pileFoundationMethodCheckBox2.Checked = True) Then
                buildingStructure.SetValue(DocumentBuildingStructureKeys.杭基礎_工法_既製杭, "True")
            End If

            ' シートの内容を一括書き込み
            For i As ColumnKeys = ColumnKeys.最小値 To CType(1, ColumnKeys)
                ' Keys are found by number, not by name: row i of sheet column c goes to key 830 +
                ' 10·c + i. For example, i = 1 in column 2 gives 851. Renumbering
                ' DocumentBuildingStructureKeys would send cells to different keys.
                If (_pileSheet(i, 0).Text.Length > 0) Then
                    buildingStructure.SetValue(CType(830 + i, DocumentBuildingStructureKeys), _pileSheet(i, 0).Text)
                End If
                If (_pileSheet(i, 1).Text.Length > 0) Then
                    buildingStructure.SetValue(CType(840 + i, DocumentBuildingStructureKeys), _pileSheet(i, 1).Text)
                End If
                If (_pileSheet(i, 2).Text.Length > 0) Then
                    buildingStructure.SetValue(CType(850 + i, DocumentBuildingStructureKeys), _pileSheet(i, 2).Text)
                End If
                If (_pileSheet(i, 3).Text.Length > 0) Then
                    buildingStructure.SetValue(CType(860 + i, DocumentBuildingStructureKeys), _pileSheet(i, 3).Text)
                End If
            Next

        End If

        ' 説明欄
        SaveDescription(_descriptionGroupBox1, _document.BuildingStructureReinforceConcrete)
        ' The description boxes are saved last, after all key writes. Each call receives the
        ' document's reinforced-concrete structure property directly rather than the local
        ' variable.
        SaveDescription(_descriptionGroupBox2, _document.BuildingStructureReinforceConcrete)
        SaveDescription(_descriptionGroupBox3, _document.BuildingStructureReinforceConcrete)

        ' This drops only the method's local reference. The values written above stay in the
        ' document's structure record.
        buildingStructure = Nothing
    End Sub

End Class
End Namespace
