' Fills the sheet of evaluation-item settings for an application or application-update document in
' a virtual Excel workbook. Building-wide items are marked ■/□ in their fixed cells, and each
' dwelling unit gets its own row of per-unit item marks, type name, unit number, floor range and,
' when enabled, a 要/否 column. The constructors fill the two key lists that UpdateVirtualExcelSheet
' walks, so makeList must run before the sheet is written. Unit rows are inserted one at a time,
' with manual page breaks and note rows repeated per page, and a liquefaction-information block
' follows the last unit; merges for that block are queued in _laterMargeCells.
Option Explicit On
Option Strict Off
Imports Microsoft.VisualBasic
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects
Imports ZALLALOR
Imports Belsara.ExcelLateBinding
Imports Belsara.VirtualExcel
Imports ExcelCreator
Imports System.Collections.Generic


Namespace Belsara.PrintDocumentObjects
''' <summary>
''' ２面　９．評価項目の設定
''' </summary>
''' <remarks></remarks>
<Serializable()> _
Public Class PrintSheetOfApplication2EvaluationItem
    Inherits PrintSheetBase


    ''' <summary>
    ''' Excelシート上のセルキー
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum CellKey
        構造1_2 = 11
        構造1_4 = 13
        構造1_5 = 14
        火災2_1 = 20
        火災2_2 = 21
        火災2_3 = 22
        火災2_4 = 23
        火災2_5 = 24
        火災2_6 = 25
        火災2_7 = 26
        維持4_4 = 43
        温熱5_1 = 50
        温熱5_2 = 51
        空気6_1 = 60
        空気6_2 = 61
        光視7_1 = 70
        光視7_2 = 71
        音8_1 = 80
        音8_2 = 81
        音8_3 = 82
        音8_4 = 83
        高齢9_1 = 90
        高齢9_2 = 91
        防犯10_1 = 100

        長期要否 = 110
        通しNo = 200
        タイプ名 = 201
        住戸番号 = 202
        階 = 203

        下注釈始 = 900
        下注釈終 = 901
        改ページ = 902
        ''' <summary>
        ''' Marks the last unit row a page can hold; together with 火災2_1 it gives the number of unit
        ''' rows per page.
        ''' </summary>
        PageEnd = 999
    End Enum

    ''' <summary>
    ''' Holds the book this sheet belongs to; its runtime type later decides whether all valid units
    ''' or only modified rooms are printed.
    ''' </summary>
    Private _parentBookObject As PrintDocumentBase

    ''' <summary>
    ''' Both constructors store the parent book and build the key lists, so the lists exist before
    ''' UpdateVirtualExcelSheet iterates them.
    ''' </summary>
    Public Sub New(ByVal printDocumentOfApplication As PrintDocumentOfApplication, ByVal pageNumber As PageNumber)
        MyBase.New(printDocumentOfApplication, pageNumber)
        _parentBookObject = printDocumentOfApplication
        Me.makeList()
    End Sub

    Public Sub New(ByVal printDocumentOfApplicationUpdate As PrintDocumentOfApplicationUpdate, ByVal pageNumber As PageNumber)
        MyBase.New(printDocumentOfApplicationUpdate, pageNumber)
        _parentBookObject = printDocumentOfApplicationUpdate
        Me.makeList()
    End Sub

    ''' <summary>
    ''' Returns whichever of the two book types was passed to the constructor.
    ''' </summary>
    Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
        Get
            Return _parentBookObject
        End Get
    End Property

    ''' <summary>
    ''' Picks the template sheet by application timing; from the 2022-10 timing on, the variant
    ''' sheet is used, which matches the later skipping of the 温熱 cells.
    ''' </summary>
    Public Overrides ReadOnly Property SheetName() As String
        Get
            '２０２２年１０月以降
            If _document.Properties.TimingOfApplication >= TimingOfApplicationKeys.区分審査2022年10月以降 Then
                Return "第二面（別紙５）_22年10月以降"
            Else
                Return "第二面（別紙５）"
            End If
        End Get
    End Property

    ''' <summary>
    ''' Items printed once for the whole building; each value is cast to EvaluationItemTypeKeys, so
    ''' its number must equal the matching member there.
    ''' </summary>
    Private _buildingKeys As List(Of CellKey) = Nothing
    ''' <summary>
    ''' 建物関連項目キー
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub makeList()
        ' Reuses an existing list by clearing it, so calling makeList again cannot duplicate keys.
        If _buildingKeys Is Nothing Then
            _buildingKeys = New List(Of CellKey)
        Else
            _buildingKeys.Clear()
        End If
        _buildingKeys.Add(CellKey.構造1_2)
        _buildingKeys.Add(CellKey.構造1_4)
        _buildingKeys.Add(CellKey.構造1_5)
        _buildingKeys.Add(CellKey.火災2_5)
        _buildingKeys.Add(CellKey.火災2_6)

        ' Per-unit items, written on every unit row in this order; they are also cast to
        ' EvaluationItemTypeKeys when looked up.
        If _unitKeys Is Nothing Then
            _unitKeys = New List(Of CellKey)
        Else
            _unitKeys.Clear()
        End If
        _unitKeys.Add(CellKey.火災2_1)
        _unitKeys.Add(CellKey.火災2_2)
        _unitKeys.Add(CellKey.火災2_3)
        _unitKeys.Add(CellKey.火災2_4)
        _unitKeys.Add(CellKey.火災2_7)
        _unitKeys.Add(CellKey.維持4_4)


        _unitKeys.Add(CellKey.温熱5_1)
        _unitKeys.Add(CellKey.温熱5_2)
        _unitKeys.Add(CellKey.空気6_1)
        _unitKeys.Add(CellKey.空気6_2)
        _unitKeys.Add(CellKey.光視7_1)
        _unitKeys.Add(CellKey.光視7_2)
        _unitKeys.Add(CellKey.音8_1)
        _unitKeys.Add(CellKey.音8_2)
        _unitKeys.Add(CellKey.音8_3)
        _unitKeys.Add(CellKey.音8_4)
        _unitKeys.Add(CellKey.高齢9_1)
        _unitKeys.Add(CellKey.高齢9_2)
        _unitKeys.Add(CellKey.防犯10_1)
    End Sub

    ''' <summary>
    ''' Filled by makeList alongside _buildingKeys.
    ''' </summary>
    Private _unitKeys As List(Of CellKey) = Nothing

    ''' <summary>
    ''' Builds the whole sheet and always returns True: header and footer first, then building
    ''' marks, then unit rows with pagination, then the footer block on the last unit.
    ''' </summary>
    Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

        Me.HeaderFooterWrite(exSheet)

        ' Starts a fresh merge list so merges from an earlier call are not applied again.
        MyBase._laterMargeCells = New List(Of margeCell)

        Dim selected As Boolean
        ' The 要/否 column is used only when the timing is 2020-10 or later, the summary holds the
        ' confirmation key, and that key reads True; the ContainsKey check comes before
        ' GetBoolValue.
        Dim isUsedNewTable As Boolean = False

        '任意項目を使用する
        If _document.Properties.TimingOfApplication >= TimingOfApplicationKeys.区分審査2020年10月以降 AndAlso _
           _document.ApplicationSummary.DataDictionary.ContainsKey(DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否) AndAlso _
           _document.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否) Then
            isUsedNewTable = True
        End If

        If Not isUsedNewTable Then
            ' Without the 要/否 column, two columns starting at index column - 1 are removed from
            ' the template, so all later column lookups see the narrower layout.
            Dim column As Integer = exSheet.GetCol(CellKey.長期要否)
            '項目をExcelシートから削除
            exSheet.XlBook.ColumnDelete((column - 1), 2)
        End If

        '部屋以外
        selected = False
        ' Building-level marks come from the document's own selected states, not from any room.
        For Each buildingKey As CellKey In _buildingKeys

            selected = _document.EvaluationItemSelectedStates(CType(buildingKey, EvaluationItemTypeKeys)).Selected
            exSheet.SetValue(CType(buildingKey, Integer), If(selected, "■", "□"))
        Next
        '----------------------------------------------------------------
        '部屋関連項目
        '----------------------------------------------------------------
        Dim printRooms As New List(Of DiagramRoom)

        If TypeOf (_parentBookObject) Is PrintDocumentOfApplication Then
            For Each room As DiagramRoom In _document.DiagramRoot.Rooms.ToValidUnitsEx
                printRooms.Add(room)
            Next
        ElseIf TypeOf (_parentBookObject) Is PrintDocumentOfApplicationUpdate Then
            For Each modifyRoom As ModifyRoom In _document.ModifyRooms
                ' Update rooms are printed only when the current room exists and its text is still
                ' found among the diagram rooms; others are silently dropped.
                If modifyRoom.CurrentRoom IsNot Nothing AndAlso _document.DiagramRoot.Rooms.Contains(modifyRoom.CurrentRoom.Text) Then
                    printRooms.Add(_document.DiagramRoot.Rooms.Find(modifyRoom.CurrentRoom.Text))
                End If
            Next
        End If
        '----------------------------------------------------------------
        'キーセルからの空行数（キーセルは変更しない想定）
        'またキーセル自身の行数を考える必要あり
        '----------------------------------------------------------------
        Dim unitCount As Integer = printRooms.Count
        ' Unit rows are counted from the row of the first per-unit key cell.
        Dim startRowNo As Integer = exSheet.GetRow(CellKey.火災2_1)
        ' Rows per page, inclusive of both key rows: a key row at 10 and PageEnd at 39 give 30.
        Dim rowCount999 As Integer = exSheet.GetRow(CellKey.PageEnd) - startRowNo + 1

        '----------------------------------------------------------------
        '注釈行の範囲（改ページ時にコピーする行数）
        '----------------------------------------------------------------
        Dim nextPageBreakCelLY As Integer = exSheet.GetRow(CellKey.下注釈始)
        Dim nextPartRowCellLY As Integer = exSheet.GetRow(CellKey.下注釈終)
        ' Number of note rows between the two note markers, inclusive; these rows are repeated on
        ' every page after a break.
        Dim nextPartLineRowCount As Integer = nextPartRowCellLY - nextPageBreakCelLY + 1

        '----------------------------------------------------------------
        '書く予定の行数
        '----------------------------------------------------------------
        Dim writingCout As Integer = 0
        ' cnt counts written units, pageCnt counts breaks taken, and copySourceSuperRowNo
        ' remembers where the first page's note rows sit.
        Dim cnt As Integer = 0
        Dim pageCnt As Integer = 0
        Dim copySourceSuperRowNo As Integer = 0

        Dim newRecordFlag As Boolean

        ' New-project mode selects the shorter liquefaction block.
        newRecordFlag = If(_document.Properties.ProjectFileMode = ProjectFileModeKeys.新規, True, False)

        'シートに追加する行数
        Dim newLine As Integer

        ' Footer rows after the last unit: a heading row plus two choice rows for a new project,
        ' or plus three for other modes.
        newLine = If(newRecordFlag, 3, 4)

        Dim rename As String = "【地盤の液状化に関する情報提供】"

        Dim msg5000a As String = "地盤の液状化に関する情報提供を行う（情報提供の内容は申出書（別添）による）"
        Dim msg5000b As String = "地盤の液状化に関する情報提供を行わない"
        Dim msg5000c As String = "地盤の液状化に関する情報提供を行う"
        Dim msg5000d As String = "情報提供の内容は申出書（別添）による"
        Dim msg5000e As String = "情報提供の内容は設計住宅性能評価と同じ"

        '１ページに収まる判定
        Dim LineOnePageFlag As Boolean

        ' True when all units plus the footer block fit on the first page; then no page breaks are
        ' taken.
        LineOnePageFlag = If(((unitCount + newLine) <= rowCount999), True, False)

        '改ページを行う行を目印とするフラグ
        Dim fAddFlag As Boolean

        fAddFlag = False

        Dim LineOnePageLimt As Integer

        LineOnePageLimt = 0

        ' When the units fit on one page but the footer does not, the first page is cut short so
        ' the footer moves with some units: 30 rows, newLine 3 and 28 units give a difference of
        ' 2, so the limit becomes 27.
        Select Case rowCount999 - unitCount
            Case 0 To newLine - 1
                LineOnePageLimt = rowCount999 - newLine
            Case Else
                LineOnePageLimt = rowCount999
        End Select

        '折り返し行数
        Dim ease As Integer

        ' Index of the page that holds the last unit. For example, 70 units at 30 rows gives 2, so the third
        ' page is the one that must leave room for the footer.
        ease = (unitCount - 1) \ rowCount999

        ' Unit rows written on the current page; reset to 0 at each break.
        Dim nowRow As Integer = 0

        For Each room As DiagramRoom In printRooms

            ' Page-break checks run only when the content does not fit on one page.
            If LineOnePageFlag = False Then
                fAddFlag = False

                ' On the page that holds the last unit, the limit shrinks once by newLine so the
                ' footer fits: 70 units, 30 rows and newLine 3 give ease 2, and the third page
                ' stops at 27.
                If (rowCount999 = LineOnePageLimt) AndAlso (pageCnt = ease) Then
                    LineOnePageLimt = rowCount999 - newLine
                End If

                ' The break is taken before writing the unit that would overflow, never before the
                ' first unit.
                If nowRow > 0 AndAlso nowRow = LineOnePageLimt Then

                    fAddFlag = True

                End If

            End If

            ' A break closes the page with a double line, places the note rows, inserts the page
            ' break and copies the first unit row's layout to the new position.
            If fAddFlag Then

                pageCnt += 1

                nowRow = 0

                Dim cCnt As Integer
                Dim cPos As CellKey

                ' The rightmost table column is 要/否 when it is used, otherwise 防犯10_1; borders run
                ' from column 0 to it.
                cPos = If(isUsedNewTable, CellKey.長期要否, CellKey.防犯10_1)

                For cCnt = 0 To exSheet.GetCol(cPos)


                    exSheet.Cell(startRowNo + writingCout - 1, cCnt).Attr.LineBottom = ExcelCreator.xlLineStyle.xlLineDouble

                Next


                '行のコピー
                Dim RowCnt1 As Integer
                ' On the first break the note rows already sitting below the inserted unit rows
                ' are skipped over and their position stored; later breaks copy those rows from
                ' the stored position.
                If pageCnt > 1 Then

                    For RowCnt1 = 0 To nextPartLineRowCount - 1

                        exSheet.XlBook.RowCopy(copySourceSuperRowNo + RowCnt1, startRowNo + writingCout - 1)

                        writingCout += 1
                    Next

                Else
                    copySourceSuperRowNo = startRowNo + writingCout - 1
                    writingCout += nextPartLineRowCount

                End If
                '改ページを追加する
                exSheet.XlBook.Pos(0, startRowNo + writingCout - 1).Break = True
                ' The vertical page count is kept in step with each manual break.
                exSheet.PageCountOfVertical += 1

                ' Copies the first unit row's layout to the next position so the new page's first
                ' unit row is formatted like it.
                exSheet.XlBook.RowCopy(startRowNo, startRowNo + writingCout - 1)

            ElseIf writingCout > 0 Then

                ' The first unit uses the template row itself; each later unit needs one inserted
                ' row, which also pushes the note rows down.
                exSheet.InsertRow(startRowNo + writingCout, 1)

            End If

            '----------------------------------------------------------------
            '通し
            '----------------------------------------------------------------
            exSheet.SetValue(CellKey.通しNo, writingCout, 0, CDec(cnt + 1))

            ' SetValue offsets are relative to each key cell's row, so writingCout selects the
            ' current output row in every column.
            exSheet.SetValue(CellKey.タイプ名, writingCout, 0, room.DerivedPlanTypeName)

            exSheet.SetValue(CellKey.住戸番号, writingCout, 0, room.Text)

            Dim Floor As String
            Dim FloorTo As String

            ' Floor labels lose their "F": "3F" to "5F" prints "3～5", while a single floor prints
            ' just "3".
            Floor = Replace(room.FloorOfBottom.Text, "F", "")
            FloorTo = Replace(room.FloorOfTop.Text, "F", "")

            If Floor <> FloorTo Then
                Floor = Floor & "～" & FloorTo
            End If

            exSheet.SetValue(CellKey.階, writingCout, 0, Floor)

            ' Each per-unit item starts unselected, so a key missing from the room prints □.
            For Each unitKey As CellKey In _unitKeys
                selected = False
                ' 光視7_2 has no state of its own here; it mirrors the room's 光視7_1 selection.
                If unitKey = CellKey.光視7_2 Then
                    selected = room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.光視7_1).Selected
                ElseIf room.EvaluationItemSelectedStates.Contains(CType(unitKey, EvaluationItemTypeKeys)) Then

                    selected = room.EvaluationItemSelectedStates(CType(unitKey, EvaluationItemTypeKeys)).Selected

                End If

                ' AndAlso binds tighter than OrElse, so from the 2022-10 timing on, the two 温熱
                ' cells are left as the template has them and every other key is still written.
                If _document.Properties.TimingOfApplication < TimingOfApplicationKeys.区分審査2022年10月以降 OrElse unitKey <> CellKey.温熱5_1 AndAlso unitKey <> CellKey.温熱5_2 Then
                    exSheet.SetValue(CType(unitKey, Integer), writingCout, 0, If(selected, "■", "□"))
                End If
            Next

            ' The 要/否 value comes from the room's own selected state and is written only when that
            ' column was kept.
            If isUsedNewTable Then
                selected = room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.長期要否).Selected
                exSheet.SetValue(CellKey.長期要否, writingCout, 0, If(selected, "要", "否"))
            End If


            '行の終わりのインクリメント
            writingCout += 1

            ' cnt drives the last-unit test, and nowRow drives the page-limit test.
            cnt += 1
            nowRow += 1

            ' After the last unit, the table is closed and the liquefaction block is added; with
            ' no rooms, this never runs and no block is written.
            If cnt = unitCount Then

                Dim cPos As CellKey = If(isUsedNewTable, CellKey.長期要否, CellKey.防犯10_1)

                For cCnt As Integer = 0 To exSheet.GetCol(cPos)


                    exSheet.Cell(startRowNo + writingCout - 1, cCnt).Attr.LineBottom = ExcelCreator.xlLineStyle.xlLineDouble

                Next

                Dim fRow As Integer

                fRow = 0

                ' On a multi-page sheet the block is inserted one row further down than on a
                ' single page.
                If LineOnePageFlag = True Then

                    fRow = startRowNo + writingCout

                Else

                    fRow = startRowNo + writingCout + 1

                End If

                exSheet.InsertRow(fRow, newLine)
                ' On a single page, the inserted first row is cleared of the serial number,
                ' security and 要/否 values and their borders so it reads as a heading row.
                If LineOnePageFlag = True Then

                    exSheet.SetValue(CellKey.通しNo, writingCout, 0, "")

                    exSheet.Cell(startRowNo + writingCout, exSheet.GetCol(CellKey.通しNo)).Attr.LineBottom = ExcelCreator.xlLineStyle.xlNone

                    exSheet.Cell(startRowNo + writingCout, exSheet.GetCol(CellKey.通しNo)).Attr.LineRight = ExcelCreator.xlLineStyle.xlNone
                    '空白を表示

                    exSheet.Cell(startRowNo + writingCout, exSheet.GetCol(CellKey.タイプ名)).Attr.LineLeft = ExcelCreator.xlLineStyle.xlNone

                    exSheet.SetValue(CellKey.防犯10_1, writingCout, 0, "")

                    exSheet.Cell(startRowNo + writingCout, exSheet.GetCol(CellKey.防犯10_1)).Attr.LineBottom = ExcelCreator.xlLineStyle.xlNone

                    exSheet.Cell(startRowNo + writingCout, exSheet.GetCol(CellKey.防犯10_1)).Attr.LineLeft = ExcelCreator.xlLineStyle.xlNone

                    exSheet.Cell(startRowNo + writingCout, exSheet.GetCol(CellKey.高齢9_2)).Attr.LineRight = ExcelCreator.xlLineStyle.xlNone

                    If isUsedNewTable Then
                        exSheet.SetValue(CellKey.長期要否, writingCout, 0, "")

                        exSheet.Cell(startRowNo + writingCout, exSheet.GetCol(CellKey.長期要否)).Attr.LineBottom = ExcelCreator.xlLineStyle.xlNone

                        exSheet.Cell(startRowNo + writingCout, exSheet.GetCol(CellKey.長期要否)).Attr.LineBottom = ExcelCreator.xlLineStyle.xlNone
                        exSheet.Cell(startRowNo + writingCout, exSheet.GetCol(CellKey.長期要否)).Attr.LineLeft = ExcelCreator.xlLineStyle.xlNone
                        exSheet.Cell(startRowNo + writingCout, exSheet.GetCol(CellKey.防犯10_1)).Attr.LineRight = ExcelCreator.xlLineStyle.xlNone
                    End If

                End If

                ' Heading text goes in the type-name column and is merged across to 高齢9_2, or
                ' 防犯10_1 when 要/否 is shown.
                exSheet.SetValue(CellKey.タイプ名, writingCout, 0, rename)

                Dim attcolStart As Integer
                Dim attcolEnd As Integer

                attcolStart = exSheet.GetCol(CellKey.タイプ名)
                attcolEnd = exSheet.GetCol(CellKey.高齢9_2)

                If isUsedNewTable Then
                    attcolEnd = exSheet.GetCol(CellKey.防犯10_1)
                End If

                ' The merge is only queued here, with column indexes shifted by one, and is
                ' applied later from _laterMargeCells.
                _laterMargeCells.Add(New margeCell((startRowNo + writingCout - 1), (attcolStart - 1), (startRowNo + writingCout - 1), (attcolEnd - 1)))

                '項目名の部分は罫線を開放する
                For ii3 As Integer = attcolStart To attcolEnd

                    ' Removes the border between the heading row and the first choice row across
                    ' the merged span.
                    exSheet.Cell((startRowNo + writingCout), ii3).Attr.LineBottom = CType(117440512, ExcelCreator.xlLineStyle)
                    exSheet.Cell((startRowNo + writingCout + 1), ii3).Attr.LineTop = ExcelCreator.xlLineStyle.xlNone

                Next

                ' Closes the footer block with a double bottom line and double outer side lines,
                ' matching the table frame.
                For ii3 As Integer = 0 To exSheet.GetCol(cPos)

                    exSheet.Cell(startRowNo + writingCout + newLine - 1, ii3).Attr.LineBottom = ExcelCreator.xlLineStyle.xlLineDouble

                Next

                For ii As Integer = 0 To newLine - 1

                    exSheet.Cell(startRowNo + writingCout + ii, exSheet.GetCol(CellKey.通しNo)).Attr.LineLeft = ExcelCreator.xlLineStyle.xlLineDouble

                    exSheet.Cell(startRowNo + writingCout + ii, exSheet.GetCol(cPos)).Attr.LineRight = ExcelCreator.xlLineStyle.xlLineDouble
                Next

                exSheet.Cell(startRowNo + writingCout, attcolStart).Attr.PosHorz = xlPosHorz.xlPosCenter
                exSheet.Cell(startRowNo + writingCout, attcolStart).Attr.FontPoint = 10
                exSheet.Cell(startRowNo + writingCout, attcolStart).RowHeight = 18

                Dim selectedBoolval As Boolean


                ' The liquefaction choice from the application summary decides which box is
                ' checked; exactly one of the provide/do-not-provide rows gets ■.
                selectedBoolval = _document.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.地盤の液状化に関する情報提供)

                ' New projects use two choice rows: provide (per application form) and do not
                ' provide.
                If newRecordFlag = True Then

                    exSheet.SetValue(CellKey.住戸番号, writingCout + 1, 0, If(selectedBoolval, "■", "□"))
                    exSheet.Cell(startRowNo + writingCout + 1, exSheet.GetCol(CellKey.住戸番号)).Attr.PosHorz = xlPosHorz.xlPosLeft

                    exSheet.SetValue(CellKey.階, writingCout + 1, 0, msg5000a)

                    exSheet.Cell(startRowNo + writingCout + 1, exSheet.GetCol(CellKey.階)).Attr.FontPoint = 9

                    exSheet.SetValue(CellKey.住戸番号, writingCout + 2, 0, If(selectedBoolval, "□", "■"))
                    exSheet.Cell(startRowNo + writingCout + 2, exSheet.GetCol(CellKey.住戸番号)).Attr.PosHorz = xlPosHorz.xlPosLeft

                    exSheet.SetValue(CellKey.階, writingCout + 2, 0, msg5000b)

                    exSheet.Cell(startRowNo + writingCout + 2, exSheet.GetCol(CellKey.階)).Attr.FontPoint = 9

                Else

                    ' Other modes split provide into two sub-choices in the 維持4_4 column and put
                    ' do-not-provide on a third row.
                    exSheet.SetValue(CellKey.タイプ名, writingCout + 1, 0, If(selectedBoolval, "■", "□"))
                    exSheet.Cell(startRowNo + writingCout + 1, exSheet.GetCol(CellKey.タイプ名)).Attr.PosHorz = xlPosHorz.xlPosLeft

                    exSheet.SetValue(CellKey.住戸番号, writingCout + 1, 0, msg5000c)

                    exSheet.Cell(startRowNo + writingCout + 1, exSheet.GetCol(CellKey.住戸番号)).Attr.FontPoint = 9
                    ' Sub-choice: True selects "per application form", False selects "same as
                    ' design evaluation".
                    Dim ftitle2 As Boolean = _document.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.液状化情報は申出書による)

                    ' When information is not provided, both sub-choices stay □ whatever the
                    ' sub-choice flag says.
                    If selectedBoolval = True Then
                        exSheet.SetValue(CellKey.維持4_4, writingCout + 1, 0, If(ftitle2, "■", "□"))

                    Else

                        exSheet.SetValue(CellKey.維持4_4, writingCout + 1, 0, "□")

                    End If
                    exSheet.Cell(startRowNo + writingCout + 1, exSheet.GetCol(CellKey.維持4_4)).Attr.PosHorz = xlPosHorz.xlPosLeft

                    exSheet.SetValue(CellKey.温熱5_1, writingCout + 1, 0, msg5000d)

                    exSheet.Cell(startRowNo + writingCout + 1, exSheet.GetCol(CellKey.温熱5_1)).Attr.FontPoint = 9

                    If selectedBoolval = True Then

                        exSheet.SetValue(CellKey.維持4_4, writingCout + 2, 0, If(ftitle2, "□", "■"))

                    Else

                        exSheet.SetValue(CellKey.維持4_4, writingCout + 2, 0, "□")

                    End If
                    exSheet.Cell(startRowNo + writingCout + 2, exSheet.GetCol(CellKey.維持4_4)).Attr.PosHorz = xlPosHorz.xlPosLeft

                    exSheet.SetValue(CellKey.温熱5_1, writingCout + 2, 0, msg5000e)
                    exSheet.Cell(startRowNo + writingCout + 2, exSheet.GetCol(CellKey.温熱5_1)).Attr.FontPoint = 9

                    ' The do-not-provide row is checked exactly when the provide flag is False.
                    exSheet.SetValue(CellKey.タイプ名, writingCout + 3, 0, If(selectedBoolval = True, "□", "■"))

                    exSheet.Cell(startRowNo + writingCout + 3, exSheet.GetCol(CellKey.タイプ名)).Attr.PosHorz = xlPosHorz.xlPosLeft

                    exSheet.SetValue(CellKey.住戸番号, writingCout + 3, 0, msg5000b)
                    exSheet.Cell(startRowNo + writingCout + 3, exSheet.GetCol(CellKey.住戸番号)).Attr.FontPoint = 9


                End If

                ' Skips past the footer block so the note rows go below it.
                writingCout += newLine

                ' After a break, the last page has no note rows of its own, so they are copied
                ' from the first page's position; a single page keeps its template notes.
                If pageCnt > 0 Then
                    For ii6 As Integer = 0 To nextPartLineRowCount - 1
                        exSheet.XlBook.RowCopy(copySourceSuperRowNo + ii6, startRowNo + writingCout - 1)

                        writingCout += 1

                    Next
                End If

            End If

        Next

        Return True

    End Function

	''' <summary>
	''' Does nothing for this sheet; all content is written through UpdateVirtualExcelSheet.
	''' </summary>
	Public Overrides Sub UpdateWorkSheet(ByVal workSheet As WorkSheet)

	End Sub

End Class
End Namespace
