' Builds one Excel output file from a template workbook in two passes. The first pass copies the
' template to the output path and opens it as an in-memory VirtualExcel book. It fills the sheets
' listed by the derived class's AppendSheetUpdaters, removes unwanted sheets and records each
' remaining sheet's page count before closing. If that pass succeeded, the second pass reopens the
' file through the late-bound Excel instance owned by the PrintDocumentCollection. It applies
' deferred cell merges, the second update step, zoom adjustment against the recorded page counts
' and sheet renames, then saves. ProgressChanged reports each stage, and the WorkSheets property
' is set only during the second pass.
Imports Belsara.Document
Imports System.IO
Imports Belsara.Utilitys
Imports Belsara.PrintSheetObjects
Imports Belsara.FixedDataObjects
Imports Belsara.ExcelToElTabelle
Imports Belsara.ElTabelle
Imports System.ComponentModel
Imports Belsara.VirtualExcel
Imports Belsara.ExcelLateBinding

Namespace Belsara.PrintDocumentObjects

    ''' <summary>
    ''' Derived classes supply the template name, paper size name, selected sheets and the updater
    ''' list, and this base class runs the whole output pipeline in CreateFile.
    ''' </summary>
    <Serializable()> Public MustInherit Class PrintDocumentBase

        ''' <summary>
        ''' Starts as an empty list in the constructor and backs the SelectedSheets property that
        ''' derived classes implement.
        ''' </summary>
        Protected _selectedSheets As List(Of PrintSheetBase)
        Public MustOverride Property SelectedSheets() As List(Of PrintSheetBase)
        Public MustOverride ReadOnly Property TemplateFileName() As String
        Public MustOverride ReadOnly Property PaperSizeName() As String
        ''' <summary>
        ''' Holds the open workbook's sheets only while CreateFile is in its late-bound pass. The
        ''' Finally block resets it to Nothing, so WorkSheets returns Nothing at any other time.
        ''' </summary>
        Protected _workSheets As WorkSheets = Nothing

        ''' <summary>
        ''' Called once per CreateFile, before the VirtualExcel book is opened. Each entry pairs a
        ''' template sheet name with the sheet object that fills it, or with Nothing to keep the
        ''' sheet unfilled. Sheets not named here are deleted when removeFreeSheet is True.
        ''' </summary>
        Protected MustOverride Sub AppendSheetUpdaters(ByVal sheetUpdaters As SheetUpdaterCollection)

        Public Class SheetUpdaterCollection
            Inherits System.Collections.Generic.List(Of SheetUpdater)

            Public Sub New()
                MyBase.New()
            End Sub

            Public Overloads Sub Add(ByVal sheetName As String, ByVal outputSheet As PrintSheetBase)
                Me.Add(New SheetUpdater(sheetName, outputSheet))
            End Sub

            ''' <summary>
            ''' Linear scan that returns True on the first name match. Add does not check for
            ''' duplicates, so a name may appear more than once.
            ''' </summary>
            Public Function Contains(ByVal sheetName As String) As Boolean
                Dim updater As SheetUpdater
                For Each updater In Me
                    If updater.SheetName = sheetName Then
                        Return True
                    End If
                Next
                Return False
            End Function
        End Class

        ''' <summary>
        ''' Immutable pairing of a template sheet name with its filler. OutputSheet may be Nothing,
        ''' and every consumer checks for that before calling it.
        ''' </summary>
        Public Class SheetUpdater
            Private _sheetName As String = Nothing
            Private _outputSheet As PrintSheetBase = Nothing

            Public Sub New(ByVal sheetName As String, ByVal outputSheet As PrintSheetBase)
                _sheetName = sheetName : _outputSheet = outputSheet
            End Sub

            Public ReadOnly Property SheetName() As String
                Get
                    Return _sheetName
                End Get
            End Property

            Public ReadOnly Property OutputSheet() As PrintSheetBase
                Get
                    Return _outputSheet
                End Get
            End Property
        End Class

        ''' <summary>
        ''' Raised with stage text such as a sheet name followed by a status word; the second
        ''' argument is whatever object the caller passed to CreateFile, unchanged.
        ''' </summary>
        Public Event ProgressChanged(ByVal sender As Object, ByVal progressChangedEventArgs As ProgressChangedEventArgs)

        Public Class ProgressChangedEventArgs
            Inherits System.EventArgs

            Private _textProgress As String = Nothing
            Private _argment As Object = Nothing

            Public Sub New(ByVal textProgress As String, ByVal argment As Object)
                _textProgress = textProgress
                _argment = argment
            End Sub

            Public ReadOnly Property TextProgress() As String
                Get
                    Return _textProgress
                End Get
            End Property

            Public ReadOnly Property Argment() As Object
                Get
                    Return _argment
                End Get
            End Property
        End Class

        Public Sub OnProgressChanged(ByVal e As ProgressChangedEventArgs)
            RaiseEvent ProgressChanged(Me, e)
        End Sub

        Private _ownerCollection As PrintDocumentCollection = Nothing

        ''' <summary>
        ''' The owner collection is required: Document and the late-bound pass of CreateFile both
        ''' dereference it.
        ''' </summary>
        Public Sub New(ByVal ownerCollection As PrintDocumentCollection)
            _ownerCollection = ownerCollection
            _selectedSheets = New Generic.List(Of PrintSheetBase)
        End Sub

        Public ReadOnly Property OwnerCollection() As PrintDocumentCollection
            Get
                Return _ownerCollection
            End Get
        End Property

        Public ReadOnly Property Document() As Belsara.DocumentObjects.Document
            Get
                Return _ownerCollection.Document
            End Get
        End Property

        Private _image As Image = Nothing
        Private _text As String = ""

        Public Property Text() As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = value
            End Set
        End Property

        Public Property Image() As Image
            Get
                Return _image
            End Get
            Set(ByVal value As Image)
                _image = value
            End Set
        End Property

        ''' <summary>
        ''' Takes the extension from the template, for example Text "Report" with template
        ''' "Base.xlsx" gives "Report.xlsx". An empty Text gives just ".xlsx".
        ''' </summary>
        Public ReadOnly Property FileName() As String
            Get
                Return Text & Path.GetExtension(TemplateFileName)
            End Get
        End Property

        Public Function GetFilePath(ByVal folderPath As String) As String
            Return Path.Combine(folderPath, FileName)
        End Function

        ''' <summary>
        ''' Resolves to the ExcelTemplate folder beside the executable, for example
        ''' StartupPath\ExcelTemplate\Base.xlsx.
        ''' </summary>
        Public ReadOnly Property TemplateFilePath() As String
            Get
                Dim templateFolder As String = Application.StartupPath
                templateFolder = Path.Combine(templateFolder, "ExcelTemplate")
                Return Path.Combine(templateFolder, TemplateFileName)
            End Get
        End Property

        ''' <summary>
        ''' This and the following page settings are only stored here; no code in this class reads
        ''' them.
        ''' </summary>
        Protected _mapPaperSize As String
        Public Property MapPaperSize() As String
            Get
                Return _mapPaperSize
            End Get
            Set(ByVal value As String)
                _mapPaperSize = value
            End Set
        End Property

        Protected _mapOrientation As String
        Public Property MapOrientation() As String
            Get
                Return _mapOrientation
            End Get
            Set(ByVal value As String)
                _mapOrientation = value
            End Set
        End Property

        Protected _mapWholePagePrint As Boolean
        Public Property MapWholePagePrint() As Boolean
            Get
                Return _mapWholePagePrint
            End Get
            Set(ByVal value As Boolean)
                _mapWholePagePrint = value
            End Set
        End Property

        Protected _evalPaperSize As String
        Public Property EvalPaperSize() As String
            Get
                Return _evalPaperSize
            End Get
            Set(ByVal value As String)
                _evalPaperSize = value
            End Set
        End Property

        Protected _marginTop As Double
        Public Property MarginTop() As Double
            Get
                Return _marginTop
            End Get
            Set(ByVal value As Double)
                _marginTop = value
            End Set
        End Property

        Protected _marginBottom As Double
        Public Property MarginBottom() As Double
            Get
                Return _marginBottom
            End Get
            Set(ByVal value As Double)
                _marginBottom = value
            End Set
        End Property

        Protected _marginLeft As Double
        Public Property MarginLeft() As Double
            Get
                Return _marginLeft
            End Get
            Set(ByVal value As Double)
                _marginLeft = value
            End Set
        End Property

        Protected _marginRight As Double
        Public Property MarginRight() As Double
            Get
                Return _marginRight
            End Get
            Set(ByVal value As Double)
                _marginRight = value
            End Set
        End Property

        ''' <summary>
        ''' Never assigned in this class, so it keeps its default unless a derived class sets it.
        ''' </summary>
        Protected _useConstructionType As ConstructionTypeKeys
        Public ReadOnly Property WorkSheets() As WorkSheets
            Get
                Return _workSheets
            End Get
        End Property

        Public ReadOnly Property UseConstructionType() As ConstructionTypeKeys
            Get
                Return _useConstructionType
            End Get
        End Property

        ''' <summary>
        ''' Uses no progress argument and the default removal rule, which deletes every template
        ''' sheet not named by an updater.
        ''' </summary>
        Public Function CreateFile(ByVal outputFilePath As String) As Boolean
            Return CreateFile(outputFilePath, Nothing)
        End Function

        ''' <summary>
        ''' Returns True only when the template was copied, the VirtualExcel update raised nothing,
        ''' and the late-bound Excel pass could start and ran without an exception. Failures are
        ''' shown in message boxes rather than thrown. The removal rule works like this:
        ''' removeFreeSheet True deletes every sheet not in the updater list and ignores
        ''' removeSheets; False deletes only the sheets named in removeSheets.
        ''' </summary>
        Public Overridable Function CreateFile(ByVal outputFilePath As String, ByVal progressChangedArgment As Object, Optional ByVal removeFreeSheet As Boolean = True, Optional ByVal removeSheets As System.Collections.Generic.List(Of String) = Nothing) As Boolean

            Dim retVal As Boolean = True

            Dim filePath As String = outputFilePath
            Dim templatePath As String = TemplateFilePath
            Dim isUpdateFragmentation As Boolean = False

            '' テンプレートをコピー
            Try
                ' Overwrites any existing file at the output path. If the copy fails, everything
                ' after it is skipped.
                System.IO.File.Copy(templatePath, filePath, True)
            Catch ex As Exception
                Dim message As String = FileName + " をコピーできませんでした。" & vbCrLf & vbCrLf & ex.Message
                MessageBox.Show(message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                retVal = False
            End Try

            If retVal Then
                Try
                    '' 更新対象シートの情報を追加
                    Dim sheetUpdaters As New SheetUpdaterCollection
                    ' Filled before the book opens because UpdateVirtualExcelSheets may drop
                    ' entries whose sheet failed to update. When removeFreeSheet is True, those
                    ' sheets are then deleted as free sheets below.
                    AppendSheetUpdaters(sheetUpdaters)

                    '' VirtualExcelをオープン
                    Dim excelBook As New ExcelBook()
                    excelBook.Open(filePath)

                    '' VirtualExcel を更新
                    Try
                        ' A failure here still lets the removal and close below run. The
                        ' late-bound pass is then skipped and the written file is deleted.
                        UpdateVirtualExcelSheets(excelBook, sheetUpdaters, progressChangedArgment)
                    Catch ex As Exception
                        Dim message As String = "'" & FileName & "' を正しく出力できませんでした。" & vbCrLf & vbCrLf & ex.Message
                        MessageBox.Show(message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        retVal = False
                    End Try

                    ' Example: the template has sheets A, B and C, and the updaters name A and B.
                    ' With removeFreeSheet True, C is removed. With False and removeSheets {B},
                    ' only B is removed. The loop runs backwards so RemoveAt never shifts an index
                    ' not yet visited.
                    If removeFreeSheet OrElse (removeSheets IsNot Nothing) Then
                        '' VirtualExcel のフリーシートを削除
                        Try
                            For iSheet As Integer = excelBook.Sheets.Count - 1 To 0 Step -1
                                Dim exists As Boolean = False
                                If removeFreeSheet And (Not sheetUpdaters.Contains(excelBook.Sheets.ItemAt(iSheet).Text)) Then
                                    exists = True
                                ElseIf (Not removeFreeSheet) And (removeSheets IsNot Nothing) Then
                                    If removeSheets.Contains(excelBook.Sheets.ItemAt(iSheet).Text) Then
                                        exists = True
                                    End If
                                End If

                                If exists Then
                                    excelBook.Sheets.RemoveAt(iSheet)
                                End If

                                ' Any error state on the book after a sheet, or any exception in
                                ' the loop, sets isUpdateFragmentation. The same removal is then
                                ' repeated in real Excel after reopening.
                                If Not excelBook.XlBook.ErrorNo = ExcelCreator.xlErrorNo.ecNoError Then
                                    isUpdateFragmentation = True
                                End If

                            Next
                        Catch ex As Exception
                            isUpdateFragmentation = True
                        End Try
                    End If

                    ' Page counts must be copied out before the book is disposed. AdjustPageBreak
                    ' uses them, keyed by template sheet name, as the target page count for each
                    ' sheet.
                    Dim sheetNameWithPageCounts As New SheetNameWithPageCountCollection

                    '' VirtualExcel からシート名とページ数を退避
                    For Each sheet As ExcelSheet In excelBook.Sheets
                        sheetNameWithPageCounts.Add(sheet.Text, sheet.PageCount)
                    Next

                    '' VirtualExcelをセーブしてクローズ
                    excelBook.Close()
                    excelBook.Dispose()
                    excelBook = Nothing

                    If retVal Then
                        ' The first call starts the shared Excel instance and later calls reuse
                        ' it. If it cannot start, the file stays as the VirtualExcel pass left it
                        ' and the result is False.
                        If _ownerCollection.RunExcelLateBinding Then

                            OnProgressChanged(New ProgressChangedEventArgs("「" & Text & "」 読み込み中...", progressChangedArgment))

                            Dim excel As Excel = _ownerCollection.ExcelLateBinding
                            ' Prompts and redraw are turned off for the automation. Only
                            ' ScreenUpdating is restored in the Finally block.
                            excel.DisplayAlerts = False
                            excel.ScreenUpdating = False

                            Dim workBooks As WorkBooks = excel.WorkBooks
                            Dim workBook As WorkBook = Nothing
                            Dim workSheets As WorkSheets = Nothing
                            Try
                            workBook = workBooks.Open(filePath)

                            workSheets = workBook.WorkSheets
                            ' Exposed through the WorkSheets property so sheet objects can reach
                            ' the open sheets during the steps below.
                            _workSheets = workSheets
                            Try
                                '遅延セル結合
                                UpdateWorkSheetLaterMargeCells(sheetUpdaters, workSheets, progressChangedArgment)
                            Catch ex As Exception
                                Throw
                            End Try

                            ' Repeats the first pass's removal rule on the real workbook, matching
                            ' by Excel sheet name, when the in-memory removal reported errors.
                            If isUpdateFragmentation Then
                                Try
                                    For iSheet As Integer = workSheets.Count - 1 To 0 Step -1
                                        Dim exists As Boolean = False
                                        If removeFreeSheet And (Not sheetUpdaters.Contains(workSheets.Item(iSheet).Name)) Then
                                            exists = True
                                        ElseIf (Not removeFreeSheet) And (Not removeSheets Is Nothing) Then
                                            If removeSheets.Contains(workSheets.Item(iSheet).Name) Then
                                                exists = True
                                            End If
                                        End If

                                        If exists Then
                                            workSheets.Item(iSheet).Delete()
                                        End If
                                    Next
                                Catch ex As Exception
                                    Throw
                                End Try
                            End If

                            Try
                                ' Renaming has to come last: UpdateWorkSheets, AdjustPageBreak and
                                ' the rename loop all find sheets by their template names.
                                UpdateWorkSheets(sheetUpdaters, workSheets, progressChangedArgment)

                                AdjustPageBreak(excel, workSheets, sheetNameWithPageCounts, progressChangedArgment)

                                For Each sheetUpdater As SheetUpdater In sheetUpdaters
                                    If sheetUpdater.OutputSheet IsNot Nothing Then
                                        ' A sheet is renamed only when ChangeSheetName is
                                        ' non-empty and differs from the template name, for
                                        ' example "Sheet1" to "Summary".
                                        If sheetUpdater.OutputSheet.ChangeSheetName = "" Then
                                            Continue For
                                        End If
                                        If sheetUpdater.OutputSheet.ChangeSheetName = sheetUpdater.SheetName Then
                                            Continue For
                                        End If

                                        Dim workSheet As WorkSheet = workSheets.Item(sheetUpdater.SheetName)
                                        If Not workSheet Is Nothing Then
                                            workSheet.Name = sheetUpdater.OutputSheet.ChangeSheetName
                                            workSheet.Dispose()
                                            workSheet = Nothing
                                        End If

                                    End If
                                Next
                            Catch ex As Exception
                                Throw
                            End Try

                            '' Excel をセーブしてクローズ
                            OnProgressChanged(New ProgressChangedEventArgs("「" & Text & "」 保存中...", progressChangedArgment))

                            ' AdjustPageBreak leaves the last processed sheet active, so the first
                            ' sheet is activated before saving.
                            If workSheets.Count > 0 Then
                                workSheets.Item(0).Activate()
                            End If
                            workBook.Save()

                            Finally
                                _workSheets = Nothing
                                If workSheets IsNot Nothing Then workSheets.Dispose()
                                If workBook IsNot Nothing Then workBook.Dispose()
                                workBooks.Dispose()
                                excel.ScreenUpdating = True
                            End Try

                        Else
                            retVal = False
                        End If
                    Else
                        ' Removes the output written after the VirtualExcel update failed. A
                        ' failed delete is ignored.
                        Try
                            ' エラーが発生したため、ファイルを削除
                            IO.File.Delete(filePath)
                        Catch ex As Exception

                        End Try

                    End If

                Catch ex As Exception
                    MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    retVal = False
                End Try
            End If

            Return retVal
        End Function

        ''' <summary>
        ''' Opens the file for read-write with no sharing. An IOException means another process
        ''' holds it, so the result is True. A missing file gives False, and other exception types
        ''' propagate to the caller.
        ''' </summary>
        Public Shared Function IsUsingFile(ByVal filePath As String) As Boolean
            Dim hFile As FileStream = Nothing
            Dim retVal As Boolean = False

            If System.IO.File.Exists(filePath) Then
                Try
                    hFile = System.IO.File.Open(filePath, FileMode.Open, FileAccess.ReadWrite)
                Catch ex As IO.IOException
                    retVal = True
                End Try
                If Not hFile Is Nothing Then
                    hFile.Close()
                End If
            End If

            Return retVal
        End Function


        ''' <summary>
        ''' Iterates over a copy because it removes entries from sheetUpdaters during the loop.
        ''' Entries with no OutputSheet, and those whose sheet is not in the book, are kept. An
        ''' exception from UpdateVirtualExcelSheet is shown and leaves flg False, so that entry is
        ''' dropped like one that returned False. Per-sheet failures do not change CreateFile's
        ''' result.
        ''' </summary>
        Protected Overloads Sub UpdateVirtualExcelSheets(ByVal excelBook As ExcelBook, ByVal sheetUpdaters As SheetUpdaterCollection, ByVal progressChangedArgment As Object)

            For Each sheetUpdater As SheetUpdater In New Generic.List(Of SheetUpdater)(sheetUpdaters)
                '' 帳票ごとの処理

                If sheetUpdater.OutputSheet Is Nothing Then
                    ' 使用されないシート
                Else
                    '' プログレスバーの表シート名更新
                    OnProgressChanged(New ProgressChangedEventArgs("「" & sheetUpdater.SheetName & "」 作成中...", progressChangedArgment))

                    '' VirtualExcel のシート更新
                    Dim sheet As ExcelSheet = excelBook.Sheets(sheetUpdater.SheetName)
                    If Not sheet Is Nothing Then
                        Dim flg As Boolean = False
                        Try
                            '帳票デザイン処理
                            flg = sheetUpdater.OutputSheet.UpdateVirtualExcelSheet(sheet)
                        Catch ex As Exception
                            Dim message As String = "'" & sheetUpdater.SheetName & "' を正しく出力できませんでした。" & vbCrLf & vbCrLf & ex.Message
                            MessageBox.Show(message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End Try
                        If flg = False Then
                            sheetUpdaters.Remove(sheetUpdater)
                        End If
                    End If
                End If
            Next
        End Sub

        ''' <summary>
        ''' Second update step on the real workbook for each surviving updater. A name Excel cannot
        ''' find is skipped, and each sheet wrapper is disposed right after use.
        ''' </summary>
        Protected Overloads Sub UpdateWorkSheets(ByVal sheetUpdaters As SheetUpdaterCollection, ByVal workSheets As WorkSheets, ByVal progressChangedArgment As Object)
            '' Excell シートの更新
            For Each sheetUpdater As SheetUpdater In sheetUpdaters
                '' WorksheetをSheetNameでアクセス

                Dim sheet As Belsara.ExcelLateBinding.WorkSheet = workSheets.Item(sheetUpdater.SheetName)
                If Not sheet Is Nothing Then

                    ' LaterMargeCellsを除いた帳票処理を実施する。
                    If sheetUpdater.OutputSheet IsNot Nothing Then
                        sheetUpdater.OutputSheet.UpdateWorkSheet(sheet)
                    End If

                    '' Sheet をクリア
                    sheet.Dispose()
                    sheet = Nothing
                End If
            Next

        End Sub

        ''' <summary>
        ''' Visits every sheet in the workbook but adjusts only those whose name has a recorded page
        ''' count. With ExcelAutoZoom on, it lowers the zoom in steps of 2 until Excel's count is at
        ''' or below the recorded one, or zoom falls below 50. Otherwise it adds a fixed correction,
        ''' for example zoom 100 with a correction of -5 gives 95. A Boolean Zoom, which Excel
        ''' returns in fit-to-page mode, is left alone.
        ''' </summary>
        Protected Overridable Sub AdjustPageBreak( _
                                    ByVal excel As Excel, _
                                    ByVal workSheets As WorkSheets, _
                                    ByVal sheetNameWithPageCounts As SheetNameWithPageCountCollection, _
                                    ByVal progressChangedArgment As Object)
            For iWorkSheet As Integer = 0 To workSheets.Count - 1

                Dim sheet As WorkSheet = workSheets.Item(iWorkSheet)

                OnProgressChanged(New ProgressChangedEventArgs("「" & sheet.Name & "」 改ページ位置調整中...", progressChangedArgment))

                '' 自動改ページの位置を考慮して拡大率を自動縮小
                Dim pageCount As Integer
                If sheetNameWithPageCounts.ContainsKey(sheet.Name) Then
                    pageCount = sheetNameWithPageCounts.Item(sheet.Name)
                    sheet.Select(False)
                    sheet.Activate()

                    Dim pageSetup As PageSetup = sheet.PageSetup()
                    If Document.Root.AppConfig.ExcelAutoZoom Then
                        If Not TypeOf pageSetup.Zoom Is Boolean Then
                            Dim excelWindow As Window = excel.ActiveWindow
                            Dim view As XlWindowView = excelWindow.View
                            Dim zoom As Integer = Convert.ToInt32(pageSetup.Zoom)
                            ' Example: recorded count 2, starting zoom 100, with Excel reporting 3
                            ' pages at 100 and 98 and 2 at 96, stops at 96. Because the check
                            ' happens before each decrement, a starting zoom of 52 can end at 48.
                            Do While zoom >= 50
                                ' The print call and the switch to normal view and back to
                                ' page-break preview happen before each read, so the macro's value
                                ' reflects the zoom just set.
                                sheet.PrintOut(Nothing, Nothing, Nothing, True, Nothing, Nothing, Nothing, False)
                                excelWindow.View = XlWindowView.xlNormalView
                                excelWindow.View = XlWindowView.xlPageBreakPreview
                                Dim excelPageCount As Integer = Convert.ToInt32(excel.ExecuteExcel4Macro("GET.DOCUMENT(50)"))
                                If excelPageCount <= pageCount Then
                                    Exit Do
                                End If
                                zoom -= 2
                                pageSetup.Zoom = zoom
                            Loop
                            ' Restores the window view the user had before the loop switched it.
                            excelWindow.View = view
                            excelWindow.Dispose()
                            excelWindow = Nothing
                        End If
                    Else
                        If Document.Root.AppConfig.ExcelZoomRivisionValue <> 0 Then
                            If Not TypeOf pageSetup.Zoom Is Boolean Then
                                Dim excelWindow As Window = excel.ActiveWindow
                                Dim view As XlWindowView = excelWindow.View
                                Dim zoom As Integer = Convert.ToInt32(pageSetup.Zoom)
                                zoom += Document.Root.AppConfig.ExcelZoomRivisionValue
                                pageSetup.Zoom = zoom
                                excelWindow.View = view
                                excelWindow.Dispose()
                                excelWindow = Nothing
                            End If
                        End If
                    End If
                    pageSetup.Dispose()
                End If

                sheet.Dispose()
                sheet = Nothing
            Next
        End Sub

        Private Function getAutoHPageBreakCount(ByVal sheet As WorkSheet) As Integer
            'Excel4マクロの場合複数回シート選択していると改ページ数が正確に返らない場合がある為、これは利用を止めVBAにて並べていく。
        End Function

        ''' <summary>
        ''' Applies only the deferred merges for each updater, looking sheets up by template name.
        ''' CreateFile calls it before the repeated removal and before UpdateWorkSheets.
        ''' </summary>
        Protected Overloads Sub UpdateWorkSheetLaterMargeCells(ByVal sheetUpdaters As SheetUpdaterCollection, ByVal workSheets As WorkSheets, ByVal progressChangedArgment As Object)
            '' Excell シートの更新
            For Each sheetUpdater As SheetUpdater In sheetUpdaters
                '' WorksheetをSheetNameでアクセス

                Dim sheet As Belsara.ExcelLateBinding.WorkSheet = workSheets.Item(sheetUpdater.SheetName)
                If Not sheet Is Nothing Then

                    ' LaterMargeCellsのみの処理を実施する。
                    If sheetUpdater.OutputSheet IsNot Nothing Then
                        sheetUpdater.OutputSheet.LaterMargeCells(sheet)
                    End If

                    '' Sheet をクリア
                    sheet.Dispose()
                    sheet = Nothing
                End If
            Next

        End Sub
    End Class

End Namespace
