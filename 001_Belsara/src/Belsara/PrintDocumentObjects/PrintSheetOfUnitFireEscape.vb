' Builds the printed sheet that shows, for each unit group, which fire-escape equipment it has.
' UpdateVirtualExcelSheet turns each included group (in change mode, only groups holding a
' modified room) into one details record. It passes the records to optimizeSort, then writes them
' onto pages of up to five rows. optimizeSort reorders the records so that each page has at most
' five distinct free-text "other equipment" entries, which become that page's shared column
' headings, and it marks each record's ticks against those headings. UpdateWorkSheet only sets the
' paper size.
Imports Belsara.DocumentObjects
Imports Belsara.ExcelLateBinding
Imports Belsara.VirtualExcel


Namespace Belsara.PrintDocumentObjects
    <Serializable()> _
    Public Class PrintSheetOfUnitFireEscape
        Inherits PrintSheetBase

        ''' <summary>印刷セル</summary>
        Private Enum CellKeys
            ''' <summary>記載図書1</summary>
            記載図書1 = 100
            ''' <summary>記載図書2</summary>
            記載図書2 = 101
            ''' <summary>記載図書他1</summary>
            記載図書他1 = 190
            ''' <summary>記載図書他2</summary>
            記載図書他2 = 191
            ''' <summary>記載図書他3</summary>
            記載図書他3 = 192

            ''' <summary>ユニット番号</summary>
            グループ番号 = 1000
            ''' <summary>該当なし</summary>
            該当なし = 1010
            ''' <summary>避難器具_直通階段に通ずるバルコニー</summary>
            避難器具_直通階段に通ずるバルコニー = 1020
            ''' <summary>避難器具_隣戸に通ずるバルコニー</summary>
            避難器具_隣戸に通ずるバルコニー = 1021
            ''' <summary>避難器具</summary>
            避難器具 = 1030
            ''' <summary>避難器具_滑り棒</summary>
            避難器具_滑り棒 = 1031
            ''' <summary>避難器具_滑り台</summary>
            避難器具_滑り台 = 1032
            ''' <summary>避難器具_緩降機</summary>
            避難器具_緩降機 = 1033
            ''' <summary>避難器具_避難用タラップ</summary>
            避難器具_避難用タラップ = 1034
            ''' <summary>避難器具_避難ロープ</summary>
            避難器具_避難ロープ = 1035
            ''' <summary>避難器具_避難はしご</summary>
            避難器具_避難はしご = 1036
            ''' <summary>避難器具_避難橋</summary>
            避難器具_避難橋 = 1037
            ''' <summary>避難器具_救助袋</summary>
            避難器具_救助袋 = 1038
            ''' <summary>避難器具_その他1</summary>
            避難器具_その他1 = 1040
            ''' <summary>避難器具_その他2</summary>
            避難器具_その他2 = 1041
            ''' <summary>避難器具_その他3</summary>
            避難器具_その他3 = 1042
            ''' <summary>避難器具_その他4</summary>
            避難器具_その他4 = 1043
            ''' <summary>避難器具_その他5</summary>
            避難器具_その他5 = 1044

            ''' <summary>避難器具_その他_内容1</summary>
            避難器具_その他_内容1 = 10
            ''' <summary>避難器具_その他_内容2</summary>
            避難器具_その他_内容2 = 11
            ''' <summary>避難器具_その他_内容3</summary>
            避難器具_その他_内容3 = 12
            ''' <summary>避難器具_その他_内容4</summary>
            避難器具_その他_内容4 = 13
            ''' <summary>避難器具_その他_内容5</summary>
            避難器具_その他_内容5 = 14
        End Enum

        ''' <summary>
        ''' Parent print document, kept so that BookBase can return it and UpdateWorkSheet can read
        ''' its paper size.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>
        ''' One printed row per included group. The checkbox fields hold "■" or "". tool starts as
        ''' the group's five trimmed other-equipment texts and is then replaced by optimizeSort with
        ''' the page's heading slots. check marks which of those five heading slots this row ticks.
        ''' </summary>
        Private Structure details
            Dim グループ番号 As String
            Dim 該当なし As String
            Dim 避難器具_直通階段に通ずるバルコニー As String
            Dim 避難器具_隣戸に通ずるバルコニー As String
            Dim 避難器具_避難ロープ As String
            Dim 避難器具_避難はしご As String
            Dim 避難器具_滑り台 As String
            Dim 避難器具_避難用タラップ As String
            Dim 避難器具_避難橋 As String
            Dim 避難器具_滑り棒 As String
            Dim 避難器具_緩降機 As String
            Dim 避難器具_救助袋 As String
            Dim 避難器具_その他 As String
            Dim tool() As String
            Dim check() As String
            ''' <summary>
            ''' Count of non-empty tool entries, set only by optimizeSort.
            ''' </summary>
            Dim toolCount As Integer
            ''' <summary>
            ''' True on the last record of a page, so the printing loop starts a new page before the
            ''' next record.
            ''' </summary>
            Dim pagingFlag As Boolean
        End Structure

        ''' <summary>1ページの件数</summary>
        Const recordsOfPage As Integer = 5

        ''' <summary>
        ''' Passes the parent document and page number to the base class and keeps the parent for
        ''' BookBase.
        ''' </summary>
        Public Sub New(ByVal printDocumentOfUnit As PrintDocumentBase, ByVal pageNumber As PageNumber)
            MyBase.New(printDocumentOfUnit, pageNumber)
            _parentBookObject = printDocumentOfUnit
        End Sub

        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "2-4 "
            End Get
        End Property

        ''' <summary>VirtualExcelによる印刷用のシートを現在の設定に基づき更新します。</summary>
        ''' <param name="exSheet">VirtualExcelのシートオブジェクト</param>
        ''' <returns>処理が成功した場合に True 、そうでなければ False を返します。</returns>
        ''' <remarks></remarks>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            ' Header and footer are written before anything else, and the assessor check column is
            ' switched off again each time a page is added below.
            HeaderFooterWrite(exSheet)

            '審査側チェック欄を描画しない（印刷がずれる原因になる）
            SetAssessorsInputCheck(exSheet, False)

            ' Boolean scratch value, reused for every checkbox read below.
            Dim strToolCheck As Boolean

            Dim DetailsMaster() As details
            Dim DetailsSort() As details


            strToolCheck = False
            ' Page-level list of referenced drawings, five slots filled from index 0. Unfilled
            ' slots stay Nothing and are still written to the sheet.
            Dim strToolCheck2() As String
            ReDim strToolCheck2(0 To 5 - 1)

            Dim unitNum As Integer = 0
            ' Sized for every group, then trimmed at the ReDim Preserve after the loop to the
            ' number actually included.
            ReDim DetailsMaster(0 To _document.UnitFireEscape.Groups.Count - 1)
            ReDim DetailsSort(0 To _document.UnitFireEscape.Groups.Count - 1)

            ' PrintingFlg stays True only while group values are read, and the Finally block
            ' clears it even if reading throws.
            _document.UnitFireEscape.PrintingFlg = True

            Try

                For Each group As Belsara.DocumentObjects.Group In _document.UnitFireEscape.Groups
                    ' Each group is activated before its values are read through
                    ' group.Document.UnitFireEscape below.
                    group.Activate()
                    Dim toAdd As Boolean = True
                    ' In change mode a group is kept only if one of its rooms has the same Text as
                    ' some modified room's CurrentRoom. GoTo junp1 stops scanning modified rooms
                    ' for that room once a match is found.
                    If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                        toAdd = False
                        For Each r As ZALLALOR.DiagramRoom In group.UnitList
                            For Each mRoom As ModifyRoom In _document.ModifyRooms
                                If Not mRoom.CurrentRoom Is Nothing AndAlso r.Text = mRoom.CurrentRoom.Text Then
                                    toAdd = True
                                    GoTo junp1
                                End If
                            Next
