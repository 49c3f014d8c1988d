' Builds the tree of printable items for the current document and attaches a print-sheet object to
' the Tag of each item node. LoadDatas first checks that the Excel component can start, then
' refreshes the evaluation tables and builds a PrintDocumentCollection in _printDocuments, which
' every print document created later draws from. It then fills _itemTree with root nodes chosen by
' the project file mode: one set for new and change applications, and another for every other
' mode. GroupingApplication fills the children of the application root and picks the new or change
' version of each sheet. It passes one shared PageNumber to all of those sheets. Any exception
' while the tree is being built is reported in a message box, and the tree is then cleared so that
' no partial list remains.
Option Strict On
Option Explicit On 

Imports Belsara.DesignDivision
Imports Belsara.FixedDataObjects
Imports Belsara.BaseCollections
Imports Belsara.BaseObjects
Imports Belsara.DocumentObjects
Imports Belsara.PrintDocumentObjects


Namespace ZALLALOR


Partial Public Class ConfirmResultPrint
    Inherits WorkPageFormBase

#Region "　データ　"

    ''' <summary>
    ''' 各種集計・統計表の印刷項目リスト作成----->実装
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub LoadDatas()
        ' The XlsCreator is created only to check that the component can start. It is never used
        ' for output; if construction fails, the method stops before the tree is touched, so
        ' _itemTree keeps whatever it showed before.
        Dim xlsCreate As ExcelCreator.XlsCreator = Nothing
        Try
            xlsCreate = New ExcelCreator.XlsCreator
        Catch ex As Exception
            ' The message says the Excel component failed to start and suggests that installing a
            ' runtime redistributable update may help.
            Dim ErrMsg As String = "ExcelCreatorの起動に失敗しました。" + ControlChars.NewLine
            ErrMsg += "MicrosoftのWebサイトから下記をダウンロードして" + ControlChars.NewLine
            ErrMsg += "インストールすると改善する可能性があります。" + ControlChars.NewLine
            ErrMsg += ControlChars.NewLine
            ErrMsg += "Microsoft Visual C++ 2005 Service Pack 1 再頒布可能パッケージ ATL のセキュリティ更新プログラム"
            MessageBox.Show(ErrMsg, _
                            Application.ProductName, _
                            Windows.Forms.MessageBoxButtons.OK, _
                            Windows.Forms.MessageBoxIcon.Exclamation)
            ' Return leaves the tree and the print documents unchanged. The Finally block still
            ' runs, but xlsCreate is Nothing at this point, so nothing is disposed.
            Return
        Finally
            ' The probe instance is disposed as soon as the check passes. The variable is set to
            ' Nothing so that no later code can reach the disposed object.
            If Not xlsCreate Is Nothing Then
                xlsCreate.Dispose()
                xlsCreate = Nothing
            End If
        End Try

        ' ■■■　かかる評価が必須　■■■
        If _root.ActiveDocument Is Nothing _
        Then Exit Sub
        ' The active document's sub-tables are refreshed before _document.SelfEvaluationTables and
        ' before PrintDocumentCollection is built, so the print documents read current evaluation
        ' data. Both early exits on a missing ActiveDocument happen before BeginUpdate, so the
        ' tree is never left in update mode.
        _root.ActiveDocument.RefreshSubLastSelfEvaluationTables()
        ' ■■■■■■■■■■■

        _document.SelfEvaluationTables.Refresh()
        ' 印刷用のドキュメントオブジェクトを作成する（結構、コストが大きい）
        _printDocuments = New PrintDocumentCollection(_document)

        ' ■■■　一覧表構築　■■■
        Dim limbNode As TreeNode = Nothing
        ' ドキュメントがあるか
        If _root.ActiveDocument Is Nothing _
        Then Exit Sub
        ' 一覧表構築開始
        _itemTree.BeginUpdate()
        ' Clearing inside BeginUpdate means the nodes added below always start from an empty tree,
        ' and the control repaints only once, at EndUpdate.
        _itemTree.Nodes.Clear()
        ' ■■■　グルーピングと一覧表への貼り付け開始　■■■
        If _document.Properties.ProjectFileMode = ProjectFileModeKeys.新規 _
        Or _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
            ' One Try covers the whole new/change build. If any grouping call throws, the catch
            ' below clears every node added so far instead of leaving a partial list.
            Try
                ' For both new and change modes, the application root is added first and handed to
                ' GroupingApplication, which adds its children. After that, limbNode is reused for
                ' each later root, and the tree order follows the order of these Add calls.
                Select Case _document.Properties.ProjectFileMode
                    Case ProjectFileModeKeys.新規, ProjectFileModeKeys.変更
                        limbNode = _itemTree.Nodes.Add("設計住宅評価申請書")
                End Select
                Select Case _document.Properties.ProjectFileMode
                    ' New mode adds roots in this order when their conditions hold: application,
                    ' building description, unit description, long-term description,
                    ' self-evaluation list, type map, opening list, then the certification and
                    ' government documents.
                    Case ProjectFileModeKeys.新規        ' 【新規】
                        ' 「設計住宅性能評価申請書（新規）」
                        GroupingApplication(True, limbNode)
                        ' 「設計内容説明書」住棟
                        If _root.ActiveDocument.BuildingStructureReinforceConcrete.DataDictionary.Count > 0 Then
                            limbNode = _itemTree.Nodes.Add("設計内容説明書(住棟)")
                            GroupingBuilding(limbNode)
                        End If
                        ' OH
                        If _document.DiagramRoot.Rooms.Count > 0 Then
                            ' In new mode, SetEvaluationSelectList runs only when rooms exist, and
                            ' it runs before GroupingUnit. In change mode it is instead called in
                            ' the building branch.
                            Call SetEvaluationSelectList()
                            ' 「設計内容説明書（住戸）（住戸ごと）」
                            limbNode = _itemTree.Nodes.Add("設計内容説明書(住戸)")
                            GroupingUnit(limbNode)

                        End If
                        ' TimingOfApplication is compared as an integer. For example, a value of 1
                        ' skips this root whatever the rooms or flags are. A value of 2 or more
                        ' also needs rooms, a non-null ApplicationSummary and the long-term
                        ' confirmation flag set to True.
                        If CInt(_document.Properties.TimingOfApplication) >= 2 _
                        AndAlso _document.DiagramRoot.Rooms.Count > 0 _
                        AndAlso Not _document.ApplicationSummary Is Nothing _
                        AndAlso _document.ApplicationSummary.GetBoolValue( _
                                 DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否) Then
                            limbNode = _itemTree.Nodes.Add("設計内容説明書(長期使用構造等)")
                            GroupingLongTerm(limbNode)
                        End If
                        '自己評価一覧表の印刷開始。
                        '建設は除く。
                        If _document.ApplicationBuilding.GetConstructionType(False) <> ConstructionTypeKeys.None Then
                            If _document.DiagramRoot.Rooms.Count > 0 Then
                                limbNode = _itemTree.Nodes.Add("自己評価一覧表")
                                GroupingEvaluation(limbNode)

                            End If

                        End If
                        If _document.DiagramRoot.Rooms.Count > 0 Then
                            ' Standalone sheets like this one get their own new PageNumber rather
                            ' than the one used inside GroupingApplication. The sheet sits
                            ' directly in the root node's Tag, so this root has no children.
                            Dim sharedPageNumber As New PrintSheetBase.PageNumber
                            Dim printDocumnetOfTypeMap As New PrintDocumentOfTypeMap(_printDocuments)
                            Dim printSheetOfTypeMap As _
                                New PrintSheetOfTypeMap(printDocumnetOfTypeMap, _
                                                        sharedPageNumber)
                            limbNode = _itemTree.Nodes.Add("タイプ分類図")
                            limbNode.Tag = printSheetOfTypeMap
                        End If

                        ' The opening registration list appears only when the document has at
                        ' least one opening. It uses a separate print document built from the same
                        ' _printDocuments.
                        If _document.Openings.Count() > 0 Then
                            Dim sharedPageNumber As New PrintSheetBase.PageNumber
                            Dim printDocumnetOfUnitLightFitting As New PrintDocumentOfUnitLightFitting(_printDocuments)
                            Dim printSheetOfLightFitting As _
                                New PrintSheetOfLightFitting(printDocumnetOfUnitLightFitting, _
                                                        sharedPageNumber)
                            limbNode = _itemTree.Nodes.Add("開口部登録リスト(申請者チェック用)")
                            limbNode.Tag = printSheetOfLightFitting
                        End If
                        ' Both certification roots need timing 2 or more, rooms, a non-null
                        ' summary and the long-term flag set. If any one of these fails, neither
                        ' root is added.
                        If CInt(_document.Properties.TimingOfApplication) >= 2 Then

                            If _document.DiagramRoot.Rooms.Count > 0 _
                                 AndAlso Not _document.ApplicationSummary Is Nothing _
                                 AndAlso _document.ApplicationSummary.GetBoolValue( _
                                          DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否) Then

                                Dim temp As String = "　　　※ERIへの提出は不要です"
                                temp = ""
                                limbNode = _itemTree.Nodes.Add("認定申請書" + temp)
                                GroupingLongTermAppliance(limbNode)
                                limbNode = _itemTree.Nodes.Add("設計内容説明書（行政用）" + temp)
                                GroupingLongTermForGovernment(limbNode)
                            End If
                        End If
                    ' Change mode differs from new mode in several ways. It calls
                    ' GroupingApplication with False, calls SetEvaluationSelectList only when the
                    ' building data is non-empty, and fills the unit root with GroupingUnitModify
                    ' instead of GroupingUnit.
                    Case ProjectFileModeKeys.変更        ' 【変更】
                        ' 「設計住宅性能評価申請書（変更）」
                        GroupingApplication(False, limbNode)
                        ' 「設計内容説明書」住棟
                        If _root.ActiveDocument.BuildingStructureReinforceConcrete.DataDictionary.Count > 0 Then
                            Call SetEvaluationSelectList()
                            limbNode = _itemTree.Nodes.Add("設計内容説明書(住棟)")
                            GroupingBuilding(limbNode)
                        End If
                        ' 「設計内容説明書」住戸
                        ' OH
                        If _document.DiagramRoot.Rooms.Count > 0 Then
                            ' 「設計内容説明書（住戸）（住戸ごと）」
                            limbNode = _itemTree.Nodes.Add("設計内容説明書(住戸)")
                            GroupingUnitModify(limbNode)
                        End If
                        ' Unlike the new-mode branch, this condition does not read the long-term
                        ' confirmation flag. The long-term description root is added whenever
                        ' timing is 2 or more, rooms exist and the summary is present.
                        If CInt(_document.Properties.TimingOfApplication) >= 2 _
                        AndAlso _document.DiagramRoot.Rooms.Count > 0 _
                        AndAlso Not _document.ApplicationSummary Is Nothing Then

                            limbNode = _itemTree.Nodes.Add("設計内容説明書(長期使用構造等)")
                            GroupingLongTerm(limbNode)
                        End If
                        '自己評価一覧表の印刷開始。
                        '建設は除く。
                        If _document.ApplicationBuilding.GetConstructionType(False) <> ConstructionTypeKeys.None Then
                            If _document.DiagramRoot.Rooms.Count > 0 Then
                                limbNode = _itemTree.Nodes.Add("自己評価一覧表")
                                GroupingEvaluation(limbNode)
                            End If
                        End If
                        If _document.DiagramRoot.Rooms.Count > 0 Then
                            Dim sharedPageNumber As New PrintSheetBase.PageNumber
                            Dim printDocumnetOfTypeMap As New PrintDocumentOfTypeMap(_printDocuments)
                            Dim printSheetOfTypeMap As _
                                New PrintSheetOfTypeMap(printDocumnetOfTypeMap, _
                                                        sharedPageNumber)
                            limbNode = _itemTree.Nodes.Add("タイプ分類図")
                            limbNode.Tag = printSheetOfTypeMap

                        End If
                        If _document.Openings.Count() > 0 Then
                            Dim sharedPageNumber As New PrintSheetBase.PageNumber
                            Dim printDocumnetOfUnitLightFitting As New PrintDocumentOfUnitLightFitting(_printDocuments)
                            Dim printSheetOfLightFitting As _
                                New PrintSheetOfLightFitting(printDocumnetOfUnitLightFitting, _
                                                        sharedPageNumber)
                            limbNode = _itemTree.Nodes.Add("開口部登録リスト(申請者チェック用)")
                            limbNode.Tag = printSheetOfLightFitting
                        End If
                        ' The certification application and government description still need the
                        ' long-term flag in change mode, so they can be left out even when the
                        ' long-term description above was added.
                        If CInt(_document.Properties.TimingOfApplication) >= 2 _
                        AndAlso _document.DiagramRoot.Rooms.Count > 0 _
                        AndAlso Not _document.ApplicationSummary Is Nothing _
                        AndAlso _document.ApplicationSummary.GetBoolValue( _
                                 DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否) Then

                            limbNode = _itemTree.Nodes.Add("認定申請書")
                            GroupingLongTermAppliance(limbNode)
                            limbNode = _itemTree.Nodes.Add("設計内容説明書（行政用）")
                            GroupingLongTermForGovernment(limbNode)
                        End If
                End Select
            Catch ex As Exception
                ' The exception message is appended to the fixed text. Clearing afterwards leaves
                ' the tree empty, so the selection step after the If finds no node to select.
                MessageBox.Show("印刷項目リストの生成中にエラーが発生しました。" + ControlChars.NewLine _
                                + ex.Message, _
                                Application.ProductName, _
                                Windows.Forms.MessageBoxButtons.OK, _
                                Windows.Forms.MessageBoxIcon.Exclamation)
                _itemTree.Nodes.Clear()
            End Try
        Else
            ' Every mode other than new and change takes this branch. SetEvaluationSelectList is
            ' called first and without conditions, before any grouping runs.
            Try
                '建設申請書作成
                Call SetEvaluationSelectList()

                limbNode = _itemTree.Nodes.Add("建設評価申請書")
                ' GroupingConstructionApplication receives True only when the mode is 建設. Any
                ' other mode in this branch passes False.
                GroupingConstructionApplication((_document.Properties.ProjectFileMode = ProjectFileModeKeys.建設), limbNode)
                limbNode = _itemTree.Nodes.Add("評価一覧表")
                ' The evaluation list root is added in this branch without any room or
                ' construction-type check, unlike in the new and change branches.
                GroupingEvaluation(limbNode)
                If _document.DiagramRoot.Rooms.Count() > 0 Then

                    Dim sharedPageNumber As New PrintSheetBase.PageNumber
                    Dim printDocumnetOfTypeMap As New PrintDocumentOfTypeMap(_printDocuments)
                    Dim printSheetOfTypeMap As _
                        New PrintSheetOfTypeMap(printDocumnetOfTypeMap, _
                                                sharedPageNumber)
                    limbNode = _itemTree.Nodes.Add("タイプ分類図")
                    limbNode.Tag = printSheetOfTypeMap
                End If
                ' The list of changes from the design evaluation is added only when there is at
                ' least one modified-content item. Its children are filled by modifiedContents.
                If _document.ModifiedContentsItems.Count() > 0 Then

                    limbNode = _itemTree.Nodes.Add("設計評価からの変更内容一覧")

                    modifiedContents(limbNode)
                End If

            Catch ex As Exception
                MessageBox.Show("印刷項目リストの生成中にエラーが発生しました。" + ControlChars.NewLine _
                                 + ex.Message, _
                                Application.ProductName, _
                                Windows.Forms.MessageBoxButtons.OK, _
                                Windows.Forms.MessageBoxIcon.Exclamation)
                _itemTree.Nodes.Clear()
            End Try
        End If
        ' The tree is expanded before the first root is selected, so EnsureVisible can scroll to a
        ' node that is already laid out. When the tree is empty, nothing is selected.
        _itemTree.ExpandAll()
        If _itemTree.Nodes.Count > 0 Then
            _itemTree.SelectedNode = _itemTree.Nodes(0)
            _itemTree.SelectedNode.EnsureVisible()
        End If
        ' 一覧表構築終了
        _itemTree.EndUpdate()
    End Sub

