' Builds the printed evaluation-item sheet: building-wide options, then one row of check marks per
' dwelling unit, then a ground-liquefaction information block. makeList picks the template keys
' when the object is constructed. UpdateVirtualExcelSheet then fills a virtual sheet with ■/□
' marks, grows the unit table one row per unit, and breaks pages with copied footnote rows. It
' also stores the table's start row and its column span in fields. UpdateWorkSheet reads those
' fields afterwards to put a □/■ drop-down list on the real worksheet, so it must run after
' UpdateVirtualExcelSheet on the same instance.
Imports Belsara.VirtualExcel
Imports Belsara.FixedDataObjects
Imports Belsara.DocumentObjects
Namespace Belsara.PrintDocumentObjects
    ''' <summary>
    ''' PrintSheetOfConstructionApplication2EvaluationItem
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> Public Class PrintSheetOfConstructionApplication2EvaluationItem
        Inherits Belsara.PrintDocumentObjects.PrintSheetExportBase

#Region "定数終了"

        ''' <summary>
        ''' Values double as template cell keys for GetRow/GetCol and are cast straight to
        ''' EvaluationItemTypeKeys, so each evaluation-item value must equal its
        ''' EvaluationItemTypeKeys number. 火災2_1 and 防犯10_1 also mark the unit table's first row
        ''' and its first and last columns, so renumbering moves the unit table.
        ''' </summary>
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
            空気6_3 = 62
            光視7_1 = 70
            光視7_2 = 71
            音8_1 = 80
            音8_2 = 81
            音8_3 = 82
            音8_4 = 83
            高齢9_1 = 90
            高齢9_2 = 91
            防犯10_1 = 100
            通しNo = 200
            住戸番号 = 201
            下注釈始 = 900
            下注釈終 = 901
            改ページ = 902
            ''' <summary>
            ''' Only the row of this key is read, to find where the page's usable table height ends.
            ''' </summary>
            PageEnd = 999
        End Enum

        ''' <summary>
        ''' Written in the merged title row that opens the liquefaction block after the last unit.
        ''' </summary>
        Private Const _liquefyTitleText As String = "【地盤の液状化に関する情報提供】"
        ''' <summary>
        ''' Label of the "no information" option; in UpdateWorkSheet it also marks the last row that
        ''' gets a drop-down.
        ''' </summary>
        Private Const _liquefyInfoNotOfferText As String = "地盤の液状化に関する情報提供を行わない"
        ''' <summary>
        ''' Single-line "offer" label, used only in new-application mode, where the block has 3
        ''' rows.
        ''' </summary>
        Private Const _liquefyInfoOfferText As String = "地盤の液状化に関する情報提供を行う（情報提供の内容は申出書（別添）による）"
        ''' <summary>
        ''' The "offer" label in non-new modes; the two sub-option rows below it use
        ''' _liquefyInfoText_2 and _liquefyInfoText_3.
        ''' </summary>
        Private Const _liquefyInfoText_1 As String = "地盤の液状化に関する情報提供を行う"
        Private Const _liquefyInfoText_2 As String = "情報提供の内容は申出書（別添）による"
        Private Const _liquefyInfoText_3 As String = "情報提供の内容は設計住宅性能評価と同じ"
#End Region '定数終了

#Region "フィールド終了"
        ''' <summary>
        ''' Returned by BookBase; it is the same object that the base constructor receives.
        ''' </summary>
        Private _parentBookObject As Belsara.PrintDocumentObjects.PrintDocumentBase
        ''' <summary>
        ''' Evaluation items marked once for the whole building, each in its own fixed template
        ''' cell.
        ''' </summary>
        Private _buildingKeys As List(Of CellKey) = Nothing
        ''' <summary>
        ''' Evaluation items repeated on every unit row, in the order of their template columns.
        ''' </summary>
        Private _unitKeys As List(Of CellKey) = Nothing
        Private _isModify As Boolean = False

        ''' <summary>
        ''' These three fields are set by UpdateVirtualExcelSheet and read later by UpdateWorkSheet.
        ''' They stay 0 until the virtual sheet has been written.
        ''' </summary>
        Private _unitStartCol As Integer = 0
        Private _unitEndCol As Integer = 0
        Private _startRow As Integer = 0
