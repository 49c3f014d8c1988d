' Fills one power of attorney sheet from the document's summary and building records. The
' constructor fixes the tab name from attorneyIndex and stores startKey, the base summary key from
' which the principal's company, name and address are read at fixed offsets. This lets several
' attorney sheets share one class and differ only in that key. UpdateVirtualExcelSheet writes the
' header and footer first. It then writes the authorisation wording with the configured
' organisation name, the agent, the evaluation-type boxes, the property name and address, the
' signing date, and finally the principal's details.
Imports Belsara.DocumentObjects
Imports ZALLALOR.ZALLALORConstants

Namespace Belsara.PrintDocumentObjects
    ''' <summary>
    ''' 委任状
    ''' </summary>
    <Serializable()> _
    Public Class PrintSheetOfApplicationNewAttorney
        Inherits PrintSheetBase

#Region "プライベート変数定義"
        ''' <summary>
        ''' 親ブック
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase
        ''' <summary>
        ''' ２件目以降開始キー
        ''' </summary>
        Private _startDocumentKey As DocumentApplicationSummaryKeys = DocumentApplicationSummaryKeys.None
        ''' <summary>
        ''' シート名
        ''' </summary>
        Private _sheetName As String = ""
#End Region

#Region "コンストラクタ"
        ''' <summary>
        ''' 委任状
        ''' </summary>
        Public Sub New(ByVal printDocument As PrintDocumentBase, ByVal pageNumber As PageNumber, ByVal attorneyIndex As Integer, ByVal startKey As DocumentApplicationSummaryKeys)
            ' Index 0 gives the plain name, and any other index is appended in parentheses; for
            ' example, 2 gives 委任状(2).
            MyBase.New(printDocument, pageNumber)
            _parentBookObject = printDocument
            If attorneyIndex = 0 Then
                _sheetName = "委任状"
            Else
                _sheetName = "委任状(" & attorneyIndex.ToString & ")"
            End If
            _startDocumentKey = startKey
        End Sub
#End Region

#Region "プロパティ"
        ''' <summary>
        ''' 親ブック
        ''' </summary>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        ''' <summary>
        ''' _text1 is the first wording line and contains _replaceText, which the write step swaps
        ''' for the organisation name from AppConfig. _text2 is the fixed tail of the wording.
        ''' </summary>
        Private ReadOnly _text1 As String = "　私は下記の者を代理人と定め、サンプル評価機構株式会社に対する申請に関する手続き"
        Private ReadOnly _text2 As String = "及び交付される文書の受領の権限を委任します。"
        Private ReadOnly _replaceText As String = "サンプル評価機構株式会社"             '本社のみに機能するよう設定
        ''' <summary>
        ''' シート名
        ''' </summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return _sheetName
            End Get
        End Property

#End Region

