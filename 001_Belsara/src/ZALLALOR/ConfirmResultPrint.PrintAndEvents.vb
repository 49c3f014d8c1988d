' Drives the print confirmation page. The print, preview and PDF buttons share one handler. It
' checks the unit diagram and the application date, and it can refresh and save the submission
' data code. It then copies the page's paper, orientation, room-order and margin choices into
' document properties and passes the collected print documents to a preview, print or PDF dialog.
' Gaining focus or being activated reloads the page data. The date-source combo and the date
' picker coordinate through the _stampingDate flag.
Imports ZALLALOR
Imports System.Collections.Generic
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects
Imports Belsara.PrintDocumentObjects
Imports Belsara.DialogObjects
Imports System.IO
Imports System.Windows.Forms
Imports Belsara.Excel
Imports Belsara.Text
Imports Belsara.ExcelLateBinding
Imports Belsara.Utilitys

Namespace ZALLALOR
Partial Public Class ConfirmResultPrint
    Inherits WorkPageFormBase


    ''' <summary>
    ''' Handles all three output buttons; the sender decides whether the run ends in preview, print
    ''' or PDF output.
    ''' </summary>
    Private Sub PrintButtonAction(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _printButton.Click, _previewButton.Click, _pdfOutputButton.Click

        '追加
        _document.Properties.OutputPDF = (sender Is _pdfOutputButton)
        '追加

        ' 追加（2015/06/24）
        Dim exRoom As DiagramRoom = _document.DiagramRoot.FindRepeatedUnitNumberRoom()

        ' Any duplicated unit number blocks every kind of output until the diagram is corrected.
        If Not exRoom Is Nothing Then
            MessageBox.Show("住戸番号 : " & exRoom.Text & vbCrLf & vbCrLf & "住戸番号が重複しています。" & vbCrLf & "重複させないように住戸構成図を修正してください。", _
                            Application.ProductName, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Warning)

            Exit Sub
        End If

        Dim applyDate As String = ""
        ' When the date source hides the picker, the apply date stays empty, so the first branch
        ' below shows its warning.
        If _applicationDate.Visible Then applyDate = Format(_applicationDate.Value, "yyyy/MM/dd")
        _document.Properties.ApplyDate = applyDate
        If _document.Properties.ApplyDate = "" Then
            MessageBox.Show("申請日を入力してください。", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf _applicationDate.Value < _document.Properties.ApplicationStartDate Then
            MessageBox.Show("申請予定時期以前の申請日となっています。", _
                            Application.ProductName, _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Warning)

            Exit Sub

        End If

        '追加
        ' データコードを発行している場合に、自己評価(受付け時だけ)の時は発行するか聞くように。
        If _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Or _
              _root.ActiveDocument.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then

            ' The update flag is raised when application data has changed and stays set until a
            ' code is issued below.
            If Not _root.ActiveDocument.Properties.UpdateSubmissionCode Then
                If _root.ActiveDocument.ApplicationDataChanged Then
                    _root.ActiveDocument.Properties.UpdateSubmissionCode = True
                End If
            End If

            If _root.ActiveDocument.Properties.UpdateSubmissionCode Then
                ' The default button is No, and declining cancels the whole output, not just the
                ' code refresh.
                If MessageBox.Show("前回データコードを発行した時点からデータが変更されているため、" & vbCrLf &
                                  "データコードを更新して物件ファイルを保存します。" & vbCrLf &
                                  "よろしいですか?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) <> System.Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                End If
                ' Captured before the refresh so the history entry can record both the previous
                ' and the new code.
                Dim oldCode As String = _root.ActiveDocument.Properties.SubmissionCode
                _root.ActiveDocument.Properties.IncrementSaveCount() '追加
                _root.ActiveDocument.Properties.RefreshSubmissionCode()
                _root.ActiveDocument.Properties.UpdateSubmissionCode = False
                ' 履歴の追加
                If _root.ActiveDocument.Properties.ReceiptNumber.Length > 0 Then
                    Dim rh As RevisionHistory = _root.ActiveDocument.RevisionHistories.Add
                    rh.Type = RevisionHistoryTypeKeys.提出用コード更新
                    rh.Text = "データコード更新"
                    rh.ModifiedItems.Add("以前のデータコード=" & oldCode)
                    rh.Decided = True
                    rh.PrintCompareID = _root.ActiveDocument.Properties.SubmissionCode
                    rh.ModifiedItems.Add("新しいデータコード=" & _root.ActiveDocument.Properties.SubmissionCode)
                    Dim modifiedSelfEvaluationItems() As String = _root.ActiveDocument.GetModifiedSelfEvaluationItems
                    If modifiedSelfEvaluationItems.Count = 0 Then
                        rh.ModifiedItems.Add("自己評価一覧表に反映されない項目の変更")
                    Else
                        For Each modifiedItem As String In modifiedSelfEvaluationItems
                            rh.ModifiedItems.Add(modifiedItem)
                        Next
                    End If
                End If
                ' The lock is released so the save and the test reopen below can reach the file;
                ' it is taken again after the loop.
                _root.ActiveDocument.UnLockDocumentFile()
                ' Makes at most two attempts. Each saves, then reopens the saved file and closes
                ' it again. A successful open ends the loop, while an exception is swallowed and
                ' the next attempt runs. After two failures the code carries on regardless.
                For n As Integer = 0 To 1
                    _root.ActiveDocument.Save()
                    Dim d As Document = Nothing 'おまじない
                    Try
                        d = _root.Documents.Open(_root.ActiveDocument.FilePath, "")
                        If Not d Is Nothing Then
                            d.UnLockDocumentFile()
                            d.Dispose()
                            Exit For
                        End If
                    Catch ex As Exception
                        Try
                            If Not d Is Nothing Then
                                d.UnLockDocumentFile()
                                d.Dispose()
                            End If
                        Catch ex2 As Exception
                        End Try
                    End Try
                Next
                GC.Collect()
                _root.ActiveDocument.LockDocumentFile()
                ' Shows the newly issued code on the page.
                _printID.Text = _root.ActiveDocument.Properties.SubmissionCode
            End If
        End If

        ' Only the print button asks for confirmation; preview and PDF continue without asking.
        If sender Is _printButton Then
            If MessageBox.Show("印刷を行いますか?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Information) <> System.Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        End If
        ' True only for the preview button; the PDF button also reaches here with this false.
        Dim previewMode As Boolean = (DirectCast(sender, Button) Is _previewButton)

        Dim printInfoCollection As New List(Of PrintDocumentBase)()

        '追加（2015/12/11）
        printInfoCollection.Clear()

        ' Fills the list from the item tree, so its count decides which preview path is taken
        ' below.
        SetPrintDocument(_itemTree.Nodes, printInfoCollection)


        '2020/2/8
        _document.Properties.MapWholePagePrint = _wholePagePrintCheckBox.Checked

        ' If neither radio button is checked, the property keeps its previous value; the same
        ' holds for orientation and evaluation size.
        If _byA3.Checked Then
            _document.Properties.MapPaperSize = "A3"
        ElseIf _byA4.Checked Then
            _document.Properties.MapPaperSize = "A4"
        End If

        If _byLandscape.Checked Then
            _document.Properties.MapOrientation = "Landscape"
        ElseIf _byPortrait.Checked Then
            _document.Properties.MapOrientation = "Portrait"
        End If


        If _evalA3.Checked Then
            _document.Properties.EvalPaperSize = "A3"
        ElseIf _evalA4.Checked Then
            _document.Properties.EvalPaperSize = "A4"
        End If

        ' Any state other than the unit-number option selects ordering by type name.
        If _evalOrderNubmerOptionButton.Checked Then
            _document.Properties.RoomOrderType = RoomOrderTypeKeys.住戸番号
        Else
            _document.Properties.RoomOrderType = RoomOrderTypeKeys.タイプ名
        End If

        'プレビュー時、選択アイテムが1つの場合は、ダイアログを表示せずプレビュー
        '追加（2015/12/18）

        If previewMode AndAlso printInfoCollection.Count > 1 Then
            Dim dialog As New PreviewOptionDialog(_root)
            With dialog
                .MapWholePagePrint = _wholePagePrintCheckBox.Checked

                .MapPaperSize = _document.Properties.MapPaperSize
                .MapOrientation = _document.Properties.MapOrientation

                .EvalPaperSize = _document.Properties.EvalPaperSize

                ' The margin controls' values are converted to Double for the dialogs; the allowed
                ' range is set in the Load handler.
                .MarginTop = Convert.ToDouble(_marginTop.Value)
                .MarginBottom = Convert.ToDouble(_marginBottom.Value)
                .MarginLeft = Convert.ToDouble(_marginLeft.Value)
                .MarginRight = Convert.ToDouble(_marginRight.Value)

                .PrintDocuments = printInfoCollection

                .ShowDialog(Me.ParentForm)
                If Not dialog Is Nothing Then
                    .Dispose()
                End If

            End With
            Exit Sub
        End If

        ' Printing and single-document preview share one dialog, told apart only by
        ' PrintPreviewMode.
        If (sender Is _printButton) Or (sender Is _previewButton) Then
            Dim dialog As New PrintOptionDialog(_root)
            With dialog
                .MapWholePagePrint = _wholePagePrintCheckBox.Checked

                .MapPaperSize = _document.Properties.MapPaperSize
                .MapOrientation = _document.Properties.MapOrientation

                .EvalPaperSize = _document.Properties.EvalPaperSize

                .MarginTop = Convert.ToDouble(_marginTop.Value)
                .MarginBottom = Convert.ToDouble(_marginBottom.Value)
                .MarginLeft = Convert.ToDouble(_marginLeft.Value)
                .MarginRight = Convert.ToDouble(_marginRight.Value)

                .PrintDocuments = printInfoCollection
                .PrintPreviewMode = previewMode

                .ShowDialog(Me.ParentForm)
            End With
            If Not dialog Is Nothing Then
                dialog.Dispose()
            End If
        End If

        ' PDF output first checks the Excel version, then asks for a target file, then hands
        ' everything to the PDF dialog.
        If (sender Is _pdfOutputButton) Then

            Try
                ' Excel is started late-bound only to read its version and is closed immediately.
                Dim ex As Belsara.ExcelLateBinding.Excel = New Belsara.ExcelLateBinding.Excel
                Dim excelVer As Double = 0
                excelVer = ConvertValue.ToDouble(ex.Version)
                ex.Quit()

                ' A version that converts to a value below 12, for example "11.0" giving 11, stops
                ' PDF output with a warning.
                If excelVer < 12 Then
                    Dim msg As String = "PDFファイル出力を行うにはMicroSoft Excel 2007以降が必要です。"
                    MessageBox.Show(msg, _
                                                         Application.ProductName, _
                                                         MessageBoxButtons.OK, _
                                                         MessageBoxIcon.Warning)
                    Exit Sub
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, _
                         Application.ProductName, _
                         MessageBoxButtons.OK, _
                         MessageBoxIcon.Warning)
                Exit Sub
            End Try


            'PDFファイル名と出力フォルダ取得

            Dim pdfPath As String
            Dim saveFileDialog1 As New System.Windows.Forms.SaveFileDialog
            With saveFileDialog1
                'タイトルを設定
                .Title = "PDFファイル名と出力先を指定してください。"
                '初期表示するパスを指定 ※メソッドのパラメータで渡されたパス
                .InitialDirectory = _document.Properties.ExcelExportFolder
                'FileName の初期値を設定しておく考えたら後続のセーブ時の初期値に設定する事無くなった上に、あらかじめ設定された任意のディレクトリ内に勝手に保存する事も抑制出来る仕様になりました。
                .FileName = Replace(_document.Text, ".zallalor", ".pdf")
                'フィルターを設定
                .Filter = "PDFファイル|*.pdf"

                '上記の設定で OK されなかった場合はイベントから脱
                If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If

                'ダイアログに OK されたので保存処理続行 ※ ↓は今回のパラメーターで渡されたパスに置き換えて下さい
                pdfPath = saveFileDialog1.FileName
                .Dispose()

                '追加(2015/07/27)
                'ファイルが他プロセスで開かれている場合は作成を中止する
                If File.Exists(pdfPath) Then
                    Dim rwEx As FileStream = Nothing
                    Try
                        rwEx = New FileStream(pdfPath, FileMode.Open, FileAccess.ReadWrite)
                    Catch ex As Exception
                        Dim edoce As String = "PDFファイルが他プロセスで開かれているため、" & vbCrLf & _
                                              "処理を続行できません。作成を中止します。"
                        MessageBox.Show(edoce, _
                                         Application.ProductName, _
                                         MessageBoxButtons.OK, _
                                         MessageBoxIcon.Warning)
                        Exit Sub
                    Finally
                        If rwEx IsNot Nothing Then
                            rwEx.Close()
                            rwEx.Dispose()
                            rwEx = Nothing
                        End If
                    End Try
                End If

            End With

            ' Receives the chosen path together with the same layout and margin settings as the
            ' print dialogs.
            Dim dialog As New OutPutPDFDialog(_root)
            With dialog
                .MapWholePagePrint = _wholePagePrintCheckBox.Checked

                .MapPaperSize = _document.Properties.MapPaperSize
                .MapOrientation = _document.Properties.MapOrientation

                .EvalPaperSize = _document.Properties.EvalPaperSize

                .MarginTop = Convert.ToDouble(_marginTop.Value)
                .MarginBottom = Convert.ToDouble(_marginBottom.Value)
                .MarginLeft = Convert.ToDouble(_marginLeft.Value)
                .MarginRight = Convert.ToDouble(_marginRight.Value)

                .PdfOutputPath = pdfPath

                .PrintDocuments = printInfoCollection

                .ShowDialog(Me.ParentForm)
            End With
            If Not dialog Is Nothing Then
                dialog.Dispose()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs on focus and on page activation. It disables the output buttons before reloading. If
    ''' loading throws, the message is shown and nothing in this method re-enables them.
    ''' </summary>
    Private Sub ConfirmResultPrint_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        _printButton.Enabled = False
        _previewButton.Enabled = False
        _pdfOutputButton.Enabled = False '追加

        Try
            Me.Refresh() '追加（2015/07/24）
            LoadDatas()

            '------- 追加（2015/05/05）------------------------------------------------------------
            _printID.Text = _document.Properties.SubmissionCode
            '--------------------------------------------------------------------------------------

            SetData()

        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub

    ' ページがアクティブになった時も読み込む（Mono ではコントロールを持つページに GotFocus が来ない）
    Public Overrides Sub PageActivated()
        ConfirmResultPrint_GotFocus(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Moves focus to the item tree once the page has been shown.
    ''' </summary>
    Protected Overrides Sub WorkPageFormBase_Shown(ByVal sender As Object, ByVal e As System.EventArgs)
        _itemTree.Focus()
    End Sub

    '移動
    Private Sub _dateSource_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _dateSource.SelectedIndexChanged
        ' Index 0 stamps the current time with _stampingDate raised, so the ValueChanged handler
        ' does not flip the source to index 1.
        Select Case _dateSource.SelectedIndex
            Case 0  ' 印刷時に日付をセット
                _applicationDate.Visible = True
                _stampingDate = True
                _applicationDate.Value = Now
                _stampingDate = False
            Case 1  ' 日付指定
                _applicationDate.Visible = True
            Case 2  ' 設定しない
                _applicationDate.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' True only while index 0 writes the current time into the picker; it tells the ValueChanged
    ''' handler to ignore that change.
    ''' </summary>
    Private _stampingDate As Boolean

    '移動
    ' 2020/01/18 追加
    Private Sub _applicationDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _applicationDate.ValueChanged
        ' Apart from the stamp set by index 0, a visible picker whose value differs from the
        ' current time switches the source to index 1, the specified-date mode.
        If _applicationDate.Visible Then
            If Not _stampingDate AndAlso _applicationDate.Value <> Now Then
                _dateSource.SelectedIndex = 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' The map orientation choices are enabled only while whole-page printing is checked.
    ''' </summary>
    Private Sub _wholePagePrintCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _wholePagePrintCheckBox.CheckedChanged
        _mapOrientationContainer.Enabled = _wholePagePrintCheckBox.Checked
    End Sub

    Private Sub _itemTree_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles _itemTree.AfterSelect
    End Sub

    '移動した
    Private Sub ConfirmResultPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fixes the allowed margin range on all four sides before the values are read when output
        ' runs.
        _marginLeft.Maximum = ZALLALORConstants.MaximumMarginValue
        _marginTop.Maximum = ZALLALORConstants.MaximumMarginValue
        _marginRight.Maximum = ZALLALORConstants.MaximumMarginValue
        _marginBottom.Maximum = ZALLALORConstants.MaximumMarginValue
        _marginLeft.Minimum = ZALLALORConstants.MinimumMarginValue
        _marginTop.Minimum = ZALLALORConstants.MinimumMarginValue
        _marginRight.Minimum = ZALLALORConstants.MinimumMarginValue
        _marginBottom.Minimum = ZALLALORConstants.MinimumMarginValue
    End Sub

    ''' <summary>
    ''' Rebuilds the dictionary with one entry per EvaluationItemTypeKeys value, each starting
    ''' False. An entry becomes True once any valid unit selects that item; a later unit with False
    ''' cannot reset it. For example, if unit A is False and unit B is True, the entry ends as True.
    ''' </summary>
    Private Sub SetEvaluationSelectList()
        If _evaluationSelectList Is Nothing Then
            _evaluationSelectList = New Dictionary(Of EvaluationItemTypeKeys, Boolean)()
        Else
            _evaluationSelectList.Clear()
        End If

        Dim itemListNames As Array = [Enum].GetValues(GetType(EvaluationItemTypeKeys))

        For Each itemType As EvaluationItemTypeKeys In itemListNames
            _evaluationSelectList.Add(itemType, False)
        Next

        ' With no valid units, every entry stays False.
        If _root.ActiveDocument.DiagramRoot.Rooms.ToValidUnits.Count > 0 Then
            For Each room As DiagramRoom In _root.ActiveDocument.DiagramRoot.Rooms.ToValidUnits
                For Each itemType As EvaluationItemTypeKeys In itemListNames
                    If room.EvaluationItemSelectedStates.Contains(itemType) AndAlso Not _evaluationSelectList(itemType) Then
                        _evaluationSelectList(itemType) = room.EvaluationItemSelectedStates(itemType).Selected
                    End If
                Next
            Next
        End If
    End Sub

    Private Sub _forCheckEvalPrintCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _forCheckEvalPrintCheckBox.CheckedChanged
        ' The for-check flag follows the check box only when the receipt number is exactly 8
        ' characters; otherwise it is forced False.
        If _document.Properties.ReceiptNumber.Length = 8 Then
            _document.Properties.IsForCheck = DirectCast(sender, CheckBox).Checked
        Else
            _document.Properties.IsForCheck = False
        End If
    End Sub

End Class
End Namespace
