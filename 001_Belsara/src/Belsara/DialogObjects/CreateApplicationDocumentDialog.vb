' Shows a tree of application, report and classification-map documents and writes each one the
' user ticks as a spreadsheet file into a chosen folder. LoadDatas builds the tree from the active
' document. It tags each leaf with a print-document object whose kind depends on evaluation items,
' project mode, structure type and floor count. Checking a node cascades to its descendants and
' re-evaluates the export button, whose click validates the folder and calls CreateExportFile.
' That method collects the checked tags, picks the sheets for each document type, fills a
' temporary copy of the template and copies it to the output folder. The state shared across these
' steps is the tree itself, the owner collection in _printDocuments and the document taken from
' the root at construction.
Imports Belsara.BaseCollections
Imports Belsara.FixedDataObjects
Imports Belsara.DocumentObjects
Imports Belsara.PrintDocumentObjects
Imports Belsara.Utilitys
Imports System.IO

Namespace Belsara.DialogObjects
Public Class CreateApplicationDocumentDialog
    Inherits DialogBase

    ''' <summary>
    ''' Set from the root's active document only in the parameterized constructor. LoadDatas
    ''' tolerates Nothing here, but CreateExportFile reads it without a check.
    ''' </summary>
    Private _document As Document = Nothing

#Region "非コントロール"

    ''' <summary>印刷ドキュメントセット</summary>
    Private _printDocuments As PrintDocumentCollection = Nothing

#End Region

    ''' <summary>
    ''' Designer form: no root is passed, _document stays Nothing and no data is loaded.
    ''' </summary>
    Public Sub New()
        ' この呼び出しはデザイナで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    ''' <summary>
    ''' The document is captured before InitializeComponent. Size and position are restored from the
    ''' app configuration before the tree is filled.
    ''' </summary>
    Public Sub New(ByVal root As ZALLALOR.Root)
        MyBase.New(root)
        _document = root.ActiveDocument

        ' この呼び出しはデザイナで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。

        Me.Size = Me.Root.AppConfig.GetFormSize(Me)
        Me.Root.AppConfig.SetFormPosInScreen(Me)

        ' Runs before LoadDatas adds any nodes. Newly added tree nodes start unchecked, so the
        ' button stays disabled until the user ticks something.
        Me.RefreshButtonEnabled()

        ' 初期データの作成
        Me.LoadDatas()
        root.SetHelpTopic(Me, ZALLALOR.HelpTopicIDs.建設評価申請用エクセルデータ出力)
    End Sub

    ''' <summary>
    ''' A first pass over the flattened tree decides which tagged documents go into a fresh
    ''' collection, and whether the page one-to-three node and the liquefaction node are ticked. A
    ''' second pass, per document, chooses the sheets, fills a temporary copy of the template
    ''' through CreateFile, copies it to the output folder and deletes the temporary file. The
    ''' completion message and saved settings depend on at least one file having been written.
    ''' </summary>
    Private Sub CreateExportFile()
        Dim printDocuments As New PrintDocumentCollection(Me.Document)
        Dim selectedPrintDocuments As New List(Of System.Windows.Forms.TreeNode)

        '選択されたPrintDocumentsへ登録
        Call ZALLALOR.ZALLALORConstants.GetAllTreeViewItems(Me._itemTree.Nodes, selectedPrintDocuments, True)

        'マークがついている図書ごとの処理を行う
        Dim outputAplSheet1 As Boolean = False
        Dim outputLiquefactSheet As Boolean = False
        ' outputAplSheet1 only reflects nodes already visited, so the liquefaction node adds its
        ' own document only if the page one-to-three node was not seen checked earlier. Otherwise
        ' the liquefaction sheet is appended to that application document in the second pass
        ' instead.
        For Each selectedNode As System.Windows.Forms.TreeNode In selectedPrintDocuments
            ' This fixed text must match the node text added in GroupingApplication exactly, or
            ' the liquefaction leaf is treated like any other tagged leaf.
            If selectedNode.Text = "地盤の液状化に関する情報提供 申出書" Then
                'ここがTrueだったら 液状化の処理を行う
                outputLiquefactSheet = selectedNode.Checked
                If selectedNode.Checked AndAlso Not outputAplSheet1 Then
                    'Printdocuments.addしてない状態で、液状化だけならテンプレートにある活性化した申請様式を取り込む
                    If Not selectedNode.Tag Is Nothing AndAlso TypeOf selectedNode.Tag Is PrintDocumentBase Then
                        printDocuments.Add(DirectCast(selectedNode.Tag, PrintDocumentBase))
                    End If
                End If
            Else
                If selectedNode.Text = "第一面～第三面" Then
                    outputAplSheet1 = selectedNode.Checked
                End If
                If selectedNode.Checked AndAlso Not selectedNode.Tag Is Nothing AndAlso TypeOf selectedNode.Tag Is PrintDocumentBase Then
                    printDocuments.Add(DirectCast(selectedNode.Tag, PrintDocumentBase))
                End If
            End If
        Next

        ' Counts files actually copied to the output folder; the completion message and the saving
        ' of settings depend on it.
        Dim outputCount As Integer = 0
        Dim existsUnitRenewalNum As Integer = 0
        '住戸更新リストが1件以上ある場合のみ処理を行う
        For i As Integer = 0 To 5
            ' Reads six consecutive summary keys, enum values 801 to 806, adding one per true
            ' value; with two of them set the total is 2. Only whether the total is above zero is
            ' passed to the first-page sheets.
            Dim summaryKeys As DocumentApplicationSummaryKeys = CType(801 + i, DocumentApplicationSummaryKeys)
            existsUnitRenewalNum += If(Me._document.ApplicationSummary.GetBoolValue(summaryKeys), 1, 0)
        Next

        For Each printDocument As PrintDocumentBase In printDocuments
            Dim template As PrintSheetBase = Nothing
            ' Output name is the document text, an underscore, the validated subject name and the
            ' template's extension. A file of the same name already in the folder is overwritten
            ' by the final copy.
            Dim fileName As String = Belsara.Utilitys.TextTools.GetValidateFileName(Me._document.Properties.SubjectName)
            Dim filePath As String = Path.Combine(Me._exportFolderPathTextBox.Text, printDocument.Text & "_" & fileName & Path.GetExtension(printDocument.TemplateFileName))

            ' One page-number object per document, shared by every sheet added to it, so numbering
            ' runs across that document's sheets and starts fresh for the next document.
            Dim sheetNo As PrintSheetBase.PageNumber = New PrintSheetBase.PageNumber()

            ' Becomes True only when the page one-to-three sheets are added, and is passed
            ' unchanged to CreateFile.
            Dim loopSheet1 As Boolean = False '申請書のときに一面の時ページ番号を更新する

            ' Stays Nothing for most document kinds; where filled, the names are handed to
            ' CreateFile together with the selected sheets.
            Dim extendSheetName As List(Of String) = Nothing

            ' Cleared so that only the sheets chosen below reach CreateFile.
            printDocument.SelectedSheets.Clear()
            If TypeOf printDocument Is PrintDocumentOfConstructionApplication Then
                If outputAplSheet1 Then
                    Dim IsModify As Boolean = False
                    ' Same mode test as the tree title in LoadDatas. In 建設 or 変更建設 mode the Modify
                    ' first-page sheet is used, and IsModify also goes to every new-attorney
                    ' sheet.
                    If Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.建設 Or Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
                        IsModify = True
                    End If
                    If IsModify Then
                        printDocument.SelectedSheets.Add(New PrintSheetOfConstructionApplication1Modify(printDocument, existsUnitRenewalNum > 0, sheetNo))
                    Else
                        printDocument.SelectedSheets.Add(New PrintSheetOfConstructionApplication1(printDocument, existsUnitRenewalNum > 0, sheetNo))
                    End If
                    loopSheet1 = True
                    printDocument.SelectedSheets.Add(New PrintSheetOfConstructionApplication2(printDocument, sheetNo))
                    printDocument.SelectedSheets.Add(New PrintSheetOfConstructionApplication2Applicant(printDocument, sheetNo))
                    printDocument.SelectedSheets.Add(New PrintSheetOfConstructionApplication2Builder(printDocument, sheetNo))
                    printDocument.SelectedSheets.Add(New PrintSheetOfConstructionApplication2Client(printDocument, sheetNo))
                    printDocument.SelectedSheets.Add(New PrintSheetOfConstructionApplication2Supervisor(printDocument, sheetNo))
                    printDocument.SelectedSheets.Add(New PrintSheetOfConstructionApplication2Contractor(printDocument, sheetNo))
                    printDocument.SelectedSheets.Add(New PrintSheetOfConstructionApplication2EvaluationItem(printDocument, sheetNo))
                    printDocument.SelectedSheets.Add(New PrintSheetOfMeasurementSpecificMaterials(printDocument, sheetNo))
                    printDocument.SelectedSheets.Add(New PrintSheetOfConstructionApplication3(printDocument, sheetNo))
                    ' Checks six applicant slots. For each, the keys one and three positions after
                    ' that slot's 会社名フリガナ key are read. A new-attorney sheet is added if either
                    ' value is non-empty. newAttorneysCount gives added sheets consecutive
                    ' indexes, so with slots 0 and 3 filled they get 0 and 1.
                    Dim newAttorneysCount As Integer = 0
                    For j As Integer = 0 To 5
                        Dim summaryKeys As DocumentApplicationSummaryKeys = DocumentApplicationSummaryKeys.None
                        Select Case j
                            Case 0
                                summaryKeys = DocumentApplicationSummaryKeys.申請者会社名フリガナ
                            Case 1
                                summaryKeys = DocumentApplicationSummaryKeys.申請者１会社名フリガナ
                            Case 2
                                summaryKeys = DocumentApplicationSummaryKeys.申請者２会社名フリガナ
                            Case 3
                                summaryKeys = DocumentApplicationSummaryKeys.申請者３会社名フリガナ
                            Case 4
                                summaryKeys = DocumentApplicationSummaryKeys.申請者４会社名フリガナ
                            Case 5
                                summaryKeys = DocumentApplicationSummaryKeys.申請者５会社名フリガナ
                        End Select
                        Dim NewFullName As String = Me._document.ApplicationSummary.GetValue(summaryKeys + 1)
                        Dim NewPost As String = Me._document.ApplicationSummary.GetValue(summaryKeys + 3)
                        If NewFullName.Length > 0 OrElse NewPost.Length > 0 Then
                            printDocument.SelectedSheets.Add(New PrintSheetOfConstructionApplicationNewAttorney(printDocument, sheetNo, IsModify, newAttorneysCount, summaryKeys))
                            newAttorneysCount += 1
                        End If

                    Next

                Else
                    ' With the page one-to-three node unticked no application sheets are built,
                    ' and this list of sheet names goes to CreateFile instead.
                    extendSheetName = New List(Of String)
                    extendSheetName.Add("第一面")
                    extendSheetName.Add("第一面(2名)")
                    extendSheetName.Add("変更建設 第一面")
                    extendSheetName.Add("変更建設 第一面(2名)")
                    extendSheetName.Add("第二面")
                    extendSheetName.Add("第三面")
                    '別紙
                    extendSheetName.Add("第二面（別紙）申請者")
                    extendSheetName.Add("第二面（別紙）建築主")
                    extendSheetName.Add("第二面（別紙）設計者")
                    extendSheetName.Add("第二面（別紙）工事監理者")
                    extendSheetName.Add("第二面（別紙）工事施工者")
                    extendSheetName.Add("第二面（別紙７）")
                    extendSheetName.Add("委任状")
                    extendSheetName.Add("委任状(1)")
                    extendSheetName.Add("委任状(2)")
                    extendSheetName.Add("委任状(3)")
                    extendSheetName.Add("委任状(4)")
                    extendSheetName.Add("委任状(5)")

                End If

                ' When liquefaction is ticked, its sheet goes into the same document right after
                ' any application sheets and shares sheetNo. Otherwise its name joins the list,
                ' which is created here if the pages branch left it Nothing.
                If outputLiquefactSheet Then '申請書のすぐ後ろに液状化申請書を作る
                    printDocument.SelectedSheets.Add(New PrintSheetOfConstructionLiquefaction(printDocument, sheetNo))
                Else
                    If extendSheetName Is Nothing Then
                        extendSheetName = New List(Of String)
                    End If
                    extendSheetName.Add("申出書（別添）")

                End If

            ElseIf TypeOf printDocument Is PrintDocumentOfConstructionAlterationReport Then
                printDocument.SelectedSheets.Add(New PrintSheetOfConstructionAlterationReport(printDocument, sheetNo))
            ElseIf TypeOf printDocument Is PrintDocumentOfConstructionChangeReport Then
                printDocument.SelectedSheets.Add(New PrintSheetOfConstructionChangeReport(printDocument, sheetNo))
            ElseIf TypeOf printDocument Is PrintDocumentOfUnitRenewal Then
                ' This sheet type takes the unit-renewal document itself, hence the cast.
                printDocument.SelectedSheets.Add(New PrintSheetOfSkeletonCeilingHighUnit(DirectCast(printDocument, PrintDocumentOfUnitRenewal), sheetNo))
            ElseIf TypeOf printDocument Is PrintDocumentOfConstructionFinishingNotification Then
                printDocument.SelectedSheets.Add(New PrintSheetOfConstructionFinishingNotification(printDocument, sheetNo))
            ElseIf TypeOf printDocument Is PrintDocumentOfLightEnvironmentExport Then

                ' Three sheets in this fixed order, all numbered through the shared sheetNo.
                printDocument.SelectedSheets.Add(New PrintSheetOfLightFittingExport(printDocument, sheetNo))
                printDocument.SelectedSheets.Add(New PrintSheetOfLightEnvironmentExport(printDocument, sheetNo))
                printDocument.SelectedSheets.Add(New PrintSheetOfLightUsageNotesExport(printDocument, sheetNo))
                loopSheet1 = False
            ElseIf TypeOf printDocument Is PrintDocumentOfConstructionFormaldehyde Then
                printDocument.SelectedSheets.Add(New PrintSheetOfConstructionFormaldehyde(printDocument, sheetNo))
            ElseIf TypeOf printDocument Is PrintDocumentOfConstructionApplicationChangeSelection Then

                printDocument.SelectedSheets.Add(New PrintSheetOfConstructionApplicationChangeSelection(printDocument, sheetNo))
            ElseIf TypeOf printDocument Is PrintDocumentOfConstructionReport_Std Then
                ' Ten sheets in fixed order, plus two sheet names passed to CreateFile.
                printDocument.SelectedSheets.Add(New PrintSheetOfConstructionReportStdBarArrangement(printDocument, sheetNo))
                printDocument.SelectedSheets.Add(New PrintSheetOfConstructionReportStdMiddleFloor(printDocument, sheetNo))
                printDocument.SelectedSheets.Add(New PrintSheetOfConstructionReportStdRoof(printDocument, sheetNo))
                printDocument.SelectedSheets.Add(New PrintSheetOfConstructionReportStdInteriorFoundation1(printDocument, sheetNo))
                printDocument.SelectedSheets.Add(New PrintSheetOfConstructionReportStdInteriorFoundation2(printDocument, sheetNo))
                printDocument.SelectedSheets.Add(New PrintSheetOfConstructionReportStdInteriorFoundation3(printDocument, sheetNo))
                printDocument.SelectedSheets.Add(New PrintSheetOfConstructionReportStdCompletionBuilding(printDocument, sheetNo))
                printDocument.SelectedSheets.Add(New PrintSheetOfConstructionReportStdCompletionUnit(printDocument, sheetNo))
                printDocument.SelectedSheets.Add(New PrintSheetOfChemicalSubstances(printDocument, sheetNo))
                printDocument.SelectedSheets.Add(New PrintSheetOfConstructionReportStdConstructSituation(printDocument, sheetNo))

                extendSheetName = New List(Of String)
                '下地張り
                extendSheetName.Add("下地張り直前工事（住戸第二面）")
                '竣工時（住戸）
                extendSheetName.Add("竣工時（住戸）")
            ElseIf TypeOf printDocument Is PrintDocumentOfConstructionReport_LowLayer Then
                printDocument.SelectedSheets.Add(New PrintSheetOfConstructionReportLowLayerCover(printDocument, sheetNo))
                printDocument.SelectedSheets.Add(New PrintSheetOfConstructionReportLowLayerBuilding(printDocument, sheetNo, printDocument.UseConstructionType))
                printDocument.SelectedSheets.Add(New PrintSheetOfConstructionReportLowLayerUnits(printDocument, sheetNo))
                printDocument.SelectedSheets.Add(New PrintSheetOfChemicalSubstances(printDocument, sheetNo))
                printDocument.SelectedSheets.Add(New PrintSheetOfConstructionReportStdConstructSituation(printDocument, sheetNo))
            ElseIf TypeOf printDocument Is PrintDocumentOfConstructionClassificationMap Then
                ' The radio buttons choose both a sheet name for CreateFile and the IsPortraito
                ' flag. If neither is checked, the list stays empty and the flag is left
                ' untouched.
                Dim template3 As PrintSheetOfConstructionClassificationMap
                template3 = New PrintSheetOfConstructionClassificationMap(printDocument, sheetNo)
                extendSheetName = New List(Of String)
                If _landScapeRadioButton.Checked Then
                    extendSheetName.Add("タイプ分類図(縦)")
                    template3.IsPortraito = False
                ElseIf _portraitoRadioButton.Checked Then
                    extendSheetName.Add("タイプ分類図(横)")
                    template3.IsPortraito = True
                End If
                printDocument.SelectedSheets.Add(template3)
            End If

            ' Each document gets its own temporary file from the root's collection, removed and
            ' deleted at the end of this iteration whatever the outcome.
            Dim tempFile As TemporaryFile = Me.Root.TemporaryFiles.AddFile()
            Dim ret As Boolean = True

            ' A failed template copy shows the error and skips filling and copying for this
            ' document only; the loop continues with the next.
            Try
                CopyTemplateFile(printDocument.TemplateFilePath, tempFile.FullPath)
            Catch ex As Exception
                MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ret = False
            End Try

            If ret Then
                ' The wait cursor covers only CreateFile. A False result skips the final copy with
                ' no message here.
                Cursor.Current = Cursors.WaitCursor
                'エクセルファイルにセット
                ret = printDocument.CreateFile(tempFile.FullPath, Nothing, loopSheet1, extendSheetName)
                Cursor.Current = Cursors.Default

                If ret Then
                    ' The filled temporary file goes out through CopyTemplateFile, whose
                    ' Path.Combine leaves a rooted path unchanged. outputCount rises only when
                    ' this copy succeeds.
                    Try
                        '入力を終えた状態でファイルのテンプレートを上書きする。
                        CopyTemplateFile(tempFile.FullPath, filePath)
                        '実行結果カウントアップ
                        outputCount += 1
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try

                End If
            End If
            ' A failed delete is swallowed, so a locked temporary file does not stop the remaining
            ' documents.
            If Not tempFile Is Nothing Then
                tempFile.OwnerCollection.Remove(tempFile)
                If System.IO.File.Exists(tempFile.FullPath) Then
                    Try
                        System.IO.File.Delete(tempFile.FullPath)
                    Catch ex As Exception

                    End Try
                End If
                tempFile = Nothing
            End If
        Next

        '処理が完了したらメッセージを表示し、
        If outputCount > 0 Then
            Dim msg As String = "エクセル出力が完了しました。" & vbCrLf & vbCrLf
            MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

            ' The folder is stored in the document properties and the open-folder choice in the
            ' app config only here. A run that wrote nothing leaves both settings as they were.
            Me._document.Properties.ExcelExportFolder = Me._exportFolderPathTextBox.Text
            If Me._openOutputFolderCheckBox.Checked Then
                Belsara.Utilitys.FileTools.OpenWithShell(Me._document.Properties.ExcelExportFolder)
            End If

            Me.Root.AppConfig.ExcelExportOpenFolder = Me._openOutputFolderCheckBox.Checked
        End If

        ' Runs once after all documents, including when none was written.
        printDocuments.QuitExcelLateBinding()
    End Sub

    ''' <summary>
    ''' テンプレートファイルのコピー
    ''' </summary>
    ''' <param name="templateFileName">テンプレートファイル名</param>
    ''' <param name="tempFilePath">テンポラリファイルパス</param>
    ''' <remarks></remarks>
    Protected Sub CopyTemplateFile(ByVal templateFileName As String, ByVal tempFilePath As String)
        ' Path.Combine returns the second path as is when it is rooted. A bare template name is
        ' therefore read from the startup folder, while an absolute path, as in the copy out of
        ' the temporary file, is used directly.
        Dim fileName As String = Path.Combine(Application.StartupPath, templateFileName)

        ' An existing destination file is overwritten.
        File.Copy(fileName, tempFilePath, True)

        ' The ReadOnly bit is cleared on the copy, so it can be filled, overwritten or deleted
        ' later even if the source was read-only.
        Dim attr As IO.FileAttributes = IO.File.GetAttributes(tempFilePath)
        attr = attr And Not IO.FileAttributes.ReadOnly
        IO.File.SetAttributes(tempFilePath, attr)
    End Sub

    ''' <summary>
    ''' Sets the folder and checkbox from saved settings, recreates the owner collection and
    ''' rebuilds the tree. Calling it again discards the current nodes and their check marks.
    ''' </summary>
    Protected Sub LoadDatas()
        '作成後に出力フォルダを開く　チェックの保持
        Me._openOutputFolderCheckBox.Checked = Me.Root.AppConfig.ExcelExportOpenFolder

        ' No document, or an empty saved folder, falls back to the app config's current folder.
        If Me._document Is Nothing OrElse Me._document.Properties.ExcelExportFolder.Length = 0 Then
            Me._exportFolderPathTextBox.Text = Me.Root.AppConfig.CurrentFolderPath
        Else
            Me._exportFolderPathTextBox.Text = Me._document.Properties.ExcelExportFolder
        End If

        If Not Me._document Is Nothing Then Me._document.SelfEvaluationTables.Refresh()

        Me._printDocuments = New PrintDocumentCollection(Me._document)

        ' Without a document the method ends before BeginUpdate, so no EndUpdate is owed and the
        ' tree keeps its designer contents.
        If Me._document Is Nothing OrElse Me.Root.ActiveDocument Is Nothing Then Exit Sub


        Me._itemTree.BeginUpdate()
        Me._itemTree.Nodes.Clear()

        Dim appName As String = "建設評価申請書"
        ' Same mode test as in CreateExportFile: 建設 and 変更建設 prefix the top node with 変更.
        If Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.建設 Or Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
            appName = "変更" & appName
        End If

        Dim applicaionNode As TreeNode = Me._itemTree.Nodes.Add(appName)
        Call Me.GroupingApplication(applicaionNode)

        Dim building As DocumentApplicationBuilding = Me._document.ApplicationBuilding
        ' The report group is added unless the building is wooden with four or more floors in
        ' total. For example, wooden with 2 above and 1 below (3) shows it, wooden with 3 above
        ' and 1 below (4) hides it, and a non-wooden building always shows it.
        If building.GetConstructionType(False) <> ConstructionTypeKeys.木造 OrElse building.GetIntValue(DocumentApplicationBuildingKeys.地下) + building.GetIntValue(DocumentApplicationBuildingKeys.地上) < 4 Then
            Call Me.GroupingReport(applicaionNode)
        End If
        building = Nothing

        Call Me.GroupingClassificationMap(applicaionNode)

        Me._itemTree.ExpandAll()

        If Me._itemTree.Nodes.Count > 0 Then
            Me._itemTree.SelectedNode = Me._itemTree.Nodes(0)
            Me._itemTree.SelectedNode.EnsureVisible()
        End If
        Me._itemTree.EndUpdate()
    End Sub

    ''' <summary>
    ''' Every leaf added here carries a new print document bound to _printDocuments. Unit renewal
    ''' and light environment appear only when their evaluation items are selected, and the
    ''' liquefaction leaf only when the summary flags allow it.
    ''' </summary>
    Private Sub GroupingApplication(ByVal parentNode As TreeNode)

        Dim sheetRoot As PrintDocumentBase
        With Me._itemTree

            '申請書
            Dim appaApplication As TreeNode = parentNode.Nodes.Add("申請書")
            sheetRoot = New PrintDocumentOfConstructionApplication(Me._printDocuments)

            Dim appaApplication1 As TreeNode = appaApplication.Nodes.Add(sheetRoot.Text)
            appaApplication1.Tag = sheetRoot


            '建設変更申請書
            sheetRoot = New PrintDocumentOfConstructionAlterationReport(Me._printDocuments)
            Dim appaException As TreeNode = appaApplication.Nodes.Add(sheetRoot.Text)
            appaException.Tag = sheetRoot

            '認定申請書
            sheetRoot = New PrintDocumentOfConstructionChangeReport(Me._printDocuments)
            Dim appaChange As TreeNode = appaApplication.Nodes.Add(sheetRoot.Text)
            appaChange.Tag = sheetRoot

            '住戸更新リストがある場合のみ
            Dim ekmUnitRenewal As System.Windows.Forms.TreeNode
            If Me._document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.維持4_4) Then
                sheetRoot = New PrintDocumentOfUnitRenewal(Me._printDocuments)
                ekmUnitRenewal = appaApplication.Nodes.Add(sheetRoot.Text)
                ekmUnitRenewal.Tag = sheetRoot
            End If

            '光視7-1が選択されている場合のみ
            Dim lightEnvironment As System.Windows.Forms.TreeNode
            If Me._document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.光視7_1) Then
                sheetRoot = New PrintDocumentOfLightEnvironmentExport(Me._printDocuments)
                lightEnvironment = appaApplication.Nodes.Add(sheetRoot.Text)
                lightEnvironment.Tag = sheetRoot
            End If
            '工事完了通知書
            sheetRoot = New PrintDocumentOfConstructionFinishingNotification(Me._printDocuments)
            Dim finishing As TreeNode = appaApplication.Nodes.Add(sheetRoot.Text)
            finishing.Tag = sheetRoot

            '建設 ホルムアルデヒド放散量の等級別認定申請書
            sheetRoot = New PrintDocumentOfConstructionFormaldehyde(Me._printDocuments)
            Dim formaldehyde As TreeNode = appaApplication.Nodes.Add(sheetRoot.Text)
            formaldehyde.Tag = sheetRoot
            '地盤の液状化に関する情報提供　申出書 があれば追加

            '地盤液状化判定
            Dim hasApplicationSummary_Liquefaction As Boolean = Me._document.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.地盤の液状化に関する情報提供)
            '液状化判定 選択
            Dim hasApplicationSummary_LiquefactionSelumi As Boolean = Me._document.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.液状化情報は申出書による)

            Dim outputLiquefactionSheet As Boolean = False
            If Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then
                '新規時は　液状化判定の項目だけで判断する
                outputLiquefactionSheet = hasApplicationSummary_Liquefaction
            Else
                '変更時は　液状化判定の項目を一緒に登録しないと液状化判定が有るとみなさない
                outputLiquefactionSheet = If(hasApplicationSummary_Liquefaction AndAlso hasApplicationSummary_LiquefactionSelumi, 1, 0)
            End If
            ' The liquefaction leaf gets its own application document, and its fixed text is what
            ' CreateExportFile compares against, so both strings must stay identical.
            If outputLiquefactionSheet Then
                sheetRoot = New PrintDocumentOfConstructionApplication(Me._printDocuments)
                Dim liquefaction As TreeNode = appaApplication.Nodes.Add("地盤の液状化に関する情報提供 申出書")
                liquefaction.Tag = sheetRoot
            End If

        End With
    End Sub

    ''' <summary>
    ''' isMokuzou means a wooden main type, isHybrid1st any sub type, isHybrid2nd a wooden sub type.
    ''' Wooden with no sub type or a wooden one gets only a wooden low-layer leaf. A mix of wooden
    ''' and non-wooden gets a standard leaf plus wooden and non-wooden low-layer leaves. Non-wooden
    ''' without a wooden sub type gets a standard leaf and, at three floors or fewer, a low-layer
    ''' leaf of the main type.
    ''' </summary>
    Private Sub GroupingReport(ByVal parentNode As TreeNode)
        Dim printDocumentBuse As PrintDocumentBase = Nothing
        '施工状況報告書
        With Me._itemTree
            Dim appaReport As TreeNode = parentNode.Nodes.Add("施工状況報告書")
            Dim isMokuzou As Boolean = Me._document.ApplicationBuilding.GetConstructionType(False) = ConstructionTypeKeys.木造
            Dim isHybrid1st As Boolean = Not (Me._document.ApplicationBuilding.GetSubConstructionType() = ConstructionTypeKeys.None)
            Dim isHybrid2nd As Boolean = (Me._document.ApplicationBuilding.GetSubConstructionType() = ConstructionTypeKeys.木造)
            Dim isStandardStyle As Boolean = False

            ' Floors above plus below ground; isStandardStyle holds at 3 or fewer, the same limit
            ' LoadDatas applies to wooden buildings.
            Dim fl As Integer = 0
            fl = Me._document.ApplicationBuilding.GetIntValue(DocumentApplicationBuildingKeys.地上) + Me._document.ApplicationBuilding.GetIntValue(DocumentApplicationBuildingKeys.地下)
            isStandardStyle = (fl <= 3)
            If True = ((isMokuzou And Not isHybrid1st) Or (isMokuzou And isHybrid1st And isHybrid2nd)) Then
                Dim appaLow As TreeNode = appaReport.Nodes.Add("低層用")
                printDocumentBuse = New PrintDocumentOfConstructionReport_LowLayer(Me._printDocuments, ConstructionTypeKeys.木造)
                appaLow.Tag = printDocumentBuse
            ElseIf True = ((isMokuzou And isHybrid1st And Not isHybrid2nd) Or (Not isMokuzou And isHybrid1st And isHybrid2nd)) Then
                Dim appaStandard As TreeNode = appaReport.Nodes.Add("標準様式")
                printDocumentBuse = New PrintDocumentOfConstructionReport_Std(Me._printDocuments)
                appaStandard.Tag = printDocumentBuse
                Dim appaLow As TreeNode = appaReport.Nodes.Add("低層用")
                Dim appaNot As TreeNode = appaLow.Nodes.Add("木造")
                printDocumentBuse = New PrintDocumentOfConstructionReport_LowLayer(Me._printDocuments, ConstructionTypeKeys.木造)
                appaNot.Tag = printDocumentBuse
                Dim appaOther As TreeNode = appaLow.Nodes.Add("木造以外")
                ' The non-wooden child ends up with whichever type is not wooden. A non-wooden
                ' main type with a wooden sub type keeps the main type. A wooden main type with a
                ' non-wooden sub type takes the sub type.
                Dim consTypeOther As ConstructionTypeKeys = ConstructionTypeKeys.None
                If isMokuzou = False Then
                    consTypeOther = Me._document.ApplicationBuilding.GetConstructionType(False)
                End If
                If isHybrid2nd = False Then
                    consTypeOther = Me._document.ApplicationBuilding.GetSubConstructionType()
                End If
                printDocumentBuse = New PrintDocumentOfConstructionReport_LowLayer(Me._printDocuments, consTypeOther)
                appaOther.Tag = printDocumentBuse


            ElseIf True = ((isMokuzou = False And isHybrid1st = False) Or (isMokuzou = False And isHybrid1st And isHybrid2nd = False)) Then

                If isStandardStyle = True Then
                    Dim appaStandard As TreeNode = appaReport.Nodes.Add("標準様式")
                    printDocumentBuse = New PrintDocumentOfConstructionReport_Std(Me._printDocuments)
                    appaStandard.Tag = printDocumentBuse
                    Dim appaLow As TreeNode = appaReport.Nodes.Add("低層用")
                    printDocumentBuse = New PrintDocumentOfConstructionReport_LowLayer(Me._printDocuments, Me._document.ApplicationBuilding.GetConstructionType(False))

                    appaLow.Tag = printDocumentBuse
                Else

                    Dim appaStandard As TreeNode = appaReport.Nodes.Add("標準様式")
                    printDocumentBuse = New PrintDocumentOfConstructionReport_Std(Me._printDocuments)
                    appaStandard.Tag = printDocumentBuse
                End If

            End If

        End With
    End Sub

    ''' <summary>
    ''' Always adds one classification-map leaf; its orientation is read from the radio buttons at
    ''' export time.
    ''' </summary>
    Private Sub GroupingClassificationMap(ByVal parentNode As TreeNode)
        Dim printDocumentBuse As PrintDocumentBase = Nothing
        'タイプ分類図のグルーピング
        Dim appaClassification As TreeNode = parentNode.Nodes.Add("タイプ分類図")
        printDocumentBuse = New PrintDocumentOfConstructionClassificationMap(Me._printDocuments)
        appaClassification.Tag = printDocumentBuse
    End Sub

    ''' <summary>
    ''' Any checked node in the flattened tree enables the button, including untagged group nodes,
    ''' though only tagged leaves are exported.
    ''' </summary>
    Private Sub RefreshButtonEnabled()
        Dim exportNodes As New List(Of TreeNode)
        Call ZALLALOR.ZALLALORConstants.GetAllTreeViewItems(Me._itemTree.Nodes, exportNodes, True)

        Dim enabled As Boolean = False
        For Each node As TreeNode In exportNodes
            If node.Checked Then enabled = True : Exit For
        Next
        Me._exportButton.Enabled = enabled
    End Sub

    ''' <summary>
    ''' Bounds are saved on every close, whether the dialog exported or was cancelled.
    ''' </summary>
    Private Sub CreateApplicationDocumentDialog_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Root.AppConfig.SetFormBounds(Me)
    End Sub

    ''' <summary>
    ''' An invalid folder keeps the dialog open with nothing exported. Otherwise it closes with OK
    ''' after CreateExportFile returns, even if no file was written.
    ''' </summary>
    Private Sub _exportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _exportButton.Click

        '出力フォルダパス
        If My.Computer.FileSystem.DirectoryExists(Me._exportFolderPathTextBox.Text) = False Then
            Call MessageBox.Show(Me._exportFolderPathTextBox.Text & vbCrLf & vbCrLf &
                                 "出力フォルダに無効なフォルダーが指定されています。",
                                 Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        '作成実行
        Me.CreateExportFile()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cancelButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Setting Checked on descendants raises AfterCheck again for each one; this flag makes those
    ''' nested calls return at once instead of cascading repeatedly.
    ''' </summary>
    Private _checkEventCancel As Boolean = False
    Private Sub _itemTree_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles _itemTree.AfterCheck
        If Me._checkEventCancel Then Exit Sub
        ' Only descendants follow the clicked node; a parent is not updated when one of its
        ' children changes.
        If e.Node.Nodes.Count > 0 Then
            Dim nodes As New List(Of TreeNode)
            Call ZALLALOR.ZALLALORConstants.GetAllTreeViewItems(e.Node.Nodes, nodes, False)
            Try
                Me._checkEventCancel = True
                For Each node As TreeNode In nodes
                    node.Checked = e.Node.Checked
                Next
            Finally
                ' Reset in Finally so a throwing assignment does not leave later user clicks
                ' unable to cascade.
                Me._checkEventCancel = False
            End Try
        End If
        Me.RefreshButtonEnabled()
    End Sub

    Private Sub _exportFolderPathRefButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _exportFolderPathRefButton.Click

        'ダイアログの作成
        Dim fbd As New FolderBrowserDialog

        'ダイアログのタイトルを指定する
        fbd.Description = "建設評価申請書エクセルファイルを出力するフォルダを選択してください。"
        '「新しいフォルダー」ボタンを表示する（デフォルトでTrue）
        fbd.ShowNewFolderButton = True

        ' The browser starts at the typed path, and the text box changes only when the user
        ' confirms with OK.
        fbd.SelectedPath = Me._exportFolderPathTextBox.Text

        'ダイアログを表示する
        If fbd.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Me._exportFolderPathTextBox.Text = fbd.SelectedPath

        End If

        fbd.Dispose()
    End Sub

    Private _toolTip As ToolTip = Nothing

    Private Sub _exportFolderPathTextBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _exportFolderPathTextBox.MouseEnter

        ' The tooltip is created on first hover and reused. It appears only when the measured text
        ' is wider than the box, so short paths show none.
        If Me._toolTip Is Nothing Then Me._toolTip = New ToolTip

        Using _g As Graphics = Me.CreateGraphics
            If _g.MeasureString(Me._exportFolderPathTextBox.Text, Me._exportFolderPathTextBox.Font).Width > Me._exportFolderPathTextBox.Width Then
                Me._toolTip.Show(Me._exportFolderPathTextBox.Text, Me._exportFolderPathTextBox)
            End If
        End Using

    End Sub

    Private Sub _exportFolderPathTextBox_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _exportFolderPathTextBox.MouseLeave
        If Not Me._toolTip Is Nothing Then Me._toolTip.Hide(Me._exportFolderPathTextBox)
    End Sub

    ''' <summary>
    ''' Rebuilding through LoadDatas replaces the tree and the owner collection, so all check marks
    ''' are lost.
    ''' </summary>
    Private Sub _constructionRadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.LoadDatas()
    End Sub

End Class
End Namespace
