' Builds the unit (住戸) section of a print tree: GroupingUnit first adds a cover leaf under the
' given node, then adds one branch for each evaluation item that is selected in
' _evaluationSelectList and whose section in _document has content. Each leaf carries a print
' sheet object in its Tag. Each sheet is constructed over a print document created on
' _printDocuments and receives the shared pageNumber variable, so the order of the Add calls is
' the order of the leaves in the tree. For the floor impact sound, elderly and security items, the
' method first activates each group and reads its values to choose which sheet variants to add.
' During that scan the section's PrintingFlg is held True.
Imports System.Windows.Forms
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects
Imports PrintDocumentObjects = Belsara.PrintDocumentObjects

Namespace ZALLALOR
Partial Public Class ConfirmResultPrint
    Inherits WorkPageFormBase

#Region "Private Method"

    ''' <summary>
    ''' 印刷書類構成（住戸）を処理します。
    ''' </summary>
    ''' <param name="limbNode">枝ノードコントロール</param>
    Private Sub GroupingUnit(ByRef limbNode As System.Windows.Forms.TreeNode)

        ' limb holds the branch node of the current evaluation item and leaf holds the node that
        ' receives a sheet in its Tag; both are reassigned block by block rather than kept per
        ' item.
        Dim limb As TreeNode = Nothing
        Dim leaf As TreeNode = Nothing
        Dim sheet As Belsara.PrintDocumentObjects.PrintSheetBase = Nothing
        ' A single PageNumber is created here and the same variable is passed to every sheet
        ' constructor in the method, the cover included.
        Dim pageNumber As New Belsara.PrintDocumentObjects.PrintSheetBase.PageNumber
        ' doc is typed as the base class so each block can assign whichever concrete print
        ' document its sheet needs; this first instance is replaced before any sheet is built on
        ' it.
        Dim doc As PrintDocumentObjects.PrintDocumentBase = New PrintDocumentObjects.PrintDocumentOfUnit(_printDocuments)

        Dim itemTree As TreeView = Me._itemTree

        '住戸・表紙
        doc = New PrintDocumentObjects.PrintDocumentOfUnit(_printDocuments)
        ' The cover is added unconditionally and first, directly under limbNode, with the sheet's
        ' own SheetName as the node text instead of a fixed label.
        sheet = New PrintDocumentObjects.PrintSheetOfUnitCover(doc, pageNumber)
        leaf = limbNode.Nodes.Add(sheet.SheetName)
        leaf.Tag = sheet

        '住戸・防火・感知警報（自住戸火災用）
        If _evaluationSelectList.ContainsKey(EvaluationItemTypeKeys.火災2_1) AndAlso _evaluationSelectList(EvaluationItemTypeKeys.火災2_1) AndAlso _document.UnitFireSensorAlarm.Groups.Count > 0 Then
            ' Each plain item branch gets two leaves in a fixed order: first the classification
            ' map for the item's WorkPageKeys value, then the design explanation sheet (設計内容説明書)
            ' built on its own print document.
            limb = limbNode.Nodes.Add(Nodes_GroupMap_2_1)

            leaf = limb.Nodes.Add(Nodes_GroupMaps)
            ' The map document and the map sheet receive the same WorkPageKeys value, as they do
            ' in every map block of this method.
            doc = New PrintDocumentObjects.PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_火災_感知警報_自住戸)
            sheet = New PrintDocumentObjects.PrintSheetClassificationMap(doc, pageNumber, WorkPageKeys.住戸_火災_感知警報_自住戸)
            leaf.Tag = sheet

            leaf = limb.Nodes.Add("設計内容説明書")
            doc = New PrintDocumentObjects.PrintDocumentOfUnitFireAlarm(_printDocuments)
            sheet = New PrintDocumentObjects.PrintSheetOfUnitFireAlarm(doc, pageNumber)
            leaf.Tag = sheet
        End If

        '住戸・防火・感知警報（自住戸以外用）
        If _evaluationSelectList(EvaluationItemTypeKeys.火災2_2) AndAlso _document.UnitFireSensorAlarmOther.Groups.Count > 0 Then
            limb = limbNode.Nodes.Add(Nodes_GroupMap_2_2)

            leaf = limb.Nodes.Add(Nodes_GroupMaps)
            doc = New PrintDocumentObjects.PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_火災_感知警報_他住戸)
            sheet = New PrintDocumentObjects.PrintSheetClassificationMap(doc, pageNumber, WorkPageKeys.住戸_火災_感知警報_他住戸)
            leaf.Tag = sheet

            leaf = limb.Nodes.Add("設計内容説明書")
            doc = New PrintDocumentObjects.PrintDocumentOfUnitFireOther(_printDocuments)
            sheet = New PrintDocumentObjects.PrintSheetOfUnitFireOther(doc, pageNumber)
            leaf.Tag = sheet
        End If

        '防火・安全上主要な部位１　２_３   
        '防火・安全上主要な部位２
        If _evaluationSelectList(EvaluationItemTypeKeys.火災2_3) Then
            If _document.UnitFireSafetySmoke.Groups.Count > 0 Then
                limb = limbNode.Nodes.Add(Nodes_GroupMap_2_3smoke)
                leaf = limb.Nodes.Add(Nodes_GroupMaps)
                doc = New PrintDocumentObjects.PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_火災_排煙形式)
                sheet = New PrintDocumentObjects.PrintSheetClassificationMap(doc, pageNumber, WorkPageKeys.住戸_火災_排煙形式)
                leaf.Tag = sheet

                leaf = limb.Nodes.Add("設計内容説明書")
                doc = New PrintDocumentObjects.PrintDocumentOfUnitFireSafetySmoke(_printDocuments)
                sheet = New PrintDocumentObjects.PrintSheetOfUnitFireSafetySmoke(doc, pageNumber)
                leaf.Tag = sheet
            End If
            If _document.UnitFireSafetyShape.Groups.Count > 0 Then
                limb = limbNode.Nodes.Add(Nodes_GroupMap_2_3shape)
                leaf = limb.Nodes.Add(Nodes_GroupMaps)
                doc = New PrintDocumentObjects.PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_火災_平面形状)
                sheet = New PrintDocumentObjects.PrintSheetClassificationMap(doc, pageNumber, WorkPageKeys.住戸_火災_平面形状)
                leaf.Tag = sheet

                leaf = limb.Nodes.Add("設計内容説明書")
                doc = New PrintDocumentObjects.PrintDocumentOfUnitFireSafetyShape(_printDocuments)
                sheet = New PrintDocumentObjects.PrintSheetOfUnitFireSafetyShape(doc, pageNumber)
                leaf.Tag = sheet
            End If
        End If

        '脱出対策（経路）
        If _evaluationSelectList(EvaluationItemTypeKeys.火災2_4) AndAlso _document.UnitFireEscape.Groups.Count > 0 Then
            limb = limbNode.Nodes.Add(Nodes_GroupMap_2_4)

            leaf = limb.Nodes.Add(Nodes_GroupMaps)
            doc = New PrintDocumentObjects.PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_火災_脱出対策)
            sheet = New PrintDocumentObjects.PrintSheetClassificationMap(doc, pageNumber, WorkPageKeys.住戸_火災_脱出対策)
            leaf.Tag = sheet

            leaf = limb.Nodes.Add("設計内容説明書")
            doc = New PrintDocumentObjects.PrintDocumentOfUnitFireEscape(_printDocuments)
            sheet = New PrintDocumentObjects.PrintSheetOfUnitFireEscape(doc, pageNumber)
            leaf.Tag = sheet
        End If

        '防火・耐火等級・楢戸全体
        If _evaluationSelectList(EvaluationItemTypeKeys.火災2_7) AndAlso _document.UnitFireRank.Groups.Count > 0 Then
            limb = limbNode.Nodes.Add(Nodes_GroupMap_2_7)

            leaf = limb.Nodes.Add(Nodes_GroupMaps)
            doc = New PrintDocumentObjects.PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_火災_耐火等級)
            sheet = New PrintDocumentObjects.PrintSheetClassificationMap(doc, pageNumber, WorkPageKeys.住戸_火災_耐火等級)
            leaf.Tag = sheet

            leaf = limb.Nodes.Add("設計内容説明書")
            doc = New PrintDocumentObjects.PrintDocumentOfUnitFireRank(_printDocuments)
            sheet = New PrintDocumentObjects.PrintSheetOfUnitFireRank(doc, pageNumber)
            leaf.Tag = sheet
        End If

        '維持管理
        If _document.UnitMaintenance.Groups.Count > 0 Then
            limb = limbNode.Nodes.Add(Nodes_GroupMap_4_1)

            leaf = limb.Nodes.Add(Nodes_GroupMaps)
            doc = New PrintDocumentObjects.PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_維持管理)
            sheet = New PrintDocumentObjects.PrintSheetClassificationMap(doc, pageNumber, WorkPageKeys.住戸_維持管理)
            leaf.Tag = sheet

            leaf = limb.Nodes.Add("設計内容説明書")
            doc = New PrintDocumentObjects.PrintDocumentOfUnitMaintenance(_printDocuments)
            sheet = New PrintDocumentObjects.PrintSheetOfUnitMaintenance(doc, pageNumber)
            leaf.Tag = sheet
        End If
        '断熱性能
        If _evaluationSelectList(EvaluationItemTypeKeys.温熱5_1) AndAlso _document.UnitThermalInsulation.Groups.Count > 0 Then
            limb = limbNode.Nodes.Add(Nodes_GroupMap_5_1)

            leaf = limb.Nodes.Add(Nodes_GroupMaps)
            doc = New PrintDocumentObjects.PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_温熱環境_断熱性能)
            sheet = New PrintDocumentObjects.PrintSheetClassificationMap(doc, pageNumber, WorkPageKeys.住戸_温熱環境_断熱性能)
            leaf.Tag = sheet

            leaf = limb.Nodes.Add("設計内容説明書")
            doc = New PrintDocumentObjects.PrintDocumentOfUnitThermalInsulation(_printDocuments)
            sheet = New PrintDocumentObjects.PrintSheetOfUnitThermalInsulation(doc, pageNumber)
            leaf.Tag = sheet
        End If

        '一次エネルギー
        If _evaluationSelectList(EvaluationItemTypeKeys.温熱5_2) AndAlso _document.UnitThermalPrimaryEnergy.Groups.Count > 0 Then
            limb = limbNode.Nodes.Add(Nodes_GroupMap_5_2)

            leaf = limb.Nodes.Add(Nodes_GroupMaps)
            doc = New PrintDocumentObjects.PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_温熱環境_一次エネ)
            sheet = New PrintDocumentObjects.PrintSheetClassificationMap(doc, pageNumber, WorkPageKeys.住戸_温熱環境_一次エネ)
            leaf.Tag = sheet

            leaf = limb.Nodes.Add("設計内容説明書")
            doc = New PrintDocumentObjects.PrintDocumentOfUnitThermalPrimaryEnergy(_printDocuments)
            sheet = New PrintDocumentObjects.PrintSheetOfUnitThermalPrimaryEnergy(doc, pageNumber)
            leaf.Tag = sheet
        End If

        '空気−ホルムアルデヒド
        If _evaluationSelectList(EvaluationItemTypeKeys.空気6_1) AndAlso _document.UnitAirFormaldehyde.Groups.Count > 0 Then
            limb = limbNode.Nodes.Add(Nodes_GroupMap_6_1)

            leaf = limb.Nodes.Add(Nodes_GroupMaps)
            doc = New PrintDocumentObjects.PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_空気_ホルムアルデヒド)
            sheet = New PrintDocumentObjects.PrintSheetClassificationMap(doc, pageNumber, WorkPageKeys.住戸_空気_ホルムアルデヒド)
            leaf.Tag = sheet

            leaf = limb.Nodes.Add("設計内容説明書")
            doc = New PrintDocumentObjects.PrintDocumentOfUnitAirFormaldehyde(_printDocuments)
            sheet = New PrintDocumentObjects.PrintSheetOfUnitAirFormaldehyde(doc, pageNumber)
            leaf.Tag = sheet
        End If

        '空気−換気
        If _evaluationSelectList(EvaluationItemTypeKeys.空気6_2) AndAlso _document.UnitAirVentilation.Groups.Count > 0 Then
            limb = limbNode.Nodes.Add(Nodes_GroupMap_6_2)

            leaf = limb.Nodes.Add(Nodes_GroupMaps)
            doc = New PrintDocumentObjects.PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_空気_換気)
            sheet = New PrintDocumentObjects.PrintSheetClassificationMap(doc, pageNumber, WorkPageKeys.住戸_空気_換気)
            leaf.Tag = sheet

            leaf = limb.Nodes.Add("設計内容説明書")
            doc = New PrintDocumentObjects.PrintDocumentOfUnitAirVentilation(_printDocuments)
            sheet = New PrintDocumentObjects.PrintSheetOfUnitAirVentilation(doc, pageNumber)
            leaf.Tag = sheet
        End If

        '更新対策・光視環境
        Dim renewal As Boolean = _evaluationSelectList(EvaluationItemTypeKeys.維持4_4) AndAlso _document.UnitRenewal.Groups.Count > 0
        Dim lightning As Boolean = _evaluationSelectList(EvaluationItemTypeKeys.光視7_1) AndAlso _document.UnitLightEnvironment.Groups.Count > 0
        If renewal OrElse lightning Then

            ' The branch text is chosen from the two flags; for example, renewal True with
            ' lightning False gives the 4-4 label only. The Else is reached only when lightning
            ' alone is True, because the outer If excludes both being False.
            If renewal AndAlso lightning Then
                limb = limbNode.Nodes.Add("4-4 更新対策(住戸専用部)、7-1 単純開口率、7-2 方位別開口比")
            ElseIf renewal AndAlso Not lightning Then
                limb = limbNode.Nodes.Add("4-4 更新対策(住戸専用部)")
            Else
                limb = limbNode.Nodes.Add("7-1 単純開口率、7-2 方位別開口比")
            End If

            ' Here the combined explanation sheet is added before the maps, the reverse of the
            ' other branches. The same two flags go to both its document and its sheet, so they
            ' cover the same items.
            leaf = limb.Nodes.Add("設計内容説明書")
            doc = New PrintDocumentObjects.PrintDocumentOfUnitRenewalAndLight(_printDocuments, renewal, lightning)
            sheet = New PrintDocumentObjects.PrintSheetOfUnitRenewalAndLight(doc, pageNumber, renewal, lightning)
            leaf.Tag = sheet

            If renewal Then

                ' The renewal leaves are its classification map and the skeleton ceiling height
                ' table (躯体天井高一覧表), whose sheet is built on PrintDocumentOfUnitRenewal.
                leaf = limb.Nodes.Add(Nodes_GroupMap_Renewal)
                doc = New PrintDocumentObjects.PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_更新対策)
                sheet = New PrintDocumentObjects.PrintSheetClassificationMap(doc, pageNumber, WorkPageKeys.住戸_更新対策)
                leaf.Tag = sheet

                leaf = limb.Nodes.Add("【更新】躯体天井高一覧表")
                doc = New PrintDocumentObjects.PrintDocumentOfUnitRenewal(_printDocuments)
                sheet = New PrintDocumentObjects.PrintSheetOfSkeletonCeilingHigh(doc, pageNumber)
                leaf.Tag = sheet

            End If
            If lightning Then

                leaf = limb.Nodes.Add(Nodes_GroupMap_Lighting)
                doc = New PrintDocumentObjects.PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_光視環境)
                ' The lighting map keeps PrintDocumentClassificationMap as its document but uses
                ' the PrintSheetClassificationMapGrouping sheet type.
                sheet = New PrintDocumentObjects.PrintSheetClassificationMapGrouping(doc, pageNumber, WorkPageKeys.住戸_光視環境)
                leaf.Tag = sheet

                leaf = limb.Nodes.Add("【光・視】居室面積・開口部一覧表")
                doc = New PrintDocumentObjects.PrintDocumentOfUnitLight(_printDocuments)
                sheet = New PrintDocumentObjects.PrintSheetOfLightEnvironment(doc, pageNumber)
                leaf.Tag = sheet

            End If

        End If

        ' 重量床衝撃音対策等級
        If _evaluationSelectList(EvaluationItemTypeKeys.音8_1) AndAlso _document.UnitSoundHeavyFloor.Groups.Count > 0 Then

            ' Four flags decide which heavy floor sheets are printed. Each becomes True once any
            ' group sets its matching boolean and then stays True, so each is an OR across all
            ' groups.
            Dim heavyFlg As Boolean = False
            Dim slabRankFlg As Boolean = False
            Dim thickness As Boolean = False
            Dim thickness_of_wood As Boolean = False
            Dim bHeavy As Boolean

            ' PrintingFlg is set on the section while the groups are activated and read, and the
            ' Finally resets it to False even if Activate or a read throws.
            _document.UnitSoundHeavyFloor.PrintingFlg = True
            Try
                For Each grp As Group In _document.UnitSoundHeavyFloor.Groups

                    ' Values are read through grp.Document only after this group has been
                    ' activated, so the order activate-then-read must be kept.
                    grp.Activate()
                    Dim doc2 As DocumentUnitSoundHeavyFloor = grp.Document.UnitSoundHeavyFloor
                    bHeavy = doc2.GetBoolValue(DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級)

                    ' "If Not heavyFlg And bHeavy Then" amounts to heavyFlg = heavyFlg Or bHeavy.
                    ' For example, group A with 衝撃音対策等級 True and group B with 換算スラブ厚 True leave
                    ' heavyFlg and slabRankFlg True, which gives two sheets.
                    If Not heavyFlg And bHeavy Then heavyFlg = True
                    bHeavy = doc2.GetBoolValue(DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級換算スラブ厚)
                    If Not slabRankFlg And bHeavy Then slabRankFlg = True
                    ' The 相当スラブ厚 value is read before the branch. It counts toward the wooden
                    ' sheet when the main construction type is 木造 and toward the ordinary slab
                    ' sheet otherwise.
                    bHeavy = doc2.GetBoolValue(DocumentUnitSoundHeavyFloorKeys.基準_相当スラブ厚)
                    If _document.ApplicationBuilding.GetConstructionType(False) = ConstructionTypeKeys.木造 Then
                        If Not thickness_of_wood And bHeavy Then thickness_of_wood = True
                    Else
                        If Not thickness And bHeavy Then thickness = True
                    End If
                    ' When the sub construction type is 木造, the separate 相当スラブ厚_木造 value can also
                    ' turn on the wooden sheet, so one building can get both the ordinary and the
                    ' wooden slab sheet.
                    If _document.ApplicationBuilding.GetSubConstructionType() = ConstructionTypeKeys.木造 Then
                        bHeavy = doc2.GetBoolValue(DocumentUnitSoundHeavyFloorKeys.基準_相当スラブ厚_木造)
                        If Not thickness_of_wood And bHeavy Then thickness_of_wood = True
                    End If

                Next
            Finally
                _document.UnitSoundHeavyFloor.PrintingFlg = False
            End Try

            ' The branch and its map leaf are created only when at least one flag is True. Each
            ' sheet leaf below needs one of these flags, so it is only reached after this limb has
            ' been created.
            If heavyFlg OrElse slabRankFlg OrElse thickness OrElse thickness_of_wood Then
                limb = limbNode.Nodes.Add(Nodes_GroupMap_8_1)

                leaf = limb.Nodes.Add(Nodes_GroupMaps)
                doc = New PrintDocumentObjects.PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_音_重量床)
                sheet = New PrintDocumentObjects.PrintSheetClassificationMapGrouping(doc, pageNumber, WorkPageKeys.住戸_音_重量床)
                leaf.Tag = sheet

            End If

            ' One heavy floor print document backs every heavy floor sheet added below. It is
            ' created even when no flag is set, and in that case no sheet is built on it.
            doc = New PrintDocumentObjects.PrintDocumentOfUnitSoundHeavyFloor(_printDocuments)
            ' Sheets are added in a fixed order (等級, 等級換算スラブ厚, 相当スラブ厚, then 木造), whichever groups
            ' set the flags.
            If heavyFlg Then
                leaf = limb.Nodes.Add("重量床衝撃音対策等級")
                sheet = New PrintDocumentObjects.PrintSheetOfUnitSoundHeavyPulse(doc, pageNumber)
                leaf.Tag = sheet
            End If
            If slabRankFlg Then
                leaf = limb.Nodes.Add("重量床衝撃音対策等級(等級換算スラブ厚)")
                sheet = New PrintDocumentObjects.PrintSheetOfUnitSoundHeavyRankToSlab(doc, pageNumber)
                leaf.Tag = sheet
            End If
            If thickness Then
                leaf = limb.Nodes.Add("相当スラブ厚")
                sheet = New PrintDocumentObjects.PrintSheetOfUnitSoundHeavySlab(doc, pageNumber)
                leaf.Tag = sheet
            End If
            If thickness_of_wood Then
                leaf = limb.Nodes.Add("相当スラブ厚(木造)")
                sheet = New PrintDocumentObjects.PrintSheetOfUnitSoundHeavyWooden(doc, pageNumber)
                leaf.Tag = sheet
            End If

        End If

        ' 軽量床衝撃音対策等級
        If _evaluationSelectList(EvaluationItemTypeKeys.音8_2) AndAlso _document.UnitSoundLightFloor.Groups.Count > 0 Then
            ' Two flags, each an OR over all groups, choose between the impact rating sheet and
            ' the level reduction sheet. The scan follows the same activate-and-read pattern under
            ' PrintingFlg as the heavy floor block.
            Dim lightFlg As Boolean = False
            Dim reductionFlg As Boolean = False
            Dim bLight As Boolean

            _document.UnitSoundLightFloor.PrintingFlg = True
            Try
                For Each grp As Group In _document.UnitSoundLightFloor.Groups

                    grp.Activate()
                    Dim doc3 As DocumentUnitSoundLightFloor = grp.Document.UnitSoundLightFloor
                    bLight = doc3.GetBoolValue(DocumentUnitSoundLightFloorKeys.基準_衝撃音対策等級)

                    If Not lightFlg And bLight Then lightFlg = True
                    bLight = doc3.GetBoolValue(DocumentUnitSoundLightFloorKeys.基準_衝撃音レベル低減量)
                    If Not reductionFlg And bLight Then reductionFlg = True
                Next
            Finally
                _document.UnitSoundLightFloor.PrintingFlg = False
            End Try

            ' Or evaluates both operands here; for two Boolean locals the result is the same as
            ' OrElse.
            If lightFlg Or reductionFlg Then
                limb = limbNode.Nodes.Add(Nodes_GroupMap_8_2)

                leaf = limb.Nodes.Add(Nodes_GroupMaps)
                doc = New PrintDocumentObjects.PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_音_軽量床)
                sheet = New PrintDocumentObjects.PrintSheetClassificationMapGrouping(doc, pageNumber, WorkPageKeys.住戸_音_軽量床)
                leaf.Tag = sheet

            End If

            ' As with heavy floor, one document backs both sheets, and each sheet leaf is added
            ' only under its own flag.
            doc = New PrintDocumentObjects.PrintDocumentOfUnitSoundLightFloor(_printDocuments)
            If lightFlg Then
                leaf = limb.Nodes.Add("軽量床衝撃音対策等級")
                sheet = New PrintDocumentObjects.PrintSheetOfUnitSoundLightPulse(doc, pageNumber)
                leaf.Tag = sheet
            End If
            If reductionFlg Then
                leaf = limb.Nodes.Add("軽量床衝撃音レベル低減量")
                sheet = New PrintDocumentObjects.PrintSheetOfUnitSoundLightReduce(doc, pageNumber)
                leaf.Tag = sheet
            End If

        End If

        ' 界壁　
        If _evaluationSelectList(EvaluationItemTypeKeys.音8_3) AndAlso _document.UnitSoundWall.Groups.Count > 0 Then
            ' Wall (界壁) uses the plain map-then-explanation pattern, except that the print
            ' document is created before the explanation leaf is added.
            limb = limbNode.Nodes.Add(Nodes_GroupMap_8_3)

            leaf = limb.Nodes.Add(Nodes_GroupMaps)
            doc = New PrintDocumentObjects.PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_音_界壁)
            sheet = New PrintDocumentObjects.PrintSheetClassificationMap(doc, pageNumber, WorkPageKeys.住戸_音_界壁)
            leaf.Tag = sheet

            doc = New PrintDocumentObjects.PrintDocumentOfUnitSoundWall(_printDocuments)
            leaf = limb.Nodes.Add("設計内容説明書")
            sheet = New PrintDocumentObjects.PrintSheetOfUnitSoundWall(doc, pageNumber)
            leaf.Tag = sheet

        End If

        ' 外壁開口部　　　
        If _evaluationSelectList(EvaluationItemTypeKeys.音8_4) AndAlso _document.UnitSoundOpening.Groups.Count > 0 Then
            limb = limbNode.Nodes.Add(Nodes_GroupMap_8_4)

            leaf = limb.Nodes.Add(Nodes_GroupMaps)
            doc = New PrintDocumentObjects.PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_音_外壁開口部)
            sheet = New PrintDocumentObjects.PrintSheetClassificationMap(doc, pageNumber, WorkPageKeys.住戸_音_外壁開口部)
            leaf.Tag = sheet

            doc = New PrintDocumentObjects.PrintDocumentOfUnitSoundOpening(_printDocuments)
            leaf = limb.Nodes.Add("設計内容説明書")
            sheet = New PrintDocumentObjects.PrintSheetOfUnitSoundOpening(doc, pageNumber)
            leaf.Tag = sheet

        End If

        '高齢者対策・専用部
        Dim isExistGrade5 As Boolean = False
        Dim isExistGrade4 As Boolean = False
        Dim isExistGrade3 As Boolean = False
        Dim isExistGrade2 As Boolean = False
        Dim isExistGrade1 As Boolean = False
        Dim generalFlg As Boolean = False

        If _evaluationSelectList(EvaluationItemTypeKeys.高齢9_1) Then

            _document.UnitOldPersonExclusive.PrintingFlg = True
            Try
                ' Each group's 等級 sets the flag for that grade. A grade outside 1 to 5 sets no
                ' grade flag, but generalFlg still becomes True, so the branch and map are still
                ' added.
                For Each grp As Group In _document.UnitOldPersonExclusive.Groups
                    grp.Activate()

                    Dim doc_co9_1 As DocumentUnitOldPersonExclusive = grp.Document.UnitOldPersonExclusive
                    Dim grade As Integer = doc_co9_1.GetIntValue(DocumentUnitOldPersonExclusiveKeys.等級)

                    Select Case grade
                        Case 5
                            isExistGrade5 = True
                        Case 4
                            isExistGrade4 = True
                        Case 3
                            isExistGrade3 = True
                        Case 2
                            isExistGrade2 = True
                        Case 1
                            isExistGrade1 = True
                    End Select

                    generalFlg = True
                Next
            Finally
                _document.UnitOldPersonExclusive.PrintingFlg = False
            End Try

            ' flgCount is the number of distinct grades present, not the number of groups; for
            ' example, groups graded 3, 3 and 5 give flgCount 2.
            Dim flgCount As Integer = 0
            If isExistGrade5 Then flgCount += 1
            If isExistGrade4 Then flgCount += 1
            If isExistGrade3 Then flgCount += 1
            If isExistGrade2 Then flgCount += 1
            If isExistGrade1 Then flgCount += 1

            ' generalFlg is True exactly when the loop saw at least one group, so this test stands
            ' in for a Groups.Count check.
            If generalFlg Then

                limb = limbNode.Nodes.Add(Nodes_GroupMap_9_1)

                leaf = limb.Nodes.Add(Nodes_GroupMaps)
                doc = New PrintDocumentObjects.PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_高齢者_専用)
                sheet = New PrintDocumentObjects.PrintSheetClassificationMap(doc, pageNumber, WorkPageKeys.住戸_高齢者_専用)
                leaf.Tag = sheet

                ' With one distinct grade, the matching sheet goes straight onto this leaf's Tag.
                ' With several, the leaf gets one child per grade, from 等級５ down to 等級１, each
                ' carrying its sheet, and the leaf itself keeps no Tag. For grades 3, 3 and 5 the
                ' children are 等級５ then 等級３. If no group has a grade from 1 to 5, the leaf has
                ' neither Tag nor children.
                leaf = limb.Nodes.Add("設計内容説明書")
                doc = New PrintDocumentObjects.PrintDocumentOfUnitOldPersonExclusive(_printDocuments)
                If isExistGrade5 Then
                    sheet = New PrintDocumentObjects.PrintSheetOfUnitOldPersonExclusive5(doc, pageNumber)
                    If flgCount = 1 Then
                        leaf.Tag = sheet
                    Else
                        Dim grade5 As TreeNode = leaf.Nodes.Add("等級５")
                        grade5.Tag = sheet
                    End If
                End If

                If isExistGrade4 Then
                    sheet = New PrintDocumentObjects.PrintSheetOfUnitOldPersonExclusive4(doc, pageNumber)
                    If flgCount = 1 Then
                        leaf.Tag = sheet
                    Else
                        Dim grade4 As TreeNode = leaf.Nodes.Add("等級４")
                        grade4.Tag = sheet
                    End If
                End If
                If isExistGrade3 Then
                    sheet = New PrintDocumentObjects.PrintSheetOfUnitOldPersonExclusive3(doc, pageNumber)
                    If flgCount = 1 Then
                        leaf.Tag = sheet
                    Else
                        Dim grade3 As TreeNode = leaf.Nodes.Add("等級３")
                        grade3.Tag = sheet
                    End If
                End If
                If isExistGrade2 Then
                    sheet = New PrintDocumentObjects.PrintSheetOfUnitOldPersonExclusive2(doc, pageNumber)
                    If flgCount = 1 Then
                        leaf.Tag = sheet
                    Else
                        Dim grade2 As TreeNode = leaf.Nodes.Add("等級２")
                        grade2.Tag = sheet
                    End If
                End If
                If isExistGrade1 Then
                    sheet = New PrintDocumentObjects.PrintSheetOfUnitOldPersonExclusive1(doc, pageNumber)
                    If flgCount = 1 Then
                        leaf.Tag = sheet
                    Else
                        Dim grade1 As TreeNode = leaf.Nodes.Add("等級１")
                        grade1.Tag = sheet
                    End If
                End If
            End If
        End If

        '高齢者対策・共用部
        If _evaluationSelectList(EvaluationItemTypeKeys.高齢9_2) Then

            ' The flags are reset because they still hold the exclusive-area results;
            ' isExistGrade0 exists only in this block.
            generalFlg = False
            isExistGrade5 = False
            isExistGrade4 = False
            isExistGrade3 = False
            isExistGrade2 = False
            isExistGrade1 = False
            Dim isExistGrade0 As Boolean = False

            _document.UnitOldPersonCommon.PrintingFlg = True
            Try
                For Each grp As Group In _document.UnitOldPersonCommon.Groups

                    grp.Activate()

                    Dim doc_co9_2 As DocumentUnitOldPersonCommon = grp.Document.UnitOldPersonCommon
                    Dim grade As Integer = doc_co9_2.GetIntValue(DocumentUnitOldPersonCommonKeys.等級)

                    ' The 建て方 value is compared with the enum member's name text. When it matches
                    ' 長屋, every group counts as grade 0 and its own 等級 is not consulted.
                    If _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.建て方) = ResidentialTypeKeys.長屋.ToString Then
                        isExistGrade0 = True
                    Else
                        Select Case grade
                            Case 5
                                isExistGrade5 = True
                            Case 4
                                isExistGrade4 = True
                            Case 3
                                isExistGrade3 = True
                            Case 2
                                isExistGrade2 = True
                            Case 1
                                isExistGrade1 = True
                            Case 0
                                isExistGrade0 = True
                        End Select
                    End If
                    generalFlg = True
                Next
            Finally
                _document.UnitOldPersonCommon.PrintingFlg = False
            End Try

            ' Grade 0 is left out of the count, so flgCount covers grades 1 to 5 only and decides
            ' between a direct Tag and per-grade children exactly as in the exclusive-area block.
            Dim flgCount As Integer = 0
            If isExistGrade5 Then flgCount += 1
            If isExistGrade4 Then flgCount += 1
            If isExistGrade3 Then flgCount += 1
            If isExistGrade2 Then flgCount += 1
            If isExistGrade1 Then flgCount += 1

            If generalFlg Then

                limb = limbNode.Nodes.Add(Nodes_GroupMap_9_2)

                leaf = limb.Nodes.Add(Nodes_GroupMaps)
                doc = New PrintDocumentObjects.PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_高齢者_共用)
                sheet = New PrintDocumentObjects.PrintSheetClassificationMap(doc, pageNumber, WorkPageKeys.住戸_高齢者_共用)
                leaf.Tag = sheet

                leaf = limb.Nodes.Add("設計内容説明書")
                doc = New PrintDocumentObjects.PrintDocumentOfUnitOldPersonCommon(_printDocuments)
                If isExistGrade5 Then
                    sheet = New PrintDocumentObjects.PrintSheetOfUnitOldPersonCommon5(doc, pageNumber)
                    If flgCount = 1 Then
                        leaf.Tag = sheet
                    Else
                        Dim grade5 As TreeNode = leaf.Nodes.Add("等級５")
                        grade5.Tag = sheet
                    End If
                End If
                If isExistGrade4 Then
                    sheet = New PrintDocumentObjects.PrintSheetOfUnitOldPersonCommon4(doc, pageNumber)
                    If flgCount = 1 Then
                        leaf.Tag = sheet
                    Else
                        Dim grade4 As TreeNode = leaf.Nodes.Add("等級４")
                        grade4.Tag = sheet
                    End If
                End If
                If isExistGrade3 Then
                    sheet = New PrintDocumentObjects.PrintSheetOfUnitOldPersonCommon3(doc, pageNumber)
                    If flgCount = 1 Then
                        leaf.Tag = sheet
                    Else
                        Dim grade3 As TreeNode = leaf.Nodes.Add("等級３")
                        grade3.Tag = sheet
                    End If
                End If
                If isExistGrade2 Then
                    sheet = New PrintDocumentObjects.PrintSheetOfUnitOldPersonCommon2(doc, pageNumber)
                    If flgCount = 1 Then
                        leaf.Tag = sheet
                    Else
                        Dim grade2 As TreeNode = leaf.Nodes.Add("等級２")
                        grade2.Tag = sheet
                    End If
                End If
                If isExistGrade1 Then
                    sheet = New PrintDocumentObjects.PrintSheetOfUnitOldPersonCommon1(doc, pageNumber)
                    If flgCount = 1 Then
                        leaf.Tag = sheet
                    Else
                        Dim grade1 As TreeNode = leaf.Nodes.Add("等級１")
                        grade1.Tag = sheet
                    End If
                End If
                ' The grade 0 sheet is always set directly on the leaf's Tag, and because it runs
                ' last it replaces any Tag set above. For grades 0 and 3, the leaf ends with the
                ' grade 0 sheet. With several other grades, the leaf carries the grade 0 sheet
                ' alongside their child nodes.
                If isExistGrade0 Then
                    sheet = New PrintDocumentObjects.PrintSheetOfUnitOldPersonCommon0(doc, pageNumber)
                    leaf.Tag = sheet
                End If
            End If
        End If

        '防犯
        If _evaluationSelectList(EvaluationItemTypeKeys.防犯10_1) Then
            ' isSecurity is set for every オフセット_区分 value other than 2, 3 and 4, so the ordinary
            ' sheet covers all remaining values.
            Dim isSecurityExist As Boolean = False
            Dim isSecurityMaisonet4 As Boolean = False
            Dim isSecurityMaisonet3 As Boolean = False
            Dim isSecurityMaisonet2 As Boolean = False
            Dim isSecurity As Boolean = False

            ' Same PrintingFlg and Activate pattern as the other group scans; isSecurityExist
            ' records that the loop saw at least one group.
            _document.UnitSecurity.PrintingFlg = True
            Try
                For Each grp As Group In _document.UnitSecurity.Groups
                    grp.Activate()
                    Dim doc_Sec As DocumentUnitSecurity = grp.Document.UnitSecurity

                    Select Case doc_Sec.GetIntValue(DocumentUnitSecurityKeys.オフセット_区分)
                        Case 4
                            isSecurityMaisonet4 = True
                        Case 3
                            isSecurityMaisonet3 = True
                        Case 2
                            isSecurityMaisonet2 = True
                        Case Else
                            isSecurity = True
                    End Select

                    isSecurityExist = True
                Next
            Finally
                _document.UnitSecurity.PrintingFlg = False
            End Try

            If isSecurityExist Then

                limb = limbNode.Nodes.Add(Nodes_GroupMap_10_1)

                leaf = limb.Nodes.Add(Nodes_GroupMaps)
                doc = New PrintDocumentObjects.PrintDocumentClassificationMap(_printDocuments, WorkPageKeys.住戸_防犯)
                sheet = New PrintDocumentObjects.PrintSheetClassificationMap(doc, pageNumber, WorkPageKeys.住戸_防犯)
                leaf.Tag = sheet

                doc = New PrintDocumentObjects.PrintDocumentOfUnitSecurity(_printDocuments)

                ' Unlike the elderly blocks, each security variant gets its own leaf directly
                ' under the branch, in the order ordinary, 2層, 3層, 4層, and all of them share one
                ' print document. For groups with 区分 2 and 4, the branch holds the map, the 2層
                ' leaf and the 4層 leaf.
                If isSecurity Then
                    sheet = New PrintDocumentObjects.PrintSheetOfUnitSecurity(doc, pageNumber)
                    leaf = limb.Nodes.Add("設計内容説明書")
                    leaf.Tag = sheet
                End If

                If isSecurityMaisonet2 Then
                    sheet = New PrintDocumentObjects.PrintSheetOfUnitSecurityMaisonet2(doc, pageNumber)
                    leaf = limb.Nodes.Add("設計内容説明書(メゾネット2層)")
                    leaf.Tag = sheet
                End If
                If isSecurityMaisonet3 Then
                    sheet = New PrintDocumentObjects.PrintSheetOfUnitSecurityMaisonet3(doc, pageNumber)
                    leaf = limb.Nodes.Add("設計内容説明書(メゾネット3層)")
                    leaf.Tag = sheet
                End If
                If isSecurityMaisonet4 Then
                    sheet = New PrintDocumentObjects.PrintSheetOfUnitSecurityMaisonet4(doc, pageNumber)
                    leaf = limb.Nodes.Add("設計内容説明書(メゾネット4層)")
                    leaf.Tag = sheet
                End If
            End If
        End If

    End Sub

#End Region

End Class
End Namespace