junp1:
                        Next
                    End If

                    If toAdd Then
                        With group.Document.UnitFireEscape

                            '記載図書の記録()

                            If unitNum = 0 Then
                                ' Read only for the first included group, from description group
                                ' 1. Order is 仕上表, then 平面図 (stored as the enum name when the
                                ' value's text is "True"), then up to three trimmed free texts.
                                ' With five candidates, num never passes 4 as an index.
                                Dim descGroup As DescriptionGroupKeys = DescriptionGroupKeys.グループ1
                                Dim num As Integer = 0
                                With .Descriptions(descGroup)
                                    If .ContainsKey(DescriptionItemKeys.仕上表) Then
                                        strToolCheck = (.Item(DescriptionItemKeys.仕上表).ToString = "True")
                                        If strToolCheck Then
                                            strToolCheck2(num) = DescriptionItemKeys.仕上表.ToString
                                            num += 1
                                        End If
                                    End If
                                    If .ContainsKey(DescriptionItemKeys.平面図) Then
                                        strToolCheck = (.Item(DescriptionItemKeys.平面図).ToString = "True")
                                        If strToolCheck Then
                                            strToolCheck2(num) = DescriptionItemKeys.平面図.ToString
                                            num += 1
                                        End If
                                    End If
                                    Dim strOther As String
                                    If .ContainsKey(DescriptionItemKeys.その他) Then
                                        strOther = .Item(DescriptionItemKeys.その他).ToString().Trim()
                                        If strOther.Length > 0 Then
                                            strToolCheck2(num) = strOther
                                            num += 1
                                        End If
                                    End If
                                    If .ContainsKey(DescriptionItemKeys.その他2) Then
                                        strOther = .Item(DescriptionItemKeys.その他2).ToString.Trim
                                        If strOther.Length > 0 Then
                                            strToolCheck2(num) = strOther
                                            num += 1
                                        End If
                                    End If
                                    If .ContainsKey(DescriptionItemKeys.その他3) Then
                                        strOther = .Item(DescriptionItemKeys.その他3).ToString.Trim
                                        If strOther.Length > 0 Then
                                            strToolCheck2(num) = strOther
                                            num += 1
                                        End If
                                    End If
                                End With
                            End If


                            ' Each checkbox becomes "■" when its bool value is set, else "".
                            DetailsMaster(unitNum).グループ番号 = group.Number.ToString()
                            '該当なし
                            strToolCheck = .GetBoolValue(DocumentUnitFireEscapeKeys.該当なし)
                            DetailsMaster(unitNum).該当なし = If(strToolCheck, "■", "")

                            '避難器具_直通階段に通ずるバルコニー
                            strToolCheck = .GetBoolValue(DocumentUnitFireEscapeKeys.避難器具_直通階段に通ずるバルコニー)
                            DetailsMaster(unitNum).避難器具_直通階段に通ずるバルコニー = If(strToolCheck, "■", "")

                            '避難器具_隣戸に通ずる
                            strToolCheck = .GetBoolValue(DocumentUnitFireEscapeKeys.避難器具_隣戸に通ずるバルコニー)
                            DetailsMaster(unitNum).避難器具_隣戸に通ずるバルコニー = If(strToolCheck, "■", "")
                            '避難器具_避難ロープ
                            strToolCheck = .GetBoolValue(DocumentUnitFireEscapeKeys.避難器具_避難ロープ)
                            DetailsMaster(unitNum).避難器具_避難ロープ = If(strToolCheck, "■", "")
                            '避難器具_避難はしご
                            strToolCheck = .GetBoolValue(DocumentUnitFireEscapeKeys.避難器具_避難はしご)
                            DetailsMaster(unitNum).避難器具_避難はしご = If(strToolCheck, "■", "")
                            '避難器具_滑り台
                            strToolCheck = .GetBoolValue(DocumentUnitFireEscapeKeys.避難器具_滑り台)
                            DetailsMaster(unitNum).避難器具_滑り台 = If(strToolCheck, "■", "")
                            '避難器具_避難用タラップ
                            strToolCheck = .GetBoolValue(DocumentUnitFireEscapeKeys.避難器具_避難用タラップ)
                            DetailsMaster(unitNum).避難器具_避難用タラップ = If(strToolCheck, "■", "")
                            '避難器具_避難橋
                            strToolCheck = .GetBoolValue(DocumentUnitFireEscapeKeys.避難器具_避難橋)
                            DetailsMaster(unitNum).避難器具_避難橋 = If(strToolCheck, "■", "")

                            '避難器具_滑り棒
                            strToolCheck = .GetBoolValue(DocumentUnitFireEscapeKeys.避難器具_滑り棒)
                            DetailsMaster(unitNum).避難器具_滑り棒 = If(strToolCheck, "■", "")
                            '避難器具_緩降機
                            strToolCheck = .GetBoolValue(DocumentUnitFireEscapeKeys.避難器具_緩降機)
                            DetailsMaster(unitNum).避難器具_緩降機 = If(strToolCheck, "■", "")
                            '避難器具_救助袋
                            strToolCheck = .GetBoolValue(DocumentUnitFireEscapeKeys.避難器具_救助袋)
                            DetailsMaster(unitNum).避難器具_救助袋 = If(strToolCheck, "■", "")


                            ' ReDim Preserve on the still-Nothing tool array creates a new
                            ' five-element array.
                            ReDim Preserve DetailsMaster(unitNum).tool(4)
                            DetailsMaster(unitNum).tool(0) = .GetValue(DocumentUnitFireEscapeKeys.避難器具_その他_内容1).Trim
                            DetailsMaster(unitNum).tool(1) = .GetValue(DocumentUnitFireEscapeKeys.避難器具_その他_内容2).Trim
                            DetailsMaster(unitNum).tool(2) = .GetValue(DocumentUnitFireEscapeKeys.避難器具_その他_内容3).Trim
                            DetailsMaster(unitNum).tool(3) = .GetValue(DocumentUnitFireEscapeKeys.避難器具_その他_内容4).Trim
                            DetailsMaster(unitNum).tool(4) = .GetValue(DocumentUnitFireEscapeKeys.避難器具_その他_内容5).Trim
                            ' 避難器具_その他 is ticked when any of the five trimmed texts is non-empty.
                            Dim strToolTmp As String = ""
                            For k As Integer = 0 To 4
                                strToolTmp &= DetailsMaster(unitNum).tool(k)
                            Next
                            DetailsMaster(unitNum).避難器具_その他 = If(strToolTmp.Trim <> "", "■", "")

                            ' check starts blank in every slot, and optimizeSort fills the slots
                            ' that match this row's tools.
                            ReDim Preserve DetailsMaster(unitNum).check(4)

                            For k As Integer = 0 To 4
                                DetailsMaster(unitNum).check(k) = ""
                            Next

                            DetailsMaster(unitNum).pagingFlag = False

                            unitNum += 1

                        End With
                    End If

                Next

            Finally
                _document.UnitFireEscape.PrintingFlg = False
            End Try

            ' Drops the unused tail. With no included group this becomes an empty array,
            ' optimizeSort returns it empty, and no rows are printed.
            ReDim Preserve DetailsMaster(unitNum - 1)
            DetailsSort = optimizeSort(DetailsMaster)


            Dim PrintRow As Integer = 0
            Dim paginFlag As Boolean = False

            ' Walks the reordered records. A page ends after the record whose pagingFlag
            ' optimizeSort set.
            For i As Integer = 0 To unitNum - 1
                '改ページ処理
                If i > 0 Then
                    If DetailsSort(i - 1).pagingFlag Then
                        paginFlag = True
                    End If
                End If

                ' Runs for the first record and after each page break. Later pages are added to
                ' the sheet, get the assessor column suppressed again, restart at PrintRow 0, and
                ' repeat the drawing list.
                If paginFlag = True Or i = 0 Then
                    If i <> 0 Then
                        exSheet.AddPage()
                        SetAssessorsInputCheck(exSheet, False)
                    End If
                    PrintRow = 0
                    exSheet.SetValue(CellKeys.記載図書1, strToolCheck2(0))
                    exSheet.SetValue(CellKeys.記載図書2, strToolCheck2(1))
                    exSheet.SetValue(CellKeys.記載図書他1, strToolCheck2(2))
                    exSheet.SetValue(CellKeys.記載図書他2, strToolCheck2(3))
                    exSheet.SetValue(CellKeys.記載図書他3, strToolCheck2(4))
                    paginFlag = False
                End If


                ' Each row's tool array is the page's heading snapshot taken when that row was
                ' placed. Slots only fill in order and never change within a page, so writing the
                ' non-empty ones for every row leaves the full heading set from the page's last
                ' row.
                If Not DetailsSort(i).tool(0) = "" Then
                    exSheet.SetValue(CellKeys.避難器具_その他_内容1, DetailsSort(i).tool(0))
                End If

                If Not DetailsSort(i).tool(1) = "" Then
                    exSheet.SetValue(CellKeys.避難器具_その他_内容2, DetailsSort(i).tool(1))
                End If

                If Not DetailsSort(i).tool(2) = "" Then
                    exSheet.SetValue(CellKeys.避難器具_その他_内容3, DetailsSort(i).tool(2))
                End If

                If Not DetailsSort(i).tool(3) = "" Then
                    exSheet.SetValue(CellKeys.避難器具_その他_内容4, DetailsSort(i).tool(3))
                End If

                If Not DetailsSort(i).tool(4) = "" Then
                    exSheet.SetValue(CellKeys.避難器具_その他_内容5, DetailsSort(i).tool(4))
                End If


                '通常項目印刷
                exSheet.SetValue(CellKeys.グループ番号, 0, PrintRow, DetailsSort(i).グループ番号)
                exSheet.SetValue(CellKeys.該当なし, 0, PrintRow, DetailsSort(i).該当なし)
                exSheet.SetValue(CellKeys.避難器具_直通階段に通ずるバルコニー, 0, PrintRow, DetailsSort(i).避難器具_直通階段に通ずるバルコニー)
                exSheet.SetValue(CellKeys.避難器具_隣戸に通ずるバルコニー, 0, PrintRow, DetailsSort(i).避難器具_隣戸に通ずるバルコニー)
                exSheet.SetValue(CellKeys.避難器具_避難ロープ, 0, PrintRow, DetailsSort(i).避難器具_避難ロープ)
                exSheet.SetValue(CellKeys.避難器具_避難はしご, 0, PrintRow, DetailsSort(i).避難器具_避難はしご)
                exSheet.SetValue(CellKeys.避難器具_滑り台, 0, PrintRow, DetailsSort(i).避難器具_滑り台)
                exSheet.SetValue(CellKeys.避難器具_避難用タラップ, 0, PrintRow, DetailsSort(i).避難器具_避難用タラップ)
                exSheet.SetValue(CellKeys.避難器具_避難橋, 0, PrintRow, DetailsSort(i).避難器具_避難橋)
                exSheet.SetValue(CellKeys.避難器具_滑り棒, 0, PrintRow, DetailsSort(i).避難器具_滑り棒)
                exSheet.SetValue(CellKeys.避難器具_緩降機, 0, PrintRow, DetailsSort(i).避難器具_緩降機)
                exSheet.SetValue(CellKeys.避難器具_救助袋, 0, PrintRow, DetailsSort(i).避難器具_救助袋)


                ' Ticks for the five page headings. For example, a row whose text matched heading
                ' slot 2 gets "■" in その他3.
                exSheet.SetValue(CellKeys.避難器具_その他1, 0, PrintRow, DetailsSort(i).check(0))
                exSheet.SetValue(CellKeys.避難器具_その他2, 0, PrintRow, DetailsSort(i).check(1))
                exSheet.SetValue(CellKeys.避難器具_その他3, 0, PrintRow, DetailsSort(i).check(2))
                exSheet.SetValue(CellKeys.避難器具_その他4, 0, PrintRow, DetailsSort(i).check(3))
                exSheet.SetValue(CellKeys.避難器具_その他5, 0, PrintRow, DetailsSort(i).check(4))


                ' Together with the increment below, PrintRow advances by recordsOfPage per
                ' record, so a page's rows go to offsets 0, 5, 10, 15 and 20.
                PrintRow += recordsOfPage - 1

                '次の行へ
                PrintRow += 1

            Next


            ' Always returns True, and no failure path returns False.
            Return True
        End Function


        ''' <summary>
        ''' Reorders records so that each page holds at most five records and at most five distinct
        ''' other-equipment texts, and sets each record's check marks and heading snapshot. Example:
        ''' A has tools {X,Y}, B has {Z,W,V,U}, C has {X}. A fits with headings [X,Y]. B would need
        ''' 2+4=6 headings, so it is deferred. C reuses X and is placed. The queue is then empty
        ''' with B deferred, so C ends the page and B starts the next page with headings [Z,W,V,U].
        ''' </summary>
        Private Function optimizeSort(ByVal master() As details) As details()
            ' Same length as master. Every index is placed exactly once, because a record on a
            ' fresh page needs at most five headings and so always fits.
            Dim slave(UBound(master)) As details
            Dim listAll As Integer = UBound(master)

            Dim slaveCount As Integer = 0
            Dim killFlag As Boolean
            Dim pagenCount As Integer = 0

            Dim listAllId As New List(Of Integer)
            Dim listMiss As New List(Of Integer)

            ' Heading texts of the current page, filled contiguously from slot 0 and cleared at
            ' each page break.
            Dim targetz(4) As String
            For i2 As Integer = 0 To 4
                targetz(i2) = ""
            Next

            ' Records are tried in their original order.
            For i As Integer = 0 To listAll
                listAllId.Add(i)
            Next

            While listAllId.Count <> 0

                ' Written into the caller's array element, because master is an array and so
                ' refers to the caller's records.
                master(listAllId(0)).toolCount = 0
                For i2 As Integer = 0 To 4
                    If Not master(listAllId(0)).tool Is Nothing Then
                        If master(listAllId(0)).tool(i2) <> "" Then
                            master(listAllId(0)).toolCount += 1
                        End If
                    End If
                Next


                ' Records with no other-equipment text take a row without affecting headings.
                If master(listAllId(0)).toolCount = 0 Then
                    slave(slaveCount) = master(listAllId(0))
                    slaveCount += 1
                    pagenCount += 1
                    listAllId.RemoveAt(0)
                Else
                    ' Headings already in use plus this record's texts not yet among them; a text
                    ' repeated within the same record counts once per occurrence.
                    Dim targetCount As Integer = 0
                    For i2 As Integer = 0 To 4
                        If targetz(i2) <> "" Then
                            targetCount += 1
                        End If
                    Next


                    For i2 As Integer = 0 To 4
                        If master(listAllId(0)).tool(i2) <> "" Then
                            killFlag = False
                            For i3 As Integer = 0 To 4
                                If targetz(i3) = master(listAllId(0)).tool(i2) Then
                                    killFlag = True
                                    Exit For
                                End If
                            Next
                            If Not killFlag Then
                                targetCount += 1
                            End If
                        End If
                    Next

                    ' The record fits when the page needs no more than five headings in total.
                    If targetCount <= 5 Then
                        '記録
                        slave(slaveCount) = master(listAllId(0))
                        Dim targetSpace As Integer = 0

                        ' For each tool text, scanning stops at the first empty slot, meaning the
                        ' text is new and goes there, or at a matching slot, which is ticked as it
                        ' is. Because slots fill contiguously, reaching an empty slot means the
                        ' text is not on the page.
                        For i3 As Integer = 0 To 4
                            killFlag = False
                            If slave(slaveCount).tool(i3) <> "" Then
                                For i As Integer = 0 To 4
                                    If targetz(i) = "" Then
                                        targetSpace = i
                                        Exit For
                                    End If
                                    If targetz(i) = slave(slaveCount).tool(i3) Then
                                        slave(slaveCount).check(i) = "■"
                                        killFlag = True
                                        Exit For
                                    End If
                                Next

                                If killFlag = False Then
                                    targetz(targetSpace) = slave(slaveCount).tool(i3)
                                    slave(slaveCount).check(targetSpace) = "■"
                                End If

                            End If
                        Next
                        ' Replaces the record's own texts with the page's current headings, which
                        ' the printing loop writes to the heading cells.
                        For i3 As Integer = 0 To 4
                            slave(slaveCount).tool(i3) = targetz(i3)
                        Next

                        slaveCount += 1
                        pagenCount += 1
                        listAllId.RemoveAt(0)
                    Else
                        ' Deferred to a later page, keeping its relative order among other
                        ' deferred records.
                        listMiss.Add(listAllId(0))
                        listAllId.RemoveAt(0)
                    End If
                End If

                ' A page holds five records. Its last record is flagged, headings reset, and
                ' deferred records are queued ahead of the unprocessed remainder.
                If pagenCount = 5 Then
                    slave(slaveCount - 1).pagingFlag = True
                    pagenCount = 0
                    For i8 As Integer = 0 To 4
                        targetz(i8) = ""
                    Next

                    For i9 As Integer = 0 To listAllId.Count - 1
                        listMiss.Add(listAllId(i9))
                    Next

                    listAllId = listMiss
                    listMiss = New List(Of Integer)

                End If

                ' Nothing left that fits this page but deferred records remain, so the page is
                ' closed early and the deferred records become the new queue.
                If listAllId.Count = 0 And listMiss.Count > 0 Then
                    slave(slaveCount - 1).pagingFlag = True
                    pagenCount = 0

                    For i9 As Integer = 0 To 4
                        targetz(i9) = ""
                    Next

                    listAllId = listMiss
                    listMiss = New List(Of Integer)

                End If

            End While

            Return slave
        End Function


        ''' <summary>
        ''' Only the paper size is applied, taken from the parent document's PaperSizeName.
        ''' </summary>
        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As WorkSheet)
            ' 用紙サイズを設定します。
            SetPaperSize(workSheet, Me.BookBase.PaperSizeName)
        End Sub
    End Class
End Namespace
