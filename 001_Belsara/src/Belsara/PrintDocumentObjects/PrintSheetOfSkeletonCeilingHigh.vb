' Builds a table of per-unit layer values from the document's unit renewal data and writes it into
' a virtual Excel sheet, one block of rows per group of units. UpdateVirtualExcelSheet reads one
' record per design entry, then runs the list through grouping, pickupFloor, groupSort and
' lineBranch in that order. Those passes merge records whose layer values all match, compress each
' floor list into runs, order the blocks by numeric group number and split each block into
' printLine rows. The rows are written at positions found from key cells in the template. Whenever
' a page's row quota is reached, a block of template rows is copied in and a page break is
' recorded. unitSort and getFloorValue are helpers that order unit names by the diagram's room
' order and trim floor labels.
#Region "Imports"

Imports Belsara.DocumentObjects
Imports ZALLALOR
Imports Belsara.VirtualExcel
#End Region

Namespace Belsara.PrintDocumentObjects
    ''' <summary>
    ''' Sheet whose three overrides are BookBase and SheetName, which return what the constructor
    ''' stored, and UpdateVirtualExcelSheet, which does all of the sheet's work.
    ''' </summary>
    <Serializable()> _
    Public Class PrintSheetOfSkeletonCeilingHigh
        Inherits PrintSheetBase

        ''' <summary>
        ''' Passes both arguments on to PrintSheetBase and keeps the parent document so BookBase can
        ''' return it; the sheet name is fixed and does not depend on either argument.
        ''' </summary>
        Sub New(ByVal printDocumentOfEvaluation As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber)

            MyBase.New(printDocumentOfEvaluation, pageNumber)
            _parentBookObject = printDocumentOfEvaluation
            _sheetName = "躯体天井高一覧表"

        End Sub
#Region "フィールド"
        ''' <summary>
        ''' Number of data rows per page: the row distance from the group-number key down to the
        ''' tailOfPage key, set before the write loop uses it as the Mod divisor. A value of zero
        ''' would make that Mod throw, so the tail key must sit below the data key.
        ''' </summary>
        Private _recordsOfPage As Integer
        Private _parentBookObject As PrintDocumentBase
        Private _sheetName As String = ""
        ''' <summary>
        ''' Key values placed in the template sheet. GetRow looks up a key's row, and SetValue is
        ''' called with a key and a row offset for each column. tailOfPage only marks where a page's
        ''' data area ends and is never written to.
        ''' </summary>
        Private Enum CellKeys
            tailOfPage = 999
            グループ番号 = 1000
            タイプ名 = 1010
            住戸番号 = 1020
            階 = 1030
            階高 = 1040
            躯体天井高_対象住戸床レベル差 = 1100
            躯体天井高_上階床レベル差 = 1110
            躯体天井高_上階スラブ符号 = 1120
            躯体天井高_上階床厚 = 1130
            躯体天井高_設計値 = 1140
            躯体天井高_低減値 = 1150
            躯体天井高_表示値 = 1160

            最低部室_対象住戸床レベル差 = 1200
            最低部室_上階床レベル差 = 1210
            最低部室_上階スラブ符号 = 1220
            最低部室_上階梁成床厚 = 1230
            最低部室_内法高さ_設計値 = 1240
            最低部室_内法高さ_低減値 = 1250
            最低部室_内法高さ_表示値 = 1260

            最低部室_部位_梁 = 1270
            最低部室_部位_傾斜屋根 = 1280
            最低部室_部位_その他 = 1290
            住戸専用部_壁の有無 = 1300
            住戸専用部_柱の有無 = 1310

        End Enum
        ''' <summary>
        ''' Values of one layer of a unit, all held as text so grouping can compare them with plain
        ''' string equality. 層番号 counts layers from 1, and the check fields hold "■" or an empty
        ''' string rather than the stored flag.
        ''' </summary>
        Private Structure detail               'レコードの準構造体

            Dim 層番号 As Integer '1がスラブ上端
            Dim 階高 As String 'DocumentUnitRenewal2.設計内容数
            Dim 躯体天井高_対象住戸床レベル差 As String 'DocumentUnitRenewal2.躯体天井高_対象住戸床レベル差
            Dim 躯体天井高_上階床レベル差 As String 'DocumentUnitRenewal2.躯体天井高_上階床レベル差
            Dim 躯体天井高_上階スラブ符号 As String 'DocumentUnitRenewal2.躯体天井高_上階スラブ符号
            Dim 躯体天井高_上階床厚 As String 'DocumentUnitRenewal2.躯体天井高_上階床厚
            Dim 躯体天井高_設計値 As String 'DocumentUnitRenewal2.低減値
            Dim 躯体天井高_低減値 As String 'DocumentUnitRenewal2.躯体天井高_低減値
            Dim 躯体天井高_表示値 As String 'DocumentUnitRenewal2.躯体天井高_表示値

            Dim 最低部室_対象住戸床レベル差 As String 'DocumentUnitRenewal2.最低部室_対象住戸床レベル差
            Dim 最低部室_上階床レベル差 As String 'DocumentUnitRenewal2.最低部室_上階床レベル差
            Dim 最低部室_上階スラブ符号 As String 'DocumentUnitRenewal2.最低部室_上階スラブ符号
            Dim 最低部室_上階梁成床厚 As String 'DocumentUnitRenewal2.最低部室_上階梁成床厚
            Dim 最低部室_内法高さ_設計値 As String 'DocumentUnitRenewal2.最低部室_内法高さ_設計値
            Dim 最低部室_内法高さ_低減値 As String 'DocumentUnitRenewal2.最低部室_内法高さ_低減値
            Dim 最低部室_内法高さ_表示値 As String 'DocumentUnitRenewal2.最低部室_内法高さ_表示値

            Dim 最低部室_部位_梁 As String 'DocumentUnitRenewal2.最低部室_部位_梁
            Dim 最低部室_部位_傾斜屋根 As String 'DocumentUnitRenewal2.最低部室_部位_傾斜屋根
            Dim 最低部室_部位_その他 As String 'DocumentUnitRenewal2.最低部室_部位_その他
            Dim 住戸専用部_壁の有無 As String 'DocumentUnitRenewal2.住戸専用部_壁の有無
            Dim 住戸専用部_柱の有無 As String 'DocumentUnitRenewal2.住戸専用部_柱の有無

        End Structure
        ''' <summary>
        ''' One output row of the sheet. lineBranch sets グループ番号 only on a block's first row, so an
        ''' empty group number marks a continuation row in the write loop.
        ''' </summary>
        Private Structure printLine               'レコードの準構造体

            Dim グループ番号 As String 'DocumentUnitRenewal2.最終グループ番号
            Dim タイプ名 As String 'DocumentUnitRenewal2.タイプ名
            Dim 住戸番号 As String 'DocumentUnitRenewal2.住戸Key
            Dim 階 As String
            Dim 階高 As String
            Dim 躯体天井高_対象住戸床レベル差 As String
            Dim 躯体天井高_上階床レベル差 As String
            Dim 躯体天井高_上階スラブ符号 As String
            Dim 躯体天井高_上階床厚 As String
            Dim 躯体天井高_設計値 As String
            Dim 躯体天井高_低減値 As String
            Dim 躯体天井高_表示値 As String

            Dim 最低部室_対象住戸床レベル差 As String
            Dim 最低部室_上階床レベル差 As String
            Dim 最低部室_上階スラブ符号 As String
            Dim 最低部室_上階梁成床厚 As String
            Dim 最低部室_内法高さ_設計値 As String
            Dim 最低部室_内法高さ_低減値 As String
            Dim 最低部室_内法高さ_表示値 As String

            Dim 最低部室_部位_梁 As String
            Dim 最低部室_部位_傾斜屋根 As String
            Dim 最低部室_部位_その他 As String
            Dim 住戸専用部_壁の有無 As String
            Dim 住戸専用部_柱の有無 As String

        End Structure
        ''' <summary>
        ''' One unit, or after grouping a set of units with identical layer values, in which case
        ''' タイプ名, 住戸番号 and 階 hold comma-joined lists. details has 層数 elements, and index 0 is 層番号 1.
        ''' </summary>
        Private Structure record               'レコードの構造体

            Dim グループ番号 As String
            Dim タイプ名 As String
            Dim 住戸番号 As String
            Dim 層数 As Integer
            Dim 階 As String
            Dim メゾネット As Boolean
            Dim details() As detail

        End Structure
#End Region

#Region "プロパティ"
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property
        Public Overrides ReadOnly Property SheetName() As String

            Get
                Return _sheetName
            End Get
        End Property

#End Region

        ''' <summary>
        ''' Reads the records, reshapes them in four passes, then writes the rows and page breaks.
        ''' Returns True on every path that does not throw.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean


            'ヘッダー記述
            Me.HeaderFooterWrite(exSheet)

            ' renewal supplies every value through GetDataKey(entry index, key, layer index).
            Dim renewal As DocumentUnitRenewal = _document.UnitRenewal
            Dim maxDesignCount As Integer
            Dim unitCount As Integer = 0
            ' Number of design entries; each index lc below it selects one entry.
            maxDesignCount = renewal.GetIntValue(DocumentUnitRenewalKeys.設計内容数)

