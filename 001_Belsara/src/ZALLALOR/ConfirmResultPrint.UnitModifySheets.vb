' Builds the print-preview tree of unit (住戸) modification sheets under the node it is given,
' storing each sheet object in a node's Tag. GroupingUnitModify first works out which unit work
' pages apply to the active document's modify rooms. It then always adds a unit cover, followed by
' one group node per applicable item in a fixed order, each usually holding a classification map
' and a design description sheet. For the heavy floor, light floor, elderly-person and security
' sections it also walks every document group, activating each in turn while that section's
' PrintingFlg is raised, to decide which sheet variants are needed. Every sheet shares one
' PageNumber object, and every print document is built over the same _printDocuments collection.
Imports Belsara.PrintDocumentObjects
Namespace ZALLALOR
    Partial Public Class ConfirmResultPrint
        Inherits WorkPageFormBase

        '2011/11/26 グルーピング対応の改造
        Private Sub GroupingUnitModify(ByRef limbNode As TreeNode)
            ' Holds one flag per unit work page, True when a modify room needs that page. Only
            ' keys whose enum values lie from 住戸_火災_感知警報_自住戸 to 住戸_高齢者_共用 are entered, so reading
            ' any other key below raises KeyNotFoundException.
            Dim activeGroupKeys As New Generic.Dictionary(Of WorkPageKeys, Boolean)
            For Each key As WorkPageKeys In [Enum].GetValues(GetType(WorkPageKeys))
                Select Case key
                    ' Case A To B compares underlying enum values, so membership follows the
                    ' declaration order of WorkPageKeys, not the names. Any member declared
                    ' between these two bounds joins the dictionary.
                    Case WorkPageKeys.住戸_火災_感知警報_自住戸 To WorkPageKeys.住戸_高齢者_共用
                        activeGroupKeys.Add(key, False)
                End Select
            Next

            ' Rooms without a CurrentRoom are skipped, and items that are not unit keys are
            ' ignored by the ContainsKey test. The flag is assigned, not OR-ed, so when two rooms
            ' list the same key the later room's Check_General result replaces the earlier one's.
            ' For example, rooms returning True then False leave False.
            For Each ModifyRoom As Belsara.DocumentObjects.ModifyRoom In _root.ActiveDocument.ModifyRooms
                If Not ModifyRoom.CurrentRoom Is Nothing Then
                    For Each DocKey In ModifyRoom.ModifyItems
                        If activeGroupKeys.ContainsKey(DocKey) Then activeGroupKeys(DocKey) = Check_General(DocKey, ModifyRoom.CurrentRoom.Text)
                    Next
                End If
            Next

            ' Is reassigned to each new group node, and child nodes are added to whichever group
            ' node it last held.
            Dim nodeGeneralInfo As TreeNode = Nothing

            ' Holds the description node in the elderly and security sections, where sheets are
            ' either attached to it directly or nested beneath it.
            Dim nodeBase As TreeNode = Nothing
            Dim node As TreeNode = Nothing
            ' The sheet and printDocument variables are reused for every node. Each node keeps its
            ' own reference through Tag, so reassigning these variables does not disturb nodes
            ' already built.
            Dim sheet As PrintSheetBase = Nothing

            ' The same PageNumber instance is passed to every sheet made in this method, so any
            ' count it keeps is shared by all of them.
            Dim PageNumber As New PrintSheetBase.PageNumber
            Dim printDocument As PrintDocumentBase = New PrintDocumentOfUnit(_printDocuments)


            ' The unit cover is added unconditionally, so it is always the first child of
            ' limbNode, labelled with the sheet's own SheetName.
            printDocument = New PrintDocumentOfUnit(_printDocuments)
            sheet = New PrintSheetOfUnitCover(CType(printDocument, PrintDocumentOfUnit), PageNumber)
            With _itemTree
                node = limbNode.Nodes.Add(sheet.SheetName)
                node.Tag = sheet
            End With


            ' Each block below follows one pattern: a group node labelled by a Nodes_GroupMap_*
            ' text, a classification-map sheet under a Nodes_GroupMaps child, and then the item's
            ' design description sheet. The blocks run in a fixed order, which becomes the order
            ' of the nodes in the tree.
            If activeGroupKeys(WorkPageKeys.住戸_火災_感知警報_自住戸) Then
                nodeGeneralInfo = limbNode.Nodes.Add(Nodes_GroupMap_2_1)

                node = nodeGeneralInfo.Nodes.Add(Nodes_GroupMaps)
                ' The map document and the map sheet receive the same WorkPageKeys value as the
                ' activeGroupKeys test above. All three must be changed together, or a map will be
                ' paired with another item's check.
                printDocument = New PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_火災_感知警報_自住戸)
                sheet = New PrintSheetClassificationMap(printDocument, PageNumber, WorkPageKeys.住戸_火災_感知警報_自住戸)
                node.Tag = sheet

                node = nodeGeneralInfo.Nodes.Add("設計内容説明書")
                printDocument = New PrintDocumentOfUnitFireAlarm(_printDocuments)
                sheet = New PrintSheetOfUnitFireAlarm(printDocument, PageNumber)
                node.Tag = sheet
            End If

            If activeGroupKeys(WorkPageKeys.住戸_火災_感知警報_他住戸) Then
                nodeGeneralInfo = limbNode.Nodes.Add(Nodes_GroupMap_2_2)

                node = nodeGeneralInfo.Nodes.Add(Nodes_GroupMaps)
                printDocument = New PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_火災_感知警報_他住戸)
                sheet = New PrintSheetClassificationMap(printDocument, PageNumber, WorkPageKeys.住戸_火災_感知警報_他住戸)
                node.Tag = sheet

                node = nodeGeneralInfo.Nodes.Add("設計内容説明書")
                printDocument = New PrintDocumentOfUnitFireOther(_printDocuments)
                sheet = New PrintSheetOfUnitFireOther(printDocument, PageNumber)
                node.Tag = sheet
            End If

            If activeGroupKeys(WorkPageKeys.住戸_火災_排煙形式) Then
                nodeGeneralInfo = limbNode.Nodes.Add(Nodes_GroupMap_2_3smoke)

                node = nodeGeneralInfo.Nodes.Add(Nodes_GroupMaps)
                printDocument = New PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_火災_排煙形式)
                sheet = New PrintSheetClassificationMap(printDocument, PageNumber, WorkPageKeys.住戸_火災_排煙形式)
                node.Tag = sheet

                node = nodeGeneralInfo.Nodes.Add("設計内容説明書")
                printDocument = New PrintDocumentOfUnitFireSafetySmoke(_printDocuments)
                sheet = New PrintSheetOfUnitFireSafetySmoke(printDocument, PageNumber)
                node.Tag = sheet
            End If

            If activeGroupKeys(WorkPageKeys.住戸_火災_平面形状) Then
                nodeGeneralInfo = limbNode.Nodes.Add(Nodes_GroupMap_2_3shape)

                node = nodeGeneralInfo.Nodes.Add(Nodes_GroupMaps)
                printDocument = New PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_火災_平面形状)
                sheet = New PrintSheetClassificationMap(printDocument, PageNumber, WorkPageKeys.住戸_火災_平面形状)
                node.Tag = sheet

                node = nodeGeneralInfo.Nodes.Add("設計内容説明書")
                printDocument = New PrintDocumentOfUnitFireSafetyShape(_printDocuments)
                sheet = New PrintSheetOfUnitFireSafetyShape(printDocument, PageNumber)
                node.Tag = sheet
            End If

            If activeGroupKeys(WorkPageKeys.住戸_火災_脱出対策) Then
                nodeGeneralInfo = limbNode.Nodes.Add(Nodes_GroupMap_2_4)

                node = nodeGeneralInfo.Nodes.Add(Nodes_GroupMaps)
                printDocument = New PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_火災_脱出対策)
                sheet = New PrintSheetClassificationMap(printDocument, PageNumber, WorkPageKeys.住戸_火災_脱出対策)
                node.Tag = sheet

                node = nodeGeneralInfo.Nodes.Add("設計内容説明書")
                printDocument = New PrintDocumentOfUnitFireEscape(_printDocuments)
                sheet = New PrintSheetOfUnitFireEscape(printDocument, PageNumber)
                node.Tag = sheet
            End If

            If activeGroupKeys(WorkPageKeys.住戸_火災_耐火等級) Then
                nodeGeneralInfo = limbNode.Nodes.Add(Nodes_GroupMap_2_7)

                node = nodeGeneralInfo.Nodes.Add(Nodes_GroupMaps)
                printDocument = New PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_火災_耐火等級)
                sheet = New PrintSheetClassificationMap(printDocument, PageNumber, WorkPageKeys.住戸_火災_耐火等級)
                node.Tag = sheet

                node = nodeGeneralInfo.Nodes.Add("設計内容説明書")
                printDocument = New PrintDocumentOfUnitFireRank(_printDocuments)
                sheet = New PrintSheetOfUnitFireRank(printDocument, PageNumber)
                node.Tag = sheet
            End If

            If activeGroupKeys(WorkPageKeys.住戸_維持管理) Then
                nodeGeneralInfo = limbNode.Nodes.Add(Nodes_GroupMap_4_1)

                node = nodeGeneralInfo.Nodes.Add(Nodes_GroupMaps)
                printDocument = New PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_維持管理)
                sheet = New PrintSheetClassificationMap(printDocument, PageNumber, WorkPageKeys.住戸_維持管理)
                node.Tag = sheet

                node = nodeGeneralInfo.Nodes.Add("設計内容説明書")
                printDocument = New PrintDocumentOfUnitMaintenance(_printDocuments)
                sheet = New PrintSheetOfUnitMaintenance(printDocument, PageNumber)
                node.Tag = sheet
            End If

            If activeGroupKeys(WorkPageKeys.住戸_温熱環境_断熱性能) Then
                nodeGeneralInfo = limbNode.Nodes.Add(Nodes_GroupMap_5_1)

                node = nodeGeneralInfo.Nodes.Add(Nodes_GroupMaps)
                printDocument = New PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_温熱環境_断熱性能)
                sheet = New PrintSheetClassificationMap(printDocument, PageNumber, WorkPageKeys.住戸_温熱環境_断熱性能)
                node.Tag = sheet

                node = nodeGeneralInfo.Nodes.Add("設計内容説明書")
                printDocument = New PrintDocumentOfUnitThermalInsulation(_printDocuments)
                sheet = New PrintSheetOfUnitThermalInsulation(printDocument, PageNumber)
                node.Tag = sheet
            End If

            If activeGroupKeys(WorkPageKeys.住戸_温熱環境_一次エネ) Then
                nodeGeneralInfo = limbNode.Nodes.Add(Nodes_GroupMap_5_2)

                node = nodeGeneralInfo.Nodes.Add(Nodes_GroupMaps)
                printDocument = New PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_温熱環境_一次エネ)
                sheet = New PrintSheetClassificationMap(printDocument, PageNumber, WorkPageKeys.住戸_温熱環境_一次エネ)
                node.Tag = sheet

                node = nodeGeneralInfo.Nodes.Add("設計内容説明書")
                printDocument = New PrintDocumentOfUnitThermalPrimaryEnergy(_printDocuments)
                sheet = New PrintSheetOfUnitThermalPrimaryEnergy(printDocument, PageNumber)
                node.Tag = sheet
            End If

            If activeGroupKeys(WorkPageKeys.住戸_空気_ホルムアルデヒド) Then
                nodeGeneralInfo = limbNode.Nodes.Add(Nodes_GroupMap_6_1)

                node = nodeGeneralInfo.Nodes.Add(Nodes_GroupMaps)
                printDocument = New PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_空気_ホルムアルデヒド)
                sheet = New PrintSheetClassificationMap(printDocument, PageNumber, WorkPageKeys.住戸_空気_ホルムアルデヒド)
                node.Tag = sheet

                node = nodeGeneralInfo.Nodes.Add("設計内容説明書")
                printDocument = New PrintDocumentOfUnitAirFormaldehyde(_printDocuments)
                sheet = New PrintSheetOfUnitAirFormaldehyde(printDocument, PageNumber)
                node.Tag = sheet
            End If

            If activeGroupKeys(WorkPageKeys.住戸_空気_換気) Then
                nodeGeneralInfo = limbNode.Nodes.Add(Nodes_GroupMap_6_2)

                node = nodeGeneralInfo.Nodes.Add(Nodes_GroupMaps)
                printDocument = New PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_空気_換気)
                sheet = New PrintSheetClassificationMap(printDocument, PageNumber, WorkPageKeys.住戸_空気_換気)
                node.Tag = sheet

                node = nodeGeneralInfo.Nodes.Add("設計内容説明書")
                printDocument = New PrintDocumentOfUnitAirVentilation(_printDocuments)
                sheet = New PrintSheetOfUnitAirVentilation(printDocument, PageNumber)
                node.Tag = sheet
            End If

            ' Renewal and light/view share one group node and one description sheet, which is
            ' created when either flag is True. Both flags are passed to the document and to the
            ' sheet. The map and list sheets for each part are added only when that part's own
            ' flag is True.
            If activeGroupKeys(WorkPageKeys.住戸_更新対策) OrElse activeGroupKeys(WorkPageKeys.住戸_光視環境) Then
                nodeGeneralInfo = limbNode.Nodes.Add("4-4 更新対策(住戸専用部)、7-1 単純開口率、7-2 方位別開口比")

                node = nodeGeneralInfo.Nodes.Add("設計内容説明書")
                printDocument = New PrintDocumentOfUnitRenewalAndLight(_printDocuments, activeGroupKeys(WorkPageKeys.住戸_更新対策), activeGroupKeys(WorkPageKeys.住戸_光視環境))
                sheet = New PrintSheetOfUnitRenewalAndLight(printDocument, PageNumber, activeGroupKeys(WorkPageKeys.住戸_更新対策), activeGroupKeys(WorkPageKeys.住戸_光視環境))
                node.Tag = sheet

                If activeGroupKeys(WorkPageKeys.住戸_更新対策) Then
                    node = nodeGeneralInfo.Nodes.Add(Nodes_GroupMap_Renewal)
                    printDocument = New PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_更新対策)
                    sheet = New PrintSheetClassificationMap(printDocument, PageNumber, WorkPageKeys.住戸_更新対策)
                    node.Tag = sheet

                    node = nodeGeneralInfo.Nodes.Add("【更新】躯体天井高一覧表")
                    printDocument = New PrintDocumentOfUnitRenewal(_printDocuments)
                    sheet = New PrintSheetOfSkeletonCeilingHigh(printDocument, PageNumber)
                    node.Tag = sheet
                End If
                If activeGroupKeys(WorkPageKeys.住戸_光視環境) Then
                    node = nodeGeneralInfo.Nodes.Add(Nodes_GroupMap_Lighting)
                    printDocument = New PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_光視環境)
                    ' Unlike the earlier maps, this one uses PrintSheetClassificationMapGrouping,
                    ' as do the heavy-floor and light-floor maps.
                    sheet = New PrintSheetClassificationMapGrouping(printDocument, PageNumber, WorkPageKeys.住戸_光視環境)
                    node.Tag = sheet

                    node = nodeGeneralInfo.Nodes.Add("【光・視】居室面積・開口部一覧表")
                    printDocument = New PrintDocumentOfUnitLight(_printDocuments)
                    sheet = New PrintSheetOfLightEnvironment(printDocument, PageNumber)
                    node.Tag = sheet
                End If
            End If

            ' Sheet variants are chosen from the document groups rather than from the room check
            ' alone. Each flag becomes True once any group has the matching Boolean item set.
            If activeGroupKeys(WorkPageKeys.住戸_音_重量床) Then
                ' One flag per heavy-floor sheet variant, each matched to the sheet added for it
                ' after NotSheet.
                Dim f_Lv_F As Boolean = False
                Dim f_Lv_K As Boolean = False
                Dim f_Floor As Boolean = False
                Dim f_Wooden As Boolean = False
                Dim value As Boolean

                ' PrintingFlg stays raised while the groups are activated and read. The Finally
                ' lowers it even if Activate or a read throws, so the section is not left raised.
                _document.UnitSoundHeavyFloor.PrintingFlg = True
                Try
                    For Each DocGroup As Belsara.DocumentObjects.Group In _document.UnitSoundHeavyFloor.Groups
                        ' Activate runs before the section is taken from DocGroup.Document, so
                        ' each read is made with that group active.
                        DocGroup.Activate()
                        Dim Doc As Belsara.DocumentObjects.DocumentUnitSoundHeavyFloor = DocGroup.Document.UnitSoundHeavyFloor

                        value = Doc.GetBoolValue(Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級)
                        ' The If only ever moves the flag from False to True, so the loop acts as
                        ' an OR over all groups. For example, groups reading False, True, False
                        ' leave True.
                        If Not f_Lv_F And value Then f_Lv_F = True

                        value = Doc.GetBoolValue(Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級換算スラブ厚)
                        If Not f_Lv_K And value Then f_Lv_K = True

                        value = Doc.GetBoolValue(Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.基準_相当スラブ厚)
                        ' The slab-thickness item goes to the wooden variant when the building's
                        ' main construction type, from GetConstructionType(False), is wooden, and
                        ' to the ordinary slab variant otherwise.
                        If _document.ApplicationBuilding.GetConstructionType(False) = Belsara.FixedDataObjects.ConstructionTypeKeys.木造 Then
                            If Not f_Wooden And value Then f_Wooden = True
                        Else
                            If Not f_Floor And value Then f_Floor = True
                        End If
                        ' A wooden sub-construction type also sets the wooden flag from its own
                        ' wooden slab item. A non-wooden main type with a wooden sub type can
                        ' therefore end with both f_Floor and f_Wooden True, adding both sheets.
                        If _document.ApplicationBuilding.GetSubConstructionType() = Belsara.FixedDataObjects.ConstructionTypeKeys.木造 Then
                            value = Doc.GetBoolValue(Belsara.DocumentObjects.DocumentUnitSoundHeavyFloorKeys.基準_相当スラブ厚_木造)
                            If Not f_Wooden And value Then f_Wooden = True
                        End If
                    Next
                Finally
                    _document.UnitSoundHeavyFloor.PrintingFlg = False
                End Try
                ' With no variant needed, the group node and the map are skipped. The code after
                ' NotSheet still runs, but every flag test there is False, so no node is added.
                If Not f_Lv_F AndAlso Not f_Lv_K AndAlso Not f_Floor AndAlso Not f_Wooden Then GoTo NotSheet

                nodeGeneralInfo = limbNode.Nodes.Add(Nodes_GroupMap_8_1)

                node = nodeGeneralInfo.Nodes.Add(Nodes_GroupMaps)
                printDocument = New PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_音_重量床)
                sheet = New PrintSheetClassificationMapGrouping(printDocument, PageNumber, WorkPageKeys.住戸_音_重量床)
                node.Tag = sheet
