' Builds the building-level design description workbook in stages that each work on the file saved
' by the stage before. First the template is copied to the output path. Then, through Excel late
' binding, each selected sheet the template lacks is cloned from a base sheet, and createTempSheet
' fills it by stitching row blocks from fixed source sheets under four section headings. The saved
' file is reopened through VirtualExcel, where page breaks go before the deterioration and
' maintenance headings, UpdateVirtualExcelSheets receives the updaters, and unwanted sheets are
' removed. A last late-binding pass reopens the file for UpdateWorkSheetLaterMargeCells. The title
' fields tie the stages together: createTempSheet writes them into column 1 and CreateFile
' searches column 1 for them to place the breaks.
Imports System.IO
Imports Belsara.ExcelLateBinding
Imports Belsara.VirtualExcel
Imports Belsara.PrintDocumentObjects.PrintDocumentBase
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects

Namespace Belsara.PrintDocumentObjects
    <Serializable()>
    Public Class PrintDocumentOfBuilding
        Inherits PrintDocumentBase

        ''' <summary>
        ''' This key is seven characters long, so the renaming of six-character '#' codes in
        ''' createTempSheet never prefixes it. It therefore still matches in the final pass, which
        ''' turns it into a ticked or empty box.
        ''' </summary>
        Private Const _assessorsInputCellKey As String = "#201601"
        ''' <summary>
        ''' Heading for section 1. createTempSheet writes it over a column-1 "#9999" marker of the
        ''' new sheet and frames that row with medium borders.
        ''' </summary>
        Private _builldingTitle As String = "1 構造の安定に関すること"
        ''' <summary>
        ''' Heading for section 2. It is written only when item 2-5 or 2-6 is selected and the
        ''' variant is not a partial one.
        ''' </summary>
        Private _fireTitle As String = "2 火災時の安全に関すること"
        ''' <summary>
        ''' CreateFile searches column 1 for exactly this text to find where the deterioration
        ''' section starts. Changing it changes both the printed heading and the page-break search.
        ''' </summary>
        Private _deteriorationTitle As String = "3 劣化の軽減に関すること"
        ''' <summary>
        ''' CreateFile searches column 1 for exactly this text to find where the maintenance section
        ''' starts. Rows from here to PageRows count as that section when breaks are decided.
        ''' </summary>
        Private _maintenanceTitle As String = "4 維持管理・更新への配慮に関すること"

        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            MyBase.New(ownerCollection)
            ' This Text is also shown in the loading and saving progress messages that CreateFile
            ' raises.
            Text = "設計内容説明書(住棟)"
        End Sub

        Public Overrides ReadOnly Property TemplateFileName As String
            Get
                ' The same file name appears in the warning createTempSheet shows when a source
                ' sheet is missing. Keep the two in step.
                Return "住棟.xls"
            End Get
        End Property

        Public Overrides ReadOnly Property PaperSizeName As String
            Get
                Return "A4"
            End Get
        End Property

        ''' <summary>
        ''' AppendSheetUpdaters reads this list. The list therefore decides which sheets CreateFile
        ''' creates and, when removeFreeSheet is set, which sheets survive the removal pass.
        ''' </summary>
        Public Overrides Property SelectedSheets As List(Of PrintSheetBase)
            Get
                Return _selectedSheets
            End Get
            Set(value As List(Of PrintSheetBase))
                _selectedSheets = value
            End Set
        End Property

        Protected Overrides Sub AppendSheetUpdaters(sheetUpdaters As SheetUpdaterCollection)
            For Each sheet In _selectedSheets
                ' Each updater is keyed by its sheet name. CreateFile compares these names with
                ' the workbook's sheet names to decide whether to create a sheet. The removal pass
                ' uses the same names to decide which sheets to keep.
                sheetUpdaters.Add(sheet.SheetName, sheet)
            Next
        End Sub

        ''' <summary>
        ''' Returns True only if the copy, the late-binding build and the VirtualExcel update all
        ''' succeed. RunExcelLateBinding must be on, or the result is False. When the result is
        ''' already False before VirtualExcel opens, the output file is deleted. A failure inside
        ''' the VirtualExcel stage only shows a warning and leaves the file on disk. Errors in the
        ''' final merge pass are swallowed and do not change the result.
        ''' </summary>
        Public Overrides Function CreateFile(outputFilePath As String, progressChangedArgment As Object, Optional removeFreeSheet As Boolean = True, Optional removeSheets As List(Of String) = Nothing) As Boolean
            Dim result As Boolean = True

            Dim newExcelBook As Belsara.VirtualExcel.ExcelBook = Nothing

            Dim filePath As String = outputFilePath

            Dim tempFilePath As String = TemplateFilePath

            Try
                ' The copy overwrites, so an earlier output at the same path is replaced. A failed
                ' copy skips every later stage and leads to the delete branch at the end.
                File.Copy(tempFilePath, filePath, True)
            Catch ex As Exception
                Dim msg As String = FileName & " をコピーできませんでした。" & vbCrLf & vbCrLf & ex.Message
                MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                result = False
            End Try

            Dim sheetUpdaters As New SheetUpdaterCollection
            ' This list collects the sheets created and filled during this call. Sheets that
            ' already existed in the template are not added, so they get no page-break layout in
            ' the VirtualExcel stage.
            Dim removeSheetNames As New List(Of String)

            If result Then
                AppendSheetUpdaters(sheetUpdaters)

                ' If late binding is off, no sheet is built and the result is set to False. The
                ' output file is then deleted at the end.
                If OwnerCollection.RunExcelLateBinding Then

                    OnProgressChanged(New ProgressChangedEventArgs("「" & Text & "」 読み込み中...", progressChangedArgment))

                    Dim app As Excel = OwnerCollection.ExcelLateBinding

                    ' Alerts are turned off so that Open, Save and Close do not stop on Excel
                    ' prompts. Screen updating is turned off for the many cell and border writes
                    ' that follow. It is switched back on only in the last pass.
                    app.DisplayAlerts = False
                    app.ScreenUpdating = False

                    Dim wbks As WorkBooks = app.WorkBooks()
                    Dim bk As WorkBook = wbks.Open(filePath)
                    Dim shs As WorkSheets = bk.WorkSheets

                    ' This is the position of the sheet that gets cloned. It stays 0 unless a
                    ' sheet named "kyoutsu" is seen. It is not reset between updaters, so a later
                    ' updater reuses the last position found.
                    Dim insertIndex As Integer = 0

                    Try
                        For Each sheetUpdater In sheetUpdaters

                            If shs.Count > 0 Then

                                Dim canCreate As Boolean = True

                                ' The scan stops at the first sheet that has the updater's name. A
                                ' sheet that already exists is left as the template has it and is
                                ' not passed to createTempSheet.
                                For i = 0 To shs.Count - 1
                                    Dim key = shs.Item(i).Name
                                    If key = sheetUpdater.SheetName Then
                                        canCreate = False
                                        Exit For
                                    ElseIf key = "kyoutsu" Then
                                        ' Only sheets scanned before a name match can set this,
                                        ' and the last "kyoutsu" seen wins.
                                        insertIndex = i
                                    End If
                                Next

                                If canCreate Then
                                    ' The clone is placed after the current last sheet, and the
                                    ' new last sheet is then renamed. createTempSheet relies on
                                    ' this, because it always fills the last sheet in the
                                    ' collection.
                                    shs.Item(insertIndex).Copy(shs.Item(shs.Count - 1), SheetPosition.After)
                                    shs.Item(shs.Count - 1).Name = sheetUpdater.SheetName

                                    '計算結果シートを作成
                                    If createTempSheet(shs, sheetUpdater.SheetName) Then
                                        ' Only sheets that createTempSheet filled go on to the
                                        ' page-break layout. A False return means a required
                                        ' source sheet is missing; it stops the loop and marks the
                                        ' whole run as failed.
                                        removeSheetNames.Add(sheetUpdater.SheetName)
                                    Else
                                        ' Clones made for earlier updaters stay in the workbook.
                                        ' The failed result later causes the output file to be
                                        ' deleted.
                                        result = False
                                        Exit For
                                    End If
                                End If

                            End If


                        Next

                        '先頭のシートを選択状態にする
                        If shs.Count > 0 Then shs.Item(0).Activate()
                    Catch ex As Exception
                        ' Any Excel error marks the run as failed. The workbook is still saved and
                        ' released below, so the file is closed before the delete branch runs.
                        result = False
                    End Try

                    OnProgressChanged(New ProgressChangedEventArgs("「" & Text & "」 保存中...", progressChangedArgment))

                    ' Save runs even when result is False. The late-bound book must be closed and
                    ' released before VirtualExcel, or the delete, touches the same path.
                    bk.Save()

                    ' Objects are released from the innermost to the outermost: sheets, then book,
                    ' then workbooks. The book is closed before it is disposed.
                    If shs IsNot Nothing Then shs.Dispose()
                    If bk IsNot Nothing Then bk.Close() : bk.Dispose()
                    If wbks IsNot Nothing Then wbks.Dispose()

                Else
                    ' Without late binding, no sheet can be created, so the file counts as not
                    ' produced.
                    result = False
                End If

            End If

            ' VirtualExcel stage. It reads the file just saved by Excel, so it must follow the
            ' Save above.
            If result Then

                'VirtualExcel
                newExcelBook = New Belsara.VirtualExcel.ExcelBook
                newExcelBook.Open(filePath)

                Try
                    ' Each printed page is taken to hold 60 rows when deciding where breaks go.
                    Dim pageMaxRowCount As Integer = 60
                    For Each sheetName In removeSheetNames
                        Dim sheet = newExcelBook.Sheets(sheetName)
                        Dim deteriorationStartPos As Integer = 0
                        Dim maintenanceStartPos As Integer = 0
                        Dim deteriorationCellsRowCount As Integer = 0
                        Dim maintenanceCellsRowCount As Integer = 0

                        ' Rows are scanned from 1 to PageRows, matching column 1 against the two
                        ' title fields that createTempSheet wrote. The loop stops once both titles
                        ' are found. A title that is never found leaves its position at 0.
                        For i As Integer = 1 To sheet.PageRows
                            If sheet.Cell(i, 1).Value IsNot Nothing Then
                                Dim sectionText = sheet.Cell(i, 1).Value.ToString
                                Select Case sectionText
                                    Case _deteriorationTitle
                                        deteriorationStartPos = i
                                    Case _maintenanceTitle
                                        maintenanceStartPos = i
                                End Select
                                If deteriorationStartPos > 0 And maintenanceStartPos > 0 Then Exit For
                            End If
                        Next

                        ' Worked example: deterioration title at row 40 and maintenance title at
                        ' row 58 give 17 rows between the titles. With PageRows 80, the
                        ' maintenance section gets 80 - 58 - 1 = 21 rows.
                        deteriorationCellsRowCount = maintenanceStartPos - deteriorationStartPos - 1
                        maintenanceCellsRowCount = sheet.PageRows - maintenanceStartPos - 1

                        ' The count starts at one page, and each break set below adds one.
                        sheet.PageCountOfVertical = 1

                        ' Using the example numbers, 40 + 17 = 57 is not over 60, so the
                        ' deterioration section stays on the first page. With the title at row 50
                        ' instead, 50 + 19 = 69 is over 60, so a break is placed before the
                        ' deterioration title.
                        If deteriorationStartPos + deteriorationCellsRowCount > pageMaxRowCount Then
                            'ページブレーク（劣化の軽減に関すること）
                            sheet.XlBook.Pos(0, deteriorationStartPos - 1).Break = True
                            sheet.PageCountOfVertical += 1
                            'ページブレーク（維持管理・更新への配慮に関すること）
                            If 3 + deteriorationCellsRowCount + 1 + maintenanceCellsRowCount > pageMaxRowCount Then
                                sheet.XlBook.Pos(0, maintenanceStartPos - 1).Break = True
                                sheet.PageCountOfVertical += 1
                            End If
                        ElseIf maintenanceStartPos + maintenanceCellsRowCount > pageMaxRowCount Then
                            'ページブレーク（維持管理・更新への配慮に関すること）
                            sheet.XlBook.Pos(0, maintenanceStartPos - 1).Break = True
                            sheet.PageCountOfVertical += 1
                        End If
                    Next

                    ' The inherited update runs after the page-break layout and receives every
                    ' updater, including those whose sheets already existed. Any exception from
                    ' the layout or the update shows a warning and sets result to False. The
                    ' output file is still kept, because the delete is in the outer Else.
                    UpdateVirtualExcelSheets(newExcelBook, sheetUpdaters, progressChangedArgment)

                Catch ex As Exception
                    Dim errMsg As String = "'" & Me.FileName & "' を正しく出力できませんでした。" & vbCrLf & vbCrLf & ex.Message
                    MessageBox.Show(errMsg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    result = False
                End Try

                ' Removal runs when removeFreeSheet is set or when an explicit list is given. It
                ' works on the VirtualExcel book before that book is closed.
                If removeFreeSheet OrElse removeSheets IsNot Nothing Then
                    Try
                        ' Sheets are visited from last to first, so removing one does not shift
                        ' the indexes still to be visited.
                        For index As Integer = newExcelBook.Sheets.Count - 1 To 0 Step -1
                            Dim removeThis As Boolean = False
                            ' removeFreeSheet takes precedence: every sheet whose name has no
                            ' updater is removed. The removeSheets list is used only when
                            ' removeFreeSheet is False. In that case, only the sheets named in the
                            ' list are removed.
                            If removeFreeSheet And sheetUpdaters.Contains(newExcelBook.Sheets.ItemAt(index).Text) = False Then
                                removeThis = True
                            ElseIf removeFreeSheet = False And removeSheets IsNot Nothing AndAlso removeSheets.Contains(newExcelBook.Sheets.ItemAt(index).Text) Then
                                removeThis = True
                            End If
                            If removeThis Then
                                newExcelBook.Sheets.RemoveAt(index)
                            End If
                        Next
                    Catch ex As Exception
                        '削除されるシートをプリントシートにしていたため削除できない場合は無視
                    End Try
                End If

                ' Names and page counts are read after the removal pass, so they describe only the
                ' sheets still in the book.
                Dim sheetNameCollection As New SheetNameWithPageCountCollection
                For Each sheet In newExcelBook.Sheets
                    sheetNameCollection.Add(sheet.Text, sheet.PageCount)
                Next

                ' The VirtualExcel book is closed and disposed before Excel reopens the same path
                ' below.
                newExcelBook.Close()
                newExcelBook.Dispose() : newExcelBook = Nothing

                ' 結合セルのマージは Excel Creator のバグのため、LateBinding で作成した後に処理します。
                If result Then
                    ' The final pass needs late binding again. Exceptions from the merge step are
                    ' swallowed, so this pass never changes the result.
                    If OwnerCollection.RunExcelLateBinding Then

                        OnProgressChanged(New ProgressChangedEventArgs("「" & Text & "」 読み込み中...", progressChangedArgment))

                        Dim app As Excel = OwnerCollection.ExcelLateBinding

                        app.DisplayAlerts = False
                        app.ScreenUpdating = False

                        Dim wbks As WorkBooks = app.WorkBooks()
                        Dim bk As WorkBook = wbks.Open(filePath)
                        Dim shs As WorkSheets = bk.WorkSheets


                        ' The inherited merge step works through _workSheets. The field is set
                        ' only for the duration of the call and is cleared after saving, before
                        ' the sheets are released.
                        Me._workSheets = shs
                        Try
                            UpdateWorkSheetLaterMargeCells(sheetUpdaters, shs, progressChangedArgment)

                        Catch ex As Exception

                        End Try


                        OnProgressChanged(New ProgressChangedEventArgs("「" & Text & "」 保存中...", progressChangedArgment))

                        bk.Save()

                        Me._workSheets = Nothing

                        shs.Dispose()
                        bk.Close() : bk.Dispose()
                        wbks.Dispose()

                        ' Screen updating is switched back on only here. The first late-binding
                        ' pass leaves it off.
                        app.ScreenUpdating = True

                    End If
                Else

                End If

            Else
                ' This branch handles a failed copy, a late-binding failure, or a missing source
                ' sheet. The output file is deleted, and an error during the delete is ignored.
                Dim errMsg = "'" & Me.FileName & "' を正しく出力できませんでした。"
                MessageBox.Show(errMsg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Try
                    File.Delete(filePath)
                Catch ex As Exception

                End Try
            End If

            Return result

        End Function

        ''' <summary>
        ''' Fills the last sheet in workSheets, which is the clone CreateFile just added and named
        ''' addName. Row blocks are copied from named source sheets in the same workbook in the
        ''' order: section 1, fire, deterioration, maintenance. newModCopiedOriginRowIndex is the
        ''' running write row: each heading or block is written there, and the index then moves past
        ''' it. Each source block runs from row 1 to the row above the first column-1 cell holding
        ''' "#9999". Each block's six-character "#nnnnn" codes are given a prefix specific to that
        ''' block. Returns False only when a source sheet is missing; otherwise it returns True.
        ''' </summary>
        Private Function createTempSheet(ByVal workSheets As WorkSheets, ByVal addName As String) As Boolean

            Dim shs As WorkSheets = workSheets

            ' The target is the last sheet, which is where CreateFile put the clone. It is
            ' activated before any writes.
            Dim activeSheet As WorkSheet = shs.Item(shs.Count - 1)

            activeSheet.Activate()

            Dim newIndex As Integer = 0
            Dim sheetName As String = ""

            Dim wallSheetIndex As Integer = 0
            Dim slobSheetIndex As Integer = 0
            Dim modSheetIndex As Integer = 0
            Dim newModSheetIndex As Integer = 0

            Dim metalModSheetIndex As Integer = 0
            Dim rcModSheetIndex As Integer = 0

            Dim model4FireSheetIndex As Integer = 0
            Dim model5FireSheetIndex As Integer = 0
            Dim wheel6ModSheetIndex As Integer = 0
            Dim wheel4ModSheetIndex As Integer = 0


            'シート位置を割り出す
            For i = 0 To shs.Count - 1
                ' Records the position of each source sheet by exact name. If a name occurs twice,
                ' the later position wins.
                Dim name = shs.Item(i).Name
                If name = "w_1" Then
                    slobSheetIndex = i
                ElseIf name = "sr_1" Then
                    wallSheetIndex = i
                ElseIf name = "2-5" Then
                    model5FireSheetIndex = i
                ElseIf name = "2-6" Then
                    model4FireSheetIndex = i
                ElseIf name = "w_3-1" Then
                    newModSheetIndex = i
                ElseIf name = "w2_3-1" Then
                    modSheetIndex = i
                ElseIf name = "s_3-1" Then
                    metalModSheetIndex = i
                ElseIf name = "r_3-1" Then
                    rcModSheetIndex = i
                ElseIf name = "4-2" Then
                    wheel6ModSheetIndex = i
                ElseIf name = "4-3" Then
                    wheel4ModSheetIndex = i
                End If
            Next

            'マクロ用のシートが見つからないときは電卓シートが存在しないときでもエラーを発生せずに戻る。
            If wallSheetIndex = 0 OrElse _
                slobSheetIndex = 0 OrElse _
                model5FireSheetIndex = 0 OrElse _
                model4FireSheetIndex = 0 OrElse _
                newModSheetIndex = 0 OrElse _
                modSheetIndex = 0 OrElse _
                metalModSheetIndex = 0 OrElse _
                rcModSheetIndex = 0 OrElse _
                wheel6ModSheetIndex = 0 OrElse _
                wheel4ModSheetIndex = 0 Then
                ' A position of 0 counts as missing, so a source sheet at the first position also
                ' fails this check. All ten source sheets are required, whatever addName is.
                Dim msg As String = "「住棟.xls」から適切なシートが取得できませんでした。" & vbCrLf & _
                    "エクセルファイルのシート名を確認してください。"
                MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' The target sheet handle is released before returning. CreateFile then stops its
                ' loop and marks the run as failed.
                activeSheet.Dispose()
                Return False
            End If


            Dim sheetPageSetup As PageSetup = activeSheet.PageSetup
            ' The print area is cleared, and rows 2 to 3 are set to repeat at the top of every
            ' printed page of the built sheet.
            sheetPageSetup.PrintArea = ""
            sheetPageSetup.PrintTitleRows = "$2:$3"


            Dim setupBuildingSheetRowEndIndex As Integer = 0
            Dim newWallSheetIndex As Integer = 0
            Dim modSheetCopied As Boolean = False

            ' addName chooses four things: the heading in A1, the section-1 source
            ' (setupBuildingSheetRowEndIndex), the section-3 source (newWallSheetIndex), and
            ' whether the sheet is a partial variant (modSheetCopied). Any other name leaves all
            ' of them at their defaults. Such a sheet gets no section-1 or section-3 block but
            ' still gets the fire, deterioration and maintenance parts.
            Select Case addName
                ' Both RC variants take section 1 from "sr_1" and section 3 from "r_3-1". Neither
                ' is treated as partial, so both get every section.
                Case "【RC造】住棟", "【RC造】住棟一部"
                    activeSheet.Cells(1, 1).Value = "設計内容説明書【共同住宅等－住棟評価用】（鉄筋コンクリート造等）"
                    setupBuildingSheetRowEndIndex = wallSheetIndex
                    newWallSheetIndex = rcModSheetIndex
                Case "【S造】住棟"
                    activeSheet.Cells(1, 1).Value = "設計内容説明書【共同住宅等－住棟評価用】（鉄骨造用）"
                    setupBuildingSheetRowEndIndex = wallSheetIndex
                    newWallSheetIndex = metalModSheetIndex
                ' The partial steel variant has no section-1 source. modSheetCopied switches off
                ' the fire and maintenance parts, so only the section-3 block from "s_3-1" is
                ' added.
                Case "【S造】住棟一部"
                    activeSheet.Cells(1, 1).Value = "設計内容説明書【共同住宅等－住棟評価用】（鉄骨造用）"
                    newWallSheetIndex = metalModSheetIndex
                    modSheetCopied = True
                Case "【木造】住棟"
                    activeSheet.Cells(1, 1).Value = "設計内容説明書【共同住宅等－住棟評価用】（木造軸組・枠組壁工法用）"
                    setupBuildingSheetRowEndIndex = slobSheetIndex
                    ' Timber grade 2 takes section 3 from "w2_3-1"; any other grade takes it from
                    ' "w_3-1". Section 1 comes from "w_1".
                    If Document.BuildingDeterioration.GetIntValue(DocumentBuildingDeteriorationKeys.木造_等級) = 2 Then
                        newWallSheetIndex = modSheetIndex
                    Else
                        newWallSheetIndex = newModSheetIndex
                    End If

                Case "【木造】住棟一部"
                    activeSheet.Cells(1, 1).Value = "設計内容説明書【共同住宅等－住棟評価用】（木造軸組・枠組壁工法用）"
                    ' The partial timber variant picks its section-3 source by the same grade rule
                    ' but has no section-1 block.
                    If Document.BuildingDeterioration.GetIntValue(DocumentBuildingDeteriorationKeys.木造_等級) = 2 Then
                        newWallSheetIndex = modSheetIndex
                    Else
                        newWallSheetIndex = newModSheetIndex
                    End If

                    modSheetCopied = True
            End Select


            ' This is the running write row in the target sheet. Every copy, heading and prefix
            ' range below is placed relative to it.
            Dim usedRowCounts As Integer = 0
            Dim newModCopiedOriginRowIndex As Integer = 0
            Dim setupSheetTitleColIndex As Integer = 0
            Dim setupSheetArraies As Range = Nothing
            Dim currentCopyRange As Range
            Dim currentCopyRangeArraies As Object(,)

            ' The target's used range is read as one array. The array indexes are used directly as
            ' sheet row and column numbers.
            Dim wallSheetArraies As Object(,) = activeSheet.UsedRange.Value
            ' A "#9999" in row 1 marks the form's width. The marker is blanked, and the column
            ' before it becomes the last column for borders and prefix ranges. For example, a
            ' marker in column 8 gives a width of 7 columns.
            For i As Integer = 1 To wallSheetArraies.GetLength(1)
                If wallSheetArraies(1, i) IsNot Nothing AndAlso wallSheetArraies(1, i).ToString = "#9999" Then
                    wallSheetArraies(1, i) = ""
                    setupSheetTitleColIndex = i - 1
                    Exit For
                End If
            Next
            ' The first column-1 "#9999" becomes the section-1 heading, boxed in medium borders
            ' across the form width. Writing then starts on the row below it. For example, a
            ' marker at row 5 starts blocks at row 6.
            For i As Integer = 1 To wallSheetArraies.GetLength(0)
                If wallSheetArraies(i, 1) IsNot Nothing AndAlso wallSheetArraies(i, 1).ToString = "#9999" Then
                    wallSheetArraies(i, 1) = _builldingTitle
                    Dim setupRange As Range
                    setupRange = activeSheet.Range(i, 1, i, setupSheetTitleColIndex)
                    Dim setupBorders As Borders = setupRange.Borders()
                    setupBorders(XlBordersIndex.xlEdgeTop).Weight = XlBorderWeight.xlMedium
                    setupBorders(XlBordersIndex.xlEdgeBottom).Weight = XlBorderWeight.xlMedium
                    setupBorders(XlBordersIndex.xlEdgeLeft).Weight = XlBorderWeight.xlMedium
                    setupBorders(XlBordersIndex.xlEdgeRight).Weight = XlBorderWeight.xlMedium
                    setupBorders.Dispose()
                    setupRange.Dispose()
                    newModCopiedOriginRowIndex = i + 1
                    Exit For
                End If
            Next

            ' The whole array is written back in one call, so the blanked width marker and the
            ' heading text are stored together.
            activeSheet.UsedRange.Value = wallSheetArraies

            wallSheetArraies = Nothing

            Dim wallSheet As WorkSheet = Nothing
            Dim wallSheetRange As Range = Nothing

            Dim wallSheetBorders As Borders = Nothing

            ' The section-1 block is copied only for non-partial variants that have a section-1
            ' source.
            If setupBuildingSheetRowEndIndex > 0 And modSheetCopied = False Then
                '壁の破損、腐朽又はシロアリによる垂直荷重に対する耐久性にのみ影響が生じうる部位・接合部シート
                wallSheet = shs.Item(setupBuildingSheetRowEndIndex)
                wallSheetRange = wallSheet.UsedRange
                Dim wallSheetArraies2 As Object(,) = wallSheetRange.Value
                ' The block length is the number of rows above the source's first column-1
                ' "#9999". For example, a marker at row 31 gives 30 rows. If there is no marker,
                ' the count keeps its previous value.
                For i As Integer = 1 To wallSheetArraies2.GetLength(0)
                    If wallSheetArraies2(i, 1) IsNot Nothing AndAlso wallSheetArraies2(i, 1).ToString = "#9999" Then
                        usedRowCounts = i - 1
                        Exit For
                    End If
                Next
                wallSheetRange.Dispose()
                wallSheetArraies2 = Nothing
                wallSheetRange = wallSheet.Rows(1, usedRowCounts)
                setupSheetArraies = activeSheet.Rows(newModCopiedOriginRowIndex, newModCopiedOriginRowIndex + usedRowCounts)
                ' Source rows 1 through usedRowCounts are pasted with their formatting at the
                ' write row.
                wallSheetRange.Copy(setupSheetArraies)
                wallSheetRange.Dispose()
                setupSheetArraies.Dispose()
                ' A medium bottom border is drawn under the last pasted row, across the form
                ' width.
                wallSheetRange = activeSheet.Range(newModCopiedOriginRowIndex, 1, newModCopiedOriginRowIndex + usedRowCounts - 1, setupSheetTitleColIndex)
                wallSheetBorders = wallSheetRange.Borders()
                wallSheetBorders(XlBordersIndex.xlEdgeBottom).LineStyle = XlLineStyle.xlContinuous
                wallSheetBorders(XlBordersIndex.xlEdgeBottom).Weight = XlBorderWeight.xlMedium
                wallSheetBorders.Dispose()
                wallSheetRange.Dispose()
                ' Column-1 labels are read once. The blanking below deletes and reinserts the same
                ' cells, so rows do not move and these indexes stay valid for all three items.
                setupSheetArraies = activeSheet.Range(newModCopiedOriginRowIndex, 1, newModCopiedOriginRowIndex + usedRowCounts, 1)
                Dim settingValues As Object(,) = setupSheetArraies.Value
                Dim rangeSheetInterior As Interior = Nothing
                Dim rangeEndRowIndex As Integer
                Dim rangeStartrowIndex As Integer
                ' Unselected item 1-2: the block runs from the "１－２" row to the row before "１－３".
                ' For example, with a write row of 6, "１－２" at array row 4 and "１－３" at array row
                ' 9, rows 9 to 13 in columns 1 to 7 are blanked.
                If Document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_2).Selected = False Then
                    rangeEndRowIndex = 0
                    rangeStartrowIndex = 0
                    For i As Integer = 1 To settingValues.GetLength(0)
                        If settingValues(i, 1) IsNot Nothing Then
                            If settingValues(i, 1).ToString = "１－２" Then
                                rangeEndRowIndex = newModCopiedOriginRowIndex + (i - 1)
                            End If
                            If settingValues(i, 1).ToString = "１－３" Then
                                rangeStartrowIndex = newModCopiedOriginRowIndex + (i - 2)
                            End If
                            ' The range is acted on only once both labels are found and the end
                            ' label lies below the start. The deleted cells are replaced by
                            ' inserted blank ones, then given a white fill, no top border and a
                            ' thin bottom border.
                            If rangeEndRowIndex > 0 AndAlso rangeStartrowIndex > 0 AndAlso rangeStartrowIndex > rangeEndRowIndex Then
                                wallSheetRange = activeSheet.Range(rangeEndRowIndex, 1, rangeStartrowIndex, 7)
                                wallSheetRange.Delete()
                                wallSheetRange.Dispose()
                                wallSheetRange = activeSheet.Range(rangeEndRowIndex, 1, rangeStartrowIndex, 7)
                                wallSheetRange.Insert()
                                wallSheetRange.Dispose()
                                wallSheetRange = activeSheet.Range(rangeEndRowIndex, 1, rangeStartrowIndex, 7)
                                wallSheetBorders = wallSheetRange.Borders()

                                wallSheetBorders(XlBordersIndex.xlEdgeTop).LineStyle = XlLineStyle.xlLineStyleNone
                                wallSheetBorders(XlBordersIndex.xlEdgeBottom).LineStyle = XlLineStyle.xlContinuous
                                wallSheetBorders(XlBordersIndex.xlEdgeBottom).Weight = XlBorderWeight.xlThin

                                rangeSheetInterior = wallSheetRange.Interior
                                rangeSheetInterior.Color = &HFFFFFF

                                wallSheetRange.Interior.Color = &HFFFFFF

                                wallSheetBorders.Dispose()
                                rangeSheetInterior.Dispose()
                                wallSheetRange.Dispose()

                                Exit For
                            End If
                        End If
                    Next
                End If

                ' Unselected item 1-4 is blanked the same way, from "１－４" to the row before "１－５".
                ' Only the top border is removed; the bottom border is not restyled.
                If Document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_4).Selected = False Then
                    rangeEndRowIndex = 0
                    rangeStartrowIndex = 0
                    For i As Integer = 1 To settingValues.GetLength(0)
                        If settingValues(i, 1) IsNot Nothing Then
                            If settingValues(i, 1).ToString = "１－４" Then
                                rangeEndRowIndex = newModCopiedOriginRowIndex + (i - 1)
                            End If
                            If settingValues(i, 1).ToString = "１－５" Then
                                rangeStartrowIndex = newModCopiedOriginRowIndex + (i - 2)
                            End If
                            If rangeEndRowIndex > 0 AndAlso rangeStartrowIndex > 0 AndAlso rangeStartrowIndex > rangeEndRowIndex Then
                                wallSheetRange = activeSheet.Range(rangeEndRowIndex, 1, rangeStartrowIndex, 7)
                                wallSheetRange.Delete()
                                wallSheetRange.Dispose()
                                wallSheetRange = activeSheet.Range(rangeEndRowIndex, 1, rangeStartrowIndex, 7)
                                wallSheetRange.Insert()
                                wallSheetRange.Dispose()
                                wallSheetRange = activeSheet.Range(rangeEndRowIndex, 1, rangeStartrowIndex, 7)
                                wallSheetBorders = wallSheetRange.Borders()
                                rangeSheetInterior = wallSheetRange.Interior

                                wallSheetBorders(XlBordersIndex.xlEdgeTop).LineStyle = XlLineStyle.xlLineStyleNone

                                rangeSheetInterior.Color = &HFFFFFF
                                wallSheetBorders.Dispose()
                                rangeSheetInterior.Dispose()

                                wallSheetRange.Dispose()
                                Exit For
                            End If
                        End If
                    Next
                End If

                ' Unselected item 1-5 ends at the row before any label that starts with "１－６".
                ' After blanking, thin left and right borders are drawn on columns 5 to 7 to
                ' restore the outline of that column group.
                If Document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_5).Selected = False Then
                    rangeEndRowIndex = 0
                    rangeStartrowIndex = 0
                    For i As Integer = 1 To settingValues.GetLength(0)
                        If settingValues(i, 1) IsNot Nothing Then
                            If settingValues(i, 1).ToString = "１－５" Then
                                rangeEndRowIndex = newModCopiedOriginRowIndex + (i - 1)
                            End If
                            If settingValues(i, 1).ToString.StartsWith("１－６") Then
                                rangeStartrowIndex = newModCopiedOriginRowIndex + (i - 2)
                            End If
                            If rangeEndRowIndex > 0 AndAlso rangeStartrowIndex > 0 AndAlso rangeStartrowIndex > rangeEndRowIndex Then
                                wallSheetRange = activeSheet.Range(rangeEndRowIndex, 1, rangeStartrowIndex, 7)
                                wallSheetRange.Delete()
                                wallSheetRange.Dispose()
                                wallSheetRange = activeSheet.Range(rangeEndRowIndex, 1, rangeStartrowIndex, 7)
                                wallSheetRange.Insert()
                                wallSheetRange.Dispose()
                                wallSheetRange = activeSheet.Range(rangeEndRowIndex, 1, rangeStartrowIndex, 7)
                                wallSheetBorders = wallSheetRange.Borders()
                                rangeSheetInterior = wallSheetRange.Interior

                                wallSheetBorders(XlBordersIndex.xlEdgeTop).LineStyle = XlLineStyle.xlLineStyleNone

                                rangeSheetInterior.Color = &HFFFFFF
                                wallSheetBorders.Dispose()
                                rangeSheetInterior.Dispose()

                                wallSheetRange.Dispose()

                                wallSheetRange = activeSheet.Range(rangeEndRowIndex, 5, rangeStartrowIndex, 7)
                                wallSheetBorders = wallSheetRange.Borders()
                                wallSheetBorders(XlBordersIndex.xlEdgeLeft).LineStyle = XlLineStyle.xlContinuous
                                wallSheetBorders(XlBordersIndex.xlEdgeRight).LineStyle = XlLineStyle.xlContinuous
                                wallSheetBorders(XlBordersIndex.xlEdgeLeft).Weight = XlBorderWeight.xlThin
                                wallSheetBorders(XlBordersIndex.xlEdgeRight).Weight = XlBorderWeight.xlThin
                                wallSheetBorders.Dispose()
                                wallSheetRange.Dispose()
                                Exit For
                            End If
                        End If
                    Next
                End If

                setupSheetArraies.Dispose()

                settingValues = Nothing

                ' Every "#" plus five-digit code in the pasted block gets this prefix. For
                ' example, "#12345" becomes "#1012345". Codes of other lengths, such as
                ' _assessorsInputCellKey, are left unchanged.
                sheetName = "#10"
                currentCopyRange = activeSheet.Range(newModCopiedOriginRowIndex, 1, newModCopiedOriginRowIndex + usedRowCounts, setupSheetTitleColIndex)
                currentCopyRangeArraies = currentCopyRange.Value

                ' The outer loop walks array rows and the inner loop walks columns. The range
                ' covers one row past the pasted block.
                For intColIndex = 1 To currentCopyRangeArraies.GetLength(0)
                    For intRowIndex = 1 To currentCopyRangeArraies.GetLength(1)
                        If currentCopyRangeArraies.GetValue(intColIndex, intRowIndex) IsNot Nothing Then
                            Dim cellValue As String = currentCopyRangeArraies.GetValue(intColIndex, intRowIndex).ToString
                            If cellValue.StartsWith("#") AndAlso cellValue.Length = 6 AndAlso IsNumeric(cellValue.Substring(1, 5)) = True Then
                                currentCopyRangeArraies.SetValue(Replace(cellValue, "#", sheetName, 1), intColIndex, intRowIndex)
                            End If
                        End If
                    Next
                Next

                currentCopyRange.Value = currentCopyRangeArraies

                currentCopyRange.Dispose()
                currentCopyRangeArraies = Nothing

                ' The write row moves past the section-1 block, so the next heading lands directly
                ' below it.
                newModCopiedOriginRowIndex = newModCopiedOriginRowIndex + usedRowCounts


            End If

            If modSheetCopied = False Then
                ' The fire heading is added once if either fire item is selected. Each selected
                ' item then adds its own block below the heading.
                If Document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_5).Selected OrElse Document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_6).Selected Then


                    '火災による火熱の影響が著しい場合シート
                    Dim fireRange As Range = activeSheet.Cells(newModCopiedOriginRowIndex, 1)
                    ' The heading is written at the current write row and framed in medium
                    ' borders. The write row then advances by one.
                    fireRange.Value = _fireTitle
                    fireRange.Dispose()
                    Dim titleCellRange As Range = activeSheet.Range(newModCopiedOriginRowIndex, 1, newModCopiedOriginRowIndex, setupSheetTitleColIndex)
                    Dim titleCellLines As Borders = titleCellRange.Borders()
                    titleCellLines(XlBordersIndex.xlEdgeTop).Weight = XlBorderWeight.xlMedium
                    titleCellLines(XlBordersIndex.xlEdgeBottom).Weight = XlBorderWeight.xlMedium
                    titleCellLines(XlBordersIndex.xlEdgeLeft).Weight = XlBorderWeight.xlMedium
                    titleCellLines(XlBordersIndex.xlEdgeRight).Weight = XlBorderWeight.xlMedium
                    titleCellRange.Dispose()
                    titleCellLines.Dispose()
                    newModCopiedOriginRowIndex += 1


                    ' The 2-5 block comes from sheet "2-5" and its codes get the prefix "#25".
                    ' Unlike the 2-6 block, it gets no extra bottom border.
                    If Document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_5).Selected Then
                        Dim model5FireSheet As WorkSheet = workSheets.Item(model5FireSheetIndex)
                        currentCopyRange = model5FireSheet.UsedRange()
                        currentCopyRangeArraies = currentCopyRange.Value
                        For i As Integer = 1 To currentCopyRangeArraies.GetLength(0)
                            If currentCopyRangeArraies(i, 1) IsNot Nothing AndAlso currentCopyRangeArraies(i, 1).ToString = "#9999" Then
                                usedRowCounts = i - 1
                                Exit For
                            End If
                        Next
                        currentCopyRange.Dispose()
                        currentCopyRangeArraies = Nothing
                        currentCopyRange = model5FireSheet.Rows(1, usedRowCounts)
                        setupSheetArraies = activeSheet.Rows(newModCopiedOriginRowIndex, newModCopiedOriginRowIndex + usedRowCounts)
                        currentCopyRange.Copy(setupSheetArraies)
                        model5FireSheet.Dispose()
                        currentCopyRange.Dispose()
                        setupSheetArraies.Dispose()

                        sheetName = "#25"

                        currentCopyRange = activeSheet.Range(newModCopiedOriginRowIndex, 1, newModCopiedOriginRowIndex + usedRowCounts, setupSheetTitleColIndex)
                        currentCopyRangeArraies = currentCopyRange.Value

                        For intColIndex = 1 To currentCopyRangeArraies.GetLength(0)
                            For intRowIndex = 1 To currentCopyRangeArraies.GetLength(1)
                                If currentCopyRangeArraies.GetValue(intColIndex, intRowIndex) IsNot Nothing Then
                                    Dim cellValue As String = currentCopyRangeArraies.GetValue(intColIndex, intRowIndex).ToString
                                    If cellValue.StartsWith("#") AndAlso cellValue.Length = 6 AndAlso IsNumeric(cellValue.Substring(1, 5)) = True Then
                                        currentCopyRangeArraies.SetValue(Replace(cellValue, "#", sheetName, 1), intColIndex, intRowIndex)
                                    End If
                                End If
                            Next
                        Next

                        currentCopyRange.Value = currentCopyRangeArraies
                        currentCopyRange.Dispose()
                        currentCopyRangeArraies = Nothing

                        newModCopiedOriginRowIndex = newModCopiedOriginRowIndex + usedRowCounts
                    End If
                End If

                ' The 2-6 block follows 2-5 when both are selected. It comes from sheet "2-6",
                ' gets a medium bottom border, and its codes get the prefix "#26".
                If Document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_6).Selected Then

                    '火災結果不明な場合シート
                    Dim model4FireSheet As WorkSheet = workSheets.Item(model4FireSheetIndex)
                    currentCopyRange = model4FireSheet.UsedRange()
                    currentCopyRangeArraies = currentCopyRange.Value
                    For i As Integer = 1 To currentCopyRangeArraies.GetLength(0)
                        If currentCopyRangeArraies(i, 1) IsNot Nothing AndAlso currentCopyRangeArraies(i, 1).ToString = "#9999" Then
                            usedRowCounts = i - 1
                            Exit For
                        End If
                    Next
                    currentCopyRange.Dispose()
                    currentCopyRangeArraies = Nothing
                    currentCopyRange = model4FireSheet.Rows(1, usedRowCounts)
                    setupSheetArraies = activeSheet.Rows(newModCopiedOriginRowIndex, newModCopiedOriginRowIndex + usedRowCounts)
                    currentCopyRange.Copy(setupSheetArraies)
                    model4FireSheet.Dispose()
                    currentCopyRange.Dispose()
                    setupSheetArraies.Dispose()

                    wallSheetRange = activeSheet.Range(newModCopiedOriginRowIndex, 1, newModCopiedOriginRowIndex + usedRowCounts - 1, setupSheetTitleColIndex)
                    wallSheetBorders = wallSheetRange.Borders
                    wallSheetBorders(XlBordersIndex.xlEdgeBottom).LineStyle = XlLineStyle.xlContinuous
                    wallSheetBorders(XlBordersIndex.xlEdgeBottom).Weight = XlBorderWeight.xlMedium
                    wallSheetRange.Dispose()
                    wallSheetBorders.Dispose()

                    sheetName = "#26"

                    currentCopyRange = activeSheet.Range(newModCopiedOriginRowIndex, 1, newModCopiedOriginRowIndex + usedRowCounts, setupSheetTitleColIndex)
                    currentCopyRangeArraies = currentCopyRange.Value

                    For intColIndex = 1 To currentCopyRangeArraies.GetLength(0)
                        For intRowIndex = 1 To currentCopyRangeArraies.GetLength(1)
                            If currentCopyRangeArraies.GetValue(intColIndex, intRowIndex) IsNot Nothing Then
                                Dim cellValue As String = currentCopyRangeArraies.GetValue(intColIndex, intRowIndex).ToString
                                If cellValue.StartsWith("#") AndAlso cellValue.Length = 6 AndAlso IsNumeric(cellValue.Substring(1, 5)) = True Then
                                    currentCopyRangeArraies.SetValue(Replace(cellValue, "#", sheetName, 1), intColIndex, intRowIndex)
                                End If
                            End If
                        Next
                    Next

                    currentCopyRange.Value = currentCopyRangeArraies

                    currentCopyRange.Dispose()
                    currentCopyRangeArraies = Nothing

                    newModCopiedOriginRowIndex = newModCopiedOriginRowIndex + usedRowCounts
                End If

            End If

            ' Partial variants get no deterioration heading. Instead, the first column-1 "#9999"
            ' left in the sheet becomes the section-1 heading, and writing continues below it. If
            ' there is no such marker, the write row is unchanged.
            If modSheetCopied Then

                currentCopyRange = activeSheet.UsedRange()
                currentCopyRangeArraies = currentCopyRange.Value
                For i As Integer = 1 To currentCopyRangeArraies.GetLength(0)
                    If currentCopyRangeArraies(i, 1) IsNot Nothing AndAlso currentCopyRangeArraies(i, 1).ToString = "#9999" Then
                        currentCopyRangeArraies(i, 1) = _builldingTitle
                        wallSheetRange = activeSheet.Range(i, 1, i, setupSheetTitleColIndex)
                        wallSheetBorders = wallSheetRange.Borders
                        wallSheetBorders(XlBordersIndex.xlEdgeTop).Weight = XlBorderWeight.xlMedium
                        wallSheetBorders(XlBordersIndex.xlEdgeBottom).Weight = XlBorderWeight.xlMedium
                        wallSheetBorders(XlBordersIndex.xlEdgeLeft).Weight = XlBorderWeight.xlMedium
                        wallSheetBorders(XlBordersIndex.xlEdgeRight).Weight = XlBorderWeight.xlMedium
                        wallSheetRange.Dispose()
                        wallSheetBorders.Dispose()
                        newModCopiedOriginRowIndex = i + 1

                        Exit For
                    End If
                Next
                currentCopyRange.Value = currentCopyRangeArraies
                currentCopyRange.Dispose()
                currentCopyRangeArraies = Nothing
            Else
                ' Non-partial variants get the deterioration heading here. It is the text
                ' CreateFile later searches for to place the first page break.
                Dim deterioriationTitleRange As Range = activeSheet.Cells(newModCopiedOriginRowIndex, 1)
                deterioriationTitleRange.Value = _deteriorationTitle
                deterioriationTitleRange.Dispose()
                Dim titleCellRange As Range = activeSheet.Range(newModCopiedOriginRowIndex, 1, newModCopiedOriginRowIndex, setupSheetTitleColIndex)
                Dim titleCellLines As Borders = titleCellRange.Borders()
                titleCellLines(XlBordersIndex.xlEdgeTop).Weight = XlBorderWeight.xlMedium
                titleCellLines(XlBordersIndex.xlEdgeBottom).Weight = XlBorderWeight.xlMedium
                titleCellLines(XlBordersIndex.xlEdgeLeft).Weight = XlBorderWeight.xlMedium
                titleCellLines(XlBordersIndex.xlEdgeRight).Weight = XlBorderWeight.xlMedium
                titleCellRange.Dispose()
                titleCellLines.Dispose()
                newModCopiedOriginRowIndex += 1

            End If

            ' The section-3 block is skipped when no source was chosen, which happens only for an
            ' unrecognised addName.
            If newWallSheetIndex > 0 Then

                wallSheet = workSheets.Item(newWallSheetIndex)
                currentCopyRange = wallSheet.UsedRange()
                currentCopyRangeArraies = currentCopyRange.Value
                For i As Integer = 1 To currentCopyRangeArraies.GetLength(0)
                    If currentCopyRangeArraies(i, 1) IsNot Nothing AndAlso currentCopyRangeArraies(i, 1).ToString = "#9999" Then
                        usedRowCounts = i - 1
                        Exit For
                    End If
                Next
                currentCopyRange.Dispose()
                currentCopyRangeArraies = Nothing
                currentCopyRange = wallSheet.Rows(1, usedRowCounts)
                setupSheetArraies = activeSheet.Rows(newModCopiedOriginRowIndex, newModCopiedOriginRowIndex + usedRowCounts)
                currentCopyRange.Copy(setupSheetArraies)
                wallSheet.Dispose()
                currentCopyRange.Dispose()
                setupSheetArraies.Dispose()

                wallSheetRange = activeSheet.Range(newModCopiedOriginRowIndex, 1, newModCopiedOriginRowIndex + usedRowCounts - 1, setupSheetTitleColIndex)
                wallSheetBorders = wallSheetRange.Borders()
                wallSheetBorders(XlBordersIndex.xlEdgeBottom).LineStyle = XlLineStyle.xlContinuous
                wallSheetBorders(XlBordersIndex.xlEdgeBottom).Weight = XlBorderWeight.xlMedium
                wallSheetRange.Dispose()
                wallSheetBorders.Dispose()

                ' Section-3 codes get the prefix "#30", whichever of the four section-3 sources
                ' was used.
                sheetName = "#30"

                currentCopyRange = activeSheet.Range(newModCopiedOriginRowIndex, 1, newModCopiedOriginRowIndex + usedRowCounts, setupSheetTitleColIndex)
                currentCopyRangeArraies = currentCopyRange.Value

                For intColIndex = 1 To currentCopyRangeArraies.GetLength(0)
                    For intRowIndex = 1 To currentCopyRangeArraies.GetLength(1)
                        If currentCopyRangeArraies.GetValue(intColIndex, intRowIndex) IsNot Nothing Then
                            Dim cellValue As String = currentCopyRangeArraies.GetValue(intColIndex, intRowIndex).ToString
                            If cellValue.StartsWith("#") AndAlso cellValue.Length = 6 AndAlso IsNumeric(cellValue.Substring(1, 5)) = True Then
                                currentCopyRangeArraies.SetValue(Replace(cellValue, "#", sheetName, 1), intColIndex, intRowIndex)
                            End If
                        End If
                    Next
                Next

                currentCopyRange.Value = currentCopyRangeArraies

                currentCopyRange.Dispose()
                currentCopyRangeArraies = Nothing

                newModCopiedOriginRowIndex = newModCopiedOriginRowIndex + usedRowCounts
            End If

            ' Non-partial variants always get the maintenance heading and both the "4-2" and "4-3"
            ' blocks, whatever items are selected. The heading is the text CreateFile searches for
            ' to place the maintenance break.
            If modSheetCopied = False Then
                Dim maintenanceTitleRange As Range = activeSheet.Cells(newModCopiedOriginRowIndex, 1)
                maintenanceTitleRange.Value = _maintenanceTitle
                maintenanceTitleRange.Dispose()
                Dim titleCellRange As Range = activeSheet.Range(newModCopiedOriginRowIndex, 1, newModCopiedOriginRowIndex, setupSheetTitleColIndex)
                Dim titleCellLines As Borders = titleCellRange.Borders()
                titleCellLines(XlBordersIndex.xlEdgeTop).Weight = XlBorderWeight.xlMedium
                titleCellLines(XlBordersIndex.xlEdgeBottom).Weight = XlBorderWeight.xlMedium
                titleCellLines(XlBordersIndex.xlEdgeLeft).Weight = XlBorderWeight.xlMedium
                titleCellLines(XlBordersIndex.xlEdgeRight).Weight = XlBorderWeight.xlMedium
                titleCellRange.Dispose()
                titleCellLines.Dispose()
                newModCopiedOriginRowIndex += 1

                Dim wheel6ModSheet As WorkSheet = workSheets.Item(wheel6ModSheetIndex)
                currentCopyRange = wheel6ModSheet.UsedRange()
                currentCopyRangeArraies = currentCopyRange.Value
                For i As Integer = 1 To currentCopyRangeArraies.GetLength(0)
                    If currentCopyRangeArraies(i, 1) IsNot Nothing AndAlso currentCopyRangeArraies(i, 1).ToString = "#9999" Then
                        usedRowCounts = i - 1
                        Exit For
                    End If
                Next
                currentCopyRange.Dispose()
                currentCopyRangeArraies = Nothing
                currentCopyRange = wheel6ModSheet.Rows(1, usedRowCounts)
                setupSheetArraies = activeSheet.Rows(newModCopiedOriginRowIndex, newModCopiedOriginRowIndex + usedRowCounts)
                currentCopyRange.Copy(setupSheetArraies)
                wheel6ModSheet.Dispose()
                currentCopyRange.Dispose()
                setupSheetArraies.Dispose()

                ' The "4-2" block's codes get the prefix "#42". The write row then moves past the
                ' block so that "4-3" follows directly below it.
                sheetName = "#42"

                currentCopyRange = activeSheet.Range(newModCopiedOriginRowIndex, 1, newModCopiedOriginRowIndex + usedRowCounts, setupSheetTitleColIndex)
                currentCopyRangeArraies = currentCopyRange.Value

                For intColIndex = 1 To currentCopyRangeArraies.GetLength(0)
                    For intRowIndex = 1 To currentCopyRangeArraies.GetLength(1)
                        If currentCopyRangeArraies.GetValue(intColIndex, intRowIndex) IsNot Nothing Then
                            Dim cellValue As String = currentCopyRangeArraies.GetValue(intColIndex, intRowIndex).ToString
                            If cellValue.StartsWith("#") AndAlso cellValue.Length = 6 AndAlso IsNumeric(cellValue.Substring(1, 5)) = True Then
                                currentCopyRangeArraies.SetValue(Replace(cellValue, "#", sheetName, 1), intColIndex, intRowIndex)
                            End If
                        End If
                    Next
                Next

                currentCopyRange.Value = currentCopyRangeArraies

                currentCopyRange.Dispose()
                currentCopyRangeArraies = Nothing

                newModCopiedOriginRowIndex = newModCopiedOriginRowIndex + usedRowCounts

                ' The "4-3" block is the last one, so the write row is not advanced after it.
                Dim wheel4ModSheet As WorkSheet = workSheets.Item(wheel4ModSheetIndex)
                currentCopyRange = wheel4ModSheet.UsedRange()
                currentCopyRangeArraies = currentCopyRange.Value
                For i As Integer = 1 To currentCopyRangeArraies.GetLength(0)
                    If currentCopyRangeArraies(i, 1) IsNot Nothing AndAlso currentCopyRangeArraies(i, 1).ToString = "#9999" Then
                        usedRowCounts = i - 1
                        Exit For
                    End If
                Next
                currentCopyRange.Dispose()
                currentCopyRangeArraies = Nothing
                currentCopyRange = wheel4ModSheet.Rows(1, usedRowCounts)
                setupSheetArraies = activeSheet.Rows(newModCopiedOriginRowIndex, newModCopiedOriginRowIndex + usedRowCounts)
                currentCopyRange.Copy(setupSheetArraies)
                wheel4ModSheet.Dispose()
                currentCopyRange.Dispose()
                setupSheetArraies.Dispose()

                ' The "4-3" block's codes get the prefix "#43".
                sheetName = "#43"

                currentCopyRange = activeSheet.Range(newModCopiedOriginRowIndex, 1, newModCopiedOriginRowIndex + usedRowCounts, setupSheetTitleColIndex)
                currentCopyRangeArraies = currentCopyRange.Value

                For intColIndex = 1 To currentCopyRangeArraies.GetLength(0)
                    For intRowIndex = 1 To currentCopyRangeArraies.GetLength(1)
                        If currentCopyRangeArraies.GetValue(intColIndex, intRowIndex) IsNot Nothing Then
                            Dim cellValue As String = currentCopyRangeArraies.GetValue(intColIndex, intRowIndex).ToString
                            If cellValue.StartsWith("#") AndAlso cellValue.Length = 6 AndAlso IsNumeric(cellValue.Substring(1, 5)) = True Then
                                currentCopyRangeArraies.SetValue(Replace(cellValue, "#", sheetName, 1), intColIndex, intRowIndex)
                            End If
                        End If
                    Next
                Next
                currentCopyRange.Value = currentCopyRangeArraies

                currentCopyRange.Dispose()
                currentCopyRangeArraies = Nothing

            End If

            ' The final pass scans the whole used range, including every pasted block. Each cell
            ' holding exactly the assessor key becomes a ticked box when
            ' Document.Properties.Evaluated is True, and an empty box otherwise.
            currentCopyRange = activeSheet.UsedRange()
            currentCopyRangeArraies = currentCopyRange.Value
            For i As Integer = 1 To currentCopyRangeArraies.GetLength(0)
                For j As Integer = 1 To currentCopyRangeArraies.GetLength(1)
                    If currentCopyRangeArraies.GetValue(i, j) IsNot Nothing Then
                        Dim cellValue As String = currentCopyRangeArraies.GetValue(i, j).ToString
                        If cellValue = _assessorsInputCellKey Then
                            currentCopyRangeArraies.SetValue(If(Document.Properties.Evaluated, "☑", "□"), i, j)
                        End If
                    End If
                Next
            Next
            currentCopyRange.Value = currentCopyRangeArraies
            currentCopyRange.Dispose()
            currentCopyRangeArraies = Nothing

            ' True is returned once the sheet is built. A False return comes only from the
            ' missing-source check; Excel exceptions propagate to the caller instead.
            Return True
        End Function

    End Class
End Namespace
