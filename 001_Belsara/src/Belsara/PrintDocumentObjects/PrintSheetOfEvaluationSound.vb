' Fills the sound-environment summary worksheet with one block of rows per dwelling unit, one row
' per floor. UpdateVirtualExcelSheet first writes the header, building properties and gray marks
' on the headings of items not selected for the project. It then walks the valid rooms in the
' chosen order, growing the table by copying the template data row. Counters shared across rooms
' (rowInd, writeCount, writeRow, currentRow) place each block, number it and decide page breaks,
' which are collected and applied only after every room is written. In check mode,
' forCheckPrintUnits colors cells whose values differ from an earlier evaluation table or whose
' group carries a change reason.
Imports Belsara.DocumentObjects
Imports ZALLALOR
Imports Belsara.VirtualExcel
Imports ExcelCreator

Namespace Belsara.PrintDocumentObjects
    ''' <summary>
    ''' 【資料】一覧表（音環境）ワークシートのデータを指定するクラス
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    Public Class PrintSheetOfEvaluationSound
        Inherits PrintSheetBase
        ''' <summary>
        ''' セルの位置を指定するためのキー
        ''' </summary>
        ''' <remarks></remarks>
        Private Enum CellKeys
            ''' <summary>
            ''' GetRow and GetCol resolve these numbers to template positions.
            ''' </summary>
            tailOfPage = 999                            '次頁

            受付番号 = 99
            建築物名称 = 100
            所在地 = 101
            評価書交付日 = 102
            評価書交付番号 = 103
            評価住戸数 = 104

            ナンバー = 1000
            タイプ = 1001
            住戸番号 = 1002

            音_重量床_衝撃音_上階最高 = 8100                    '【音】自己評価レポート床衝撃音上階最高
            音_重量床_衝撃音_上階最低 = 8101                    '【音】自己評価レポート床衝撃音上階最低
            音_重量床_衝撃音_下階最高 = 8102                    '【音】自己評価レポート床衝撃音下階最高
            音_重量床_衝撃音_下階最低 = 8103                    '【音】自己評価レポート床衝撃音下階最低
            音_重量床_スラブ_上階最高 = 8104                    '【音】自己評価レポートスラブ上階最高
            音_重量床_スラブ_上階最低 = 8105                    '【音】自己評価レポートスラブ上階最低
            音_重量床_スラブ_下階最高 = 8106                   '【音】自己評価レポートスラブ下階最高
            音_重量床_スラブ_下階最低 = 8107                   '【音】自己評価レポートスラブ下階最低
            音_軽量床_衝撃音_上階最高 = 8200                    '【音】自己評価レポート軽量床衝撃音上階最高
            音_軽量床_衝撃音_上階最低 = 8201                    '【音】自己評価レポート軽量床衝撃音上階最低
            音_軽量床_衝撃音_下階最高 = 8202                   '【音】自己評価レポート軽量床衝撃音下階最高
            音_軽量床_衝撃音_下階最低 = 8203                   '【音】自己評価レポート軽量床衝撃音下階最低
            音_軽量床_レベル_上階最高 = 8204                    '【音】自己評価レポート軽量床レベル上階最高
            音_軽量床_レベル_上階最低 = 8205                    '【音】自己評価レポート軽量床レベル上階最低
            音_軽量床_レベル_下階最高 = 8206                    '【音】自己評価レポート軽量床レベル下階最高
            音_軽量床_レベル_下階最低 = 8207                    '【音】自己評価レポート軽量床レベル下階最低
            音_透過損失等級_界壁 = 8300                     '【音】自己評価レポート透過損失等級_界壁
            音_透過損失等級_北 = 8400                       '【音】自己評価レポート透過損失等級_北
            音_透過損失等級_東 = 8401                       '【音】自己評価レポート透過損失等級_東
            音_透過損失等級_南 = 8402                       '【音】自己評価レポート透過損失等級_南
            音_透過損失等級_西 = 8403                       '【音】自己評価レポート透過損失等級_西
        End Enum
        ''' <summary>
        ''' Same object that is passed to the base constructor, kept so BookBase can return it.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase                               '親オブジェクト
        ''' <summary>
        ''' Set at the start of each UpdateVirtualExcelSheet call: the number of rows between the
        ''' 住戸番号 row and the tailOfPage marker row of the template.
        ''' </summary>
        Private _recordsOfPage1 As Integer                                           '１頁の記入できる行
        ''' <summary>
        ''' First-page capacity plus _otherAreaCount, so later pages hold more unit rows than the
        ''' first one.
        ''' </summary>
        Private _recordsOfPage2 As Integer                                           '２頁目の記入できる行

        ''' <summary>
        ''' Only used to enlarge the capacity of pages after the first; see _recordsOfPage2.
        ''' </summary>
        Private _otherAreaCount As Integer = 15                                      '項目名部分の行数
        Private _headerFrom As Integer = 16
        Private _headerTo As Integer = 21
        ''' <summary>
        ''' Both normal colors are xlNone; they are written back onto copied rows so those rows lose
        ''' whatever color the template row carried.
        ''' </summary>
        Private _normalCellBackColor As xlColor = xlColor.xlNone
        Private _normalCellForeColor As xlColor = xlColor.xlNone
        ''' <summary>
        ''' Modified back and font colors mark a value that differs from the earlier table in check
        ''' mode; _lightmodifiedBackColor marks values whose room belongs to a group with a change
        ''' reason.
        ''' </summary>
        Private _modifiedCellBackColor As xlColor = xlColor.xlColor11
        Private _modifiedCellForeColor As xlColor = xlColor.xlColor10
        Private _lightmodifiedBackColor As xlColor = xlColor.xlColor28

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="printDocumentOfEvaluation">基となるPrintDocumentEvaluationオブジェクト</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal printDocumentOfEvaluation As PrintDocumentBase, pageNumber As PrintSheetBase.PageNumber)
            ' The base class receives the same document, so both the base members and
            ' _parentBookObject refer to one book object.
            MyBase.New(printDocumentOfEvaluation, pageNumber)
            _parentBookObject = printDocumentOfEvaluation
        End Sub

        ''' <summary>
        ''' 印刷ブックオブジェクトを取得する
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                ' Returns the document given to the constructor.
                Return _parentBookObject
            End Get
        End Property

        Public Overrides ReadOnly Property SheetName() As String
            Get
                ' Fixed worksheet name for this sheet type.
                Return "一覧表（音環境）"

            End Get
        End Property

        ''' <summary>
        ''' エクセルシートにExcelCreatorReport内のデータを書き込む
        ''' </summary>
        ''' <param name="exSheet">書き込み対象のシート</param>
        ''' <returns>常にTrue</returns>
        ''' <remarks></remarks>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As ExcelSheet) As Boolean
            Dim evaltable As SelfEvaluationTable
            Dim iRepCnt As Integer
            Dim currentRow As Integer
            Dim writeRow As Integer
            ' Row capacity of the page currently being filled: _recordsOfPage1 on page 1,
            ' _recordsOfPage2 on every later page.
            Dim nodifyCount As Integer                                                  '印刷できる部屋の数
            Dim hasNextPage As Boolean
            Dim tailRow As Integer
            Dim nextPageBreakPoint As List(Of Integer)                                  '改頁が入った行
            Dim rowInd As Integer
            Dim writeCount As Integer                                                   '書き込まれた行の数
            Dim borderRight As Integer
            Dim borderLeft As Integer
            Dim nowRoom As DiagramRoom                                                  'ダイヤグラム内の一つの部屋のデータを格納する変数
            Dim isprintable As Boolean
            Dim modRoom As ModifyRoom
            ' Earlier evaluation table of the current room; it is looked up only in check mode and
            ' is read only by forCheckPrintUnits, which is also called only in check mode.
            Dim beforeUnitOfCheckMode As SelfEvaluationTable
            Dim roomFloors As Integer

            'headerの書き込み
            Me.HeaderFooterWrite(exSheet)
            ' Refreshed before any SelfEvaluationTables.Find below, so the room loop reads tables
            ' that match the current document.
            Call _document.RefreshSelfEvaluationTables()
            ' Single-cell header values are written at the fixed positions that GetRow and GetCol
            ' give for these keys.
            exSheet.SetValue(CellKeys.受付番号, _document.Properties.ReceiptNumber.ToString)
            exSheet.SetValue(CellKeys.建築物名称, _document.Properties.SubjectName)
            Dim raddr As String = ""
            ' The four address parts are joined without separators, in prefecture, city,
            ' ward/town, lot order.
            raddr = raddr + _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名都道府県)
            raddr = raddr + _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名市区郡)
            raddr = raddr + _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名区町村)
            raddr = raddr + _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名番地)
            exSheet.SetValue(CellKeys.所在地, raddr)

            Dim dwelling As String = ""
            ' Builds "evaluated units / whole building", e.g. values 12 and 40 give "12 / 40".
            dwelling = dwelling & _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.評価対象戸数)
            dwelling = dwelling & " / " & _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.建物全体)
            exSheet.SetValue(CellKeys.評価住戸数, dwelling)

            rowInd = 0                                                                  '一覧表に書き込む行の位置（住戸番号行からの相対位置）

            ' Sheet row of the first unit line. The XlBook calls below use row and column numbers
            ' one lower than those from GetRow and GetCol, so XlBook row tailRow + rowInd - 1 and
            ' sheet row tailRow + rowInd are the same line.
            tailRow = exSheet.GetRow(CellKeys.住戸番号)                                 '住戸番号欄の行（書き込みの基準行）
            writeRow = 0                                                                '一覧表に書き込んだ住戸の数
            currentRow = 1                                                              '一覧表に記入している頁
            ' Subtracting one gives the XlBook column used by every Pos range below.
            borderLeft = exSheet.GetCol(CellKeys.ナンバー) - 1                          'ナンバー欄の列番号
            ' 音_透過損失等級_西 is the rightmost column. borderLeft to borderRight is the span of
            ' every border change below.
            borderRight = exSheet.GetCol(CellKeys.音_透過損失等級_西) - 1               '音/透過損失等級(西)の列番号
            writeCount = 0                                                              '現在の頁に書き込んだ行数
            nextPageBreakPoint = New List(Of Integer)                                   '一覧表改行した位置を記録するためのList(Of Integer)
            ' Example: if the tailOfPage marker is on row 60 and tailRow is 20, page 1 holds 40
            ' rows and later pages hold 40 + 15 = 55.
            _recordsOfPage1 = exSheet.GetRow(CellKeys.tailOfPage) - tailRow             '1枚目の一覧表に書き込める行数
            _recordsOfPage2 = _recordsOfPage1 + _otherAreaCount                         '2枚目の一覧表に書き込める行数
            hasNextPage = False                                                         '一覧表保存後、次頁が存在する
            Dim diagramSort As IEnumerable(Of DiagramRoom) = Nothing
            ' Rooms are listed in unit-number order when that ordering is chosen, otherwise in
            ' plan-type-name order.
            If _document.Properties.RoomOrderType = RoomOrderTypeKeys.住戸番号 Then
                diagramSort = _document.DiagramRoot.Rooms.ToOrderItems()
            Else
                diagramSort = _document.DiagramRoot.Rooms.ToOrderByTypeNameItems()
            End If
            '非選択項目の背景色を指定
            Dim colFromForNonSelectedColor As Integer = 0
            Dim colToForNonSelectedColor As Integer = 0
            Dim rowFromForNonSelectedColor As Integer = 0
            ' Gray used both for headings of items not selected for the project and for data cells
            ' of items not selected for a room.
            Dim nonSelectedItemColor As xlColor = xlColor.xlColor23

            'Modified 2017/11/01 ↓↓
            If _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.音8_1) = False Then
                colFromForNonSelectedColor = exSheet.GetCol(CellKeys.音_重量床_衝撃音_上階最高)
                colToForNonSelectedColor = exSheet.GetCol(CellKeys.音_重量床_スラブ_下階最低)
                rowFromForNonSelectedColor = exSheet.GetRow(CellKeys.音_重量床_衝撃音_上階最高)
                For cf As Integer = colFromForNonSelectedColor To colToForNonSelectedColor
                    For rf As Integer = 1 To 4
                        exSheet.Cell(rowFromForNonSelectedColor - rf, cf).Attr.BackColor = nonSelectedItemColor
                    Next
                Next
            End If
            If _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.音8_2) = False Then
                colFromForNonSelectedColor = exSheet.GetCol(CellKeys.音_軽量床_衝撃音_上階最高)
                colToForNonSelectedColor = exSheet.GetCol(CellKeys.音_軽量床_レベル_下階最低)
                rowFromForNonSelectedColor = exSheet.GetRow(CellKeys.音_軽量床_衝撃音_上階最高)
                For cf As Integer = colFromForNonSelectedColor To colToForNonSelectedColor
                    For rf As Integer = 1 To 4
                        exSheet.Cell(rowFromForNonSelectedColor - rf, cf).Attr.BackColor = nonSelectedItemColor
                    Next
                Next
            End If
            ' This item has a single column, so only the four heading cells above it are grayed.
            If _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.音8_3) = False Then
                colFromForNonSelectedColor = exSheet.GetCol(CellKeys.音_透過損失等級_界壁)
                rowFromForNonSelectedColor = exSheet.GetRow(CellKeys.音_透過損失等級_界壁)
                For rf As Integer = 1 To 4
                    exSheet.Cell(rowFromForNonSelectedColor - rf, colFromForNonSelectedColor).Attr.BackColor = nonSelectedItemColor
                Next
            End If
            If _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.音8_4) = False Then
                colFromForNonSelectedColor = exSheet.GetCol(CellKeys.音_透過損失等級_北)
                colToForNonSelectedColor = exSheet.GetCol(CellKeys.音_透過損失等級_西)
                rowFromForNonSelectedColor = exSheet.GetRow(CellKeys.音_透過損失等級_北)
                For cf As Integer = colFromForNonSelectedColor To colToForNonSelectedColor
                    For rf As Integer = 1 To 4
                        exSheet.Cell(rowFromForNonSelectedColor - rf, cf).Attr.BackColor = nonSelectedItemColor
                    Next
                Next
            End If
            'Modified 2017/11/01 ↑↑

            '部屋ごとのデータをセルに書き込み
            For Each nowRoom In diagramSort
                ' Invalid units are skipped before numbering, so they take no row and no number.
                If nowRoom.IsValidUnit = False Then Continue For
                ' In check mode, the earlier table comes from LastSelfEvaluationTables for a 新規
                ' project and from BackupSelfEvaluationTables otherwise.
                If _document.Properties.IsForCheck = True Then
                    If _document.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then
                        beforeUnitOfCheckMode = _document.LastSelfEvaluationTables.Find(nowRoom)
                    Else
                        beforeUnitOfCheckMode = _document.BackupSelfEvaluationTables.Find(nowRoom)
                    End If
                End If

                isprintable = True
                ' In 変更 mode a room is printed only if its Text equals the Text of some
                ' ModifyRooms entry's CurrentRoom; entries without a CurrentRoom are ignored.
                ' Rooms that are not printed take no row and no number.
                If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                    isprintable = False

                    '共通
                    For Each modRoom In _document.ModifyRooms
                        If modRoom.CurrentRoom Is Nothing Then Continue For
                        If nowRoom.Text = modRoom.CurrentRoom.Text Then
                            isprintable = True
                            Exit For
                        End If
                    Next

                End If

                If isprintable Then

                    '一頁を書きつめた後
                    If currentRow = 1 Then
                        nodifyCount = _recordsOfPage1
                    Else
                        nodifyCount = _recordsOfPage2
                    End If

                    '改頁処理
                    roomFloors = nowRoom.Floors.Count
                    ' A break happens when the extra floor rows of this room would push past the
                    ' page capacity. Example: writeCount 39, capacity 40 and a 3-floor room give
                    ' 39 + 2 = 41 > 40, so the room starts a new page.
                    If writeCount + (roomFloors - 1) > nodifyCount Then
                        '罫線の追加（最終行より上のデータで、最終行ではない罫線）
                        exSheet.XlBook.Pos(borderLeft, tailRow + rowInd - 1 - (roomFloors - 1), borderRight, tailRow + rowInd - 1 - (roomFloors - 1)).Attr.LineBottom = xlLineStyle.xlLine

                        ' Only the page counter and writeCount change; rowInd keeps growing
                        ' because all pages live on one sheet and are split by recorded break
                        ' rows.
                        currentRow = currentRow + 1                                                     '頁カウンタ+1
                        '印刷位置の管理用変数に、前頁に印刷された物理位置が取得できるように改頁位置をListに加える
                        If hasNextPage Then
                            ' The break row is recorded now and applied after the loop. With
                            ' hasNextPage False, as it is initialized, the Else branch runs:
                            ' tailRow 20, rowInd 39 and 3 floors give row 57.
                            nextPageBreakPoint.Add(tailRow + rowInd - (roomFloors - 1) + 1)
                            hasNextPage = False
                        Else
                            nextPageBreakPoint.Add(tailRow + rowInd - (roomFloors - 1))
                        End If

                        ' Counting restarts for the new page, so the next capacity check compares
                        ' against _recordsOfPage2.
                        writeCount = 0                                                                  '印刷先セル指定ポイントを初期化
                    End If

                    ' The first unit uses the template row itself; each later unit copies that row
                    ' to its own line, keeping format and borders, then clears values and colors
                    ' in columns 1 to 49 so no data from the first unit is carried over.
                    If rowInd > 0 Then
                        exSheet.XlBook.RowCopy(tailRow - 1, tailRow + rowInd - 1)                       'データ複製1階分（縦）
                        For j As Integer = 1 To 49                                                      '該当部分の色をクリアする
                            exSheet.SetValueByAddress(tailRow + rowInd, j, "")
                            exSheet.Cell(tailRow + rowInd, j).Attr.BackColor = _normalCellBackColor
                            exSheet.Cell(tailRow + rowInd, j).Attr.FontColor = _normalCellForeColor
                        Next

                        ' The copied row keeps no top line and gets a thin bottom line, so
                        ' consecutive units are separated by thin rules.
                        exSheet.XlBook.Pos(borderLeft, tailRow + rowInd - 1, borderRight, tailRow + rowInd - 1).Attr.LineTop = xlLineStyle.xlNone                      '罫線の追加（2階分目以降の罫線を消す）
                        exSheet.XlBook.Pos(borderLeft, tailRow + rowInd - 1, borderRight, tailRow + rowInd - 1).Attr.LineBottom = xlLineStyle.xlThin                    '罫線の追加（2階分目以降の罫線を消す）
                    End If

                    ' 全体を小さく(6.75→7)
                    exSheet.XlBook.Pos(borderLeft, tailRow + rowInd - 1, borderRight, tailRow + rowInd - 1).Attr.FontPoint = 7

                    '新しく書き込み処理を開始した場合
                    '一覧表にナンバー、タイプ名、住戸番を知止する。
                    exSheet.SetValue(CellKeys.ナンバー, rowInd, 0, (writeRow + 1).ToString)           'ナンバーの印
                    exSheet.SetValue(CellKeys.タイプ, rowInd, 0, nowRoom.DerivedPlanTypeName)             'タイプ
                    exSheet.SetValue(CellKeys.住戸番号, rowInd, 0, nowRoom.Text)                         '住戸番号

                    '各階ごとの項目
                    Dim bottomStartRow As Integer = 0
                    ' Holds the range of rows whose bottom lines are removed later; zero means a
                    ' one-floor room, where nothing is removed.
                    Dim floorInfoStartLine As Integer = 0
                    ' Each extra floor gets its own line, copied from the template and cleared the
                    ' same way as the first line. Up to four floors are laid out here; the last
                    ' floor's row is kept in floorInfoStartLine.
                    If roomFloors > 1 Then '2階部分以降に行の追加処理
                        exSheet.XlBook.RowCopy(tailRow - 1, tailRow + rowInd)                            'データ複製2階分（縦）
                        exSheet.XlBook.Pos(borderLeft, tailRow + rowInd, borderRight, tailRow + rowInd).Attr.LineTop = xlLineStyle.xlNone '罫線の追加（2階分目以降の罫線を消す）
                        exSheet.XlBook.Pos(borderLeft, tailRow + rowInd, borderRight, tailRow + rowInd).Attr.LineBottom = xlLineStyle.xlThin '罫線の追加（2階分目以降の罫線を消す）
                        For j As Integer = 1 To 49                                                      '該当部分の色をクリアする
                            exSheet.SetValueByAddress(tailRow + rowInd + 1, j, "")
                            exSheet.Cell(tailRow + rowInd + 1, j).Attr.BackColor = _normalCellBackColor
                            exSheet.Cell(tailRow + rowInd + 1, j).Attr.FontColor = _normalCellForeColor
                        Next
                        bottomStartRow = tailRow + rowInd - 1
                        floorInfoStartLine = tailRow + rowInd
                    End If

                    ' Third floor line, one row below the second; bottomStartRow stays on the
                    ' room's first line.
                    If roomFloors > 2 Then
                        exSheet.XlBook.RowCopy(tailRow - 1, tailRow + rowInd + 1)                            'データ複製3階分（縦）
                        exSheet.XlBook.Pos(borderLeft, tailRow + rowInd + 1, borderRight, tailRow + rowInd + 1).Attr.LineTop = xlLineStyle.xlNone '罫線の追加（2階分目以降の罫線を消す）
                        exSheet.XlBook.Pos(borderLeft, tailRow + rowInd + 1, borderRight, tailRow + rowInd + 1).Attr.LineBottom = xlLineStyle.xlThin '罫線の追加（2階分目以降の罫線を消す）
                        For j As Integer = 1 To 49                                                      '該当部分の色をクリアする
                            exSheet.SetValueByAddress(tailRow + rowInd + 2, j, "")
                            exSheet.Cell(tailRow + rowInd + 2, j).Attr.BackColor = _normalCellBackColor
                            exSheet.Cell(tailRow + rowInd + 2, j).Attr.FontColor = _normalCellForeColor
                        Next
                        bottomStartRow = tailRow + rowInd - 1
                        floorInfoStartLine = tailRow + rowInd + 1
                    End If

                    ' Fourth floor line, one row below the third.
                    If roomFloors > 3 Then
                        exSheet.XlBook.RowCopy(tailRow - 1, tailRow + rowInd + 2)                            'データ複製4階分（縦）
                        exSheet.XlBook.Pos(borderLeft, tailRow + rowInd + 2, borderRight, tailRow + rowInd + 2).Attr.LineTop = xlLineStyle.xlNone '罫線の追加（2階分目以降の罫線を消す）
                        exSheet.XlBook.Pos(borderLeft, tailRow + rowInd + 2, borderRight, tailRow + rowInd + 2).Attr.LineBottom = xlLineStyle.xlThin '罫線の追加（2階分目以降の罫線を消す）
                        For j As Integer = 1 To 49                                                      '該当部分の色をクリアする
                            exSheet.SetValueByAddress(tailRow + rowInd + 3, j, "")
                            exSheet.Cell(tailRow + rowInd + 3, j).Attr.BackColor = _normalCellBackColor
                            exSheet.Cell(tailRow + rowInd + 3, j).Attr.FontColor = _normalCellForeColor
                        Next
                        bottomStartRow = tailRow + rowInd - 1
                        floorInfoStartLine = tailRow + rowInd + 2
                    End If

                    '1住戸の下段の仕切り線を消す
                    If bottomStartRow <> 0 Then
                        ' For columns 0 to 23 the bottom lines between a room's floors are
                        ' removed, so those columns read as one merged block. Example: tailRow 20,
                        ' rowInd 4 and 3 floors give XlBook rows 23 to 25, and the lines under
                        ' rows 23 and 24 are removed.
                        For borderInfl As Integer = 0 To 23
                            exSheet.XlBook.Pos(borderInfl, bottomStartRow, borderInfl, floorInfoStartLine - 1).Attr.LineBottom = xlLineStyle.xlNone  '罫線の追加（各階の下の罫線を消す）
                        Next
                    End If

                    ' One row for the room's first floor; the extra floors are added to the
                    ' counters separately.
                    iRepCnt = 1
                    ' When no table is found for the room, only the number, type and unit number
                    ' are written, and the counters advance by one row.
                    evaltable = _document.SelfEvaluationTables.Find(nowRoom)
                    If evaltable IsNot Nothing Then

                        '第8 音環境に関する基準

                        '第8-1. 重量床衝撃音
                        If nowRoom.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.音8_1).Selected Then
                            ' Values are written only on the room's first line (offset rowInd);
                            ' the room's other floor lines stay blank in these columns.
                            exSheet.SetValue(CellKeys.音_重量床_衝撃音_上階最高, rowInd, 0, evaltable.GetValue(SelfEvaluationItemKeys.音_重量床_衝撃音_上階最高))
                            exSheet.SetValue(CellKeys.音_重量床_衝撃音_上階最低, rowInd, 0, evaltable.GetValue(SelfEvaluationItemKeys.音_重量床_衝撃音_上階最低))
                            exSheet.SetValue(CellKeys.音_重量床_衝撃音_下階最高, rowInd, 0, evaltable.GetValue(SelfEvaluationItemKeys.音_重量床_衝撃音_下階最高))
                            exSheet.SetValue(CellKeys.音_重量床_衝撃音_下階最低, rowInd, 0, evaltable.GetValue(SelfEvaluationItemKeys.音_重量床_衝撃音_下階最低))
                            exSheet.SetValue(CellKeys.音_重量床_スラブ_上階最高, rowInd, 0, evaltable.GetValue(SelfEvaluationItemKeys.音_重量床_スラブ_上階最高))
                            exSheet.SetValue(CellKeys.音_重量床_スラブ_上階最低, rowInd, 0, evaltable.GetValue(SelfEvaluationItemKeys.音_重量床_スラブ_上階最低))
                            exSheet.SetValue(CellKeys.音_重量床_スラブ_下階最高, rowInd, 0, evaltable.GetValue(SelfEvaluationItemKeys.音_重量床_スラブ_下階最高))
                            exSheet.SetValue(CellKeys.音_重量床_スラブ_下階最低, rowInd, 0, evaltable.GetValue(SelfEvaluationItemKeys.音_重量床_スラブ_下階最低))
                        Else
                            ' An item not selected for this room grays its columns on every floor
                            ' line of the room instead of showing values.
                            For floorinfl As Integer = 0 To roomFloors - 1
                                exSheet.Cell(CellKeys.音_重量床_衝撃音_上階最高, rowInd + floorinfl, 0).Attr.BackColor = nonSelectedItemColor
                                exSheet.Cell(CellKeys.音_重量床_衝撃音_上階最低, rowInd + floorinfl, 0).Attr.BackColor = nonSelectedItemColor
                                exSheet.Cell(CellKeys.音_重量床_衝撃音_下階最高, rowInd + floorinfl, 0).Attr.BackColor = nonSelectedItemColor
                                exSheet.Cell(CellKeys.音_重量床_衝撃音_下階最低, rowInd + floorinfl, 0).Attr.BackColor = nonSelectedItemColor
                                exSheet.Cell(CellKeys.音_重量床_スラブ_上階最高, rowInd + floorinfl, 0).Attr.BackColor = nonSelectedItemColor
                                exSheet.Cell(CellKeys.音_重量床_スラブ_上階最低, rowInd + floorinfl, 0).Attr.BackColor = nonSelectedItemColor
                                exSheet.Cell(CellKeys.音_重量床_スラブ_下階最高, rowInd + floorinfl, 0).Attr.BackColor = nonSelectedItemColor
                                exSheet.Cell(CellKeys.音_重量床_スラブ_下階最低, rowInd + floorinfl, 0).Attr.BackColor = nonSelectedItemColor
                            Next
                        End If

                        ' Runs after the selected/not-selected branch, so a change or group-reason
                        ' color replaces the gray of a not-selected item on the same cells.
                        If _document.Properties.IsForCheck = True Then
                            Call forCheckPrintUnits(exSheet, beforeUnitOfCheckMode, evaltable, SelfEvaluationItemKeys.音_重量床_衝撃音_上階最高, CellKeys.音_重量床_衝撃音_上階最高, rowInd)
                            Call forCheckPrintUnits(exSheet, beforeUnitOfCheckMode, evaltable, SelfEvaluationItemKeys.音_重量床_衝撃音_上階最低, CellKeys.音_重量床_衝撃音_上階最低, rowInd)
                            Call forCheckPrintUnits(exSheet, beforeUnitOfCheckMode, evaltable, SelfEvaluationItemKeys.音_重量床_衝撃音_下階最高, CellKeys.音_重量床_衝撃音_下階最高, rowInd)
                            Call forCheckPrintUnits(exSheet, beforeUnitOfCheckMode, evaltable, SelfEvaluationItemKeys.音_重量床_衝撃音_下階最低, CellKeys.音_重量床_衝撃音_下階最低, rowInd)
                            Call forCheckPrintUnits(exSheet, beforeUnitOfCheckMode, evaltable, SelfEvaluationItemKeys.音_重量床_スラブ_上階最高, CellKeys.音_重量床_スラブ_上階最高, rowInd)
                            Call forCheckPrintUnits(exSheet, beforeUnitOfCheckMode, evaltable, SelfEvaluationItemKeys.音_重量床_スラブ_上階最低, CellKeys.音_重量床_スラブ_上階最低, rowInd)
                            Call forCheckPrintUnits(exSheet, beforeUnitOfCheckMode, evaltable, SelfEvaluationItemKeys.音_重量床_スラブ_下階最高, CellKeys.音_重量床_スラブ_下階最高, rowInd)
                            Call forCheckPrintUnits(exSheet, beforeUnitOfCheckMode, evaltable, SelfEvaluationItemKeys.音_重量床_スラブ_下階最低, CellKeys.音_重量床_スラブ_下階最低, rowInd)
                        End If

                        '第8-2. 軽量床衝撃音
                        If nowRoom.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.音8_2).Selected Then
                            ' Same pattern as the heavy-floor item: values go on the first line
                            ' when the item is selected for the room.
                            exSheet.SetValue(CellKeys.音_軽量床_衝撃音_上階最高, rowInd, 0, evaltable.GetValue(SelfEvaluationItemKeys.音_軽量床_衝撃音_上階最高))
                            exSheet.SetValue(CellKeys.音_軽量床_衝撃音_上階最低, rowInd, 0, evaltable.GetValue(SelfEvaluationItemKeys.音_軽量床_衝撃音_上階最低))
                            exSheet.SetValue(CellKeys.音_軽量床_衝撃音_下階最高, rowInd, 0, evaltable.GetValue(SelfEvaluationItemKeys.音_軽量床_衝撃音_下階最高))
                            exSheet.SetValue(CellKeys.音_軽量床_衝撃音_下階最低, rowInd, 0, evaltable.GetValue(SelfEvaluationItemKeys.音_軽量床_衝撃音_下階最低))
                            exSheet.SetValue(CellKeys.音_軽量床_レベル_上階最高, rowInd, 0, evaltable.GetValue(SelfEvaluationItemKeys.音_軽量床_レベル_上階最高))
                            exSheet.SetValue(CellKeys.音_軽量床_レベル_上階最低, rowInd, 0, evaltable.GetValue(SelfEvaluationItemKeys.音_軽量床_レベル_上階最低))
                            exSheet.SetValue(CellKeys.音_軽量床_レベル_下階最高, rowInd, 0, evaltable.GetValue(SelfEvaluationItemKeys.音_軽量床_レベル_下階最高))
                            exSheet.SetValue(CellKeys.音_軽量床_レベル_下階最低, rowInd, 0, evaltable.GetValue(SelfEvaluationItemKeys.音_軽量床_レベル_下階最低))
                        Else
                            ' Gray is applied on each floor line, from rowInd to rowInd +
                            ' roomFloors - 1.
                            For floorinfl As Integer = 0 To roomFloors - 1
                                exSheet.Cell(CellKeys.音_軽量床_衝撃音_上階最高, rowInd + floorinfl, 0).Attr.BackColor = nonSelectedItemColor
                                exSheet.Cell(CellKeys.音_軽量床_衝撃音_上階最低, rowInd + floorinfl, 0).Attr.BackColor = nonSelectedItemColor
                                exSheet.Cell(CellKeys.音_軽量床_衝撃音_下階最高, rowInd + floorinfl, 0).Attr.BackColor = nonSelectedItemColor
                                exSheet.Cell(CellKeys.音_軽量床_衝撃音_下階最低, rowInd + floorinfl, 0).Attr.BackColor = nonSelectedItemColor
                                exSheet.Cell(CellKeys.音_軽量床_レベル_上階最高, rowInd + floorinfl, 0).Attr.BackColor = nonSelectedItemColor
                                exSheet.Cell(CellKeys.音_軽量床_レベル_上階最低, rowInd + floorinfl, 0).Attr.BackColor = nonSelectedItemColor
                                exSheet.Cell(CellKeys.音_軽量床_レベル_下階最高, rowInd + floorinfl, 0).Attr.BackColor = nonSelectedItemColor
                                exSheet.Cell(CellKeys.音_軽量床_レベル_下階最低, rowInd + floorinfl, 0).Attr.BackColor = nonSelectedItemColor
                            Next
                        End If
                        If _document.Properties.IsForCheck = True Then
                            Call forCheckPrintUnits(exSheet, beforeUnitOfCheckMode, evaltable, SelfEvaluationItemKeys.音_軽量床_衝撃音_上階最高, CellKeys.音_軽量床_衝撃音_上階最高, rowInd)
                            Call forCheckPrintUnits(exSheet, beforeUnitOfCheckMode, evaltable, SelfEvaluationItemKeys.音_軽量床_衝撃音_上階最低, CellKeys.音_軽量床_衝撃音_上階最低, rowInd)
                            Call forCheckPrintUnits(exSheet, beforeUnitOfCheckMode, evaltable, SelfEvaluationItemKeys.音_軽量床_衝撃音_下階最高, CellKeys.音_軽量床_衝撃音_下階最高, rowInd)
                            Call forCheckPrintUnits(exSheet, beforeUnitOfCheckMode, evaltable, SelfEvaluationItemKeys.音_軽量床_衝撃音_下階最低, CellKeys.音_軽量床_衝撃音_下階最低, rowInd)
                            Call forCheckPrintUnits(exSheet, beforeUnitOfCheckMode, evaltable, SelfEvaluationItemKeys.音_軽量床_レベル_上階最高, CellKeys.音_軽量床_レベル_上階最高, rowInd)
                            Call forCheckPrintUnits(exSheet, beforeUnitOfCheckMode, evaltable, SelfEvaluationItemKeys.音_軽量床_レベル_上階最低, CellKeys.音_軽量床_レベル_上階最低, rowInd)
                            Call forCheckPrintUnits(exSheet, beforeUnitOfCheckMode, evaltable, SelfEvaluationItemKeys.音_軽量床_レベル_下階最高, CellKeys.音_軽量床_レベル_下階最高, rowInd)
                            Call forCheckPrintUnits(exSheet, beforeUnitOfCheckMode, evaltable, SelfEvaluationItemKeys.音_軽量床_レベル_下階最低, CellKeys.音_軽量床_レベル_下階最低, rowInd)
                        End If
                        '第8-3. 透過損失等級　界壁
                        If nowRoom.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.音8_3).Selected Then
                            ' Single-column item, written on the room's first line.
                            exSheet.SetValue(CellKeys.音_透過損失等級_界壁, rowInd, 0, evaltable.GetValue(SelfEvaluationItemKeys.音_透過損失等級_界壁))
                        Else
                            For floorinfl As Integer = 0 To roomFloors - 1
                                exSheet.Cell(CellKeys.音_透過損失等級_界壁, rowInd + floorinfl, 0).Attr.BackColor = nonSelectedItemColor
                            Next
                        End If
                        If _document.Properties.IsForCheck = True Then
                            Call forCheckPrintUnits(exSheet, beforeUnitOfCheckMode, evaltable, SelfEvaluationItemKeys.音_透過損失等級_界壁, CellKeys.音_透過損失等級_界壁, rowInd)
                        End If
                        '第8-4. 透過損失等級　外壁開口部
                        If nowRoom.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.音8_4).Selected Then
                            ' Four direction columns, written on the first line.
                            exSheet.SetValue(CellKeys.音_透過損失等級_北, rowInd, 0, evaltable.GetValue(SelfEvaluationItemKeys.音_透過損失等級_北))
                            exSheet.SetValue(CellKeys.音_透過損失等級_東, rowInd, 0, evaltable.GetValue(SelfEvaluationItemKeys.音_透過損失等級_東))
                            exSheet.SetValue(CellKeys.音_透過損失等級_南, rowInd, 0, evaltable.GetValue(SelfEvaluationItemKeys.音_透過損失等級_南))
                            exSheet.SetValue(CellKeys.音_透過損失等級_西, rowInd, 0, evaltable.GetValue(SelfEvaluationItemKeys.音_透過損失等級_西))
                        Else
                            For floorinfl As Integer = 0 To roomFloors - 1
                                exSheet.Cell(CellKeys.音_透過損失等級_北, rowInd + floorinfl, 0).Attr.BackColor = nonSelectedItemColor
                                exSheet.Cell(CellKeys.音_透過損失等級_東, rowInd + floorinfl, 0).Attr.BackColor = nonSelectedItemColor
                                exSheet.Cell(CellKeys.音_透過損失等級_南, rowInd + floorinfl, 0).Attr.BackColor = nonSelectedItemColor
                                exSheet.Cell(CellKeys.音_透過損失等級_西, rowInd + floorinfl, 0).Attr.BackColor = nonSelectedItemColor
                            Next
                        End If
                        If _document.Properties.IsForCheck = True Then
                            Call forCheckPrintUnits(exSheet, beforeUnitOfCheckMode, evaltable, SelfEvaluationItemKeys.音_透過損失等級_北, CellKeys.音_透過損失等級_北, rowInd)
                            Call forCheckPrintUnits(exSheet, beforeUnitOfCheckMode, evaltable, SelfEvaluationItemKeys.音_透過損失等級_東, CellKeys.音_透過損失等級_東, rowInd)
                            Call forCheckPrintUnits(exSheet, beforeUnitOfCheckMode, evaltable, SelfEvaluationItemKeys.音_透過損失等級_南, CellKeys.音_透過損失等級_南, rowInd)
                            Call forCheckPrintUnits(exSheet, beforeUnitOfCheckMode, evaltable, SelfEvaluationItemKeys.音_透過損失等級_西, CellKeys.音_透過損失等級_西, rowInd)
                        End If

                        ' Moves past the extra floor lines so the next room starts below this
                        ' room's last floor.
                        rowInd = rowInd + (roomFloors - 1)
                        writeCount = writeCount + (roomFloors - 1)

                    End If

                    ' rowInd and writeCount both advance by the same amount, but only writeCount
                    ' is reset at a page break.
                    rowInd = rowInd + iRepCnt
                    writeCount = writeCount + iRepCnt
                    ' writeRow counts printed rooms only, so numbering stays consecutive across
                    ' skipped rooms and page breaks.
                    writeRow = writeRow + 1                                                                                         'ナンバー欄（一覧に記述された物件の数）に足される数値

                    '=====================================================================================================
                End If                      '印刷対象であれば
            Next

            ' After the loop, tailRow + rowInd - 2 is the XlBook row of the last written line;
            ' this gives the table a closing bottom line. With no printed rooms it lands on the
            ' line above the first data row.
            exSheet.XlBook.Pos(borderLeft, tailRow + rowInd - 2, borderRight, tailRow + rowInd - 2).Attr.LineBottom = xlLineStyle.xlLine '罫線の追加（最終行が潰れないように最後の行の上に最終行と同じ罫線を追加）

            '改頁指定箇所に改頁を入れる
            If nextPageBreakPoint.Count > 0 Then
                ' Breaks are set in the order they were recorded; the vertical page count becomes
                ' the number of breaks plus one.
                For c As Integer = 0 To nextPageBreakPoint.Count - 1
                    ' Column 0 at the recorded row marks a horizontal page break before that row.
                    exSheet.XlBook.Pos(0, nextPageBreakPoint.Item(c)).Break = True                                                  '第１ページと第2ページの間の改頁
                    exSheet.PageCountOfVertical = c + 2
                Next
            End If


            ' Returns True on every path.
            Return True
        End Function

        ''' <summary>
        ''' Colors every floor line of one item for one room by comparing nowSt with the earlier
        ''' table lastSt and checking group change reasons on the item's work page. A changed value
        ''' gets the modified back and font colors; otherwise a group reason gets the light back
        ''' color; when neither applies, the cells are left as they are.
        ''' </summary>
        Private Sub forCheckPrintUnits(ByVal exsheet As ExcelSheet, ByVal lastSt As SelfEvaluationTable, ByVal nowSt As SelfEvaluationTable, ByVal evalKey As SelfEvaluationItemKeys, ByVal cellkey As CellKeys, ByVal rowOffset As Integer)

            Dim isprintCellAsLightModify As Boolean = False
            '(1)グループ単位の変更理由テキストをメンバとするグループの住戸はライトハイライトで着色する。
            Dim sheetKey As WorkPageKeys = nowSt.GetWorkPageKeyFromSelfEvaluationItemKey(evalKey)
            ' The work page is found from the item key, and only groups on that page are searched.
            If _document(sheetKey).Groups.Count > 0 Then
                For Each g As Group In _document(sheetKey).Groups
                    ' A group counts only if it lists a change reason and its unit list holds this
                    ' room.
                    If g.ModifyReasons IsNot Nothing AndAlso g.UnitList.Contains(nowSt.Room) Then
                        '変更区分は問わない
                        For Each md As GroupModifyReason In g.ModifyReasons
                            ' Any reason other than None is enough, whatever its kind; the search
                            ' stops at the first one found.
                            If md.ModifyReason <> GroupModifyReasonKeys.None Then
                                isprintCellAsLightModify = True
                                Exit For
                            End If
                        Next
                    End If
                    If isprintCellAsLightModify Then Exit For
                Next
            End If

            '(2)単位入力の変更理由（単位）がある場合は、変更フォントカラーの赤で着色。

            '変更があったかをマーク
            Dim isChanged As Boolean = False
            ' Without an earlier table nothing counts as changed, so only the light group color
            ' can be applied.
            If lastSt IsNot Nothing Then

                '過去の値に項目がなければ変更
                If lastSt.DataDictionary.ContainsKey(evalKey) Then
                    '過去の値が違っていれば変更
                    If nowSt.DataDictionary(evalKey) <> lastSt.DataDictionary(evalKey) Then
                        ' A value present in both tables counts as changed when they differ.
                        isChanged = True
                    End If
                Else
                    ' A key missing from the earlier table counts as changed.
                    isChanged = True
                End If

            End If

            ' The color covers every floor line of the room, from rowOffset to rowOffset + floor
            ' count - 1.
            For floorInd As Integer = 0 To nowSt.Room.Floors.Length - 1
                ' A changed value takes precedence over the group-reason light color.
                If isChanged Then
                    exsheet.Cell(cellkey, rowOffset + floorInd, 0).Attr.BackColor = _modifiedCellBackColor
                    exsheet.Cell(cellkey, rowOffset + floorInd, 0).Attr.FontColor = _modifiedCellForeColor
                ElseIf isprintCellAsLightModify Then
                    exsheet.Cell(cellkey, rowOffset + floorInd, 0).Attr.BackColor = _lightmodifiedBackColor
                    exsheet.Cell(cellkey, rowOffset + floorInd, 0).Attr.FontColor = _normalCellForeColor
                End If
            Next

        End Sub

        ''' <summary>
        ''' 印刷例外処理：用紙サイズを指定する
        ''' </summary>
        ''' <param name="workSheet">書き込みをするシート</param>
        ''' <remarks></remarks>
        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)
            ' Applies the evaluation paper size to the worksheet through SetEvalPaperSize; the
            ' sheet's data is not touched here.
            SetEvalPaperSize(workSheet)
        End Sub
    End Class
End Namespace
