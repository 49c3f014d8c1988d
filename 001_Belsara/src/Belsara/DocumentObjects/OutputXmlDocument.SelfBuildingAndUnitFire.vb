' Writes the self-evaluation part of an XML output by appending elements under a group node the
' caller supplies, covering building structure, fire, deterioration, maintenance and renewal, and
' per-dwelling fire safety. Each Sub reads grades, text and flags from the shared _document
' tables, or from a room's table, and turns them into element text. Where an evaluation item is
' not selected, or a bound group is not found, most elements are still appended with empty text.
' Sets of checkboxes are written as strings of "1" and "0" characters in a fixed order. Option
' Strict Off lets the Object returned by IIf be passed as element text without a cast.
Option Strict Off
Imports Belsara.Utilitys
Imports Belsara.FixedDataObjects
Imports ZALLALOR

Namespace Belsara.DocumentObjects

    Partial Public Class OutputXmlDocument

        ' 自己評価表＞構造安全性
        Private Sub selfStruct(ByVal groupNode As Xml.XmlElement)

            ' temp is reused for every element's text, so each block sets it before its
            ' AppendElement call.
            Dim temp As String = ""
            Dim targetNode As Xml.XmlElement = Nothing
            Dim parentNode As Xml.XmlElement = Nothing

            '耐震扱い
            targetNode = XmlTools.AppendElement(groupNode, "kouzou")
            ' The inner With is opened on _document, not on the outer object. Between the two End
            ' With lines, a leading dot means SelfEvaluationTableBuilding; after the inner End
            ' With it means BuildingStructureReinforceConcrete again.
            With _document.BuildingStructureReinforceConcrete
                With _document.SelfEvaluationTableBuilding
                    ' The grade is turned into text, and "0" is written in its place whenever that
                    ' text is not numeric.
                    temp = CStr(.GetIntValue(SelfEvaluationBuildingItemKeys.構造_耐震等級_倒壊等防止))
                    XmlTools.AppendElement(targetNode, "taishin1-1", _
                        CType(IIf(IsNumeric(temp) = False, "0", temp), String))
                    '損傷防止自部分
                    If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_2).Selected Then
                        ' The damage-prevention grade is written only when item 構造1_2 is selected;
                        ' otherwise taishin1-2 is appended with empty text.
                        temp = CStr(.GetIntValue(SelfEvaluationBuildingItemKeys.構造_耐震等級_損傷防止))
                        XmlTools.AppendElement(targetNode, "taishin1-2", _
                            CType(IIf(IsNumeric(temp) = False, "0", temp), String))
                    Else
                        XmlTools.AppendElement(targetNode, "taishin1-2", "", True)
                    End If
                    ' other1-3 is "1" only when the stored text equals "免震建築物" exactly; any other
                    ' value, including empty, gives "0".
                    temp = CStr(.GetValue(SelfEvaluationBuildingItemKeys.構造_その他))
                    XmlTools.AppendElement(targetNode, "other1-3", CType(IIf(temp = _
                        "免震建築物", "1", "0"), String))

                    '耐風等級
                    temp = ""
                    If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_4).Selected Then
                        ' Only a grade above zero is written here. Zero, or an unselected item,
                        ' gives empty text, so a grade of 2 gives "2" and a grade of 0 gives "".
                        If .GetIntValue(SelfEvaluationBuildingItemKeys.構造_耐風等級) > 0 Then
                            temp = CStr(.GetIntValue(SelfEvaluationBuildingItemKeys.構造_耐風等級))
                        Else
                            temp = ""
                        End If
                    End If
                    XmlTools.AppendElement(targetNode, "taifuu1-4", temp, True)

                    '耐雪等級
                    temp = ""
                    ' Unlike the wind grade, a snow grade of zero is written as "0" when item
                    ' 構造1_5 is selected.
                    If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_5).Selected Then
                        temp = CStr(.GetIntValue(SelfEvaluationBuildingItemKeys.構造_耐積雪等級))
                    End If
                    XmlTools.AppendElement(targetNode, "taisetsu1-5", temp, True)

                    '地盤または杭
                    parentNode = XmlTools.AppendElement(targetNode, "jiban_or_kui1-6")
                    ' The ground and pile values are copied as stored text under jiban_or_kui1-6,
                    ' with no selection check.
                    temp = CStr(.GetValue(SelfEvaluationBuildingItemKeys.構造_地盤_許容応力度))
                    XmlTools.AppendElement(parentNode, "kyoyou", _
                        temp, True)
                    temp = CStr(.GetValue(SelfEvaluationBuildingItemKeys.構造_地盤_杭状改良地盤_許容支持力度))
                    ' Thousands separators are stripped so the element holds plain digits, for
                    ' example "1,200" becomes "1200". The same is done for the two
                    ' bearing-capacity values below.
                    temp = Replace(temp, ",", "")
                    XmlTools.AppendElement(parentNode, "kai_siji_do", _
                        temp, True)
                    temp = CStr(.GetValue(SelfEvaluationBuildingItemKeys.構造_地盤_杭状改良地盤_許容支持力))
                    temp = Replace(temp, ",", "")
                    XmlTools.AppendElement(parentNode, "kai_siji", _
                        temp, True)
                    temp = CStr(.GetValue(SelfEvaluationBuildingItemKeys.構造_地盤_杭の許容支持力))
                    temp = Replace(temp, ",", "")
                    XmlTools.AppendElement(parentNode, "sijiryoku", _
                        temp, True)
                    temp = CStr(.GetValue(SelfEvaluationBuildingItemKeys.構造_地盤_調査方法等))
                    XmlTools.AppendElement(parentNode, "settei", _
                        temp, True)
                    temp = CStr(.GetValue(SelfEvaluationBuildingItemKeys.構造_地盤_改良方法))
                    XmlTools.AppendElement(parentNode, "kairyou", _
                        temp, True)

                End With

                '構造体と形式
                parentNode = XmlTools.AppendElement(targetNode, _
                            "kouzou_and_keishiki1-7")

                temp = "1"
                ' With Select Case True, the first Case whose expression is True runs, and a
                ' comma-separated list matches if any entry is True. kiso_sel is therefore "1"
                ' when any of the twelve direct-foundation flags is set, plain or on pile-like
                ' improved ground, and "0" otherwise.
                Select Case True
                    Case .GetBoolValue(DocumentBuildingStructureKeys.直接基礎_構造方法_鉄筋コンクリート造), _
                        .GetBoolValue(DocumentBuildingStructureKeys.直接基礎_構造方法_その他), _
                        .GetBoolValue(DocumentBuildingStructureKeys.直接基礎_形式_布基礎), _
                        .GetBoolValue(DocumentBuildingStructureKeys.直接基礎_形式_べた基礎), _
                        .GetBoolValue(DocumentBuildingStructureKeys.直接基礎_形式_独立基礎), _
                        .GetBoolValue(DocumentBuildingStructureKeys.直接基礎_形式_その他), _
                        .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_構造方法_鉄筋コンクリート造), _
                        .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_構造方法_その他), _
                        .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_布基礎), _
                        .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_べた基礎), _
                        .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_独立基礎), _
                        .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_その他)
                        temp = "1"
                    Case Else
                        temp = "0"
                End Select

                XmlTools.AppendElement(parentNode, "kiso_sel", _
                    temp, True)

                ' temp is set to "1" beforehand because the matching Case has no body. Any pile
                ' type or construction-method flag leaves "1", and none of them gives "0".
                temp = "1"
                Select Case True
                    Case .GetBoolValue(DocumentBuildingStructureKeys.杭基礎_杭種_支持杭), _
                        .GetBoolValue(DocumentBuildingStructureKeys.杭基礎_杭種_摩擦杭), _
                        .GetBoolValue(DocumentBuildingStructureKeys.杭基礎_工法_場所打ち杭), _
                        .GetBoolValue(DocumentBuildingStructureKeys.杭基礎_工法_既製杭)
                    Case Else
                        temp = "0"
                End Select


                XmlTools.AppendElement(parentNode, "kuikiso", _
                    temp, True)

                '基礎部分

                temp = ""
                ' Foundation method and type come from the self-evaluation table, not from the
                ' structure flags, so _document is named in full; the bare dot would mean the
                ' structure object here.
                temp = _document.SelfEvaluationTableBuilding.GetValue(SelfEvaluationBuildingItemKeys.構造_基礎_直接基礎_構造方法)
                XmlTools.AppendElement(parentNode, "kouzou", _
                    temp, True)
                temp = _document.SelfEvaluationTableBuilding.GetValue(SelfEvaluationBuildingItemKeys.構造_基礎_直接基礎_形式)
                XmlTools.AppendElement(parentNode, "keishiki", _
                    temp, True)
                temp = ""
                ' If both flags are set, the support pile wins and kuisyu is "1". A friction pile
                ' alone gives "2", and neither gives empty text.
                Select Case True
                    Case .GetBoolValue(DocumentBuildingStructureKeys.杭基礎_杭種_支持杭)
                        temp = "1"
                    Case .GetBoolValue(DocumentBuildingStructureKeys.杭基礎_杭種_摩擦杭)
                        temp = "2"
                End Select
                XmlTools.AppendElement(parentNode, "kuisyu", _
                    temp, True)
                temp = ""
                ' Pile diameter and length are written only when the pile allowable-bearing flag
                ' is set; otherwise both elements are empty.
                If .GetBoolValue(DocumentBuildingStructureKeys.地盤基礎_杭の許容支持力) Then
                    temp = .PileDiameterValue
                End If
                XmlTools.AppendElement(parentNode, "kuikei", _
                    temp, True)
                temp = ""
                If .GetBoolValue(DocumentBuildingStructureKeys.地盤基礎_杭の許容支持力) Then
                    temp = .PileLengthValue
                End If
                XmlTools.AppendElement(parentNode, "kuicyou", _
                    temp, True)
            End With

        End Sub

        ' 自己評価表＞火災安全性
        Private Sub selfFire(ByVal groupNode As Xml.XmlElement)
            Dim temp As String = ""
            Dim targetNode As Xml.XmlElement
            ' Both fire-resistance grades go under a kasai element. Each is written only when its
            ' item, 火災2_5 or 火災2_6, is selected, and a zero grade is written as "0".
            targetNode = XmlTools.AppendElement(groupNode, "kasai")
            With _document.SelfEvaluationTableBuilding

                temp = ""

                If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_5).Selected Then
                    temp = CStr(.GetIntValue(SelfEvaluationBuildingItemKeys.火災_耐火等級_開口部))
                End If
                XmlTools.AppendElement(targetNode, "taika2-5", temp, True)
                temp = ""
                If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_6).Selected Then
                    temp = CStr(.GetIntValue(SelfEvaluationBuildingItemKeys.火災_耐火等級_開口部以外))
                End If
                XmlTools.AppendElement(targetNode, "taika2-6", temp, True)
            End With

        End Sub

        ' 自己評価表＞劣化対策
        Private Sub selfDeterioration(ByVal groupNode As Xml.XmlElement)

            Dim temp As String = ""
            Dim exceedUnitCount As Boolean = False
            Dim pathText As String = ""
            Dim targetNode As Xml.XmlElement
            ' This container holds a single grade, written only when above zero, so a grade of 0
            ' gives an empty rekka3-1.
            targetNode = XmlTools.AppendElement(groupNode, "rekka")


            With _document.SelfEvaluationTableBuilding
                temp = ""
                If .GetIntValue(SelfEvaluationBuildingItemKeys.劣化_劣化対策等級) > 0 Then
                    temp = CStr(.GetIntValue(SelfEvaluationBuildingItemKeys.劣化_劣化対策等級))
                End If
                XmlTools.AppendElement(targetNode, "rekka3-1", temp, True)
            End With

        End Sub

        ' 自己評価表＞維持及び更新
        Private Sub selfMentenance(ByVal groupNode As Xml.XmlElement)
            Dim temp As String = ""
            Dim exceedUnitCount As Boolean = False
            Dim pathText As String = ""
            Dim targetNode As Xml.XmlElement
            ' Under iji_koushin, exceedUnitCount is reused as a general flag holder. It first
            ' holds the renewal 該当なし flag and then each drain-pipe position flag.
            targetNode = XmlTools.AppendElement(groupNode, "iji_koushin")
            With _document.SelfEvaluationTableBuilding
                temp = ""
                ' The maintenance grade is written as stored, with no selection or zero check.
                temp = CStr(.GetIntValue(SelfEvaluationBuildingItemKeys.維持_維持管理対策等級))
                XmlTools.AppendElement(targetNode, "rank4-2", temp, True)
                exceedUnitCount = _document.BuildingRenewal.GetBoolValue( _
                      DocumentBuildingRenewalKeys.該当なし)
                ' RANK4_3_NASI is "1" when the renewal form is marked not applicable, and "0"
                ' otherwise.
                temp = CType(IIf(exceedUnitCount = True, "1", "0"), String)
                XmlTools.AppendElement(targetNode, "RANK4_3_NASI", temp, True)

                temp = ""
                ' The renewal grade is written only when not applicable is unset and the grade is
                ' above zero; every other case gives empty text.
                If exceedUnitCount = False Then
                    If .GetIntValue(SelfEvaluationBuildingItemKeys.更新_更新対策等級) > 0 Then
                        temp = CStr(.GetIntValue(SelfEvaluationBuildingItemKeys.更新_更新対策等級))
                    End If
                End If
                XmlTools.AppendElement(targetNode, "RANK4_3", temp, True)
                pathText = ""
                ' RANK4_3_ICHI is built one character per drain-pipe position, in this order:
                ' shared corridor, outer wall or open well, balcony, dwelling's private part,
                ' other. For example, balcony alone gives "00100".
                exceedUnitCount = _document.BuildingRenewal.GetBoolValue( _
                    DocumentBuildingRenewalKeys.共用排水立管位置_共用廊下に面する共用部分)
                pathText &= CType(IIf(exceedUnitCount = True, "1", "0"), String)

                exceedUnitCount = _document.BuildingRenewal.GetBoolValue( _
                    DocumentBuildingRenewalKeys.共用排水立管位置_外壁面吹き抜け等の住戸外周部)
                pathText &= CType(IIf(exceedUnitCount = True, "1", "0"), String)
                exceedUnitCount = _document.BuildingRenewal.GetBoolValue( _
                    DocumentBuildingRenewalKeys.共用排水立管位置_バルコニー)
                pathText &= CType(IIf(exceedUnitCount = True, "1", "0"), String)
                exceedUnitCount = _document.BuildingRenewal.GetBoolValue( _
                    DocumentBuildingRenewalKeys.共用排水立管位置_住戸専用部)
                pathText &= CType(IIf(exceedUnitCount = True, "1", "0"), String)
                exceedUnitCount = _document.BuildingRenewal.GetBoolValue( _
                    DocumentBuildingRenewalKeys.共用排水立管位置_その他)
                pathText &= CType(IIf(exceedUnitCount = True, "1", "0"), String)
                XmlTools.AppendElement(targetNode, "RANK4_3_ICHI", pathText)
            End With
        End Sub

        ' 自己評価表＞住戸火災安全性
        Private Sub selfUnitFire(ByVal room As DiagramRoom, ByVal st As SelfEvaluationTable, ByVal groupNode As Xml.XmlElement)
            Dim temp As String = ""
            Dim current As Boolean = False
            Dim pathText As String = ""

            ' drum holds the group that FindRoom returns for this room from each of the three
            ' forms in turn, and Nothing when none is found.
            Dim drum As Group

            ' 感知警報設備（自住戸）
            If room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_1).Selected Then
                ' The detector text for the dwelling itself is passed through unchanged, while the
                ' other-dwelling value below is replaced by "0" when it is not numeric.
                temp = st.GetValue(SelfEvaluationItemKeys.火災_感知警報_自住戸)
            Else
                temp = ""
            End If
            XmlTools.AppendElement(groupNode, "kanchi2-1", temp, True)

            ' 感知警報設備（他住戸）
            If room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_2).Selected Then
                temp = st.GetValue(SelfEvaluationItemKeys.火災_感知警報_他住戸)
                If IsNumeric(temp) = False Then
                    temp = "0"
                End If
            Else
                temp = ""
            End If
            XmlTools.AppendElement(groupNode, "RANK2_2", temp, True)

            ' 形式（該当なし用）
            If room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_3).Selected Then
                ' 平面図用紙にバインドする住戸と内装の部屋を見つける
                drum = _document.UnitFireSafetySmoke.FindRoom(room)
                If drum IsNot Nothing Then
                    drum.Document.UnitFireSafetySmoke.PrintingFlg = True
                    drum.Activate()
                    current = drum.Document.UnitFireSafetySmoke.GetBoolValue(DocumentUnitFireSafetySmokeKeys.該当なし)
                    ' RANK2_3SEL is "1" when the smoke form is marked not applicable, and "0"
                    ' otherwise.
                    XmlTools.AppendElement(groupNode, "RANK2_3SEL", IIf(current, "1", "0"))
                    drum.Document.UnitFireSafetySmoke.PrintingFlg = False
                    temp = ""
                    If Not current Then
                        ' FR_HAIEN takes the code of the first smoke-exhaust type that is checked,
                        ' in this order: open corridor 1, natural 2, mechanical general 3,
                        ' mechanical pressurised 4, other 5. It stays empty when not applicable is
                        ' set or no type is checked.
                        Select Case True
                            Case drum.Document.UnitFireSafetySmoke.GetBoolValue(DocumentUnitFireSafetySmokeKeys.排煙形式_開放型廊下)
                                temp = "1"
                            Case drum.Document.UnitFireSafetySmoke.GetBoolValue(DocumentUnitFireSafetySmokeKeys.排煙形式_自然排煙)
                                temp = "2"
                            Case drum.Document.UnitFireSafetySmoke.GetBoolValue(DocumentUnitFireSafetySmokeKeys.排煙形式_機械排煙_一般)
                                temp = "3"
                            Case drum.Document.UnitFireSafetySmoke.GetBoolValue(DocumentUnitFireSafetySmokeKeys.排煙形式_機械排煙_加圧式)
                                temp = "4"
                            Case drum.Document.UnitFireSafetySmoke.GetBoolValue(DocumentUnitFireSafetySmokeKeys.排煙形式_その他)
                                temp = "5"
                        End Select
                    End If

                    XmlTools.AppendElement(groupNode, "FR_HAIEN", temp, True)
                Else
                    ' When no group is bound, both elements are still appended empty, so the set
                    ' of elements written is the same on every path.
                    XmlTools.AppendElement(groupNode, "RANK2_3SEL", "", True)
                    XmlTools.AppendElement(groupNode, "FR_HAIEN", "", True)
                End If

                ' 一面しか窓等が設けられていない場合
                ' 平面図用紙にバインドする住戸と内装の部屋を見つける
                drum = _document.UnitFireSafetyShape.FindRoom(room)
                If drum IsNot Nothing Then
                    drum.Document.UnitFireSafetyShape.PrintingFlg = True
                    drum.Activate()
                    temp = ""
                    ' FR_HEIMEN is "1" for two-way evacuation along normal walking routes, "2" for
                    ' no other dwelling between the unit and the direct stair, and "3" for other,
                    ' taking the first flag checked.
                    Select Case True
                        Case drum.Document.UnitFireSafetyShape.GetBoolValue(DocumentUnitFireSafetyShapeKeys.平面形状_通常の歩行経路による2方向へ避難可)
                            temp = "1"
                        Case drum.Document.UnitFireSafetyShape.GetBoolValue(DocumentUnitFireSafetyShapeKeys.平面形状_直通階段との間に他住戸なし)
                            temp = "2"
                        Case drum.Document.UnitFireSafetyShape.GetBoolValue(DocumentUnitFireSafetyShapeKeys.平面形状_その他)
                            temp = "3"
                    End Select
                    XmlTools.AppendElement(groupNode, "FR_HEIMEN", temp, True)

                    ' 主として煙の流入を防止する目的の間仕切等の耐火等級
                    If drum.Document.UnitFireSafetyShape.GetBoolValue(DocumentUnitFireSafetyShapeKeys.該当なし) Then
                        temp = "0"
                    Else
                        temp = drum.Document.UnitFireSafetyShape.GetIntValue(DocumentUnitFireSafetyShapeKeys.耐火等級).ToString
                        temp = If(temp = "0", "", temp)
                    End If
                    XmlTools.AppendElement(groupNode, "RANK2_3", temp, True)
                    drum.Document.UnitFireSafetyShape.PrintingFlg = False
                Else
                    XmlTools.AppendElement(groupNode, "FR_HEIMEN", "", True)
                    XmlTools.AppendElement(groupNode, "RANK2_3", "", True)
                End If
            Else

                ' When item 火災2_3 is not selected, all four elements from both forms are written
                ' empty, matching the shape of the selected paths.
                XmlTools.AppendElement(groupNode, "RANK2_3SEL", "", True)
                XmlTools.AppendElement(groupNode, "FR_HAIEN", "", True)

                ' 一面しか窓等が設けられていない場合
                XmlTools.AppendElement(groupNode, "FR_HEIMEN", "", True)
                XmlTools.AppendElement(groupNode, "RANK2_3", "", True)
            End If

            ' 避難のために設ける器具
            Dim targetNode As Xml.XmlElement
            ' dasyutsu2-4 is always created. Each branch below fills it with the same four
            ' children: gaitou, baruko, hinan and other.
            targetNode = XmlTools.AppendElement(groupNode, "dasyutsu2-4")

            If room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_4).Selected Then
                ' 平面図用紙にバインドする住戸と内装の部屋を見つける
                drum = _document.UnitFireEscape.FindRoom(room)
                If drum IsNot Nothing Then
                    drum.Document.UnitFireEscape.PrintingFlg = True
                    drum.Activate()

                    ' 該当なし
                    current = drum.Document.UnitFireEscape.GetBoolValue(DocumentUnitFireEscapeKeys.該当なし)
                    XmlTools.AppendElement(targetNode, "gaitou", IIf(current, "1", "0"))

                    ' 避難器具_その他
                    Dim tmedosp2 As String

                    tmedosp2 = ""
                    temp = ""

                    ' The five "other" text fields are trimmed and joined with "、". A separator is
                    ' added only when both the text so far and the next part are non-empty, so
                    ' "A", "", "B", "", "" gives "A、B".
                    temp = drum.Document.UnitFireEscape.GetValue(DocumentUnitFireEscapeKeys.避難器具_その他_内容1)
                    temp = temp.Trim()
                    tmedosp2 = drum.Document.UnitFireEscape.GetValue(DocumentUnitFireEscapeKeys.避難器具_その他_内容2)
                    tmedosp2 = tmedosp2.Trim()
                    temp = temp & If(temp <> "" And tmedosp2 <> "", "、", "") & tmedosp2
                    tmedosp2 = drum.Document.UnitFireEscape.GetValue(DocumentUnitFireEscapeKeys.避難器具_その他_内容3)
                    tmedosp2 = tmedosp2.Trim()
                    temp = temp & If(temp <> "" And tmedosp2 <> "", "、", "") & tmedosp2
                    tmedosp2 = drum.Document.UnitFireEscape.GetValue(DocumentUnitFireEscapeKeys.避難器具_その他_内容4)
                    tmedosp2 = tmedosp2.Trim()
                    temp = temp & If(temp <> "" And tmedosp2 <> "", "、", "") & tmedosp2
                    tmedosp2 = drum.Document.UnitFireEscape.GetValue(DocumentUnitFireEscapeKeys.避難器具_その他_内容5)
                    tmedosp2 = tmedosp2.Trim()
                    temp = temp & If(temp <> "" And tmedosp2 <> "", "、", "") & tmedosp2

                    ' 避難器具_他1_形状　jioを１つにまとめる
                    pathText = ""
                    current = drum.Document.UnitFireEscape.GetBoolValue(DocumentUnitFireEscapeKeys.避難器具_滑り棒)
                    pathText &= CType(IIf(current = True, "1", "0"), String)
                    current = drum.Document.UnitFireEscape.GetBoolValue(DocumentUnitFireEscapeKeys.避難器具_滑り台)
                    pathText &= CType(IIf(current = True, "1", "0"), String)
                    current = drum.Document.UnitFireEscape.GetBoolValue(DocumentUnitFireEscapeKeys.避難器具_緩降機)
                    pathText &= CType(IIf(current = True, "1", "0"), String)

                    current = drum.Document.UnitFireEscape.GetBoolValue(DocumentUnitFireEscapeKeys.避難器具_避難用タラップ)
                    pathText &= CType(IIf(current = True, "1", "0"), String)
                    current = drum.Document.UnitFireEscape.GetBoolValue(DocumentUnitFireEscapeKeys.避難器具_避難ロープ)
                    pathText &= CType(IIf(current = True, "1", "0"), String)
                    current = drum.Document.UnitFireEscape.GetBoolValue(DocumentUnitFireEscapeKeys.避難器具_避難はしご)
                    pathText &= CType(IIf(current = True, "1", "0"), String)
                    current = drum.Document.UnitFireEscape.GetBoolValue(DocumentUnitFireEscapeKeys.避難器具_避難橋)
                    pathText &= CType(IIf(current = True, "1", "0"), String)
                    current = drum.Document.UnitFireEscape.GetBoolValue(DocumentUnitFireEscapeKeys.避難器具_救助袋)
                    pathText &= CType(IIf(current = True, "1", "0"), String)

                    ' True when any of the eight device flags is set, that is, when pathText is
                    ' not all zeros.
                    Dim hinan As Boolean = (pathText <> "00000000")

                    ' 避難器具_他1_形状　バルコニーを１つにまとめる
                    Dim balconyText As String = ""
                    current = drum.Document.UnitFireEscape.GetBoolValue(DocumentUnitFireEscapeKeys.避難器具_直通階段に通ずるバルコニー)
                    balconyText &= CType(IIf(current = True, "1", "0"), String)
                    current = drum.Document.UnitFireEscape.GetBoolValue(DocumentUnitFireEscapeKeys.避難器具_隣戸に通ずるバルコニー)
                    balconyText &= CType(IIf(current = True, "1", "0"), String)
                    balconyText &= CType(IIf(hinan = True, "1", "0"), String)
                    ' temp still holds the joined other text, so this tests whether any of the
                    ' five fields had content after trimming.
                    current = temp <> ""
                    balconyText &= CType(IIf(current = True, "1", "0"), String)


                    XmlTools.AppendElement(targetNode, "baruko", balconyText)
                    XmlTools.AppendElement(targetNode, "hinan", pathText)

                    XmlTools.AppendElement(targetNode, "other", temp, True)
                    drum.Document.UnitFireEscape.PrintingFlg = False
                Else
                    ' When no escape group is bound, or item 火災2_4 is not selected, the four
                    ' children are written empty.
                    XmlTools.AppendElement(targetNode, "gaitou", "", True)
                    XmlTools.AppendElement(targetNode, "baruko", "", True)
                    XmlTools.AppendElement(targetNode, "hinan", "", True)
                    XmlTools.AppendElement(targetNode, "other", "", True)
                End If
            Else
                XmlTools.AppendElement(targetNode, "gaitou", "", True)
                XmlTools.AppendElement(targetNode, "baruko", "", True)
                XmlTools.AppendElement(targetNode, "hinan", "", True)
                XmlTools.AppendElement(targetNode, "other", "", True)
            End If

            ' 躯体耐火等級
            If room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_7).Selected Then
                ' The structural fire-resistance grade comes from the room's own table st. A
                ' non-numeric value is written as "0", and an unselected item gives empty text.
                temp = st.GetValue(SelfEvaluationItemKeys.火災_耐火等級)
                XmlTools.AppendElement(groupNode, "RANK2_7", If(IsNumeric(temp), temp, "0"), True)
            Else
                XmlTools.AppendElement(groupNode, "RANK2_7", "", True)
            End If
        End Sub

    End Class

End Namespace
