' Builds the 躯体天井高一覧表 sheet of a print document by filling a virtual Excel sheet from the
' document's long-term variability data. UpdateVirtualExcelSheet first reads one record per
' design-content entry, each with a detail array holding one element per layer. It then passes the
' list through grouping, pickupFloor, groupSort and lineBranch in that order. Those steps merge
' records with identical details, compress floor lists into ranges, order groups by group number
' and split each group into printable lines. The lines are then written row by row: rows are
' inserted, borders drawn, and the sheet's top rows repeated at every page break. pickupFloor and
' unitSort both read the diagram's floors and rooms, so the order of floors and units in the
' output follows the diagram.
Imports ZALLALOR
Imports Belsara.DocumentObjects

Namespace Belsara.PrintDocumentObjects

    ''' <summary>実長確認シート「躯体天井高一覧表」</summary>
    <Serializable()> _
    Public Class PrintSheetOfLongTermSkeletonCeilingHigh

        Inherits PrintSheetBase

        ''' <summary>
        ''' Owning print document. The constructor also hands it to the base class, and BookBase
        ''' returns it.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase
        ''' <summary>
        ''' Fixed by the constructor and returned unchanged through SheetName.
        ''' </summary>
        Private _sheetName As String = ""
        ''' <summary>
        ''' Number of data lines per page, computed from the template in UpdateVirtualExcelSheet
        ''' before paging starts. The template must place tailOfPage below グループ番号 so this is
        ''' positive, because the page check divides by it with Mod.
        ''' </summary>
        Private _recordsOfPage As Integer

#Region "コンストラクタ"

        ''' <summary>
        ''' Stores the parent document for BookBase and fixes the sheet name. pageNumber is used
        ''' only by the base constructor.
        ''' </summary>
        Public Sub New(ByVal printDocumentOfEvaluation As PrintDocumentBase, ByVal pageNumber As PageNumber)

            MyBase.New(printDocumentOfEvaluation, pageNumber)

            Me._parentBookObject = printDocumentOfEvaluation

            Me._sheetName = "躯体天井高一覧表"

        End Sub

#End Region

#Region "内部クラス"

