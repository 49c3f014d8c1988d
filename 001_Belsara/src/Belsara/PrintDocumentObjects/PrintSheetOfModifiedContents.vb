' Prints the change-declaration sheet: page margins, a header with the saved version, a footer
' with the submission code and subject name, and one numbered record per modified-contents item. A
' first pass sizes each item by the line count of its content and note, and assigns it to a page.
' That fills dataDic with per-item row data and brkPointDic with the rows used on each page. A
' second pass pastes copies of the template data row to extend the sheet for every page after the
' first. A third pass writes the values, merges the cells of multi-row records and sets page
' breaks where a record starts a new page. Nothing is read back from the worksheet.
Imports Belsara.DocumentObjects

Namespace Belsara.PrintDocumentObjects

    ''' <summary>
    '''  印刷クラス
    '''    ー変更申告書
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    Public Class PrintSheetOfModifiedContents
        Inherits PrintSheetBase

        ''' <summary>
        '''  親ブックオブジェクト
        ''' </summary>
        ''' <remarks></remarks>
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>
        '''  シートを持つブックオブジェクトを返します
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        ''' <summary>
        '''  シート名 変更申告書
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "変更申告書"
            End Get
        End Property

        ''' <summary>
        '''  フィールドのセル位置
        ''' </summary>
        ''' <remarks></remarks>
        Private Enum CellKeys
            ナンバー = 100                  'ナンバー（罫線情報を定義された列）
            変更種別 = 200                  '変更種別
            日付 = 300                      '日付
            変更内容 = 400                  '変更内容
            備考 = 500                      '備考
            ''' <summary>
            ''' Marks the last printable data row and column of a page. Both are used minus 1 below.
            ''' </summary>
            tailOfPage = 999                'ページ最終行-1
        End Enum

        ''' <summary>
        '''  コンストラクタ 変更申告書
        ''' </summary>
        ''' <param name="PrintDocumentOfModifiedContents">変更申告書を持つブックオブジェクト</param>
        ''' <param name="pageNumber">PageNumberオブジェクト</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal PrintDocumentOfModifiedContents As PrintDocumentBase, ByVal pageNumber As PageNumber)
            MyBase.New(PrintDocumentOfModifiedContents, pageNumber)
            _parentBookObject = PrintDocumentOfModifiedContents
        End Sub

        ''' <summary>
        '''  １行単位のデータ群
        ''' </summary>
        ''' <remarks></remarks>
        Private Structure listdata
            Dim dateProp As Date
            Dim modType As String
            Dim contentStr As String
            Dim noteStr As String
            ''' <summary>
            ''' Extra rows merged under the record's first row to fit long text. 0 means the record
            ''' takes a single row.
            ''' </summary>
            Dim extRowCnt As Integer
            ''' <summary>
            ''' True when the record did not fit on the current page and starts a new one.
            ''' </summary>
            Dim newPageFlg As Boolean
        End Structure

        ''' <summary>
        '''  シートに記入する
        ''' </summary>
        ''' <param name="exSheet">対象のシート<see cref="ExcelSheet">ExcelSheet</see></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overloads Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

            Dim result As Boolean = True

            '------------------------------------------------
            '罫線を設定する行
            '------------------------------------------------
            ' startRow:最初の記載行位置、lastRow:最後の記載行位置
            Dim startRow As Integer = exSheet.GetRow(CellKeys.ナンバー) - 1        '最初の記載行位置
            ' The -1 puts these rows in XlBook's indexing, the same addressing the RowCopy, Pos
            ' and merge calls below use.
            Dim lastRow As Integer = exSheet.GetRow(CellKeys.tailOfPage) - 1       '最後の記載行位置
            Dim startCol As Integer = exSheet.GetCol(CellKeys.ナンバー) - 1        '最初の記載列位置
            Dim endCol As Integer = exSheet.GetCol(CellKeys.tailOfPage) - 1        '最後の記載列位置
            ' Rows per page, inclusive. For example, ナンバー at row 10 and tailOfPage at row 30 give
            ' 9 to 29, so 21 rows.
            Dim baseRowsCount As Integer = lastRow - startRow + 1                       '基準行数求める(1ページに印刷される行数)
            ' The last template row's height, applied to every pasted row so added pages match the
            ' first.
            Dim rowHeight As Double = exSheet.Cell(lastRow, CellKeys.ナンバー).RowHeight2

            Dim cnt As Integer = 0                                                      'キーのカウンタ値

            ' A failure while setting margins, header or footer returns False before any record is
            ' written.
            Try
                ' 変更申告書　印刷用に余白設定（１０、１０、２５、２５、１３、１３）
                exSheet.XlBook.Margin(10, 10, 25, 25, 13, 13)

                '［ヘッダー］ 計画書のVersion 
                Dim headerStr As String = "Ver" + _document.Properties.VersionOfLastSaved
                ' The &"font"&8 prefix is Excel's header code for the font name and an 8-point
                ' size. The version string goes in the right section.
                exSheet.XlBook.Header("", "", "&""ＭＳ ゴシック""&8" + headerStr)

                '［フッター］ 申請番号　物件名　会社名
                Dim footerStr1 As String = " " + _document.Properties.SubmissionCode
                Dim footerStr4 As String = " " + _document.Properties.SubjectName
                ' The left, center and right footer sections hold the submission code, the subject
                ' name and fixed text.
                exSheet.XlBook.Footer("&""ＭＳ ゴシック""&8" + footerStr1, "&""ＭＳ Ｐゴシック""&8" + footerStr4, "&""ＭＳ ゴシック""&8架空検査機関")
            Catch ex As Exception
                result = False
                Return result
            End Try

            '------------------------------------------------
            ' 変更申告書本文印刷
            '------------------------------------------------
            ' pageBrk  : ページ数
            ' pageCnt  : 行カウント
            ' dataDic  : 変更申告書データリスト
            ' brkPointDic:改ページ単位の累加行数
            Dim pageBrk As Integer = 1
            ' Rows already used on the page being filled. It is reset when a record moves to a new
            ' page.
            Dim pageCnt As Integer = 0
            Dim dataRec As New listdata                                                'フィールドに代入されるデータセット
            ' Keyed by the item's Key. A repeated Key makes Add throw, which ends the method with
            ' False.
            Dim dataDic As New Dictionary(Of Integer, PrintSheetOfModifiedContents.listdata)
            ' Maps a page number to the rows its records use. The last page is added after the
            ' loop.
            Dim brkPointDic As New Dictionary(Of Integer, Integer)

            Dim rowsTrun As Integer

            Try
                For Each mdtItm As ModifiedContentsItem In _document.ModifiedContentsItems
                    dataRec = New PrintSheetOfModifiedContents.listdata
                    dataRec.dateProp = mdtItm.DateProperty
                    ' A type other than these three leaves modType unset.
                    If mdtItm.Type = ModifiedContentsItemTypeKeys.変更申告書 Then
                        dataRec.modType = "変更" + vbCrLf + "申告書"
                    ElseIf mdtItm.Type = ModifiedContentsItemTypeKeys.申請者等変更届 Then
                        dataRec.modType = "申請者等" + vbCrLf + "変更届"
                    ElseIf mdtItm.Type = ModifiedContentsItemTypeKeys.その他 Then
                        dataRec.modType = "その他"
                    End If

                    Dim cntStr As String = mdtItm.Content
                    Dim noteStr As String = mdtItm.Note

                    '末尾が改行の場合は一行取り除く
                    While cntStr.EndsWith(vbCrLf)
                        cntStr = cntStr.Substring(0, cntStr.Length - vbCrLf.Length)
                    End While
                    dataRec.contentStr = cntStr

                    While noteStr.EndsWith(vbCrLf)
                        noteStr = noteStr.Substring(0, noteStr.Length - vbCrLf.Length)
                    End While
                    dataRec.noteStr = noteStr

                    '変更内容、備考欄に含まれる改行分で必要行数を計算
                    '行数の多い方から１を引き、３で割って切り捨てた値を次行への転記行数とする
                    Dim dMax As Integer = Math.Max(Split(cntStr, vbCrLf).Length, Split(noteStr, vbCrLf).Length)

                    If dMax > 3 Then                                                            ' 現在の起点行＋３行以上
                        rowsTrun = Math.Truncate((dMax - 1) / 3)
                        dataRec.extRowCnt = rowsTrun
                        ' A record that does not fit in the remaining rows closes the current page
                        ' with its row count. It opens the next page using its own 1 + rowsTrun
                        ' rows.
                        If pageCnt + 1 + rowsTrun > baseRowsCount Then                         ' 自行＋自行超過次行数をページ内メモリ行に加え、可能であれば起点行から書く
                            brkPointDic.Add(pageBrk, pageCnt)
                            pageBrk += 1
                            pageCnt = 1 + rowsTrun
                            dataRec.newPageFlg = True
                        Else
                            pageCnt = pageCnt + 1 + rowsTrun
                            dataRec.newPageFlg = False
                        End If
                    Else                                                                        ' 現在起点行で２・３行以下
                        dataRec.extRowCnt = 0

                        ' The single-row case follows the same rule with one row per record.
                        If pageCnt + 1 > baseRowsCount Then
                            brkPointDic.Add(pageBrk, pageCnt)                                     ' ページ改行
                            pageBrk += 1
                            pageCnt = 1
                            dataRec.newPageFlg = True
                        Else
                            pageCnt = pageCnt + 1
                            dataRec.newPageFlg = False
                        End If
                    End If

                    ' Every item gets an entry, whatever its type.
                    dataDic.Add(mdtItm.Key, dataRec)

                Next

                ' Records the row count of the page still open, so brkPointDic has an entry for
                ' every page up to pageBrk.
                brkPointDic.Add(pageBrk, pageCnt)                                             'ページ毎の累加終端行を記録
                '------------------------------------------------
                ' シートへの書き込み
                '------------------------------------------------
                ' rowStorde: 出力済みの終端行
                ' rowsCnt  : １ページ分の行数

                If pageBrk > 1 Then                                                           ' ページ数が複数
                    ' Only the first template data row is copied. Each RowPaste below pastes that
                    ' copy, so all added rows share its format.
                    exSheet.XlBook.RowCopy(startRow + 1, -1)                                  ' 開始行のみコピー
                    ' Page 1 uses the template rows already on the sheet, so pasting starts after
                    ' lastRow.
                    Dim rowStorde As Integer = lastRow                                        ' 1始点要素の終端行
                    For pageDataCnt = 2 To pageBrk

                        Dim rowsCnt As Integer
                        If pageDataCnt = pageBrk Then
                            ' The last page is always filled to a full page of baseRowsCount
                            ' rows. Earlier pages get only the rows their records used.
                            rowsCnt = baseRowsCount                                           'シートの項目行数＝1ページに印刷される行数
                        Else
                            ' For example, with 20 rows per page and brkPointDic {1:19, 2:18,
                            ' 3:5}, page 2 pastes 18 rows and page 3 pastes 20.
                            rowsCnt = brkPointDic.Item(pageDataCnt)
                        End If

                        For i = (rowStorde + 1) To rowStorde + rowsCnt                        'ページ内各行へ罫線のあるコピー貼付
                            exSheet.XlBook.RowPaste(i)
                            ' Pasted rows get the stored height instead of the copied row's own
                            ' height.
                            exSheet.XlBook.Pos(startCol, i, endCol, i).RowHeight2 = rowHeight 'フィールドの向きが異なることへの対応

                            If pageDataCnt = pageBrk Then                                     'ページ超え
                                If i = rowStorde + rowsCnt Then
                                    ' Only the final pasted row of the last page gets the dashed
                                    ' bottom border.
                                    exSheet.XlBook.Pos(startCol, i, endCol, i).Attr.LineBottom = ExcelCreator.xlLineStyle.xlDash4    '罫線
                                End If
                            End If
                        Next
                        ' rowStorde tracks the last row pasted, so the next page starts right
                        ' after it.
                        rowStorde += rowsCnt
                    Next
                End If

                '------------------------------------------------
                ' データを書き込み
                ' recStart  : 1レコードの開始行
                ' recEnd    : 1レコードの終端行
                '------------------------------------------------
                Dim nowNum As Integer = 0
                ' nowNum numbers the records 1, 2, 3 in loop order, whatever their Keys are. cnt
                ' is the row offset from the ナンバー row.
                For Each v In dataDic.Keys                                                    'フィールドにデータの組を記録
                    nowNum += 1
                    exSheet.SetValue(CellKeys.ナンバー, cnt, 0, nowNum)
                    exSheet.SetValue(CellKeys.日付, cnt, 0, dataDic.Item(v).dateProp)
                    exSheet.SetValue(CellKeys.変更種別, cnt, 0, dataDic.Item(v).modType)
                    exSheet.SetValue(CellKeys.変更内容, cnt, 0, dataDic.Item(v).contentStr)
                    exSheet.SetValue(CellKeys.備考, cnt, 0, dataDic.Item(v).noteStr)

                    If dataDic.Item(v).extRowCnt > 0 Then
                        'セルの連結
                        Dim recStart As Integer = startRow + cnt                              '連結開始行
                        Dim recEnd As Integer = recStart + dataDic.Item(v).extRowCnt          '連結終端行
                        For i = startCol To endCol
                            exSheet.XlBook.Pos(i, recStart, i, recEnd).Attr.Joint = True      'マージ
                        Next
                        ' cnt skips the merged rows, and the += 1 below moves it past the record's
                        ' first row, so the next record starts right after the merge.
                        cnt += dataDic.Item(v).extRowCnt                                      'フィールドカーソルを進める
                    End If

                    If dataDic.Item(v).newPageFlg = True Then                                 'ページ送りがあった時の処理
                        ' cnt has already moved by extRowCnt, so subtracting it returns to the
                        ' record's first row plus one. The break cell is that row, and pageBo - 2
                        ' is the row just above the record, which gets the dashed bottom border.
                        Dim pageBo As Integer = startRow + 1 + cnt - dataDic.Item(v).extRowCnt
                        exSheet.Cell(pageBo, 1).Break = True                                  '改ページ
                        exSheet.XlBook.Pos(startCol, pageBo - 2, endCol, pageBo - 2).Attr.LineBottom = ExcelCreator.xlLineStyle.xlDash4
                    End If

                    ' Each record advances at least one row, matching the row counts used when the
                    ' pages were sized.
                    cnt += 1
                Next

                dataDic.Clear()
            Catch ex As Exception
                ' Any failure while sizing, pasting or writing returns False, and the sheet may be
                ' partly written.
                result = False
            End Try

            Return result

        End Function

        ''' <summary>
        '''  シートに記入されたデータを取得する
        ''' </summary>
        ''' <param name="workSheet">対象のシート<see cref="Belsara.ExcelLateBinding.WorkSheet">ExcelLateBinding.WorkSheet</see></param>
        ''' <remarks></remarks>
        Public Overloads Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)

        End Sub

    End Class
End Namespace