NotSheet:
                ' One heavy-floor print document is shared by all the variant sheets below. They
                ' hang directly under the group node in this fixed order.
                printDocument = New PrintDocumentOfUnitSoundHeavyFloor(_printDocuments)
                If f_Lv_F Then
                    node = nodeGeneralInfo.Nodes.Add("重量床衝撃音対策等級")
                    sheet = New PrintSheetOfUnitSoundHeavyPulse(printDocument, PageNumber)
                    node.Tag = sheet
                End If
                If f_Lv_K Then
                    node = nodeGeneralInfo.Nodes.Add("重量床衝撃音対策等級(等級換算スラブ厚)")
                    sheet = New PrintSheetOfUnitSoundHeavyRankToSlab(printDocument, PageNumber)
                    node.Tag = sheet
                End If
                If f_Floor Then
                    node = nodeGeneralInfo.Nodes.Add("相当スラブ厚")
                    sheet = New PrintSheetOfUnitSoundHeavySlab(printDocument, PageNumber)
                    node.Tag = sheet
                End If
                If f_Wooden Then
                    node = nodeGeneralInfo.Nodes.Add("相当スラブ厚(木造)")
                    sheet = New PrintSheetOfUnitSoundHeavyWooden(printDocument, PageNumber)
                    node.Tag = sheet
                End If
            End If

            ' Uses the same scheme as the heavy floor but with two variants, and an If block
            ' instead of the jump.
            If activeGroupKeys(WorkPageKeys.住戸_音_軽量床) Then
                Dim f_ENG_Slab As Boolean = False
                Dim f_ENG_Volume As Boolean = False

                ' As above, the Finally lowers PrintingFlg on every exit from the loop.
                _document.UnitSoundLightFloor.PrintingFlg = True
                Try
                    For Each DocGroup As Belsara.DocumentObjects.Group In _document.UnitSoundLightFloor.Groups
                        DocGroup.Activate()
                        Dim Doc As Belsara.DocumentObjects.DocumentUnitSoundLightFloor = DocGroup.Document.UnitSoundLightFloor

                        Dim value As Boolean = Doc.GetBoolValue(Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys.基準_衝撃音対策等級)
                        If Not f_ENG_Slab And value Then f_ENG_Slab = True

                        value = Doc.GetBoolValue(Belsara.DocumentObjects.DocumentUnitSoundLightFloorKeys.基準_衝撃音レベル低減量)
                        If Not f_ENG_Volume And value Then f_ENG_Volume = True
                    Next
                Finally
                    _document.UnitSoundLightFloor.PrintingFlg = False
                End Try
                ' The group node and map are made only when at least one group sets either item.
                If f_ENG_Slab Or f_ENG_Volume Then
                    nodeGeneralInfo = limbNode.Nodes.Add(Nodes_GroupMap_8_2)

                    node = nodeGeneralInfo.Nodes.Add(Nodes_GroupMaps)
                    printDocument = New PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_音_軽量床)
                    sheet = New PrintSheetClassificationMapGrouping(printDocument, PageNumber, WorkPageKeys.住戸_音_軽量床)
                    node.Tag = sheet
                End If
                ' The print document is created even when both flags are False, but then no sheet
                ' node is added, so nodeGeneralInfo is not read.
                printDocument = New PrintDocumentOfUnitSoundLightFloor(_printDocuments)
                If f_ENG_Slab Then
                    node = nodeGeneralInfo.Nodes.Add("軽量床衝撃音対策等級")
                    sheet = New PrintSheetOfUnitSoundLightPulse(printDocument, PageNumber)
                    node.Tag = sheet
                End If
                If f_ENG_Volume Then
                    node = nodeGeneralInfo.Nodes.Add("軽量床衝撃音レベル低減量")
                    sheet = New PrintSheetOfUnitSoundLightReduce(printDocument, PageNumber)
                    node.Tag = sheet
                End If
            End If

            If activeGroupKeys(WorkPageKeys.住戸_音_界壁) Then
                nodeGeneralInfo = limbNode.Nodes.Add(Nodes_GroupMap_8_3)

                node = nodeGeneralInfo.Nodes.Add(Nodes_GroupMaps)
                printDocument = New PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_音_界壁)
                sheet = New PrintSheetClassificationMap(printDocument, PageNumber, WorkPageKeys.住戸_音_界壁)
                node.Tag = sheet

                node = nodeGeneralInfo.Nodes.Add("設計内容説明書")
                printDocument = New PrintDocumentOfUnitSoundWall(_printDocuments)
                sheet = New PrintSheetOfUnitSoundWall(printDocument, PageNumber)
                node.Tag = sheet
            End If

            If activeGroupKeys(WorkPageKeys.住戸_音_外壁開口部) Then
                nodeGeneralInfo = limbNode.Nodes.Add(Nodes_GroupMap_8_4)

                node = nodeGeneralInfo.Nodes.Add(Nodes_GroupMaps)
                printDocument = New PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_音_外壁開口部)
                sheet = New PrintSheetClassificationMap(printDocument, PageNumber, WorkPageKeys.住戸_音_外壁開口部)
                node.Tag = sheet

                node = nodeGeneralInfo.Nodes.Add("設計内容説明書")
                printDocument = New PrintDocumentOfUnitSoundOpening(_printDocuments)
                sheet = New PrintSheetOfUnitSoundOpening(printDocument, PageNumber)
                node.Tag = sheet
            End If

            ' These flags record which grades from 5 to 1 appear across the exclusive-use elderly
            ' groups, while f_Lv_All records only that at least one group exists. The groups are
            ' read whether or not the work page is active.
            Dim f_OldH As Boolean = False
            Dim f_OldS As Boolean = False
            Dim f_OldA As Boolean = False
            Dim f_OldB As Boolean = False
            Dim f_OldC As Boolean = False
            Dim f_Lv_All As Boolean = False

            Dim cnt_Lv As Integer
            ' PrintingFlg is raised only for the group loop and lowered in Finally.
            _document.UnitOldPersonExclusive.PrintingFlg = True
            Try
                For Each DocGroup As Belsara.DocumentObjects.Group In _document.UnitOldPersonExclusive.Groups
                    DocGroup.Activate()
                    Dim Doc As Belsara.DocumentObjects.DocumentUnitOldPersonExclusive = DocGroup.Document.UnitOldPersonExclusive
                    Dim ivalue As Integer = Doc.GetIntValue(Belsara.DocumentObjects.DocumentUnitOldPersonExclusiveKeys.等級)

                    ' A grade outside 1 to 5 sets no flag but still sets f_Lv_All.
                    Select Case ivalue
                        Case 5 : f_OldH = True
                        Case 4 : f_OldS = True
                        Case 3 : f_OldA = True
                        Case 2 : f_OldB = True
                        Case 1 : f_OldC = True
                    End Select
                    f_Lv_All = True
                Next
            Finally
                _document.UnitOldPersonExclusive.PrintingFlg = False
            End Try
            ' Gives the number of distinct grades found, from 0 to 5. For example, groups at
            ' grades 5, 3 and 3 give 2.
            cnt_Lv = If(f_OldH, 1, 0) + If(f_OldS, 1, 0) + If(f_OldA, 1, 0) + If(f_OldB, 1, 0) + If(f_OldC, 1, 0)

            ' The node needs both at least one group and an active work page.
            If f_Lv_All Then
                If activeGroupKeys(WorkPageKeys.住戸_高齢者_専用) Then
                    nodeGeneralInfo = limbNode.Nodes.Add(Nodes_GroupMap_9_1)

                    node = nodeGeneralInfo.Nodes.Add(Nodes_GroupMaps)
                    printDocument = New PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_高齢者_専用)
                    sheet = New PrintSheetClassificationMap(printDocument, PageNumber, WorkPageKeys.住戸_高齢者_専用)
                    node.Tag = sheet

                    ' When exactly one grade is present, the description node carries that sheet
                    ' itself. With two or more grades, each becomes a child node below it, from
                    ' 等級５ down to 等級１. With a count of 0, the node has neither a Tag nor children.
                    nodeBase = nodeGeneralInfo.Nodes.Add("設計内容説明書")
                    ' All grade sheets share this one print document. The CType calls cast the
                    ' PrintDocumentBase variable back to its concrete type for the sheet
                    ' constructors.
                    printDocument = New PrintDocumentOfUnitOldPersonExclusive(_printDocuments)

                    ' Each grade builds its sheet before choosing where to attach it. Only one
                    ' branch can reach nodeBase.Tag, because a count of 1 means exactly one of the
                    ' five flags is True.
                    If f_OldH Then
                        sheet = New PrintSheetOfUnitOldPersonExclusive5(CType(printDocument, PrintDocumentOfUnitOldPersonExclusive), PageNumber)
                        If cnt_Lv = 1 Then
                            nodeBase.Tag = sheet
                        Else
                            node = nodeBase.Nodes.Add("等級５")
                            node.Tag = sheet
                        End If
                    End If

                    If f_OldS Then
                        sheet = New PrintSheetOfUnitOldPersonExclusive4(CType(printDocument, PrintDocumentOfUnitOldPersonExclusive), PageNumber)
                        If cnt_Lv = 1 Then
                            nodeBase.Tag = sheet
                        Else
                            node = nodeBase.Nodes.Add("等級４")
                            node.Tag = sheet
                        End If
                    End If

                    If f_OldA Then
                        sheet = New PrintSheetOfUnitOldPersonExclusive3(CType(printDocument, PrintDocumentOfUnitOldPersonExclusive), PageNumber)
                        If cnt_Lv = 1 Then
                            nodeBase.Tag = sheet
                        Else
                            node = nodeBase.Nodes.Add("等級３")
                            node.Tag = sheet
                        End If
                    End If

                    If f_OldB Then
                        sheet = New PrintSheetOfUnitOldPersonExclusive2(CType(printDocument, PrintDocumentOfUnitOldPersonExclusive), PageNumber)
                        If cnt_Lv = 1 Then
                            nodeBase.Tag = sheet
                        Else
                            node = nodeBase.Nodes.Add("等級２")
                            node.Tag = sheet
                        End If
                    End If

                    If f_OldC Then
                        sheet = New PrintSheetOfUnitOldPersonExclusive1(CType(printDocument, PrintDocumentOfUnitOldPersonExclusive), PageNumber)
                        If cnt_Lv = 1 Then
                            nodeBase.Tag = sheet
                        Else
                            node = nodeBase.Nodes.Add("等級１")
                            node.Tag = sheet
                        End If
                    End If
                End If

            End If

            ' The grade flags and f_Lv_All are reused for the common-area pass, so they are
            ' cleared first. Otherwise, grades from the exclusive pass would carry into this one.
            f_OldH = False
            f_OldS = False
            f_OldA = False
            f_OldB = False
            f_OldC = False
            f_Lv_All = False
            ' Is set only in the common-area pass and selects the 長屋 sheet.
            Dim f_Chohka As Boolean = False
            Dim cnt_Lv_Common As Integer

            _document.UnitOldPersonCommon.PrintingFlg = True
            Try
                For Each DocGroup As Belsara.DocumentObjects.Group In _document.UnitOldPersonCommon.Groups
                    DocGroup.Activate()
                    Dim Doc As Belsara.DocumentObjects.DocumentUnitOldPersonCommon = DocGroup.Document.UnitOldPersonCommon
                    Dim ivalue As Integer = Doc.GetIntValue(Belsara.DocumentObjects.DocumentUnitOldPersonCommonKeys.等級)

                    ' When the building's 建て方 value equals the 長屋 text, the grade is not recorded
                    ' and only f_Chohka is set. The test reads _document.ApplicationBuilding
                    ' rather than the activated group's section.
                    If _document.ApplicationBuilding.GetValue(Belsara.DocumentObjects.DocumentApplicationBuildingKeys.建て方) = Belsara.FixedDataObjects.ResidentialTypeKeys.長屋.ToString Then
                        f_Chohka = True
                    Else
                        Select Case ivalue
                            Case 5 : f_OldH = True
                            Case 4 : f_OldS = True
                            Case 3 : f_OldA = True
                            Case 2 : f_OldB = True
                            Case 1 : f_OldC = True
                        End Select
                    End If
                    f_Lv_All = True
                Next
            Finally
                _document.UnitOldPersonCommon.PrintingFlg = False
            End Try
            ' Counted the same way as cnt_Lv, but over the common-area groups only.
            cnt_Lv_Common = If(f_OldH, 1, 0) + If(f_OldS, 1, 0) + If(f_OldA, 1, 0) + If(f_OldB, 1, 0) + If(f_OldC, 1, 0)
            If f_Lv_All Then
                If activeGroupKeys(WorkPageKeys.住戸_高齢者_共用) Then
                    nodeGeneralInfo = limbNode.Nodes.Add(Nodes_GroupMap_9_2)

                    node = nodeGeneralInfo.Nodes.Add(Nodes_GroupMaps)
                    printDocument = New PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_高齢者_共用)
                    sheet = New PrintSheetClassificationMap(printDocument, PageNumber, WorkPageKeys.住戸_高齢者_共用)
                    node.Tag = sheet

                    ' Uses the same layout as the exclusive section: a single grade goes on this
                    ' node's Tag, while several grades become 等級 child nodes.
                    nodeBase = nodeGeneralInfo.Nodes.Add("設計内容説明書")
                    printDocument = New PrintDocumentOfUnitOldPersonCommon(_printDocuments)

                    If f_OldH Then
                        sheet = New PrintSheetOfUnitOldPersonCommon5(CType(printDocument, PrintDocumentOfUnitOldPersonCommon), PageNumber)
                        If cnt_Lv_Common = 1 Then
                            nodeBase.Tag = sheet
                        Else
                            node = nodeBase.Nodes.Add("等級５")
                            node.Tag = sheet
                        End If
                    End If

                    If f_OldS Then
                        sheet = New PrintSheetOfUnitOldPersonCommon4(CType(printDocument, PrintDocumentOfUnitOldPersonCommon), PageNumber)
                        If cnt_Lv_Common = 1 Then
                            nodeBase.Tag = sheet
                        Else
                            node = nodeBase.Nodes.Add("等級４")
                            node.Tag = sheet
                        End If
                    End If

                    If f_OldA Then
                        sheet = New PrintSheetOfUnitOldPersonCommon3(CType(printDocument, PrintDocumentOfUnitOldPersonCommon), PageNumber)
                        If cnt_Lv_Common = 1 Then
                            nodeBase.Tag = sheet
                        Else
                            node = nodeBase.Nodes.Add("等級３")
                            node.Tag = sheet
                        End If
                    End If

                    If f_OldB Then
                        sheet = New PrintSheetOfUnitOldPersonCommon2(CType(printDocument, PrintDocumentOfUnitOldPersonCommon), PageNumber)
                        If cnt_Lv_Common = 1 Then
                            nodeBase.Tag = sheet
                        Else
                            node = nodeBase.Nodes.Add("等級２")
                            node.Tag = sheet
                        End If
                    End If

                    If f_OldC Then
                        sheet = New PrintSheetOfUnitOldPersonCommon1(CType(printDocument, PrintDocumentOfUnitOldPersonCommon), PageNumber)
                        If cnt_Lv_Common = 1 Then
                            nodeBase.Tag = sheet
                        Else
                            node = nodeBase.Nodes.Add("等級１")
                            node.Tag = sheet
                        End If
                    End If

                    ' The 長屋 sheet is placed straight on the description node's Tag. Being
                    ' assigned last, it replaces any grade sheet set there just above.
                    If f_Chohka Then
                        sheet = New PrintSheetOfUnitOldPersonCommon0(CType(printDocument, PrintDocumentOfUnitOldPersonCommon), PageNumber)
                        nodeBase.Tag = sheet
                    End If
                End If
            End If

            ' Each security group is classified by its オフセット_区分 value: 2, 3 and 4 each select a
            ' maisonette variant, and any other value selects the plain sheet. f_level records
            ' that at least one group exists.
            Dim f_level As Boolean = False
            Dim f_MaisonetOff_2 As Boolean = False
            Dim f_MaisonetOff_3 As Boolean = False
            Dim f_MaisonetOff_4 As Boolean = False
            Dim f_off_Null As Boolean = False
            ' PrintingFlg is raised only for the group loop and lowered in Finally.
            _document.UnitSecurity.PrintingFlg = True
            Try
                For Each DocGroup As Belsara.DocumentObjects.Group In _document.UnitSecurity.Groups
                    DocGroup.Activate()
                    Dim Doc As Belsara.DocumentObjects.DocumentUnitSecurity = DocGroup.Document.UnitSecurity
                    Dim ivalue As Integer = Doc.GetIntValue(Belsara.DocumentObjects.DocumentUnitSecurityKeys.オフセット_区分)

                    ' For example, values 2, 2 and 0 across three groups set f_MaisonetOff_2 and
                    ' f_off_Null, which yields two description nodes.
                    Select Case ivalue
                        Case 4 : f_MaisonetOff_4 = True
                        Case 3 : f_MaisonetOff_3 = True
                        Case 2 : f_MaisonetOff_2 = True
                        Case Else : f_off_Null = True
                    End Select
                    f_level = True
                Next
            Finally
                _document.UnitSecurity.PrintingFlg = False
            End Try

            ' Unlike the elderly sections, each variant here becomes its own sibling node under
            ' the group node, rather than a child of one shared description node.
            If f_level And activeGroupKeys(WorkPageKeys.住戸_防犯) Then
                nodeGeneralInfo = limbNode.Nodes.Add(Nodes_GroupMap_10_1)

                node = nodeGeneralInfo.Nodes.Add(Nodes_GroupMaps)
                printDocument = New PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_防犯)
                sheet = New PrintSheetClassificationMap(printDocument, PageNumber, WorkPageKeys.住戸_防犯)
                node.Tag = sheet

                ' All the security variant sheets share this print document.
                printDocument = New PrintDocumentOfUnitSecurity(_printDocuments)

                ' Nodes are added in the order plain, 2, 3 and 4 layers, whatever order the groups
                ' were read in.
                If f_off_Null Then
                    sheet = New PrintSheetOfUnitSecurity(printDocument, PageNumber)
                    nodeBase = nodeGeneralInfo.Nodes.Add("設計内容説明書")
                    nodeBase.Tag = sheet
                End If
                If f_MaisonetOff_2 Then
                    sheet = New PrintSheetOfUnitSecurityMaisonet2(printDocument, PageNumber)
                    nodeBase = nodeGeneralInfo.Nodes.Add("設計内容説明書(メゾネット2層)")
                    nodeBase.Tag = sheet
                End If
                If f_MaisonetOff_3 Then
                    sheet = New PrintSheetOfUnitSecurityMaisonet3(printDocument, PageNumber)
                    nodeBase = nodeGeneralInfo.Nodes.Add("設計内容説明書(メゾネット3層)")
                    nodeBase.Tag = sheet
                End If
                If f_MaisonetOff_4 Then
                    sheet = New PrintSheetOfUnitSecurityMaisonet4(printDocument, PageNumber)
                    nodeBase = nodeGeneralInfo.Nodes.Add("設計内容説明書(メゾネット4層)")
                    nodeBase.Tag = sheet
                End If

            End If

        End Sub

    End Class
End Namespace
