' Builds a classification-map print sheet by rendering the diagram into an off-screen editor grid,
' turning its cells into card records, and then writing those cards into an Excel worksheet. Each
' card holds a "gridRow,gridCol" key, a room number, a type and four border styles.
' UpdateVirtualExcelSheet must run before UpdateWorkSheet because it fills _cards, the grid size
' lists, the map bounds and the expansion-joint flag that the second method reads. Each grid row
' becomes four worksheet rows, and widths and heights are scaled from grid proportions into the
' template area and centred when space is left. Borders are then drawn per card, and neighbouring
' cells with equal text and no dividing border are merged.
Imports Belsara.Utilitys
Imports Belsara.VirtualExcel
Imports Belsara.ExcelLateBinding
Imports ZALLALOR


Namespace Belsara.PrintDocumentObjects
    ''' <summary>
    ''' タイプ分類図
    ''' </summary>
    ''' <remarks></remarks>
    <System.Serializable()> _
    Public Class PrintSheetOfConstructionClassificationMap
        Inherits PrintSheetExportBase
        ''' <summary>
        ''' Document given to the constructor; BookBase returns it.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase
        ''' <summary>
        ''' Pixel widths of the visible grid columns, taken from grid row 1 only; UpdateWorkSheet
        ''' turns them into shares of the total width.
        ''' </summary>
        Private _gridWidthList As List(Of Integer)
        ''' <summary>
        ''' Pixel heights of the visible grid rows, excluding the row at Rows.Count - 2; four
        ''' worksheet rows are later produced per entry.
        ''' </summary>
        Private _gridHeightList As List(Of Integer)
        ''' <summary>
        ''' Worksheet bounds of the map area, read from the 分類図始点 and ページ終端 template keys;
        ''' UpdateWorkSheet uses them to build its ranges.
        ''' </summary>
        Private _mapStartCol As Integer = 0
        Private _mapStartRow As Integer = 0
        Private _mapEndCol As Integer = 0
        Private _mapEndRow As Integer = 0
        ''' <summary>
        ''' Set when the diagram has any expansion joint; it moves the grid row loop bound, shortens
        ''' _mapEndRow by one and adds one row back to endR in UpdateWorkSheet.
        ''' </summary>
        Private _hasExpJoint As Boolean = False

        ''' <summary>
        ''' The same printDocument goes to the base class and to _parentBookObject.
        ''' </summary>
        Public Sub New(ByVal printDocument As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber)
            MyBase.New(printDocument, pageNumber)
            _parentBookObject = printDocument
        End Sub

        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        ''' <summary>
        ''' The returned name differs only by IsPortraito.
        ''' </summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                If IsPortraito Then
                    Return "タイプ分類図(縦)"
                Else
                    Return "タイプ分類図(横)"
                End If
            End Get
        End Property

        Private _IsPortraito As Boolean
        ''' <summary>
        ''' Integer keys passed to exSheet.SetValue, GetCol and GetRow to locate template cells;
        ''' 分類図始点 gives the map's top-left and ページ終端 its bottom-right.
        ''' </summary>
        Private Enum CellKeys
            物件名 = 100
            分類図始点 = 111
            ページ終端 = 999
        End Enum

        ''' <summary>
        ''' 横向き印刷でページに収まるようにしてみたいね !
        ''' </summary>
        ''' <value></value>
        ''' <remarks></remarks>
        Public Property IsPortraito() As Boolean
            Get
                Return _IsPortraito
            End Get
            Set(ByVal value As Boolean)
                _IsPortraito = value
            End Set
        End Property

        ''' <summary>
        ''' Writes header, footer and subject name, renders the diagram into a grid, and converts
        ''' every visible grid cell into cards with border styles and their grid size lists. Returns
        ''' False only when the grid export throws; otherwise it returns True.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As VirtualExcel.ExcelSheet) As Boolean
            Me.HeaderFooterWrite(exSheet)

            'セル指定
            exSheet.SetValue(CellKeys.物件名, _document.Properties.SubjectName)

            ''マップの始点/終端を求める
            _mapStartCol = exSheet.GetCol(CellKeys.分類図始点)
            ' Bounds are kept in fields because UpdateWorkSheet builds its ranges from them after
            ' this method returns.
            _mapStartRow = exSheet.GetRow(CellKeys.分類図始点)
            _mapEndCol = exSheet.GetCol(CellKeys.ページ終端)
            _mapEndRow = exSheet.GetRow(CellKeys.ページ終端)

            _hasExpJoint = _document.DiagramRoot.ExpJoints.Count > 0

            ' With joints, the map ends one template row earlier; UpdateWorkSheet adds that row
            ' back through endR += 1.
            If _hasExpJoint Then _mapEndRow -= 1

            'タイプマップ移送
            Dim g As C1.Win.C1FlexGrid.C1FlexGrid = Nothing
            Try
                ' On any exception the method returns False before _cards and the size lists are
                ' replaced, so they keep their previous contents.
                g = TypeMapForExport(exSheet, CellKeys.分類図始点, CellKeys.ページ終端)
            Catch ex As Exception
                Return False
            End Try

            '二次元カードコレクションの生成
            _cards = New List(Of card)
            _gridWidthList = New List(Of Integer)
            _gridHeightList = New List(Of Integer)
            Dim c As card = Nothing

            ' mode is fixed to Content, so the test at the text read is always true and every
            ' visible cell's display text is read.
            Dim mode As C1.Win.C1FlexGrid.DrawCellFlags = C1.Win.C1FlexGrid.DrawCellFlags.Content

            ' Grid row 0 is skipped. With joints the loop runs through Rows.Count - 2; without
            ' them, through Rows.Count - 3. For a 10-row grid that is rows 1..8 or rows 1..7.
            For row As Integer = 1 To If(_hasExpJoint, g.Rows.Count - 2, g.Rows.Count - 3)
                If g.Rows(row).Visible AndAlso g.Rows(row).HeightDisplay > 0 Then
                    ' Row Rows.Count - 2 yields cards but adds no height entry.
                    If row < g.Rows.Count - 2 Then _gridHeightList.Add(g.Rows(row).Height)
                    ' Grid column 0 and the last column are skipped.
                    For col As Integer = 1 To g.Cols.Count - 2
                        ' Resetting to the default clears the previous cell's values. The sides
                        ' are then set to none, which UpdateWorkSheet never draws.
                        c = Nothing
                        c.lineTop = lineStyle.none
                        c.lineBottom = lineStyle.none
                        c.lineLeft = lineStyle.none
                        c.lineRight = lineStyle.none

                        If g.Cols(col).Visible AndAlso g.Cols(col).WidthDisplay > 0 Then
                            ' Widths are recorded only while processing row 1, so each visible
                            ' column is counted once.
                            If row = 1 Then _gridWidthList.Add(g.Cols(col).Width)
                            Dim t As String = ""
                            If (mode And C1.Win.C1FlexGrid.DrawCellFlags.Content) <> 0 Then
                                t = g.GetDataDisplay(row, col)
                            End If

                            ' The key uses the merged range's top-left cell, so every cell of a
                            ' merge shares one key and only the first creates a card. For example,
                            ' cells (3,2)-(3,4) merged all map to "3,2".
                            Dim mr As C1.Win.C1FlexGrid.CellRange = g.GetMergedRange(row, col)
                            Dim Pos As String = mr.TopRow.ToString & "," & mr.LeftCol.ToString
                            ' On the joint row, a horizontally merged cell keys by its own row and
                            ' column instead, so each column gets its own card. The span is then
                            ' checked against the joints.
                            If row = g.Rows.Count - 2 AndAlso mr.LeftCol <> mr.RightCol Then
                                Pos = row.ToString & "," & col.ToString
                                Dim mr2 As C1.Win.C1FlexGrid.CellRange = Nothing
                                ' Maps each merged range in the row above, numbered 0, 1, 2...
                                ' left to right across this span, to its left column. For example,
                                ' ranges 2-3 and 4-5 above a span 2-5 give {0:2, 1:4}.
                                Dim dic_mergedRoom As New Dictionary(Of Integer, Integer) '各部屋の左端列インデックス
                                Dim ix As Integer = 0
                                Dim cl As Integer = mr.LeftCol
                                ' The loop jumps cl to the column after each range and stops once
                                ' cl passes the span's right end; i only bounds the number of
                                ' steps.
                                For i As Integer = mr.LeftCol To mr.RightCol
                                    mr2 = g.GetMergedRange(row - 1, cl)
                                    dic_mergedRoom.Add(ix, mr2.LeftCol)
                                    ix += 1
                                    cl = mr2.RightCol + 1
                                    If cl > mr.RightCol Then Exit For
                                Next
                                ' A joint whose ItemIndex equals a range's ordinal, where that
                                ' range starts at this column, turns the text into "expj". Exit
                                ' For leaves only the inner loop.
                                For Each ej As DiagramExpJoint In _document.DiagramRoot.ExpJoints
                                    For Each kvp As KeyValuePair(Of Integer, Integer) In dic_mergedRoom
                                        If ej.ItemIndex = kvp.Key AndAlso kvp.Value = col Then
                                            t = "expj"
                                            Exit For
                                        End If
                                    Next

                                Next
                            End If
                            ' Linear search by key; a cell whose key already has a card is skipped
                            ' entirely.
                            Dim chk As Boolean = False
                            If _cards.Count > 0 Then
                                For Each card As card In _cards
                                    If card.CellPos = Pos Then chk = True : Exit For
                                Next
                            End If
                            If Not chk Then
                                ' Two empty parts serve as the default; the merged-room branch
                                ' tests splits(0) to decide between split and raw text.
                                Dim splits(1) As String
                                splits(0) = ""
                                splits(1) = ""
                                If t.Length > 0 Then
                                    ' CR characters are dropped and the text is split on LF into
                                    ' room number and type. For example, "101" & vbLf & "A" gives
                                    ' RoomNumber "101" and Type "A". Text without a line break is
                                    ' treated as a room number only.
                                    t = Replace(t, vbCr, "")
                                    If t.IndexOf(Microsoft.VisualBasic.Chr(10)) > 0 Then
                                        splits = Split(t, vbLf, -1, CompareMethod.Text)
                                        c.RoomNumber = splits(0)
                                        c.Type = splits(1)
                                    Else
                                        c.RoomNumber = t
                                        c.Type = ""
                                    End If
                                Else
                                    c.RoomNumber = ""
                                    c.Type = ""
                                End If

                                c.CellPos = Pos

                                ' A range spanning more than one column is treated as one room
                                ' drawn across several cards.
                                Dim isMergedRoom As Boolean = Not (mr.LeftCol = mr.RightCol)
                                ' Cells backed by a DiagramDrawingItem get wall-aware borders; all
                                ' other cells take the plain branch at the end.
                                If TypeOf mr.UserData Is DiagramDrawingItem Then
                                    Dim dWall As DiagramDrawingItem = DirectCast(mr.UserData, DiagramDrawingItem)
                                    If isMergedRoom Then

                                        ' One card is made per column of the merged room, each
                                        ' keyed by its own column and flagged connectWall. Only
                                        ' the outermost left and right columns can get side lines.
                                        For col2 As Integer = mr.LeftCol To mr.RightCol
                                            Dim c2 As card = Nothing
                                            Dim pos2 As String = mr.TopRow.ToString & "," & col2.ToString
                                            c2.CellPos = pos2
                                            c2.connectWall = True
                                            ' When the text was split, every column card repeats
                                            ' the split parts; otherwise each repeats the raw text
                                            ' with an empty type.
                                            If splits(0).Length > 0 Then
                                                c2.RoomNumber = splits(0)
                                                c2.Type = splits(1)
                                            Else
                                                c2.RoomNumber = t
                                                c2.Type = ""

                                            End If
                                            ' chk2 is true when the item links to a row above or
                                            ' below. Together with non-empty text, it decides
                                            ' whether outer edges get 実線 rather than 無し.
                                            Dim chk2 As Boolean = (Not dWall.UpRowLinkItem Is Nothing) Or (Not dWall.DownRowLinkItem Is Nothing)
                                            If col2 = mr.LeftCol Then '左端
                                                If chk2 OrElse t.Length > 0 Then
                                                    c2.lineLeft = lineStyle.実線
                                                Else
                                                    c2.lineLeft = lineStyle.無し
                                                End If
                                            Else
                                                c2.lineLeft = lineStyle.無し
                                            End If
                                            If col2 = mr.RightCol Then
                                                If chk2 OrElse t.Length > 0 Then
                                                    c2.lineRight = lineStyle.実線
                                                Else
                                                    c2.lineRight = lineStyle.無し
                                                End If
                                            Else
                                                c2.lineRight = lineStyle.無し
                                            End If
                                            ' With no upward link, the top edge depends on chk2 or
                                            ' text. With a link, the item in the row above at this
                                            ' column is compared: the same linked item gives no
                                            ' line (the room continues), a different item gives
                                            ' 実線. If that cell holds no drawing item, lineTop
                                            ' stays none.
                                            If dWall.UpRowLinkItem Is Nothing Then
                                                If chk2 OrElse t.Length > 0 Then
                                                    c2.lineTop = lineStyle.実線
                                                Else
                                                    c2.lineTop = lineStyle.無し
                                                End If
                                            Else
                                                Dim cr As C1.Win.C1FlexGrid.CellRange = g.GetCellRange(row - 1, col2)
                                                Dim drw As DiagramDrawingItem = Nothing
                                                If TypeOf cr.UserData Is DiagramDrawingItem Then
                                                    drw = DirectCast(cr.UserData, DiagramDrawingItem)

                                                    If drw.Equals(dWall.UpRowLinkItem) Then
                                                        c2.lineTop = lineStyle.無し
                                                    Else
                                                        c2.lineTop = lineStyle.実線
                                                    End If
                                                End If
                                            End If

                                            ' Same rule for the bottom edge, except that an
                                            ' unlinked, empty, unconnected item gets a 細線 bottom
                                            ' instead of 無し.
                                            If dWall.DownRowLinkItem Is Nothing Then
                                                If chk2 OrElse t.Length > 0 Then
                                                    c2.lineBottom = lineStyle.実線
                                                Else
                                                    c2.lineBottom = lineStyle.細線
                                                End If
                                            Else
                                                Dim cr As C1.Win.C1FlexGrid.CellRange = g.GetCellRange(row + 1, col2)
                                                Dim drw As DiagramDrawingItem = Nothing
                                                If TypeOf cr.UserData Is DiagramDrawingItem Then
                                                    drw = DirectCast(cr.UserData, DiagramDrawingItem)

                                                    If drw.Equals(dWall.DownRowLinkItem) Then
                                                        c2.lineBottom = lineStyle.無し
                                                    Else
                                                        c2.lineBottom = lineStyle.実線
                                                    End If
                                                End If
                                            End If
                                            ' Only the per-column cards are stored in this branch;
                                            ' c itself is not added.
                                            _cards.Add(c2)

                                        Next
                                    Else
                                        ' Single-column wall. For example, an empty item linked
                                        ' only downward gets top 実線 (chk2 is true), bottom 無し, and
                                        ' left and right 実線. An empty unlinked item gets top 無し,
                                        ' bottom 細線 and no side lines.
                                        c.connectWall = False
                                        Dim chk2 As Boolean = (Not dWall.UpRowLinkItem Is Nothing) Or (Not dWall.DownRowLinkItem Is Nothing)
                                        If dWall.UpRowLinkItem Is Nothing Then
                                            If t.Length = 0 Then
                                                If chk2 Then
                                                    c.lineTop = lineStyle.実線
                                                Else
                                                    c.lineTop = lineStyle.無し
                                                End If
                                            Else
                                                c.lineTop = lineStyle.実線
                                            End If
                                        Else
                                            c.lineTop = lineStyle.無し
                                            chk2 = True
                                        End If
                                        If dWall.DownRowLinkItem Is Nothing Then
                                            If t.Length = 0 Then
                                                If chk2 Then
                                                    c.lineBottom = lineStyle.実線
                                                Else
                                                    c.lineBottom = lineStyle.細線
                                                End If
                                            Else
                                                c.lineBottom = lineStyle.実線
                                            End If
                                        Else
                                            c.lineBottom = lineStyle.無し
                                            chk2 = True
                                        End If
                                        If t.Length > 0 OrElse chk2 Then
                                            c.lineLeft = lineStyle.実線
                                            c.lineRight = lineStyle.実線
                                        Else
                                            c.lineLeft = lineStyle.無し
                                            c.lineRight = lineStyle.無し
                                        End If
                                        _cards.Add(c)
                                    End If
                                Else
                                    ' No drawing item: in columns after the first, a joint-row
                                    ' cell with text gets a 二重線 left edge, and other rows' empty
                                    ' cells get a 細線 bottom. Column 1 keeps the none borders.
                                    c.connectWall = False
                                    If col > 1 Then
                                        If row = g.Rows.Count - 2 Then
                                            If t.Length > 0 Then
                                                c.lineLeft = lineStyle.二重線
                                            End If
                                        Else
                                            If t.Length = 0 Then
                                                c.lineBottom = lineStyle.細線
                                            End If
                                        End If
                                    End If
                                    _cards.Add(c)
                                End If
                            End If
                        End If
                    Next
                End If
            Next


            ' The grid is only needed to read cells; after this, only _cards and the size lists
            ' carry data forward.
            If g IsNot Nothing Then g.Dispose()

            Return True

        End Function

        ''' <summary>
        ''' タイプマップデータをExcelシート貼付けように作成
        ''' </summary>
        ''' <param name="exSheet"></param>
        ''' <param name="startCellKey"></param>
        ''' <param name="endCellKey"></param>
        ''' <remarks></remarks>
        Private Function TypeMapForExport(ByVal exSheet As ExcelSheet, ByVal startCellKey As Integer, ByVal endCellKey As Integer) As C1.Win.C1FlexGrid.C1FlexGrid

            'エクセル上の表示幅を計算
            Dim boyobj As Integer = 0
            ' Sums template column widths up to the start and end key columns and scales each sum
            ' by -1/41 into Integer. For example, a sum of 820 becomes -20. Row heights are summed
            ' unscaled through column index 4.
            Dim excelwidth As Integer = 0
            Dim boytateobj As Double = 0.0F
            Dim excelheight As Double = 0.0F
            ' Pos is indexed from zero (col - 1), so each loop covers the first GetCol columns or
            ' GetRow rows, including the key cell itself.
            For col As Integer = 1 To exSheet.GetCol(startCellKey)
                boyobj += exSheet.XlBook.Pos(col - 1, 2).ColWidth2
            Next
            boyobj = boyobj * (-1) / 41
            For col As Integer = 1 To exSheet.GetCol(endCellKey)
                excelwidth += exSheet.XlBook.Pos(col - 1, 2).ColWidth2
            Next
            excelwidth = excelwidth * (-1) / 41
            For row As Integer = 1 To exSheet.GetRow(startCellKey)
                boytateobj = boytateobj + exSheet.XlBook.Pos(4, row - 1).RowHeight2
            Next
            For row As Integer = 1 To exSheet.GetRow(endCellKey)
                excelheight = excelheight + exSheet.XlBook.Pos(4, row - 1).RowHeight2
            Next

            '2点間制限
            Dim width As Integer = excelwidth - boyobj
            ' The map area's size is the end-key total minus the start-key total. baseSize is
            ' assigned before the control and editor are created.
            Dim height As Double = excelheight - boytateobj
            GraphicsInfo.baseSize = height
            ' A temporary control, sized to the print-pixel equivalent of the area, hosts the
            ' editor. The editor uses the active document's drawing page when one exists and this
            ' document's page otherwise.
            Dim tempc As New System.Windows.Forms.Control
            tempc.Size = DiagramDrawingEditer.GetPrintPixcelSize(width, height)
            'エディター生成
            Dim tempEditor As New DiagramDrawingEditer(If(_document.Root.ActiveDocument IsNot Nothing, _document.Root.ActiveDocument.DiagramRoot.DrawingPage, _document.DiagramRoot.DrawingPage), tempc, True, DiagramDrawingEditer.ZoomModes.全体表示)
            'ドキュメントの描画
            If _document.Root.ActiveDocument IsNot Nothing Then

                'ページに対するリセット
                If _document.Root.ActiveWorkPage IsNot Nothing Then
                    'กำหนดค่าการวาดเริ่มต้น
                    tempEditor.DrawingStyles.Clear()
                End If
                ' Selection is cleared before Draw, and drawing happens only when there is an
                ' active document.
                tempEditor.SelectedItems.Clear()
                ''作成したエディタ内で図面を描画
                tempEditor.Draw()
            End If

            ' Set after drawing, just before the grid is handed back.
            tempEditor.ActiveDrawTextIndex = 1

            ' The caller reads this grid and disposes it once the cards are built.
            Return tempEditor.Grid
        End Function

        ''' <summary>
        ''' One record per output cell. CellPos is the "gridRow,gridCol" string that UpdateWorkSheet
        ''' both matches against and parses back into worksheet positions.
        ''' </summary>
        Public Structure card
            Friend CellPos As String
            Friend RoomNumber As String
            Friend Type As String
            Friend connectWall As Boolean
            Friend lineTop As lineStyle
            Friend lineBottom As lineStyle
            Friend lineRight As lineStyle
            Friend lineLeft As lineStyle
        End Structure
        ''' <summary>
        ''' none is the initial state. UpdateWorkSheet draws 実線 on any side, 細線 only as a hairline
        ''' bottom, and 二重線 only as a double left edge on a block's first row; 無し and none draw
        ''' nothing.
        ''' </summary>
        Friend Enum lineStyle
            none = -1
            無し = 0
            実線 = 1
            細線 = 2
            二重線 = 3
        End Enum

        ''' <summary>
        ''' Filled by UpdateVirtualExcelSheet and read, but not changed, by UpdateWorkSheet.
        ''' </summary>
        Dim _cards As List(Of card)

        ''' <summary>
        ''' Resizes the map area's columns and rows to the grid's proportions, centres the map, and
        ''' writes room numbers and types into four-row blocks. It then draws card borders and
        ''' merges connected cells. It needs the fields set by a successful UpdateVirtualExcelSheet,
        ''' with at least one grid column and one grid row, because index 0 of the rate and height
        ''' lists is read.
        ''' </summary>
        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)

            Const COL_W_PARAM As Single = 8.59F
            Const ROW_H_PARAM As Single = 1.3333F

            Dim t As Single = 0.0F
            Dim endC As Integer
            Dim endR As Integer

            ' The full template map area; it is replaced later by the resized, offset area.
            Dim rng_sub As Range = workSheet.Range(_mapStartRow, _mapStartCol, _mapEndRow, _mapEndCol)

            Dim rng_col As Range = Nothing
            Dim rng_row As Range = Nothing

            Dim gridWidthSum As Integer = 0

            ' Totals used to turn each grid width and height into a share of the whole.
            For gridCount As Integer = 0 To _gridWidthList.Count - 1
                gridWidthSum += _gridWidthList(gridCount)
            Next
            Dim gridHeightSum As Integer = 0
            For gridCount As Integer = 0 To _gridHeightList.Count - 1
                gridHeightSum += _gridHeightList(gridCount)
            Next
            ' ColumnWidthSum is the area's total Excel column width; RowHeight is its total
            ' height.
            Dim ColumnWidthSum As Single = 0
            For i As Integer = 1 To rng_sub.Columns.Count
                ColumnWidthSum += rng_sub.Columns(i).ColumnWidth
            Next
            Dim RowHeight As Single = rng_sub.Height
            ' Shares of the total; for example, widths 40, 60 and 100 give 0.2, 0.3 and 0.5.
            Dim gridWidths_rate As New List(Of Single)
            For gridCount As Integer = 0 To _gridWidthList.Count - 1
                gridWidths_rate.Add(_gridWidthList(gridCount) / gridWidthSum)
            Next
            Dim gridHeights_rate As New List(Of Single)
            For gridCount As Integer = 0 To _gridHeightList.Count - 1
                gridHeights_rate.Add(_gridHeightList(gridCount) / gridHeightSum)
            Next
            Dim gridWidths As New List(Of Single)
            Dim gridHeights As New List(Of Single)
            ' The first column's share of the area width, times COL_W_PARAM, sets rowSize. colSize
            ' is then a projected total height of rowSize * 0.6 per grid row. For example,
            ' ColumnWidthSum 100, share 0.1 and 5 rows give 85.9 and 257.7.
            Dim rowSize As Single = ColumnWidthSum * gridWidths_rate(0) * COL_W_PARAM
            Dim colSize As Single = rowSize * 0.8F * 0.75F * _gridHeightList.Count
            ' The projection is too tall, so the height is clipped to RowHeight - 13.5 and split
            ' into four equal rows per grid row. With RowHeight 200 that gives 186.5 / 5 / 4 =
            ' 9.325 each. rowSize is then recomputed backwards (62.17), and twipsRate (about
            ' 0.724) shrinks every width in the same ratio.
            If colSize >= RowHeight Then
                Dim d As Single = colSize - RowHeight
                colSize = colSize - d - 13.5F
                For index As Integer = 0 To _gridHeightList.Count - 1
                    For x As Integer = 0 To 3
                        gridHeights.Add(colSize / _gridHeightList.Count / 4)
                    Next
                Next
                colSize = colSize / _gridHeightList.Count / 0.75F
                rowSize = colSize / 0.8F
                Dim twipsRate As Single = rowSize / (ColumnWidthSum * gridWidths_rate(0) * COL_W_PARAM)
                For index As Integer = 0 To gridWidths_rate.Count - 1
                    Dim cw As Single = ColumnWidthSum * gridWidths_rate(index) * twipsRate
                    gridWidths.Add(cw)
                Next

            Else

                ' The height fits, so widths fill the area exactly by share, and heights use the
                ' projected total; 257.7 over 20 rows gives 12.885 each.
                For index As Integer = 0 To gridWidths_rate.Count - 1
                    Dim cw As Single = ColumnWidthSum * gridWidths_rate(index)
                    gridWidths.Add(cw)
                Next
                For index As Integer = 0 To _gridHeightList.Count - 1
                    For x As Integer = 0 To 3
                        gridHeights.Add(colSize / _gridHeightList.Count / 4)
                    Next
                Next
            End If
            Dim col_diff As Single = 0
            Dim col_count As Integer = 0
            Dim gridWidthsSum As Single = 0

            ' If the widths reach or exceed the area they are cut by 5%. If the spare width is at
            ' least 16.76 (twice 8.38), col_count becomes floor(half the spare / 8.38); for
            ' example, a spare of 40 gives 2 offset columns for centring.
            For gw As Integer = 0 To gridWidths.Count - 1
                gridWidthsSum += gridWidths(gw)
            Next
            If gridWidthsSum >= ColumnWidthSum Then
                For gw As Integer = 0 To gridWidths.Count - 1
                    gridWidths(gw) = gridWidths(gw) * 0.95F
                Next
            ElseIf ColumnWidthSum - gridWidthsSum >= 16.76F Then
                col_diff = (ColumnWidthSum - gridWidthsSum) / 2
                col_count = Math.Floor(col_diff / 8.38F)
            End If

            ' Widths are applied starting col_count columns into the area; each Range is disposed
            ' right after use.
            For gw As Integer = 1 To gridWidths.Count
                rng_col = rng_sub.Columns(gw + col_count)
                rng_col.ColumnWidth = gridWidths(gw - 1)
                rng_col.Dispose()
            Next

            Dim row_diff As Single = 0
            Dim row_count As Integer = 0
            ' Same centring for rows. All heights are equal, so gridHeights(0) * Count is the
            ' total. A spare of at least 27 gives floor(half / 13.5); for example, 300 - 257.7
            ' gives 1 offset row.
            If RowHeight - gridHeights(0) * gridHeights.Count >= 27 Then
                row_diff = (RowHeight - gridHeights(0) * gridHeights.Count) / 2
                row_count = Math.Floor(row_diff / 13.5F)
            End If

            For gh As Integer = 1 To gridHeights.Count
                rng_row = rng_sub.Rows(gh + row_count)
                rng_row.RowHeight = gridHeights(gh - 1)
                rng_row.Dispose()
            Next
            rng_sub.Dispose()


            ' The last used row and column after offsetting. With joints the range grows by one
            ' row, and the column count comes from the grid width list.
            endR = _mapStartRow + row_count + gridHeights.Count - 1
            If _hasExpJoint Then _
            endR += 1
            endC = _mapStartCol + col_count + _gridWidthList.Count - 1

            ' From here on rng_sub is only the resized, offset map.
            rng_sub = workSheet.Range(_mapStartRow + row_count, _mapStartCol + col_count, endR, endC)
            Dim rng_row_sub As Range = Nothing
            Dim fnt As Font = Nothing
            Dim itr As Interior = Nothing

            ' Each row is filled white, and its font is set to 85% of its height; a 12-point row
            ' gets a 10.2 font.
            For i As Integer = 1 To rng_sub.Rows.Count
                rng_row_sub = rng_sub.Rows(i)
                itr = rng_row_sub.Interior
                itr.Color = System.Drawing.Color.White.ToArgb
                fnt = rng_row_sub.Font
                fnt.Size = rng_row_sub.RowHeight * 0.85
                fnt.Dispose()
                rng_row_sub.Dispose()
                itr.Dispose()
            Next

            Dim rng_rowH As Range = Nothing
            ' Rows 1 and 2 are merged across to col_count columns past the map's last column; row
            ' 1 is centred and row 2 right-aligned.
            rng_rowH = workSheet.Range(1, 1, 1, endC + col_count)
            rng_rowH.Merge()
            rng_rowH.HorizontalAlignment = XlHorizontalAlignment.xlHAlignCenter
            rng_rowH.Dispose()
            rng_rowH = workSheet.Range(2, 1, 2, endC + col_count)
            rng_rowH.Merge()
            rng_rowH.HorizontalAlignment = XlHorizontalAlignment.xlHAlignRight
            rng_rowH.Dispose()


            '文字内容を書き換えるだからね  !
            rng_sub.HorizontalAlignment = XlHorizontalAlignment.xlHAlignCenter
            ' Text is centred and shrunk to fit on one line. Column 1 is then overridden to bottom
            ' alignment to match where its room numbers are written.
            rng_sub.VerticalAlignment = XlVerticalAlignment.xlVAlignCenter
            rng_sub.ShrinkToFit = True
            rng_sub.WrapText = False

            '左端列（番号表示列）は縦寄せ
            Dim rng_column As Range = rng_sub.Columns(1)
            rng_column.VerticalAlignment = XlVerticalAlignment.xlVAlignBottom
            rng_column.Dispose()

            ' The range value comes back as a 1-based two-dimensional array. Each step of 4
            ' worksheet rows is one grid row, counted by cpos, so worksheet rows 1, 5 and 9 match
            ' grid rows 1, 2 and 3.
            Dim val(,) As Object = rng_sub.Value
            Dim cpos As Integer = 1
            For ro As Integer = 1 To val.GetLength(0) Step 4
                For co As Integer = 1 To val.GetLength(1)


                    '番号書き換え
                    Dim key As String = cpos.ToString & "," & co.ToString
                    'key=1,1   val(1,1) >> 1,1,の値
                    For Each c As card In _cards
                        ' The first card with text and a matching key is used. In column 1 the
                        ' room number goes to the block's fourth row; elsewhere it goes to the
                        ' first row. The type goes to the row after the first, unless the block
                        ' starts at the array's last row.
                        If c.RoomNumber.Length > 0 AndAlso c.CellPos = key Then
                            If co = 1 AndAlso ro <= val.GetLength(0) - 3 Then
                                val.SetValue(c.RoomNumber, ro + 3, co)
                            Else
                                val.SetValue(c.RoomNumber, ro, co)
                            End If
                            If ro >= val.GetLength(0) Then Exit For
                            val.SetValue(c.Type, ro + 1, co)
                            Exit For
                        End If
                    Next
                Next

                cpos += 1
            Next


            ' All text is written back in one assignment rather than cell by cell.
            rng_sub.Value = val

            '壁線がらみの再描画
            For Each c As card In _cards
                Dim pos As String() = Split(c.CellPos, ",", -1, CompareMethod.Text)
                If pos.Length = 2 Then
                    ' Grid row r maps to worksheet rows 4r-3 to 4r of the map; for example, key
                    ' "3,2" covers rows 9-12 of column 2.
                    Dim row As Integer = ConvertValue.ToInt(pos(0)) * 4 - 3
                    Dim col As Integer = ConvertValue.ToInt(pos(1))
                    Dim rng_c As Range = Nothing
                    For x As Integer = 0 To 3
                        rng_c = rng_sub.Cells(row + x, col)


                        Dim brds As Borders = rng_c.Borders
                        With brds
                            ' Left and right lines apply to all four rows, top only to the first
                            ' and bottom only to the fourth. A 二重線 edge also aligns the first cell
                            ' to the top-left.
                            If c.lineLeft = lineStyle.実線 Then
                                .Item(XlBordersIndex.xlEdgeLeft).LineStyle = XlLineStyle.xlContinuous
                                .Item(XlBordersIndex.xlEdgeLeft).Weight = XlBorderWeight.xlThin
                            End If
                            If x = 0 AndAlso c.lineLeft = lineStyle.二重線 Then
                                .Item(XlBordersIndex.xlEdgeLeft).LineStyle = XlLineStyle.xlDouble
                                rng_c.VerticalAlignment = XlVerticalAlignment.xlVAlignTop
                                rng_c.HorizontalAlignment = XlHorizontalAlignment.xlHAlignLeft
                            End If
                            If c.lineRight = lineStyle.実線 Then
                                .Item(XlBordersIndex.xlEdgeRight).LineStyle = XlLineStyle.xlContinuous
                                .Item(XlBordersIndex.xlEdgeRight).Weight = XlBorderWeight.xlThin
                            End If
                            If x = 0 AndAlso c.lineTop = lineStyle.実線 Then
                                .Item(XlBordersIndex.xlEdgeTop).LineStyle = XlLineStyle.xlContinuous
                                .Item(XlBordersIndex.xlEdgeTop).Weight = XlBorderWeight.xlThin
                            End If
                            If x = 3 AndAlso c.lineBottom = lineStyle.実線 Then
                                .Item(XlBordersIndex.xlEdgeBottom).LineStyle = XlLineStyle.xlContinuous
                                .Item(XlBordersIndex.xlEdgeBottom).Weight = XlBorderWeight.xlThin
                            End If
                            If x = 3 AndAlso c.lineBottom = lineStyle.細線 Then
                                .Item(XlBordersIndex.xlEdgeBottom).LineStyle = XlLineStyle.xlContinuous
                                .Item(XlBordersIndex.xlEdgeBottom).Weight = XlBorderWeight.xlHairline
                            End If
                            .Dispose()
                        End With
                        rng_c.Dispose()
                    Next

                End If
            Next

            ' On each block's first row, a cell with no right border is extended while the next
            ' cell has the same text and no left border. The run stops at, and includes, a cell
            ' that has a right border. For example, three "101" cells with a border only after the
            ' third record "1,c,c+2,101".
            Dim rng_conn As Range = Nothing
            Dim rng_tmp As Range = Nothing
            Dim rng_rowObj As Range = Nothing
            Dim merges As New List(Of String)
            For r As Integer = 1 To rng_sub.Rows.Count Step 4
                rng_rowObj = rng_sub.Rows(r)
                For c As Integer = 1 To rng_rowObj.Columns.Count
                    rng_tmp = rng_rowObj.Columns(c)
                    Dim v As String = If(rng_tmp.Value Is Nothing, "", rng_tmp.Value.ToString)
                    Dim brds As Borders = rng_tmp.Borders
                    If brds(XlBordersIndex.xlEdgeRight).LineStyle = XlLineStyle.xlLineStyleNone Then
                        Dim nx As Integer = c + 1
                        Dim check As Boolean = True
                        Dim mergeEnd As Integer = 0

                        While check
                            If nx > rng_rowObj.Columns.Count Then Exit While
                            rng_conn = rng_rowObj.Columns(nx)
                            Dim vc As String = If(rng_conn.Value Is Nothing, "", rng_conn.Value.ToString)
                            Dim brdsc As Borders = rng_conn.Borders
                            If v = vc AndAlso brdsc(XlBordersIndex.xlEdgeLeft).LineStyle = XlLineStyle.xlLineStyleNone Then
                                mergeEnd = nx
                                If brdsc(XlBordersIndex.xlEdgeRight).LineStyle = XlLineStyle.xlLineStyleNone Then
                                    nx += 1
                                Else
                                    check = False
                                End If
                            Else
                                check = False
                            End If
                            brdsc.Dispose()
                            rng_conn.Dispose()
                        End While
                        If mergeEnd > c Then
                            Dim s As String = r.ToString & "," & c.ToString & "," & mergeEnd.ToString
                            s &= "," & v
                            merges.Add(s)

                            ' Setting c to the run's end makes the next iteration continue after
                            ' the merged run.
                            c = mergeEnd
                            ' A run reaching the last column ends the row's scan after releasing
                            ' this cell's objects.
                            If c >= rng_rowObj.Columns.Count Then
                                brds.Dispose()
                                rng_tmp.Dispose()
                                Exit For
                            End If
                        End If
                    End If
                    brds.Dispose()
                    rng_tmp.Dispose()
                Next
                rng_rowObj.Dispose()
            Next
            ' Each record's first three numbers give the block row within the map and the first
            ' and last columns. The offsets -1 turn these 1-based positions into sheet
            ' coordinates.
            If merges.Count > 0 Then
                Dim ix As Integer = 0
                Dim ixr As Integer = 1
                Dim ixc As Integer = 2
                For Each m As String In merges
                    Dim pos As Integer() = ConvertValue.ToIntArray(m, ",")
                    Dim c As Integer = _mapStartCol + col_count - 1
                    Dim r As Integer = _mapStartRow + row_count - 1 + pos(ix)
                    Dim tb As New List(Of Integer)
                    Dim lr As New List(Of Integer)
                    Dim rng_cell As Range = Nothing
                    ' Before merging, the columns whose four-row block has no top edge, or no
                    ' bottom edge, are noted so those edges can be cleared again afterwards.
                    For c1 As Integer = pos(ixr) To pos(ixc)
                        rng_cell = workSheet.Range(r, c + c1, r + 3, c + c1)
                        Dim brdsV As Borders = rng_cell.Borders
                        Dim brdT As Border = brdsV(XlBordersIndex.xlEdgeTop)
                        If brdT.LineStyle = XlLineStyle.xlLineStyleNone Then tb.Add(c + c1)
                        Dim brdB As Border = brdsV(XlBordersIndex.xlEdgeBottom)
                        If brdB.LineStyle = XlLineStyle.xlLineStyleNone Then lr.Add(c + c1)
                        brdB.Dispose()
                        brdT.Dispose()
                        brdsV.Dispose()
                        rng_cell.Dispose()
                    Next
                    ' Each of the four rows is merged across the run; the first row gets a thin
                    ' top edge and the fourth a thin bottom edge.
                    For i As Integer = 0 To 3
                        rng_cell = workSheet.Range(r + i, c + pos(ixr), r + i, c + pos(ixc))
                        rng_cell.Merge()
                        Dim brds As Borders = rng_cell.Borders
                        Dim brd As Border = Nothing
                        Select Case i
                            Case 0
                                brd = brds(XlBordersIndex.xlEdgeTop)
                            Case 3
                                brd = brds(XlBordersIndex.xlEdgeBottom)
                        End Select
                        If brd IsNot Nothing Then
                            brd.LineStyle = XlLineStyle.xlContinuous
                            brd.Weight = XlBorderWeight.xlThin
                            brd.Dispose()
                        End If
                        brds.Dispose()
                        rng_cell.Dispose()
                    Next
                    ' The top edge is cleared at the columns noted before merging.
                    If tb.Count > 0 Then
                        Dim rng_btn As Range = Nothing
                        Dim brds As Borders = Nothing
                        Dim brd As Border = Nothing


                        For Each colPos As Integer In tb
                            rng_btn = workSheet.Cells(r, colPos)
                            brds = rng_btn.Borders
                            brd = brds(XlBordersIndex.xlEdgeTop)
                            brd.LineStyle = XlLineStyle.xlLineStyleNone
                            brd.Dispose()
                            brds.Dispose()
                            rng_btn.Dispose()
                        Next
                    End If
                    ' The bottom edge is cleared the same way on the block's fourth row.
                    If lr.Count > 0 Then
                        Dim rng_btn As Range = Nothing
                        Dim brds As Borders = Nothing
                        Dim brd As Border = Nothing
                        For Each colPos As Integer In lr
                            rng_btn = workSheet.Cells(r + 3, colPos)
                            brds = rng_btn.Borders
                            brd = brds(XlBordersIndex.xlEdgeBottom)
                            brd.LineStyle = XlLineStyle.xlLineStyleNone
                            brd.Dispose()
                            brds.Dispose()
                            rng_btn.Dispose()
                        Next
                    End If
                Next
            End If
            ' Releases the offset map range used by every step above.
            rng_sub.Dispose()
        End Sub

    End Class
End Namespace