#End Region

#Region "初期設定"

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="PrintDocumentOfConstructionApplication">PrintDocumentOfConstructionApplication</param>
        ''' <param name="pageNumber">改訂ページ数</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal PrintDocumentOfConstructionApplication As Belsara.PrintDocumentObjects.PrintDocumentBase _
                       , ByVal pageNumber As Belsara.PrintDocumentObjects.PrintSheetBase.PageNumber)

            ' makeList reads _document.Properties, so _document must already be set when the base
            ' constructor returns.
            MyBase.New(PrintDocumentOfConstructionApplication, pageNumber)
            Me._parentBookObject = PrintDocumentOfConstructionApplication

            makeList()
        End Sub

        ''' <summary>
        ''' 親ドキュメント
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property BookBase() As Belsara.PrintDocumentObjects.PrintDocumentBase
            Get
                Return Me._parentBookObject
            End Get
        End Property

        ''' <summary>
        ''' シート名（新シート）
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                ' The null check lets the name be asked for before a document is attached; from
                ' the third-period timing onwards, a suffixed template sheet is chosen.
                If Me._document IsNot Nothing _
                    AndAlso (Me._document.Properties.TimingOfApplication >= TimingOfApplicationKeys.第3期_20220801_変更後) Then
                    Return "第二面（別紙７）" & "20221001以降"
                End If
                Return "第二面（別紙７）"
            End Get
        End Property

        ''' <summary>
        ''' シート名（変更申請）
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property ChangeSheetName() As String
            Get
                ' Change applications always use the unsuffixed sheet name, whatever the timing.
                Return "第二面（別紙７）"
            End Get
        End Property

#End Region '初期設定

#Region "作成処理"

        ''' <summary>
        ''' リスト生成（テンプレートシートにのみ存在する項目を列挙）
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub makeList()
            '共通
            If Me._buildingKeys Is Nothing Then
                ' Each list is created once and cleared on later calls, so repeated calls do not
                ' add duplicate keys.
                Me._buildingKeys = New List(Of CellKey)

            Else
                Me._buildingKeys.Clear()

            End If
            Me._buildingKeys.Add(CellKey.構造1_2)
            Me._buildingKeys.Add(CellKey.構造1_4)
            Me._buildingKeys.Add(CellKey.構造1_5)
            ' Only 火災2_5 and 火災2_6 of the fire group are building-wide; the other fire items are
            ' per unit.
            Me._buildingKeys.Add(CellKey.火災2_5)
            Me._buildingKeys.Add(CellKey.火災2_6)

            '住戸単位
            If Me._unitKeys Is Nothing Then
                Me._unitKeys = New List(Of CellKey)

            Else
                Me._unitKeys.Clear()

            End If
            Me._unitKeys.Add(CellKey.火災2_1)
            Me._unitKeys.Add(CellKey.火災2_2)
            Me._unitKeys.Add(CellKey.火災2_3)
            Me._unitKeys.Add(CellKey.火災2_4)
            Me._unitKeys.Add(CellKey.火災2_7)
            Me._unitKeys.Add(CellKey.維持4_4)
            ' From the third-period timing onwards, the two thermal-environment columns are left
            ' out of the unit rows.
            If Me._document.Properties.TimingOfApplication < TimingOfApplicationKeys.第3期_20220801_変更後 Then
                Me._unitKeys.Add(CellKey.温熱5_1)
                Me._unitKeys.Add(CellKey.温熱5_2)
            End If
            Me._unitKeys.Add(CellKey.空気6_1)
            Me._unitKeys.Add(CellKey.空気6_2)
            Me._unitKeys.Add(CellKey.空気6_3)
            Me._unitKeys.Add(CellKey.光視7_1)
            Me._unitKeys.Add(CellKey.光視7_2)
            Me._unitKeys.Add(CellKey.音8_1)
            Me._unitKeys.Add(CellKey.音8_2)
            Me._unitKeys.Add(CellKey.音8_3)
            Me._unitKeys.Add(CellKey.音8_4)
            Me._unitKeys.Add(CellKey.高齢9_1)
            Me._unitKeys.Add(CellKey.高齢9_2)
            Me._unitKeys.Add(CellKey.防犯10_1)

        End Sub

#End Region '作成処理

#Region "仮想シート処理"

        ''' <summary>
        ''' 仮想シート書き込み処理
        ''' </summary>
        ''' <param name="exSheet">仮想シート</param>
        ''' <returns>true=書き込み正常終了 /false=書き込み失敗</returns>
        ''' <remarks></remarks>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            ' Header and footer go first; the unit loop below only inserts and copies rows.
            HeaderFooterWrite(exSheet)

            Dim blnIsChecked As Boolean = False

            For Each key As CellKey In Me._buildingKeys
                ' Building-level states are read by casting the key, so every building key must
                ' exist in the document's selected states.
                blnIsChecked = Me._document.EvaluationItemSelectedStates(CType(key, EvaluationItemTypeKeys)).Selected
                exSheet.SetValue(key, If(blnIsChecked = True, "■", "□"))

            Next

            ' Collects the units to print, keeping the order of ToOrderItems. Only rooms flagged
            ' as valid units are kept.
            Dim unitRooms As List(Of ZALLALOR.DiagramRoom) = New List(Of ZALLALOR.DiagramRoom)

            For Each diagramRoom As ZALLALOR.DiagramRoom In Me._document.DiagramRoot.Rooms.ToOrderItems()
                If diagramRoom.IsValidUnit = True Then
                    Dim checkFlg As Boolean = True
                    ' In the two change modes, a unit is printed only if a ModifyRoom has a
                    ' current room with the same Text. The match is by text, so units with the
                    ' same name all match.
                    If Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 OrElse Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                        '変更
                        checkFlg = False
                        For Each modifyRoom As Belsara.DocumentObjects.ModifyRoom In Me._document.ModifyRooms
                            If modifyRoom.CurrentRoom IsNot Nothing AndAlso diagramRoom.Text = modifyRoom.CurrentRoom.Text Then
                                checkFlg = True
                                Exit For
                            End If
                        Next
                    End If
                    If checkFlg = True Then
                        unitRooms.Add(diagramRoom)
                    End If
                End If
            Next
            ' If the count is zero, the loop below never runs, so neither the unit rows nor the
            ' liquefaction block are written.
            Dim unitCount As Integer = unitRooms.Count             '住戸数
            '記入開始行位置
            Me._startRow = exSheet.GetRow(CellKey.火災2_1)

            '記入開始列位置
            Me._unitStartCol = exSheet.GetCol(CellKey.火災2_1)
            '記入終了列位置
            Me._unitEndCol = exSheet.GetCol(CellKey.防犯10_1)
            '全行数
            Dim allrows As Integer = exSheet.GetRow(CellKey.PageEnd) - Me._startRow + 1
            '最終行
            Dim lastRow As Integer = exSheet.GetRow(CellKey.下注釈始)
            '最終行
            Dim sumRows As Integer = exSheet.GetRow(CellKey.下注釈終)
            '注釈行の行数
            Dim flowersRows As Integer = sumRows - lastRow + 1
            '書き込み中行位置
            Dim row As Integer = 0
            '書いた住戸数
            Dim writeUnitCount As Integer = 0
            '書いたページ数
            Dim writePageCount As Integer = 0
            ' Sheet row from which the footnote rows are copied onto later pages; it is set at the
            ' first page break.
            Dim rowInBeforePage As Integer = 0

            Dim isNew As Boolean = (Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.新規)

            ' New applications use a title row plus two option rows (3 in all). Change modes add a
            ' second row of sub-options, making 4.
            Dim liquefyRowCount As Integer = (If(isNew, 3, 4))      '液状化項目の行数

            ' True when all units and the liquefaction block fit on one page; page-break handling
            ' is then skipped.
            Dim checkTail As Boolean = (unitCount + liquefyRowCount <= allrows)
            Dim isPageChange As Boolean = False     'ページの切り替わり時に1
            Dim topRow As Integer = 0

            ' Sets how many units go on a page before a break (topRow). For example, with allrows
            ' 20, a new application (3 block rows) and 18 units: the difference is 2, which lies
            ' within 0..2, so topRow is 17. The page takes 17 units, and the 18th moves to page 2
            ' with the block. With 45 units the difference is negative, so topRow stays 20.
            Dim monthEndRowNum As Integer = allrows - unitCount

            If monthEndRowNum >= 0 AndAlso monthEndRowNum <= (liquefyRowCount - 1) Then
                topRow = (allrows - liquefyRowCount)
            Else
                topRow = allrows          '改ページ可能な最終行（1ページの）
            End If

            '仮想シートに記入
            Dim pageDokoroIdx As Integer = unitCount \ allrows     '何ページか
            Dim finishCount_atPage As Integer = 0       'ページに書いた件数
            For Each diagramRoom As ZALLALOR.DiagramRoom In unitRooms
                If checkTail = False Then
                    isPageChange = False
                    ' On the page given by pageDokoroIdx, the break limit is lowered so the
                    ' liquefaction block can follow. With 45 units and 20 rows, this happens from
                    ' unit 42 on, so page 3 breaks after 17 units.
                    If allrows = topRow AndAlso writePageCount = pageDokoroIdx Then
                        topRow = allrows - liquefyRowCount
                    End If
                    ' A break happens only when the page already holds topRow units; the check is
                    ' made before the next unit is written.
                    If finishCount_atPage > 0 AndAlso finishCount_atPage = topRow Then
                        isPageChange = True
                    End If
                End If
                If isPageChange = True Then
                    writePageCount += 1
                    finishCount_atPage = 0

                    ' The break closes the last unit row with a bottom border across every column
                    ' up to the last unit column.
                    For colIdx As Integer = 0 To exSheet.GetCol(CellKey.防犯10_1)
                        exSheet.Cell(Me._startRow + row - 1, colIdx).Attr.LineBottom = 33554432
                    Next
                    ' At the first break, the footnote rows already under the table are skipped
                    ' over and their position is recorded. At later breaks, those rows are copied
                    ' below the page's last unit.
                    If writePageCount > 1 Then
                        For copyRow As Integer = 0 To flowersRows - 1
                            exSheet.XlBook.RowCopy(rowInBeforePage + copyRow, Me._startRow + row - 1)
                            row += 1
                        Next
                    Else
                        rowInBeforePage = Me._startRow + row - 1
                        row += flowersRows
                    End If

                    ' Starts a new printed page and copies the first unit row's format onto the
                    ' page's first row.
                    exSheet.XlBook.Pos(0, Me._startRow + row - 1).Break = True
                    exSheet.PageCountOfVertical += 1
                    exSheet.XlBook.RowCopy(Me._startRow, Me._startRow + row - 1)
                ElseIf row > 0 Then
                    ' The first unit fills the template row. Each later unit on the same page
                    ' inserts a row, which pushes the footnote rows down.
                    exSheet.InsertRow((Me._startRow + row), 1)
                End If
                ' The serial number runs through all pages; offset row is counted from the key's
                ' own template row.
                exSheet.SetValue(CellKey.通しNo, row, 0, CDec(writeUnitCount + 1))
                '住戸番号の記入
                exSheet.SetValue(CellKey.住戸番号, row, 0, diagramRoom.Text)

                For Each key As CellKey In Me._unitKeys
                    blnIsChecked = False
                    ' The 光視7_2 column shows the unit's 光視7_1 selection, not a state of its own.
                    If key = CellKey.光視7_2 Then
                        '光視環境
                        blnIsChecked = diagramRoom.EvaluationItemSelectedStates(EvaluationItemTypeKeys.光視7_1).Selected
                    ElseIf key = CellKey.空気6_3 AndAlso (Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Or Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.変更) Then
                        blnIsChecked = False
                    Else
                        ' Items missing from the unit's states stay □ instead of failing on
                        ' lookup.
                        If diagramRoom.EvaluationItemSelectedStates.Contains(CType(key, EvaluationItemTypeKeys)) Then
                            blnIsChecked = diagramRoom.EvaluationItemSelectedStates(CType(key, EvaluationItemTypeKeys)).Selected
                        Else
                            'なにもしない
                        End If
                    End If

                    exSheet.SetValue(key, row, 0, If(blnIsChecked = True, "■", "□"))

                Next

                row += 1
                writeUnitCount += 1
                finishCount_atPage += 1
                ' The block is added after the last unit only, so it appears once, on the final
                ' page.
                If writeUnitCount = unitCount Then
                    For ip As Integer = 0 To exSheet.GetCol(CellKey.防犯10_1)
                        exSheet.Cell(Me._startRow + row - 1, ip).Attr.LineBottom = 33554432
                    Next

                    ' When everything fits on one page, the block starts right after the last
                    ' unit; otherwise it starts one row lower.
                    Dim insertRowPos As Integer = 0
                    If checkTail = True Then
                        insertRowPos = Me._startRow + row
                    Else
                        insertRowPos = Me._startRow + row + 1
                    End If

                    exSheet.InsertRow(insertRowPos, liquefyRowCount)
                    ' The one-page layout reuses an empty row. The old serial number and
                    ' last-column value are cleared, and inner borders are removed so that the
                    ' merged title row reads as one cell.
                    If checkTail = True Then
                        exSheet.SetValue(CellKey.通しNo, row, 0, "")
                        exSheet.Cell(Me._startRow + row, exSheet.GetCol(CellKey.通しNo)).Attr.LineBottom = 0
                        exSheet.Cell(Me._startRow + row, exSheet.GetCol(CellKey.通しNo)).Attr.LineRight = 0

                        exSheet.SetValue(CellKey.防犯10_1, row, 0, "")
                        exSheet.Cell(Me._startRow + row, exSheet.GetCol(CellKey.防犯10_1)).Attr.LineBottom = 0
                        exSheet.Cell(Me._startRow + row, exSheet.GetCol(CellKey.防犯10_1)).Attr.LineLeft = 0
                        exSheet.Cell(Me._startRow + row, exSheet.GetCol(CellKey.高齢9_2)).Attr.LineRight = 0
                    End If
                    exSheet.SetValue(CellKey.通しNo, row, 0, _liquefyTitleText)
                    Dim jointTopCol As Integer = exSheet.GetCol(CellKey.通しNo)
                    Dim jointBottomCol As Integer = exSheet.GetCol(CellKey.防犯10_1)

                    ' The title cell spans from the serial-number column to the last unit column.
                    exSheet.JointCell(jointTopCol, Me._startRow + row, jointBottomCol, Me._startRow + row)

                    For lineCol As Integer = jointTopCol To jointBottomCol
                        exSheet.Cell(Me._startRow + row, lineCol).Attr.LineBottom = 117440512
                        exSheet.Cell(Me._startRow + row + 1, lineCol).Attr.LineTop = 0
                    Next
                    ' Draws the block's outer frame: a bottom border under its last row, and left
                    ' and right borders on each of its rows.
                    For ip As Integer = 0 To exSheet.GetCol(CellKey.防犯10_1)
                        exSheet.Cell(Me._startRow + row + liquefyRowCount - 1, ip).Attr.LineBottom = 33554432
                    Next
                    For ip As Integer = 0 To liquefyRowCount - 1
                        exSheet.Cell(Me._startRow + row + ip, exSheet.GetCol(CellKey.通しNo)).Attr.LineLeft = 33554432
                        exSheet.Cell(Me._startRow + row + ip, exSheet.GetCol(CellKey.防犯10_1)).Attr.LineRight = 33554432
                    Next
                    exSheet.Cell(Me._startRow + row, jointTopCol).Attr.PosHorz = 22
                    exSheet.Cell(Me._startRow + row, jointTopCol).Attr.FontPoint = 10
                    exSheet.Cell(Me._startRow + row, jointTopCol).RowHeight = 18
                    ' Each option row reuses the unit-table columns 火災2_1 and 空気6_1 for its check
                    ' mark, and 火災2_2 and 空気6_2 for its label.
                    Dim liquefyinfo As Boolean = Me._document.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.地盤の液状化に関する情報提供)

                    If isNew Then
                        ' The "offer" and "no information" rows always show opposite marks, so
                        ' exactly one is ■.
                        exSheet.SetValue(CellKey.火災2_1, row + 1, 0, If(liquefyinfo = True, "■", "□"))
                        exSheet.Cell(Me._startRow + row + 1, exSheet.GetCol(CellKey.火災2_1)).Attr.PosHorz = 23
                        exSheet.SetValue(CellKey.火災2_2, row + 1, 0, _liquefyInfoOfferText)
                        exSheet.Cell(Me._startRow + row + 1, exSheet.GetCol(CellKey.火災2_2)).Attr.FontPoint = 9

                        exSheet.SetValue(CellKey.火災2_1, row + 2, 0, If(liquefyinfo = True, "□", "■"))
                        exSheet.Cell(Me._startRow + row + 2, exSheet.GetCol(CellKey.火災2_1)).Attr.PosHorz = 23
                        exSheet.SetValue(CellKey.火災2_2, row + 2, 0, _liquefyInfoNotOfferText)
                        exSheet.Cell(Me._startRow + row + 2, exSheet.GetCol(CellKey.火災2_2)).Attr.FontPoint = 9
                    Else
                        exSheet.SetValue(CellKey.火災2_1, row + 1, 0, If(liquefyinfo = True, "■", "□"))
                        exSheet.Cell(Me._startRow + row + 1, exSheet.GetCol(CellKey.火災2_1)).Attr.PosHorz = 23
                        exSheet.SetValue(CellKey.火災2_2, row + 1, 0, _liquefyInfoText_1)
                        exSheet.Cell(Me._startRow + row + 1, exSheet.GetCol(CellKey.火災2_2)).Attr.FontPoint = 9

                        ' The two sub-options below "offer" can be ■ only when offering is
                        ' selected. Then "per the application form" follows hearing and "same as
                        ' design evaluation" shows the opposite. Without liquefaction information,
                        ' both are □.
                        Dim hearing As Boolean = Me._document.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.液状化情報は申出書による)
                        If liquefyinfo = True Then
                            exSheet.SetValue(CellKey.空気6_1, row + 1, 0, If(hearing = True, "■", "□"))
                        Else
                            exSheet.SetValue(CellKey.空気6_1, row + 1, 0, "□")
                        End If

                        exSheet.Cell(Me._startRow + row + 1, exSheet.GetCol(CellKey.空気6_1)).Attr.PosHorz = 23
                        exSheet.SetValue(CellKey.空気6_2, row + 1, 0, _liquefyInfoText_2)
                        exSheet.Cell(Me._startRow + row + 1, exSheet.GetCol(CellKey.空気6_2)).Attr.FontPoint = 9

                        If liquefyinfo = True Then
                            exSheet.SetValue(CellKey.空気6_1, row + 2, 0, If(hearing = True, "□", "■"))
                        Else
                            exSheet.SetValue(CellKey.空気6_1, row + 2, 0, "□")
                        End If
                        exSheet.Cell(Me._startRow + row + 2, exSheet.GetCol(CellKey.空気6_1)).Attr.PosHorz = 23
                        exSheet.SetValue(CellKey.空気6_2, row + 2, 0, _liquefyInfoText_3)
                        exSheet.Cell(Me._startRow + row + 2, exSheet.GetCol(CellKey.空気6_2)).Attr.FontPoint = 9

                        ' The last option row of the block holds the "no information" choice.
                        exSheet.SetValue(CellKey.火災2_1, row + 3, 0, If(liquefyinfo = True, "□", "■"))
                        exSheet.Cell(Me._startRow + row + 3, exSheet.GetCol(CellKey.火災2_1)).Attr.PosHorz = 23
                        exSheet.SetValue(CellKey.火災2_2, row + 3, 0, _liquefyInfoNotOfferText)
                        exSheet.Cell(Me._startRow + row + 3, exSheet.GetCol(CellKey.火災2_2)).Attr.FontPoint = 9

                    End If

                    ' row moves past the block so that any footnote copy lands below it.
                    row += liquefyRowCount

                    ' Pages after the first get the footnote rows copied from rowInBeforePage; a
                    ' single page keeps the template's own footnotes.
                    If writePageCount > 0 Then

                        For copyRow As Integer = 0 To flowersRows - 1
                            exSheet.XlBook.RowCopy(rowInBeforePage + copyRow, Me._startRow + row - 1)
                            row += 1
                        Next
                    End If
                End If
            Next

            ' The method returns True on every path; no failure result is produced here.
            Return True
        End Function

#End Region '仮想シート処理

#Region "ワークシート処理"

        ''' <summary>
        ''' ワークシートへの書き込み処理
        ''' </summary>
        ''' <param name="workSheet">書き込み対象のワークシート</param>
        ''' <remarks></remarks>
        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)
            Dim updateRange As Belsara.ExcelLateBinding.Range = Nothing

            With workSheet
                '使用中の範囲の値をすべて取得する
                updateRange = .UsedRange
                ' All cell values are read in one call into an array, and the rows are scanned in
                ' memory.
                Dim usedValues(,) As Object = updateRange.Value
                updateRange.Dispose()

                Dim startRow As Integer = 0

                ' Adds one to the zero-based start row stored by UpdateVirtualExcelSheet to get
                ' the worksheet's row number.
                startRow = (Me._startRow + 1)

                Dim unitCount As Integer = 0
                Dim endRow As Integer = 0

                unitCount = startRow
                endRow = usedValues.GetLength(0)
                ' Validation list source: the drop-down offers exactly these two marks.
                Dim selection As String = "□,■"
                Dim isExit As Boolean = False

                For row As Integer = startRow To endRow
                    ' Each row is classified by the value at column _unitStartCol + 1. Empty cells
                    ' are skipped, so spacer rows get no validation.
                    If usedValues(row, _unitStartCol + 1) IsNot Nothing Then
                        Select Case usedValues(row, _unitStartCol + 1).ToString()
                            Case "■", "□"
                                ' Unit rows get the drop-down across the whole span from the first
                                ' to the last unit column.
                                updateRange = .Range(row, _unitStartCol, row, _unitEndCol)
                            Case _liquefyInfoOfferText
                                updateRange = .Range(row, _unitStartCol, row, _unitStartCol)
                            ' The non-new "offer" row also gets a drop-down on the cell seven
                            ' columns right of the start column, in this row and the next (two
                            ' rows).
                            Case _liquefyInfoText_1
                                updateRange = .Range(row, _unitStartCol, row, _unitStartCol)
                                With .Range(row, _unitStartCol + 7, row + 1, _unitStartCol + 7)
                                    .Validation.Delete()
                                    .Validation.Add(Belsara.ExcelLateBinding.Validation.XlDVTypeEnum.xlValidateList _
                                                    , Belsara.ExcelLateBinding.Validation.XlDVAlertStyleEnum.xlValidAlertWarning _
                                                    , Belsara.ExcelLateBinding.Validation.XlFormatConditionOperatorEnum.xlEqual _
                                                    , selection, "")
                                    .Dispose()
                                End With
                            ' After the "no information" row, the scan stops, so rows below it,
                            ' such as footnotes, get no validation.
                            Case _liquefyInfoNotOfferText
                                updateRange = .Range(row, _unitStartCol, row, _unitStartCol)
                                isExit = True
                        End Select
                        If updateRange IsNot Nothing Then
                            With updateRange
                                ' Any existing validation is deleted first, because adding a
                                ' second rule to a cell that already has one would fail.
                                .Validation.Delete()
                                .Validation.Add(Belsara.ExcelLateBinding.Validation.XlDVTypeEnum.xlValidateList _
                                                , Belsara.ExcelLateBinding.Validation.XlDVAlertStyleEnum.xlValidAlertWarning _
                                                , Belsara.ExcelLateBinding.Validation.XlFormatConditionOperatorEnum.xlEqual _
                                                , selection, "")
                                .Dispose()
                            End With
                        End If
                        If isExit Then
                            Exit For
                        End If
                    End If
                Next
                If updateRange IsNot Nothing Then updateRange.Dispose()

            End With
            ' The worksheet passed in is disposed here, so callers must not use it after this
            ' call.
            If workSheet IsNot Nothing Then workSheet.Dispose()

        End Sub

#End Region 'ワークシート処理

    End Class


End Namespace
