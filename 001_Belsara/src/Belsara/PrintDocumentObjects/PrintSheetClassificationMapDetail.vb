' Builds the second group classification sheet for one unit-level page. It gathers each group's
' valid units into rows of comma-joined unit numbers, lays those rows out on a virtual Excel sheet
' in tiers of up to four blocks, then colours the group-number cells on the real worksheet and
' sets the page layout. UpdateVirtualExcelSheet must run before UpdateWorkSheet, because it sets
' the group document, the display-to-arranged number map, the auto-grouping flag and the delete
' flag, and UpdateWorkSheet and the colouring method read all four. Three page keys take an
' auto-grouping path, where groups sharing an arranged number are merged and renumbered for
' display; the other keys use group numbers as they stand.
Imports Belsara.VirtualExcel
Imports Microsoft.VisualBasic
Imports System.Collections.Generic
Imports Belsara.DocumentObjects
Imports ZALLALOR

Namespace Belsara.PrintDocumentObjects

    ''' <summary>
    ''' グループ分類図クラス2
    ''' </summary>
    <System.Serializable()> _
    Public Class PrintSheetClassificationMapDetail : Inherits PrintSheetClassificationMap

        ''' <summary>親ブックオブジェクト(帳票データ)</summary>
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>選択帳票種類</summary>
        Private _workPageKey As WorkPageKeys

        ''' <summary>帳票種類</summary>
        Private _prnDocument As GroupDocumentBase = Nothing

        ''' <summary>グループ数</summary>
        Private _groupCount As Integer

        ''' <summary>
        ''' グループ分類図
        ''' </summary>
        Private _details As New List(Of PrintSheetBase.groupMapDetails)

        ''' <summary>
        ''' シート削除フラグ
        ''' </summary>
        Private _mySheetDelete As Boolean = False

        ''' <summary>自動グループか否か</summary>
        Private _autoGroupings As Boolean = False

        ''' <summary>表示用グループ番号から自動割り当てグループ番号への対応</summary>
        Private _displayToArranged As New Dictionary(Of Integer, Integer)

        ''' <summary>
        ''' ブックオブジェクトプロパティ
        ''' </summary>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        ''' <summary>
        ''' シート名
        ''' </summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                ' The name is a fixed literal, so every instance gives its sheet the same name
                ' whatever page key it was built with.
                Return "グループ分類図 (2)"
            End Get
        End Property

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="printDocumentOfGroupingMap"></param>
        ''' <param name="pageNumber"></param>
        ''' <param name="workPageKey"></param>
        Public Sub New(ByVal printDocumentOfGroupingMap As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber, ByVal workPageKey As WorkPageKeys)
            ' The base constructor gets the same three arguments; the document and page key are
            ' also kept in private fields because the methods below read them from there.
            MyBase.New(printDocumentOfGroupingMap, pageNumber, workPageKey)

            _parentBookObject = printDocumentOfGroupingMap
            _workPageKey = workPageKey
        End Sub

        ''' <summary>
        ''' グループ分類図(2)を書き込む
        ''' </summary>
        ''' <param name="exSheet">ワークシート</param>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As ExcelSheet) As Boolean

            'ヘッダーフッター書込
            Me.HeaderFooterWrite(exSheet)

            ''タイトル名
            Dim title As String = ""

            'データ取得用変数
            Dim wkStr As String = ""

            'タイトルをセット
            Select Case Me._workPageKey
                ' These three unit page keys are the only ones that select the auto-grouping
                ' branch below; the page key is fixed at construction, so the branch taken is the
                ' same on every call.
                Case ZALLALOR.WorkPageKeys.住戸_音_軽量床, ZALLALOR.WorkPageKeys.住戸_音_重量床, ZALLALOR.WorkPageKeys.住戸_光視環境
                    Me._autoGroupings = True
            End Select

            If Me._autoGroupings = True Then

                ' This Case list matches the one above, so _prnDocument is always assigned when
                ' this branch runs.
                Select Case Me._workPageKey
                    Case ZALLALOR.WorkPageKeys.住戸_光視環境
                        Me._prnDocument = Me._document.UnitLightEnvironment
                    Case ZALLALOR.WorkPageKeys.住戸_音_重量床
                        Me._prnDocument = Me._document.UnitSoundHeavyFloor
                    Case ZALLALOR.WorkPageKeys.住戸_音_軽量床
                        Me._prnDocument = Me._document.UnitSoundLightFloor
                End Select

                ' Both collections are rebuilt on every call, so a repeated call does not append
                ' to rows or number mappings left by an earlier run.
                Me._details = New List(Of PrintSheetBase.groupMapDetails)
                Me._displayToArranged = New Dictionary(Of Integer, Integer)

                title = Me._prnDocument.DisplayItemName

                ' PrintingFlg stays True while groups are activated and read; the Finally at the
                ' end of this branch clears it even if building the rows or drawing throws.
                Me._prnDocument.PrintingFlg = True

                '描画の順番決定のための一旦のリスト
                Dim groupInfoList As New SortedList(Of Integer, GroupInformation)

                Try

                    For Each gr As Group In Me._prnDocument.Groups

                        ' Each group is activated before its UnitList, Summary and numbers are
                        ' read.
                        gr.Activate()

                        ' Groups with no units get no GroupInformation, so they receive no display
                        ' number and produce no row.
                        If gr.UnitList.Count > 0 Then
                            Dim grinfo As GroupInformation = Nothing

                            ' A linear search by arranged number; several groups sharing one
                            ' ArrangedGroupNumber end up in a single entry, and their units are
                            ' pooled there.
                            For Each info As GroupInformation In groupInfoList.Values
                                If info.GroupNumber = gr.ArrangedGroupNumber Then
                                    grinfo = info
                                    Exit For
                                End If
                            Next

                            If grinfo Is Nothing Then
                                grinfo = New GroupInformation
                                ' Display numbers follow the order in which arranged numbers are
                                ' first met, starting at 1. Example: if the first non-empty groups
                                ' have arranged numbers 5 and then 2, arranged 5 becomes display 1
                                ' and arranged 2 becomes display 2.
                                grinfo.Number = groupInfoList.Count + 1
                                grinfo.GroupNumber = gr.ArrangedGroupNumber
                                ' When groups are merged, only the summary of the first group met
                                ' is kept.
                                grinfo.Summary = gr.Summary
                                ' The colouring step uses this map to turn a display number read
                                ' back from a sheet cell into the arranged number it stands for.
                                Me._displayToArranged(grinfo.Number) = grinfo.GroupNumber

                                ' Keying the SortedList by arranged number makes the rows come out
                                ' in ascending arranged order, not display order. In the example
                                ' above, the row for display 2 (arranged 2) is written before the
                                ' row for display 1 (arranged 5).
                                groupInfoList.Add(grinfo.GroupNumber, grinfo)
                            End If

                            For Each room As DiagramRoom In gr.UnitList
                                grinfo.Rooms.Add(room)
                            Next
                        End If
                    Next

                    ' Each entry yields zero or more detail rows that share its group number,
                    ' summary and colours but carry different slices of the unit list.
                    For Each grinfo As GroupInformation In groupInfoList.Values

                        Dim data As New PrintSheetBase.groupMapDetails

                        data.グループ = grinfo.Number.ToString
                        data.設計内容 = grinfo.Summary

                        ' Colours are looked up by display number, the same number the colouring
                        ' step later reads from the sheet cell, so rows and painted cells take the
                        ' same colour table entry.
                        Dim info As GroupColorInformation = Me._document.Root.AppConfig.GroupColorInformations.Item(grinfo.Number)

                        data.ForeColor = info.PrintForeColor
                        data.BackColor = info.PrintBackColor
                        data.FillPattern = info.PrintFillPattern
                        data.AutoGroupingNumber = grinfo.GroupNumber


                        ' Units are listed in the diagram's ToOrderItems order, not in group
                        ' order. Only units whose text equals the text of a valid diagram room are
                        ' kept, so a unit with no valid match is dropped.
                        Dim validRoom As New List(Of DiagramRoom)
                        For Each room As DiagramRoom In Me._document.DiagramRoot.Rooms.ToOrderItems
                            If room.IsValidUnit = True Then
                                For Each gRoom As DiagramRoom In grinfo.Rooms
                                    If gRoom.Text = room.Text Then
                                        validRoom.Add(gRoom)
                                    End If
                                Next
                            End If
                        Next

                        ' wkStr is shared across groups, so it is cleared before each group's
                        ' units are joined.
                        wkStr = ""

                        For i As Integer = 0 To validRoom.Count - 1
                            Dim roomNo As String = validRoom.Item(i).Text.Trim

                            If wkStr.Length = 0 Then
                                wkStr = roomNo
                            Else
                                ' Units are joined with commas until adding the next one would
                                ' make the LenB measure of the text exceed 50. The current text is
                                ' then emitted as a row ending in a comma, and the next row starts
                                ' with that unit. Example: with units A, B and C, where "A,B" fits
                                ' but "A,B,C" exceeds 50, the rows are "A,B," and "C".
                                If (ZALLALORConstants.LenB(wkStr & "," & roomNo)) > 50 Then
                                    data.住戸番号 = wkStr & ","
                                    Me._details.Add(data)
                                    wkStr = roomNo
                                Else
                                    wkStr = wkStr & "," & roomNo
                                End If
                            End If
                        Next

                        ' The last partial text is flushed as a final row; a group whose valid
                        ' unit list is empty yields no row at all, though it still holds a display
                        ' number.
                        If wkStr.Length > 0 Then
                            data.住戸番号 = wkStr
                            Me._details.Add(data)
                        End If
                    Next
                    ' This counts detail rows, not groups, so it is larger than the number of
                    ' groups whenever a group's units wrap onto more than one row.
                    Me._groupCount = Me._details.Count
                    ' 分類図書き込み
                    DrawGroupingMapRaterTwo(exSheet, title, Me._details)

                Finally
                    Me._prnDocument.PrintingFlg = False
                End Try

            Else

                'プリントオブジェクト
                Dim prnObject As New Dictionary(Of WorkPageKeys, GroupDocumentBase)

                ' Each non-auto page key is mapped to its group document here; indexing the table
                ' with a key it lacks throws KeyNotFoundException before PrintingFlg is set.
                prnObject.Add(ZALLALOR.WorkPageKeys.住戸_空気_ホルムアルデヒド, Me._document.UnitAirFormaldehyde)
                prnObject.Add(ZALLALOR.WorkPageKeys.住戸_空気_換気, Me._document.UnitAirVentilation)
                prnObject.Add(ZALLALOR.WorkPageKeys.住戸_火災_感知警報_自住戸, Me._document.UnitFireSensorAlarm)
                prnObject.Add(ZALLALOR.WorkPageKeys.住戸_火災_脱出対策, Me._document.UnitFireEscape)
                prnObject.Add(ZALLALOR.WorkPageKeys.住戸_火災_感知警報_他住戸, Me._document.UnitFireSensorAlarmOther)
                prnObject.Add(ZALLALOR.WorkPageKeys.住戸_火災_耐火等級, Me._document.UnitFireRank)
                prnObject.Add(ZALLALOR.WorkPageKeys.住戸_火災_平面形状, Me._document.UnitFireSafetyShape)
                prnObject.Add(ZALLALOR.WorkPageKeys.住戸_火災_排煙形式, Me._document.UnitFireSafetySmoke)
                prnObject.Add(ZALLALOR.WorkPageKeys.住戸_維持管理, Me._document.UnitMaintenance)
                prnObject.Add(ZALLALOR.WorkPageKeys.住戸_高齢者_共用, Me._document.UnitOldPersonCommon)
                prnObject.Add(ZALLALOR.WorkPageKeys.住戸_高齢者_専用, Me._document.UnitOldPersonExclusive)
                prnObject.Add(ZALLALOR.WorkPageKeys.住戸_防犯, Me._document.UnitSecurity)
                prnObject.Add(ZALLALOR.WorkPageKeys.住戸_音_外壁開口部, Me._document.UnitSoundOpening)
                prnObject.Add(ZALLALOR.WorkPageKeys.住戸_音_界壁, Me._document.UnitSoundWall)
                prnObject.Add(ZALLALOR.WorkPageKeys.住戸_温熱環境_断熱性能, Me._document.UnitThermalInsulation)
                prnObject.Add(ZALLALOR.WorkPageKeys.住戸_温熱環境_一次エネ, Me._document.UnitThermalPrimaryEnergy)
                'PDF対応　ADD　START　'PDF出力設置しない
                prnObject.Add(ZALLALOR.WorkPageKeys.住戸_更新対策, Me._document.UnitRenewal)
                'PDF対応　ADD　END　'PDF出力設置しない

                Me._prnDocument = prnObject(Me._workPageKey)

                ' Only the row list is rebuilt on this path; the display-to-arranged map is
                ' consulted only when auto grouping is on, and here groups keep their own numbers.
                Me._details = New List(Of PrintSheetBase.groupMapDetails)

                title = Me._prnDocument.DisplayItemName

                Me._prnDocument.PrintingFlg = True

                Try

                    ' Unlike the auto path, every group is visited, including empty ones, and
                    ' groups are neither merged nor renumbered.
                    For Each gr As Group In Me._prnDocument.Groups
                        gr.Activate()

                        'ループグループデータ作成
                        'グループ分類図データ作成

                        Dim data As PrintSheetBase.groupMapDetails

                        ' Colours come from the group's own Number, and this path sets PrintBrush
                        ' rather than FillPattern and AutoGroupingNumber.
                        Dim info As GroupColorInformation = Me._document.Root.AppConfig.GroupColorInformations.Item(gr.Number)

                        data.ForeColor = info.PrintForeColor
                        data.BackColor = info.PrintBackColor
                        data.PrintBrush = info.PrintBrush

                        data.グループ = gr.Number.ToString
                        data.設計内容 = gr.Summary

                        Dim validRoom As New List(Of DiagramRoom)
                        For Each room As DiagramRoom In Me._document.DiagramRoot.Rooms.ToOrderItems
                            If room.IsValidUnit = True Then
                                For i As Integer = 0 To gr.UnitList.Count - 1

                                    ' Here the unit text is trimmed before it is compared with the
                                    ' diagram room text; units again follow diagram order, not
                                    ' group order.
                                    If room.Text = gr.UnitList.Item(i).Text.Trim Then
                                        validRoom.Add(gr.UnitList.Item(i))
                                    End If

                                Next
                            End If
                        Next

                        wkStr = ""

                        For i As Integer = 0 To validRoom.Count - 1
                            Dim roomNo As String = validRoom.Item(i).Text.Trim

                            If wkStr.Length = 0 Then
                                wkStr = roomNo
                            Else
                                ' Same wrapping rule as the auto path: a row is cut once the LenB
                                ' measure would pass 50, and the cut row ends with a comma.
                                If (ZALLALORConstants.LenB(wkStr & "," & roomNo)) > 50 Then
                                    data.住戸番号 = wkStr & ","
                                    Me._details.Add(data)
                                    wkStr = roomNo
                                Else
                                    wkStr = wkStr & "," & roomNo
                                End If
                            End If
                        Next

                        If wkStr.Length > 0 Then
                            data.住戸番号 = wkStr
                            Me._details.Add(data)
                        End If

                    Next

                    ' 分類図書き込み
                    DrawGroupingMapRaterTwo(exSheet, title, Me._details)

                Finally
                    Me._prnDocument.PrintingFlg = False
                End Try
            End If
            ' Every path that returns reports True; exceptions from lookups or drawing propagate
            ' once the Finally blocks have run.
            Return True
        End Function

        ''' <summary>
        ''' グループ分類図(2)を書き込む
        ''' </summary>
        ''' <param name="exSheet">ワークシート</param>
        ''' <param name="title">タイトル</param>
        ''' <param name="dataDetails">データ</param>
        Private Sub DrawGroupingMapRaterTwo(ByVal exSheet As ExcelSheet, ByVal title As String, ByVal dataDetails As List(Of PrintSheetBase.groupMapDetails))

            ' The title and the project's subject name are written before the empty check, so a
            ' sheet with no rows still gets its heading.
            exSheet.SetValue(100, title)
            exSheet.SetValue(200, Me._document.Properties.SubjectName)

            Dim printArea As Integer = 0
            ' printArea is the row offset inside the data area for the row being written; dataRow
            ' is where each block of the current tier starts, 0 for the first tier.
            Dim dataRow As Integer = printArea

            'データ長保持用
            Dim wkArray As New List(Of Integer)

            ' DataAreaNum is the first data row, and DataAreaCount is the gap to the row returned
            ' for the second key; the fill loops below use it as the number of row slots per
            ' block.
            Dim DataAreaNum As Integer = exSheet.GetRow(400)
            Dim DataAreaCount As Integer = exSheet.GetRow(9999) - DataAreaNum

            ' Each Pos range below pairs topCellX + wkW with topCellY + wkW, so the same
            ' two-position span is shifted by wkW for each block.
            Dim topCellX As Integer = 0
            Dim topCellY As Integer = 1

            Dim cellPos As Integer = 0

            'データが0の場合処理終了
            If dataDetails.Count = 0 Then
                '処理終了
                Exit Sub
            End If

            ' groupArea and dataArea bracket the rows of the group being drawn, and they are used
            ' to merge that group's number cells once the group ends.
            Dim groupArea As Integer = 0
            Dim dataArea As Integer = 0
            ' startArea walks down a template row: each sheet row written copies the cell at
            ' startArea onto the next row and advances it, and nextStartArea carries the position
            ' into the next tier.
            Dim startArea As Integer = DataAreaNum
            Dim nextStartArea As Integer = startArea

            'ページが連続しない場合の処理
            If Me._document.Properties.MapWholePagePrint = False Then

                '1ページ目に出力した分を除く
                While dataDetails.Count <> 0
                    'コードをキーにグループ管理
                    Dim wkG As String = ""
                    ' When the map is not printed as a whole page, the rows that fit in one block
                    ' are counted and removed, and this While runs only once. If nothing remains,
                    ' the sheet is flagged for deletion, and UpdateWorkSheet acts on that flag.
                    Dim index As Integer = 0
                    ' A row takes one slot, and a change of group takes one more for its heading
                    ' line. Example with DataAreaCount 5 and rows of groups 1, 1, 2, 2, 2: i is 2
                    ' after the first row (bumped to 1, then Next), 3 after the second, 5 after
                    ' the third, and 6 after the fourth, which ends the loop, so four rows fit.
                    For i As Integer = 0 To DataAreaCount
                        If index > dataDetails.Count - 1 Then
                            'ループを抜ける
                            Exit For
                        End If
                        If wkG <> dataDetails.Item(index).グループ Then
                            wkG = dataDetails.Item(index).グループ
                            i = i + 1
                        End If
                        index += 1
                    Next

                    '出力済み分削除
                    For i As Integer = index - 1 To 0 Step -1
                        ' Removing from the end keeps the lower indexes valid while the counted
                        ' rows are dropped.
                        dataDetails.RemoveAt(i)
                    Next

                    'ループを抜ける
                    Exit While
                End While

                'データが0の場合処理終了
                If dataDetails.Count = 0 Then
                    'シートを削除
                    Me._mySheetDelete = True
                    '処理終了
                    Exit Sub
                End If

            End If

            ' Each pass draws one tier of up to four blocks; a new tier is started below the
            ' previous one only while rows remain.
            While dataDetails.Count <> 0
                Dim wkG As String = ""
                Dim dataDetail As New List(Of PrintSheetBase.groupMapDetails)
                Dim wkW As Integer = 0

                For i As Integer = 0 To 3
                    printArea = dataRow
                    startArea = nextStartArea
                    ' Block i is offset by wkW = 0, 3, 6 or 9.
                    wkW = i * 3
                    groupArea = 0
                    dataArea = 0

                    'グループ面積のコピー処理
                    If i > 0 Then
                        ' For blocks after the first, the heading cell two rows above startArea is
                        ' copied across to this block's offset.
                        exSheet.XlBook.Pos(topCellX, startArea - 2, topCellY, startArea - 2).Copy()
                        exSheet.XlBook.Pos(topCellX + wkW, startArea - 2, topCellY + wkW, startArea - 2).Paste()
                    End If

                    'データを出力
                    Dim index As Integer = 0
                    ' Same slot rule as the skip loop above, so a block that starts many groups
                    ' holds fewer rows.
                    For j As Integer = 0 To DataAreaCount
                        If index > dataDetails.Count - 1 Then
                            'ループを抜ける
                            Exit For
                        End If
                        dataDetail.Add(dataDetails.Item(index))
                        If wkG <> dataDetails.Item(index).グループ Then
                            wkG = dataDetails.Item(index).グループ
                            j = j + 1
                        End If
                        index += 1
                    Next

                    '転記済み分削除
                    For j As Integer = index - 1 To 0 Step -1
                        ' Rows moved into dataDetail are removed from the shared list, so the next
                        ' block and tier start where this one stopped.
                        dataDetails.RemoveAt(j)
                    Next

                    'グループ分類図出力
                    With dataDetail
                        ' wkG is reset so the first row drawn in every block opens with a group
                        ' heading, even when that group continues from the previous block.
                        wkG = ""
                        ' cellPos is the absolute sheet row for the current printArea row, and it
                        ' moves down in step with printArea.
                        cellPos = DataAreaNum + printArea - 1

                        While .Count <> 0

                            ' Every sheet row in a block gets thin left and right borders before
                            ' anything is written in it.
                            exSheet.XlBook.Pos(topCellX + wkW, cellPos, topCellY + wkW, cellPos).Attr.LineLeft = ExcelCreator.xlLineStyle.xlThin
                            exSheet.XlBook.Pos(topCellX + wkW, cellPos, topCellY + wkW, cellPos).Attr.LineRight = ExcelCreator.xlLineStyle.xlThin

                            ' A new group takes two sheet rows: a heading row holding its number
                            ' and 設計内容, then its first unit row below.
                            If (wkG <> .Item(0).グループ) Or (printArea = 0) Then

                                exSheet.XlBook.Pos(topCellX + wkW, startArea, topCellY + wkW, startArea).Copy()
                                exSheet.XlBook.Pos(topCellX + wkW, startArea + 1, topCellY + wkW, startArea + 1).Paste()

                                startArea = startArea + 1

                                ' The freshly copied template cell has all four borders cleared,
                                ' so only the lines set explicitly on cellPos show.
                                With exSheet.XlBook.Pos(topCellX + wkW, startArea, topCellY + wkW, startArea).Attr
                                    .LineTop = ExcelCreator.xlLineStyle.xlNone
                                    .LineBottom = ExcelCreator.xlLineStyle.xlNone
                                    .LineLeft = ExcelCreator.xlLineStyle.xlNone
                                    .LineRight = ExcelCreator.xlLineStyle.xlNone
                                End With

                                ' Merges the number cells of the group that just ended, from
                                ' groupArea - 1 to dataArea - 1, and aligns them top-left; the
                                ' last group in a block is merged after this loop instead.
                                With exSheet.XlBook.Pos(topCellX + wkW, groupArea - 1, topCellX + wkW, dataArea - 1).Attr
                                    .Joint = True
                                    .PosVert = ExcelCreator.xlPosVert.xlTop
                                    .PosHorz = ExcelCreator.xlPosHorz.xlLeft
                                End With

                                exSheet.XlBook.Pos(topCellX + wkW, cellPos, topCellY + wkW, cellPos).Attr.LineTop = ExcelCreator.xlLineStyle.xlThin

                                ' Block i writes to its own keys, 300 + i and 400 + i, at row
                                ' offset printArea.
                                exSheet.SetValue(300 + i, printArea, 0, .Item(0).グループ)
                                ' groupArea and dataArea both start at the heading row, and
                                ' dataArea then advances once per unit row.
                                groupArea = DataAreaNum + printArea
                                dataArea = groupArea

                                '設計内容
                                exSheet.SetValue(400 + i, printArea, 0, .Item(0).設計内容)
                                printArea = printArea + 1

                                cellPos = cellPos + 1

                                ' The row after the heading gets side borders and a continuous top
                                ' line, which opens the bordered area for the first unit row.
                                exSheet.XlBook.Pos(topCellX + wkW, cellPos, topCellY + wkW, cellPos).Attr.LineLeft = ExcelCreator.xlLineStyle.xlThin
                                exSheet.XlBook.Pos(topCellX + wkW, cellPos, topCellY + wkW, cellPos).Attr.LineRight = ExcelCreator.xlLineStyle.xlThin
                                exSheet.XlBook.Pos(topCellX + wkW, cellPos, topCellY + wkW, cellPos).Attr.LineTop = ExcelCreator.xlLineStyle.xlContinuous

                            End If

                            ' Every unit row also extends the template by one row, so startArea
                            ' stays in step with the rows written.
                            exSheet.XlBook.Pos(topCellX + wkW, startArea, topCellY + wkW, startArea).Copy()
                            exSheet.XlBook.Pos(topCellX + wkW, startArea + 1, topCellY + wkW, startArea + 1).Paste()

                            startArea = startArea + 1
                            With exSheet.XlBook.Pos(topCellX + wkW, startArea, topCellY + wkW, startArea).Attr
                                .LineTop = ExcelCreator.xlLineStyle.xlNone
                                .LineBottom = ExcelCreator.xlLineStyle.xlNone
                                .LineLeft = ExcelCreator.xlLineStyle.xlNone
                                .LineRight = ExcelCreator.xlLineStyle.xlNone
                            End With

                            wkG = .Item(0).グループ

                            '住戸番号
                            exSheet.SetValue(400 + i, printArea, 0, .Item(0).住戸番号)

                            ' The unit row uses key 400 + i, the same as 設計内容, so the unit numbers
                            ' are listed directly under their group's heading text.
                            dataArea = dataArea + 1
                            printArea = printArea + 1
                            cellPos = cellPos + 1

                            ' Removing the head of dataDetail is what ends the While once every
                            ' row of this block is written.
                            .RemoveAt(0)
                        End While
                    End With

                    ' Closes the last group of the block: its number cells are merged, and a thin
                    ' line is drawn under its last unit row.
                    With exSheet.XlBook.Pos(topCellX + wkW, groupArea - 1, topCellX + wkW, dataArea - 1).Attr
                        .Joint = True
                        .PosVert = ExcelCreator.xlPosVert.xlTop
                        .PosHorz = ExcelCreator.xlPosHorz.xlLeft
                    End With

                    exSheet.XlBook.Pos(topCellX + wkW, dataArea - 1, topCellY + wkW, dataArea - 1).Attr.LineBottom = ExcelCreator.xlLineStyle.xlThin

                    ' When the rows run out in the middle of a tier, the remaining blocks are not
                    ' started.
                    If dataDetails.Count = 0 Then
                        'ループを抜ける
                        Exit For
                    End If
                Next

                'グループが4つ出力後に取り敢えず次の段に出力
                If dataDetails.Count > 0 Then

                    'データの長さを配列に格納
                    wkArray.Add(cellPos)
                    '行コピー実装１～４の幅
                    exSheet.XlBook.RowCopy(startArea, startArea + 3)
                    ' This is reached only after all four blocks ran and rows still remain. The
                    ' tier's end row was recorded in wkArray for a later page break; RowCopy goes
                    ' from startArea to startArea + 3, which becomes the next tier's template
                    ' start; rows 0 and 1 and the row-2 cell are copied below the fourth block's
                    ' last row as a new heading.
                    nextStartArea = startArea + 3

                    exSheet.XlBook.RowCopy(0, DataAreaNum + printArea - 1)
                    exSheet.XlBook.RowCopy(1, DataAreaNum + printArea)

                    'グループ分割ヘッダー部コピー
                    exSheet.XlBook.Pos(topCellX, 2, topCellY, 2).Copy()
                    exSheet.XlBook.Pos(topCellX, DataAreaNum + printArea + 1, topCellY, DataAreaNum + printArea + 1).Paste()

                    ' The next tier's blocks start three rows below where the fourth block ended,
                    ' leaving room for the copied heading.
                    dataRow = printArea + 3
                    wkG = ""
                End If


            End While

            'ループネジリしている場合　罫線を引く
            If wkArray.Count > 0 Then
                ' Each recorded tier end gets a thin bottom line and a page break at that row. The
                ' vertical page count ends one higher than the number of breaks, so two breaks
                ' give 3 pages.
                For i As Integer = 0 To wkArray.Count - 1
                    exSheet.XlBook.Pos(0, wkArray.Item(i) - 1, 1, wkArray.Item(i) - 1).Attr.LineBottom = ExcelCreator.xlLineStyle.xlThin
                    exSheet.XlBook.Pos(0, wkArray.Item(i) - 1, 1, wkArray.Item(i) - 1).Attr.LineBottom = ExcelCreator.xlLineStyle.xlThin
                    exSheet.XlBook.Pos(0, wkArray.Item(i)).Break = True
                    exSheet.PageCountOfVertical = i + 2
                Next
            End If

        End Sub

        ''' <summary>
        ''' シート設定の書き込み
        ''' </summary>
        ''' <param name="workSheet">エクセルシート</param>
        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)

            'シートを削除する
            If Me._mySheetDelete = True Then
                'シートを削除
                workSheet.Delete()
            Else

                '自動グルーピング物件の色情報を書込み
                Me.SetGroupColorsOfAutoGroupingMapRate2P(workSheet, Me._prnDocument, Me._groupCount, Me._workPageKey)

                'ページ設定========
                'プロジェクトプロパティの用紙サイズ設定を読む
                Dim paperSize As String = Me._document.Properties.MapPaperSize

                'ページ設定
                Select Case paperSize
                    ' Only "A3" and "A4" change the paper size; any other value leaves the sheet's
                    ' existing setting.
                    Case "A3"
                        'エクセル書込み
                        workSheet.PageSetup().PaperSize = Belsara.ExcelLateBinding.PageSetup.PaperSizeEnum.A3
                    Case "A4"
                        'エクセル書込み
                        workSheet.PageSetup().PaperSize = Belsara.ExcelLateBinding.PageSetup.PaperSizeEnum.A4
                End Select

                workSheet.PageSetup().Orientation = Belsara.ExcelLateBinding.PageSetup.PageOrientation.Landscape
                workSheet.PageSetup().TopMargin = Convert.ToDouble(Me._document.Properties.MarginTop)
                workSheet.PageSetup().BottomMargin = Convert.ToDouble(Me._document.Properties.MarginBottom)
                workSheet.PageSetup().LeftMargin = Convert.ToDouble(Me._document.Properties.MarginLeft)
                workSheet.PageSetup().RightMargin = Convert.ToDouble(Me._document.Properties.MarginRight)

            End If

        End Sub

        ''' <summary>
        ''' グループ順に色情報をセットする(自動グルーピングMAP2P用)
        ''' </summary>
        ''' <param name="workSheet">対象シート</param>
        ''' <param name="docs">対象帳票</param>
        ''' <param name="maxGroup">総グループ数</param>
        ''' <param name="workPageKey">帳票種類</param>
        Public Sub SetGroupColorsOfAutoGroupingMapRate2P(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet, ByVal docs As GroupDocumentBase, ByVal maxGroup As Integer, ByVal workPageKey As WorkPageKeys)

            ' PrintingFlg is set for the scan and cleared in the outer Finally. The inner Catch
            ' ends the scan on any exception without rethrowing, so cells already painted stay
            ' painted.
            docs.PrintingFlg = True

            Try

                Try

                    '書込完了グループ数
                    Dim cntGroup As Integer = 0

                    '完了フラグ
                    Dim finished As Boolean = False

                    '色指定セル
                    Dim colPos As Integer = 1

                    ' Every used row is read in columns 1, 4, 7 and 10 in turn, one column per
                    ' three-column step; the Do ends once colPos passes 10.
                    Do

                        '行ループ
                        For rowPos As Integer = 1 To workSheet.UsedRange.Rows.Count

                            'グループ名を調べる
                            Dim wkGroupNumber As String = If(workSheet.Cells(rowPos, colPos).Value Is Nothing, "", workSheet.Cells(rowPos, colPos).Value.ToString)

                            'グループ名の取得ができた場合
                            If wkGroupNumber <> "" AndAlso IsNumeric(wkGroupNumber) Then

                                '対象グループに住戸がある場合True
                                Dim targetFlg As Boolean = False

                                '押印対象外物件
                                Dim isGoukei As Boolean = False
                                ' In any mode other than 新規, a row starts as not stamped and is
                                ' painted dark grey. That changes only if a unit in the matching
                                ' group has this page key in ModifyItems.
                                If Me._document.Properties.ProjectFileMode <> ProjectFileModeKeys.新規 Then
                                    isGoukei = True
                                End If

                                ' On auto-grouped pages the cell holds a display number, so it is
                                ' translated through _displayToArranged; a number with no entry
                                ' becomes "", and that matches no group.
                                Dim matchNumber As String = wkGroupNumber
                                Dim arrangedNumber As Integer
                                If Me._autoGroupings Then
                                    matchNumber = If(Me._displayToArranged.TryGetValue(CInt(wkGroupNumber), arrangedNumber), arrangedNumber.ToString, "")
                                End If

                                '対象グループがある場合
                                For Each tGr As Group In docs.Groups
                                    ' isGoukei is recomputed for each group visited, and the loop
                                    ' exits on a match, so the value left afterwards belongs to
                                    ' the matched group.
                                    tGr.Activate()
                                    isGoukei = (Me._document.Properties.ProjectFileMode <> ProjectFileModeKeys.新規)

                                    If Me._document.Properties.ProjectFileMode <> ProjectFileModeKeys.新規 Then
                                        For Each room As DiagramRoom In tGr.UnitList
                                            ' A group counts as stamped only when at least one of
                                            ' its units has a ModifyRoom whose ModifyItems list
                                            ' this page key; one such unit clears isGoukei for the
                                            ' whole group.
                                            Dim mRoom As ModifyRoom = Me._document.ModifyRooms.TryCurrentRoomItem(room)
                                            If mRoom IsNot Nothing Then
                                                If mRoom.ModifyItems.Contains(workPageKey) = True Then
                                                    isGoukei = False
                                                    Exit For
                                                End If
                                            End If
                                        Next
                                    End If

                                    ' _autoGroupings is set only by UpdateVirtualExcelSheet, so
                                    ' that must run first. Auto-grouped pages compare the group
                                    ' behind the cell's display number with ArrangedGroupNumber,
                                    ' other pages compare the cell with Number.
                                    Dim targetNumber As Integer = If(Me._autoGroupings, tGr.ArrangedGroupNumber, tGr.Number)

                                    If matchNumber = targetNumber.ToString Then
                                        '対象グループの場合、住戸の有無を判定
                                        targetFlg = If(tGr.UnitList.Count > 0, True, False)
                                        Exit For
                                    End If
                                Next

                                '住戸がある対象グループの場合のみ
                                If targetFlg = True Then

                                    '色を付ける
                                    Dim cell As Belsara.ExcelLateBinding.Range = workSheet.Cells(rowPos, colPos)

                                    '色指定オブジェクトの作成
                                    Dim groupColor As GroupColorInformation = Me._document.Root.AppConfig.GroupColorInformations(CInt(wkGroupNumber))

                                    ' The colour entry is chosen by the number shown in the cell,
                                    ' the same display number used to colour the detail rows.
                                    Dim range As Belsara.ExcelLateBinding.Range = workSheet.Range(rowPos, colPos, rowPos, colPos)

                                    ' In non-新規 projects, groups with no stamped unit are filled
                                    ' dark grey. All other groups get their configured back
                                    ' colour, fill pattern and pattern colour.
                                    If isGoukei = True Then
                                        '押印対象外(集計図)

                                        '色指定オブジェクトの作成
                                        range.Interior.Color = System.Drawing.ColorTranslator.ToOle(Color.DarkGray)
                                    Else
                                        '通常のグループ
                                        range.Interior.Color = System.Drawing.ColorTranslator.ToOle(groupColor.PrintBackColor)
                                        range.Interior.Pattern = Me.FillConvert(groupColor.PrintFillPattern)
                                        range.Interior.PatternColor = System.Drawing.ColorTranslator.ToOle(groupColor.PrintForeColor)
                                    End If

                                    cntGroup += 1

                                End If

                            End If

                        Next

                        If finished = True Then
                            'ループ脱出
                            Exit Do
                        End If

                        colPos = colPos + 3

                        If colPos > 10 Then
                            Exit Do
                        End If

                    Loop

                Catch ex As Exception
                    Dim errmes As String = ex.Message
                End Try

            Finally
                docs.PrintingFlg = False
            End Try

        End Sub

        ''' <summary>
        ''' 塗り潰しパターン変換
        ''' </summary>
        ''' <param name="vb6Fill"></param>
        Private Function FillConvert(ByVal vb6Fill As FillPatternKeys) As Belsara.ExcelLateBinding.XlMaskStyle
            ' Transparent is drawn as solid, Cross as a checker pattern and DiagonalCross as a
            ' light trellis; a key not listed here falls through to End Function and returns the
            ' enum's default value.
            Select Case vb6Fill
                Case ZALLALOR.FillPatternKeys.None
                    Return Belsara.ExcelLateBinding.XlMaskStyle.xlNone
                Case ZALLALOR.FillPatternKeys.Solid
                    Return Belsara.ExcelLateBinding.XlMaskStyle.xlSolid
                Case ZALLALOR.FillPatternKeys.Transparent
                    Return Belsara.ExcelLateBinding.XlMaskStyle.xlSolid
                Case ZALLALOR.FillPatternKeys.HorizontalLine
                    Return Belsara.ExcelLateBinding.XlMaskStyle.xlHorizontal
                Case ZALLALOR.FillPatternKeys.VerticalLine
                    Return Belsara.ExcelLateBinding.XlMaskStyle.xlVertical
                Case ZALLALOR.FillPatternKeys.UpwardDiagonal
                    Return Belsara.ExcelLateBinding.XlMaskStyle.xlUp
                Case ZALLALOR.FillPatternKeys.DownwardDiagonal
                    Return Belsara.ExcelLateBinding.XlMaskStyle.xlDown
                Case ZALLALOR.FillPatternKeys.Cross
                    Return Belsara.ExcelLateBinding.XlMaskStyle.xlChecker
                Case ZALLALOR.FillPatternKeys.DiagonalCross
                    Return Belsara.ExcelLateBinding.XlMaskStyle.xlLightTrellis
            End Select
        End Function

        ''' <summary>
        ''' グループの詳細を保持するクラス
        ''' </summary>
        Private Class GroupInformation

            ''' <summary>
            ''' 表示用グループ番号
            ''' </summary>
            Public Number As Integer = 0

            ''' <summary>
            ''' 自動割り当てグループ番号
            ''' </summary>
            Public GroupNumber As Integer = 0

            ''' <summary>
            ''' 住戸番号
            ''' </summary>
            Public Rooms As New List(Of DiagramRoom)

            ''' <summary>
            ''' 設計内容
            ''' </summary>
            Public Summary As String = ""
        End Class

    End Class


End Namespace
