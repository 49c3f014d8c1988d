' Builds the per-dwelling-unit part of the output XML: for each valid room in the diagram's
' ordered room list, a jyuko_jyouhou element is appended under the caller's application node. Each
' element is filled from the room, the document's outlines and summary, and the list of modified
' rooms. The class-level _kensetsuFlag picks one of two layouts: one carries delivery-number
' fields, the other carries floor, area, access-route and boundary wall/floor fields. In the
' change modes only rooms matched by text to a modified room are written, and changeFlag adds
' extra fields to every unit.
Imports System.Xml

Imports Belsara.Utilitys
Imports Belsara.FixedDataObjects


Namespace Belsara.DocumentObjects


Partial Public Class OutputXmlDocument

#Region "整理書データ"

    ''' <summary>
    ''' 変更時TypeChange用
    ''' </summary>
    Private Sub unitInformation(ByVal sinseiNode As XmlElement, Optional ByVal changeFlag As Boolean = False)

        ' Despite its name, the second branch reuses this as a scratch holder for each UnitInfos
        ' flag in turn.
        Dim hasLongTermOutput As Boolean = False
        ' Two-character code for the boundary floors above and below, rebuilt for each room in the
        ' second branch.
        Dim soufu As String = ""
        ' Declared outside the loops, so it is only refreshed when a modified room matches; in
        ' modes without filtering it stays "" for every unit.
        Dim deliveryNo As String = ""
        ' The second branch never reassigns this, so its changeFlag output uses this
        ' change-outline date for every unit; the first branch overwrites it per room.
        Dim deliveryDate As String = _document.ApplicationChangeOutline.GetValue(DocumentApplicationChangeOutlineKeys.交付年月日)

        Dim jyuko_jyouhouNode As XmlElement = Nothing
        ' Counts only the units actually written, so ids are consecutive from 1. For example, if
        ' rooms 101, 102 and 103 are valid and 102 is filtered out, the ids are 1 and 2.
        Dim cnt As Integer = 0

        If _kensetsuFlag Then
            ' The ToOrderItems order decides the id numbering and which unit is first, and only
            ' the first unit receives koufu_no in this branch.
            For Each room As ZALLALOR.DiagramRoom In _document.DiagramRoot.Rooms.ToOrderItems
                If room.IsValidUnit Then
                    Dim m As Boolean = True
                    ' m starts True, so in every mode except 変更建設 all valid units are written; in
                    ' 変更建設 a unit is written only if a modified room's current room has the same
                    ' Text.
                    If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
                        m = False
                        For Each changedRoom As ModifyRoom In _document.ModifyRooms
                            ' CurrentRoom can be Nothing and is skipped. The first match wins, and
                            ' its DeliveryNumber is kept in deliveryNo.
                            If changedRoom.CurrentRoom IsNot Nothing AndAlso room.Text = changedRoom.CurrentRoom.Text Then
                                deliveryNo = changedRoom.DeliveryNumber
                                m = True
                                Exit For
                            End If
                        Next
                    End If

                    If m Then

                        cnt += 1
                        ' Each unit gets its own element under sinseiNode, with the running count
                        ' as its id attribute.
                        jyuko_jyouhouNode = XmlTools.AppendElement(sinseiNode, "jyuko_jyouhou")
                        XmlTools.AppendAttribute(jyuko_jyouhouNode, "id", cnt)


                        XmlTools.AppendElement(jyuko_jyouhouNode, "jk_type", room.DerivedPlanTypeName, True)   ' 住戸タイプ
                        XmlTools.AppendElement(jyuko_jyouhouNode, "jk_no", room.Text, True)                    ' 住戸番号
                        '交付番号年月日
                        deliveryDate = ""
                        ' exist is looked up in _root.ActiveDocument.ModifyRooms, not in
                        ' _document.ModifyRooms as the filter above does, and it drives koufu_flg.
                        Dim exist As Boolean = False
                        For Each changedRoom As ModifyRoom In _root.ActiveDocument.ModifyRooms
                            If changedRoom.CurrentRoom IsNot Nothing AndAlso changedRoom.CurrentRoom.Text = room.Text Then
                                exist = True
                                deliveryNo = changedRoom.DeliveryNumber
                                deliveryDate = _document.ApplicationConstructionOutline.GetValue(DocumentApplicationConstructionOutlineKeys.交付番号年月日)
                                Exit For
                            End If
                        Next

                        ' This assignment runs unconditionally after the search, so koufu_date is
                        ' the construction outline's 交付番号年月日 for every unit, matched or not.
                        deliveryDate = _document.ApplicationConstructionOutline.GetValue(DocumentApplicationConstructionOutlineKeys.交付番号年月日)
                        ' "1" when the unit was found among the modified rooms, otherwise "0".
                        XmlTools.AppendElement(jyuko_jyouhouNode, "koufu_flg", If(exist, "1", "0"), True) ' 交付フラグ
                        ' Only the first written unit gets a number, formed by joining the
                        ' outline's 交付番号上, 交付番号区分 and 交付番号下開始 values in that order with no
                        ' separator. Every later unit gets an empty koufu_no.
                        If cnt = 1 Then
                            Dim no As String = _document.ApplicationConstructionOutline.GetValue(DocumentApplicationConstructionOutlineKeys.交付番号上) & _document.ApplicationConstructionOutline.GetValue(DocumentApplicationConstructionOutlineKeys.交付番号区分) & _document.ApplicationConstructionOutline.GetValue(DocumentApplicationConstructionOutlineKeys.交付番号下開始)
                            XmlTools.AppendElement(jyuko_jyouhouNode, "koufu_no", no, True)                             ' 交付番号
                        Else
                            XmlTools.AppendElement(jyuko_jyouhouNode, "koufu_no", "", True)                             ' 交付番号
                        End If
                        XmlTools.AppendElement(jyuko_jyouhouNode, "koufu_date", deliveryDate, True)         ' 交付年月日
                        XmlTools.AppendElement(jyuko_jyouhouNode, "koufu_comp", "1", True)                  ' 交付True
                        XmlTools.AppendElement(jyuko_jyouhouNode, "koufu_kikan", "", True)                    ' 交付機関
                        XmlTools.AppendElement(jyuko_jyouhouNode, "koufu_name", "", True)                     ' 認証社員名
                        XmlTools.AppendElement(jyuko_jyouhouNode, "hyouka_adr", "", True)



                        ' With changeFlag set, the old-delivery fields and three remark fields are
                        ' appended as fixed values, after hyouka_adr.
                        If changeFlag Then
                            XmlTools.AppendElement(jyuko_jyouhouNode, "k_koufuno", "", True)             ' 旧交付番号
                            XmlTools.AppendElement(jyuko_jyouhouNode, "k_koufu_date", "", True)         ' 旧交付年月日
                            XmlTools.AppendElement(jyuko_jyouhouNode, "k_koufu_comp", "1", True)                  ' 旧交付True
                            XmlTools.AppendElement(jyuko_jyouhouNode, "k_koufu_kikan", "", True)                    ' 旧交付機関
                            XmlTools.AppendElement(jyuko_jyouhouNode, "k_koufu_name", "", True)                     ' 旧認証社員名

                            XmlTools.AppendElement(jyuko_jyouhouNode, "bikou1", "", True)                     ' 備考１
                            XmlTools.AppendElement(jyuko_jyouhouNode, "bikou2", "", True)                     ' 備考２
                            XmlTools.AppendElement(jyuko_jyouhouNode, "bikou3", "", True)                     ' 備考３
                        End If

                        ' flg ends True only when the summary holds key 1620 with a true
                        ' 長期使用構造等であることの確認の要否 value and the room has 長期要否 selected. OrElse
                        ' short-circuits, so GetBoolValue is not reached when the key is absent.
                        Dim flg As Boolean = True
                        If Not (_document.ApplicationSummary.DataDictionary.ContainsKey(1620)) OrElse
                            Not (_document.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否)) Then
                            flg = False
                        End If

                        ' The Contains check guards the indexer, so a room without a 長期要否 entry
                        ' counts as not selected instead of being looked up.
                        If Not (room.EvaluationItemSelectedStates.Contains(EvaluationItemTypeKeys.長期要否)) OrElse
                           Not (room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.長期要否).Selected) Then
                            flg = False
                        End If

                        ' The long-term block is written only when the project mode is neither 建設
                        ' nor 変更建設; in those two modes no longterm elements appear at all.
                        If _document.Properties.ProjectFileMode <> ProjectFileModeKeys.建設 AndAlso
                           _document.Properties.ProjectFileMode <> ProjectFileModeKeys.変更建設 Then
                            If flg Then

                                XmlTools.AppendElement(jyuko_jyouhouNode, "longterm_men", room.LongTermArea, True)

                                ' A room with two or more drawing items is treated as multi-level.
                                ' It gets exactly three floor/area pairs (A, B, C), whatever the
                                ' actual item count.
                                If room.DrawingItems.Count >= 2 Then
                                    Dim longterm_mezonetNode As XmlElement = Nothing
                                    longterm_mezonetNode = XmlTools.AppendElement(jyuko_jyouhouNode, "longterm_mezonet")
                                    XmlTools.AppendElement(longterm_mezonetNode, "mez_kai1", room.MaisonetteFloors(ZALLALOR.DiagramRoom.MaisonetteTypes.A), True) ' 階
                                    XmlTools.AppendElement(longterm_mezonetNode, "mez_men1", room.MaisonetteAreas(ZALLALOR.DiagramRoom.MaisonetteTypes.A), True) ' 面積
                                    XmlTools.AppendElement(longterm_mezonetNode, "mez_kai2", room.MaisonetteFloors(ZALLALOR.DiagramRoom.MaisonetteTypes.B), True) '階
                                    XmlTools.AppendElement(longterm_mezonetNode, "mez_men2", room.MaisonetteAreas(ZALLALOR.DiagramRoom.MaisonetteTypes.B), True) ' 面積
                                    XmlTools.AppendElement(longterm_mezonetNode, "mez_kai3", room.MaisonetteFloors(ZALLALOR.DiagramRoom.MaisonetteTypes.C), True) ' 階
                                    XmlTools.AppendElement(longterm_mezonetNode, "mez_men3", room.MaisonetteAreas(ZALLALOR.DiagramRoom.MaisonetteTypes.C), True) ' 面積
                                End If


                            Else

                                ' When flg is False the same elements are still written with empty
                                ' values, so the element layout depends only on the mode and the
                                ' drawing-item count, not on flg.
                                XmlTools.AppendElement(jyuko_jyouhouNode, "longterm_men", "", True)

                                If room.DrawingItems.Count >= 2 Then
                                    Dim longterm_mezonetNode As XmlElement = Nothing
                                    longterm_mezonetNode = XmlTools.AppendElement(jyuko_jyouhouNode, "longterm_mezonet")
                                    XmlTools.AppendElement(longterm_mezonetNode, "mez_kai1", "", True) ' 階
                                    XmlTools.AppendElement(longterm_mezonetNode, "mez_men1", "", True) ' 面積
                                    XmlTools.AppendElement(longterm_mezonetNode, "mez_kai2", "", True) ' 階
                                    XmlTools.AppendElement(longterm_mezonetNode, "mez_men2", "", True) ' 面積
                                    XmlTools.AppendElement(longterm_mezonetNode, "mez_kai3", "", True) '階
                                    XmlTools.AppendElement(longterm_mezonetNode, "mez_men3", "", True) ' 面積
                                End If

                            End If
                        End If
                    End If
                End If
            Next
        Else

            ' This branch follows the same filter pattern, keyed on mode 変更 instead of 変更建設, and
            ' it shares cnt's numbering rule.
            For Each room As ZALLALOR.DiagramRoom In _document.DiagramRoot.Rooms.ToOrderItems            'コレも整列のため
                If room.IsValidUnit Then
                    Dim m As Boolean = True
                    ' Every unit written in 変更 mode has just matched a modified room, so
                    ' deliveryNo is fresh for each of them.
                    If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                        m = False
                        For Each changedRoom As ModifyRoom In _document.ModifyRooms
                            If changedRoom.CurrentRoom IsNot Nothing AndAlso room.Text = changedRoom.CurrentRoom.Text Then
                                deliveryNo = changedRoom.DeliveryNumber
                                m = True
                                Exit For
                            End If
                        Next
                    End If

                    If m Then

                        cnt += 1
                        jyuko_jyouhouNode = XmlTools.AppendElement(sinseiNode, "jyuko_jyouhou")
                        XmlTools.AppendAttribute(jyuko_jyouhouNode, "id", cnt)

                        '階数の値を変換する
                        Dim kai As String = getFloorValue(room.FloorOfBottom.Text)
                        ' The floor text is the bottom floor alone when bottom and top convert to
                        ' the same value; otherwise both are joined. For example, converted values
                        ' "2" and "3" give "2～3".
                        Dim kai2 As String = getFloorValue(room.FloorOfTop.Text)
                        If kai <> kai2 Then kai = String.Concat(kai, "～", kai2)
                        XmlTools.AppendElement(jyuko_jyouhouNode, "jk_type", room.DerivedPlanTypeName, True)   ' 住戸タイプ
                        XmlTools.AppendElement(jyuko_jyouhouNode, "jk_no", room.Text, True)                    ' 住戸番号
                        XmlTools.AppendElement(jyuko_jyouhouNode, "kai", kai, True)                            ' 階数

                        ' The living-room area is rendered with two decimals and at least one
                        ' integer digit, so 45.5 becomes "45.50" and 0.456 becomes "0.46".
                        Dim sitsuArea As Double = computeLivingRoomSquare(room)
                        XmlTools.AppendElement(jyuko_jyouhouNode, "kyoshitsu_m", Format(sitsuArea, "#0.00"), True)                    ' 居室面積


                        XmlTools.AppendElement(jyuko_jyouhouNode, "baru_m", room.TotalBalconyArea, True)                            ' バルコニー面積
                        ' yuka_m is the unit floor area plus the balcony area, both converted to
                        ' Double. For example, 60.5 and 8.25 give 68.75. The balcony area is also
                        ' written on its own as baru_m.
                        Dim totalArea As Double = Belsara.Utilitys.ConvertValue.ToDouble(room.UnitFloorArea) + Belsara.Utilitys.ConvertValue.ToDouble(room.TotalBalconyArea)
                        XmlTools.AppendElement(jyuko_jyouhouNode, "yuka_m", totalArea, True)                   ' 面積

                        ' The route and boundary-wall flags are inverted on output: a True
                        ' UnitInfos value writes "0" and False writes "1".
                        hasLongTermOutput = room.UnitInfos(ZALLALOR.DiagramRoom.UnitInfoTypes.当該住戸への経路_共用階段)

                        XmlTools.AppendElement(jyuko_jyouhouNode, "kaidan", If(hasLongTermOutput, "0", "1"))                  ' 経路共用階段
                        hasLongTermOutput = room.UnitInfos(ZALLALOR.DiagramRoom.UnitInfoTypes.当該住戸への経路_共用廊下)

                        XmlTools.AppendElement(jyuko_jyouhouNode, "rouka", If(hasLongTermOutput, "0", "1"))                  ' 経路共用廊下
                        hasLongTermOutput = room.UnitInfos(ZALLALOR.DiagramRoom.UnitInfoTypes.当該住戸への経路_エレベーター)

                        XmlTools.AppendElement(jyuko_jyouhouNode, "elv", If(hasLongTermOutput, "0", "1"))                  ' 経路エレベーター

                        hasLongTermOutput = room.UnitInfos(ZALLALOR.DiagramRoom.UnitInfoTypes.界壁_界床の有無_界壁)

                        XmlTools.AppendElement(jyuko_jyouhouNode, "kaiheki", If(hasLongTermOutput, "0", "1"))                  ' 共同住宅以外（界壁ある）

                        ' The reset is required because the code is built with +=; without it,
                        ' each room's characters would be appended to the previous room's.
                        soufu = ""
                        hasLongTermOutput = room.UnitInfos(ZALLALOR.DiagramRoom.UnitInfoTypes.界壁_界床の有無_界床_上階)

                        ' The first character is the upper-floor flag and the second is the
                        ' lower-floor flag, each inverted the same way as the route flags.
                        soufu += If(hasLongTermOutput, "0", "1")

                        hasLongTermOutput = room.UnitInfos(ZALLALOR.DiagramRoom.UnitInfoTypes.界壁_界床の有無_界床_下階)

                        soufu += If(hasLongTermOutput, "0", "1")

                        ' kaisyou is "1" unless both flags were True. For example, upper True and
                        ' lower False give soufu "01" and kaisyou "1"; both True give "00" and
                        ' kaisyou "0".
                        hasLongTermOutput = soufu <> "00"

                        XmlTools.AppendElement(jyuko_jyouhouNode, "kaisyou", If(hasLongTermOutput, "1", "0"))                  ' 共同住宅以外（階床有り）

                        XmlTools.AppendElement(jyuko_jyouhouNode, "kaisyou_f", soufu)               ' 界床の有無(上下階)

                        XmlTools.AppendElement(jyuko_jyouhouNode, "etc_1", "", True)                     ' その他の記載事項１
                        XmlTools.AppendElement(jyuko_jyouhouNode, "etc_2", "", True)                     ' その他の記載事項２
                        XmlTools.AppendElement(jyuko_jyouhouNode, "etc_3", "", True)                     ' その他の記載事項３

                        XmlTools.AppendElement(jyuko_jyouhouNode, "bikou_1", "", True)                     ' 備考１
                        XmlTools.AppendElement(jyuko_jyouhouNode, "bikou_2", "", True)                     ' 備考２
                        XmlTools.AppendElement(jyuko_jyouhouNode, "bikou_3", "", True)                     ' 備考３

                        XmlTools.AppendElement(jyuko_jyouhouNode, "hyouka_adr", "", True)

                        '交付番号は住戸一覧表の交付番号を参照
                        If changeFlag Then
                            XmlTools.AppendElement(jyuko_jyouhouNode, "koufu_no", deliveryNo, True)             ' 交付番号
                            XmlTools.AppendElement(jyuko_jyouhouNode, "koufu_date", deliveryDate, True)         ' 交付年月日
                            XmlTools.AppendElement(jyuko_jyouhouNode, "koufu_comp", "1")                  ' 交付True
                            XmlTools.AppendElement(jyuko_jyouhouNode, "koufu_kikan", "", True)                    ' 交付機関
                            XmlTools.AppendElement(jyuko_jyouhouNode, "koufu_name", "", True)                     ' 認証社員名
                        End If


                        ' Same long-term eligibility rule as in the first branch: the summary key
                        ' 1620 with its boolean set, and the room's 長期要否 selection.
                        Dim flg As Boolean = True
                        If Not (_document.ApplicationSummary.DataDictionary.ContainsKey(1620)) OrElse
                            Not (_document.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否)) Then
                            flg = False
                        End If

                        If Not (room.EvaluationItemSelectedStates.Contains(EvaluationItemTypeKeys.長期要否)) OrElse
                           Not (room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.長期要否).Selected) Then
                            flg = False
                        End If

                        ' Same mode gate as in the first branch, so the long-term block here
                        ' appears only for modes other than 建設 and 変更建設.
                        If _document.Properties.ProjectFileMode <> ProjectFileModeKeys.建設 AndAlso
                           _document.Properties.ProjectFileMode <> ProjectFileModeKeys.変更建設 Then
                            If flg Then

                                XmlTools.AppendElement(jyuko_jyouhouNode, "longterm_men", room.LongTermArea, True)

                                ' Multi-level rooms (two or more drawing items) get the three
                                ' floor/area pairs filled from the room's maisonette values.
                                If room.DrawingItems.Count >= 2 Then
                                    Dim longterm_mezonetNode As XmlElement = Nothing
                                    longterm_mezonetNode = XmlTools.AppendElement(jyuko_jyouhouNode, "longterm_mezonet")
                                    XmlTools.AppendElement(longterm_mezonetNode, "mez_kai1", room.MaisonetteFloors(ZALLALOR.DiagramRoom.MaisonetteTypes.A), True) ' 階
                                    XmlTools.AppendElement(longterm_mezonetNode, "mez_men1", room.MaisonetteAreas(ZALLALOR.DiagramRoom.MaisonetteTypes.A), True) ' 面積
                                    XmlTools.AppendElement(longterm_mezonetNode, "mez_kai2", room.MaisonetteFloors(ZALLALOR.DiagramRoom.MaisonetteTypes.B), True) '階
                                    XmlTools.AppendElement(longterm_mezonetNode, "mez_men2", room.MaisonetteAreas(ZALLALOR.DiagramRoom.MaisonetteTypes.B), True) ' 面積
                                    XmlTools.AppendElement(longterm_mezonetNode, "mez_kai3", room.MaisonetteFloors(ZALLALOR.DiagramRoom.MaisonetteTypes.C), True) ' 階
                                    XmlTools.AppendElement(longterm_mezonetNode, "mez_men3", room.MaisonetteAreas(ZALLALOR.DiagramRoom.MaisonetteTypes.C), True) ' 面積
                                End If


                            Else

                                ' The empty variant keeps the same element structure as the filled
                                ' one, matching the first branch's behaviour when flg is False.
                                XmlTools.AppendElement(jyuko_jyouhouNode, "longterm_men", "", True)

                                If room.DrawingItems.Count >= 2 Then
                                    Dim longterm_mezonetNode As XmlElement = Nothing
                                    longterm_mezonetNode = XmlTools.AppendElement(jyuko_jyouhouNode, "longterm_mezonet")
                                    XmlTools.AppendElement(longterm_mezonetNode, "mez_kai1", "", True) ' 階
                                    XmlTools.AppendElement(longterm_mezonetNode, "mez_men1", "", True) ' 面積
                                    XmlTools.AppendElement(longterm_mezonetNode, "mez_kai2", "", True) ' 階
                                    XmlTools.AppendElement(longterm_mezonetNode, "mez_men2", "", True) ' 面積
                                    XmlTools.AppendElement(longterm_mezonetNode, "mez_kai3", "", True) '階
                                    XmlTools.AppendElement(longterm_mezonetNode, "mez_men3", "", True) ' 面積
                                End If

                            End If
                        End If
                    End If
                End If
            Next
        End If

    End Sub

#End Region

End Class

End Namespace