#Region "シート書き込み処理"
        Private Enum CellKeys
            委任状文言1 = 100
            委任状文言2
            代理者 = 1000
            代理者会社名
            設計 = 1010
            変更設計
            建設
            変更建設
            物件名1 = 1020
            物件名2
            地名番地1 = 1030
            地名番地2
            作成日_年 = 1040
            作成日_月
            作成日_日
            住所1 = 1050
            住所2
            会社名 = 1060
            氏名
        End Enum
        ''' <summary>
        ''' エクセルへの書き込み
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As VirtualExcel.ExcelSheet) As Boolean
            'ヘッダフッダ
            HeaderFooterWrite(exSheet)
            'サマリー画面
            Dim rec As DocumentApplicationSummary = _document.ApplicationSummary
            Dim WK_ADDRESS As String
            Dim rec1 As DocumentApplicationBuilding = _document.ApplicationBuilding
            Dim WK_WORK1 As String
            Dim WK_WORK2 As String
            Dim wkText As String = _text1.Replace(_replaceText, _document.Root.AppConfig.EvaluationOrganizationName)
            ' The wording is split across two cells. If the substituted first part is at most 76
            ' as measured by LenB, it goes whole into the first cell and _text2 into the second.
            ' Otherwise a prefix that fits goes into the first cell, and the remainder joined with
            ' _text2 goes into the second.
            If LenB(wkText) <= 76 Then
                exSheet.SetValue(CellKeys.委任状文言1, wkText)
                exSheet.SetValue(CellKeys.委任状文言2, _text2)
            Else
                Dim wkTextA As String = ""
                Dim wkTextB As String
                Dim indexA As Integer
                ' Prefixes grow one character at a time starting from 36, and the loop stops at
                ' the first one over 76. That leaves wkTextA holding the last prefix that fitted;
                ' for example, if the 40-character prefix is the first to exceed, wkTextA holds 39
                ' characters.
                For indexA = 36 To wkText.Length
                    wkTextB = wkText.Substring(0, indexA)
                    If LenB(wkTextB) > 76 Then
                        Exit For
                    End If
                    wkTextA = wkTextB
                Next
                Dim wkC As String = wkText.Replace(wkTextA, "") & _text2
                exSheet.SetValue(CellKeys.委任状文言1, wkTextA)
                exSheet.SetValue(CellKeys.委任状文言2, wkC)

            End If

            exSheet.SetValue(CellKeys.代理者, rec.GetValue(DocumentApplicationSummaryKeys.代理者氏名))
            exSheet.SetValue(CellKeys.代理者会社名, rec.GetValue(DocumentApplicationSummaryKeys.代理者会社名))

            Dim fileMode As ProjectFileModeKeys = _document.Properties.ProjectFileMode
            ' All four evaluation-type boxes start empty and are filled below.
            exSheet.SetValue(CellKeys.設計, "□")
            exSheet.SetValue(CellKeys.変更設計, "□")
            exSheet.SetValue(CellKeys.建設, "□")
            exSheet.SetValue(CellKeys.変更建設, "□")
            ' A missing design-evaluation key counts as checked. For the other three types, the
            ' key must exist and hold True.
            If _document.ApplicationSummary.DataDictionary.ContainsKey(DocumentApplicationSummaryKeys.委任設計住宅性能評価) Then
                If _document.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.委任設計住宅性能評価) Then
                    exSheet.SetValue(CellKeys.設計, "■")
                End If
            Else
                exSheet.SetValue(CellKeys.設計, "■")
            End If
            If _document.ApplicationSummary.DataDictionary.ContainsKey(DocumentApplicationSummaryKeys.委任変更設計住宅性能評価) AndAlso _document.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.委任変更設計住宅性能評価) Then
                exSheet.SetValue(CellKeys.変更設計, "■")
            End If
            If _document.ApplicationSummary.DataDictionary.ContainsKey(DocumentApplicationSummaryKeys.委任建築住宅性能評価) AndAlso _document.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.委任建築住宅性能評価) Then
                exSheet.SetValue(CellKeys.建設, "■")
            End If
            If _document.ApplicationSummary.DataDictionary.ContainsKey(DocumentApplicationSummaryKeys.委任変更建築住宅性能評価) AndAlso _document.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.委任変更建築住宅性能評価) Then
                exSheet.SetValue(CellKeys.変更建設, "■")
            End If

            exSheet.SetValue(CellKeys.物件名1, _document.Properties.SubjectName)

            WK_ADDRESS = ""
            WK_ADDRESS &= rec1.GetValue(DocumentApplicationBuildingKeys.地名都道府県)
            WK_ADDRESS &= rec1.GetValue(DocumentApplicationBuildingKeys.地名市区郡)
            WK_ADDRESS &= rec1.GetValue(DocumentApplicationBuildingKeys.地名区町村)
            ' The prefecture, city and town parts are joined and then cut to 60 with ByteCutString
            ' for the first address cell.
            WK_ADDRESS = ByteCutString(WK_ADDRESS, 60)
            exSheet.SetValue(CellKeys.地名番地1, WK_ADDRESS)

            ''所在地2
            WK_ADDRESS = rec1.GetValue(DocumentApplicationBuildingKeys.地名番地)
            Dim lineCount As Integer = 0               'OF地番
            ' GetMultilineText reports through lineCount how many lines it produced.
            WK_ADDRESS = GetMultilineText(WK_ADDRESS, 4, 60, lineCount) 'OF地番(4行、60バイトまで)
            If lineCount > 0 Then
                Dim row As Integer = exSheet.GetRow(CellKeys.地名番地2)
                Dim col As Integer = exSheet.GetCol(CellKeys.地名番地2)
                ' The row height is set to 13.5 per line, so three lines give 40.5. Pos is
                ' addressed with the column and row each one less than GetCol and GetRow return.
                ' When lineCount is 0, neither the height nor the cell is written.
                exSheet.XlBook.Pos(col - 1, row - 1).RowHeight = 13.5 * lineCount
                exSheet.SetValue(CellKeys.地名番地2, WK_ADDRESS)
            End If

            ' The date cells are written only when the key exists and its text is non-empty and
            ' parses with DateTime.TryParse; otherwise they are not written.
            If _document.ApplicationSummary.DataDictionary.ContainsKey(DocumentApplicationSummaryKeys.委任状入力年月日) Then
                Dim NINKaki_Date As String = _document.ApplicationSummary.GetValue(DocumentApplicationSummaryKeys.委任状入力年月日)
                Dim Temp_Date As DateTime = Nothing
                If NINKaki_Date.Length > 0 AndAlso DateTime.TryParse(NINKaki_Date, Temp_Date) Then
                    exSheet.SetValue(CellKeys.作成日_年, Temp_Date.Year)
                    exSheet.SetValue(CellKeys.作成日_月, Temp_Date.Month)
                    exSheet.SetValue(CellKeys.作成日_日, Temp_Date.Day)
                End If
            End If

            WK_WORK1 = ""
            ' With base key K, the first address line joins K+5, K+6 and K+7, the second line is
            ' K+8, the company is K+1 and the name is K+3. The enum values at these offsets must
            ' keep that order for every startKey passed in.
            WK_WORK1 &= rec.GetValue(CType((CInt(_startDocumentKey) + 5), Global.Belsara.DocumentObjects.DocumentApplicationSummaryKeys))
            WK_WORK1 &= rec.GetValue(CType((CInt(_startDocumentKey) + 6), Global.Belsara.DocumentObjects.DocumentApplicationSummaryKeys))
            WK_WORK1 &= rec.GetValue(CType((CInt(_startDocumentKey) + 7), Global.Belsara.DocumentObjects.DocumentApplicationSummaryKeys))
            exSheet.SetValue(CellKeys.住所1, WK_WORK1)
            WK_WORK2 = rec.GetValue(CType((CInt(_startDocumentKey) + 8), Global.Belsara.DocumentObjects.DocumentApplicationSummaryKeys))
            exSheet.SetValue(CellKeys.住所2, WK_WORK2)

            exSheet.SetValue(CellKeys.会社名, rec.GetValue(CType((CInt(_startDocumentKey) + 1), Global.Belsara.DocumentObjects.DocumentApplicationSummaryKeys)))
            exSheet.SetValue(CellKeys.氏名, rec.GetValue(CType((CInt(_startDocumentKey) + 3), Global.Belsara.DocumentObjects.DocumentApplicationSummaryKeys)))

            ' The method returns True regardless of content; an exception from any call above
            ' reaches the caller instead.
            Return True
        End Function

#End Region

    End Class
End Namespace