#Region "マスター配列に値を入れる"
            'リストの用意
            Dim masterList As New List(Of record)
            For lc As Integer = 0 To maxDesignCount - 1   'データは存在する数だけマスター配列にためる
                'マスター配列に入れるレコードの用意
                Dim rec As New record
                rec.メゾネット = False
                Dim renewalText As String
                Dim outputUnit As Boolean = True
                ' In 変更 mode an entry is output only when one of its rooms matches a ModifyRoom's
                ' current room; in any other mode every entry is output.
                If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                    outputUnit = False
                End If
                ' 住戸Key holds comma-separated room keys. Each piece goes through CInt, so a
                ' non-numeric piece throws, while a numeric key with no room in the diagram is
                ' skipped without error.
                renewalText = renewal.GetValue(renewal.GetDataKey(lc, DocumentUnitRenewalKeys.住戸Key, 0)).ToString
                Dim text As String = ""
                If renewalText <> "" Then
                    'カンマで区切ってグラフィックルームを作成する。
                    Dim allText() As String = Split(renewalText, ",")
                    For lc2 As Integer = LBound(allText) To UBound(allText)
                        If _document.Root.ActiveDocument.DiagramRoot.Rooms.Contains(CInt(allText(lc2))) = True Then
                            'グラフィック　ルームを取得する。
                            Dim Room As DiagramRoom = _document.Root.ActiveDocument.DiagramRoot.Rooms(CInt(allText(lc2)))

                            ' Room texts are collected in key order and become the record's 住戸番号.
                            If text <> "" Then
                                text = text & ","
                            End If
                            text = text & Room.Text

                            Dim str As String = ""
                            ' A maisonette room contributes all of its floor texts and marks the
                            ' record; any other room contributes its single floor. For two plain
                            ' rooms on 3F and 4F, 階 becomes "3F,4F", and pickupFloor later
                            ' compresses such lists.
                            If Room.IsMaisonetteUnit = True Then
                                For Each Floor As DiagramFloor In Room.Floors                         'カンマ区切りのリストを作る
                                    If str <> "" Then str = str & ","
                                    str = str & Floor.Text
                                Next
                                rec.メゾネット = True
                            Else
                                str = Room.Floor.Text
                            End If
                            rec.階 = rec.階 & If(rec.階 = "", "", ",") & str
                            ' Matching is by room text against each ModifyRoom whose CurrentRoom
                            ' is set; the first match is enough.
                            If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                                '変更プロジェクトならModifyUnitsに住戸があるかを見る
                                For Each mRoom As ModifyRoom In _document.ModifyRooms
                                    If mRoom.CurrentRoom IsNot Nothing Then
                                        If Room.Text = mRoom.CurrentRoom.Text Then
                                            outputUnit = True
                                            Exit For
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    Next
                End If
                ' Entries rejected here are dropped before any layer data is read, so they never
                ' reach grouping.
                If outputUnit = True Then
                    rec.住戸番号 = text
                    ' Group number, type name and layer count are read at layer index 0; only the
                    ' per-layer fields below use lc2.
                    rec.グループ番号 = renewal.GetValue(renewal.GetDataKey(lc, DocumentUnitRenewalKeys.最終グループ番号, 0)).ToString
                    rec.タイプ名 = renewal.GetValue(renewal.GetDataKey(lc, DocumentUnitRenewalKeys.タイプ名, 0)).ToString
                    rec.層数 = renewal.GetIntValue(renewal.GetDataKey(lc, DocumentUnitRenewalKeys.層数, 0))
                    ' details is sized from 層数, so a 層数 of 0 gives an empty array and the layer
                    ' loop does not run.
                    ReDim rec.details(rec.層数 - 1)    '初期化
                    For lc2 As Integer = 0 To rec.層数 - 1
                        rec.details(lc2).階高 = renewal.GetValue(renewal.GetDataKey(lc, DocumentUnitRenewalKeys.設計内容数, lc2)).ToString
                        rec.details(lc2).躯体天井高_対象住戸床レベル差 = renewal.GetValue(renewal.GetDataKey(lc, DocumentUnitRenewalKeys.躯体天井高_対象住戸床レベル差, lc2)).ToString
                        rec.details(lc2).躯体天井高_上階床レベル差 = renewal.GetValue(renewal.GetDataKey(lc, DocumentUnitRenewalKeys.躯体天井高_上階床レベル差, lc2)).ToString
                        rec.details(lc2).躯体天井高_上階スラブ符号 = renewal.GetValue(renewal.GetDataKey(lc, DocumentUnitRenewalKeys.躯体天井高_上階スラブ符号, lc2)).ToString
                        rec.details(lc2).躯体天井高_上階床厚 = renewal.GetValue(renewal.GetDataKey(lc, DocumentUnitRenewalKeys.躯体天井高_上階床厚, lc2)).ToString
                        rec.details(lc2).躯体天井高_設計値 = renewal.GetValue(renewal.GetDataKey(lc, DocumentUnitRenewalKeys.低減値, lc2)).ToString
                        rec.details(lc2).躯体天井高_低減値 = renewal.GetValue(renewal.GetDataKey(lc, DocumentUnitRenewalKeys.躯体天井高_低減値, lc2)).ToString
                        rec.details(lc2).躯体天井高_表示値 = renewal.GetValue(renewal.GetDataKey(lc, DocumentUnitRenewalKeys.躯体天井高_表示値, lc2)).ToString

                        rec.details(lc2).最低部室_対象住戸床レベル差 = renewal.GetValue(renewal.GetDataKey(lc, DocumentUnitRenewalKeys.最低部室_対象住戸床レベル差, lc2)).ToString
                        rec.details(lc2).最低部室_上階床レベル差 = renewal.GetValue(renewal.GetDataKey(lc, DocumentUnitRenewalKeys.最低部室_上階床レベル差, lc2)).ToString
                        rec.details(lc2).最低部室_上階スラブ符号 = renewal.GetValue(renewal.GetDataKey(lc, DocumentUnitRenewalKeys.最低部室_上階スラブ符号, lc2)).ToString
                        rec.details(lc2).最低部室_上階梁成床厚 = renewal.GetValue(renewal.GetDataKey(lc, DocumentUnitRenewalKeys.最低部室_上階梁成床厚, lc2)).ToString
                        rec.details(lc2).最低部室_内法高さ_設計値 = renewal.GetValue(renewal.GetDataKey(lc, DocumentUnitRenewalKeys.最低部室_内法高さ_設計値, lc2)).ToString
                        rec.details(lc2).最低部室_内法高さ_低減値 = renewal.GetValue(renewal.GetDataKey(lc, DocumentUnitRenewalKeys.最低部室_内法高さ_低減値, lc2)).ToString
                        rec.details(lc2).最低部室_内法高さ_表示値 = renewal.GetValue(renewal.GetDataKey(lc, DocumentUnitRenewalKeys.最低部室_内法高さ_表示値, lc2)).ToString

                        Dim checkOn_Off As String
                        ' Check values are stored as text. Only the exact string "True" prints as
                        ' "■"; any other value, including an empty one, prints nothing.
                        checkOn_Off = renewal.GetValue(renewal.GetDataKey(lc, DocumentUnitRenewalKeys.最低部室_部位_梁, lc2)).ToString
                        rec.details(lc2).最低部室_部位_梁 = If(checkOn_Off = "True", "■", "")

                        checkOn_Off = renewal.GetValue(renewal.GetDataKey(lc, DocumentUnitRenewalKeys.最低部室_部位_傾斜屋根, lc2)).ToString
                        rec.details(lc2).最低部室_部位_傾斜屋根 = If(checkOn_Off = "True", "■", "")

                        checkOn_Off = renewal.GetValue(renewal.GetDataKey(lc, DocumentUnitRenewalKeys.最低部室_部位_その他, lc2)).ToString
                        rec.details(lc2).最低部室_部位_その他 = If(checkOn_Off = "True", "■", "")

                        checkOn_Off = renewal.GetValue(renewal.GetDataKey(lc, DocumentUnitRenewalKeys.住戸専用部_壁の有無, lc2)).ToString
                        rec.details(lc2).住戸専用部_壁の有無 = If(checkOn_Off = "True", "■", "")

                        checkOn_Off = renewal.GetValue(renewal.GetDataKey(lc, DocumentUnitRenewalKeys.住戸専用部_柱の有無, lc2)).ToString
                        rec.details(lc2).住戸専用部_柱の有無 = If(checkOn_Off = "True", "■", "")

                        ' 層番号 is 1-based, so layer index 0 becomes 1. lineBranch prints this
                        ' number as the floor for maisonette units.
                        rec.details(lc2).層番号 = lc2 + 1   '層番号はカウンタ変数とする

                        masterList.Add(rec)

                    Next

                    unitCount = unitCount + 1

                End If

            Next
