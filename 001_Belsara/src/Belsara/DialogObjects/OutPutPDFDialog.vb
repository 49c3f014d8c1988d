' Exports a list of print documents into a single PDF through late-bound Excel. The output button
' starts a background worker whose DoWork handler opens a merge workbook from the first document's
' template and strips it to one blank sheet. For each document it copies the template, pushes the
' dialog's paper and margin settings onto the document and calls OutPutPDFDocument. That call
' copies the document's sheets into the merge book, and on the last document it exports the merge
' book to PdfOutputPath. The caller must set PrintDocuments, PdfOutputPath and the settings
' properties before the button is clicked, and the worker's result comes back through
' PrintRunWorkerAsyncArgument.Status.
Imports System.ComponentModel
Imports System.IO
Imports Belsara.BaseCollections
Imports Belsara.PrintDocumentObjects
Imports Belsara.Utilitys
Imports Belsara.ExcelLateBinding

Namespace Belsara.DialogObjects
''' <summary>帳票のPDF出力処理を行うダイアログ</summary>
''' <remarks>帳票のPDF出力処理を行うダイアログ</remarks>
Public Class OutPutPDFDialog
  Inherits DialogBase

  Protected _printDocumentList As List(Of PrintDocumentBase) ' 印刷帳票リスト
  Protected _temporaryFolder As TemporaryFile = Nothing           ' 一時フォルダー
  Protected _temporaryFile As TemporaryFile = Nothing           ' 一時ファイル

  ' PDF出力先のディレクトリ
  Protected _pdfOutputPath As String = ""
  ''' <summary>
  ''' The map, evaluation and margin settings are not used by the dialog itself; DoWork copies them
  ''' onto every document before that document's file is created.
  ''' </summary>
  Protected _mapPaperSize As String     'マップ設定.用紙サイズ
  Protected _mapOrientation As String  'マップ設定.用紙方向
  Protected _mapWholePagePrint As Boolean 'マップ設定.全頁印刷
  Protected _evalPaperSize As String    '鑑定評価書設定.用紙サイズ
  Protected _marginTop As Double        '標準印刷マージン.上
  Protected _marginBottom As Double     '標準印刷マージン.下
  Protected _marginLeft As Double       '標準印刷マージン.左
  Protected _marginRight As Double      '標準印刷マージン.右

  ''' <summary>
  ''' The open-after-output checkbox starts checked. Its state decides whether the export is asked
  ''' to open the PDF and whether the dialog closes right after the run.
  ''' </summary>
  Public Sub New(root As ZALLALOR.Root)
    MyBase.New(root)

    'この呼び出しはデザイナで必要です。
    InitializeComponent()
    ' ダイアログ起動時の初期値を表示
    _fileOpenCheckBox.Checked = True '出力後にファイルを開くをデフォルトでチェック
  End Sub

  ''' <summary>PDF出力先を設定します。</summary>
  Public Property PdfOutputPath() As String
    Get
      Return _pdfOutputPath
    End Get
    Set(value As String)
      _pdfOutputPath = value
    End Set
  End Property
  ''' <summary>マップ設定.用紙サイズ</summary>
  Public Property MapPaperSize() As String
    Get
      Return _mapPaperSize
    End Get
    Set(value As String)
      _mapPaperSize = value
    End Set
  End Property
  ''' <summary>マップ設定.用紙方向</summary>
  Public Property MapOrientation() As String
    Get
      Return _mapOrientation
    End Get
    Set(value As String)
      _mapOrientation = value
    End Set
  End Property
  ''' <summary>マップ設定.全頁印刷</summary>
  Public Property MapWholePagePrint() As Boolean
    Get
      Return _mapWholePagePrint
    End Get
    Set(value As Boolean)
      _mapWholePagePrint = value
    End Set
  End Property
  ''' <summary>鑑定評価書設定.用紙サイズ</summary>
  Public Property EvalPaperSize() As String
    Get
      Return _evalPaperSize
    End Get
    Set(value As String)
      _evalPaperSize = value
    End Set
  End Property
  ''' <summary>標準印刷マージン.上</summary>
  Public Property MarginTop() As Double
    Get
      Return _marginTop
    End Get
    Set(value As Double)
      _marginTop = value
    End Set
  End Property
  ''' <summary>標準印刷マージン.下</summary>
  Public Property MarginBottom() As Double
    Get
      Return _marginBottom
    End Get
    Set(value As Double)
      _marginBottom = value
    End Set
  End Property
  ''' <summary>標準印刷マージン.左</summary>
  Public Property MarginLeft() As Double
    Get
      Return _marginLeft
    End Get
    Set(value As Double)
      _marginLeft = value
    End Set
  End Property
  ''' <summary>標準印刷マージン.右</summary>
  Public Property MarginRight() As Double
    Get
      Return _marginRight
    End Get
    Set(value As Double)
      _marginRight = value
    End Set
  End Property
  ''' <summary>印刷対象リスト</summary>
  ''' <remarks>印刷を行うオブジェクトのリスト</remarks>
  Public Property PrintDocuments() As List(Of PrintDocumentBase)
    Get
      Return _printDocumentList
    End Get
    Set(ByVal value As List(Of PrintDocumentBase))
      _printDocumentList = value
    End Set
  End Property

  ''' <summary>テンプレートファイルをコピーして、コピー先を読取専用でないようにする</summary>
  ''' <param name="templateFileName">コピー元ファイル名</param>
  ''' <param name="tempFilePath">コピー先ファイルパス</param>
  Protected Sub CopyTemplateFile(ByVal templateFileName As String, ByVal tempFilePath As String)
    ' The template name is resolved against the application's startup folder, and an existing copy
    ' at the destination is overwritten.
    Dim templatePath As String = Path.Combine(Application.StartupPath, templateFileName)
    File.Copy(templatePath, tempFilePath, True)
    ' File.Copy carries the source attributes over, so a read-only template would give a read-only
    ' copy. Clearing only that flag lets Excel write to the copy; for example, ReadOnly plus
    ' Archive becomes Archive.
    Dim attr As FileAttributes = File.GetAttributes(tempFilePath)
    attr = attr And Not (FileAttributes.ReadOnly)
    File.SetAttributes(tempFilePath, attr)
  End Sub

  ''' <summary>PDF出力したファイルを結合する。</summary>
  ''' <param name="goOutPut">出力する場合、TRUE</param>
  ''' <param name="outputDocument">出力するオブジェクトのコレクション</param>
  ''' <param name="workFile">PDF出力するファイル</param>
  ''' <param name="mergeBook">マージ先Bookオブジェクト</param>
  ''' <param name="progress">進捗Form Object</param>
  ''' <returns>中断された場合など、進捗を中止した場合、FALSE</returns>
  Protected Function OutPutPDFDocument(goOutPut As Boolean, outputDocument As PrintDocumentBase, workFile As TemporaryFile, mergeBook As WorkBook, progress As AnotherThreadProgress) As Boolean
    ' Despite its name, this path is the per-document template copy that the document writes into
    ' and that Excel then opens as a workbook.
    Dim tempPdfPath As String = workFile.FullPath
    Dim wb As WorkBook = Nothing
    ' wb is always Nothing at this point, so the merge book passed in is used. When it is Nothing,
    ' sheet copying and the export are both skipped.
    If wb Is Nothing Then
      wb = mergeBook
    End If

    If wb IsNot Nothing AndAlso outputDocument.CreateFile(tempPdfPath) Then
      'PDF出力
      Dim message As String = "「" & outputDocument.Text & "」 出力中..."
      message &= vbCrLf & vbCrLf & "※出力中はEXCELを起動しないでください。"
      ' The progress message is reported before the workbook is opened, so it names the document
      ' currently being processed.
      progress.ReportProgress(message)

      Dim books As WorkBooks = outputDocument.OwnerCollection.ExcelLateBinding.WorkBooks
      Dim book As WorkBook = Nothing
      Try
        ' An open failure is shown to the user and leaves book as Nothing, so copying is skipped
        ' but the file is still deleted below.
        book = books.Open(tempPdfPath)
      Catch ex As Exception
        MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try

      If book IsNot Nothing Then
        Dim readWorkSheets As WorkSheets
        Dim copyWorkSheets As WorkSheets
        readWorkSheets = book.WorkSheets
        copyWorkSheets = wb.WorkSheets
        ' When a cancel is seen before copying, every COM wrapper is released and False is
        ' returned, so the merge book is not exported.
        If progress.Cancel Then
          copyWorkSheets.Dispose()
          readWorkSheets.Dispose()
          book.Close()
          book.Dispose()
          books.Dispose()
          Return False
        End If

        Try
          Dim l As Integer
          For l = 0 To readWorkSheets.Count - 1
            Dim readSheet As WorkSheet = readWorkSheets.Item(l)
            ' The target is always the merge book's current last sheet. Copying before it keeps
            ' document order: from [blank], sheets A then B give [A, blank] and then [A, B,
            ' blank].
            Dim copyFromSheet As WorkSheet = copyWorkSheets.Item(copyWorkSheets.Count - 1)

            readSheet.Copy(copyFromSheet, SheetPosition.Before)
            readSheet.Dispose()
            copyFromSheet.Dispose()
          Next
        Catch ex As Exception
          MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        copyWorkSheets.Dispose()
        readWorkSheets.Dispose()
        readWorkSheets = Nothing

        book.Close()
        book.Dispose()
        book = Nothing
      End If

      books.Dispose()
      books = Nothing
    End If

    'すべてコピーされたら
    If goOutPut = True AndAlso wb IsNot Nothing Then
      Try
        ' The first sheet is activated before export.
        wb.WorkSheets().Item(0).Activate() '先頭のシートを選択状態にする。
        ' The checkbox value is passed straight to the export call, tying the PDF's opening to the
        ' user's choice.
        wb.ExportAsFixedFormat(XlFixedFormatType.xlTypePDF, PdfOutputPath, XlFixedFormatQuality.xlQualityStandard, True, _fileOpenCheckBox.Checked)
        wb.Close()
        wb = Nothing
      Catch ex As Exception
        MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
    End If

    ' 中間ファイル削除
    Try
      File.Delete(tempPdfPath)
    Catch ex As Exception

    End Try

    ' The result reflects only the cancel flag, not whether copying or export succeeded.
    Return Not progress.Cancel
  End Function

  ' 印刷処理
  Private Sub print_AnotherThreadProgress_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs)
    Dim progress As AnotherThreadProgress = DirectCast(sender, AnotherThreadProgress)
    Dim workerArgument As PrintRunWorkerAsyncArgument = DirectCast(e.Argument, PrintRunWorkerAsyncArgument)

    ' An empty list returns with Status still at its default False, so the caller reports the run
    ' as stopped.
    If workerArgument.OutputDocumentList.Count = 0 Then
      Return
    End If

    Dim cancel As Boolean = False

    'PDF書込み先ブック
    Dim workFile As TemporaryFile = Root.TemporaryFiles.AddFile
    Dim mergeApp As Excel = Nothing
    Dim books As WorkBooks = Nothing
    Dim book As WorkBook = Nothing
    Dim outputCount As Integer = 0
    Dim goOutPut As Boolean = False
    For Each documentBase As PrintDocumentBase In workerArgument.OutputDocumentList
      If progress.Cancel Then
        cancel = True
        Exit For
      End If

      ' ファイルコピーと連結用Bookを開く
      If books Is Nothing Then
        ' テンプレートファイルをコピー
        CopyTemplateFile(documentBase.TemplateFilePath, workFile.FullPath)

        ' If Excel cannot be started, books stays Nothing, so the next document repeats this
        ' setup. With book still Nothing, OutPutPDFDocument does no copying and no export.
        If documentBase.OwnerCollection.RunExcelLateBinding() Then
          mergeApp = documentBase.OwnerCollection.ExcelLateBinding
          ' Screen updating and alerts are switched off on the shared Excel instance for the run;
          ' the alerts setting is what lets the sheet deletions below proceed unprompted.
          mergeApp.ScreenUpdating = False
          mergeApp.DisplayAlerts = False
          books = mergeApp.WorkBooks
          book = books.Open(workFile.FullPath)
          Dim sheets As WorkSheets = book.WorkSheets
          'Template先頭行を残してSheet追加し
          'その他のTemplate行を削除
          '先頭行を削除するAddの仕様不備
          sheets.Add(sheets.Item(0), SheetPosition.Before)
          ' Sheets are deleted from the end until one remains, so only the added blank sheet at
          ' index 0 is kept. Excel only allows Delete without a confirmation prompt because
          ' DisplayAlerts was switched off above.
          If sheets.Count > 1 Then
            Dim sheet As WorkSheet = Nothing
            While sheets.Count <> 1
              sheet = sheets.Item(sheets.Count - 1)
              sheet.Delete()
              sheet.Dispose()
            End While
          End If
          sheets.Dispose()
        End If
      End If

      ' Each document gets its own template copy, deleted after its sheets have been merged.
      Dim outFile As TemporaryFile = Root.TemporaryFiles.AddFile
      ' テンプレートファイルをコピー
      CopyTemplateFile(documentBase.TemplateFilePath, outFile.FullPath)

      '各種の設定値をDocumentObjectに設定
      documentBase.MapPaperSize = _mapPaperSize           'マップ設定.用紙サイズ
      documentBase.MapOrientation = _mapOrientation       'マップ設定.用紙方向
      documentBase.MapWholePagePrint = _mapWholePagePrint 'マップ設定.全頁印刷
      documentBase.EvalPaperSize = _evalPaperSize         '鑑定評価書設定.用紙サイズ
      documentBase.MarginTop = _marginTop                 '標準印刷マージン.上
      documentBase.MarginBottom = _marginBottom           '標準印刷マージン.下
      documentBase.MarginLeft = _marginLeft               '標準印刷マージン.左
      documentBase.MarginRight = _marginRight             '標準印刷マージン.右

      outputCount += 1
      ' With three documents outputCount runs 1, 2, 3, so goOutPut becomes true only on the third
      ' call.
      goOutPut = outputCount = workerArgument.OutputDocumentList.Count
      Dim result As Boolean = OutPutPDFDocument(goOutPut, documentBase, outFile, book, progress)
      ' 中間ファイル削除
      If outFile IsNot Nothing Then
        ' The file is detached from the root's temporary file list before deletion, and delete
        ' errors are ignored.
        outFile.OwnerCollection.Remove(outFile)
        If File.Exists(outFile.FullPath) Then
          Try
            File.Delete(outFile.FullPath)
          Catch ex As Exception

          End Try
        End If
        outFile = Nothing
      End If
      ' A False result, meaning a cancel was seen, stops the loop and marks the run as cancelled.
      If result = False Then
        ' 中断された場合など、OutPut処理を中止した場合
        cancel = True
        Exit For
      End If
    Next
    ' The merge book is closed here even if the export step already closed it.
    If book IsNot Nothing Then
      book.Close()
    End If
    If books IsNot Nothing Then
      books.Dispose()
    End If
    'テンプレートファイル削除
    If workFile IsNot Nothing Then
      workFile.OwnerCollection.Remove(workFile)
      If File.Exists(workFile.FullPath) Then
        Try
          File.Delete(workFile.FullPath)
        Catch ex As Exception

        End Try
      End If
      workFile = Nothing
    End If

    ' Status tells the button handler whether all documents were processed without a cancel.
    workerArgument.Status = Not cancel
  End Sub

  ' 出力ボタンClick
  Private Sub _outputButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _outputButton.Click
    Dim progress As New AnotherThreadProgress
    AddHandler progress.DoWork, AddressOf print_AnotherThreadProgress_DoWork
    ' The first constructor argument fills PrinterName, which here carries only the job title.
    Dim workerArgument As New PrintRunWorkerAsyncArgument("PDF出力", _printDocumentList)
    progress.RunWorkerAsync(Me, "PDF出力", "処理中...",
                                                       workerArgument) ' 帳票印刷
    ' workerArgument.Status is read below straight after this call returns.
    progress = Nothing

    'Windowsバージョンの取得
    Dim winSystemVersion = Environment.OSVersion
    ' The first three characters of the version string are parsed. For example, "6.1.7601" gives
    ' 6.1 and "6.2.9200" gives 6.2, and only the latter shows the guide.
    Dim toDecimalVersion = ConvertValue.ToDecimal(winSystemVersion.Version.ToString().Substring(0, 3))
    'Windowsバージョンで切り分け
    If _fileOpenCheckBox.Checked = True Then
      ' 出力したファイルを開く場合
      If toDecimalVersion > 6.1D Then
        Dim strVersionGuide As String = "Windows8以降の標準PDFビューア「リーダー」をご利用の場合" &
                                        vbCrLf &
                                        "画面表示か切り替わりません。スタート画面等で切り替えてください。"
        MessageBox.Show(strVersionGuide, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If
      ' ダイアログは終了
      DialogResult = DialogResult.OK
      ' When the file is opened after output, the dialog closes with OK whether or not the run was
      ' cancelled.
      Me.Close()
    Else
      ' 出力したファイルを開かない場合
      _infoLabel.Text = If(workerArgument.Status, "PDF出力が完了しました。", "PDF出力を中止しました。")
      ' キャンセルボタンを閉じるボタンへ変更
      _cancelButton.Text = "閉じる"

      _cancelButton.Focus()
      ' Output and the checkbox are disabled so the run cannot be repeated from this dialog
      ' instance.
      _outputButton.Enabled = False
      _fileOpenCheckBox.Enabled = False
    End If
  End Sub

  ' キャンセルボタンClick
  Private Sub _cancelButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _cancelButton.Click
    ' ダイアログは終了
    DialogResult = If(_cancelButton.Text = "閉じる", DialogResult.OK, DialogResult.Cancel)
    ' The caption "閉じる" is set only after a completed run, so closing then yields OK and closing
    ' before any run yields Cancel.
    Close()
  End Sub

  ''' <summary>
  ''' Base argument passed to the worker. It carries a name and the Status flag that the worker sets
  ''' for the UI thread to read.
  ''' </summary>
  Protected Class RunWorkerAsyncArgument
    Private _status As Boolean = False
    Private _printerName As String = Nothing
    Public Sub New(printerName As String)
      _printerName = printerName
    End Sub

    Public ReadOnly Property PrinterName As String
      Get
        Return _printerName
      End Get
    End Property

    Public Property Status As Boolean
      Get
        Return _status
      End Get
      Set(ByVal value As Boolean)
        _status = value
      End Set
    End Property
  End Class

  ''' <summary>
  ''' Adds the list of documents the worker iterates. The list is held by reference, so it is the
  ''' same list the dialog was given.
  ''' </summary>
  Protected Class PrintRunWorkerAsyncArgument
    Inherits RunWorkerAsyncArgument
    Private _outputDocumentList As List(Of PrintDocumentBase) = Nothing
    Public Sub New(printerName As String, outputDocumentList As List(Of PrintDocumentBase))
      MyBase.New(printerName)
      _outputDocumentList = outputDocumentList
    End Sub

    Public ReadOnly Property OutputDocumentList As List(Of PrintDocumentBase)
      Get
        Return _outputDocumentList
      End Get
    End Property
  End Class
End Class
End Namespace
