' Moves one work page's seismic settings between the form's controls and the document's
' LongTermEarthquake record, using one of two control layouts chosen by the application timing.
' RefreshPage sets the shared flags _isNewFormat, _isEvaluation and _constructionType, calls
' SetData to copy stored values into the controls, and then shows and connects the matching
' description panel. StorePage goes the other way: it clears the record and writes back "True"
' only for checked boxes, plus any non-empty numbers, so an absent key means unchecked.
' WorkPageClosing releases the active description panel and saves its entries. StorePage and
' WorkPageClosing both rely on the flags left by the last RefreshPage, so a refresh has to come
' first.
Imports ZALLALOR.ComponentModel
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects

Namespace ZALLALOR
Partial Public Class LongTermEarthquake
    Inherits ZALLALOR.LongTermWorkPageFormBase

    ''' <summary>
    ''' Fills the controls from the record. Most new-format branches only ever set boxes to True and
    ''' never set them to False, so a box whose key is missing keeps whatever state it had before
    ''' this call. The credential groups and the old-format limit and other boxes are the
    ''' exceptions: they are assigned both ways.
    ''' </summary>
    Private Sub SetData()

        ' Reduces the construction type to three cases. 木造 and 鉄筋 are kept, and any other value
        ' becomes 鉄骨, so every later check for "not 鉄筋" or "not 木造" sees only these three. This
        ' overwrites the raw value that RefreshPage stored just before.
        If Me._document.ApplicationBuilding.GetConstructionType(False) = ConstructionTypeKeys.木造 Then
            Me._constructionType = ConstructionTypeKeys.木造
        ElseIf Me._document.ApplicationBuilding.GetConstructionType(False) = ConstructionTypeKeys.鉄筋 Then
            Me._constructionType = ConstructionTypeKeys.鉄筋
        Else
            Me._constructionType = ConstructionTypeKeys.鉄骨
        End If

        Dim buildingStructure As DocumentBuildingStructure
        ' The evaluation credential boxes are read from BuildingStructureReinforceConcrete only
        ' when both flags hold. Otherwise they are cleared explicitly, so values from an earlier
        ' refresh do not linger on screen.
        If Me._isNewFormat AndAlso Me._isEvaluation Then
            buildingStructure = Me._document.BuildingStructureReinforceConcrete
            Me._evaluationCredentialMethodCheckBox1.Checked = buildingStructure.GetBoolValue(DocumentBuildingStructureKeys.その他_耐震倒壊_型式認定)
            Me._evaluationCredentialMethodCheckBox2.Checked = buildingStructure.GetBoolValue(DocumentBuildingStructureKeys.その他_耐震倒壊_製造者認証)
            Me._evaluationCredentialMethodCheckBox3.Checked = buildingStructure.GetBoolValue(DocumentBuildingStructureKeys.その他_耐震倒壊_特別評価方法認定)
            Me._evaluationCredentialNumberTextBox.Text = buildingStructure.GetValue(DocumentBuildingStructureKeys.その他_耐震倒壊_認定番号)

        Else
            Me._evaluationCredentialMethodCheckBox1.Checked = False
            Me._evaluationCredentialMethodCheckBox2.Checked = False
            Me._evaluationCredentialMethodCheckBox3.Checked = False
            Me._evaluationCredentialNumberTextBox.Text = ""
        End If

        With Me._document.LongTermEarthquake
            If Me._isNewFormat Then
                ' Isolation and "other" structure are exclusive. If both keys are true, the ElseIf
                ' means only the isolation branch loads, which matches StorePage writing only one
                ' of them.
                If .GetBoolValue(DocumentLongTermEarthquakeKeys.構造躯体_免震建築物) Then
                    Me._structureIsolationCheckBox.Checked = True
                    If .GetBoolValue(DocumentLongTermEarthquakeKeys.免震_免震建築物_平成12年建設省告示) Then
                        Me._isolationH12CheckBox.Checked = True
                        ' Sub boxes 1 and 2 are read as alternatives. If both keys are stored,
                        ' only sub box 1 gets checked.
                        If .GetBoolValue(DocumentLongTermEarthquakeKeys.免震_免震建築物_大臣認定書の活用) Then
                            Me._isolationH12SubCheckBox1.Checked = True

                        ElseIf .GetBoolValue(DocumentLongTermEarthquakeKeys.免震_免震建築物_その他) Then
                            Me._isolationH12SubCheckBox2.Checked = True
                        End If
                        ' The maintenance document box is restored only when one of the sub boxes
                        ' ended up checked. A stored document key under neither sub box is
                        ' ignored.
                        If Me._isolationH12SubCheckBox1.Checked Or Me._isolationH12SubCheckBox2.Checked Then
                            If .GetBoolValue(DocumentLongTermEarthquakeKeys.免震_免震建築物_免震層及び免震材料の維持管理に関する図書の作成) Then
                                Me._isolationDocumentCheckBox.Checked = True
                            End If
                        End If
                    End If
                ElseIf .GetBoolValue(DocumentLongTermEarthquakeKeys.構造躯体_その他) Then
                    Me._structureOtherCheckBox.Checked = True

                    Dim rank As Integer = .GetIntValue(DocumentLongTermEarthquakeKeys.その他_耐震倒壊_等級)
                    ' Rank 3 is restored only for 鉄筋, mirroring StorePage, which saves a rank 3 as
                    ' 0 for other types. Examples: 鉄骨 with stored 3 checks no rank box, 鉄骨 with 2
                    ' calls FindTag(2, True), and 鉄筋 with 3 calls FindTag(3, True).
                    If Me._constructionType = ConstructionTypeKeys.鉄筋 OrElse rank <> 3 Then
                        Dim radioButton As CheckBox = Me._otherRankCollapseCheckGroupManager.FindTag(rank, True)
                        ' FindTag can return Nothing when no box matches the rank. In that case no
                        ' rank box is checked.
                        If radioButton IsNot Nothing Then
                            radioButton.Checked = True
                        End If
                    End If
                    ' The credential group is set in both directions. When the usage key is
                    ' absent, the method boxes and the number are cleared even if their own keys
                    ' exist.
                    If .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_認定書等_活用) Then
                        Me._credentialNewCheckBox.Checked = True
                        Me._credentialMethodNewCheckBox1.Checked = .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_型式性能確認書)
                        Me._credentialMethodNewCheckBox2.Checked = .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_同等性証明)
                        Me._credentialNumberNewTextBox.Text = .GetValue(DocumentLongTermEarthquakeKeys.その他_認定書等_番号)
                    Else
                        Me._credentialNewCheckBox.Checked = False
                        Me._credentialMethodNewCheckBox1.Checked = False
                        Me._credentialMethodNewCheckBox2.Checked = False
                        Me._credentialNumberNewTextBox.Text = ""
                    End If
                    ' Wooden buildings use their own calculation-method boxes and keys. 鉄筋 and 鉄骨
                    ' share the general set below, and the boxes of the other set are not touched.
                    If Me._constructionType = ConstructionTypeKeys.木造 Then
                        ' The four SubA and SubB boxes are read only when their parent
                        ' wall-calculation key is true, matching StorePage, which writes them only
                        ' under a checked parent.
                        If .GetBoolValue(DocumentLongTermEarthquakeKeys.木造その他_構造計算方法_壁量計算等) Then
                            Me._otherWoodenCalcMethodCheckBox1.Checked = True
                            If .GetBoolValue(DocumentLongTermEarthquakeKeys.木造その他_構造計算方法_壁量計算等_横架材_許容応力度計算) Then
                                Me._otherWoodenCalcMethodCheckBox1SubA1.Checked = True
                            End If
                            If .GetBoolValue(DocumentLongTermEarthquakeKeys.木造その他_構造計算方法_壁量計算等_横架材_スパン) Then
                                Me._otherWoodenCalcMethodCheckBox1SubA2.Checked = True
                            End If
                            If .GetBoolValue(DocumentLongTermEarthquakeKeys.木造その他_構造計算方法_壁量計算等_基礎_許容応力度計算) Then
                                Me._otherWoodenCalcMethodCheckBox1SubB1.Checked = True
                            End If
                            If .GetBoolValue(DocumentLongTermEarthquakeKeys.木造その他_構造計算方法_壁量計算等_基礎_スパン) Then
                                Me._otherWoodenCalcMethodCheckBox1SubB2.Checked = True
                            End If
                        End If
                        If .GetBoolValue(DocumentLongTermEarthquakeKeys.木造その他_構造計算方法_許容応力度計算) Then
                            Me._otherWoodenCalcMethodCheckBox2.Checked = True
                            If .GetBoolValue(DocumentLongTermEarthquakeKeys.木造その他_構造計算方法_許容応力度計算_偏心率0点3以下) Then
                                Me._otherWoodenCalcMethodCheckBox2Sub.Checked = True
                            End If
                        End If
                        ' This and the following keys sit beside box 2, not under it, so they load
                        ' whatever the state of box 2.
                        If .GetBoolValue(DocumentLongTermEarthquakeKeys.木造その他_構造計算方法_許容応力度計算_偏心率の検討) Then
                            Me._otherWoodenCalcMethodCheckBox3.Checked = True
                        End If
                        If .GetBoolValue(DocumentLongTermEarthquakeKeys.木造その他_構造計算方法_許容応力度計算_告1540号第10第2号) Then
                            Me._otherWoodenCalcMethodCheckBox4.Checked = True
                        End If
                        If .GetBoolValue(DocumentLongTermEarthquakeKeys.木造その他_構造計算方法_その他の計算方法) Then
                            Me._otherWoodenCalcMethodCheckBox5.Checked = True
                        End If
                        If .GetBoolValue(DocumentLongTermEarthquakeKeys.木造その他_構造計算方法_大臣認定書の活用) Then
                            Me._otherWoodenCalcMethodMinisterCheckBox.Checked = True
                        End If
                    Else
                        If .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_構造計算方法_限界耐力計算) Then
                            Me._otherCalcMethodCheckBox1.Checked = True
                        End If
                        If .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_構造計算方法_保有水平耐力計算_ルート3) Then
                            Me._otherCalcMethodCheckBox2.Checked = True

                            ' The route 3 rank 1 option exists only for 鉄筋. For 鉄骨 the stored key
                            ' is ignored even when route 3 is checked.
                            If Me._constructionType = ConstructionTypeKeys.鉄筋 Then
                                If .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_構造計算方法_保有水平耐力計算_ルート3_等級1) Then
                                    Me._otherCalcMethodCheckBox2Rank1.Checked = True
                                End If
                            End If
                        End If
                        If .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_構造計算方法_許容応力度等計算_ルート2) Then
                            Me._otherCalcMethodCheckBox3.Checked = True
                        End If
                        If .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_構造計算方法_許容応力度計算_ルート1) Then
                            Me._otherCalcMethodCheckBox4.Checked = True
                        End If
                        If .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_構造計算方法_その他の計算方法) Then
                            Me._otherCalcMethodCheckBox5.Checked = True
                        End If
                        If .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_構造計算方法_大臣認定書の活用) Then
                            Me._otherCalcMethodMinisterCheckBox.Checked = True
                        End If
                    End If
                    ' The limit strength boxes are chosen by construction type again: wooden has
                    ' two boxes, the others share one.
                    If Me._constructionType = ConstructionTypeKeys.木造 Then
                        If .GetBoolValue(DocumentLongTermEarthquakeKeys.木造その他_限界耐力計算_限界耐力計算による) Then
                            Me._limitStrengthWoodenCheckBox1.Checked = True
                        End If
                        If .GetBoolValue(DocumentLongTermEarthquakeKeys.木造その他_限界耐力計算_各階の安全限界変形の基準に適合) Then
                            Me._limitStrengthWoodenCheckBox2.Checked = True
                        End If
                    Else
                        If .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_各階の安全限界変形の基準に適合) Then
                            Me._limitStrengthCheckBox.Checked = True
                        End If
                    End If
                End If
            Else


                ' Old-format layout, which is separate from the new one. It has its own credential
                ' controls and does not depend on the construction type.
                If (.GetBoolValue(DocumentLongTermEarthquakeKeys.認定書等_活用)) Then
                    Me._credentialCheckBox.Checked = True
                    Me._credentialMethodCheckBox1.Checked = .GetBoolValue(DocumentLongTermEarthquakeKeys.型式性能確認書)
                    Me._credentialMethodCheckBox2.Checked = .GetBoolValue(DocumentLongTermEarthquakeKeys.同等性証明)
                    Me._credentialNumberTextBox.Text = .GetValue(DocumentLongTermEarthquakeKeys.認定書等_番号)
                Else
                    Me._credentialCheckBox.Checked = False
                    Me._credentialMethodCheckBox1.Checked = False
                    Me._credentialMethodCheckBox2.Checked = False
                    Me._credentialNumberTextBox.Text = ""
                End If
                ' Plain assignments here, so each of these boxes is set to exactly what the record
                ' holds, unchecked included.
                Me._limitStrengthCheckBox1.Checked = .GetBoolValue(DocumentLongTermEarthquakeKeys.限界耐力計算_100以下)
                Me._limitStrengthCheckBox2.Checked = .GetBoolValue(DocumentLongTermEarthquakeKeys.限界耐力計算_75以下)
                Me._otherCheckBox.Checked = .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_耐震等級の設計内容説明書)

                Me._seismicIsolationCheckBox.Checked = .GetBoolValue(DocumentLongTermEarthquakeKeys.免振建築物_その他の設計内容説明書)
            End If

            ' Before LoadDescription runs at the end of this method, entries that the current
            ' layout does not offer are removed from the record's description group, keyed by the
            ' new panel's Tag. The removal acts on the record itself, not only on what is
            ' displayed.
            If Me._isNewFormat Then
                ' 構造計算書 is always dropped in the new layout. Then exactly one of 伏図等 and 構造図 is
                ' dropped, depending on the construction type.
                .Item(CType(Me._descriptionNewPanel.Tag, DescriptionGroupKeys)).Remove(DescriptionItemKeys.構造計算書)

                If Me._constructionType = ConstructionTypeKeys.木造 Then
                    ' The same check box is relabelled and retagged. It stands for 伏図等 on wooden
                    ' buildings and for 構造図 otherwise, and its Tag is updated before the
                    ' description is loaded below.
                    Me._descriptionNewCheckBox2.Text = "伏図等"
                    Me._descriptionNewCheckBox2.Tag = DescriptionItemKeys.伏図等
                    .Item(CType(Me._descriptionNewPanel.Tag, DescriptionGroupKeys)).Remove(DescriptionItemKeys.構造図)
                Else
                    Me._descriptionNewCheckBox2.Text = "構造図"
                    Me._descriptionNewCheckBox2.Tag = DescriptionItemKeys.構造図
                    .Item(CType(Me._descriptionNewPanel.Tag, DescriptionGroupKeys)).Remove(DescriptionItemKeys.伏図等)
                End If
            Else
                ' The old layout has none of these five items, so all five are dropped from the
                ' group.
                .Item(CType(Me._descriptionNewPanel.Tag, DescriptionGroupKeys)).Remove(DescriptionItemKeys.仕様書)
                .Item(CType(Me._descriptionNewPanel.Tag, DescriptionGroupKeys)).Remove(DescriptionItemKeys.構造図)
                .Item(CType(Me._descriptionNewPanel.Tag, DescriptionGroupKeys)).Remove(DescriptionItemKeys.伏図等)
                .Item(CType(Me._descriptionNewPanel.Tag, DescriptionGroupKeys)).Remove(DescriptionItemKeys.計算書)
                .Item(CType(Me._descriptionNewPanel.Tag, DescriptionGroupKeys)).Remove(DescriptionItemKeys.認定書_基準法)
            End If
        End With

        ' Loads description entries only into the panel that matches the layout. RefreshPage later
        ' makes that same panel visible.
        If Me._isNewFormat Then
            Me.LoadDescription(Me._descriptionNewPanel, Me._document.LongTermEarthquake)
        Else
            Me.LoadDescription(Me._descriptionPanel, Me._document.LongTermEarthquake)
        End If
    End Sub

    ''' <summary>
    ''' Writes the controls back, with the base class storing first. Because the record is cleared
    ''' at the start, anything not rewritten here is lost, including the description entries that
    ''' SaveDescription adds back at the end.
    ''' </summary>
    Public Overrides Sub StorePage()
        MyBase.StorePage()

        With Me._document.LongTermEarthquake
            .Clear()

            If Me._isNewFormat Then
                ' Isolation takes precedence. When it is checked, nothing from the "other"
                ' controls is saved, even if those boxes are still checked.
                If Me._structureIsolationCheckBox.Checked Then
                    .SetValue(DocumentLongTermEarthquakeKeys.構造躯体_免震建築物, "True")
                    If Me._isolationH12CheckBox.Checked Then
                        .SetValue(DocumentLongTermEarthquakeKeys.免震_免震建築物_平成12年建設省告示, "True")
                        ' Only one of the two sub keys is written, with sub box 1 winning when
                        ' both are checked.
                        If Me._isolationH12SubCheckBox1.Checked Then
                            .SetValue(DocumentLongTermEarthquakeKeys.免震_免震建築物_大臣認定書の活用, "True")
                        ElseIf Me._isolationH12SubCheckBox2.Checked Then
                            .SetValue(DocumentLongTermEarthquakeKeys.免震_免震建築物_その他, "True")
                        End If
                        ' The document key is saved whatever the state of the sub boxes. SetData,
                        ' however, restores it only when a sub box is restored too.
                        If Me._isolationDocumentCheckBox.Checked Then
                            .SetValue(DocumentLongTermEarthquakeKeys.免震_免震建築物_免震層及び免震材料の維持管理に関する図書の作成, "True")
                        End If
                    End If
                ElseIf Me._structureOtherCheckBox.Checked Then
                    .SetValue(DocumentLongTermEarthquakeKeys.構造躯体_その他, "True")

                    ' Without a checked rank box, no rank key is written at all. A rank-3 box on a
                    ' non-鉄筋 building is saved as 0: 木造 with the tag-3 box stores "0", while 鉄筋
                    ' with the tag-3 box stores "3".
                    Dim rank As Integer = 0
                    If Me._otherRankCollapseCheckGroupManager.CheckedItem IsNot Nothing Then
                        rank = CType(Me._otherRankCollapseCheckGroupManager.CheckedItem.Tag, Integer)
                        If Me._constructionType <> ConstructionTypeKeys.鉄筋 AndAlso rank = 3 Then
                            rank = 0
                        End If
                        .SetValue(DocumentLongTermEarthquakeKeys.その他_耐震倒壊_等級, rank.ToString)
                    End If
                    ' The evaluation credentials live in BuildingStructureReinforceConcrete, which
                    ' the Clear above does not touch. Each key is therefore set or removed one by
                    ' one so that the record matches the boxes. When this branch does not run,
                    ' that record stays as it was.
                    If Me._isEvaluation Then
                        With Me._document.BuildingStructureReinforceConcrete
                            If Me._evaluationCredentialMethodCheckBox1.Checked Then
                                .SetValue(DocumentBuildingStructureKeys.その他_耐震倒壊_型式認定, "True")
                            Else
                                .RemoveValue(DocumentBuildingStructureKeys.その他_耐震倒壊_型式認定)
                            End If
                            If Me._evaluationCredentialMethodCheckBox2.Checked Then
                                .SetValue(DocumentBuildingStructureKeys.その他_耐震倒壊_製造者認証, "True")
                            Else
                                .RemoveValue(DocumentBuildingStructureKeys.その他_耐震倒壊_製造者認証)
                            End If
                            If Me._evaluationCredentialMethodCheckBox3.Checked Then
                                .SetValue(DocumentBuildingStructureKeys.その他_耐震倒壊_特別評価方法認定, "True")
                            Else
                                .RemoveValue(DocumentBuildingStructureKeys.その他_耐震倒壊_特別評価方法認定)
                            End If
                            ' An empty credential number removes the key instead of storing an
                            ' empty string.
                            If Me._evaluationCredentialNumberTextBox.Text.Length > 0 Then
                                .SetValue(DocumentBuildingStructureKeys.その他_耐震倒壊_認定番号, Me._evaluationCredentialNumberTextBox.Text)
                            Else
                                .RemoveValue(DocumentBuildingStructureKeys.その他_耐震倒壊_認定番号)
                            End If
                        End With
                    End If


                    ' Method keys and the number are written only under a checked usage box,
                    ' matching SetData, which ignores them otherwise.
                    If Me._credentialNewCheckBox.Checked Then
                        .SetValue(DocumentLongTermEarthquakeKeys.その他_認定書等_活用, "True")
                        If Me._credentialMethodNewCheckBox1.Checked Then
                            .SetValue(DocumentLongTermEarthquakeKeys.その他_型式性能確認書, "True")
                        End If
                        If Me._credentialMethodNewCheckBox2.Checked Then
                            .SetValue(DocumentLongTermEarthquakeKeys.その他_同等性証明, "True")
                        End If
                        If Me._credentialNumberNewTextBox.Text.Length > 0 Then
                            .SetValue(DocumentLongTermEarthquakeKeys.その他_認定書等_番号, Me._credentialNumberNewTextBox.Text)
                        End If
                    Else
                        .RemoveRange(DocumentLongTermEarthquakeKeys.その他_認定書等_活用, DocumentLongTermEarthquakeKeys.その他_認定書等_番号)
                    End If

                    ' Only the calculation-method set that matches the construction type is saved.
                    ' The hidden set's boxes are never written, even if they are checked.
                    If Me._constructionType = ConstructionTypeKeys.木造 Then
                        ' Sub options are saved only under a checked parent box, keeping the same
                        ' nesting that SetData reads back.
                        If Me._otherWoodenCalcMethodCheckBox1.Checked Then
                            .SetValue(DocumentLongTermEarthquakeKeys.木造その他_構造計算方法_壁量計算等, "True")
                            If Me._otherWoodenCalcMethodCheckBox1SubA1.Checked Then
                                .SetValue(DocumentLongTermEarthquakeKeys.木造その他_構造計算方法_壁量計算等_横架材_許容応力度計算, "True")
                            End If
                            If Me._otherWoodenCalcMethodCheckBox1SubA2.Checked Then
                                .SetValue(DocumentLongTermEarthquakeKeys.木造その他_構造計算方法_壁量計算等_横架材_スパン, "True")
                            End If
                            If Me._otherWoodenCalcMethodCheckBox1SubB1.Checked Then
                                .SetValue(DocumentLongTermEarthquakeKeys.木造その他_構造計算方法_壁量計算等_基礎_許容応力度計算, "True")
                            End If
                            If Me._otherWoodenCalcMethodCheckBox1SubB2.Checked Then
                                .SetValue(DocumentLongTermEarthquakeKeys.木造その他_構造計算方法_壁量計算等_基礎_スパン, "True")
                            End If
                        End If
                        If Me._otherWoodenCalcMethodCheckBox2.Checked Then
                            .SetValue(DocumentLongTermEarthquakeKeys.木造その他_構造計算方法_許容応力度計算, "True")
                            If Me._otherWoodenCalcMethodCheckBox2Sub.Checked Then
                                .SetValue(DocumentLongTermEarthquakeKeys.木造その他_構造計算方法_許容応力度計算_偏心率0点3以下, "True")
                            End If
                        End If
                        If Me._otherWoodenCalcMethodCheckBox3.Checked Then
                            .SetValue(DocumentLongTermEarthquakeKeys.木造その他_構造計算方法_許容応力度計算_偏心率の検討, "True")
                        End If
                        If Me._otherWoodenCalcMethodCheckBox4.Checked Then
                            .SetValue(DocumentLongTermEarthquakeKeys.木造その他_構造計算方法_許容応力度計算_告1540号第10第2号, "True")
                        End If
                        If Me._otherWoodenCalcMethodCheckBox5.Checked Then
                            .SetValue(DocumentLongTermEarthquakeKeys.木造その他_構造計算方法_その他の計算方法, "True")
                        End If
                        If Me._otherWoodenCalcMethodMinisterCheckBox.Checked Then
                            .SetValue(DocumentLongTermEarthquakeKeys.木造その他_構造計算方法_大臣認定書の活用, "True")
                        End If
                    Else
                        If Me._otherCalcMethodCheckBox1.Checked Then
                            .SetValue(DocumentLongTermEarthquakeKeys.その他_構造計算方法_限界耐力計算, "True")
                        End If
                        If Me._otherCalcMethodCheckBox2.Checked Then
                            .SetValue(DocumentLongTermEarthquakeKeys.その他_構造計算方法_保有水平耐力計算_ルート3, "True")
                            ' Rank 1 is saved only for 鉄筋, so a stale check on this box is dropped
                            ' for 鉄骨.
                            If Me._constructionType = ConstructionTypeKeys.鉄筋 Then
                                If Me._otherCalcMethodCheckBox2Rank1.Checked Then
                                    .SetValue(DocumentLongTermEarthquakeKeys.その他_構造計算方法_保有水平耐力計算_ルート3_等級1, "True")
                                End If
                            End If
                        End If
                        If Me._otherCalcMethodCheckBox3.Checked Then
                            .SetValue(DocumentLongTermEarthquakeKeys.その他_構造計算方法_許容応力度等計算_ルート2, "True")
                        End If
                        If Me._otherCalcMethodCheckBox4.Checked Then
                            .SetValue(DocumentLongTermEarthquakeKeys.その他_構造計算方法_許容応力度計算_ルート1, "True")
                        End If
                        If Me._otherCalcMethodCheckBox5.Checked Then
                            .SetValue(DocumentLongTermEarthquakeKeys.その他_構造計算方法_その他の計算方法, "True")
                        End If
                        If Me._otherCalcMethodMinisterCheckBox.Checked Then
                            .SetValue(DocumentLongTermEarthquakeKeys.その他_構造計算方法_大臣認定書の活用, "True")
                        End If
                    End If

                    ' Limit strength keys follow the construction type, like the calculation
                    ' methods above.
                    If Me._constructionType = ConstructionTypeKeys.木造 Then
                        If Me._limitStrengthWoodenCheckBox1.Checked Then
                            .SetValue(DocumentLongTermEarthquakeKeys.木造その他_限界耐力計算_限界耐力計算による, "True")
                        End If
                        If Me._limitStrengthWoodenCheckBox2.Checked Then
                            .SetValue(DocumentLongTermEarthquakeKeys.木造その他_限界耐力計算_各階の安全限界変形の基準に適合, "True")
                        End If
                    Else
                        If Me._limitStrengthCheckBox.Checked Then
                            .SetValue(DocumentLongTermEarthquakeKeys.その他_各階の安全限界変形の基準に適合, "True")
                        End If
                    End If
                End If
            Else

                ' Old layout. Because of the Clear, an unchecked credential box leaves no
                ' credential keys at all.
                If (Me._credentialCheckBox.Checked) Then
                    .SetValue(DocumentLongTermEarthquakeKeys.認定書等_活用, "True")
                    If Me._credentialMethodCheckBox1.Checked Then
                        .SetValue(DocumentLongTermEarthquakeKeys.型式性能確認書, "True")
                    End If
                    If Me._credentialMethodCheckBox2.Checked Then
                        .SetValue(DocumentLongTermEarthquakeKeys.同等性証明, "True")
                    End If
                    ' Empty text leaves the number key absent.
                    If Me._credentialNumberTextBox.Text.Length > 0 Then
                        .SetValue(DocumentLongTermEarthquakeKeys.認定書等_番号, Me._credentialNumberTextBox.Text)
                    End If
                End If
                If Me._limitStrengthCheckBox1.Checked Then
                    .SetValue(DocumentLongTermEarthquakeKeys.限界耐力計算_100以下, "True")
                End If
                If Me._limitStrengthCheckBox2.Checked Then
                    .SetValue(DocumentLongTermEarthquakeKeys.限界耐力計算_75以下, "True")
                End If
                If Me._otherCheckBox.Checked Then
                    .SetValue(DocumentLongTermEarthquakeKeys.その他_耐震等級の設計内容説明書, "True")
                End If
                If Me._seismicIsolationCheckBox.Checked Then
                    .SetValue(DocumentLongTermEarthquakeKeys.免振建築物_その他の設計内容説明書, "True")
                End If


            End If

            ' Saving the description after the Clear is needed; saving it earlier would let the
            ' Clear wipe it out.
            If Me._isNewFormat Then
                Me.SaveDescription(Me._descriptionNewPanel, Me._document.LongTermEarthquake)
            Else
                Me.SaveDescription(Me._descriptionPanel, Me._document.LongTermEarthquake)
            End If

        End With
    End Sub

    ''' <summary>
    ''' Returns the page to its top and recomputes the structure status, without re-reading the
    ''' document.
    ''' </summary>
    Public Overrides Sub ResetPage()
        MyBase.ResetPage()

        ' Puts the scroll position at the minimum so the page opens at the top.
        Me._workAreaPanel.VerticalScroll.Value = Me._workAreaPanel.VerticalScroll.Minimum
        Me.RefreshStructureStatus()
    End Sub

    ''' <summary>
    ''' Rebuilds the page from the document. The order matters: the flags are set first, then
    ''' SetData reads them, and only then are the structure status and the panels refreshed.
    ''' </summary>
    Public Overrides Sub RefreshPage()
        MyBase.RefreshPage()

        ' The new layout applies when the application timing compares equal to or later than
        ' 平成21年4月 in TimingOfApplicationKeys order.
        Me._isNewFormat = (Me._document.Properties.TimingOfApplication >= TimingOfApplicationKeys.平成21年4月)

        ' The evaluation state is reset on each refresh. It becomes true only in the new layout,
        ' when 構造躯体_その他 is set, the rank is non-zero and the credential usage key holds. For
        ' example, rank 2 with the usage key set gives True, while rank 0 gives False whatever the
        ' usage key says.
        Me._isEvaluation = False
        Me._isEvaluationRank = 0
        If Me._isNewFormat Then
            With Me._document.BuildingStructureReinforceConcrete
                If .GetBoolValue(DocumentBuildingStructureKeys.構造躯体_その他) Then
                    Me._isEvaluationRank = .GetIntValue(DocumentBuildingStructureKeys.その他_耐震倒壊_等級)
                    If Me._isEvaluationRank <> 0 Then
                        Me._isEvaluation = .GetBoolValue(DocumentBuildingStructureKeys.その他_耐震倒壊_認定書等の活用)
                    End If
                End If

            End With

        End If


        ' Takes the construction type only when a building exists. SetData then reduces it to one
        ' of the three supported values.
        If Me._document.ApplicationBuilding IsNot Nothing Then
            Me._constructionType = Me._document.ApplicationBuilding.GetConstructionType(False)
        End If

        ' RefreshStructureStatus runs after SetData so that it sees the check states just loaded.
        Me.SetData()

        Me._workAreaPanel.VerticalScroll.Value = Me._workAreaPanel.VerticalScroll.Minimum
        Me.RefreshStructureStatus()

        ' Exactly one description panel is shown and connected, so the hidden layout's panel takes
        ' no input.
        If Me._isNewFormat Then
            Me._descriptionNewPanel.Visible = True
            Me.ConnectDescription(Me._descriptionNewPanel)
            Me._descriptionPanel.Visible = False
        Else
            Me._descriptionPanel.Visible = True
            Me.ConnectDescription(Me._descriptionPanel)
            Me._descriptionNewPanel.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Runs when the page closes. It releases the active description panel first and then saves its
    ''' entries into the record, and it relies on _isNewFormat still matching the panel connected by
    ''' the last refresh.
    ''' </summary>
    Public Overrides Sub WorkPageClosing()
        MyBase.WorkPageClosing()

        If Me._isNewFormat Then
            Me.ReleaseDescription(Me._descriptionNewPanel)
            Me.SaveDescription(Me._descriptionNewPanel, Me._document.LongTermEarthquake)
        Else
            Me.ReleaseDescription(Me._descriptionPanel)
            Me.SaveDescription(Me._descriptionPanel, Me._document.LongTermEarthquake)
        End If
    End Sub


End Class
End Namespace