#Region "セル座標"
        ''' <summary>
        ''' Keys handed to the sheet's GetRow and SetValue to locate template cells. The row of
        ''' tailOfPage minus the row of グループ番号 gives the number of lines per page, and the detail
        ''' keys locate each output column of a line.
        ''' </summary>
        Private Enum CellKeys

            '*****シート情報*****'
            tailOfPage = 999

            '*****詳細*****'
            グループ番号 = 1000
            タイプ名 = 1010
            住戸番号 = 1020
            階 = 1030
            階高 = 1040

            '*****躯体天井高(S・SRC造のみ)*****'
            躯体天井高_対象住戸床レベル差 = 1100
            躯体天井高_上階床レベル差 = 1110
            躯体天井高_上階スラブ符号 = 1120
            躯体天井高_上階床厚 = 1130
            躯体天井高_設計値 = 1140
            躯体天井高_低減値 = 1150
            躯体天井高_表示値 = 1160

            '*****最低部室(S・SRC造のみ)*****'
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

            '*****備考*****'
            住戸専用部_壁の有無 = 1300
            住戸専用部_柱の有無 = 1310

        End Enum
#End Region

        ''' <summary>
        ''' One printed line of the sheet, produced by lineBranch. Every field is text, and a field
        ''' that lineBranch does not assign stays Nothing. That is why the group number is joined
        ''' with "" before Trim when it is written.
        ''' </summary>
        Private Structure printLine
            Public グループ番号 As String
            Public タイプ名 As String
            Public 住戸番号 As String
            Public 階 As String
            Public 階高 As String
            Public 躯体天井高_対象住戸床レベル差 As String
            Public 躯体天井高_上階床レベル差 As String
            Public 躯体天井高_上階スラブ符号 As String
            Public 躯体天井高_上階床厚 As String
            Public 躯体天井高_設計値 As String
            Public 躯体天井高_低減値 As String
            Public 躯体天井高_表示値 As String
            Public 最低部室_対象住戸床レベル差 As String
            Public 最低部室_上階床レベル差 As String
            Public 最低部室_上階スラブ符号 As String
            Public 最低部室_上階梁成床厚 As String
            Public 最低部室_内法高さ_設計値 As String
            Public 最低部室_内法高さ_低減値 As String
            Public 最低部室_内法高さ_表示値 As String
            Public 最低部室_部位_梁 As String
            Public 最低部室_部位_傾斜屋根 As String
            Public 最低部室_部位_その他 As String
            Public 住戸専用部_壁の有無 As String
            Public 住戸専用部_柱の有無 As String
        End Structure

        ''' <summary>
        ''' Values of one layer (層) of an entry, all kept as text. 層番号 is 1-based, and the five
        ''' checkbox fields hold "■" or "" rather than the stored Boolean text.
        ''' </summary>
        Private Structure detail
            Public 層番号 As Integer
            Public 階高 As String
            Public 躯体天井高_対象住戸床レベル差 As String
            Public 躯体天井高_上階床レベル差 As String
            Public 躯体天井高_上階スラブ符号 As String
            Public 躯体天井高_上階床厚 As String
            Public 躯体天井高_設計値 As String
            Public 躯体天井高_低減値 As String
            Public 躯体天井高_表示値 As String
            Public 最低部室_対象住戸床レベル差 As String
            Public 最低部室_上階床レベル差 As String
            Public 最低部室_上階スラブ符号 As String
            Public 最低部室_上階梁成床厚 As String
            Public 最低部室_内法高さ_設計値 As String
            Public 最低部室_内法高さ_低減値 As String
            Public 最低部室_内法高さ_表示値 As String
            Public 最低部室_部位_梁 As String
            Public 最低部室_部位_傾斜屋根 As String
            Public 最低部室_部位_その他 As String
            Public 住戸専用部_壁の有無 As String
            Public 住戸専用部_柱の有無 As String
        End Structure

        ''' <summary>
        ''' One design-content entry, or after grouping a set of merged entries. タイプ名, 住戸番号 and 階
        ''' are comma-joined lists, details has exactly 層数 elements, and メゾネット is True when any
        ''' listed room is a maisonette unit.
        ''' </summary>
        Private Structure record
            Public グループ番号 As String
            Public タイプ名 As String
            Public 住戸番号 As String
            Public 層数 As Integer
            Public 階 As String
            Public メゾネット As Boolean
            Public details() As detail
        End Structure

#End Region

#Region "プロパティ"

        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return Me._parentBookObject
            End Get
        End Property

        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return Me._sheetName
            End Get
        End Property

#End Region

#Region "オーバーライド関数"

        ''' <summary>
        ''' Fills exSheet and returns True; no path returns False. The first loop collects records,
        ''' the four private helpers reshape them, and the second loop writes the group, type, unit,
        ''' floor, floor-height and 躯体天井高 columns of each line while handling page breaks.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

            HeaderFooterWrite(exSheet)

            Dim recordOfPaheIndex As Integer = 0

            Dim firstVolumeFlag As Boolean

            Dim recordMaster As New List(Of record)
            Dim recordMasterGroup As List(Of record)
            Dim printLineMaster As List(Of printLine)

            Dim recordOfPageTailIndex As Integer

            Dim pageBreakRows As List(Of Integer)          '改ページ行のインデックス

            Dim documentCaption As String
            Dim documentText As String
            Dim totalRow As Integer

            ' Number of design-content entries. Each index from 0 to this count minus 1 becomes
            ' one record unless change mode disables it.
            Dim javaRings_count As Integer = Me._document.LongTermVariability.GetIntValue(DocumentLongTermVariabilityKeys.設計内容数)

            'レコードの初期化
            Dim recordMasterCM As record = Nothing

            'マスタとなるレコードの情報を作る
            For count As Integer = 0 To javaRings_count - 1

                'レコードの初期化
                recordMasterCM = Nothing
                recordMasterCM.メゾネット = False

                '手戻り表示判定
                Dim enabled As Boolean = True
                ' In change mode an entry starts disabled. It is enabled again below only when one
                ' of its rooms has the same text as the current room of a modified room; otherwise
                ' the whole entry is left out of the sheet.
                If Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                    enabled = False
                End If

                '住戸番号取得
                Dim 住戸番号 As String = Me._document.LongTermVariability.GetValue(Me._document.LongTermVariability.GetDataKey(count, DocumentLongTermVariabilityKeys.住戸Key, 0)).ToString

                Dim unitNums() As String
                Dim roomText As String = ""

                ' An empty key string leaves roomText and 階 empty. The entry is still recorded
                ' with those blanks when it is enabled.
                If 住戸番号 <> "" Then

                    ' Each comma-separated part must convert with CInt. Keys missing from the
                    ' diagram's rooms are skipped, so roomText lists only found rooms, in key
                    ' order, e.g. keys "3,7" with only room 3 present give that room's text alone.
                    unitNums = Split(住戸番号, ",")

                    For clear As Integer = LBound(unitNums) To UBound(unitNums)
                        If Me._document.Root.ActiveDocument.DiagramRoot.Rooms.Contains(CInt(unitNums(clear))) = False Then
                            Continue For
                        End If

                        Dim room As DiagramRoom = Me._document.Root.ActiveDocument.DiagramRoot.Rooms(CInt(unitNums(clear)))

                        If roomText <> "" Then
                            roomText &= ","
                        End If

                        roomText &= room.Text

                        Dim floorNum As String = ""

                        ' A maisonette room contributes the texts of all its floors, so one room
                        ' can add several floors to 階. Any single maisonette room marks the whole
                        ' record as maisonette.
                        If room.IsMaisonetteUnit = True Then
                            For Each floorBuffer As DiagramFloor In room.Floors

                                If floorNum <> "" Then
                                    floorNum &= ","
                                End If

                                floorNum &= floorBuffer.Text

                            Next
                            recordMasterCM.メゾネット = True
                        Else
                            floorNum = room.Floor.Text
                        End If

                        ' Floors of every room are appended to one comma list, and repeats are
                        ' kept. This is harmless because pickupFloor only marks which diagram
                        ' floors occur.
                        recordMasterCM.階 &= If(recordMasterCM.階 = "", "", ",") & floorNum

                        ' One matching modified room is enough. The jump goes straight to the next
                        ' key without checking the remaining modified rooms, and modified rooms
                        ' whose CurrentRoom is Nothing are passed over.
                        If Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                            For Each modifyRoomBuf As ModifyRoom In Me._document.ModifyRooms
                                If modifyRoomBuf.CurrentRoom Is Nothing = False AndAlso room.Text = modifyRoomBuf.CurrentRoom.Text Then
                                    enabled = True
                                    GoTo skip
                                End If
                            Next
                        End If

skip:
                    Next

                End If

                'レコードにその他情報をセット
                If enabled = True Then
                    recordMasterCM.住戸番号 = roomText
                    recordMasterCM.グループ番号 = Me._document.LongTermVariability.GetValue(Me._document.LongTermVariability.GetDataKey(count, DocumentLongTermVariabilityKeys.最終グループ番号, 0)).ToString
                    recordMasterCM.タイプ名 = Me._document.LongTermVariability.GetValue(Me._document.LongTermVariability.GetDataKey(count, DocumentLongTermVariabilityKeys.タイプ名, 0)).ToString
                    recordMasterCM.層数 = Me._document.LongTermVariability.GetIntValue(Me._document.LongTermVariability.GetDataKey(count, DocumentLongTermVariabilityKeys.層数, 0))
                    ' One detail slot per layer. With a 層数 of zero the array is empty and the loop
                    ' below does not run.
                    recordMasterCM.details = New detail(recordMasterCM.層数 - 1) {}

                    '構造計算により、配列の長さが変わるため。
                    For detailsCount As Integer = 0 To recordMasterCM.層数 - 1

                        ' Every detail value is looked up with the entry index and the 0-based
                        ' layer index, then kept as text through ToString.
                        recordMasterCM.details(detailsCount).階高 = Me._document.LongTermVariability.GetValue(Me._document.LongTermVariability.GetDataKey(count, DocumentLongTermVariabilityKeys.階高, detailsCount)).ToString

                        recordMasterCM.details(detailsCount).躯体天井高_対象住戸床レベル差 = Me._document.LongTermVariability.GetValue(Me._document.LongTermVariability.GetDataKey(count, DocumentLongTermVariabilityKeys.躯体天井高_対象住戸床レベル差, detailsCount)).ToString
                        recordMasterCM.details(detailsCount).躯体天井高_上階床レベル差 = Me._document.LongTermVariability.GetValue(Me._document.LongTermVariability.GetDataKey(count, DocumentLongTermVariabilityKeys.躯体天井高_上階床レベル差, detailsCount)).ToString
                        recordMasterCM.details(detailsCount).躯体天井高_上階スラブ符号 = Me._document.LongTermVariability.GetValue(Me._document.LongTermVariability.GetDataKey(count, DocumentLongTermVariabilityKeys.躯体天井高_上階スラブ符号, detailsCount)).ToString
                        recordMasterCM.details(detailsCount).躯体天井高_上階床厚 = Me._document.LongTermVariability.GetValue(Me._document.LongTermVariability.GetDataKey(count, DocumentLongTermVariabilityKeys.躯体天井高_上階床厚, detailsCount)).ToString
                        recordMasterCM.details(detailsCount).躯体天井高_設計値 = Me._document.LongTermVariability.GetValue(Me._document.LongTermVariability.GetDataKey(count, DocumentLongTermVariabilityKeys.躯体天井高_設計値, detailsCount)).ToString
                        recordMasterCM.details(detailsCount).躯体天井高_低減値 = Me._document.LongTermVariability.GetValue(Me._document.LongTermVariability.GetDataKey(count, DocumentLongTermVariabilityKeys.躯体天井高_低減値, detailsCount)).ToString
                        recordMasterCM.details(detailsCount).躯体天井高_表示値 = Me._document.LongTermVariability.GetValue(Me._document.LongTermVariability.GetDataKey(count, DocumentLongTermVariabilityKeys.躯体天井高_表示値, detailsCount)).ToString
                        recordMasterCM.details(detailsCount).最低部室_対象住戸床レベル差 = Me._document.LongTermVariability.GetValue(Me._document.LongTermVariability.GetDataKey(count, DocumentLongTermVariabilityKeys.最低部室_対象住戸床レベル差, detailsCount)).ToString
                        recordMasterCM.details(detailsCount).最低部室_上階床レベル差 = Me._document.LongTermVariability.GetValue(Me._document.LongTermVariability.GetDataKey(count, DocumentLongTermVariabilityKeys.最低部室_上階床レベル差, detailsCount)).ToString
                        recordMasterCM.details(detailsCount).最低部室_上階スラブ符号 = Me._document.LongTermVariability.GetValue(Me._document.LongTermVariability.GetDataKey(count, DocumentLongTermVariabilityKeys.最低部室_上階スラブ符号, detailsCount)).ToString
                        recordMasterCM.details(detailsCount).最低部室_上階梁成床厚 = Me._document.LongTermVariability.GetValue(Me._document.LongTermVariability.GetDataKey(count, DocumentLongTermVariabilityKeys.最低部室_上階梁成床厚, detailsCount)).ToString
                        recordMasterCM.details(detailsCount).最低部室_内法高さ_設計値 = Me._document.LongTermVariability.GetValue(Me._document.LongTermVariability.GetDataKey(count, DocumentLongTermVariabilityKeys.最低部室_内法高さ_設計値, detailsCount)).ToString
                        recordMasterCM.details(detailsCount).最低部室_内法高さ_低減値 = Me._document.LongTermVariability.GetValue(Me._document.LongTermVariability.GetDataKey(count, DocumentLongTermVariabilityKeys.最低部室_内法高さ_低減値, detailsCount)).ToString
                        recordMasterCM.details(detailsCount).最低部室_内法高さ_表示値 = Me._document.LongTermVariability.GetValue(Me._document.LongTermVariability.GetDataKey(count, DocumentLongTermVariabilityKeys.最低部室_内法高さ_表示値, detailsCount)).ToString

                        ' The stored flag is compared as text. "True" prints as "■", and any other
                        ' text, including "False", prints as an empty cell. The same rule applies
                        ' to the four flags below.
                        Dim sameValueCheck As String = Me._document.LongTermVariability.GetValue(Me._document.LongTermVariability.GetDataKey(count, DocumentLongTermVariabilityKeys.最低部室_部位_梁, detailsCount)).ToString
                        recordMasterCM.details(detailsCount).最低部室_部位_梁 = If(sameValueCheck = "True", "■", "")

                        sameValueCheck = Me._document.LongTermVariability.GetValue(Me._document.LongTermVariability.GetDataKey(count, DocumentLongTermVariabilityKeys.最低部室_部位_傾斜屋根, detailsCount)).ToString
                        recordMasterCM.details(detailsCount).最低部室_部位_傾斜屋根 = If(sameValueCheck = "True", "■", "")

                        sameValueCheck = Me._document.LongTermVariability.GetValue(Me._document.LongTermVariability.GetDataKey(count, DocumentLongTermVariabilityKeys.最低部室_部位_その他, detailsCount)).ToString
                        recordMasterCM.details(detailsCount).最低部室_部位_その他 = If(sameValueCheck = "True", "■", "")

                        sameValueCheck = Me._document.LongTermVariability.GetValue(Me._document.LongTermVariability.GetDataKey(count, DocumentLongTermVariabilityKeys.住戸専用部_壁の有無, detailsCount)).ToString
                        recordMasterCM.details(detailsCount).住戸専用部_壁の有無 = If(sameValueCheck = "True", "■", "")

                        sameValueCheck = Me._document.LongTermVariability.GetValue(Me._document.LongTermVariability.GetDataKey(count, DocumentLongTermVariabilityKeys.住戸専用部_柱の有無, detailsCount)).ToString
                        recordMasterCM.details(detailsCount).住戸専用部_柱の有無 = If(sameValueCheck = "True", "■", "")

                        ' Layer numbers are 1-based. grouping compares them, and lineBranch prints
                        ' them as the floor of maisonette records.
                        recordMasterCM.details(detailsCount).層番号 = detailsCount + 1

                        ' The structure is copied into the list on each layer pass. All copies
                        ' share one details array, because arrays are reference types, so after
                        ' the loop they hold identical details. grouping later merges such copies
                        ' and drops repeated type names and unit numbers.
                        recordMaster.Add(recordMasterCM)

                    Next

                    'ページ数カウント
                    recordOfPaheIndex += 1
                End If

            Next

            '同条件レコードをグループ化する
            '※2度目以降はこれが必要
            recordMasterGroup = grouping(recordMaster)

            '規定階数の部分のみ抽出する。（15⇒2,3,4,5～9,10,11,12,13,14,15が15となっている場合は"2～15"へ）
            recordMasterGroup = pickupFloor(recordMasterGroup)

            'グループ番号でソート（小さい順）
            recordMasterGroup = groupSort(recordMasterGroup)

            Dim rowIndex As Integer

            '子レコード（マンションの住戸・階違い部屋）の表示順をソートする
            printLineMaster = New List(Of printLine)
            ' lineBranch returns a new list, which replaces the empty one created above.
            printLineMaster = lineBranch(recordMasterGroup)

            ' Template row of the first detail cell. Sheet rows below are addressed as totalRow +
            ' rowIndex, where rowIndex counts every written line plus eight for each page break.
            totalRow = exSheet.GetRow(CellKeys.グループ番号)
            rowIndex = 0

            'ページレコード数初期化
            recordOfPaheIndex = 0

            ' The first line of every page reuses the existing template row instead of inserting
            ' one.
            firstVolumeFlag = True
            ' Rows where a new page starts, collected during writing and turned into sheet page
            ' breaks after the loop.
            pageBreakRows = New List(Of Integer)

            ' Starts empty and takes the group number of the first line, then each new group
            ' number.
            Dim beforeNum As String = ""
            ' Sheet row where the current group began, used to redraw that group's top border once
            ' the next group or the end of the list is reached.
            Dim beforeRowIndex As Integer = 0
            Dim sameGroupInfo As Boolean = False

            'ページ行数取得
            Me._recordsOfPage = exSheet.GetRow(CellKeys.tailOfPage) - totalRow

            ' documentCaption and documentText are refreshed from every line that carries unit
            ' text, keeping the whole cell and its first unit number.
            documentCaption = ""
            documentText = ""
            ' Last column index of every border range drawn below; the clearing loops run over
            ' columns 1 through 12.
            recordOfPageTailIndex = 11

            '実処理（各レコード情報の転記）
            For turn As Integer = 0 To printLineMaster.Count - 1

                'ページ内レコード数チェック
                If recordOfPaheIndex Mod Me._recordsOfPage = 0 Then

                    'ページ内レコード数が0より大きいこと（すなわち１ページ目では無いこと）
                    If turn > 0 Then

                        'ページ末尾行に罫線を描画
                        exSheet.XlBook.Pos(0, totalRow + rowIndex - 2, recordOfPageTailIndex, totalRow + rowIndex - 2).Attr.LineBottom = ExcelCreator.xlLineStyle.MEDIUM

                        '改ページ行のインデックスを格納
                        pageBreakRows.Add(totalRow + rowIndex - 1)

                        'コピー元領域をコピー先にコピー
                        For counter As Integer = 0 To 8
                            exSheet.XlBook.RowCopy(counter, totalRow + rowIndex + counter - 1)
                        Next

                        '各列の左上座標を設定
                        '※コピーした領域は結合が解除されるため
                        Dim targetRowIndex As Integer = totalRow + rowIndex - 1
                        ' targetRowIndex + 8 is where the ninth copied row lands, and it becomes
                        ' the new page's first data line. It gets a medium top border and loses
                        ' its bottom border.
                        exSheet.XlBook.Pos(0, targetRowIndex + 8, recordOfPageTailIndex, targetRowIndex + 8).Attr.LineTop = ExcelCreator.xlLineStyle.MEDIUM
                        exSheet.XlBook.Pos(0, targetRowIndex + 8, recordOfPageTailIndex, targetRowIndex + 8).Attr.LineBottom = ExcelCreator.xlLineStyle.NONE
                        For col As Integer = 0 To 4
                            ' Columns 0 to 4 are merged again over copied rows targetRowIndex + 2
                            ' through + 6 and aligned to the bottom.
                            exSheet.XlBook.Pos(col, targetRowIndex + 2, col, targetRowIndex + 6).Attr.Joint = True
                            exSheet.XlBook.Pos(col, targetRowIndex + 2, col, targetRowIndex + 6).Attr.PosVert = ExcelCreator.xlPosVert.JOINT_BOTTOM
                        Next

                        '行カウントを次のページ開始行まで進める
                        rowIndex += 8

                        'EX.移動後に残った空白セルを削除
                        For counter As Integer = 1 To recordOfPageTailIndex + 1
                            ' After rowIndex moves past the copied block, the new first data row
                            ' is emptied across columns 1 to 12 so none of the copied values
                            ' remain under the line about to be written.
                            exSheet.SetValueByAddress(totalRow + rowIndex, counter, "")
                        Next

                    End If
                    ' Marks the line as first on its page, including the very first line, where
                    ' turn is 0 and no break is drawn.
                    firstVolumeFlag = True
                End If

                'ページ先頭の行であることを控える
                If firstVolumeFlag = True Then
                    ' The first line of a page writes into the row already there and only drops
                    ' its bottom border.
                    firstVolumeFlag = False
                    exSheet.XlBook.Pos(0, totalRow + rowIndex - 1, recordOfPageTailIndex, totalRow + rowIndex - 1).Attr.LineBottom = ExcelCreator.xlLineStyle.NONE
                Else
                    '2つ目以降の場合は、2行目以降を作る
                    exSheet.InsertRow(totalRow + rowIndex, 1)

                    '罫線を引く
                    exSheet.XlBook.Pos(0, totalRow + rowIndex - 1, recordOfPageTailIndex, totalRow + rowIndex - 1).Attr.LineTop = ExcelCreator.xlLineStyle.NONE
                    ' Every later line on a page gets a freshly inserted row at totalRow +
                    ' rowIndex, with its top and bottom borders cleared. Group borders are redrawn
                    ' below when a new group starts.
                    exSheet.XlBook.Pos(0, totalRow + rowIndex - 1, recordOfPageTailIndex, totalRow + rowIndex - 1).Attr.LineBottom = ExcelCreator.xlLineStyle.NONE

                    ' The inserted row is emptied across columns 1 to 12 before the line's values
                    ' are written.
                    For counter As Integer = 1 To recordOfPageTailIndex + 1
                        exSheet.SetValueByAddress(totalRow + rowIndex, counter, "")
                    Next
                End If

                ' Continuation lines from lineBranch leave グループ番号 as Nothing. Joining with ""
                ' turns that into an empty string so the Trim check below works on every line.
                Dim groupBuf As String

                '同ブロック番号チェック
                groupBuf = printLineMaster.Item(turn).グループ番号 & ""

                If beforeNum = "" Then
                    beforeNum = groupBuf
                End If

                ' A blank group number marks a continuation line of the current group. Any other
                ' value starts a new group: its first row gets a default top border, and the
                ' previous group's start row has its top border redrawn.
                If groupBuf.Trim = "" Then
                    'グループ番号が空欄（同じグループの続きの行）であること。
                    sameGroupInfo = True
                Else
                    '新しいグループの先頭行であること。
                    exSheet.XlBook.Pos(0, beforeRowIndex - 1, recordOfPageTailIndex, beforeRowIndex - 1).Attr.LineTop = ExcelCreator.xlLineStyle.DEF

                    exSheet.XlBook.Pos(0, totalRow + rowIndex - 1, recordOfPageTailIndex, totalRow + rowIndex - 1).Attr.LineTop = ExcelCreator.xlLineStyle.DEF
                    ' beforeNum and beforeRowIndex now describe the group just started;
                    ' beforeRowIndex is the sheet row of its first line.
                    beforeNum = groupBuf

                    '次回ループの比較対象上部を設定
                    beforeRowIndex = totalRow + rowIndex

                    ' sameGroupInfo records whether the line continues the previous group.
                    sameGroupInfo = False
                End If

                'グループ番号
                exSheet.SetValue(CellKeys.グループ番号, rowIndex, 0, printLineMaster.Item(turn).グループ番号)
                'タイプ名
                exSheet.SetValue(CellKeys.タイプ名, rowIndex, 0, printLineMaster.Item(turn).タイプ名)
                '住戸番号
                exSheet.SetValue(CellKeys.住戸番号, rowIndex, 0, printLineMaster.Item(turn).住戸番号)

                ' Only lines that carry unit text update the caption. documentText becomes the
                ' first unit of that cell, e.g. "101,102" gives "101".
                If printLineMaster.Item(turn).住戸番号.Length > 0 Then
                    documentCaption = printLineMaster.Item(turn).住戸番号
                    Dim words() As String = Split(documentCaption, ",", , CompareMethod.Text)
                    documentText = words(0)
                End If

                '階
                exSheet.SetValue(CellKeys.階, rowIndex, 0, printLineMaster.Item(turn).階)
                '階高
                exSheet.SetValue(CellKeys.階高, rowIndex, 0, printLineMaster.Item(turn).階高)
                '躯体天井高_対象住戸床レベル差
                exSheet.SetValue(CellKeys.躯体天井高_対象住戸床レベル差, rowIndex, 0, printLineMaster.Item(turn).躯体天井高_対象住戸床レベル差)
                '躯体天井高_上階床レベル差
                exSheet.SetValue(CellKeys.躯体天井高_上階床レベル差, rowIndex, 0, printLineMaster.Item(turn).躯体天井高_上階床レベル差)
                '躯体天井高_上階スラブ符号
                exSheet.SetValue(CellKeys.躯体天井高_上階スラブ符号, rowIndex, 0, printLineMaster.Item(turn).躯体天井高_上階スラブ符号)
                '躯体天井高_上階床厚
                exSheet.SetValue(CellKeys.躯体天井高_上階床厚, rowIndex, 0, printLineMaster.Item(turn).躯体天井高_上階床厚)
                '躯体天井高_設計値
                exSheet.SetValue(CellKeys.躯体天井高_設計値, rowIndex, 0, printLineMaster.Item(turn).躯体天井高_設計値)
                '躯体天井高_低減値
                exSheet.SetValue(CellKeys.躯体天井高_低減値, rowIndex, 0, printLineMaster.Item(turn).躯体天井高_低減値)
                '躯体天井高_表示値
                exSheet.SetValue(CellKeys.躯体天井高_表示値, rowIndex, 0, printLineMaster.Item(turn).躯体天井高_表示値)

                '行カウントを1行進める
                rowIndex += 1

                'ページ内のレコードなので、カウント
                recordOfPaheIndex += 1

            Next

            ' After the last line, the last group's start row gets its default top border. The row
            ' below the last line gets a medium top border that closes the table.
            exSheet.XlBook.Pos(0, beforeRowIndex - 1, recordOfPageTailIndex, beforeRowIndex - 1).Attr.LineTop = ExcelCreator.xlLineStyle.DEF

            '最終行下部終端に罫線を描画
            exSheet.XlBook.Pos(0, totalRow + rowIndex - 1, recordOfPageTailIndex, totalRow + rowIndex - 1).Attr.LineTop = ExcelCreator.xlLineStyle.MEDIUM

            'ページブレイク簡易ロジック（ロジックが長くなってしまうので・・・）
            If pageBreakRows.Count > 0 Then

                ' Each recorded row gets a page break, and PageCountOfVertical ends as breaks + 1,
                ' e.g. two breaks give 3 pages. With no breaks the page count is not set here.
                For count As Integer = 0 To pageBreakRows.Count - 1
                    exSheet.XlBook.Pos(0, pageBreakRows(count)).Break = True
                    exSheet.PageCountOfVertical = count + 2

                Next count

            End If

            Return True

        End Function

#End Region

#Region "プライベート関数"
        ''' <summary>
        ''' Keeps the characters before the first digit and every digit, and drops non-digits that
        ''' come after a digit. Examples: "10F" gives "10", "B1F" gives "B1", and text without
        ''' digits is returned whole.
        ''' </summary>
        Private Function getFloorValue(ByVal arg As String) As String

            Dim number As String

            Dim ReturnValue As String = ""

            Dim foundNumeric As Boolean = False

            ' Mid is 1-based, so the loop runs from 1 to the length; an empty argument returns "".
            For countOfLengthFromArg As Integer = 1 To arg.Length

                number = Mid(arg, countOfLengthFromArg, 1)
                ' Each single character is tested with IsNumeric. Once a digit has been seen, only
                ' further digits are kept.
                If IsNumeric(number) = True Then
                    foundNumeric = True
                    ReturnValue &= number
                ElseIf foundNumeric = False Then
                    ReturnValue &= number
                End If
            Next

            Return ReturnValue
        End Function

        ''' <summary>
        ''' Merges records whose layer count and every detail value match, and returns one record
        ''' per group. Each input record is compared with the groups built so far, in order. The
        ''' first matching group absorbs it; otherwise the record starts a new group. The input list
        ''' is only read.
        ''' </summary>
        Private Function grouping(ByVal master As List(Of record)) As List(Of record)

            Dim groupStandByRecord As New List(Of record)
            Dim match As Boolean
            Dim matchCount As Boolean
            Dim branchCount As Boolean
            Dim forgroupStandByRecordBuf As record
            Dim recordsCount As Integer

            recordsCount = master.Count

            For count As Integer = 0 To recordsCount - 1

                match = False

                For groupStandByRecordcount As Integer = 0 To groupStandByRecord.Count - 1

                    forgroupStandByRecordBuf = groupStandByRecord(groupStandByRecordcount)

                    ' Only records with the same layer count are compared. With a layer count of
                    ' zero the detail loop is empty and matchCount stays True, so an earlier
                    ' zero-layer group absorbs the record.
                    If forgroupStandByRecordBuf.層数 = master(count).層数 Then
                        matchCount = True
                        branchCount = False
                        Dim detailsCount As Integer = 0

                        For detailsCount = 0 To UBound(master(count).details)
                            Dim enable As Boolean = False

                            ' enable chooses between two comparison branches. Each branch requires
                            ' every detail field, including 層番号, to be equal, and the first
                            ' mismatch stops the layer loop with matchCount False.
                            If master(count).details(detailsCount).最低部室_内法高さ_表示値 = "" Then
                                enable = True
                            Else
                                enable = master(count).details(detailsCount).躯体天井高_表示値 = master(count).details(detailsCount).最低部室_内法高さ_表示値
                            End If

                            If enable = True Then

                                If forgroupStandByRecordBuf.details(detailsCount).層番号 = master(count).details(detailsCount).層番号 And _
                                    forgroupStandByRecordBuf.details(detailsCount).階高 = master(count).details(detailsCount).階高 And _
                                    forgroupStandByRecordBuf.details(detailsCount).躯体天井高_上階スラブ符号 = master(count).details(detailsCount).躯体天井高_上階スラブ符号 And _
                                    forgroupStandByRecordBuf.details(detailsCount).躯体天井高_上階床レベル差 = master(count).details(detailsCount).躯体天井高_上階床レベル差 And _
                                    forgroupStandByRecordBuf.details(detailsCount).躯体天井高_上階床厚 = master(count).details(detailsCount).躯体天井高_上階床厚 And _
                                    forgroupStandByRecordBuf.details(detailsCount).躯体天井高_設計値 = master(count).details(detailsCount).躯体天井高_設計値 And _
                                    forgroupStandByRecordBuf.details(detailsCount).躯体天井高_対象住戸床レベル差 = master(count).details(detailsCount).躯体天井高_対象住戸床レベル差 And _
                                    forgroupStandByRecordBuf.details(detailsCount).躯体天井高_低減値 = master(count).details(detailsCount).躯体天井高_低減値 And _
                                    forgroupStandByRecordBuf.details(detailsCount).躯体天井高_表示値 = master(count).details(detailsCount).躯体天井高_表示値 And _
                                    forgroupStandByRecordBuf.details(detailsCount).最低部室_上階スラブ符号 = master(count).details(detailsCount).最低部室_上階スラブ符号 And _
                                    forgroupStandByRecordBuf.details(detailsCount).最低部室_上階床レベル差 = master(count).details(detailsCount).最低部室_上階床レベル差 And _
                                    forgroupStandByRecordBuf.details(detailsCount).最低部室_上階梁成床厚 = master(count).details(detailsCount).最低部室_上階梁成床厚 And _
                                    forgroupStandByRecordBuf.details(detailsCount).最低部室_対象住戸床レベル差 = master(count).details(detailsCount).最低部室_対象住戸床レベル差 And _
                                    forgroupStandByRecordBuf.details(detailsCount).最低部室_内法高さ_設計値 = master(count).details(detailsCount).最低部室_内法高さ_設計値 And _
                                    forgroupStandByRecordBuf.details(detailsCount).最低部室_内法高さ_低減値 = master(count).details(detailsCount).最低部室_内法高さ_低減値 And _
                                    forgroupStandByRecordBuf.details(detailsCount).最低部室_内法高さ_表示値 = master(count).details(detailsCount).最低部室_内法高さ_表示値 And _
                                    forgroupStandByRecordBuf.details(detailsCount).最低部室_部位_その他 = master(count).details(detailsCount).最低部室_部位_その他 And _
                                    forgroupStandByRecordBuf.details(detailsCount).最低部室_部位_傾斜屋根 = master(count).details(detailsCount).最低部室_部位_傾斜屋根 And _
                                    forgroupStandByRecordBuf.details(detailsCount).最低部室_部位_梁 = master(count).details(detailsCount).最低部室_部位_梁 And _
                                    forgroupStandByRecordBuf.details(detailsCount).住戸専用部_柱の有無 = master(count).details(detailsCount).住戸専用部_柱の有無 And _
                                    forgroupStandByRecordBuf.details(detailsCount).住戸専用部_壁の有無 = master(count).details(detailsCount).住戸専用部_壁の有無 Then

                                    If detailsCount > 0 Then
                                        branchCount = True
                                    End If
                                Else
                                    matchCount = False
                                    Exit For
                                End If
                            Else
                                If forgroupStandByRecordBuf.details(detailsCount).層番号 = master(count).details(detailsCount).層番号 And _
                                    forgroupStandByRecordBuf.details(detailsCount).階高 = master(count).details(detailsCount).階高 And _
                                    forgroupStandByRecordBuf.details(detailsCount).躯体天井高_上階スラブ符号 = master(count).details(detailsCount).躯体天井高_上階スラブ符号 And _
                                    forgroupStandByRecordBuf.details(detailsCount).躯体天井高_上階床レベル差 = master(count).details(detailsCount).躯体天井高_上階床レベル差 And _
                                    forgroupStandByRecordBuf.details(detailsCount).躯体天井高_上階床厚 = master(count).details(detailsCount).躯体天井高_上階床厚 And _
                                    forgroupStandByRecordBuf.details(detailsCount).躯体天井高_設計値 = master(count).details(detailsCount).躯体天井高_設計値 And _
                                    forgroupStandByRecordBuf.details(detailsCount).躯体天井高_対象住戸床レベル差 = master(count).details(detailsCount).躯体天井高_対象住戸床レベル差 And _
                                    forgroupStandByRecordBuf.details(detailsCount).躯体天井高_低減値 = master(count).details(detailsCount).躯体天井高_低減値 And _
                                    forgroupStandByRecordBuf.details(detailsCount).躯体天井高_表示値 = master(count).details(detailsCount).躯体天井高_表示値 And _
                                    forgroupStandByRecordBuf.details(detailsCount).最低部室_上階スラブ符号 = master(count).details(detailsCount).最低部室_上階スラブ符号 And _
                                    forgroupStandByRecordBuf.details(detailsCount).最低部室_上階床レベル差 = master(count).details(detailsCount).最低部室_上階床レベル差 And _
                                    forgroupStandByRecordBuf.details(detailsCount).最低部室_上階梁成床厚 = master(count).details(detailsCount).最低部室_上階梁成床厚 And _
                                    forgroupStandByRecordBuf.details(detailsCount).最低部室_対象住戸床レベル差 = master(count).details(detailsCount).最低部室_対象住戸床レベル差 And _
                                    forgroupStandByRecordBuf.details(detailsCount).最低部室_内法高さ_設計値 = master(count).details(detailsCount).最低部室_内法高さ_設計値 And _
                                    forgroupStandByRecordBuf.details(detailsCount).最低部室_内法高さ_低減値 = master(count).details(detailsCount).最低部室_内法高さ_低減値 And _
                                    forgroupStandByRecordBuf.details(detailsCount).最低部室_内法高さ_表示値 = master(count).details(detailsCount).最低部室_内法高さ_表示値 And _
                                    forgroupStandByRecordBuf.details(detailsCount).最低部室_部位_その他 = master(count).details(detailsCount).最低部室_部位_その他 And _
                                    forgroupStandByRecordBuf.details(detailsCount).最低部室_部位_傾斜屋根 = master(count).details(detailsCount).最低部室_部位_傾斜屋根 And _
                                    forgroupStandByRecordBuf.details(detailsCount).最低部室_部位_梁 = master(count).details(detailsCount).最低部室_部位_梁 And _
                                    forgroupStandByRecordBuf.details(detailsCount).住戸専用部_柱の有無 = master(count).details(detailsCount).住戸専用部_柱の有無 And _
                                    forgroupStandByRecordBuf.details(detailsCount).住戸専用部_壁の有無 = master(count).details(detailsCount).住戸専用部_壁の有無 Then

                                    If detailsCount > 0 Then
                                        branchCount = True
                                    End If
                                Else
                                    matchCount = False
                                    Exit For
                                End If
                            End If
                        Next
                        ' On a full match the type, unit and floor lists are extended with commas.
                        ' タイプ名 and 住戸番号 then lose repeats while keeping first-seen order, e.g.
                        ' "A,B" plus "A" gives "A,B". 階 keeps repeats, which pickupFloor ignores.
                        If matchCount = True Then
                            forgroupStandByRecordBuf.タイプ名 = forgroupStandByRecordBuf.タイプ名 & "," & master(count).タイプ名
                            forgroupStandByRecordBuf.住戸番号 = forgroupStandByRecordBuf.住戸番号 & "," & master(count).住戸番号
                            forgroupStandByRecordBuf.階 = forgroupStandByRecordBuf.階 & "," & master(count).階

                            'データに重複があるため、削除
                            Dim codeList As New List(Of String)
                            ' Splits the joined type list and rebuilds it from the first
                            ' occurrence of each name; names are compared with =.
                            Dim codeBuf() As String = Split(forgroupStandByRecordBuf.タイプ名, ",")
                            Dim find As Boolean

                            For turn As Integer = 0 To UBound(codeBuf)
                                find = False
                                For check As Integer = 0 To codeList.Count - 1
                                    If codeList(check) = codeBuf(turn) Then
                                        find = True
                                        Exit For
                                    End If
                                Next
                                If find = False Then
                                    codeList.Add(codeBuf(turn))
                                End If
                            Next

                            Dim resultVal As String = ""

                            For turn As Integer = 0 To codeList.Count - 1
                                resultVal &= If(resultVal = "", "", ",") & codeList(turn)
                            Next
                            forgroupStandByRecordBuf.タイプ名 = resultVal

                            ' Unit numbers are de-duplicated in the same way, e.g. "101,201" plus
                            ' "101" gives "101,201".
                            Dim unitcodeList As New List(Of String)
                            Dim unitcode() As String = Split(forgroupStandByRecordBuf.住戸番号, ",")
                            Dim unitFind As Boolean

                            For turn As Integer = 0 To UBound(unitcode)
                                unitFind = False
                                For check As Integer = 0 To unitcodeList.Count - 1
                                    If unitcodeList(check) = unitcode(turn) Then
                                        unitFind = True
                                        Exit For
                                    End If
                                Next
                                If unitFind = False Then
                                    unitcodeList.Add(unitcode(turn))
                                End If
                            Next
                            Dim unitResultval As String = ""

                            For turn As Integer = 0 To unitcodeList.Count - 1
                                unitResultval &= If(unitResultval = "", "", ",") & unitcodeList(turn)
                            Next
                            forgroupStandByRecordBuf.住戸番号 = unitResultval

                            ' The merged group is moved to the end of the list, so group order
                            ' here follows the last merge. groupSort settles the final order, and
                            ' the loop exits right after this change.
                            groupStandByRecord.RemoveAt(groupStandByRecordcount)
                            groupStandByRecord.Add(forgroupStandByRecordBuf)

                            match = True
                        End If
                    End If
                    If match = True Then
                        Exit For
                    End If
                Next
                ' No group matched, so the record starts a new group with a fresh details array
                ' copied field by field. Its グループ番号 and メゾネット stay with the group, because later
                ' merges only extend the type, unit and floor lists.
                If match = False Then
                    Dim recordMasterCM As record = Nothing
                    recordMasterCM.グループ番号 = master(count).グループ番号
                    recordMasterCM.タイプ名 = master(count).タイプ名
                    recordMasterCM.住戸番号 = master(count).住戸番号
                    recordMasterCM.階 = master(count).階
                    recordMasterCM.層数 = master(count).層数
                    recordMasterCM.メゾネット = master(count).メゾネット
                    recordMasterCM.details = New detail(master(count).層数 - 1) {}

                    For detailsCount As Integer = 0 To UBound(master(count).details)
                        recordMasterCM.details(detailsCount).層番号 = master(count).details(detailsCount).層番号
                        recordMasterCM.details(detailsCount).階高 = master(count).details(detailsCount).階高
                        recordMasterCM.details(detailsCount).躯体天井高_上階スラブ符号 = master(count).details(detailsCount).躯体天井高_上階スラブ符号
                        recordMasterCM.details(detailsCount).躯体天井高_上階床レベル差 = master(count).details(detailsCount).躯体天井高_上階床レベル差
                        recordMasterCM.details(detailsCount).躯体天井高_上階床厚 = master(count).details(detailsCount).躯体天井高_上階床厚
                        recordMasterCM.details(detailsCount).躯体天井高_設計値 = master(count).details(detailsCount).躯体天井高_設計値
                        recordMasterCM.details(detailsCount).躯体天井高_対象住戸床レベル差 = master(count).details(detailsCount).躯体天井高_対象住戸床レベル差
                        recordMasterCM.details(detailsCount).躯体天井高_低減値 = master(count).details(detailsCount).躯体天井高_低減値
                        recordMasterCM.details(detailsCount).躯体天井高_表示値 = master(count).details(detailsCount).躯体天井高_表示値
                        recordMasterCM.details(detailsCount).最低部室_上階スラブ符号 = master(count).details(detailsCount).最低部室_上階スラブ符号
                        recordMasterCM.details(detailsCount).最低部室_上階床レベル差 = master(count).details(detailsCount).最低部室_上階床レベル差
                        recordMasterCM.details(detailsCount).最低部室_上階梁成床厚 = master(count).details(detailsCount).最低部室_上階梁成床厚
                        recordMasterCM.details(detailsCount).最低部室_対象住戸床レベル差 = master(count).details(detailsCount).最低部室_対象住戸床レベル差
                        recordMasterCM.details(detailsCount).最低部室_内法高さ_設計値 = master(count).details(detailsCount).最低部室_内法高さ_設計値
                        recordMasterCM.details(detailsCount).最低部室_内法高さ_低減値 = master(count).details(detailsCount).最低部室_内法高さ_低減値
                        recordMasterCM.details(detailsCount).最低部室_内法高さ_表示値 = master(count).details(detailsCount).最低部室_内法高さ_表示値
                        recordMasterCM.details(detailsCount).最低部室_部位_その他 = master(count).details(detailsCount).最低部室_部位_その他
                        recordMasterCM.details(detailsCount).最低部室_部位_傾斜屋根 = master(count).details(detailsCount).最低部室_部位_傾斜屋根
                        recordMasterCM.details(detailsCount).最低部室_部位_梁 = master(count).details(detailsCount).最低部室_部位_梁
                        recordMasterCM.details(detailsCount).住戸専用部_柱の有無 = master(count).details(detailsCount).住戸専用部_柱の有無
                        recordMasterCM.details(detailsCount).住戸専用部_壁の有無 = master(count).details(detailsCount).住戸専用部_壁の有無
                    Next
                    groupStandByRecord.Add(recordMasterCM)
                End If
            Next
            ' Returns groups whose detail values are unchanged from the records that formed them.
            Return groupStandByRecord
        End Function


        ''' <summary>
        ''' Replaces each record's 階 list with a compact text built from the diagram's floors.
        ''' Floors are marked by exact text, and runs of neighbouring positions are joined: three or
        ''' more become "first～last", one stays alone, and two are listed with a comma. Other fields
        ''' pass through unchanged.
        ''' </summary>
        Private Function pickupFloor(ByVal master As List(Of record)) As List(Of record)

            ' Despite its name, this holds the diagram's floors; their texts define which floors
            ' exist and which count as neighbours.
            Dim roomsList As DiagramFloorCollection = Me._document.Root.ActiveDocument.DiagramRoot.Floors
            Dim stockArr() As String

            Dim pickupRecord As New List(Of record)
            Dim pickupFloorList As New List(Of String)
            Dim pickupFloorListSatellite As String
            Dim temp As New List(Of String)
            Dim myFloor As DiagramFloor

            For Each myFloor In roomsList
                pickupFloorList.Add(myFloor.Text)
            Next

            ' Moves the floor texts into temp in reverse order, emptying pickupFloorList.
            While Not (pickupFloorList.Count = 0)
                temp.Add(pickupFloorList(pickupFloorList.Count - 1))
                pickupFloorList.RemoveAt(pickupFloorList.Count - 1)
            End While

            ' stockArr holds the floor texts in reverse of the collection's enumeration order.
            ' Neighbours below are judged by position in this array, not by floor number.
            ReDim stockArr(roomsList.Count - 1)

            For turn As Integer = 0 To temp.Count - 1
                stockArr(turn) = temp(turn)
            Next

            Dim recordMasterCM As record

            Dim pickupFloorStockArr() As Boolean
            Dim floorArr() As String
            Dim firstNum As Integer
            Dim lastNum As Integer

            'レコード数分の回数ループ
            For masterNum As Integer = 0 To master.Count - 1

                recordMasterCM = master(masterNum)

                ' One flag per diagram floor, reset to False for every record.
                ReDim pickupFloorStockArr(roomsList.Count - 1)

                For turnCount As Integer = 0 To roomsList.Count - 1
                    pickupFloorStockArr(turnCount) = False
                Next

                Dim masterBuf As record = master(masterNum)

                floorArr = Split(masterBuf.階, ",")

                ' Each listed floor marks every position with the same text. Names not in the
                ' diagram mark nothing, and repeated names mark the same flag again.
                For inspectionFloor As Integer = 0 To UBound(floorArr)
                    For turnCount As Integer = 0 To roomsList.Count - 1
                        If stockArr(turnCount) = floorArr(inspectionFloor) Then
                            pickupFloorStockArr(turnCount) = True
                        End If
                    Next
                Next

                pickupFloorListSatellite = ""
                firstNum = -1
                lastNum = -1

                ' Scans positions in order and closes a run at the first unmarked position.
                ' Example: stockArr "1F,2F,3F,5F,6F" with 階 "2F,3F,5F" marks positions 1 to 3 and
                ' gives "2～5". 階 "1F,3F" gives "1,3", and "5F,6F" gives "5,6".
                For checkTurn As Integer = 0 To roomsList.Count - 1
                    If pickupFloorStockArr(checkTurn) = True Then

                        If firstNum = -1 Then
                            firstNum = checkTurn
                        End If

                        lastNum = checkTurn

                    Else
                        If firstNum <> -1 Then

                            ' A run of three or more positions prints as a range, a single
                            ' position as one name, and exactly two positions as both names.
                            If lastNum >= firstNum + 2 Then
                                pickupFloorListSatellite = _
                                    pickupFloorListSatellite & _
                                    If(pickupFloorListSatellite = "", "", ",") & _
                                    getFloorValue(stockArr(firstNum)) & _
                                    "～" & _
                                    getFloorValue(stockArr(lastNum))

                            ElseIf firstNum = lastNum Then
                                pickupFloorListSatellite = pickupFloorListSatellite & If(pickupFloorListSatellite = "", "", ",") & getFloorValue(stockArr(firstNum))
                            Else
                                pickupFloorListSatellite = _
                                    pickupFloorListSatellite & _
                                    If(pickupFloorListSatellite = "", "", ",") & _
                                    getFloorValue(stockArr(firstNum)) & _
                                    "," & _
                                    getFloorValue(stockArr(lastNum))
                            End If
                            firstNum = -1

                        End If
                    End If
                Next

                ' A run that reaches the last position is not closed inside the loop, so it is
                ' flushed here with the same three cases.
                If firstNum <> -1 Then
                    If lastNum >= firstNum + 2 Then
                        pickupFloorListSatellite = _
                            pickupFloorListSatellite & _
                            If(pickupFloorListSatellite = "", "", ",") & _
                            getFloorValue(stockArr(firstNum)) & _
                            "～" & _
                            getFloorValue(stockArr(lastNum))
                    ElseIf firstNum = lastNum Then
                        pickupFloorListSatellite = pickupFloorListSatellite & If(pickupFloorListSatellite = "", "", ",") & getFloorValue(stockArr(firstNum))
                    Else
                        pickupFloorListSatellite = _
                            pickupFloorListSatellite & _
                            If(pickupFloorListSatellite = "", "", ",") & _
                            getFloorValue(stockArr(firstNum)) & _
                            "," & _
                            getFloorValue(stockArr(lastNum))

                    End If
                End If

                ' Only 階 of the copy changes. If no listed floor matched the diagram, 階 becomes
                ' "".
                recordMasterCM.階 = pickupFloorListSatellite

                pickupRecord.Add(recordMasterCM)

            Next

            Return pickupRecord
        End Function

        ''' <summary>
        ''' Orders records by ascending group number, keeping input order among equal numbers. Each
        ''' pass finds the smallest remaining number, appends every record with it and removes them,
        ''' e.g. numbers 3,1,3,2 come out as 1,2,3,3. The input list is emptied in the process.
        ''' </summary>
        Private Function groupSort(ByVal master As List(Of record)) As List(Of record)
            Dim minNum As Integer = 0
            Dim counter As Integer
            Dim countUniversal As Integer

            Dim groupSortASC As New List(Of record)

            While master.Count <> 0

                counter = 0

                For countUniversal = 0 To master.Count - 1
                    ' Every グループ番号 must convert with CInt. On a tie the earlier record is kept as
                    ' the minimum.
                    If CInt(master(counter).グループ番号) > CInt(master(countUniversal).グループ番号) Then
                        counter = countUniversal
                    End If
                Next
                minNum = CInt(master(counter).グループ番号)

                For countUniversal = 0 To master.Count - 1
                    If CInt(master(countUniversal).グループ番号) = minNum Then
                        groupSortASC.Add(master(countUniversal))
                    End If
                Next
                ' Removes records backwards so the indices still to be checked stay valid.
                For countUniversal = master.Count - 1 To 0 Step -1
                    If CInt(master(countUniversal).グループ番号) = minNum Then
                        master.RemoveAt(countUniversal)
                    End If
                Next
            End While

            Return groupSortASC
        End Function

        ''' <summary>
        ''' Turns each group into one or more print lines. Lines beyond the first carry continuation
        ''' text for type names and unit numbers and the values of further layers. A group yields as
        ''' many lines as the largest of its type lines, unit lines and layer count. Row 0 alone
        ''' carries the group number, which UpdateVirtualExcelSheet uses to detect group starts.
        ''' </summary>
        Private Function lineBranch(ByVal master As List(Of record)) As List(Of printLine)

            Dim masterOfPrint As New List(Of printLine)
            Dim lineNum As Integer = 0
            Dim maxStock As Integer
            Dim newLine() As printLine

            For countUniversal As Integer = 0 To master.Count - 1
                Dim disassemblyType() As String = Split(master(countUniversal).タイプ名, ",")
                Dim active As New List(Of String)
                Dim 文字列作成用 As String = ""
                Dim totalBytes As Integer = 0

                For turn As Integer = 0 To UBound(disassemblyType)

                    ' A name joins the current line while the line with ", name" stays within 12
                    ' characters, or while the line holds fewer than two names. Example with three
                    ' six-character names: the first two share a line of 13 characters because of
                    ' the two-name minimum, and the third starts a new line.
                    If (文字列作成用 & "," & disassemblyType(turn)).Length <= 12 Or totalBytes < 2 Then
                        文字列作成用 = 文字列作成用 & If(文字列作成用 = "", "", ",") & disassemblyType(turn)
                        totalBytes += 1
                    Else
                        active.Add(文字列作成用)
                        文字列作成用 = disassemblyType(turn)
                        totalBytes = 1
                    End If

                Next

                ' The last partly built type line is always added, so active has at least one
                ' entry.
                active.Add(文字列作成用)

                ' Unit numbers are first reordered by diagram order through unitSort. They are
                ' then packed into lines of at most 32 characters, counting the joining comma,
                ' with no minimum per line.
                Dim disassemblyUnit() As String = unitSort(Split(master(countUniversal).住戸番号, ","))
                Dim passive As New List(Of String)
                Dim 文字列作成用_unit As String = ""

                For turn As Integer = 0 To UBound(disassemblyUnit)
                    If (文字列作成用_unit & "," & disassemblyUnit(turn)).Length <= 32 Then
                        文字列作成用_unit = 文字列作成用_unit & If(文字列作成用_unit = "", "", ",") & disassemblyUnit(turn)
                    Else
                        passive.Add(文字列作成用_unit)
                        文字列作成用_unit = disassemblyUnit(turn)
                    End If
                Next
                ' The last unit line is always added; if unitSort returned nothing, it is "".
                passive.Add(文字列作成用_unit)

                ' maxStock ends as the largest of the type line count, unit line count and layer
                ' count, minus 1. For example, 3 type lines, 1 unit line and 2 layers give index
                ' 2, which is three lines.
                If active.Count > passive.Count Then
                    maxStock = active.Count - 1
                Else
                    maxStock = passive.Count - 1
                End If
                If master(countUniversal).details.Count > maxStock Then
                    maxStock = master(countUniversal).details.Count - 1
                End If

                ReDim newLine(maxStock)

                For lineRow As Integer = 0 To maxStock

                    ' Only row 0 gets the group number and the floor text; later rows keep Nothing
                    ' for both.
                    If lineRow = 0 Then
                        newLine(lineRow).グループ番号 = master(countUniversal).グループ番号
                        newLine(lineRow).階 = master(countUniversal).階
                    End If

                    If lineRow <= active.Count - 1 Then
                        newLine(lineRow).タイプ名 = active(lineRow)
                    Else
                        newLine(lineRow).タイプ名 = ""
                    End If

                    If lineRow <= passive.Count - 1 Then
                        newLine(lineRow).住戸番号 = passive(lineRow)
                    Else
                        newLine(lineRow).住戸番号 = ""
                    End If

                Next

                For detailsCount As Integer = 0 To master(countUniversal).details.Count - 1

                    ' For a maisonette group, 階 of each layer's line is replaced by its 1-based
                    ' layer number, so row 0 shows "1" instead of the floor list.
                    If master(countUniversal).メゾネット = True Then
                        newLine(detailsCount).階 = master(countUniversal).details(detailsCount).層番号.ToString
                    End If

                    newLine(detailsCount).階高 = master(countUniversal).details(detailsCount).階高
                    newLine(detailsCount).躯体天井高_上階スラブ符号 = master(countUniversal).details(detailsCount).躯体天井高_上階スラブ符号
                    newLine(detailsCount).躯体天井高_上階床レベル差 = master(countUniversal).details(detailsCount).躯体天井高_上階床レベル差
                    newLine(detailsCount).躯体天井高_上階床厚 = master(countUniversal).details(detailsCount).躯体天井高_上階床厚
                    newLine(detailsCount).躯体天井高_設計値 = master(countUniversal).details(detailsCount).躯体天井高_設計値
                    newLine(detailsCount).躯体天井高_対象住戸床レベル差 = master(countUniversal).details(detailsCount).躯体天井高_対象住戸床レベル差
                    newLine(detailsCount).躯体天井高_低減値 = master(countUniversal).details(detailsCount).躯体天井高_低減値
                    newLine(detailsCount).躯体天井高_表示値 = master(countUniversal).details(detailsCount).躯体天井高_表示値

                    ' Lowest-room values are shown only when their display value is present and
                    ' differs from the 躯体天井高 display value. Example: 2500 and 2400 are both shown,
                    ' while 2500 with 2500 leaves the lowest-room cells blank.
                    Dim enable As Boolean = False

                    If master(countUniversal).details(detailsCount).最低部室_内法高さ_表示値 = "" Then
                        enable = True
                    Else
                        enable = master(countUniversal).details(detailsCount).躯体天井高_表示値 = master(countUniversal).details(detailsCount).最低部室_内法高さ_表示値
                    End If

                    If enable = False Then
                        newLine(detailsCount).最低部室_対象住戸床レベル差 = master(countUniversal).details(detailsCount).最低部室_対象住戸床レベル差
                        newLine(detailsCount).最低部室_上階床レベル差 = master(countUniversal).details(detailsCount).最低部室_上階床レベル差
                        newLine(detailsCount).最低部室_上階スラブ符号 = master(countUniversal).details(detailsCount).最低部室_上階スラブ符号
                        newLine(detailsCount).最低部室_上階梁成床厚 = master(countUniversal).details(detailsCount).最低部室_上階梁成床厚
                        newLine(detailsCount).最低部室_内法高さ_設計値 = master(countUniversal).details(detailsCount).最低部室_内法高さ_設計値
                        newLine(detailsCount).最低部室_内法高さ_低減値 = master(countUniversal).details(detailsCount).最低部室_内法高さ_低減値
                        newLine(detailsCount).最低部室_内法高さ_表示値 = master(countUniversal).details(detailsCount).最低部室_内法高さ_表示値
                        newLine(detailsCount).最低部室_部位_その他 = master(countUniversal).details(detailsCount).最低部室_部位_その他
                        newLine(detailsCount).最低部室_部位_傾斜屋根 = master(countUniversal).details(detailsCount).最低部室_部位_傾斜屋根
                        newLine(detailsCount).最低部室_部位_梁 = master(countUniversal).details(detailsCount).最低部室_部位_梁
                    Else
                        newLine(detailsCount).最低部室_対象住戸床レベル差 = ""
                        newLine(detailsCount).最低部室_上階床レベル差 = ""
                        newLine(detailsCount).最低部室_上階スラブ符号 = ""
                        newLine(detailsCount).最低部室_上階梁成床厚 = ""
                        newLine(detailsCount).最低部室_内法高さ_設計値 = ""
                        newLine(detailsCount).最低部室_内法高さ_低減値 = ""
                        newLine(detailsCount).最低部室_内法高さ_表示値 = ""
                        newLine(detailsCount).最低部室_部位_その他 = ""
                        newLine(detailsCount).最低部室_部位_傾斜屋根 = ""
                        newLine(detailsCount).最低部室_部位_梁 = ""
                    End If

                    ' Wall and column flags are copied for every layer regardless of the
                    ' lowest-room check.
                    newLine(detailsCount).住戸専用部_柱の有無 = master(countUniversal).details(detailsCount).住戸専用部_柱の有無
                    newLine(detailsCount).住戸専用部_壁の有無 = master(countUniversal).details(detailsCount).住戸専用部_壁の有無

                Next

                ' Lines are appended group by group, so each group's rows stay contiguous and
                ' start with its numbered row.
                For lineRow As Integer = 0 To maxStock
                    masterOfPrint.Add(newLine(lineRow))
                Next

            Next

            Return masterOfPrint

        End Function

        ''' <summary>
        ''' Returns the given unit numbers reordered by the diagram's room order. Only rooms marked
        ''' as valid units take part; entries that match no such room are dropped. An entry listed
        ''' twice is returned twice.
        ''' </summary>
        Private Function unitSort(ByVal master() As String) As String()
            Dim sortApps As New List(Of String)

            ' Rooms are walked in ToOrderItems order, and each is compared by text with every
            ' given entry, so the output follows that order rather than the input order.
            For Each r As ZALLALOR.DiagramRoom In Me._document.DiagramRoot.Rooms.ToOrderItems
                If r.IsValidUnit = True Then
                    For roomCount As Integer = 0 To master.Count - 1
                        If r.Text = master(roomCount) Then
                            sortApps.Add(master(roomCount))
                        End If
                    Next
                End If
            Next

            Return sortApps.ToArray
        End Function
#End Region
    End Class
End Namespace
