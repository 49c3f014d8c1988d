' Writes one dwelling unit's crime-prevention (防犯) and sound (音) self-evaluation values into XML
' elements under a caller-supplied group node, as part of OutputXmlDocument. Each section follows
' the same steps. It looks up the group that holds the room in one of the _document collections,
' sets that collection's PrintingFlg to True, calls Activate on the group, reads values with
' GetBoolValue/GetIntValue, appends elements, and then sets PrintingFlg back to False. When the
' evaluation item is not selected, or the room belongs to no group, the same element names are
' still appended with empty values, so the output has a fixed set of elements either way.
Imports Belsara.Utilitys.INIFile
Imports Belsara.Utilitys.XmlTools
Imports Belsara.Utilitys.FileTools
Imports Belsara.Utilitys.Conversion
Imports Belsara.Utilitys.Numeral

Imports Belsara.FixedDataObjects
Imports Belsara.DataTypes
Imports Belsara.Utilitys

Namespace Belsara.DocumentObjects

    Partial Public Class OutputXmlDocument

#Region "就業制限"
        ''' <summary>
        ''' Builds a "bouhan" element holding five floor rows. Each row has chk, rank_i_me and
        ''' floor, plus sixteen opening flags: four openings (a, b1, b2, c) with four flags each.
        ''' Row values are read from integer keys of DocumentUnitSecurityKeys that shift by 100 per
        ''' row.
        ''' </summary>
        Private Sub selfUnitSecurity(ByVal room As ZALLALOR.DiagramRoom, ByVal st As SelfEvaluationTable, ByVal groupNode As Xml.XmlElement)

            ' A single scratch flag is reused for every opening read. Each read overwrites it
            ' before it is appended.
            Dim selected As Boolean

            ' Whether item 防犯10_1 is selected for this room. Together with the group lookup, this
            ' picks between the filled output and the all-blank output.
            Dim item As Boolean = room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.防犯10_1).Selected

            ' The "bouhan" node is created before the branch, so both the filled path and the
            ' blank path append to the same parent.
            Dim bouhanNode As Xml.XmlElement = AppendElement(groupNode, "bouhan")

            '最大層数
            Dim maxFloor As Integer = room.Floors.Count
            ' FindRoom yields Nothing when the room is in no UnitSecurity group. The If below then
            ' falls through to the blank rows.
            Dim currentGroup As Group = _document.UnitSecurity.FindRoom(room)

            If item AndAlso currentGroup IsNot Nothing Then
                ' PrintingFlg is raised before Activate and before any read, and is lowered only
                ' after the last row is written. Nothing in this method lowers it if a read throws
                ' in between.
                currentGroup.Document.UnitSecurity.PrintingFlg = True
                ' Activate runs after the flag is set and before any GetBoolValue on the group's
                ' document. Keep that order when adding reads.
                currentGroup.Activate()
                With currentGroup.Document.UnitSecurity
                    Dim floorArray As String()
                    '現在負荷表示している住戸が、その階のどの位置に存在するか
                    Dim roomPosition As String = ""
                    '表示すべき最大階分ループする
                    floorArray = New String(room.Floors.Count - 1) {}
                    ' Fills floorArray in reverse, so row 1 shows the last entry of room.Floors.
                    ' With three floors whose Text is "1F","2F","3F", floorArray becomes
                    ' {"3F","2F","1F"}.
                    Dim floorIndex As Integer = 0
                    ' Walks from the last floor index down to 0. floorArray therefore has exactly
                    ' room.Floors.Count entries.
                    For j As Integer = room.Floors.Count - 1 To 0 Step -1
                        floorArray(floorIndex) = room.Floors(j).Text

                        floorIndex += 1
                    Next


                    ' The form always has five rows. Row i is filled only when maxFloor > i - 1.
                    ' With three floors, rows 1 to 3 are filled and rows 4 and 5 get blanks. With
                    ' more than five floors, only floorArray(0..4) are printed, which are the last
                    ' five entries of room.Floors.
                    For i As Integer = 1 To 5

                        Dim strI As String = i.ToString

                        'i行目に該当する部屋が存在すれば、boolean値を取得
                        If maxFloor > i - 1 Then

                            ' endFlg holds the row's first key (100 + offset). It decides chk
                            ' ahead of the second key.
                            Dim endFlg As Boolean


                            ' Each row owns a block of 100 keys. Row 1 reads 100, 101, 110 to 143,
                            ' and row 3 reads 300, 301, 310 to 343. Within a block, +0 and +1
                            ' drive chk, and +10, +20, +30 and +40 start the four openings. The
                            ' integers are cast directly to DocumentUnitSecurityKeys, so the enum
                            ' numbering must follow this layout.
                            Dim offset As Integer = 100 * (i - 1)

                            '空室Ｂ１について
                            endFlg = .GetBoolValue(CType(100 + offset, DocumentUnitSecurityKeys))
                            ' The second key of the block is read even when endFlg is True. It
                            ' only matters when endFlg is False.
                            Dim unitSecurityB As Boolean = .GetBoolValue(CType(101 + offset, DocumentUnitSecurityKeys))
                            ' chk is three-valued. It is "1" when key +0 is set, "0" when only key
                            ' +1 is set, and empty when neither is set. If both are set, "1" wins
                            ' because endFlg is tested first.
                            If endFlg Then
                                AppendElement(bouhanNode, "chk_" & strI, "1")
                            ElseIf unitSecurityB Then
                                AppendElement(bouhanNode, "chk_" & strI, "0")
                            Else
                                AppendElement(bouhanNode, "chk_" & strI, "", True)
                            End If

                            ' The maisonette flag comes from the room, not the row, so every
                            ' filled row carries the same rank_i_me value.
                            AppendElement(bouhanNode, "rank_" & strI & "_me", If(room.IsMaisonetteUnit, "1", "0"))

                            ' floorArray(i - 1) is in range here because the enclosing test
                            ' guarantees i - 1 < maxFloor, which is the array length.
                            AppendElement(bouhanNode, "floor_" & strI, floorArray(i - 1), True)

                            '開口部Ａ
                            '全部
                            selected = .GetBoolValue(CType(110 + offset, DocumentUnitSecurityKeys))
                            ' For each opening, elements are written in the order all, amado,
                            ' other, nashi, but the keys read are +0, +3, +1, +2 of that opening.
                            ' Opening A uses 110 for all, 113 for amado, 111 for other and 112 for
                            ' nashi.
                            AppendElement(bouhanNode, "kaikou_all_a_" & strI, If(selected, "1", "0"))
                            '雨戸のみ
                            selected = .GetBoolValue(CType(113 + offset, DocumentUnitSecurityKeys))
                            AppendElement(bouhanNode, "kaikou_amado_a_" & strI, If(selected, "1", "0"))
                            '雨戸以外
                            selected = .GetBoolValue(CType(111 + offset, DocumentUnitSecurityKeys))
                            AppendElement(bouhanNode, "kaikou_other_a_" & strI, If(selected, "1", "0"))
                            '該当なし
                            selected = .GetBoolValue(CType(112 + offset, DocumentUnitSecurityKeys))
                            AppendElement(bouhanNode, "nashi_a_" & strI, If(selected, "1", "0"))

                            '開口部B１
                            '全部
                            selected = .GetBoolValue(CType(120 + offset, DocumentUnitSecurityKeys))
                            ' Opening B1 uses the same layout shifted to 120 to 123 (all 120,
                            ' amado 123, other 121, nashi 122).
                            AppendElement(bouhanNode, "kaikou_all_b1_" & strI, If(selected, "1", "0"))
                            '雨戸のみ
                            selected = .GetBoolValue(CType(123 + offset, DocumentUnitSecurityKeys))
                            AppendElement(bouhanNode, "kaikou_amado_b1_" & strI, If(selected, "1", "0"))
                            '雨戸以外
                            selected = .GetBoolValue(CType(121 + offset, DocumentUnitSecurityKeys))
                            AppendElement(bouhanNode, "kaikou_other_b1_" & strI, If(selected, "1", "0"))
                            '該当なし
                            selected = .GetBoolValue(CType(122 + offset, DocumentUnitSecurityKeys))
                            AppendElement(bouhanNode, "nashi_b1_" & strI, If(selected, "1", "0"))

                            '開口部B2
                            '全部
                            selected = .GetBoolValue(CType(130 + offset, DocumentUnitSecurityKeys))
                            ' Opening B2 uses 130 to 133 in the same order.
                            AppendElement(bouhanNode, "kaikou_all_b2_" & strI, If(selected, "1", "0"))
                            '雨戸のみ
                            selected = .GetBoolValue(CType(133 + offset, DocumentUnitSecurityKeys))
                            AppendElement(bouhanNode, "kaikou_amado_b2_" & strI, If(selected, "1", "0"))
                            '雨戸以外
                            selected = .GetBoolValue(CType(131 + offset, DocumentUnitSecurityKeys))
                            AppendElement(bouhanNode, "kaikou_other_b2_" & strI, If(selected, "1", "0"))
                            '該当なし
                            selected = .GetBoolValue(CType(132 + offset, DocumentUnitSecurityKeys))
                            AppendElement(bouhanNode, "nashi_b2_" & strI, If(selected, "1", "0"))

                            '開口部C
                            '全部
                            selected = .GetBoolValue(CType(140 + offset, DocumentUnitSecurityKeys))
                            ' Opening C uses 140 to 143 in the same order.
                            AppendElement(bouhanNode, "kaikou_all_c_" & strI, If(selected, "1", "0"))
                            '雨戸のみ
                            selected = .GetBoolValue(CType(143 + offset, DocumentUnitSecurityKeys))
                            AppendElement(bouhanNode, "kaikou_amado_c_" & strI, If(selected, "1", "0"))
                            '雨戸以外
                            selected = .GetBoolValue(CType(141 + offset, DocumentUnitSecurityKeys))
                            AppendElement(bouhanNode, "kaikou_other_c_" & strI, If(selected, "1", "0"))
                            '該当なし
                            selected = .GetBoolValue(CType(142 + offset, DocumentUnitSecurityKeys))
                            AppendElement(bouhanNode, "nashi_c_" & strI, If(selected, "1", "0"))

                        Else
                            ' A row past the last floor emits the same nineteen element names as a
                            ' filled row, all with empty values and the trailing True. The row
                            ' structure stays identical whatever the floor count.
                            AppendElement(bouhanNode, "chk_" & strI, "", True)
                            AppendElement(bouhanNode, "rank_" & strI & "_me", "", True)
                            AppendElement(bouhanNode, "floor_" & strI, "", True)

                            AppendElement(bouhanNode, "kaikou_all_a_" & strI, "", True)
                            AppendElement(bouhanNode, "kaikou_amado_a_" & strI, "", True)
                            AppendElement(bouhanNode, "kaikou_other_a_" & strI, "", True)
                            AppendElement(bouhanNode, "nashi_a_" & strI, "", True)

                            AppendElement(bouhanNode, "kaikou_all_b1_" & strI, "", True)
                            AppendElement(bouhanNode, "kaikou_amado_b1_" & strI, "", True)
                            AppendElement(bouhanNode, "kaikou_other_b1_" & strI, "", True)
                            AppendElement(bouhanNode, "nashi_b1_" & strI, "", True)

                            AppendElement(bouhanNode, "kaikou_all_b2_" & strI, "", True)
                            AppendElement(bouhanNode, "kaikou_amado_b2_" & strI, "", True)
                            AppendElement(bouhanNode, "kaikou_other_b2_" & strI, "", True)
                            AppendElement(bouhanNode, "nashi_b2_" & strI, "", True)

                            AppendElement(bouhanNode, "kaikou_all_c_" & strI, "", True)
                            AppendElement(bouhanNode, "kaikou_amado_c_" & strI, "", True)
                            AppendElement(bouhanNode, "kaikou_other_c_" & strI, "", True)
                            AppendElement(bouhanNode, "nashi_c_" & strI, "", True)

                        End If

                    Next


                End With
                ' Lowers the flag raised before Activate. This is reached only on the path that
                ' raised it.
                currentGroup.Document.UnitSecurity.PrintingFlg = False

            Else

                ' Item not selected or no group found: all five rows are written blank, 19
                ' elements per row, 95 elements in total. The names are the same as in the filled
                ' path.
                For i As Integer = 1 To 5

                    Dim strI As String = i.ToString

                    AppendElement(bouhanNode, "chk_" & strI, "", True)
                    AppendElement(bouhanNode, "rank_" & strI & "_me", "", True)
                    AppendElement(bouhanNode, "floor_" & strI, "", True)

                    AppendElement(bouhanNode, "kaikou_all_a_" & strI, "", True)
                    AppendElement(bouhanNode, "kaikou_amado_a_" & strI, "", True)
                    AppendElement(bouhanNode, "kaikou_other_a_" & strI, "", True)
                    AppendElement(bouhanNode, "nashi_a_" & strI, "", True)

                    AppendElement(bouhanNode, "kaikou_all_b1_" & strI, "", True)
                    AppendElement(bouhanNode, "kaikou_amado_b1_" & strI, "", True)
                    AppendElement(bouhanNode, "kaikou_other_b1_" & strI, "", True)
                    AppendElement(bouhanNode, "nashi_b1_" & strI, "", True)

                    AppendElement(bouhanNode, "kaikou_all_b2_" & strI, "", True)
                    AppendElement(bouhanNode, "kaikou_amado_b2_" & strI, "", True)
                    AppendElement(bouhanNode, "kaikou_other_b2_" & strI, "", True)
                    AppendElement(bouhanNode, "nashi_b2_" & strI, "", True)

                    AppendElement(bouhanNode, "kaikou_all_c_" & strI, "", True)
                    AppendElement(bouhanNode, "kaikou_amado_c_" & strI, "", True)
                    AppendElement(bouhanNode, "kaikou_other_c_" & strI, "", True)
                    AppendElement(bouhanNode, "nashi_c_" & strI, "", True)

                Next

            End If
        End Sub