#End Region

            'メゾネット処理に共通処理をまとめる。　それ以外は同じ処理を行う。()
            masterList = Me.grouping(masterList)

            ' pickupFloor runs after grouping, so the floors of every merged unit are compressed
            ' together into one list of runs instead of being joined as separate range strings.
            masterList = Me.pickupFloor(masterList)

            ' groupSort converts every グループ番号 with CInt, so each record must carry a numeric group
            ' number by this point.
            masterList = Me.groupSort(masterList)

            Dim arr As New List(Of printLine)
            ' Each record becomes one or more printLine rows, and only a record's first row
            ' carries its group number.
            arr = Me.lineBranch(masterList)

            'データ記述位置をシートに記されたキーを元に調べる
            Dim documentEvaluationDataPosition As Integer
            ' Row of the group-number key cell; every data row position below is this value plus
            ' rowCount.
            documentEvaluationDataPosition = exSheet.GetRow(CellKeys.グループ番号)

            ' rowCount is the offset from the key row and grows by 8 extra at each page break.
            ' recordCount counts printLines only and drives the page test.
            Dim rowCount As Integer = 0
            Dim recordCount As Integer = 0
            Dim startNewPageFlag As Boolean = True
            ' Rows where each new page starts; they become page breaks after the loop.
            Dim startRowList As New List(Of Integer)
            Dim oldRoom As String = ""
            Dim startRow As Integer = 0
            Dim allowedToEndTheLine As Boolean = False

            _recordsOfPage = exSheet.GetRow(CellKeys.tailOfPage) - documentEvaluationDataPosition

            Dim cellText As String = ""
            Dim oldType As String = ""
            ' Lines are written in the order lineBranch produced them.
            For i As Integer = 0 To arr.Count - 1

                ' True at i = 0 and then every _recordsOfPage lines. For example, with 20 rows per
                ' page, i = 20 and i = 40 each start a new page and add one entry to startRowList.
                If recordCount Mod _recordsOfPage = 0 Then
                    If i > 0 Then
                        ' Before a new page, the last written row gets a solid bottom line, the
                        ' next row is remembered as a page start, and rows 0 to 8 are copied there
                        ' with RowCopy.
                        exSheet.XlBook.Pos(0, documentEvaluationDataPosition + rowCount - 2, 23, documentEvaluationDataPosition + rowCount - 2).Attr.LineBottom = ExcelCreator.xlLineStyle.SOLID
                        startRowList.Add(documentEvaluationDataPosition + rowCount - 1)
                        For lp As Integer = 0 To 8
                            exSheet.XlBook.RowCopy(lp, documentEvaluationDataPosition + rowCount + lp - 1)
                        Next
                        Dim row As Integer = documentEvaluationDataPosition + rowCount - 1
                        exSheet.XlBook.Pos(0, row + 8, 23, row + 8).Attr.LineTop = ExcelCreator.xlLineStyle.SOLID
                        exSheet.XlBook.Pos(0, row + 8, 23, row + 8).Attr.LineBottom = ExcelCreator.xlLineStyle.NONE

                        ' Merges are set on the copied block at fixed offsets from row: columns
                        ' 0–4 across rows +2 to +6, columns 19–23 across +5 to +6, and columns
                        ' 19–21 and 22–23 as rectangular blocks, each centred vertically.
                        For c As Integer = 0 To 4 '注
                            exSheet.XlBook.Pos(c, row + 2, c, row + 6).Attr.Joint = True
                            exSheet.XlBook.Pos(c, row + 2, c, row + 6).Attr.PosVert = ExcelCreator.xlPosVert.rvCenter
                        Next
                        For c As Integer = 19 To 23 '建物全体評価
                            exSheet.XlBook.Pos(c, row + 5, c, row + 6).Attr.Joint = True
                            exSheet.XlBook.Pos(c, row + 5, c, row + 6).Attr.PosVert = ExcelCreator.xlPosVert.rvCenter
                        Next
                        exSheet.XlBook.Pos(19, row + 3, 21, row + 4).Attr.Joint = True
                        exSheet.XlBook.Pos(19, row + 3, 21, row + 4).Attr.PosVert = ExcelCreator.xlPosVert.rvCenter

                        exSheet.XlBook.Pos(22, row + 2, 23, row + 4).Attr.Joint = True
                        exSheet.XlBook.Pos(22, row + 2, 23, row + 4).Attr.PosVert = ExcelCreator.xlPosVert.rvCenter

                        ' rowCount moves past the copied block, and the row now addressed is
                        ' cleared in all 24 columns before data goes into it.
                        rowCount = rowCount + 8
                        For c As Integer = 1 To 24
                            exSheet.SetValueByAddress(documentEvaluationDataPosition + rowCount, c, "")
                        Next

                    End If
                    startNewPageFlag = True
                End If

                ' The first row of a page reuses the existing row and only removes the bottom line
                ' above it. Every other row is made with InsertRow at the current position, has
                ' its surrounding lines removed and is cleared in all 24 columns.
                If startNewPageFlag Then
                    startNewPageFlag = False
                    exSheet.XlBook.Pos(0, documentEvaluationDataPosition + rowCount - 1, 23, documentEvaluationDataPosition + rowCount - 1).Attr.LineBottom = ExcelCreator.xlLineStyle.NONE
                Else

                    exSheet.InsertRow(documentEvaluationDataPosition + rowCount, 1)
                    exSheet.XlBook.Pos(0, documentEvaluationDataPosition + rowCount - 1, 23, documentEvaluationDataPosition + rowCount - 1).Attr.LineTop = ExcelCreator.xlLineStyle.NONE
                    exSheet.XlBook.Pos(0, documentEvaluationDataPosition + rowCount - 1, 23, documentEvaluationDataPosition + rowCount - 1).Attr.LineBottom = ExcelCreator.xlLineStyle.NONE

                    'フッダー埋め
                    For lc As Integer = 1 To 24
                        exSheet.SetValueByAddress(documentEvaluationDataPosition + rowCount, lc, "")
                    Next

                End If
                ' Concatenating with an empty string turns a group number that lineBranch never
                ' set into "", so Trim does not fail on continuation rows.
                Dim currentCount As String
                currentCount = arr(i).グループ番号 & ""

                If oldRoom = "" Then
                    oldRoom = currentCount
                End If
                ' An empty group number means a continuation line of the same record. A non-empty
                ' one starts a new block: medium lines go on the previous block's start row and on
                ' the current row, and startRow moves here.
                If currentCount.Trim = "" Then
                    allowedToEndTheLine = True
                Else
                    exSheet.XlBook.Pos(0, startRow - 1, 23, startRow - 1).Attr.LineTop = ExcelCreator.xlLineStyle.MEDIUM
                    exSheet.XlBook.Pos(0, documentEvaluationDataPosition + rowCount - 1, 23, documentEvaluationDataPosition + rowCount - 1).Attr.LineTop = ExcelCreator.xlLineStyle.MEDIUM
                    oldRoom = currentCount
                    startRow = documentEvaluationDataPosition + rowCount
                    allowedToEndTheLine = False
                End If

                ' Each value goes to the column of its CellKeys entry, rowCount rows below that
                ' key.
                exSheet.SetValue(CellKeys.グループ番号, rowCount, 0, arr(i).グループ番号)
                exSheet.SetValue(CellKeys.タイプ名, rowCount, 0, arr(i).タイプ名)
                exSheet.SetValue(CellKeys.住戸番号, rowCount, 0, arr(i).住戸番号)


                If arr(i).住戸番号.Length > 0 Then
                    cellText = arr(i).住戸番号
                    Dim text() As String
                    text = Split(cellText, ",", , CompareMethod.Text)
                    oldType = text(0)
                End If
                exSheet.SetValue(CellKeys.階, rowCount, 0, arr(i).階)
                exSheet.SetValue(CellKeys.階高, rowCount, 0, arr(i).階高)

                exSheet.SetValue(CellKeys.躯体天井高_対象住戸床レベル差, rowCount, 0, arr(i).躯体天井高_対象住戸床レベル差)
                exSheet.SetValue(CellKeys.躯体天井高_上階床レベル差, rowCount, 0, arr(i).躯体天井高_上階床レベル差)
                exSheet.SetValue(CellKeys.躯体天井高_上階スラブ符号, rowCount, 0, arr(i).躯体天井高_上階スラブ符号)
                exSheet.SetValue(CellKeys.躯体天井高_上階床厚, rowCount, 0, arr(i).躯体天井高_上階床厚)
                exSheet.SetValue(CellKeys.躯体天井高_設計値, rowCount, 0, arr(i).躯体天井高_設計値)
                exSheet.SetValue(CellKeys.躯体天井高_低減値, rowCount, 0, arr(i).躯体天井高_低減値)
                exSheet.SetValue(CellKeys.躯体天井高_表示値, rowCount, 0, arr(i).躯体天井高_表示値)

                exSheet.SetValue(CellKeys.最低部室_対象住戸床レベル差, rowCount, 0, arr(i).最低部室_対象住戸床レベル差)
                exSheet.SetValue(CellKeys.最低部室_上階床レベル差, rowCount, 0, arr(i).最低部室_上階床レベル差)
                exSheet.SetValue(CellKeys.最低部室_上階スラブ符号, rowCount, 0, arr(i).最低部室_上階スラブ符号)
                exSheet.SetValue(CellKeys.最低部室_上階梁成床厚, rowCount, 0, arr(i).最低部室_上階梁成床厚)
                exSheet.SetValue(CellKeys.最低部室_内法高さ_設計値, rowCount, 0, arr(i).最低部室_内法高さ_設計値)
                exSheet.SetValue(CellKeys.最低部室_内法高さ_低減値, rowCount, 0, arr(i).最低部室_内法高さ_低減値)
                exSheet.SetValue(CellKeys.最低部室_内法高さ_表示値, rowCount, 0, arr(i).最低部室_内法高さ_表示値)

                exSheet.SetValue(CellKeys.最低部室_部位_梁, rowCount, 0, arr(i).最低部室_部位_梁)
                exSheet.SetValue(CellKeys.最低部室_部位_傾斜屋根, rowCount, 0, arr(i).最低部室_部位_傾斜屋根)
                exSheet.SetValue(CellKeys.最低部室_部位_その他, rowCount, 0, arr(i).最低部室_部位_その他)
                exSheet.SetValue(CellKeys.住戸専用部_壁の有無, rowCount, 0, arr(i).住戸専用部_壁の有無)
                exSheet.SetValue(CellKeys.住戸専用部_柱の有無, rowCount, 0, arr(i).住戸専用部_柱の有無)

                rowCount = rowCount + 1
                recordCount = recordCount + 1

            Next

            ' After the last row, the last block gets its medium top line and the row after the
            ' data gets a solid top line that closes the table.
            exSheet.XlBook.Pos(0, startRow - 1, 23, startRow - 1).Attr.LineTop = ExcelCreator.xlLineStyle.MEDIUM
            exSheet.XlBook.Pos(0, documentEvaluationDataPosition + rowCount - 1, 23, documentEvaluationDataPosition + rowCount - 1).Attr.LineTop = ExcelCreator.xlLineStyle.SOLID


            ' Each recorded row becomes a page break, and PageCountOfVertical ends as the number
            ' of breaks plus one. For example, two breaks give 3 pages.
            If startRowList.Count > 0 Then
                For i As Integer = 0 To startRowList.Count - 1
                    exSheet.XlBook.Pos(0, startRowList(i)).Break = True
                    exSheet.PageCountOfVertical = i + 2
                Next
            End If

            Return True
        End Function
        ''' <summary>
        ''' Keeps every character before the first digit and every digit from there on, dropping
        ''' other characters once a digit has been seen. For example, "12F" gives "12", "B1F" gives
        ''' "B1", and a label with no digits, such as "RF", is returned whole.
        ''' </summary>
        Private Function getFloorValue(ByVal arg As String) As String
            Dim result As String = ""
            Dim firstNumberFindFlag As Boolean = False

            For c As Integer = 1 To arg.Length
                Dim text As String = Mid(arg, c, 1)
                If IsNumeric(text) Then
                    firstNumberFindFlag = True
                    result = result & text
                Else
                    If firstNumberFindFlag = False Then
                        result = result & text
                    End If
                End If
            Next
            Return result
        End Function
        ''' <summary>
        ''' Merges records that share 層数 and have every layer field equal position by position,
        ''' including 層番号 and all check marks. Each input record is compared with the merged list
        ''' built so far and joins the first match. Otherwise a copy with its own details array is
        ''' appended. A merged record keeps the first record's グループ番号, メゾネット and details.
        ''' </summary>
        Private Function grouping(ByVal master As List(Of record)) As List(Of record)
            Dim tempList As New List(Of record)
            Dim cnt As Integer = master.Count
            For lp As Integer = 0 To cnt - 1
                Dim matchFlag As Boolean = False
                For fc As Integer = 0 To tempList.Count - 1
                    Dim refRec_1 As record = tempList(fc)
                    ' Only candidates with the same layer count are compared, which also keeps the
                    ' layer index inside both details arrays.
                    If refRec_1.層数 = master(lp).層数 Then

                        Dim matchFloor As Boolean = True
                        Dim addFlag As Boolean = False

                        ' Any differing field on any layer ends the comparison with this
                        ' candidate, with matchFloor set to False.
                        For lc As Integer = 0 To UBound(master(lp).details)
                            Dim work As Boolean = False
                            If master(lp).details(lc).最低部室_内法高さ_表示値 = "" Then
                                work = True
                            Else
                                work = master(lp).details(lc).躯体天井高_表示値 = master(lp).details(lc).最低部室_内法高さ_表示値
                            End If

                            If work = True Then
                                If refRec_1.details(lc).層番号 = master(lp).details(lc).層番号 And _
                                   refRec_1.details(lc).階高 = master(lp).details(lc).階高 And _
                                   refRec_1.details(lc).躯体天井高_上階スラブ符号 = master(lp).details(lc).躯体天井高_上階スラブ符号 And _
                                   refRec_1.details(lc).躯体天井高_上階床レベル差 = master(lp).details(lc).躯体天井高_上階床レベル差 And _
                                   refRec_1.details(lc).躯体天井高_上階床厚 = master(lp).details(lc).躯体天井高_上階床厚 And _
                                   refRec_1.details(lc).躯体天井高_設計値 = master(lp).details(lc).躯体天井高_設計値 And _
                                   refRec_1.details(lc).躯体天井高_対象住戸床レベル差 = master(lp).details(lc).躯体天井高_対象住戸床レベル差 And _
                                   refRec_1.details(lc).躯体天井高_低減値 = master(lp).details(lc).躯体天井高_低減値 And _
                                   refRec_1.details(lc).躯体天井高_表示値 = master(lp).details(lc).躯体天井高_表示値 And _
                                   refRec_1.details(lc).最低部室_上階スラブ符号 = master(lp).details(lc).最低部室_上階スラブ符号 And _
                                   refRec_1.details(lc).最低部室_上階床レベル差 = master(lp).details(lc).最低部室_上階床レベル差 And _
                                   refRec_1.details(lc).最低部室_上階梁成床厚 = master(lp).details(lc).最低部室_上階梁成床厚 And _
                                   refRec_1.details(lc).最低部室_対象住戸床レベル差 = master(lp).details(lc).最低部室_対象住戸床レベル差 And _
                                   refRec_1.details(lc).最低部室_内法高さ_設計値 = master(lp).details(lc).最低部室_内法高さ_設計値 And _
                                   refRec_1.details(lc).最低部室_内法高さ_低減値 = master(lp).details(lc).最低部室_内法高さ_低減値 And _
                                   refRec_1.details(lc).最低部室_内法高さ_表示値 = master(lp).details(lc).最低部室_内法高さ_表示値 And _
                                   refRec_1.details(lc).最低部室_部位_その他 = master(lp).details(lc).最低部室_部位_その他 And _
                                   refRec_1.details(lc).最低部室_部位_傾斜屋根 = master(lp).details(lc).最低部室_部位_傾斜屋根 And _
                                   refRec_1.details(lc).最低部室_部位_梁 = master(lp).details(lc).最低部室_部位_梁 And _
                                   refRec_1.details(lc).住戸専用部_柱の有無 = master(lp).details(lc).住戸専用部_柱の有無 And _
                                   refRec_1.details(lc).住戸専用部_壁の有無 = master(lp).details(lc).住戸専用部_壁の有無 Then
                                    If lc > 0 Then
                                        addFlag = True
                                    End If
                                Else
                                    matchFloor = False
                                    Exit For
                                End If
                            Else
                                If refRec_1.details(lc).層番号 = master(lp).details(lc).層番号 And _
                                   refRec_1.details(lc).階高 = master(lp).details(lc).階高 And _
                                   refRec_1.details(lc).躯体天井高_上階スラブ符号 = master(lp).details(lc).躯体天井高_上階スラブ符号 And _
                                   refRec_1.details(lc).躯体天井高_上階床レベル差 = master(lp).details(lc).躯体天井高_上階床レベル差 And _
                                   refRec_1.details(lc).躯体天井高_上階床厚 = master(lp).details(lc).躯体天井高_上階床厚 And _
                                   refRec_1.details(lc).躯体天井高_設計値 = master(lp).details(lc).躯体天井高_設計値 And _
                                   refRec_1.details(lc).躯体天井高_対象住戸床レベル差 = master(lp).details(lc).躯体天井高_対象住戸床レベル差 And _
                                   refRec_1.details(lc).躯体天井高_低減値 = master(lp).details(lc).躯体天井高_低減値 And _
                                   refRec_1.details(lc).躯体天井高_表示値 = master(lp).details(lc).躯体天井高_表示値 And _
                                   refRec_1.details(lc).最低部室_上階スラブ符号 = master(lp).details(lc).最低部室_上階スラブ符号 And _
                                   refRec_1.details(lc).最低部室_上階床レベル差 = master(lp).details(lc).最低部室_上階床レベル差 And _
                                   refRec_1.details(lc).最低部室_上階梁成床厚 = master(lp).details(lc).最低部室_上階梁成床厚 And _
                                   refRec_1.details(lc).最低部室_対象住戸床レベル差 = master(lp).details(lc).最低部室_対象住戸床レベル差 And _
                                   refRec_1.details(lc).最低部室_内法高さ_設計値 = master(lp).details(lc).最低部室_内法高さ_設計値 And _
                                   refRec_1.details(lc).最低部室_内法高さ_低減値 = master(lp).details(lc).最低部室_内法高さ_低減値 And _
                                   refRec_1.details(lc).最低部室_内法高さ_表示値 = master(lp).details(lc).最低部室_内法高さ_表示値 And _
                                   refRec_1.details(lc).最低部室_部位_その他 = master(lp).details(lc).最低部室_部位_その他 And _
                                   refRec_1.details(lc).最低部室_部位_傾斜屋根 = master(lp).details(lc).最低部室_部位_傾斜屋根 And _
                                   refRec_1.details(lc).最低部室_部位_梁 = master(lp).details(lc).最低部室_部位_梁 And _
                                   refRec_1.details(lc).住戸専用部_柱の有無 = master(lp).details(lc).住戸専用部_柱の有無 And _
                                   refRec_1.details(lc).住戸専用部_壁の有無 = master(lp).details(lc).住戸専用部_壁の有無 Then
                                    If lc > 0 Then
                                        addFlag = True
                                    End If
                                Else
                                    matchFloor = False
                                    Exit For
                                End If
                            End If

                        Next

                        ' On a match, タイプ名, 住戸番号 and 階 are joined with commas. タイプ名 and 住戸番号 are
                        ' then reduced to their first occurrences in order, while 階 keeps
                        ' duplicates that pickupFloor later absorbs. For example, types "A,B" plus
                        ' "B" give "A,B".
                        If matchFloor = True Then
                            refRec_1.タイプ名 = refRec_1.タイプ名 & "," & master(lp).タイプ名
                            refRec_1.住戸番号 = refRec_1.住戸番号 & "," & master(lp).住戸番号
                            refRec_1.階 = refRec_1.階 & "," & master(lp).階
                            Dim keyList As New List(Of String)
                            Dim values() As String = Split(refRec_1.タイプ名, ",")
                            For q1 As Integer = 0 To UBound(values)
                                Dim match As Boolean = False
                                For q2 As Integer = 0 To keyList.Count - 1
                                    If keyList(q2) = values(q1) Then
                                        match = True
                                        Exit For
                                    End If
                                Next
                                If match = False Then
                                    keyList.Add(values(q1))
                                End If
                            Next
                            Dim text1 As String = ""
                            For q2 As Integer = 0 To keyList.Count - 1
                                text1 = text1 & If(text1 = "", "", ",") & keyList(q2)
                            Next
                            refRec_1.タイプ名 = text1
                            Dim keyList2 As New List(Of String)
                            Dim names() As String = Split(refRec_1.住戸番号, ",")
                            For q1 As Integer = 0 To UBound(names)
                                Dim match As Boolean = False
                                For q2 As Integer = 0 To keyList2.Count - 1
                                    If keyList2(q2) = names(q1) Then
                                        match = True
                                        Exit For
                                    End If
                                Next
                                If match = False Then
                                    keyList2.Add(names(q1))
                                End If
                            Next
                            Dim text2 As String = ""
                            For q2 As Integer = 0 To keyList2.Count - 1
                                text2 = text2 & If(text2 = "", "", ",") & keyList2(q2)
                            Next
                            refRec_1.住戸番号 = text2
                            ' record is a Structure, so refRec_1 is a copy of the list element.
                            ' Removing the old entry and adding the copy stores the merge and
                            ' moves the merged record to the end of tempList.
                            tempList.RemoveAt(fc)
                            tempList.Add(refRec_1)
                            matchFlag = True
                        End If
                    End If
                    If matchFlag = True Then
                        Exit For
                    End If
                Next
                If matchFlag = False Then
                    Dim addRec As New record
                    addRec.グループ番号 = master(lp).グループ番号
                    addRec.タイプ名 = master(lp).タイプ名
                    addRec.住戸番号 = master(lp).住戸番号
                    addRec.階 = master(lp).階
                    addRec.層数 = master(lp).層数
                    addRec.メゾネット = master(lp).メゾネット

                    ' A new details array is allocated and filled field by field, so the added
                    ' record does not share the input record's array.
                    ReDim addRec.details(master(lp).層数 - 1)

                    For c As Integer = 0 To UBound(master(lp).details)
                        addRec.details(c).層番号 = master(lp).details(c).層番号
                        addRec.details(c).階高 = master(lp).details(c).階高
                        addRec.details(c).躯体天井高_上階スラブ符号 = master(lp).details(c).躯体天井高_上階スラブ符号
                        addRec.details(c).躯体天井高_上階床レベル差 = master(lp).details(c).躯体天井高_上階床レベル差
                        addRec.details(c).躯体天井高_上階床厚 = master(lp).details(c).躯体天井高_上階床厚
                        addRec.details(c).躯体天井高_設計値 = master(lp).details(c).躯体天井高_設計値
                        addRec.details(c).躯体天井高_対象住戸床レベル差 = master(lp).details(c).躯体天井高_対象住戸床レベル差
                        addRec.details(c).躯体天井高_低減値 = master(lp).details(c).躯体天井高_低減値
                        addRec.details(c).躯体天井高_表示値 = master(lp).details(c).躯体天井高_表示値
                        addRec.details(c).最低部室_上階スラブ符号 = master(lp).details(c).最低部室_上階スラブ符号
                        addRec.details(c).最低部室_上階床レベル差 = master(lp).details(c).最低部室_上階床レベル差
                        addRec.details(c).最低部室_上階梁成床厚 = master(lp).details(c).最低部室_上階梁成床厚
                        addRec.details(c).最低部室_対象住戸床レベル差 = master(lp).details(c).最低部室_対象住戸床レベル差
                        addRec.details(c).最低部室_内法高さ_設計値 = master(lp).details(c).最低部室_内法高さ_設計値
                        addRec.details(c).最低部室_内法高さ_低減値 = master(lp).details(c).最低部室_内法高さ_低減値
                        addRec.details(c).最低部室_内法高さ_表示値 = master(lp).details(c).最低部室_内法高さ_表示値
                        addRec.details(c).最低部室_部位_その他 = master(lp).details(c).最低部室_部位_その他
                        addRec.details(c).最低部室_部位_傾斜屋根 = master(lp).details(c).最低部室_部位_傾斜屋根
                        addRec.details(c).最低部室_部位_梁 = master(lp).details(c).最低部室_部位_梁
                        addRec.details(c).住戸専用部_柱の有無 = master(lp).details(c).住戸専用部_柱の有無
                        addRec.details(c).住戸専用部_壁の有無 = master(lp).details(c).住戸専用部_壁の有無
                    Next
                    tempList.Add(addRec)
                End If
            Next
            Return tempList
        End Function
        ''' <summary>
        ''' Rewrites each record's 階 as runs over the diagram's floor list in reverse order. A run
        ''' of three or more adjacent floors prints as first～last, a run of one as a single value,
        ''' and a run of two as both values joined by a comma, each trimmed by getFloorValue. For
        ''' example, floors 1F to 5F reversed and 階 "1F,2F,3F,5F" give "5,3～1". Texts that are not
        ''' diagram floor texts are dropped.
        ''' </summary>
        Private Function pickupFloor(ByVal master As List(Of record)) As List(Of record)
            Dim flrList As DiagramFloorCollection = _document.Root.ActiveDocument.DiagramRoot.Floors

            Dim listOfFloor As New List(Of String)
            For Each flr As DiagramFloor In flrList
                listOfFloor.Add(flr.Text)
            Next

            ' Reverses the floor texts by popping from the end, so arr1 index 0 holds the last
            ' floor in the collection.
            Dim listOfFloor2 As New List(Of String)
            While listOfFloor.Count <> 0
                listOfFloor2.Add(listOfFloor(listOfFloor.Count - 1))
                listOfFloor.RemoveAt(listOfFloor.Count - 1)
            End While

            Dim arr1(flrList.Count - 1) As String
            For lp As Integer = 0 To listOfFloor2.Count - 1
                arr1(lp) = listOfFloor2(lp)
            Next

            Dim returnList As New List(Of record)

            For i As Integer = 0 To master.Count - 1

                Dim refRec As record = master(i)

                ' arr2 marks which positions of arr1 appear in this record; a repeated floor just
                ' sets the same flag again.
                Dim arr2(flrList.Count - 1) As Boolean
                For c As Integer = 0 To flrList.Count - 1
                    arr2(c) = False
                Next

                With master(i)
                    ' Matching is exact text equality with arr1.
                    Dim arr3() As String = Split(.階, ",")
                    For q1 As Integer = 0 To UBound(arr3)
                        For q2 As Integer = 0 To flrList.Count - 1
                            If arr1(q2) = arr3(q1) Then
                                arr2(q2) = True
                            End If
                        Next
                    Next
                End With

                Dim floorText As String = ""
                Dim startPoint As Integer = -1
                Dim endPoint As Integer = -1

                ' The scan collects maximal runs of marked positions, and an unmarked position
                ' closes the current run.
                For c As Integer = 0 To flrList.Count - 1
                    If arr2(c) Then
                        If startPoint = -1 Then
                            startPoint = c
                        End If
                        endPoint = c
                    Else
                        If (startPoint <> -1) Then
                            If endPoint >= startPoint + 2 Then
                                floorText = floorText & IIf(floorText = "", "", ",") & getFloorValue(arr1(startPoint)) & "～" & getFloorValue(arr1(endPoint))
                            Else
                                If startPoint = endPoint Then
                                    floorText = floorText & IIf(floorText = "", "", ",") & getFloorValue(arr1(startPoint))
                                Else
                                    floorText = floorText & IIf(floorText = "", "", ",") & getFloorValue(arr1(startPoint)) & "," & getFloorValue(arr1(endPoint))
                                End If
                            End If
                            startPoint = -1
                        End If
                    End If
                Next

                ' Closes a run that reaches the last floor position.
                If startPoint <> -1 Then
                    If endPoint >= startPoint + 2 Then
                        floorText = floorText & IIf(floorText = "", "", ",") & getFloorValue(arr1(startPoint)) & "～" & getFloorValue(arr1(endPoint))
                    Else
                        If startPoint = endPoint Then
                            floorText = floorText & IIf(floorText = "", "", ",") & getFloorValue(arr1(startPoint))
                        Else
                            floorText = floorText & IIf(floorText = "", "", ",") & getFloorValue(arr1(startPoint)) & "," & getFloorValue(arr1(endPoint))
                        End If
                    End If
                End If

                refRec.階 = floorText

                returnList.Add(refRec)

            Next

            Return returnList

        End Function

        ''' <summary>
        ''' Stable ascending sort by numeric グループ番号. Each pass finds the smallest value left,
        ''' appends all records holding it in their current order and removes them, so the list
        ''' passed in ends empty. For example, groups 3,1,3,2 come out as 1,2,3,3, with the two 3s
        ''' in input order.
        ''' </summary>
        Private Function groupSort(ByVal master As List(Of record)) As List(Of record)
            Dim returnList As New List(Of record)
            Dim maxNumber As Integer = 0

            While master.Count <> 0
                Dim targetColumn As Integer = 0

                ' targetColumn ends at the first record with the smallest number, and maxNumber
                ' then holds that smallest value.
                For c1 As Integer = 0 To master.Count - 1
                    If CInt(master(targetColumn).グループ番号) > CInt(master(c1).グループ番号) Then
                        targetColumn = c1
                    End If
                Next

                maxNumber = CInt(master(targetColumn).グループ番号)

                For c1 As Integer = 0 To master.Count - 1
                    If CInt(master(c1).グループ番号) = maxNumber Then
                        returnList.Add(master(c1))
                    End If
                Next

                ' Removes from the end so the indexes of items not yet visited stay valid.
                For c1 As Integer = master.Count - 1 To 0 Step -1
                    If CInt(master(c1).グループ番号) = maxNumber Then
                        master.RemoveAt(c1)
                    End If
                Next

            End While

            Return returnList

        End Function

        ''' <summary>
        ''' Expands each record into as many rows as the largest of its wrapped type-name lines, its
        ''' wrapped unit-name lines and its layer count. Row 0 carries グループ番号 and 階, layer data
        ''' fills rows 0 to 層数-1, and any rows beyond those hold only leftover name lines.
        ''' </summary>
        Private Function lineBranch(ByVal master As List(Of record)) As List(Of printLine)
            Dim returnList As New List(Of printLine)
            Dim maxLine As Integer
            Dim cnt As Integer = 0
            For lp As Integer = 0 To master.Count - 1
                Dim tN() As String = Split(master(lp).タイプ名, ",")
                Dim tNList As New List(Of String)
                Dim work As String = ""
                Dim cnt1 As Integer = 0
                For lp1 As Integer = 0 To UBound(tN)
                    ' Type names are packed into lines of at most 12 characters, measured with a
                    ' leading comma even on an empty line, but every line takes at least two
                    ' names. For example, "TypeA,TypeB,TypeC" gives "TypeA,TypeB" and then
                    ' "TypeC", because adding TypeC would reach 17 characters after two names.
                    If (work & "," & tN(lp1)).Length <= 12 Or cnt1 < 2 Then
                        work = work & If(work = "", "", ",") & tN(lp1)
                        cnt1 = cnt1 + 1
                    Else
                        tNList.Add(work)
                        work = tN(lp1)
                        cnt1 = 1
                    End If
                Next
                tNList.Add(work)

                ' unitSort puts unit names in diagram room order before they are packed into lines
                ' of at most 32 characters, with no minimum number of names per line.
                Dim uN() As String = unitSort(Split(master(lp).住戸番号, ","))
                Dim uNList As New List(Of String)

                work = ""
                For lp1 As Integer = 0 To UBound(uN)
                    If (work & "," & uN(lp1)).Length <= 32 Then
                        work = work & If(work = "", "", ",") & uN(lp1)
                    Else
                        uNList.Add(work)
                        work = uN(lp1)
                    End If
                Next
                uNList.Add(work)

                ' maxLine is a last index, not a count; taking the largest of the three keeps any
                ' name line or layer from being cut off.
                If tNList.Count > uNList.Count Then
                    maxLine = tNList.Count - 1
                Else
                    maxLine = uNList.Count - 1
                End If

                If master(lp).details.Count > maxLine Then
                    maxLine = master(lp).details.Count - 1
                End If

                ' Rows without a name line get empty タイプ名 and 住戸番号, while fields never assigned
                ' keep their default Nothing.
                Dim index(maxLine) As printLine

                For lp1 As Integer = 0 To maxLine
                    If lp1 = 0 Then
                        index(lp1).グループ番号 = master(lp).グループ番号
                        index(lp1).階 = master(lp).階
                    End If
                    If lp1 <= tNList.Count - 1 Then
                        index(lp1).タイプ名 = tNList(lp1)
                    Else
                        index(lp1).タイプ名 = ""
                    End If
                    If lp1 <= uNList.Count - 1 Then
                        index(lp1).住戸番号 = uNList(lp1)
                    Else
                        index(lp1).住戸番号 = ""
                    End If
                Next

                For lp1 As Integer = 0 To master(lp).details.Count - 1
                    ' For maisonette records each layer row shows its 層番号 as 階, replacing the
                    ' floor text on row 0.
                    If master(lp).メゾネット = True Then
                        index(lp1).階 = master(lp).details(lp1).層番号.ToString
                    End If
                    index(lp1).階高 = master(lp).details(lp1).階高
                    index(lp1).躯体天井高_上階スラブ符号 = master(lp).details(lp1).躯体天井高_上階スラブ符号
                    index(lp1).躯体天井高_上階床レベル差 = master(lp).details(lp1).躯体天井高_上階床レベル差
                    index(lp1).躯体天井高_上階床厚 = master(lp).details(lp1).躯体天井高_上階床厚
                    index(lp1).躯体天井高_設計値 = master(lp).details(lp1).躯体天井高_設計値
                    index(lp1).躯体天井高_対象住戸床レベル差 = master(lp).details(lp1).躯体天井高_対象住戸床レベル差

                    index(lp1).躯体天井高_低減値 = master(lp).details(lp1).躯体天井高_低減値
                    index(lp1).躯体天井高_表示値 = master(lp).details(lp1).躯体天井高_表示値

                    Dim sameValue As Boolean = False

                    ' The lowest-room columns print only when that room's display value is present
                    ' and differs from the ceiling display value. An empty or equal value blanks
                    ' all ten of them, while the 壁 and 柱 columns are copied in every case.
                    If master(lp).details(lp1).最低部室_内法高さ_表示値 = "" Then
                        sameValue = True
                    Else
                        sameValue = master(lp).details(lp1).躯体天井高_表示値 = master(lp).details(lp1).最低部室_内法高さ_表示値
                    End If

                    If sameValue = False Then
                        index(lp1).最低部室_対象住戸床レベル差 = master(lp).details(lp1).最低部室_対象住戸床レベル差
                        index(lp1).最低部室_上階床レベル差 = master(lp).details(lp1).最低部室_上階床レベル差
                        index(lp1).最低部室_上階スラブ符号 = master(lp).details(lp1).最低部室_上階スラブ符号
                        index(lp1).最低部室_上階梁成床厚 = master(lp).details(lp1).最低部室_上階梁成床厚
                        index(lp1).最低部室_内法高さ_設計値 = master(lp).details(lp1).最低部室_内法高さ_設計値
                        index(lp1).最低部室_内法高さ_低減値 = master(lp).details(lp1).最低部室_内法高さ_低減値
                        index(lp1).最低部室_内法高さ_表示値 = master(lp).details(lp1).最低部室_内法高さ_表示値
                        index(lp1).最低部室_部位_その他 = master(lp).details(lp1).最低部室_部位_その他
                        index(lp1).最低部室_部位_傾斜屋根 = master(lp).details(lp1).最低部室_部位_傾斜屋根
                        index(lp1).最低部室_部位_梁 = master(lp).details(lp1).最低部室_部位_梁
                    Else
                        index(lp1).最低部室_対象住戸床レベル差 = ""
                        index(lp1).最低部室_上階床レベル差 = ""
                        index(lp1).最低部室_上階スラブ符号 = ""
                        index(lp1).最低部室_上階梁成床厚 = ""
                        index(lp1).最低部室_内法高さ_設計値 = ""
                        index(lp1).最低部室_内法高さ_低減値 = ""
                        index(lp1).最低部室_内法高さ_表示値 = ""
                        index(lp1).最低部室_部位_その他 = ""
                        index(lp1).最低部室_部位_傾斜屋根 = ""
                        index(lp1).最低部室_部位_梁 = ""
                    End If

                    index(lp1).住戸専用部_柱の有無 = master(lp).details(lp1).住戸専用部_柱の有無
                    index(lp1).住戸専用部_壁の有無 = master(lp).details(lp1).住戸専用部_壁の有無

                Next

                ' All rows of the record, name-only rows included, are appended in order.
                For lp1 As Integer = 0 To maxLine
                    returnList.Add(index(lp1))
                Next

            Next

            Return returnList

        End Function

        ''' <summary>
        ''' Returns the names in the order of the diagram's ordered rooms, keeping only names equal
        ''' to the text of a valid unit room. Names with no such room are dropped, and a name listed
        ''' twice in the input is returned twice.
        ''' </summary>
        Private Function unitSort(ByVal master() As String) As String()
            Dim stList As New List(Of String)
            For Each room As DiagramRoom In _document.DiagramRoot.Rooms.ToOrderItems
                If room.IsValidUnit Then
                    For lp As Integer = 0 To master.Count - 1
                        If room.Text = master(lp) Then
                            stList.Add(master(lp))
                        End If
                    Next
                End If
            Next
            Return stList.ToArray
        End Function
    End Class
End Namespace
