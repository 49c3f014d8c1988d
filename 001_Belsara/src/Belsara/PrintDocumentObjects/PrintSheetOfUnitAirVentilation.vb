' Fills the virtual Excel sheet "6-2" with each unit group's ventilation checkboxes, five groups
' per page. UpdateVirtualExcelSheet works in three passes. First it reads each printable group
' into an array of details records; in change mode only groups that contain a modified room are
' printable. Next it reorders the records into writeBuf so that groups sharing the same ticked
' "other" text sit together, each run padded with unticked groups up to a page boundary. Last it
' writes writeBuf to the sheet, starting a new page after five records or when the "other" text
' changes. UpdateWorkSheet only applies the book's paper size.
Imports Belsara
Imports Belsara.DocumentObjects
Imports Belsara.VirtualExcel

Namespace Belsara.PrintDocumentObjects
    <Serializable()> _
    Public Class PrintSheetOfUnitAirVentilation : Inherits PrintSheetBase

        ''' <summary>
        ''' Kept so that BookBase returns the same document object that was passed to the
        ''' constructor and to the base class.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>
        ''' Records per printed page. Both the padding in the reorder pass and the page break in the
        ''' output pass depend on it.
        ''' </summary>
        Private Const recordsOfPage As Integer = 5

        Public Sub New(ByVal printDocumentOfUnit As PrintDocumentBase, ByVal pageNumber As PageNumber)
            MyBase.New(printDocumentOfUnit, pageNumber)
            Me._parentBookObject = printDocumentOfUnit
        End Sub

        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return Me._parentBookObject
            End Get
        End Property

        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "6-2"
            End Get
        End Property

        ''' <summary>
        ''' Cell identifiers handed to ExcelSheet.SetValue. The 1000-range keys are written once per
        ''' record with a row offset, the 記載図書 keys once per page without one, and 換気対策_その他の内容 once
        ''' per page at offset 0.
        ''' </summary>
        Private Enum CellKeys
            換気対策_その他の内容 = 10
            グループ番号 = 1000
            換気対策_機械換気設備 = 1010
            換気対策_その他 = 1011
            局所換気対策_便所_該当なし = 1020
            局所換気対策_便所_機械換気設備 = 1021
            局所換気対策_便所_換気のできる窓 = 1022
            局所換気対策_浴室_該当なし = 1030
            局所換気対策_浴室_機械換気設備 = 1031
            局所換気対策_浴室_換気のできる窓 = 1032
            局所換気対策_台所_該当なし = 1040
            局所換気対策_台所_機械換気設備 = 1041
            局所換気対策_台所_換気のできる窓 = 1042
            記載図書1 = 100
            記載図書2 = 101
            記載図書3 = 102
            記載図書4 = 103
            記載図書5 = 104
        End Enum

        ''' <summary>
        ''' One printable group as display strings, where checkbox fields hold "■" when ticked and
        ''' "" otherwise. Because it is a Structure, assigning an element into writeBuf copies it,
        ''' so the reorder pass can blank グループ番号 in work as a "moved" marker without blanking the
        ''' copy.
        ''' </summary>
        Private Structure details
            Public グループ番号 As String
            Public 換気対策_その他の内容 As String
            Public 換気対策_機械換気設備 As String
            Public 換気対策_その他 As String
            Public 局所換気対策_便所_該当なし As String
            Public 局所換気対策_便所_機械換気設備 As String
            Public 局所換気対策_便所_換気のできる窓 As String
            Public 局所換気対策_浴室_該当なし As String
            Public 局所換気対策_浴室_機械換気設備 As String
            Public 局所換気対策_浴室_換気のできる窓 As String
            Public 局所換気対策_台所_該当なし As String
            Public 局所換気対策_台所_機械換気設備 As String
            Public 局所換気対策_台所_換気のできる窓 As String
        End Structure

        ''' <summary>
        ''' Returns True after filling exSheet. The three arrays are sized to the full group count,
        ''' but only the first counter entries are used, because counter counts only groups that
        ''' pass the change-mode filter.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As ExcelSheet) As Boolean

            Me.HeaderFooterWrite(exSheet)
            Me.SetAssessorsInputCheck(exSheet, False)

            Dim work() As details
            Dim buf() As details
            Dim writeBuf() As details
            Dim flg As Boolean = False

            Dim 情報取得判定 As Boolean
            Dim Row As Integer

            Dim 記載図書1 As String = ""
            Dim 記載図書2 As String = ""
            Dim 記載図書3 As String = ""
            Dim 記載図書4 As String = ""
            Dim 記載図書5 As String = ""
            Dim counter As Integer = 0

            ' With zero groups, ReDim to -1 gives empty arrays and counter stays 0, so no record
            ' is printed and the document-list cells are never written.
            ReDim work((Me._document.UnitAirVentilation.Groups.Count - 1))
            ReDim buf((Me._document.UnitAirVentilation.Groups.Count - 1))
            ReDim writeBuf((Me._document.UnitAirVentilation.Groups.Count - 1))

            ' PrintingFlg is raised only while groups are being read, and the Finally below lowers
            ' it even if reading a group throws.
            Me._document.UnitAirVentilation.PrintingFlg = True
            Dim dadvd As DocumentUnitAirVentilation
            Dim RecordCount As Integer
            Dim flgCount As Integer
            Dim summaryData As String
            Dim pageStartPosition As Integer
            Dim setPosition As Integer
            Dim checkPosition As Integer
            Try
                For Each g As Group In Me._document.UnitAirVentilation.Groups
                    g.Activate()
                    Dim bView As Boolean = True
                    ' A group passes only if some room in its UnitList has the same Text as the
                    ' CurrentRoom of some ModifyRoom; entries with no CurrentRoom are skipped, and
                    ' Exit For ends only the inner search.
                    If (Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.変更) Then
                        '変更モードの場合は計画変更されている室のデータのみ印刷する
                        bView = False

                        For Each room As ZALLALOR.DiagramRoom In g.UnitList
                            For Each m As ModifyRoom In Me._document.ModifyRooms
                                If m.CurrentRoom Is Nothing = False AndAlso room.Text = m.CurrentRoom.Text Then

                                    bView = True
                                    Exit For
                                End If
                            Next m
                        Next room
                    End If
                    If (bView) Then
                        '現在システム上のドキュメントを取得
                        dadvd = g.Document.UnitAirVentilation
                        Dim gDescription As DescriptionGroupKeys
                        Dim itm As Dictionary(Of DescriptionItemKeys, String)

                        '記載図書は一度だけセット
                        If (counter = 0) Then
                            ' The document list is read from the グループ1 description of the first
                            ' group that passes the filter. 平面図 and 設備図 are printed as the enum
                            ' member names when their stored text equals "True", and the three その他
                            ' entries as trimmed text; a missing key leaves the empty default.
                            gDescription = DescriptionGroupKeys.グループ1
                            itm = dadvd(gDescription)
                            If (itm.ContainsKey(DescriptionItemKeys.平面図) = True) Then
                                flg = CBool(itm.Item(DescriptionItemKeys.平面図).ToString = "True")
                                If (flg = True) Then
                                    記載図書1 = DescriptionItemKeys.平面図.ToString
                                End If
                            End If

                            If (itm.ContainsKey(DescriptionItemKeys.設備図) = True) Then
                                flg = CBool(itm.Item(DescriptionItemKeys.設備図).ToString = "True")
                                If (flg = True) Then
                                    記載図書2 = DescriptionItemKeys.設備図.ToString
                                End If
                            End If

                            If (itm.ContainsKey(DescriptionItemKeys.その他) = True) Then
                                記載図書3 = itm.Item(DescriptionItemKeys.その他).ToString.Trim()
                            End If

                            If (itm.ContainsKey(DescriptionItemKeys.その他2) = True) Then
                                記載図書4 = itm.Item(DescriptionItemKeys.その他2).ToString.Trim()
                            End If

                            If (itm.ContainsKey(DescriptionItemKeys.その他3) = True) Then
                                記載図書5 = itm.Item(DescriptionItemKeys.その他3).ToString.Trim()
                            End If
                            itm = Nothing
                        End If

                        '換気対策の内容をコピー
                        work(counter).グループ番号 = g.Number.ToString
                        ' Each ticked boolean becomes "■" and an unticked one "", the exact
                        ' strings the reorder pass compares against.
                        work(counter).換気対策_その他の内容 = dadvd.GetValue(DocumentUnitAirVentilationKeys.換気対策_その他の内容).Trim
                        flg = dadvd.GetBoolValue(DocumentUnitAirVentilationKeys.換気対策_機械換気設備)
                        work(counter).換気対策_機械換気設備 = If((flg), "■", "")
                        flg = dadvd.GetBoolValue(DocumentUnitAirVentilationKeys.換気対策_その他)
                        work(counter).換気対策_その他 = If((flg), "■", "")
                        flg = dadvd.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_便所_該当なし)
                        work(counter).局所換気対策_便所_該当なし = If((flg), "■", "")
                        flg = dadvd.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_便所_機械換気設備_有り)
                        work(counter).局所換気対策_便所_機械換気設備 = If((flg), "■", "")
                        flg = dadvd.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_便所_換気のできる窓_有り)
                        work(counter).局所換気対策_便所_換気のできる窓 = If((flg), "■", "")
                        flg = dadvd.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_浴室_該当なし)
                        work(counter).局所換気対策_浴室_該当なし = If((flg), "■", "")
                        flg = dadvd.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_浴室_機械換気設備_有り)
                        work(counter).局所換気対策_浴室_機械換気設備 = If((flg), "■", "")
                        flg = dadvd.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_浴室_換気のできる窓_有り)
                        work(counter).局所換気対策_浴室_換気のできる窓 = If((flg), "■", "")
                        flg = dadvd.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_台所_該当なし)
                        work(counter).局所換気対策_台所_該当なし = If((flg), "■", "")
                        flg = dadvd.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_台所_機械換気設備_有り)
                        work(counter).局所換気対策_台所_機械換気設備 = If((flg), "■", "")
                        flg = dadvd.GetBoolValue(DocumentUnitAirVentilationKeys.局所換気対策_台所_換気のできる窓_有り)
                        work(counter).局所換気対策_台所_換気のできる窓 = If((flg), "■", "")

                        ' counter is both the next free slot and, after the loop, the number of
                        ' records to print.
                        counter += 1

                    End If
                Next
            Finally
                Me._document.UnitAirVentilation.PrintingFlg = False
            End Try
            '換気対策その他でソート
            buf = work
            RecordCount = 0
            setPosition = 0
            ' For each ticked record not yet moved, the inner scan starts at that record and moves
            ' it, plus every later unmoved ticked record with the same その他の内容, into writeBuf. Each
            ' distinct text therefore forms one contiguous run in first-seen order. Example:
            ' ticked A at 0 and 4, ticked B at 2, and unticked records at 1, 3, 5 and 6 give the
            ' run A0, A4.
            For flgCount = 0 To counter - 1
                If work(flgCount).グループ番号 <> "" And work(flgCount).換気対策_その他 = "■" Then
                    summaryData = work(flgCount).換気対策_その他の内容
                    For checkPosition = flgCount To counter - 1
                        If work(checkPosition).グループ番号 <> "" And work(checkPosition).換気対策_その他 = "■" And work(checkPosition).換気対策_その他の内容 = summaryData Then
                            'ページにセット
                            writeBuf(setPosition) = work(checkPosition)
                            setPosition += 1
                            work(checkPosition).グループ番号 = ""
                            RecordCount += 1
                        End If
                    Next
                    ' RecordCount holds the count past the last page boundary. After run A it is
                    ' 2, so unticked records are taken from the start of work (u1, u3, u5) until
                    ' it reaches 5. Run B then makes 6, mod 5 gives 1, and only u6 is left to pad.
                    ' A run of 5 or 10 gives 0 and needs no padding.
                    RecordCount = RecordCount Mod recordsOfPage
                    If RecordCount <> 0 Then
                        'ループが終わって５の倍数になっていない時
                        '換気対策_その他がチェックされていないもので５の倍数にする
                        For checkPosition = 0 To counter - 1
                            If work(checkPosition).グループ番号 <> "" And work(checkPosition).換気対策_その他 <> "■" Then
                                'ページにセット
                                writeBuf(setPosition) = work(checkPosition)
                                setPosition += 1
                                work(checkPosition).グループ番号 = ""
                                RecordCount += 1
                                If RecordCount = recordsOfPage Then
                                    Exit For
                                End If
                            End If
                        Next
                    End If
                End If
            Next
            '空いているところを上書き
            For flgCount = 0 To counter - 1
                If work(flgCount).グループ番号 <> "" And work(flgCount).換気対策_その他 <> "■" Then

                    writeBuf(setPosition) = work(flgCount)
                    setPosition += 1
                    work(flgCount).グループ番号 = ""
                End If
            Next

            '出力オブジェクトセット

            RecordCount = 0
            pageStartPosition = 0
            summaryData = ""
            情報取得判定 = False

            ' A page starts at the first record, after five records, or when a ticked record's
            ' text differs from the last ticked text seen; unticked records never change
            ' summaryData. In the example, writeBuf A0, A4, u1, u3, u5, B2, u6 prints five records
            ' on page one and B2, u6 on page two.
            For flgCount = 0 To counter - 1
                If writeBuf(flgCount).換気対策_その他 = "■" Then

                    If summaryData <> writeBuf(flgCount).換気対策_その他の内容 Then

                        summaryData = writeBuf(flgCount).換気対策_その他の内容
                        情報取得判定 = True
                    End If
                End If

                If RecordCount = recordsOfPage Then
                    '５レコードになったとき
                    RecordCount = 0
                    情報取得判定 = True
                End If
                If 情報取得判定 = True Or flgCount = 0 Then

                    ' The first page already exists on exSheet, so AddPage runs only for later
                    ' pages, and the assessor input check is reset on each added page.
                    If (flgCount <> 0) Then
                        exSheet.AddPage()
                        Me.SetAssessorsInputCheck(exSheet, False)

                    End If
                    ' Row and RecordCount restart per page. The document-list cells are written on
                    ' every page, and the page's その他の内容 is taken from the page's first record,
                    ' even an unticked one.
                    Row = 0
                    RecordCount = 0

                    '記載図書、その他の内容をexSheetに代入
                    exSheet.SetValue(CellKeys.記載図書1, 記載図書1)
                    exSheet.SetValue(CellKeys.記載図書2, 記載図書2)
                    exSheet.SetValue(CellKeys.記載図書3, 記載図書3)
                    exSheet.SetValue(CellKeys.記載図書4, 記載図書4)
                    exSheet.SetValue(CellKeys.記載図書5, 記載図書5)
                    exSheet.SetValue(CellKeys.換気対策_その他の内容, 0, Row, writeBuf(flgCount).換気対策_その他の内容)

                    情報取得判定 = False

                End If

                'セルのチェックが入ったものを描写・入力
                exSheet.SetValue(CellKeys.グループ番号, 0, Row, writeBuf(flgCount).グループ番号)
                exSheet.SetValue(CellKeys.換気対策_機械換気設備, 0, Row, writeBuf(flgCount).換気対策_機械換気設備)
                exSheet.SetValue(CellKeys.換気対策_その他, 0, Row, writeBuf(flgCount).換気対策_その他)
                exSheet.SetValue(CellKeys.局所換気対策_便所_該当なし, 0, Row, writeBuf(flgCount).局所換気対策_便所_該当なし)
                exSheet.SetValue(CellKeys.局所換気対策_便所_機械換気設備, 0, Row, writeBuf(flgCount).局所換気対策_便所_機械換気設備)
                exSheet.SetValue(CellKeys.局所換気対策_便所_換気のできる窓, 0, Row, writeBuf(flgCount).局所換気対策_便所_換気のできる窓)
                exSheet.SetValue(CellKeys.局所換気対策_浴室_該当なし, 0, Row, writeBuf(flgCount).局所換気対策_浴室_該当なし)
                exSheet.SetValue(CellKeys.局所換気対策_浴室_機械換気設備, 0, Row, writeBuf(flgCount).局所換気対策_浴室_機械換気設備)
                exSheet.SetValue(CellKeys.局所換気対策_浴室_換気のできる窓, 0, Row, writeBuf(flgCount).局所換気対策_浴室_換気のできる窓)
                exSheet.SetValue(CellKeys.局所換気対策_台所_該当なし, 0, Row, writeBuf(flgCount).局所換気対策_台所_該当なし)
                exSheet.SetValue(CellKeys.局所換気対策_台所_機械換気設備, 0, Row, writeBuf(flgCount).局所換気対策_台所_機械換気設備)
                exSheet.SetValue(CellKeys.局所換気対策_台所_換気のできる窓, 0, Row, writeBuf(flgCount).局所換気対策_台所_換気のできる窓)

                RecordCount += 1
                ' Each record advances the row offset by 4, so a page's five records use offsets
                ' 0, 4, 8, 12 and 16.
                Row += 4

            Next

            Return True

        End Function

        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)
            ' Only the paper size named by the owning book is applied to the real worksheet.
            Me.SetPaperSize(workSheet, Me.BookBase.PaperSizeName)
        End Sub

    End Class
End Namespace
