' Builds the self-evaluation part of the output XML from the shared _document. One routine writes
' building-wide items under an hh_jyutou element, another writes per-dwelling items under
' hh_jyuko, and a third folds every thermal-insulation group into two sets of flags with their
' approval numbers. Each item becomes a HYOUKA_x_y element holding a code from the bits_a, bits_b,
' bits_c, bits_d or bits_n fields, plus a NINTEI_x_y element holding approval numbers or an empty
' string. Codes come from boolean keys checked in a fixed order, where the first true key wins,
' and items whose evaluation is not selected are still written, with empty values. The thermal
' routine activates each group before reading it and keeps PrintingFlg on UnitThermalInsulation
' true for the whole loop, clearing it in a Finally block.
Imports Belsara.BaseCollections
Imports Belsara.Utilitys
Imports Belsara.FixedDataObjects
Imports SS = Belsara.DocumentObjects
Imports SYS = Belsara.DocumentObjects

Namespace Belsara.DocumentObjects
    Partial Public Class OutputXmlDocument


#Region "自己評価のビルド"
        ''' <summary>
        ''' 自己評価のビルド
        ''' </summary>
        Private Sub selfMeasurementBuild(ByVal parent As System.Xml.XmlElement)
            ' Every HYOUKA/NINTEI pair in this routine is appended to this one hh_jyutou child of
            ' parent, so the sections below set the element sequence.
            Dim branch As System.Xml.XmlElement = XmlTools.AppendElement(parent, "hh_jyutou")

            ' bits starts unassigned, so the first section must set it on every path before it is
            ' written, and later sections overwrite it rather than relying on its previous value.
            Dim bits As String
            ' Nintei starts empty so that the seismic-isolation path of 1-1, which never reads an
            ' approval number, still writes an empty NINTEI_1_1.
            Dim Nintei As String = ""

            ' Inside this With block, every unqualified GetBoolValue and GetValue reads
            ' BuildingStructureReinforceConcrete; it covers structure items 1-1 through 1-7 only.
            With Me._document.BuildingStructureReinforceConcrete

                ''------------------------------------------------------------------------------------
                ' 構造躯体の倒壊等防止（構造１－１）
                ''------------------------------------------------------------------------------------
                If .GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物) = True Then
                    ' A seismically isolated building gets bits_n and keeps the empty number; none
                    ' of the approval keys for 1-1 are looked at on this path.
                    bits = bits_n
                Else
                    ' The checks run in a fixed priority: special evaluation approval, then type
                    ' approval, then manufacturer certification, then bits_a. If several are
                    ' ticked, only the first counts. For example, with type approval and
                    ' manufacturer certification both true and special approval false, bits
                    ' becomes bits_c.
                    If True = .GetBoolValue(DocumentBuildingStructureKeys.その他_耐震倒壊_特別評価方法認定) Then
                        bits = bits_b
                    ElseIf True = .GetBoolValue(DocumentBuildingStructureKeys.その他_耐震倒壊_型式認定) Then
                        bits = bits_c
                    ElseIf True = .GetBoolValue(DocumentBuildingStructureKeys.その他_耐震倒壊_製造者認証) Then
                        bits = bits_d
                    Else
                        bits = bits_a
                    End If
                    ' The number is read on every non-isolated path, including the bits_a default,
                    ' so whatever is stored under this key is written even when no approval flag
                    ' is set.
                    Nintei = .GetValue(DocumentBuildingStructureKeys.その他_耐震倒壊_認定番号).ToString()
                End If
                ' 1-1 is written with no selection check, unlike 1-2, 1-4 and 1-5, which are gated
                ' on their selected state.
                XmlTools.AppendElement(branch, "HYOUKA_1_1", bits, True)
                XmlTools.AppendElement(branch, "NINTEI_1_1", Nintei, True)

                ''------------------------------------------------------------------------------------
                ' 構造躯体の損傷防止（構造１－２）
                ''------------------------------------------------------------------------------------
                bits = ""
                ' Both values are reset so that an unselected 1-2 writes empty HYOUKA_1_2 and
                ' NINTEI_1_2 elements instead of repeating the 1-1 results.
                Nintei = ""
                ' Selection here is read through EvaluationItemSelectedStates(...).Selected, while
                ' selfMeasurementUnit uses CheckEvaluationItemSelected for its items.
                If Me._document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_2).Selected = True Then
                    ' Same rule as 1-1 but driven by the seismic-damage keys; an isolated building
                    ' again gets bits_n and no number.
                    If .GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物) = True Then
                        bits = bits_n
                    Else
                        If True = .GetBoolValue(DocumentBuildingStructureKeys.その他_耐震損傷_特別評価方法認定) Then
                            bits = bits_b
                        ElseIf True = .GetBoolValue(DocumentBuildingStructureKeys.その他_耐震損傷_型式認定) Then
                            bits = bits_c
                        ElseIf True = .GetBoolValue(DocumentBuildingStructureKeys.その他_耐震損傷_製造者認証) Then
                            bits = bits_d
                        Else
                            bits = bits_a
                        End If
                        Nintei = .GetValue(DocumentBuildingStructureKeys.その他_耐震損傷_認定番号).ToString()
                    End If
                End If
                XmlTools.AppendElement(branch, "HYOUKA_1_2", bits, True)
                XmlTools.AppendElement(branch, "NINTEI_1_2", Nintei, True)

                ''------------------------------------------------------------------------------------
                ' 可変式耐力壁による劣化の軽減（構造１－３）
                ''------------------------------------------------------------------------------------
                bits = bits_a
                ' 1-3 is fixed: it is always bits_a with an empty number, whatever the document
                ' holds and whether or not it is selected.
                Nintei = ""
                XmlTools.AppendElement(branch, "HYOUKA_1_3", bits, True)
                XmlTools.AppendElement(branch, "NINTEI_1_3", Nintei, True)

                ''------------------------------------------------------------------------------------
                ' 耐風等倒壊防止（構造１－４）
                ''------------------------------------------------------------------------------------
                bits = ""
                Nintei = ""
                ' Wind resistance is filled only when 1-4 is selected; otherwise the reset just
                ' above leaves both elements empty.
                If Me._document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_4).Selected = True Then
                    ' Unlike 1-1 and 1-2, an isolated building is still evaluated here, but only
                    ' from its own isolation-specific certificate keys.
                    If (.GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物) = True) Then
                        ' On the isolation path only the special evaluation approval flag is
                        ' checked, so the result can only be bits_b or bits_a, never bits_c or
                        ' bits_d.
                        If True = .GetBoolValue(DocumentBuildingStructureKeys.免震_認定書等_耐風_特別評価方法認定) Then
                            bits = bits_b
                        Else
                            bits = bits_a
                        End If
                        ' The isolation path reads its number from the 免震 key and the other path
                        ' from the その他 key, so each path uses only its own set of keys.
                        Nintei = .GetValue(DocumentBuildingStructureKeys.免震_認定書等_耐風_認定番号).ToString()
                    Else
                        ' Non-isolated buildings use the full four-way priority: special approval,
                        ' type approval, manufacturer certification, then bits_a.
                        If True = .GetBoolValue(DocumentBuildingStructureKeys.その他_耐風_特別評価方法認定) Then
                            bits = bits_b
                        ElseIf True = .GetBoolValue(DocumentBuildingStructureKeys.その他_耐風_型式認定) Then
                            bits = bits_c
                        ElseIf True = .GetBoolValue(DocumentBuildingStructureKeys.その他_耐風_製造者認証) Then
                            bits = bits_d
                        Else
                            bits = bits_a
                        End If
                        Nintei = .GetValue(DocumentBuildingStructureKeys.その他_耐風_認定番号).ToString()
                    End If
                End If
                XmlTools.AppendElement(branch, "HYOUKA_1_4", bits, True)
                XmlTools.AppendElement(branch, "NINTEI_1_4", Nintei, True)

                ''------------------------------------------------------------------------------------
                ' 耐積雪等倒壊防止（構造１－５）
                ''------------------------------------------------------------------------------------
                bits = ""
                Nintei = ""
                ' Snow load mirrors 1-4 exactly, with snow keys in place of wind keys and the same
                ' selection gate and isolation split.
                If Me._document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_5).Selected = True Then
                    If (.GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物) = True) Then
                        If True = .GetBoolValue(DocumentBuildingStructureKeys.免震_認定書等_耐積雪_特別評価方法認定) Then
                            bits = bits_b
                        Else
                            bits = bits_a
                        End If
                        Nintei = .GetValue(DocumentBuildingStructureKeys.免震_認定書等_耐積雪_認定番号).ToString()
                    Else
                        If True = .GetBoolValue(DocumentBuildingStructureKeys.その他_耐積雪_特別評価方法認定) Then
                            bits = bits_b
                        ElseIf True = .GetBoolValue(DocumentBuildingStructureKeys.その他_耐積雪_型式認定) Then
                            bits = bits_c
                        ElseIf True = .GetBoolValue(DocumentBuildingStructureKeys.その他_耐積雪_製造者認証) Then
                            bits = bits_d
                        Else
                            bits = bits_a
                        End If
                        Nintei = .GetValue(DocumentBuildingStructureKeys.その他_耐積雪_認定番号).ToString()
                    End If
                End If
                XmlTools.AppendElement(branch, "HYOUKA_1_5", bits, True)
                XmlTools.AppendElement(branch, "NINTEI_1_5", Nintei, True)

                ''------------------------------------------------------------------------------------
                ' 地盤または杭の不同沈下等による倒壊等防止（構造１－６）
                ''------------------------------------------------------------------------------------
                bits = bits_a
                ' 1-6 is fixed like 1-3: bits_a and an empty number, with no selection check.
                Nintei = ""
                XmlTools.AppendElement(branch, "HYOUKA_1_6", bits, True)
                XmlTools.AppendElement(branch, "NINTEI_1_6", Nintei, True)

                ''------------------------------------------------------------------------------------
                ' 地盤または杭の不同沈下による損傷等防止（構造１－７）
                ''------------------------------------------------------------------------------------
                bits = bits_a
                ' 1-7 is fixed in the same way.
                Nintei = ""
                XmlTools.AppendElement(branch, "HYOUKA_1_7", bits, True)
                XmlTools.AppendElement(branch, "NINTEI_1_7", Nintei, True)
            End With


            ''------------------------------------------------------------------------------------
            ' 並列感知時間の確保（火災２－５）
            ''------------------------------------------------------------------------------------
            If Me._document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_5).Selected = True Then
                bits = bits_a
            Else
                bits = ""
            End If
            ' 2-5 never carries an approval number, whatever its selection.
            Nintei = ""
            XmlTools.AppendElement(branch, "HYOUKA_2_5", bits, True)
            XmlTools.AppendElement(branch, "NINTEI_2_5", Nintei, True)

            ''------------------------------------------------------------------------------------
            ' その他開口部からの拡大防止（火災２－６）
            ''------------------------------------------------------------------------------------
            bits = ""
            Nintei = ""
            ' 2-6 reads BuildingFire with the usual priority (special approval, type approval,
            ' manufacturer certification, then bits_a), and its number key is read on every
            ' selected path.
            If Me._document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_6).Selected = True Then
                If True = Me._document.BuildingFire.GetBoolValue(DocumentBuildingFireKeys.開口部以外_認定書等_特認) Then
                    bits = bits_b
                ElseIf True = Me._document.BuildingFire.GetBoolValue(DocumentBuildingFireKeys.開口部以外_認定書等_型式認定) Then
                    bits = bits_c
                ElseIf True = Me._document.BuildingFire.GetBoolValue(DocumentBuildingFireKeys.開口部以外_認定書等_製造者認証) Then
                    bits = bits_d
                Else
                    bits = bits_a
                End If
                Nintei = Me._document.BuildingFire.GetValue(DocumentBuildingFireKeys.開口部以外_認定書等_認定番号).ToString()
            End If
            XmlTools.AppendElement(branch, "HYOUKA_2_6", bits, True)
            XmlTools.AppendElement(branch, "NINTEI_2_6", Nintei, True)

            ''------------------------------------------------------------------------------------
            ' 柱・梁および床の対策（３－１）
            ''------------------------------------------------------------------------------------
            Nintei = ""
            ' The branch follows the integer stored under the application's 構造 key: 4, 5 and 8 use
            ' the reinforcement keys, 6 and 7 use the steel keys, and 1 to 3 use the wood keys.
            Select Case Me._document.ApplicationBuilding.GetIntValue(DocumentApplicationBuildingKeys.構造)
                Case 4, 5, 8
                    '「ＲＣ造、ＲＣ造等または増改築の場合」
                    Nintei = Me._document.BuildingDeterioration.GetValue(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_認定番号).ToString()
                    ' The number is taken before the flags are checked. bits then follows the
                    ' usual four-way priority, so the number is written even when bits ends up as
                    ' bits_a.
                    If True = Me._document.BuildingDeterioration.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_特認) Then
                        bits = bits_b
                    ElseIf True = Me._document.BuildingDeterioration.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_型式認定) Then
                        bits = bits_c
                    ElseIf True = Me._document.BuildingDeterioration.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_製造者認証) Then
                        bits = bits_d
                    Else
                        bits = bits_a
                    End If
                Case 6, 7
                    '「Ｓ造等の場合」
                    Dim sw_konji_on As Boolean = False
                    ' Keys 3000 through 3310 inclusive are read as raw integers. The first true
                    ' value sets sw_konji_on and leaves the loop. If all 311 are false, 3-1
                    ' becomes bits_n at the Else below.
                    For i As Integer = 3000 To 3310
                        If Me._document.BuildingDeterioration.GetBoolValue(i) Then
                            sw_konji_on = True
                            Exit For
                        End If
                    Next
                    If sw_konji_on Then
                        ' When the steel certificate-use flag is set, a single certificate decides
                        ' the result. Its number is used, and bits is chosen by the first true
                        ' flag among special approval, type approval and manufacturer
                        ' certification.
                        If Me._document.BuildingDeterioration.GetBoolValue(
                                DocumentBuildingDeteriorationKeys.鉄骨_認定書等_活用) Then
                            Nintei =
                                Me._document.BuildingDeterioration.GetValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_認定番号).ToString()
                            If True = Me._document.BuildingDeterioration.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_特認) Then
                                bits = bits_b
                            ElseIf True =
                                    Me._document.BuildingDeterioration.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_型式認定) Then
                                bits = bits_c
                            ElseIf True =
                                    Me._document.BuildingDeterioration.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_製造者認証) Then
                                bits = bits_d
                            Else
                                bits = bits_a
                            End If
                        Else
                            ' Without certificate use, bits starts at bits_a. It is combined with
                            ' bits_c if any of the three type-approval flags (general part, column
                            ' base, other) is true, and then with bits_b if any of the three
                            ' special-approval flags is true. The type step always runs first.
                            bits = bits_a
                            If Me._document.BuildingDeterioration.GetBoolValue(
                                DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_一般部_型式認定) OrElse
                                Me._document.BuildingDeterioration.GetBoolValue(
                                    DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_柱脚部_型式認定) OrElse
                                Me._document.BuildingDeterioration.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_その他_型式認定) Then
                                bits = bitsAnd(bits, bits_c)
                            End If
                            If Me._document.BuildingDeterioration.GetBoolValue(
                                DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_一般部_特認) OrElse
                                Me._document.BuildingDeterioration.GetBoolValue(
                                    DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_柱脚部_特認) OrElse
                                Me._document.BuildingDeterioration.GetBoolValue(
                                    DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_その他_特認) Then
                                bits = bitsAnd(bits, bits_b)
                            End If

                            ' str is reused for the three number keys. Only non-empty numbers are
                            ' joined into Nintei through textCnn2, in the order general part,
                            ' column base, other. For example, if only the column-base number is
                            ' filled, textCnn2 runs once, with the still-empty Nintei and that
                            ' number.
                            Dim str As String = ""

                            str = Me._document.BuildingDeterioration.GetValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_一般部_認定番号)
                            If str <> "" Then
                                Nintei = textCnn2(Nintei, str)
                            End If
                            str = Me._document.BuildingDeterioration.GetValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_柱脚部_認定番号)
                            If str <> "" Then
                                Nintei = textCnn2(Nintei, str)
                            End If
                            str = Me._document.BuildingDeterioration.GetValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_その他_認定番号)
                            If str <> "" Then
                                Nintei = textCnn2(Nintei, str)
                            End If
                        End If
                    Else
                        ' No key in the scanned range is true, so 3-1 is marked bits_n and Nintei
                        ' stays empty.
                        bits = bits_n
                    End If

                ' Wood follows the same shape as the reinforced-concrete branch, with the 木造 keys.
                Case 1, 2, 3
                    '「木造の場合」
                    Nintei = Me._document.BuildingDeterioration.GetValue(DocumentBuildingDeteriorationKeys.木造_認定書等_認定番号).ToString()
                    If True = Me._document.BuildingDeterioration.GetBoolValue(DocumentBuildingDeteriorationKeys.木造_認定書等_特認) Then
                        bits = bits_b
                    ElseIf True = Me._document.BuildingDeterioration.GetBoolValue(DocumentBuildingDeteriorationKeys.木造_認定書等_型式認定) Then
                        bits = bits_c
                    ElseIf True = Me._document.BuildingDeterioration.GetBoolValue(DocumentBuildingDeteriorationKeys.木造_認定書等_製造者認証) Then
                        bits = bits_d
                    Else
                        bits = bits_a
                    End If
            End Select
            ' 3-1 has no selection check, so it is written whatever the evaluation selection says.
            XmlTools.AppendElement(branch, "HYOUKA_3_1", bits, True)
            XmlTools.AppendElement(branch, "NINTEI_3_1", Nintei, True)

            ''------------------------------------------------------------------------------------
            ' 有効寸法（４－２）
            ''------------------------------------------------------------------------------------
            bits = bits_a
            ' 4-2 and 4-3 are fixed: bits_a with an empty number and no selection check.
            Nintei = ""
            XmlTools.AppendElement(branch, "HYOUKA_4_2", bits, True)
            XmlTools.AppendElement(branch, "NINTEI_4_2", Nintei, True)

            ''------------------------------------------------------------------------------------
            ' 専用柱の位置（４－３）
            ''------------------------------------------------------------------------------------
            bits = bits_a
            Nintei = ""
            XmlTools.AppendElement(branch, "HYOUKA_4_3", bits, True)
            XmlTools.AppendElement(branch, "NINTEI_4_3", Nintei, True)

        End Sub


        ''' <summary>
        ''' 住戸内　自己評価のビルド
        ''' </summary>
        Private Sub selfMeasurementUnit(ByVal parent As System.Xml.XmlElement)
            ' Per-dwelling items go under a separate hh_jyuko child of parent, alongside the
            ' hh_jyutou branch built by selfMeasurementBuild.
            Dim branch As System.Xml.XmlElement = XmlTools.AppendElement(parent, "hh_jyuko")

            ' Both values are set by each section before they are written, so nothing carries over
            ' between items.
            Dim bits As String
            Dim Nintei As String

            ''------------------------------------------------------------------------------------
            ' 感知・警報設備および避難器具（火災２－１）
            ''------------------------------------------------------------------------------------
            If Me._document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_1) Then
                ' bits_a when selected and empty otherwise, with the number always empty. The same
                ' pattern repeats for 2-2, 2-3, 2-4, 2-7, 4-4, 6-1, 6-2, 7-1, 9-1, 9-2 and 10-1.
                bits = bits_a
            Else
                bits = ""
            End If
            ' 常に空白
            Nintei = ""
            XmlTools.AppendElement(branch, "HYOUKA_2_1", bits, True)
            XmlTools.AppendElement(branch, "NINTEI_2_1", Nintei, True)

            ''------------------------------------------------------------------------------------
            ' 道等の中心線からの距離（火災２－２）
            ''------------------------------------------------------------------------------------
            If Me._document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_2) Then
                bits = bits_a
            Else
                bits = ""
            End If
            ' 常に空白
            Nintei = ""
            XmlTools.AppendElement(branch, "HYOUKA_2_2", bits, True)
            XmlTools.AppendElement(branch, "NINTEI_2_2", Nintei, True)

            ''------------------------------------------------------------------------------------
            ' 出火場所から居室の出口までの距離（火災２－３）
            ''------------------------------------------------------------------------------------
            If Me._document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_3) Then
                bits = bits_a
            Else
                bits = ""
            End If
            ' 常に空白
            Nintei = ""
            XmlTools.AppendElement(branch, "HYOUKA_2_3", bits, True)
            XmlTools.AppendElement(branch, "NINTEI_2_3", Nintei, True)

            ''------------------------------------------------------------------------------------
            ' 開口部の設置（火災２－４）
            ''------------------------------------------------------------------------------------
            If Me._document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_4) Then
                bits = bits_a
            Else
                bits = ""
            End If
            ' 常に空白
            Nintei = ""
            XmlTools.AppendElement(branch, "HYOUKA_2_4", bits, True)
            XmlTools.AppendElement(branch, "NINTEI_2_4", Nintei, True)

            ''------------------------------------------------------------------------------------
            ' 内装材料（火災２－７）
            ''------------------------------------------------------------------------------------
            If Me._document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_7) Then
                bits = bits_a
            Else
                bits = ""
            End If
            ' 常に空白
            Nintei = ""
            XmlTools.AppendElement(branch, "HYOUKA_2_7", bits, True)
            XmlTools.AppendElement(branch, "NINTEI_2_7", Nintei, True)

            ''------------------------------------------------------------------------------------
            ' 特定の配管の設置（維持管理・更新への配慮４－１）
            ''------------------------------------------------------------------------------------
            bits = bits_a
            ' 4-1 is unconditional: bits_a with no selection check, unlike 4-4 below, which is
            ' gated on its selection.
            Nintei = ""
            XmlTools.AppendElement(branch, "HYOUKA_4_1", bits, True)
            XmlTools.AppendElement(branch, "NINTEI_4_1", Nintei, True)

            ''------------------------------------------------------------------------------------
            ' 共用排水管（構造５－３）（維持管理・更新への配慮４－４）
            ''------------------------------------------------------------------------------------
            If Me._document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.維持4_4) Then
                ' 4-4 switches between bits_a and empty only on its selection; no approval keys
                ' are read.
                bits = bits_a
            Else
                bits = ""
            End If
            Nintei = ""
            XmlTools.AppendElement(branch, "HYOUKA_4_4", bits, True)
            XmlTools.AppendElement(branch, "NINTEI_4_4", Nintei, True)

            ' The 5-1 and 5-2 thermal items come from these two helper calls, so their elements
            ' fall between the 4-4 and 6-1 pairs.
            selfMeasurementUnitThermal5_1(branch)
            selfMeasurementUnitThermal5_2(branch)

            ''------------------------------------------------------------------------------------
            ' 換気対策（空気６－１
            ''------------------------------------------------------------------------------------
            If Me._document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.空気6_1) Then
                bits = bits_a
            Else
                bits = ""
            End If
            Nintei = ""
            XmlTools.AppendElement(branch, "HYOUKA_6_1", bits, True)
            XmlTools.AppendElement(branch, "NINTEI_6_1", Nintei, True)

            ''------------------------------------------------------------------------------------
            ' ホルムアルデヒド対策（空気６－２）
            ''------------------------------------------------------------------------------------
            If Me._document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.空気6_2) Then
                bits = bits_a
            Else
                bits = ""
            End If
            Nintei = ""
            XmlTools.AppendElement(branch, "HYOUKA_6_2", bits, True)
            XmlTools.AppendElement(branch, "NINTEI_6_2", Nintei, True)

            ''------------------------------------------------------------------------------------
            ' シックハウス対策（光視７－１）（光視７－２）
            ''------------------------------------------------------------------------------------
            If Me._document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.光視7_1) Then
                ' One selection check decides both 7-1 and 7-2.
                bits = bits_a
            Else
                bits = ""
            End If
            Nintei = ""
            XmlTools.AppendElement(branch, "HYOUKA_7_1", bits, True)
            XmlTools.AppendElement(branch, "NINTEI_7_1", Nintei, True)
            ' 7-2 reuses the bits and empty number just computed for 7-1, so the two always match.
            XmlTools.AppendElement(branch, "HYOUKA_7_2", bits, True)
            XmlTools.AppendElement(branch, "NINTEI_7_2", Nintei, True)

            ' When a sound item is selected, its helper writes its elements. Otherwise, empty
            ' elements under these names are written, so the names still appear when the item is
            ' off.
            If Me._document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.音8_1) Then
                selfMeasurementUnitSound81(branch)
            Else
                ' 8-1 and 8-2 each carry a _SEL element and two HYOUKA/NINTEI pairs when off,
                ' while 8-3 and 8-4 carry a single pair.
                XmlTools.AppendElement(branch, "HYOUKA_8_1_SEL", "", True)
                XmlTools.AppendElement(branch, "HYOUKA_8_1_1", "", True)
                XmlTools.AppendElement(branch, "NINTEI_8_1_1", "", True)
                XmlTools.AppendElement(branch, "HYOUKA_8_1_2", "", True)
                XmlTools.AppendElement(branch, "NINTEI_8_1_2", "", True)
            End If
            If Me._document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.音8_2) Then
                selfMeasurementUnitSound82(branch)
            Else
                XmlTools.AppendElement(branch, "HYOUKA_8_2_SEL", "", True)
                XmlTools.AppendElement(branch, "HYOUKA_8_2_1", "", True)
                XmlTools.AppendElement(branch, "NINTEI_8_2_1", "", True)
                XmlTools.AppendElement(branch, "HYOUKA_8_2_2", "", True)
                XmlTools.AppendElement(branch, "NINTEI_8_2_2", "", True)
            End If

            If Me._document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.音8_3) Then
                selfMeasurementUnitSound83(branch)
            Else
                XmlTools.AppendElement(branch, "HYOUKA_8_3", "", True)
                XmlTools.AppendElement(branch, "NINTEI_8_3", "", True)
            End If

            If Me._document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.音8_4) Then
                selfMeasurementUnitSound84(branch)
            Else
                XmlTools.AppendElement(branch, "HYOUKA_8_4", "", True)
                XmlTools.AppendElement(branch, "NINTEI_8_4", "", True)
            End If


            ''------------------------------------------------------------------------------------
            ' 高齢者等対策（高齢９－１）
            ''------------------------------------------------------------------------------------
            If Me._document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.高齢9_1) Then
                ' 9-1 follows the selection-only pattern, with an empty number.
                bits = bits_a
            Else
                bits = ""
            End If
            ' 常に空白
            Nintei = ""
            XmlTools.AppendElement(branch, "HYOUKA_9_1", bits, True)
            XmlTools.AppendElement(branch, "NINTEI_9_1", Nintei, True)


            ''------------------------------------------------------------------------------------
            ' 高齢者等対策（高齢９－２）
            ''------------------------------------------------------------------------------------
            If Me._document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.高齢9_2) Then
                bits = bits_a
            Else
                bits = ""
            End If
            ' 常に空白
            Nintei = ""
            XmlTools.AppendElement(branch, "HYOUKA_9_2", bits, True)
            XmlTools.AppendElement(branch, "NINTEI_9_2", Nintei, True)

            ''------------------------------------------------------------------------------------
            ' 防犯（防犯１０－１）
            ''------------------------------------------------------------------------------------
            If Me._document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.防犯10_1) Then
                ' 10-1 is the last per-dwelling item, written after the elderly-care items.
                bits = bits_a
            Else
                bits = ""
            End If
            ' 常に空白
            Nintei = ""
            XmlTools.AppendElement(branch, "HYOUKA_10_1", bits, True)
            XmlTools.AppendElement(branch, "NINTEI_10_1", Nintei, True)
        End Sub

        ''' <summary>
        ''' 断熱等
        ''' </summary>
        Private Sub selfMeasurementUnitThermal(ByVal branch As System.Xml.XmlElement)

            ' nintei gathers the general side's approval numbers across all groups, and
            ' neteistoOverThrough does the same for the through side. Both are only ever extended
            ' through textCnn.
            Dim nintei As String = ""
            ' 一般部分   4桁
            Dim bitsGeneral As String = bits_n
            ' neteistoGeneral holds each step's number for the current group and is reset before
            ' each step; it is not a running total.
            Dim neteistoGeneral As String = ""
            ' 通した部分 4桁
            Dim bitsOverThrough As String = bits_n
            Dim neteistoOverThrough As String = ""
            ' 合計 2桁
            Dim bitsTotal As String = "00"

            ' bitsDefault is combined into a side when a group on that side gets no result from
            ' any step.
            Dim bitsDefault = bits_a
            ' With no groups, both flag sets stay bits_n, both numbers stay empty, and
            ' KO_SYOUENE_SEL becomes "00".
            If Me._document.UnitThermalInsulation.Groups.Count > 0 Then
                ' PrintingFlg is set on Me._document's UnitThermalInsulation before the loop. The
                ' Finally block clears it even if reading a group throws.
                Me._document.UnitThermalInsulation.PrintingFlg = True
                Try
                    For Each tg As Group In Me._document.UnitThermalInsulation.Groups
                        ' Activate runs before each group's values are read. The With block reads
                        ' tg.Document, not Me._document, so each group supplies its own values.
                        tg.Activate() '念のため

                        With tg.Document.UnitThermalInsulation
                            ' These per-group flags start False for every group.
                            ' inconsistentCriteria sends step results to the general side,
                            ' belongOverThrough sends them to the through side, and compliance
                            ' records whether any step contributed.
                            Dim inconsistentCriteria As Boolean = False  ' 不整合な評価基準
                            Dim belongGeneral As Boolean = False
                            Dim belongOverThrough As Boolean = False
                            Dim compliance As Boolean = False
                            Dim thisEvalutionSelect As Boolean = True

                            ' The annual heating/cooling load and heat-loss coefficient criteria
                            ' put the group on the general side. The 断熱構造とする部分 criterion puts it
                            ' on the through side.
                            If .GetBoolValue(DocumentUnitThermalInsulationKeys.適用する基準_年間暖冷房負荷) Then
                                inconsistentCriteria = True
                            End If
                            If .GetBoolValue(DocumentUnitThermalInsulationKeys.適用する基準_熱損失係数) Then
                                inconsistentCriteria = True
                            End If
                            If .GetBoolValue(DocumentUnitThermalInsulationKeys.適用する基準_断熱構造とする部分) Then
                                belongOverThrough = True
                            End If

                            ' 認定書の活用
                            Dim comCrt As String
                            ' Certificate use forces the group onto the general side and clears
                            ' the through side, so no later step can route this group's results
                            ' there.
                            If .GetBoolValue(DocumentUnitThermalInsulationKeys.認定書等_活用) Then
                                inconsistentCriteria = True
                                belongOverThrough = False
                                comCrt = ""
                                neteistoGeneral = ""
                                ' Select Case True takes the first true flag: special approval
                                ' gives bits_b, type approval bits_c, and manufacturer
                                ' certification bits_d. If none is ticked, comCrt stays empty and
                                ' nothing is combined, yet the group stays on the general side.
                                Select Case True
                                    Case .GetBoolValue(DocumentUnitThermalInsulationKeys.認定書等_特認)
                                        comCrt = bits_b
                                    Case .GetBoolValue(DocumentUnitThermalInsulationKeys.認定書等_型式認定)
                                        comCrt = bits_c
                                    Case .GetBoolValue(DocumentUnitThermalInsulationKeys.認定書等_製造者認証)
                                        comCrt = bits_d
                                End Select
                                If comCrt <> "" Then
                                    neteistoGeneral = .GetValue(DocumentUnitThermalInsulationKeys.認定書等_認定番号).ToString()
                                    bitsGeneral = bitsAnd(bitsGeneral, comCrt)
                                    nintei = textCnn(nintei, neteistoGeneral)
                                    compliance = True
                                End If
                            End If
                            ' This applies only when the annual load criterion is chosen and its
                            ' special-approval flag is set; it is the only step that can add
                            ' bits_b without a comCrt choice.
                            If .GetBoolValue(DocumentUnitThermalInsulationKeys.適用する基準_年間暖冷房負荷) Then
                                If .GetBoolValue(DocumentUnitThermalInsulationKeys.年間暖冷房負荷_特別評価方法認定) Then
                                    ' This joins the number to those gathered so far and
                                    ' combines the special-approval flag into the general flags,
                                    ' keeping what earlier groups and steps added.
                                    nintei = textCnn(nintei, .GetValue(DocumentUnitThermalInsulationKeys.年間暖冷房負荷_認定番号).ToString())
                                    bitsGeneral = bitsAnd(bitsGeneral, bits_b)
                                    compliance = True
                                End If
                            End If

                            ' 結露防止
                            If .GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_繊維系断熱材) Then

                                ' The vapor-barrier step runs only for fibrous insulation.
                                ' Installed or exempt gives bits_a with no number, certificate use
                                ' gives bits_b with its number, and the first true flag wins.
                                comCrt = ""
                                neteistoGeneral = ""
                                Select Case True
                                    Case .GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_防湿層_設置)
                                        comCrt = bits_a
                                    Case .GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_防湿層_除外規定適用)
                                        comCrt = bits_a
                                    Case .GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_防湿層_認定書の活用)
                                        comCrt = bits_b
                                End Select
                                If comCrt = bits_b Then
                                    neteistoGeneral = .GetValue(DocumentUnitThermalInsulationKeys.結露防止_防湿層_認定番号).ToString
                                End If
                                ' If the group belongs to neither side, or none of the three is
                                ' ticked, the step's result is dropped and compliance stays as it
                                ' was.
                                If comCrt.Length > 0 AndAlso inconsistentCriteria Then
                                    bitsGeneral = bitsAnd(bitsGeneral, comCrt)
                                    nintei = textCnn(nintei, neteistoGeneral)
                                    compliance = True
                                ElseIf comCrt.Length > 0 AndAlso belongOverThrough Then
                                    bitsOverThrough = bitsAnd(bitsOverThrough, comCrt)
                                    neteistoOverThrough = textCnn(neteistoOverThrough, neteistoGeneral)
                                    compliance = True
                                End If
                            End If
                            ' The ventilation-layer step runs for every group, not only fibrous
                            ' insulation, with the same bits_a/bits_a/bits_b mapping and routing.
                            comCrt = ""
                            neteistoGeneral = ""
                            Select Case True
                                Case .GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_通気層_設置)
                                    comCrt = bits_a
                                Case .GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_通気層_除外規定適用)
                                    comCrt = bits_a
                                Case .GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_通気層_認定書の活用)
                                    comCrt = bits_b
                            End Select
                            If comCrt = bits_b Then
                                neteistoGeneral = .GetValue(DocumentUnitThermalInsulationKeys.結露防止_通気層_認定番号).ToString
                            End If
                            ' For example, a group only on the through side with the ventilation
                            ' layer marked exempt gets comCrt = bits_a and an empty number.
                            ' bitsOverThrough is then combined with bits_a, textCnn receives an
                            ' empty string, and the group counts as compliant.
                            If comCrt.Length > 0 Then
                                If inconsistentCriteria Then
                                    bitsGeneral = bitsAnd(bitsGeneral, comCrt)
                                    nintei = textCnn(nintei, neteistoGeneral)
                                    compliance = True
                                ElseIf belongOverThrough Then
                                    bitsOverThrough = bitsAnd(bitsOverThrough, comCrt)
                                    neteistoOverThrough = textCnn(neteistoOverThrough, neteistoGeneral)
                                    compliance = True
                                End If
                            End If
                            ' 熱橋部の対策
                            comCrt = ""
                            ' Thermal bridge step: reinforcement present or exemption gives
                            ' bits_a, certificate use gives bits_b with its number, and the result
                            ' is routed like the previous steps.
                            neteistoGeneral = ""
                            Select Case True
                                Case .GetBoolValue(DocumentUnitThermalInsulationKeys.熱橋部対策_断熱補強有り)
                                    comCrt = bits_a
                                Case .GetBoolValue(DocumentUnitThermalInsulationKeys.熱橋部対策_除外規定適用)
                                    comCrt = bits_a
                                Case .GetBoolValue(DocumentUnitThermalInsulationKeys.熱橋部対策_認定書等)
                                    comCrt = bits_b
                            End Select
                            If comCrt = bits_b Then
                                neteistoGeneral = .GetValue(DocumentUnitThermalInsulationKeys.熱橋部対策_認定番号).ToString
                            End If
                            If comCrt.Length > 0 Then
                                If inconsistentCriteria Then
                                    bitsGeneral = bitsAnd(bitsGeneral, comCrt)
                                    nintei = textCnn(nintei, neteistoGeneral)
                                    compliance = True
                                ElseIf belongOverThrough Then
                                    bitsOverThrough = bitsAnd(bitsOverThrough, comCrt)
                                    neteistoOverThrough = textCnn(neteistoOverThrough, neteistoGeneral)
                                    compliance = True
                                End If
                            End If

                            ' thisEvalutionSelect simply mirrors compliance. A group where no step
                            ' combined anything gets bitsDefault on its own side, and a group on
                            ' neither side adds nothing at all.
                            If compliance = False Then
                                thisEvalutionSelect = False
                            End If
                            If thisEvalutionSelect = False Then
                                If inconsistentCriteria Then
                                    bitsGeneral = bitsAnd(bitsGeneral, bitsDefault)
                                ElseIf belongOverThrough Then
                                    bitsOverThrough = bitsAnd(bitsOverThrough, bitsDefault)
                                End If
                            End If
                        End With
                    Next
                Finally
                    ' This runs whether the loop finishes or throws, so PrintingFlg never stays
                    ' True after this method.
                    Me._document.UnitThermalInsulation.PrintingFlg = False
                End Try
            End If
            ' Each side yields one character: "0" if its flags still equal bits_n, "1" otherwise.
            ' For example, a changed general side with an untouched through side gives "10".
            bitsTotal = If(bitsGeneral = bits_n, "0", "1") & If(bitsOverThrough = bits_n, "0", "1")

            ' The selector is written first, then the general flags with their numbers, then the
            ' through-side flags with their numbers.
            XmlTools.AppendElement(branch, "KO_SYOUENE_SEL", bitsTotal, True)
            XmlTools.AppendElement(branch, "KO_SYOUENE1_H", bitsGeneral, True)
            XmlTools.AppendElement(branch, "KO_SYOUENE1_N", nintei, True)
            XmlTools.AppendElement(branch, "KO_SYOUENE2_H", bitsOverThrough, True)
            XmlTools.AppendElement(branch, "KO_SYOUENE2_N", neteistoOverThrough, True)
        End Sub
#End Region


    End Class

End Namespace
