' The dialog lets the user pick an installed printer and then prints or previews a list of
' documents through Excel. The caller sets PrintDocuments and the map, paper and margin properties
' before showing it. The print button starts one background progress job per requested set, and
' each job's DoWork handler switches the active printer, copies each document's template to a
' temporary file, pushes the dialog's settings onto the document and passes it to PrintDocument.
' PrintDocument fills the file, opens it as a workbook, previews or prints its sheets, closes
' everything and deletes the file. The original active printer name is put back once a run has
' started, whether it completes or stops early.
Imports System.IO
Imports System.Drawing.Printing
Imports Belsara.BaseCollections
Imports Belsara.PrintDocumentObjects
Imports System.ComponentModel
Imports Belsara.VirtualExcel
Imports Belsara.ExcelLateBinding
Imports ZALLALOR

Namespace Belsara.DialogObjects
  ''' <summary>
  ''' 印刷設定ダイアログ。
  ''' </summary>
  Public Class PrintOptionDialog : Inherits DialogBase

    ''' <summary>
    ''' Documents processed by each run, in list order; the same list object is passed to every
    ''' background job.
    ''' </summary>
    Protected _printDocumentList As List(Of PrintDocumentBase)
    Protected _temporaryFolder As TemporaryFile = Nothing
    Protected _temporaryFile As TemporaryFile = Nothing

    Protected _isPrintPreviewMode As Boolean
    ''' <summary>
    ''' Map and evaluation settings held only so DoWork can copy them onto each document before it
    ''' is created.
    ''' </summary>
    Protected _mapPaperSize As String
    Protected _mapOrientation As String
    Protected _mapWholePagePrint As Boolean
    Protected _evalPaperSize As String
    ''' <summary>
    ''' Page margins, likewise copied unchanged onto every document in a run.
    ''' </summary>
    Protected _marginTop As Double
    Protected _marginBottom As Double
    Protected _marginLeft As Double
    Protected _marginRight As Double

    ''' <summary>
    ''' コンストラクタ。
    ''' </summary>
    Public Sub New(ByVal root As Root)
      MyBase.New(root)
      Me.InitializeComponent()
      root.SetHelpTopic(Me, HelpTopicIDs.印刷)
    End Sub


    ''' <summary>
    ''' プレビュー表示にするかどうか取得するプロパティ
    ''' </summary>
    Public Property PrintPreviewMode() As Boolean
      Get
        Return _isPrintPreviewMode
      End Get
      Set(ByVal value As Boolean)
        _isPrintPreviewMode = value
      End Set
    End Property


    Public Property MapPaperSize() As String
      Get
        Return _mapPaperSize
      End Get
      Set(ByVal value As String)
        _mapPaperSize = value
      End Set
    End Property

    Public Property MapOrientation() As String

      Get
        Return _mapOrientation
      End Get
      Set(ByVal value As String)
        _mapOrientation = value
      End Set
    End Property

    Public Property MapWholePagePrint() As Boolean

      Get
        Return _mapWholePagePrint
      End Get
      Set(ByVal value As Boolean)
        _mapWholePagePrint = value
      End Set
    End Property

    Public Property EvalPaperSize() As String

      Get
        Return _evalPaperSize
      End Get
      Set(ByVal value As String)
        _evalPaperSize = value
      End Set
    End Property

    Public Property MarginTop() As Double

      Get
        Return _marginTop
      End Get
      Set(ByVal value As Double)
        _marginTop = value
      End Set
    End Property

    Public Property MarginBottom() As Double

      Get
        Return _marginBottom
      End Get
      Set(ByVal value As Double)
        _marginBottom = value
      End Set
    End Property

    Public Property MarginLeft() As Double

      Get
        Return _marginLeft
      End Get
      Set(ByVal value As Double)
        _marginLeft = value
      End Set
    End Property

    Public Property MarginRight() As Double

      Get
        Return _marginRight
      End Get
      Set(ByVal value As Double)
        _marginRight = value
      End Set
    End Property

    ''' <summary>
    ''' 印刷する出力クラス一覧を取得または設定する。
    ''' </summary>
    Public Property PrintDocuments() As List(Of PrintDocumentBase)
      Get
        Return _printDocumentList
      End Get
      Set(ByVal value As List(Of PrintDocumentBase))
        _printDocumentList = value
      End Set
    End Property

    ''' <summary>
    ''' Fills the combo box with installed printers and preselects the application's active printer.
    ''' </summary>
    Protected Sub LoadInstalledPrinters(ByVal targetComboBox As ComboBox)
      targetComboBox.Items.Clear()
      For Each printerName As String In PrinterSettings.InstalledPrinters
        targetComboBox.Items.Add(printerName)
      Next
      targetComboBox.Sorted = True
      ' Sorting is switched on before the lookup, so the index found refers to the sorted order;
      ' IndexOf gives -1 when the active printer is not installed.
      targetComboBox.SelectedIndex = targetComboBox.Items.IndexOf(Root.ActivePrinterName)
      ' Falls back to the first printer so a non-empty list always has a selection, and the
      ' printer name passed to the print job is not empty.
      If targetComboBox.Items.Count > 0 AndAlso targetComboBox.SelectedIndex < 0 Then
        targetComboBox.SelectedIndex = 0
      End If
    End Sub

    ''' <summary>
    ''' Owner-draws each printer entry as the printer icon followed by its name.
    ''' </summary>
    Private Sub _installedPrintersComboBox_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles _installedPrinters.DrawItem
      If e.Index >= 0 Then
        Dim comboBox As ComboBox = CType(sender, ComboBox)
        Dim itemText As String = comboBox.Items(e.Index).ToString()
        Dim itemPen As New Pen(Color.Black)
        Dim itemBrush As Brush = New SolidBrush(e.ForeColor)
        e.DrawBackground()
        Dim itemIndicator As Image = My.Resources.Printer
        e.Graphics.DrawImage(itemIndicator, e.Bounds.X + 1, e.Bounds.Y, itemIndicator.Width, itemIndicator.Height)
        ' The text starts past a 1 pixel margin, a 16 pixel icon slot and a 1 pixel gap; for an
        ' item at X = 0 the icon is drawn at 1 and the text at 18.
        e.Graphics.DrawString(itemText, e.Font, itemBrush, e.Bounds.X + 1 + 16 + 1, e.Bounds.Y + 2, StringFormat.GenericDefault)
        e.DrawFocusRectangle()
        itemIndicator.Dispose()
        itemBrush.Dispose()
        itemPen.Dispose()
      End If
    End Sub

    ''' <summary>
    ''' Returns a fixed base name and does not depend on any dialog state.
    ''' </summary>
    Public Function GetDefaultExcelFilePath() As String
      Return "zallalor_print"
    End Function

    ''' <summary>
    ''' Copies a template from the application folder over the work file; the overwrite flag lets an
    ''' existing temporary file be replaced.
    ''' </summary>
    Protected Sub CopyTemplateFile(ByVal templateFileName As String, ByVal tempFilePath As String)
      Dim excelTempoFileName As String = Path.Combine(Application.StartupPath, templateFileName)
      File.Copy(excelTempoFileName, tempFilePath, True)
      Dim file_attr As FileAttributes = File.GetAttributes(tempFilePath)
      ' File.Copy keeps the source attributes, so a read-only template would give a read-only work
      ' file; only that bit is cleared, and the other attributes are kept.
      file_attr = file_attr And Not FileAttributes.ReadOnly
      File.SetAttributes(tempFilePath, file_attr)
    End Sub

    ''' <summary>
    ''' Makes the given printer active and returns the previous name, which the caller must keep to
    ''' restore it afterwards.
    ''' </summary>
    Protected Function BeforePrintDocument(ByVal printerName As String) As String
      Dim originalPrinterName As String = Root.ActivePrinterName
      If Root.ActivePrinterName <> printerName Then
        Root.ActivePrinterName = printerName
      End If
      Return originalPrinterName
    End Function

    Protected Sub AfterPrintDocument(ByVal activePrinterName As String)
      Root.ActivePrinterName = activePrinterName
    End Sub

    ''' <summary>
    ''' Creates, opens and prints or previews one document in the given work file, reporting
    ''' progress text. Returns False only when the progress job has been cancelled; a failed file
    ''' creation or an Excel error still returns True so the caller moves on to the next document.
    ''' </summary>
    Protected Function PrintDocument(ByVal outputDocument As PrintDocumentBase, ByVal workFile As TemporaryFile, ByVal anotherThreadProgress As AnotherThreadProgress) As Boolean
      Dim progressMessage As String = "「" & outputDocument.Text & "」 作成中..."
      progressMessage &= vbNewLine & vbNewLine & "※作成中はEXCELを起動しないでください。"
      anotherThreadProgress.ReportProgress(progressMessage)

      Dim excelTempoFullPath As String = workFile.FullPath
      If outputDocument.CreateFile(excelTempoFullPath) Then
        Dim excelSourceHeaderFormat As String = "「" & outputDocument.Text & "」 印刷中..."
        excelSourceHeaderFormat &= vbNewLine & vbNewLine & "※印刷中はEXCELを起動しないでください。"
        anotherThreadProgress.ReportProgress(excelSourceHeaderFormat)
        ' The workbooks wrapper comes from the document's owner collection, so it must be disposed
        ' here on every path after creation.
        Dim vxlUtils As WorkBooks = outputDocument.OwnerCollection.ExcelLateBinding.WorkBooks
        Dim zallalorWorkBooks As WorkBook = Nothing
        Try
          ' An open failure is shown to the user and leaves the workbook Nothing, which skips
          ' printing but still disposes the wrapper and deletes the file.
          zallalorWorkBooks = vxlUtils.Open(excelTempoFullPath)
        Catch ex As Exception
          MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        If zallalorWorkBooks IsNot Nothing Then
          Dim xlWorksheets As WorkSheets = zallalorWorkBooks.WorkSheets
          ' A cancel requested while the file was being built stops before any output, closing
          ' what is open.
          If anotherThreadProgress.Cancel Then
            xlWorksheets.Dispose()
            zallalorWorkBooks.Close()
            vxlUtils.Dispose()
            Return False
          End If
          Try
            If _isPrintPreviewMode Then
              Dim actonMessage As String = ""
              actonMessage &= "「" & outputDocument.Text & "」 プレビュー表示中..."
              actonMessage &= vbNewLine
              actonMessage &= "処理を続行する場合はプレビューウィンドウを閉じてください。"
              actonMessage &= vbNewLine
              actonMessage &= vbNewLine
              actonMessage &= "※プレビュー中は新しくEXCELを起動しないでください。"
              ' Set before the message is reported, just ahead of showing the preview window.
              anotherThreadProgress.FormGonnaClose = True
              anotherThreadProgress.ReportProgress(actonMessage)
              ' Excel is made visible only while the preview runs and hidden again after
              ' PrintPreview returns.
              outputDocument.OwnerCollection.ExcelLateBinding.Visible = True
              xlWorksheets.PrintPreview(False)
              outputDocument.OwnerCollection.ExcelLateBinding.Visible = False
            Else
              Dim _printerSupervisor As New PrinterSupervisor
              ' Repeats the supervisor's wait call until it returns True before sending anything
              ' to the printer.
              Do Until _printerSupervisor.WaitWhilePrintCue(anotherThreadProgress)
              Loop
              '白黒印刷の対応
              If _colorMonochromeCheckBox.Checked Then
                Try
                  ' Sheets are addressed by zero-based index, so the loop runs from 0 to Count -
                  ' 1.
                  For i As Integer = 0 To xlWorksheets.Count - 1 Step 1
                    Dim xlWorksheet As WorkSheet = xlWorksheets.Item(i)
                    xlWorksheet.PageSetup.BlackAndWhite = True 'モノクロ印刷
                  Next
                Catch ex As Exception
                  MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
              End If
              ' A failure while setting monochrome only shows a warning; printing still goes ahead
              ' in colour.
              xlWorksheets.PrintOut()
            End If
          Catch ex As Exception
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
          End Try
          ' Sheets are released before the workbook is closed, and both run even when printing
          ' raised an error.
          xlWorksheets.Dispose()
          xlWorksheets = Nothing
          zallalorWorkBooks.Close()
          zallalorWorkBooks = Nothing
        End If
        vxlUtils.Dispose()
        vxlUtils = Nothing
      End If
      ' The work file is removed whether or not creation succeeded; a deletion failure is ignored.
      Try
        File.Delete(excelTempoFullPath)
      Catch ex As Exception
      End Try
      Return Not anotherThreadProgress.Cancel
    End Function

    ''' <summary>
    ''' Excel出力処理
    ''' </summary>
    Private Sub print_AnotherThreadProgress_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs)
      ' Runs on the progress job's worker, with the printer name and document list fixed when the
      ' job was started.
      Dim senderAnotherThreadProgress As AnotherThreadProgress = CType(sender, AnotherThreadProgress)
      Dim workingArgs As PrintRunWorkerAsyncArgument = CType(e.Argument, PrintRunWorkerAsyncArgument)

      ' A non-zero count converts to True, so an empty list skips printing and leaves the active
      ' printer untouched.
      If workingArgs.OutputDocumentList.Count Then
        Dim hasCanceled As Boolean = False 'キャンセルされたかどうか

        Dim originalPrinterName As String = BeforePrintDocument(workingArgs.PrinterName)

        '以降印刷プレビュー
        For Each targetDocument As PrintDocumentBase In workingArgs.OutputDocumentList
          ' A cancel seen between documents restores the original printer here and stops the loop.
          If senderAnotherThreadProgress.Cancel Then
            targetDocument.Document.Root.ActivePrinterName = originalPrinterName
            hasCanceled = True
            Exit For
          End If

          ' Each document gets its own temporary file, registered with the root's temporary file
          ' list until this iteration removes it.
          Dim workFile As TemporaryFile = Root.TemporaryFiles.AddFile()
          CopyTemplateFile(targetDocument.TemplateFilePath, workFile.FullPath)

          '地図のコピーにまつわるパラメタ
          targetDocument.MapPaperSize = _mapPaperSize
          targetDocument.MapOrientation = _mapOrientation
          targetDocument.MapWholePagePrint = _mapWholePagePrint
          targetDocument.EvalPaperSize = _evalPaperSize

          ' Every document in a run receives the same map and margin values, overwriting whatever
          ' it held before.
          targetDocument.MarginTop = _marginTop
          targetDocument.MarginBottom = _marginBottom
          targetDocument.MarginLeft = _marginLeft
          targetDocument.MarginRight = _marginRight

          ' PrintDocument has already tried to delete the file, so the existence check below only
          ' cleans up what remains.
          Dim printStatus As Boolean = PrintDocument(targetDocument, workFile, senderAnotherThreadProgress)
          If workFile IsNot Nothing Then
            ' Unregistered before deletion so the temporary file list does not keep a path that is
            ' about to disappear.
            CType(workFile.OwnerCollection, TemporaryFiles).Remove(workFile)
            If File.Exists(workFile.FullPath) Then
              Try
                File.Delete(workFile.FullPath)
              Catch ex As Exception
              End Try
            End If
            workFile = Nothing
          End If
          ' A False status means the run was cancelled inside PrintDocument; the printer is
          ' restored and the remaining documents are skipped.
          If Not printStatus Then
            targetDocument.Document.Root.ActivePrinterName = originalPrinterName
            hasCanceled = True
            Exit For
          End If
        Next

        ' The cancel paths restore the printer themselves, so this restore runs only after every
        ' document has been processed.
        If Not hasCanceled Then
          AfterPrintDocument(originalPrinterName)
        End If
      End If
      ' Status is set to True on every path, including an empty list and cancellation.
      workingArgs.Status = True
    End Sub

    Private Sub PrintOptionDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
      ' Preview mode then overrides this selection with the XPS Document Writer when that printer
      ' is installed.
      LoadInstalledPrinters(_installedPrinters)
      If _isPrintPreviewMode Then
        'プレビューの場合はXPSドライバーを強制的に設定し直す
        Try
          Dim xpsFound As Boolean = False
          For Each printerName As String In _installedPrinters.Items
            If printerName = "Microsoft XPS Document Writer" Then
              _installedPrinters.SelectedIndex = _installedPrinters.Items.IndexOf("Microsoft XPS Document Writer")
              Dim targetObj As New PageSettings()
              targetObj.Color = True
            End If
          Next
        Catch ex As Exception
        End Try

      End If

      ' The button text and the hidden copies control follow the mode that was set before the
      ' dialog loaded.
      _printButton.Text = If(_isPrintPreviewMode, "プレビュー", "印刷")
      _printSetsContainer.Visible = Not _isPrintPreviewMode

      ' In preview mode the dialog does not wait for the user: it runs the job at once and then
      ' goes through the cancel handler to close.
      If _isPrintPreviewMode Then
        _printButton_Click(_printButton, Nothing)
        _cancelButton_Click(_cancelButton, Nothing)
      End If
    End Sub

    Private Sub _printButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _printButton.Click
      ' The copies control gives the number of runs; a value of 3 starts three jobs, each
      ' processing the whole document list once.
      Dim method As Int32 = Convert.ToInt32(_printSets.Value)
      ' The owner is minimised while previewing, so the Excel preview window is not hidden behind
      ' it, and is restored after the loop.
      If _isPrintPreviewMode AndAlso Owner IsNot Nothing Then
        Owner.WindowState = FormWindowState.Minimized
      End If
      For i As Int32 = 0 To method - 1 Step +1
        Dim anotherThreadProgress As New AnotherThreadProgress()
        AddHandler anotherThreadProgress.DoWork, AddressOf print_AnotherThreadProgress_DoWork
        ' Each run captures the printer name from the combo box text at this moment, together with
        ' the shared document list.
        Dim workingArgs As New PrintRunWorkerAsyncArgument(_installedPrinters.Text, _printDocumentList)
        anotherThreadProgress.RunWorkerAsync(Root.MainWindow, If(_isPrintPreviewMode, "プレビュー", "印刷"), "処理中...", workingArgs)
        anotherThreadProgress = Nothing
      Next
      If _isPrintPreviewMode AndAlso Owner IsNot Nothing Then
        Owner.WindowState = FormWindowState.Normal
      End If
      ' Closes with OK after all jobs have been started.
      MyBase.DialogResult = DialogResult.OK
      Me.Close()
    End Sub

    Private Sub _cancelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cancelButton.Click
      ' Closes with Cancel; it also serves as the closing step after a preview run.
      MyBase.DialogResult = DialogResult.Cancel
      Me.Close()
    End Sub


    ''' <summary>
    ''' AnotherThreadProgressにあたすパラメタ
    ''' </summary>
    Protected Class RunWorkerAsyncArgument
      ''' <summary>
      ''' Set to True by the DoWork handler when it finishes.
      ''' </summary>
      Private _status As Boolean = False
      Private _printerName As String = Nothing

      Public Sub New(ByVal printerName As String)
        _printerName = printerName
      End Sub


      Public ReadOnly Property PrinterName() As String
        Get
          Return _printerName
        End Get
      End Property

      Public Property Status() As Boolean
        Get
          Return _status
        End Get
        Set(ByVal value As Boolean)
          _status = value
        End Set
      End Property
    End Class

    ''' <summary>
    ''' Adds the document list to the printer name, giving the complete input for one print run.
    ''' </summary>
    Protected Class PrintRunWorkerAsyncArgument : Inherits RunWorkerAsyncArgument
      Private _outputDocumentList As List(Of PrintDocumentBase) = Nothing

      Public Sub New(ByVal printerName As String, ByVal outputDocumentList As List(Of PrintDocumentBase))
        MyBase.New(printerName)
        _outputDocumentList = outputDocumentList
      End Sub

      Public ReadOnly Property OutputDocumentList() As List(Of PrintDocumentBase)
        Get
          Return _outputDocumentList
        End Get
      End Property

    End Class

  End Class
End Namespace