#End Region

#Region "遮音"
        ''' <summary>
        ''' Builds an "oto" element from four independent sound sections: 8_1 (UnitSoundHeavyFloor),
        ''' 8_2 (UnitSoundLightFloor), 8_3 (UnitSoundWall) and 8_4 (UnitSoundOpening). Each section
        ''' does its own group lookup, flag handling and Activate, and writes either its values or
        ''' blanks.
        ''' </summary>
        Private Sub selfUnitSound(ByVal room As ZALLALOR.DiagramRoom, ByVal groupNode As Xml.XmlElement)
            ' Scratch flag reused for the type A and type B tests of the first two sections.
            Dim selected As Boolean


            ' All four selection states are read up front. Each one is paired later with its own
            ' group lookup, so one section can print while another is blank.
            Dim item8_1 As Boolean = room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.音8_1).Selected
            Dim item8_2 As Boolean = room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.音8_2).Selected
            Dim item8_3 As Boolean = room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.音8_3).Selected
            Dim item8_4 As Boolean = room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.音8_4).Selected

            ' Every section appends to this single node. The section order here fixes the element
            ' order in the output.
            Dim ousiNode As Xml.XmlElement = AppendElement(groupNode, "oto")

            '上階同種用途隣接（界床）に関する項目
            Dim currentGroup As Group = _document.UnitSoundHeavyFloor.FindRoom(room)
            ' Both the 8_1 selection and a UnitSoundHeavyFloor group are required. Otherwise the
            ' twelve RANK8_1 elements are written blank in the Else branch.
            If item8_1 AndAlso currentGroup IsNot Nothing Then

                Dim unitSoundHeavyFloor As DocumentUnitSoundHeavyFloor

                ' The flag stays raised while both the type A and type B blocks read from this
                ' document, and is cleared after the With block ends.
                currentGroup.Document.UnitSoundHeavyFloor.PrintingFlg = True
                currentGroup.Activate()

                unitSoundHeavyFloor = currentGroup.Document.UnitSoundHeavyFloor
                With unitSoundHeavyFloor

                    ' tmpRank is reused for all eight rank reads of this section. Each read
                    ' overwrites it before it is appended.
                    Dim tmpRank As Integer

                    'タイプAの記述欄に記述があるかどうか
                    selected = .GetBoolValue(DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級) _
                    OrElse .GetBoolValue(DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級換算スラブ厚)

                    ' Type A counts as present when either of the two criterion keys read just
                    ' above is True. The upper (US) and lower (DS) check elements are then both
                    ' "1", and four ranks follow.
                    If selected Then

                        AppendElement(ousiNode, "RANK8_1A_US", "1") 'chk

                        ' GetDataKey combines a block key with Offset_等級 to address that block's
                        ' 等級 value. The four blocks, read in order, are upper max, upper min,
                        ' lower max and lower min. Type A writes the stored integer as is.
                        tmpRank = .GetIntValue(.GetDataKey(DocumentUnitSoundHeavyFloorBlockKeys.上階_最高, DocumentUnitSoundHeavyFloorKeys.Offset_等級))
                        AppendElement(ousiNode, "RANK8_1A_UH", tmpRank, True)

                        tmpRank = .GetIntValue(.GetDataKey(DocumentUnitSoundHeavyFloorBlockKeys.上階_最低, DocumentUnitSoundHeavyFloorKeys.Offset_等級))
                        AppendElement(ousiNode, "RANK8_1A_UL", tmpRank, True)

                        AppendElement(ousiNode, "RANK8_1A_DS", "1") 'chk

                        tmpRank = .GetIntValue(.GetDataKey(DocumentUnitSoundHeavyFloorBlockKeys.下階_最高, DocumentUnitSoundHeavyFloorKeys.Offset_等級))
                        AppendElement(ousiNode, "RANK8_1A_DH", tmpRank, True)

                        tmpRank = .GetIntValue(.GetDataKey(DocumentUnitSoundHeavyFloorBlockKeys.下階_最低, DocumentUnitSoundHeavyFloorKeys.Offset_等級))
                        AppendElement(ousiNode, "RANK8_1A_DL", tmpRank, True)

                    Else

                        ' Section printed but type A unused: the check elements are "0" and the
                        ' ranks are empty. This differs from the outer Else, where the checks are
                        ' empty too. A consumer can therefore tell "not used" apart from "section
                        ' not printed".
                        AppendElement(ousiNode, "RANK8_1A_US", "0", True) 'chk
                        AppendElement(ousiNode, "RANK8_1A_UH", "", True)
                        AppendElement(ousiNode, "RANK8_1A_UL", "", True)
                        AppendElement(ousiNode, "RANK8_1A_DS", "0", True) 'chk
                        AppendElement(ousiNode, "RANK8_1A_DH", "", True)
                        AppendElement(ousiNode, "RANK8_1A_DL", "", True)
                    End If

                    'タイプBの記述欄に記述があるかどうか
                    selected = .GetBoolValue(DocumentUnitSoundHeavyFloorKeys.基準_相当スラブ厚)

                    ' Type B is driven by one key, 基準_相当スラブ厚. Unlike type A, its stored values are
                    ' translated into ranks by the Select Case blocks below.
                    If selected Then

                        Dim isNoData As Boolean

                        '上階該当なし
                        isNoData = .GetBoolValue(DocumentUnitSoundHeavyFloorKeys.上階_該当なし)

                        AppendElement(ousiNode, "RANK8_1B_US", "1") 'chk

                        tmpRank = .GetIntValue(.GetDataKey(DocumentUnitSoundHeavyFloorBlockKeys.上階_最高, DocumentUnitSoundHeavyFloorKeys.Offset_等級))
                        ' The translation is 27 to 5, 20 to 4, 15 to 3 and 11 to 2. Any other
                        ' value gives 0 if 該当なし is set and 1 if it is not. For example, a stored
                        ' 15 gives 3, and a stored 13 gives 1 (or 0 with 該当なし). A stored 27 still
                        ' gives 5 even when 該当なし is set, because the flag is consulted only in
                        ' Case Else.
                        Select Case tmpRank
                            Case 27 : tmpRank = 5
                            Case 20 : tmpRank = 4
                            Case 15 : tmpRank = 3
                            Case 11 : tmpRank = 2
                            Case Else : tmpRank = If(isNoData, 0, 1)
                        End Select
                        AppendElement(ousiNode, "RANK8_1B_UH", tmpRank, True)

                        tmpRank = .GetIntValue(.GetDataKey(DocumentUnitSoundHeavyFloorBlockKeys.上階_最低, DocumentUnitSoundHeavyFloorKeys.Offset_等級))
                        Select Case tmpRank
                            Case 27 : tmpRank = 5
                            Case 20 : tmpRank = 4
                            Case 15 : tmpRank = 3
                            Case 11 : tmpRank = 2
                            Case Else : tmpRank = If(isNoData, 0, 1)
                        End Select
                        AppendElement(ousiNode, "RANK8_1B_UL", tmpRank, True)

                        '下階該当なし
                        isNoData = .GetBoolValue(DocumentUnitSoundHeavyFloorKeys.下階_該当なし)

                        AppendElement(ousiNode, "RANK8_1B_DS", "1") 'chk

                        tmpRank = .GetIntValue(.GetDataKey(DocumentUnitSoundHeavyFloorBlockKeys.下階_最高, DocumentUnitSoundHeavyFloorKeys.Offset_等級))
                        ' Same translation table as the upper pair, now applied to the lower max
                        ' block.
                        Select Case tmpRank
                            Case 27 : tmpRank = 5
                            Case 20 : tmpRank = 4
                            Case 15 : tmpRank = 3
                            Case 11 : tmpRank = 2
                            Case Else : tmpRank = If(isNoData, 0, 1)
                        End Select
                        AppendElement(ousiNode, "RANK8_1B_DH", tmpRank, True)

                        tmpRank = .GetIntValue(.GetDataKey(DocumentUnitSoundHeavyFloorBlockKeys.下階_最低, DocumentUnitSoundHeavyFloorKeys.Offset_等級))
                        Select Case tmpRank
                            Case 27 : tmpRank = 5
                            Case 20 : tmpRank = 4
                            Case 15 : tmpRank = 3
                            Case 11 : tmpRank = 2
                            Case Else : tmpRank = If(isNoData, 0, 1)
                        End Select
                        AppendElement(ousiNode, "RANK8_1B_DL", tmpRank, True)

                    Else

                        ' Type B unused: the checks are "0" and the ranks are empty, mirroring the
                        ' type A Else branch.
                        AppendElement(ousiNode, "RANK8_1B_US", "0", True) 'chk
                        AppendElement(ousiNode, "RANK8_1B_UH", "", True)
                        AppendElement(ousiNode, "RANK8_1B_UL", "", True)
                        AppendElement(ousiNode, "RANK8_1B_DS", "0", True) 'chk
                        AppendElement(ousiNode, "RANK8_1B_DH", "", True)
                        AppendElement(ousiNode, "RANK8_1B_DL", "", True)
                    End If
                End With
                ' Clears the flag raised for UnitSoundHeavyFloor before the next section touches a
                ' different document.
                currentGroup.Document.UnitSoundHeavyFloor.PrintingFlg = False

            Else

                ' Section not printed: all twelve RANK8_1 elements, including the check elements,
                ' are empty rather than "0".
                AppendElement(ousiNode, "RANK8_1A_US", "", True) 'chk
                AppendElement(ousiNode, "RANK8_1A_UH", "", True)
                AppendElement(ousiNode, "RANK8_1A_UL", "", True)
                AppendElement(ousiNode, "RANK8_1A_DS", "", True) 'chk
                AppendElement(ousiNode, "RANK8_1A_DH", "", True)
                AppendElement(ousiNode, "RANK8_1A_DL", "", True)

                AppendElement(ousiNode, "RANK8_1B_US", "", True) 'chk
                AppendElement(ousiNode, "RANK8_1B_UH", "", True)
                AppendElement(ousiNode, "RANK8_1B_UL", "", True)
                AppendElement(ousiNode, "RANK8_1B_DS", "", True) 'chk
                AppendElement(ousiNode, "RANK8_1B_DH", "", True)
                AppendElement(ousiNode, "RANK8_1B_DL", "", True)

            End If

            '上階同種用途隣接（軽量床の重量床に対する衝撃音）に関する項目
            currentGroup = _document.UnitSoundLightFloor.FindRoom(room)
            ' currentGroup is reused but looked up again in a different collection. A room can
            ' have a group here and none in the heavy-floor collection, or the reverse.
            If item8_2 AndAlso currentGroup IsNot Nothing Then

                Dim unitSoundLightFloor As DocumentUnitSoundLightFloor

                ' Same raise, Activate, read and lower sequence as 8_1, applied to
                ' UnitSoundLightFloor.
                currentGroup.Document.UnitSoundLightFloor.PrintingFlg = True
                currentGroup.Activate()

                unitSoundLightFloor = currentGroup.Document.UnitSoundLightFloor
                With unitSoundLightFloor

                    Dim tmpRank As Integer

                    'タイプAの記述欄に記述があるかどうか
                    selected = .GetBoolValue(DocumentUnitSoundLightFloorKeys.基準_衝撃音対策等級)

                    ' Type A here depends on a single key, 基準_衝撃音対策等級, not the two keys tested in
                    ' 8_1. Ranks are again written untranslated from the same four blocks.
                    If selected Then

                        AppendElement(ousiNode, "RANK8_2A_US", "1") 'chk

                        tmpRank = .GetIntValue(.GetDataKey(DocumentUnitSoundLightFloorBlockKeys.上階_最高, DocumentUnitSoundLightFloorKeys.Offset_等級))
                        AppendElement(ousiNode, "RANK8_2A_UH", tmpRank, True)

                        tmpRank = .GetIntValue(.GetDataKey(DocumentUnitSoundLightFloorBlockKeys.上階_最低, DocumentUnitSoundLightFloorKeys.Offset_等級))
                        AppendElement(ousiNode, "RANK8_2A_UL", tmpRank, True)

                        AppendElement(ousiNode, "RANK8_2A_DS", "1") 'chk

                        tmpRank = .GetIntValue(.GetDataKey(DocumentUnitSoundLightFloorBlockKeys.下階_最高, DocumentUnitSoundLightFloorKeys.Offset_等級))
                        AppendElement(ousiNode, "RANK8_2A_DH", tmpRank, True)

                        tmpRank = .GetIntValue(.GetDataKey(DocumentUnitSoundLightFloorBlockKeys.下階_最低, DocumentUnitSoundLightFloorKeys.Offset_等級))
                        AppendElement(ousiNode, "RANK8_2A_DL", tmpRank, True)

                    Else

                        ' Section printed, type A unused: the checks are "0" and the ranks are
                        ' blank.
                        AppendElement(ousiNode, "RANK8_2A_US", "0", True) 'chk
                        AppendElement(ousiNode, "RANK8_2A_UH", "", True)
                        AppendElement(ousiNode, "RANK8_2A_UL", "", True)
                        AppendElement(ousiNode, "RANK8_2A_DS", "0", True) 'chk
                        AppendElement(ousiNode, "RANK8_2A_DH", "", True)
                        AppendElement(ousiNode, "RANK8_2A_DL", "", True)

                    End If

                    'タイプBの記述欄に記述があるかどうか
                    selected = .GetBoolValue(DocumentUnitSoundLightFloorKeys.基準_衝撃音レベル低減量)

                    ' Type B depends on 基準_衝撃音レベル低減量. Its values are translated with a table that
                    ' differs from 8_1's.
                    If selected Then

                        Dim isNoData As Boolean

                        '上階該当なし
                        isNoData = .GetBoolValue(DocumentUnitSoundLightFloorKeys.上階_該当なし)

                        AppendElement(ousiNode, "RANK8_2B_US", "1") 'chk

                        tmpRank = .GetIntValue(.GetDataKey(DocumentUnitSoundLightFloorBlockKeys.上階_最高, DocumentUnitSoundLightFloorKeys.Offset_等級))
                        ' The translation is 30 to 5, 25 to 4, 20 to 3 and 15 to 2. Anything else
                        ' gives 0 with 該当なし and 1 without. For example, a stored 25 gives 4, and a
                        ' stored 10 without 該当なし gives 1.
                        Select Case tmpRank
                            Case 30 : tmpRank = 5
                            Case 25 : tmpRank = 4
                            Case 20 : tmpRank = 3
                            Case 15 : tmpRank = 2
                            Case Else : tmpRank = If(isNoData, 0, 1)
                        End Select
                        AppendElement(ousiNode, "RANK8_2B_UH", tmpRank, True)

                        tmpRank = .GetIntValue(.GetDataKey(DocumentUnitSoundLightFloorBlockKeys.上階_最低, DocumentUnitSoundLightFloorKeys.Offset_等級))
                        Select Case tmpRank
                            Case 30 : tmpRank = 5
                            Case 25 : tmpRank = 4
                            Case 20 : tmpRank = 3
                            Case 15 : tmpRank = 2
                            Case Else : tmpRank = If(isNoData, 0, 1)
                        End Select
                        AppendElement(ousiNode, "RANK8_2B_UL", tmpRank, True)

                        '下階該当なし
                        isNoData = .GetBoolValue(DocumentUnitSoundLightFloorKeys.下階_該当なし)

                        AppendElement(ousiNode, "RANK8_2B_DS", "1") 'chk

                        tmpRank = .GetIntValue(.GetDataKey(DocumentUnitSoundLightFloorBlockKeys.下階_最高, DocumentUnitSoundLightFloorKeys.Offset_等級))
                        Select Case tmpRank
                            Case 30 : tmpRank = 5
                            Case 25 : tmpRank = 4
                            Case 20 : tmpRank = 3
                            Case 15 : tmpRank = 2
                            Case Else : tmpRank = If(isNoData, 0, 1)
                        End Select
                        AppendElement(ousiNode, "RANK8_2B_DH", tmpRank, True)

                        tmpRank = .GetIntValue(.GetDataKey(DocumentUnitSoundLightFloorBlockKeys.下階_最低, DocumentUnitSoundLightFloorKeys.Offset_等級))
                        Select Case tmpRank
                            Case 30 : tmpRank = 5
                            Case 25 : tmpRank = 4
                            Case 20 : tmpRank = 3
                            Case 15 : tmpRank = 2
                            Case Else : tmpRank = If(isNoData, 0, 1)
                        End Select
                        AppendElement(ousiNode, "RANK8_2B_DL", tmpRank, True)

                    Else

                        ' Type B unused: the checks are "0" and the ranks are blank.
                        AppendElement(ousiNode, "RANK8_2B_US", "0", True) 'chk
                        AppendElement(ousiNode, "RANK8_2B_UH", "", True)
                        AppendElement(ousiNode, "RANK8_2B_UL", "", True)
                        AppendElement(ousiNode, "RANK8_2B_DS", "0", True) 'chk
                        AppendElement(ousiNode, "RANK8_2B_DH", "", True)
                        AppendElement(ousiNode, "RANK8_2B_DL", "", True)

                    End If
                End With
                ' Clears the UnitSoundLightFloor flag before moving to the wall section.
                currentGroup.Document.UnitSoundLightFloor.PrintingFlg = False

            Else

                ' Section not printed: all twelve RANK8_2 elements are empty, including the
                ' checks.
                AppendElement(ousiNode, "RANK8_2A_US", "", True) 'chk
                AppendElement(ousiNode, "RANK8_2A_UH", "", True)
                AppendElement(ousiNode, "RANK8_2A_UL", "", True)
                AppendElement(ousiNode, "RANK8_2A_DS", "", True) 'chk
                AppendElement(ousiNode, "RANK8_2A_DH", "", True)
                AppendElement(ousiNode, "RANK8_2A_DL", "", True)

                AppendElement(ousiNode, "RANK8_2B_US", "", True) 'chk
                AppendElement(ousiNode, "RANK8_2B_UH", "", True)
                AppendElement(ousiNode, "RANK8_2B_UL", "", True)
                AppendElement(ousiNode, "RANK8_2B_DS", "", True) 'chk
                AppendElement(ousiNode, "RANK8_2B_DH", "", True)
                AppendElement(ousiNode, "RANK8_2B_DL", "", True)

            End If

            '隣接住戸と共用廊下階段室を共用する場合に関する項目
            currentGroup = _document.UnitSoundWall.FindRoom(room)
            ' The 8_3 wall section produces a single RANK8_3 element.
            If item8_3 AndAlso currentGroup IsNot Nothing Then

                Dim unitSoundWall As DocumentUnitSoundWall

                currentGroup.Document.UnitSoundWall.PrintingFlg = True
                currentGroup.Activate()

                unitSoundWall = currentGroup.Document.UnitSoundWall
                With unitSoundWall
                    ' When 界壁_該当なし is set, RANK8_3 is "0" and the stored 等級 is not read. Otherwise
                    ' the stored integer is written as text, so a stored 3 becomes "3".
                    Dim isNoData As Boolean = .GetBoolValue(DocumentUnitSoundWallKeys.界壁_該当なし)
                    If isNoData Then
                        AppendElement(ousiNode, "RANK8_3", "0")
                    Else
                        Dim tmpRank As Integer = .GetIntValue(DocumentUnitSoundWallKeys.界壁_等級)
                        AppendElement(ousiNode, "RANK8_3", tmpRank.ToString, True)
                    End If
                End With
                ' Clears the UnitSoundWall flag raised above.
                currentGroup.Document.UnitSoundWall.PrintingFlg = False

            Else

                ' Section not printed: RANK8_3 is empty, which differs from the "0" written for
                ' 該当なし.
                AppendElement(ousiNode, "RANK8_3", "", True)

            End If

            '道路交通騒音による屋内騒音に関する項目
            currentGroup = _document.UnitSoundOpening.FindRoom(room)
            ' The 8_4 section writes one element per orientation, in the order north, east, south
            ' and west, with suffixes _n, _e, _s and _w. Each orientation follows the 8_3 rule:
            ' "0" when its 該当なし key is set, otherwise its stored 等級 as text.
            If item8_4 AndAlso currentGroup IsNot Nothing Then

                Dim unitSoundOpening As DocumentUnitSoundOpening

                currentGroup.Document.UnitSoundOpening.PrintingFlg = True
                currentGroup.Activate()

                unitSoundOpening = currentGroup.Document.UnitSoundOpening
                With unitSoundOpening

                    ' tmpRank is shared by the four orientations and is only read in the branch
                    ' that assigns it first.
                    Dim tmpRank As Integer
                    '北
                    Dim isNoData As Boolean = .GetBoolValue(DocumentUnitSoundOpeningKeys.開口部_北_該当なし)
                    ' For north, a set 該当なし flag short-circuits to "0" without reading 開口部_北_等級.
                    If isNoData Then
                        AppendElement(ousiNode, "toukason8-4_n", "0")
                    Else
                        tmpRank = .GetIntValue(DocumentUnitSoundOpeningKeys.開口部_北_等級)
                        AppendElement(ousiNode, "toukason8-4_n", tmpRank.ToString, True)
                    End If

                    '東
                    isNoData = .GetBoolValue(DocumentUnitSoundOpeningKeys.開口部_東_該当なし)
                    ' East uses the same rule with its own 該当なし and 等級 keys.
                    If isNoData Then
                        AppendElement(ousiNode, "toukason8-4_e", "0")
                    Else
                        tmpRank = .GetIntValue(DocumentUnitSoundOpeningKeys.開口部_東_等級)
                        AppendElement(ousiNode, "toukason8-4_e", tmpRank.ToString, True)
                    End If

                    '南
                    isNoData = .GetBoolValue(DocumentUnitSoundOpeningKeys.開口部_南_該当なし)
                    ' South uses the same rule.
                    If isNoData Then
                        AppendElement(ousiNode, "toukason8-4_s", "0")
                    Else
                        tmpRank = .GetIntValue(DocumentUnitSoundOpeningKeys.開口部_南_等級)
                        AppendElement(ousiNode, "toukason8-4_s", tmpRank.ToString, True)
                    End If

                    '西
                    isNoData = .GetBoolValue(DocumentUnitSoundOpeningKeys.開口部_西_該当なし)
                    ' West uses the same rule, and it is the last element of this section.
                    If isNoData Then
                        AppendElement(ousiNode, "toukason8-4_w", "0")
                    Else
                        tmpRank = .GetIntValue(DocumentUnitSoundOpeningKeys.開口部_西_等級)
                        AppendElement(ousiNode, "toukason8-4_w", tmpRank.ToString, True)
                    End If

                End With
                ' Clears the UnitSoundOpening flag. This is the last flag this method raises.
                currentGroup.Document.UnitSoundOpening.PrintingFlg = False

            Else

                ' Section not printed: all four orientation elements are empty, never "0".
                AppendElement(ousiNode, "toukason8-4_n", "", True)
                AppendElement(ousiNode, "toukason8-4_e", "", True)
                AppendElement(ousiNode, "toukason8-4_s", "", True)
                AppendElement(ousiNode, "toukason8-4_w", "", True)

            End If
        End Sub
#End Region

    End Class

End Namespace