#Region "　申請書グルーピング　"

    ''' <summary>
    ''' Fills limbNode with the application form sheets: the first page, the change attachments, the
    ''' second and third pages and their appendices, the area page, powers of attorney, attachment 5
    ''' and the liquefaction request. Every sheet is built from one print document and receives the
    ''' same sharedPageNumber object. modeNew chooses the new or change print document and the
    ''' first-page classes.
    ''' </summary>
    Private Sub GroupingApplication(ByVal modeNew As Boolean, _
                                    ByRef limbNode As TreeNode)

        Dim printDocumentApp As PrintDocumentBase = Nothing
        Dim tmpNode As TreeNode = Nothing
        Dim printSheet As PrintSheetBase = Nothing
        Dim sharedPageNumber As New PrintSheetBase.PageNumber

        Dim applicationSummaryValue As DocumentApplicationSummary = _
            _document.ApplicationSummary

        ' s5 counts how many of the five flags stored under keys 801 to 805 are True. This count
        ' selects the first-page layout.
        Dim s5 As Integer = 0   '変更概要 申請の区分編集12345 申請の区分編集12345
        Dim securityNumber As Int32
        Dim SettleCol As Int32


        With _itemTree
            '２９０　申請の区分編集12345
            For securityNumber = 0 To 4
                ' securityNumber 0 to 4 gives SettleCol 801 to 805. For example, if keys 801 and
                ' 803 are True and the others False, s5 ends at 2.
                SettleCol = 801 + securityNumber
                s5 = s5 + If(_document.ApplicationSummary.GetBoolValue(CType(SettleCol, DocumentApplicationSummaryKeys)), 1, 0)
            Next
            ' 第一面と付表
            ' --> 新規 *****************************************************************************************************************************
            If modeNew = True Then

                ' New mode uses PrintDocumentOfApplication. Every later CType on the new path
                ' casts printDocumentApp back to this type, so the new-mode casts and this object
                ' must agree.
                printDocumentApp = New PrintDocumentOfApplication(_printDocuments)
                ' （第一面）
                Select Case s5
                    Case 0
                        ' 280 共同申請 なし
                        printSheet = New PrintSheetOfApplication1New(CType(printDocumentApp, PrintDocumentOfApplication), _
                                                                      sharedPageNumber)
                    Case 1
                        '280 共同申請 2名

                        printSheet = New PrintSheetOfApplication1New2name(CType(printDocumentApp, PrintDocumentOfApplication), _
                                                                      sharedPageNumber)
                End Select
                ' --> 変更 *****************************************************************************************************************************
            Else

                ' Change mode uses PrintDocumentOfApplicationUpdate. The Else branches below cast
                ' to this type, and casting to the new-mode type instead would fail at run time
                ' under Option Strict.
                printDocumentApp = New PrintDocumentOfApplicationUpdate(_printDocuments)
                '（第一面）
                Select Case s5
                    Case 0
                        '280 共同申請 なし
                        printSheet = New PrintSheetOfApplication1Update(CType(printDocumentApp, PrintDocumentOfApplicationUpdate), _
                                                                      sharedPageNumber)
                    Case 1
                        ' 280 共同申請 2名
                        printSheet = New PrintSheetOfApplication1Update2name(CType(printDocumentApp, PrintDocumentOfApplicationUpdate), _
                                                                      sharedPageNumber)
                End Select
            End If
            '-----
            tmpNode = limbNode.Nodes.Add("第一面")
            tmpNode.Tag = printSheet
            ' 変更  ******************************************************************
            If modeNew = False Then
                ' （変更概要別紙）
                Dim ch As DocumentApplicationChangeOutline = _document.ApplicationChangeOutline
                ' The separate change-outline sheet is added only when the change-outline category
                ' is 2.
                If ch.GetIntValue(DocumentApplicationChangeOutlineKeys.変更概要区分) = 2 Then
                    printSheet = New PrintSheetOfApplication1UpdateExtend(CType(printDocumentApp, PrintDocumentOfApplicationUpdate), _
                                                                      sharedPageNumber)
                    tmpNode = limbNode.Nodes.Add("変更の概要別紙")
                    tmpNode.Tag = printSheet
                End If
                ch = Nothing

                ' （第四面、設計住宅性能評価書交付番号記入欄）
                Dim range As DocumentApplicationChangeOutline = _document.ApplicationChangeOutline
                ' The delivery-number page is added in two cases: when the unit range category is
                ' 2, or when it is 1 and the delivery-number field equals the text of
                ' ModifyRoomRangeKeys.一部住戸. The field is compared as a string with the enum name,
                ' not with the enum value. Both cases build the same sheet type.
                If range.GetIntValue(DocumentApplicationChangeOutlineKeys.住戸範囲区分) = 2 Then
                    printSheet = New PrintSheetOfApplication1UpdateDeliveryNumber(CType(printDocumentApp, PrintDocumentOfApplicationUpdate), _
                                                                          sharedPageNumber)
                    tmpNode = limbNode.Nodes.Add("設計住宅性能評価書交付番号")
                    tmpNode.Tag = printSheet
                ElseIf range.GetIntValue(DocumentApplicationChangeOutlineKeys.住戸範囲区分) = 1 _
                    AndAlso (range.GetValue(DocumentApplicationChangeOutlineKeys.交付番号区分)) = ModifyRoomRangeKeys.一部住戸.ToString Then
                    printSheet = New PrintSheetOfApplication1UpdateDeliveryNumber(CType(printDocumentApp, PrintDocumentOfApplicationUpdate), _
                                                                          sharedPageNumber)
                    tmpNode = limbNode.Nodes.Add("設計住宅性能評価書交付番号")
                    tmpNode.Tag = printSheet
                End If
                range = Nothing
            End If
            ' 第二面
            ' 260　記入欄の数
            If modeNew = True Then
                ' PrintSheetOfApplication2 is constructed from either document type, depending on
                ' the mode. Its node title comes from the sheet's SheetName, not from fixed text.
                printSheet = New PrintSheetOfApplication2(CType(printDocumentApp, PrintDocumentOfApplication), _
                                                           sharedPageNumber)
            Else
                printSheet = New PrintSheetOfApplication2(CType(printDocumentApp, PrintDocumentOfApplicationUpdate), _
                                                            sharedPageNumber)

            End If
            '-----

            tmpNode = limbNode.Nodes.Add(printSheet.SheetName)
            tmpNode.Tag = printSheet


            ' 第二面の付表
            ' --> 申請者
            If CheckInputForSummary( _
                DocumentApplicationSummaryKeys.申請者１会社名フリガナ, _
                DocumentApplicationSummaryKeys.代表者以外の申請者備考) _
            Then
                If modeNew = True Then
                    printSheet = New PrintSheetOfApplication2Applicant(CType(printDocumentApp, PrintDocumentOfApplication), _
                                                                       sharedPageNumber)
                Else
                    printSheet = New PrintSheetOfApplication2Applicant(CType(printDocumentApp, PrintDocumentOfApplicationUpdate), _
                                                                     sharedPageNumber)
                End If

                tmpNode = limbNode.Nodes.Add(printSheet.SheetName)
                tmpNode.Tag = printSheet
            End If
            ' --> 建築主
            If CheckInputForSummary( _
                DocumentApplicationSummaryKeys.建築主１会社名フリガナ, _
                DocumentApplicationSummaryKeys.代表者以外の建築主備考) Then
                If modeNew = True Then
                    printSheet = New PrintSheetOfApplication2Builder(CType(printDocumentApp, PrintDocumentOfApplication), _
                                                                      sharedPageNumber)
                Else
                    printSheet = New PrintSheetOfApplication2Builder(CType(printDocumentApp, PrintDocumentOfApplicationUpdate), _
                                                                       sharedPageNumber)
                End If
                tmpNode = limbNode.Nodes.Add(printSheet.SheetName)
                tmpNode.Tag = printSheet
            End If
            ' --> 設計者
            If CheckInputForSummary( _
                DocumentApplicationSummaryKeys.設計者１氏名, _
                DocumentApplicationSummaryKeys.代表者以外の設計者備考) Then
                If modeNew = True Then
                    printSheet = New PrintSheetOfApplication2Client(CType(printDocumentApp, PrintDocumentOfApplication), _
                                                                      sharedPageNumber)
                Else
                    printSheet = New PrintSheetOfApplication2Client(CType(printDocumentApp, PrintDocumentOfApplicationUpdate), _
                                                                       sharedPageNumber)
                End If

                tmpNode = limbNode.Nodes.Add(printSheet.SheetName)
                tmpNode.Tag = printSheet
            End If
            ' 第三面
            If modeNew = True Then
                ' The third page is always added, in both modes, with a fixed title.
                printSheet = New PrintSheetOfApplication3(CType(printDocumentApp, PrintDocumentOfApplication), _
                                                           sharedPageNumber)
            Else
                printSheet = New PrintSheetOfApplication3(CType(printDocumentApp, PrintDocumentOfApplicationUpdate), _
                                                            sharedPageNumber)
            End If

            tmpNode = limbNode.Nodes.Add("第三面")
            tmpNode.Tag = printSheet
            ' 第三面の付表
            '工事完了 適合性表示制度ワークシートで申請した場合（付表） ＯＫ
            ' 第三面２（付表）　適正に評価が行うことのできる共同住宅型式一覧 ・・・戸建住宅等の時だけは印刷されない
            If CInt(_document.Properties.TimingOfApplication) >= 2 _
            AndAlso CInt(_document.Properties.TimingOfApplication) < 4 _
            AndAlso _document.DiagramRoot.Rooms.Count > 0 _
            AndAlso _document.ApplicationSummary Is Nothing = False _
            AndAlso _document.ApplicationSummary.GetBoolValue( _
                         DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否) = True Then
                ' 確認する必要がある
                If modeNew = True Then
                    printSheet = New PrintSheetOfApplication3EvaluationItem(CType(printDocumentApp, PrintDocumentOfApplication), _
                                                                            sharedPageNumber)
                Else
                    printSheet = New PrintSheetOfApplication3EvaluationItem(CType(printDocumentApp, PrintDocumentOfApplicationUpdate), _
                                                                            sharedPageNumber)
                End If

                tmpNode = limbNode.Nodes.Add(printSheet.SheetName)
                tmpNode.Tag = printSheet
            End If
            ' --> 申請住戸の面積 第四面
            If _document.DiagramRoot.Rooms.Count > 0 Then
                If modeNew = True Then
                    printSheet = New PrintSheetOfApplication4(CType(printDocumentApp, PrintDocumentOfApplication), _
                                                               sharedPageNumber)
                Else
                    printSheet = New PrintSheetOfApplication4(CType(printDocumentApp, PrintDocumentOfApplicationUpdate), _
                                                                  sharedPageNumber)
                End If
                tmpNode = limbNode.Nodes.Add(printSheet.SheetName)
                tmpNode.Tag = printSheet
            End If

            ' >> 委任状
            Dim att_index As Integer = 0
            ' Six possible power-of-attorney slots are scanned. Slot 0 starts at 申請者会社名フリガナ, and
            ' slots 1 to 5 start at 200, 210, 220, 230 and 240. For example, att 3 starts at 220,
            ' reads the name from 221 and the branch from 223.
            For att As Integer = 0 To 5
                Dim attStartRow As DocumentApplicationSummaryKeys = DocumentApplicationSummaryKeys.None
                Select Case att
                    Case 0                  ' 0
                        attStartRow = _
                            DocumentApplicationSummaryKeys.申請者会社名フリガナ
                    Case Else               ' 1~
                        attStartRow = CType(200 + _
                                            ((att - 1) * 10), DocumentApplicationSummaryKeys)
                End Select
                ' +1 の時は名前（****）, +3の時は本店、支店（****）
                Dim attNameShop1 As String = applicationSummaryValue _
                                            .GetValue(CType(attStartRow + 1, DocumentApplicationSummaryKeys))
                Dim attNameShop2 As String = applicationSummaryValue _
                                            .GetValue(CType(attStartRow + 3, DocumentApplicationSummaryKeys))
                ' A power of attorney is added when either the name or the branch text is
                ' non-empty. att_index counts only the sheets actually added, so if slots 0 and 3
                ' are filled, their sheets get indices 0 and 1.
                If attNameShop1 <> "" _
                Or attNameShop2 <> "" Then
                    ' The attorney sheet takes printDocumentApp without a cast, so the same
                    ' constructor call serves both modes.
                    printSheet = New PrintSheetOfApplicationNewAttorney(printDocumentApp, _
                                                                        sharedPageNumber, _
                                                                        att_index, _
                                                                        attStartRow)
                    ' The title joins the two texts with a space only when both are present. For
                    ' example, "A" and "B" give 委任状(A B), and only "B" gives 委任状(B).
                    Dim attTitle As String = attNameShop1
                    If attTitle.Length > 0 _
                    AndAlso attNameShop2.Length > 0 Then
                        attTitle += " "
                    End If
                    attTitle += attNameShop2

                    tmpNode = limbNode.Nodes.Add("委任状(" + attTitle + ")")
                    tmpNode.Tag = printSheet
                    att_index += 1

                End If
            Next
            ' >> 第二面の付表（別紙　５）
            If modeNew = True Then
                ' Attachment 5 of the second page is added without any condition, in both modes.
                printSheet = New PrintSheetOfApplication2EvaluationItem(CType(printDocumentApp, PrintDocumentOfApplication), _
                                                                        sharedPageNumber)
            Else
                printSheet = New PrintSheetOfApplication2EvaluationItem(CType(printDocumentApp, PrintDocumentOfApplicationUpdate), _
                                                                         sharedPageNumber)
            End If

            tmpNode = limbNode.Nodes.Add("第二面（別紙５）")
            tmpNode.Tag = printSheet

            ' >> 地盤の液状化に関する情報提供争い申出出書（別添）
            Dim printsheet_Liquefaction_flg As Boolean = False
            ' In new mode, the liquefaction request sheet needs only the liquefaction-information
            ' flag. In change mode it also needs the flag saying the information is given by
            ' request. For example, in change mode with the first flag True and the second False,
            ' no sheet is added.
            Dim L_40_4_1 As Boolean = applicationSummaryValue.GetBoolValue(DocumentApplicationSummaryKeys.地盤の液状化に関する情報提供)
            Dim L_40_4_2 As Boolean = applicationSummaryValue.GetBoolValue(DocumentApplicationSummaryKeys.液状化情報は申出書による)
            If modeNew = True Then
                printsheet_Liquefaction_flg = L_40_4_1
            Else
                printsheet_Liquefaction_flg = (L_40_4_1 AndAlso L_40_4_2)
            End If
            If printsheet_Liquefaction_flg = True Then
                printSheet = New PrintSheetOfApplicationLiquefaction(printDocumentApp, _
                                                                         sharedPageNumber)
                ' 液上化は変更でも用意するべきだろう

                tmpNode = limbNode.Nodes.Add("地盤の液状化に関する情報提供 申出書（別添）")
                tmpNode.Tag = printSheet
            End If


        End With
    End Sub

#End Region
#End Region

End Class

End Namespace
