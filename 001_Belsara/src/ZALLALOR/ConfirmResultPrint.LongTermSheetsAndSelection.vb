' Builds the print-selection tree and turns the user's ticks into a list of print documents with
' their selected sheets. Each Grouping routine creates one print document over _printDocuments and
' one PageNumber, then builds every sheet for that group against that same pair and stores each
' sheet in a tree node's Tag. SetPrintDocument walks the checked leaves, groups their sheets by
' BookBase reference, and uses MapDetailSheetSelect to append per-room group-map detail sheets
' through the shared _mapDetailSheet field. The select-all, cancel and AfterCheck handlers cascade
' check states with setNodeCondition and enable the print, preview and PDF buttons from the button
' pressed or from findCheckedNode. Check_General checks whether a group-map work page involves a
' given room or a changed room.
Option Strict On
Option Explicit On

Namespace ZALLALOR
Partial Public Class ConfirmResultPrint
    Inherits ZALLALOR.WorkPageFormBase

    '印刷対象文書のコレクション。（全計算書 ＋ 全認定シート）

#Region "Constants"

#End Region

    ''' <summary>
    ''' Adds the long-term child nodes under limbNode. The cover is always added. The
    ''' design-description sheet and the renewal ceiling-height table are added only when their
    ''' conditions hold, so the number of children varies from one to three.
    ''' </summary>
    Private Sub GroupingLongTerm(ByRef limbNode As TreeNode)
        Dim longTermDocument As Belsara.PrintDocumentObjects.PrintDocumentBase = Nothing
        Dim printSheet As Belsara.PrintDocumentObjects.PrintSheetBase = Nothing
        Dim limbChild As TreeNode = Nothing
        Dim pageNo As Belsara.PrintDocumentObjects.PrintSheetBase.PageNumber = Nothing

        pageNo = New Belsara.PrintDocumentObjects.PrintSheetBase.PageNumber
        ' One document and one PageNumber instance are shared by every sheet built below.
        ' SetPrintDocument later groups checked sheets by their BookBase reference.
        longTermDocument = New Belsara.PrintDocumentObjects.PrintDocumentOfLongTerm(Me._printDocuments)

        With Me._itemTree

            '常に印刷できる
            printSheet = New Belsara.PrintDocumentObjects.PrintSheetOfLongTermCover(CType(longTermDocument, Belsara.PrintDocumentObjects.PrintDocumentOfLongTerm), pageNo)
            limbChild = limbNode.Nodes.Add("表紙(長期使用構造等)")
            limbChild.Tag = printSheet

            '設計内容説明書
            If Me._document.LongTermDeterioration.DataDictionary.Count > 0 AndAlso _
                Me._document.LongTermEarthquake.DataDictionary.Count > 0 AndAlso _
                Me._document.LongTermVariability.DataDictionary.Count > 0 AndAlso _
                Me._document.LongTermMaintenance.DataDictionary.Count > 0 AndAlso _
                Me._document.LongTermOldPerson.DataDictionary.Count > 0 AndAlso _
                Me._document.LongTermEco.DataDictionary.Count > 0 Then

                ' Reached only when all six long-term data dictionaries hold at least one entry.
                ' If any one is empty, this node is left out of the tree entirely rather than
                ' added unchecked.
                printSheet = New Belsara.PrintDocumentObjects.PrintSheetOfLongTermSecurity(CType(longTermDocument, Belsara.PrintDocumentObjects.PrintDocumentOfLongTerm), pageNo)
                limbChild = limbNode.Nodes.Add("設計内容説明書")
                limbChild.Tag = printSheet

            End If

            '【更新】躯体天井高一覧表
            If CType(Me._document.Properties.TimingOfApplication, Belsara.DocumentObjects.TimingOfApplicationKeys) >= Belsara.DocumentObjects.TimingOfApplicationKeys.更新申請 Then
                ' The enclosing test uses the numeric order of TimingOfApplicationKeys, so 更新申請
                ' and every later key qualify. Inside it, the table is added when 維持4_4 is not
                ' selected. It is also added when the application building has the 区分所有住宅の該当 key
                ' and its stored text is exactly "False". With 維持4_4 selected and the key absent,
                ' the sheet is skipped. The building data here is read from _root.ActiveDocument,
                ' not from Me._document.
                If Not Me._document.EvaluationItemSelectedStates(Belsara.FixedDataObjects.EvaluationItemTypeKeys.維持4_4).Selected OrElse _
                   (_root.ActiveDocument.ApplicationBuilding.BaseContainsKey(Belsara.DocumentObjects.DocumentApplicationBuildingKeys.区分所有住宅の該当) _
                    AndAlso _root.ActiveDocument.ApplicationBuilding.GetValue(Belsara.DocumentObjects.DocumentApplicationBuildingKeys.区分所有住宅の該当) = "False") Then
                    printSheet = New Belsara.PrintDocumentObjects.PrintSheetOfLongTermSkeletonCeilingHigh(CType(longTermDocument, Belsara.PrintDocumentObjects.PrintDocumentOfLongTerm), pageNo)
                    limbChild = limbNode.Nodes.Add("【更新】躯体天井高一覧表")
                    limbChild.Tag = printSheet
                End If
            End If

        End With

    End Sub

    ''' <summary>
    ''' Puts the evaluation sheet on limbNode itself instead of adding children. If the node has no
    ''' children, SetPrintDocument treats it as a printable leaf.
    ''' </summary>
    Private Sub GroupingEvaluation(ByRef limbNode As TreeNode)

        Dim longTermDocument As Belsara.PrintDocumentObjects.PrintDocumentBase = Nothing
        Dim printSheet As Belsara.PrintDocumentObjects.PrintSheetBase = Nothing
        Dim pageNo As Belsara.PrintDocumentObjects.PrintSheetBase.PageNumber = Nothing

        pageNo = New Belsara.PrintDocumentObjects.PrintSheetBase.PageNumber
        longTermDocument = New Belsara.PrintDocumentObjects.PrintDocumentOfEvaluation(Me._printDocuments)

        printSheet = New Belsara.PrintDocumentObjects.PrintSheetOfEvaluation(CType(longTermDocument, Belsara.PrintDocumentObjects.PrintDocumentOfEvaluation), pageNo)
        limbNode.Tag = printSheet

    End Sub

    ''' <summary>
    ''' Adds the seven certification-application nodes under limbNode in a fixed order, and the
    ''' order of the Add calls is the order shown in the tree. Every sheet shares one appliance
    ''' document whose form kind is chosen first.
    ''' </summary>
    Private Sub GroupingLongTermAppliance(ByRef limbNode As TreeNode)
        Dim longTermApplianceDocument As Belsara.PrintDocumentObjects.PrintDocumentBase = Nothing
        Dim printSheet As Belsara.PrintDocumentObjects.PrintSheetBase = Nothing
        Dim limbChild As TreeNode = Nothing
        Dim pageNo As Belsara.PrintDocumentObjects.PrintSheetBase.PageNumber = Nothing
        Dim applianceKindNo As Belsara.PrintDocumentObjects.LongTermApplianceTypes = Nothing
        pageNo = New Belsara.PrintDocumentObjects.PrintSheetBase.PageNumber
        ' The form defaults to No4 and switches to No1 only when 認定申請書の様式 reads exactly 1. For
        ' example, a value of 1 gives No1, while 0 or 2 keeps No4.
        applianceKindNo = Belsara.PrintDocumentObjects.LongTermApplianceTypes.No4

        If _document.LongTermApplication.GetIntValue(Belsara.DocumentObjects.DocumentLongTermApplicationKeys.認定申請書の様式) = 1 Then
            applianceKindNo = Belsara.PrintDocumentObjects.LongTermApplianceTypes.No1
        End If

        longTermApplianceDocument = New Belsara.PrintDocumentObjects.PrintDocumentOfLongTermAppliance(applianceKindNo, Me._printDocuments)

        With Me._itemTree

            printSheet = New Belsara.PrintDocumentObjects.PrintSheetOfLongTermAppliance1(longTermApplianceDocument, pageNo)
            limbChild = limbNode.Nodes.Add("第一面")
            limbChild.Tag = printSheet

            printSheet = New Belsara.PrintDocumentObjects.PrintSheetOfLongTermAppliance2(longTermApplianceDocument, pageNo)
            limbChild = limbNode.Nodes.Add("第二面")
            limbChild.Tag = printSheet

            printSheet = New Belsara.PrintDocumentObjects.PrintSheetOfLongTermAppliance4(longTermApplianceDocument, pageNo)
            limbChild = limbNode.Nodes.Add("第四面")
            limbChild.Tag = printSheet

            printSheet = New Belsara.PrintDocumentObjects.PrintSheetOfLongTermAppliance1Multi(longTermApplianceDocument, pageNo)
            limbChild = limbNode.Nodes.Add("第一面別紙")
            limbChild.Tag = printSheet

            '評価の第三面（別紙）
            printSheet = New Belsara.PrintDocumentObjects.PrintSheetOfApplication3EvaluationItem(DirectCast(longTermApplianceDocument, Belsara.PrintDocumentObjects.PrintDocumentOfLongTermAppliance), pageNo)
            ' The evaluation third-page sheet needs the concrete appliance document type, hence
            ' the DirectCast of the shared document.
            limbChild = limbNode.Nodes.Add("評価の第三面（別紙）※1")
            limbChild.Tag = printSheet

            '評価の第四面
            printSheet = New Belsara.PrintDocumentObjects.PrintSheetOfApplication4(longTermApplianceDocument, pageNo)
            limbChild = limbNode.Nodes.Add("評価の第四面※1")
            limbChild.Tag = printSheet

            '委任状
            printSheet = New Belsara.PrintDocumentObjects.PrintSheetOfLongTermAppliancePoa(longTermApplianceDocument, pageNo)
            limbChild = limbNode.Nodes.Add("委任状")
            limbChild.Tag = printSheet

            ' The label is shown whenever the appliance group is built. Nothing in this code hides
            ' it again.
            Me._longTermApplianceInfoLabel.Visible = True
        End With
    End Sub

    ''' <summary>
    ''' Like GroupingEvaluation, this tags limbNode directly, so the government sheet is one
    ''' selectable entry with no children.
    ''' </summary>
    Private Sub GroupingLongTermForGovernment(ByRef limbNode As TreeNode)
        Dim longTermDocument As Belsara.PrintDocumentObjects.PrintDocumentBase = Nothing
        Dim printSheet As Belsara.PrintDocumentObjects.PrintSheetBase = Nothing
        Dim pageNo As Belsara.PrintDocumentObjects.PrintSheetBase.PageNumber = Nothing

        pageNo = New Belsara.PrintDocumentObjects.PrintSheetBase.PageNumber
        longTermDocument = New Belsara.PrintDocumentObjects.PrintDocumentOfLongTermForGovernment(Me._printDocuments)

        '常に印刷できる
        printSheet = New Belsara.PrintDocumentObjects.PrintSheetOfLongTermForGovernment(CType(longTermDocument, Belsara.PrintDocumentObjects.PrintDocumentOfLongTermForGovernment), pageNo)
        limbNode.Tag = printSheet

    End Sub

    ''' <summary>
    ''' Tags limbNode with the modified-contents sheet on its own document and page number, the same
    ''' pattern as the government sheet.
    ''' </summary>
    Private Sub modifiedContents(ByRef limbNode As TreeNode)
        Dim printDocuments As Belsara.PrintDocumentObjects.PrintDocumentBase = Nothing
        Dim printSheet As Belsara.PrintDocumentObjects.PrintSheetBase = Nothing
        Dim pageNo As Belsara.PrintDocumentObjects.PrintSheetBase.PageNumber = Nothing

        pageNo = New Belsara.PrintDocumentObjects.PrintSheetBase.PageNumber
        printDocuments = New Belsara.PrintDocumentObjects.PrintDocumentOfModifiedContents(Me._printDocuments)

        '常に印刷できる
        printSheet = New Belsara.PrintDocumentObjects.PrintSheetOfModifiedContents(CType(printDocuments, Belsara.PrintDocumentObjects.PrintDocumentOfModifiedContents), pageNo)
        limbNode.Tag = printSheet

    End Sub

    ''' <summary>
    ''' 指定された範囲の事前相談シート申請概要（確認申請用）の値チェック
    ''' </summary>
    Private Function CheckInputForSummary(ByVal keyFrom As Belsara.DocumentObjects.DocumentApplicationSummaryKeys, _
     ByVal keyTo As Belsara.DocumentObjects.DocumentApplicationSummaryKeys) As Boolean
        Dim summarytext As String

        ' Walks the enum range through its integer values, inclusive at both ends. It returns True
        ' at the first key whose trimmed value is non-empty. For example, keys 3 to 5 holding "",
        ' "  " and "x" return True at key 5. If keyFrom is greater than keyTo, the loop never runs
        ' and the result is False.
        For i As Integer = CType(keyFrom, Integer) To CType(keyTo, Integer)

            summarytext = _
                _document.ApplicationSummary.GetValue(CType(i, Belsara.DocumentObjects.DocumentApplicationSummaryKeys))

            If summarytext.Trim.Length > 0 Then Return True ' 1つでも非空白があれば即リターン
        Next

        Return False

    End Function
    ''' <summary>
    ''' 選択されている印刷用シートのリストを作成する。
    ''' </summary>
    Protected Sub SetPrintDocument(ByVal targetNodes As System.Windows.Forms.TreeNodeCollection, ByRef printDocumentList As List(Of Belsara.PrintDocumentObjects.PrintDocumentBase))

        ' Recursive: only leaf nodes are examined, so a parent's own Tag and Checked state never
        ' add anything. Leaves with no Tag or that are unchecked are skipped.
        Dim sheet As Belsara.PrintDocumentObjects.PrintSheetBase = Nothing
        Dim flg As Boolean = False

        For Each node As System.Windows.Forms.TreeNode In targetNodes
            If node.Nodes.Count = 0 Then
                If node.Tag Is Nothing = False Then
                    If node.Checked Then

                        sheet = TryCast(node.Tag, Belsara.PrintDocumentObjects.PrintSheetBase)
                        flg = False

                        ' Books are matched by reference with Is, so each distinct book enters the
                        ' list once per pass. Its SelectedSheets is cleared only on that first
                        ' encounter, before any of its sheets are added. This drops selections
                        ' left over from an earlier call without losing sheets added earlier in
                        ' the same pass.
                        For Each doc As Belsara.PrintDocumentObjects.PrintDocumentBase In printDocumentList
                            If doc Is sheet.BookBase Then
                                flg = True
                                Exit For
                            End If
                        Next

                        If flg = False Then
                            printDocumentList.Add(sheet.BookBase)
                            sheet.BookBase.SelectedSheets.Clear()
                        End If
                        ' The design-description sheet is not added to SelectedSheets. Instead it
                        ' is handed to _longTermSheet through SetSheets, while its book is still
                        ' entered in the list above. _longTermSheet is created once and reused on
                        ' later calls.
                        If TypeOf sheet Is Belsara.PrintDocumentObjects.PrintSheetOfLongTermSecurity Then
                            If _longTermSheet Is Nothing Then
                                _longTermSheet = New Belsara.PrintDocumentObjects.PrintSheetOfLongTermSecurity221001
                            End If
                            _longTermSheet.SetSheets(_document, sheet)

                        Else
                            sheet.BookBase.SelectedSheets.Add(sheet)
                            ' For the three group-map node texts, the detail sheet from
                            ' MapDetailSheetSelect is added right after the map sheet itself, so
                            ' it follows the map in SelectedSheets. When no detail sheet matches,
                            ' only the map sheet is added.
                            Select Case node.Text
                                Case Nodes_GroupMaps, _
                                     Nodes_GroupMap_Renewal, _
                                     Nodes_GroupMap_Lighting                    ' グループ分類図
                                    ' 右クリック印刷、及びチェックボックスの親選択で印刷対象とする。
                                    MapDetailSheetSelect(node.Text, node.Parent.Text)
                                    If _mapDetailSheet IsNot Nothing Then
                                        sheet.BookBase.SelectedSheets.Add(_mapDetailSheet)
                                    End If

                            End Select
                        End If
                    End If
                End If
            Else
                SetPrintDocument(node.Nodes, printDocumentList)
            End If
        Next
    End Sub

    ''' <summary>
    ''' 各部屋単位の「グループ分類図」（図面を含むシート）を作成します。
    ''' </summary>
    Private Sub MapDetailSheetSelect(ByVal NodeName As String, ByVal ParentNode As String)
        ' Returns its result through the _mapDetailSheet field rather than a return value. Every
        ' path assigns the field, so a stale sheet from the previous call never survives. Each
        ' call builds a new classification-map document and page number, and that document is not
        ' entered in the print list.
        Dim unitNodeDocument As Belsara.PrintDocumentObjects.PrintDocumentBase = Nothing
        Dim pageNo As Belsara.PrintDocumentObjects.PrintSheetBase.PageNumber = Nothing

        pageNo = New Belsara.PrintDocumentObjects.PrintSheetBase.PageNumber
        unitNodeDocument = New Belsara.PrintDocumentObjects.PrintDocumentClassificationMap(Me._printDocuments, WorkPageKeys.None)

        ' The renewal and lighting maps are chosen by the node's own text. The generic group-map
        ' node is resolved by its parent's text. For example, a Nodes_GroupMaps node under a
        ' Nodes_GroupMap_6_2 parent yields a detail sheet for 住戸_空気_換気.
        Select Case NodeName
            Case Nodes_GroupMap_Renewal  ' 【更新】グループ分類図
                _mapDetailSheet = New Belsara.PrintDocumentObjects.PrintSheetClassificationMapDetail(unitNodeDocument, pageNo, WorkPageKeys.住戸_更新対策)
            Case Nodes_GroupMap_Lighting ' 【光・視】グループ分類図

                _mapDetailSheet = New Belsara.PrintDocumentObjects.PrintSheetClassificationMapDetail(unitNodeDocument, pageNo, WorkPageKeys.住戸_光視環境)

            Case Nodes_GroupMaps         ' グループ分類図

                Select Case ParentNode

                    Case Nodes_GroupMap_2_1 ' 2-1 感知警報(自住戸)
                        _mapDetailSheet = New Belsara.PrintDocumentObjects.PrintSheetClassificationMapDetail(unitNodeDocument, pageNo, WorkPageKeys.住戸_火災_感知警報_自住戸)

                    Case Nodes_GroupMap_2_2 ' 2-2 感知警報(他住戸)
                        _mapDetailSheet = New Belsara.PrintDocumentObjects.PrintSheetClassificationMapDetail(unitNodeDocument, pageNo, WorkPageKeys.住戸_火災_感知警報_他住戸)

                    Case Nodes_GroupMap_2_3smoke ' 2-3 避難安全対策(排煙方式)
                        _mapDetailSheet = New Belsara.PrintDocumentObjects.PrintSheetClassificationMapDetail(unitNodeDocument, pageNo, WorkPageKeys.住戸_火災_排煙形式)

                    Case Nodes_GroupMap_2_3shape ' 2-3 避難安全対策(平面形状)
                        _mapDetailSheet = New Belsara.PrintDocumentObjects.PrintSheetClassificationMapDetail(unitNodeDocument, pageNo, WorkPageKeys.住戸_火災_平面形状)

                    Case Nodes_GroupMap_2_4 '2-4 脱出対策
                        _mapDetailSheet = New Belsara.PrintDocumentObjects.PrintSheetClassificationMapDetail(unitNodeDocument, pageNo, WorkPageKeys.住戸_火災_脱出対策)

                    Case Nodes_GroupMap_2_7 ' 2-7 耐火等級(界壁及び界床)
                        _mapDetailSheet = New Belsara.PrintDocumentObjects.PrintSheetClassificationMapDetail(unitNodeDocument, pageNo, WorkPageKeys.住戸_火災_耐火等級)

                    Case Nodes_GroupMap_4_1 ' 4-1 維持管理(専用配管)
                        _mapDetailSheet = New Belsara.PrintDocumentObjects.PrintSheetClassificationMapDetail(unitNodeDocument, pageNo, WorkPageKeys.住戸_維持管理)

                    Case Nodes_GroupMap_5_1 ' 5-1 断熱等性能等級
                        _mapDetailSheet = New Belsara.PrintDocumentObjects.PrintSheetClassificationMapDetail(unitNodeDocument, pageNo, WorkPageKeys.住戸_温熱環境_断熱性能)

                    Case Nodes_GroupMap_5_2 ' 5-2 一次エネルギー消費量等級
                        _mapDetailSheet = New Belsara.PrintDocumentObjects.PrintSheetClassificationMapDetail(unitNodeDocument, pageNo, WorkPageKeys.住戸_温熱環境_一次エネ)

                    Case Nodes_GroupMap_6_1 '6-1 ホルムアルデヒド対策
                        _mapDetailSheet = New Belsara.PrintDocumentObjects.PrintSheetClassificationMapDetail(unitNodeDocument, pageNo, WorkPageKeys.住戸_空気_ホルムアルデヒド)

                    Case Nodes_GroupMap_6_2 ' 6-2 換気対策
                        _mapDetailSheet = New Belsara.PrintDocumentObjects.PrintSheetClassificationMapDetail(unitNodeDocument, pageNo, WorkPageKeys.住戸_空気_換気)

                    Case Nodes_GroupMap_8_1 ' 8-1 重量床衝撃音対策等級
                        _mapDetailSheet = New Belsara.PrintDocumentObjects.PrintSheetClassificationMapDetail(unitNodeDocument, pageNo, WorkPageKeys.住戸_音_重量床)

                    Case Nodes_GroupMap_8_2 ' 8-2 軽量床衝撃音対策等級
                        _mapDetailSheet = New Belsara.PrintDocumentObjects.PrintSheetClassificationMapDetail(unitNodeDocument, pageNo, WorkPageKeys.住戸_音_軽量床)

                    Case Nodes_GroupMap_8_3 ' 8-3 透過損失等級（界壁）
                        _mapDetailSheet = New Belsara.PrintDocumentObjects.PrintSheetClassificationMapDetail(unitNodeDocument, pageNo, WorkPageKeys.住戸_音_界壁)

                    Case Nodes_GroupMap_8_4 ' 8-4 透過損失等級（外壁開口部）
                        _mapDetailSheet = New Belsara.PrintDocumentObjects.PrintSheetClassificationMapDetail(unitNodeDocument, pageNo, WorkPageKeys.住戸_音_外壁開口部)

                    Case Nodes_GroupMap_9_1 ' 9-1 高齢者への配慮(専用部分)
                        _mapDetailSheet = New Belsara.PrintDocumentObjects.PrintSheetClassificationMapDetail(unitNodeDocument, pageNo, WorkPageKeys.住戸_高齢者_専用)

                    Case Nodes_GroupMap_9_2 ' 9-2 高齢者への配慮(共用部分)
                        _mapDetailSheet = New Belsara.PrintDocumentObjects.PrintSheetClassificationMapDetail(unitNodeDocument, pageNo, WorkPageKeys.住戸_高齢者_共用)

                    Case Nodes_GroupMap_10_1 ' 10-1 防犯に関すること
                        _mapDetailSheet = New Belsara.PrintDocumentObjects.PrintSheetClassificationMapDetail(unitNodeDocument, pageNo, WorkPageKeys.住戸_防犯)

                    ' Any parent text not listed leaves Nothing, and SetPrintDocument then adds no
                    ' detail sheet.
                    Case Else
                        _mapDetailSheet = Nothing
                End Select
            Case Else
                _mapDetailSheet = Nothing
        End Select

    End Sub

    ''' <summary>
    ''' Sets Checked on every node in the subtree, recursively. Nodes tagged with
    ''' PrintSheetOfLightFitting are the one exception: they can be unchecked here but never
    ''' checked. As a result, select-all leaves them as they were, while cancel clears them.
    ''' </summary>
    Private Sub setNodeCondition(ByVal targetNodes As System.Windows.Forms.TreeNodeCollection, ByVal condition As Boolean)
        For Each currentNode As TreeNode In targetNodes
            If (currentNode.Tag Is Nothing = False) AndAlso TypeOf currentNode.Tag Is Belsara.PrintDocumentObjects.PrintSheetOfLightFitting Then
                If condition = False Then
                    currentNode.Checked = condition
                End If
            Else
                currentNode.Checked = condition
            End If
            If Not currentNode.Nodes.Count = 0 Then
                setNodeCondition(currentNode.Nodes, condition)
            End If

        Next

    End Sub

    ''' <summary>
    ''' Returns True as soon as any leaf is checked. A parent's own Checked state is ignored when it
    ''' has children. For example, a checked parent whose children are all unchecked gives False,
    ''' and an empty collection also gives False.
    ''' </summary>
    Private Function findCheckedNode(ByVal targetNodes As System.Windows.Forms.TreeNodeCollection) As Boolean

        Dim flg As Boolean

        For Each currentNode As TreeNode In targetNodes
            If Not currentNode.Nodes.Count = 0 Then
                flg = findCheckedNode(currentNode.Nodes)
                If flg = True Then
                    Return True
                End If
            ElseIf currentNode.Checked = True Then
                Return True
            End If
        Next

        Return False

    End Function


    ''' <summary>
    ''' 「グループ分類図」に対して右クリック印刷するとき、その後にリストの再作成をするのか判定する
    ''' </summary>
    Private Function Check_General(ByVal workPageKey As WorkPageKeys, ByVal roomText As String) As Boolean
        ' Maps the work page key to its unit group document. A key not listed leaves unitGroup as
        ' Nothing, so the result is False.
        Dim returnResult As Boolean = False
        Dim unitGroup As Belsara.DocumentObjects.GroupDocumentBase = Nothing

        Select Case workPageKey
            Case WorkPageKeys.住戸_火災_感知警報_自住戸
                unitGroup = Me._document.UnitFireSensorAlarm
            Case WorkPageKeys.住戸_火災_感知警報_他住戸
                unitGroup = Me._document.UnitFireSensorAlarmOther
            Case WorkPageKeys.住戸_火災_排煙形式
                unitGroup = Me._document.UnitFireSafetySmoke
            Case WorkPageKeys.住戸_火災_平面形状
                unitGroup = Me._document.UnitFireSafetyShape
            Case WorkPageKeys.住戸_火災_脱出対策
                unitGroup = Me._document.UnitFireEscape
            Case WorkPageKeys.住戸_火災_耐火等級
                unitGroup = Me._document.UnitFireRank
            Case WorkPageKeys.住戸_維持管理
                unitGroup = Me._document.UnitMaintenance
            Case WorkPageKeys.住戸_更新対策
                unitGroup = Me._document.UnitRenewal
            Case WorkPageKeys.住戸_温熱環境_断熱性能
                unitGroup = Me._document.UnitThermalInsulation
            Case WorkPageKeys.住戸_温熱環境_一次エネ
                unitGroup = Me._document.UnitThermalPrimaryEnergy
            Case WorkPageKeys.住戸_空気_ホルムアルデヒド
                unitGroup = Me._document.UnitAirFormaldehyde
            Case WorkPageKeys.住戸_空気_換気
                unitGroup = Me._document.UnitAirVentilation
            Case WorkPageKeys.住戸_光視環境
                unitGroup = Me._document.UnitLightEnvironment
            Case WorkPageKeys.住戸_音_重量床
                unitGroup = Me._document.UnitSoundHeavyFloor
            Case WorkPageKeys.住戸_音_軽量床
                unitGroup = Me._document.UnitSoundLightFloor
            Case WorkPageKeys.住戸_音_界壁
                unitGroup = Me._document.UnitSoundWall
            Case WorkPageKeys.住戸_音_外壁開口部
                unitGroup = Me._document.UnitSoundOpening
            Case WorkPageKeys.住戸_高齢者_専用
                unitGroup = Me._document.UnitOldPersonExclusive
            Case WorkPageKeys.住戸_高齢者_共用
                unitGroup = Me._document.UnitOldPersonCommon
            Case WorkPageKeys.住戸_防犯
                unitGroup = Me._document.UnitSecurity
        End Select
        If unitGroup IsNot Nothing Then
            Try
                ' PrintingFlg stays True only while the scan runs. The Finally block resets it
                ' even if the scan throws.
                unitGroup.PrintingFlg = True
                If workPageKey = WorkPageKeys.住戸_更新対策 Then

                    Dim renewalUnit As Belsara.DocumentObjects.DocumentUnitRenewal = CType(unitGroup, Belsara.DocumentObjects.DocumentUnitRenewal)
                    ' In the renewal branch, roomText is not used. Each design content holds a
                    ' comma-separated list of room numbers. For example, "12,15" splits into 12
                    ' and 15, and each number present in DiagramRoot.Rooms is checked.
                    Dim renewalCount As Integer = renewalUnit.GetIntValue(Belsara.DocumentObjects.DocumentUnitRenewalKeys.設計内容数)
                    Dim roomList As String
                    For rrc As Integer = 0 To renewalCount - 1
                        roomList = renewalUnit.GetValue(renewalUnit.GetDataKey(rrc, Belsara.DocumentObjects.DocumentUnitRenewalKeys.住戸Key, 0)).ToString
                        If roomList <> "" Then
                            Dim otherRoom() As String = Split(roomList, ",")
                            For roomIndex As Integer = LBound(otherRoom) To UBound(otherRoom)
                                If _document.Root.ActiveDocument.DiagramRoot.Rooms.Contains(CInt(otherRoom(roomIndex))) Then
                                    Dim srcRoom As DiagramRoom = _document.Root.ActiveDocument.DiagramRoot.Rooms.Item(CInt(otherRoom(roomIndex)))

                                    ' 存在しない部屋への写しの場合があるため、変更後のリストからはみ出るとスタックする
                                    If _document.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.変更 Then
                                        For Each modify As Belsara.DocumentObjects.ModifyRoom In _document.ModifyRooms
                                            If modify.CurrentRoom IsNot Nothing AndAlso srcRoom.Text = modify.CurrentRoom.Text Then
                                                returnResult = True
                                                ' Exit For leaves only the ModifyRooms loop, so the
                                                ' outer loops keep running, but returnResult never
                                                ' goes back to False.
                                                Exit For
                                            End If
                                        Next
                                    End If
                                End If
                            Next
                        End If
                    Next
                Else
                    For Each group As Belsara.DocumentObjects.Group In unitGroup.Groups
                        ' Each group is activated before its UnitList is read. The result is True
                        ' when any listed room's text equals roomText.
                        group.Activate()
                        For Each roomState As DiagramRoom In group.UnitList
                            If roomState.Text = roomText Then
                                returnResult = True
                                Exit For
                            End If
                        Next
                    Next
                End If


            Finally
                unitGroup.PrintingFlg = False
            End Try
        End If
        Return returnResult
    End Function

    ''' <summary>
    ''' Handles both buttons. conditions is True only for the select-all button. The three output
    ''' buttons follow the button pressed directly, with no findCheckedNode scan.
    ''' </summary>
    Private Sub LumpSelect(ByVal sender As Object, ByVal e As System.EventArgs) Handles _allCancelButton.Click, _allSelectButton.Click
        Dim clickButton As System.Windows.Forms.Button = CType(sender, System.Windows.Forms.Button)
        Dim conditions As Boolean = (clickButton Is Me._allSelectButton)

        setNodeCondition(Me._itemTree.Nodes, conditions)
        Me._printButton.Enabled = conditions
        Me._previewButton.Enabled = conditions
        Me._pdfOutputButton.Enabled = conditions
    End Sub

    Private Sub _itemTree_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles _itemTree.AfterCheck
        ' Only user actions (mouse or keyboard) cascade. Setting Checked from code, as setNodeCondition does for every
        ' descendant, raises AfterCheck again with an unknown action, and returning here keeps
        ' those nested events from re-running the cascade and the full-tree scan.
        If e.Action = System.Windows.Forms.TreeViewAction.Unknown Then
            Return
        End If

        ' The user's new state is pushed to all descendants. Then the whole tree is scanned, so
        ' the output buttons are enabled only while at least one leaf is checked. For example,
        ' unchecking the last checked leaf disables all three. Ancestors of the changed node are
        ' not updated here.
        setNodeCondition(e.Node.Nodes, e.Node.Checked)
        Dim flg As Boolean = findCheckedNode(Me._itemTree.Nodes)

        Me._printButton.Enabled = flg
        Me._previewButton.Enabled = flg
        Me._pdfOutputButton.Enabled = flg

    End Sub

End Class
End Namespace
