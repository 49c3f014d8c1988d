' Fills the "10-1" maisonette security sheet for units that span four floors. It reads each
' unit-security group of the document and writes check marks into a virtual Excel sheet, one page
' per qualifying group. UpdateVirtualExcelSheet works in two passes. The first pass activates each
' group, filters it by project mode and by an offset category of "4", and copies its boolean
' settings into a private buffer of nested structures. The second pass walks that buffer and
' writes each group's four floors side by side on its own page, with the same referenced-drawing
' titles on every page. UpdateWorkSheet only applies the parent book's paper size.
Imports Belsara
Imports Belsara.BaseCollections
Imports Belsara.PrintDocumentObjects
Imports Belsara.DocumentObjects
Imports Belsara.Utilitys.Log

Namespace Belsara.PrintDocumentObjects
    ''' <summary>
    ''' 10-1　特定住戸のセキュリティ情報(メゾネット4)用構造体
    ''' </summary>
    <Serializable()> _
    Public Class PrintSheetOfUnitSecurityMaisonet4
        Inherits PrintSheetBase

        ''' <summary>
        ''' Parent print document given to the constructor; kept here so that BookBase can return it
        ''' and UpdateWorkSheet can read its paper size.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>
        ''' Keys handed to exSheet.SetValue to address template cells. The 1000-range keys are the
        ''' per-floor detail cells, written with an offset that grows by four for each floor. The
        ''' keys 100 to 102 and 190 to 192 are the six referenced-drawing title cells, filled from
        ''' pageObjectTitle slots 0 to 5 in that order.
        ''' </summary>
        Private Enum CellKeys
            'グループ
            グループ番号 = 1000

            '建物出入口階
            建物出入口階 = 1010

            '建物出入口以外の階
            建物出入口以外の階 = 1011

            'メゾネット住戸
            メゾネット住戸 = 1012

            '区分a 侵入防止
            区分a_侵入防止 = 1020

            '区分a 雨戸等
            区分a_雨戸等 = 1021

            '区分a その他
            区分a_その他 = 1022

            '区分a 開口部なし
            区分a_開口部なし = 1023

            '区分b 侵入防止
            区分b_侵入防止 = 1030

            '区分b 雨戸等
            区分b_雨戸等 = 1031

            '区分b その他
            区分b_その他 = 1032

            '区分b 開口部なし
            区分b_開口部なし = 1033

            '区分b1 侵入防止
            区分b1_侵入防止 = 1040

            '区分b1 雨戸等
            区分b1_雨戸等 = 1041

            '区分b1 その他
            区分b1_その他 = 1042

            '区分b1 開口部なし
            区分b1_開口部なし = 1043

            '区分b2 侵入防止
            区分b2_侵入防止 = 1050

            '区分b2 雨戸等
            区分b2_雨戸等 = 1051

            '区分b2 その他
            区分b2_その他 = 1052

            '区分b2 開口部なし
            区分b2_開口部なし = 1053

            '区分c 侵入防止
            区分c_侵入防止 = 1060

            '区分c 雨戸等
            区分c_雨戸等 = 1061

            '区分c その他
            区分c_その他 = 1062

            '区分c 開口部なし
            区分c_開口部なし = 1063

            記載図書1 = 100
            記載図書2 = 101
            記載図書3 = 102
            記載図書他1 = 190
            記載図書他2 = 191
            記載図書他3 = 192
        End Enum
        ''' <summary>
        ''' 階層情報
        ''' </summary>
        Private Structure FloorStructure
            '建物出入口階
            Public 建物出入口階 As String
            '建物出入口以外の階
            Public 建物出入口以外の階 As String
            ''' <summary>
            ''' Floor label such as "（ １ ）Ｆ", set from the floor's position in the buffer rather
            ''' than read from the document.
            ''' </summary>
            Public メゾネット住戸 As String
            ''' <summary>
            ''' Divisions a and c are filled on every floor regardless of the entrance-floor value;
            ''' each mark field holds "■" when the setting is True and "" when it is False.
            ''' </summary>
            Public 区分a As DivisionStructure
            ''' <summary>
            ''' Filled only when the floor's entrance-floor value is True, and then with the 区分b1
            ''' settings; otherwise its fields are never assigned and stay Nothing.
            ''' </summary>
            Public 区分b As DivisionStructure
            ''' <summary>
            ''' 区分b1 and 区分b2 are filled only when the floor's entrance-floor value is False; on an
            ''' entrance floor their fields stay Nothing.
            ''' </summary>
            Public 区分b1 As DivisionStructure
            Public 区分b2 As DivisionStructure
            Public 区分c As DivisionStructure
        End Structure

        ''' <summary>
        ''' 区画情報
        ''' </summary>
        Private Structure DivisionStructure
            ''' <summary>
            ''' Each mark is "■" or "" depending on one boolean setting, or Nothing when the branch
            ''' that owns this division did not run for the floor.
            ''' </summary>
            Public 侵入防止 As String
            Public その他 As String
            Public 開口部なし As String
            Public 雨戸等 As String
        End Structure

        ''' <summary>
        ''' 詳細情報格納用バッファ
        ''' </summary>
        Private Structure details
            ''' <summary>
            ''' Group number as text, written once at offset 0 of the group's page.
            ''' </summary>
            Public グループ番号 As String
            ''' <summary>
            ''' One entry per floor in print order, left to right on the page; the writing pass
            ''' selects them by index 1 to 4.
            ''' </summary>
            Public 階1 As FloorStructure
            Public 階2 As FloorStructure
            Public 階3 As FloorStructure
            Public 階4 As FloorStructure
        End Structure

        ''' <summary>
        ''' Hands the document and page number to PrintSheetBase and also keeps the document locally
        ''' for BookBase.
        ''' </summary>
        Public Sub New(ByVal printDocumentOfUnit As PrintDocumentBase, ByVal pageNumber As PageNumber)
            MyBase.New(printDocumentOfUnit, pageNumber)
            _parentBookObject = printDocumentOfUnit
        End Sub

        ''' <summary>
        ''' Returns the same document that was passed to the constructor.
        ''' </summary>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        ''' <summary>
        ''' Fixed display name of this sheet, independent of the document's contents.
        ''' </summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "10-1（メゾネット4）"
            End Get
        End Property

        ''' <summary>
        ''' Builds the page contents from the document's unit-security groups. The only return value
        ''' is True. An exception raised while reading groups passes to the caller after PrintingFlg
        ''' has been cleared.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As VirtualExcel.ExcelSheet) As Boolean
            'ヘッダーとフッターを出力
            HeaderFooterWrite(exSheet)

            ' Called here for the first page and again after each AddPage below, so every page
            ' gets the same setting.
            SetAssessorsInputCheck(exSheet, False)


            ' Scratch flag reused for every boolean read below; it is also reused to evaluate the
            ' title checkboxes.
            Dim c As Boolean = False
            'バッファー
            Dim details() As PrintSheetOfUnitSecurityMaisonet4.details
            Dim details_work() As PrintSheetOfUnitSecurityMaisonet4.details
            ' During the reading pass this holds each floor's entrance-floor value and selects the
            ' 区分b or 区分b1/区分b2 branch. In the writing pass it is forced True for every group.
            Dim newPage As Boolean = False
            ' Number of groups buffered so far. It is both the next free buffer index and, after
            ' the loop, the number of pages to write.
            Dim cntGr As Integer = 0

            ' Six title slots, indices 0 to 5, matching the three 記載図書 cells and the three 記載図書他
            ' cells.
            Dim pageObjectTitle(5) As String

            ' Sized for every group, although only groups that pass both filters are stored,
            ' packed from index 0. With no groups, Count - 1 is -1 and the array is empty.
            ReDim details(CInt(_document.UnitSecurity.Groups.Count) - 1)
            ReDim details_work(CInt(_document.UnitSecurity.Groups.Count) - 1)

            ' Set before any group is read and cleared in the Finally block, so it is True only
            ' while group settings are being read, even if a read throws.
            _document.UnitSecurity.PrintingFlg = True

            Try
                ' Each group is activated first, before its settings are read through its
                ' document.
                For Each gr As Group In _document.UnitSecurity.Groups
                    'アクティブにする
                    gr.Activate()

                    ' In any mode other than 変更, every group passes this first filter.
                    Dim _validate As Boolean = True
                    ' In 変更 mode a group is kept only if at least one of its units has the same
                    ' Text as the CurrentRoom of some ModifyRooms entry. Entries whose CurrentRoom
                    ' is Nothing are never matched.
                    If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                        _validate = False
                        'リストから部屋名取り出し
                        For Each rm In gr.UnitList
                            'モデファイデータで検索
                            For Each mfRoom In _document.ModifyRooms
                                'モデファイデータにある場合
                                If Not mfRoom.CurrentRoom Is Nothing AndAlso rm.Text = mfRoom.CurrentRoom.Text Then
                                    _validate = True
                                    ' Ends the search for this unit once a match is found. The
                                    ' outer loop still visits the remaining units, but _validate
                                    ' stays True.
                                    GoTo NEXTROOM
                                End If
                            Next
NEXTROOM:
                        Next
                    End If
                    ' Skipped groups do not advance cntGr, so they leave no gap in the buffer and
                    ' get no page.
                    If _validate = False Then
                        Continue For
                    End If

                    'ドキュメントユニットセキュリティ
                    Dim uSec As DocumentUnitSecurity = gr.Document.UnitSecurity
                    '先頭グループの場合
                    If cntGr = 0 Then
                        ' Titles always come from description group グループ1. This block runs while
                        ' cntGr is still 0, so for every group that reaches it before the first
                        ' one is buffered, and cntPageUnitName restarts at 0 each time.
                        Dim gItem As DescriptionGroupKeys = DescriptionGroupKeys.グループ1
                        Dim cntPageUnitName As Integer = 0
                        ' Slots are filled in order without gaps. For example, with 平面図 unchecked,
                        ' 立面図 and 建具表 checked, その他 "A", その他2 blank and その他3 "B", the slots become
                        ' 0 立面図, 1 建具表, 2 A and 3 B, while slots 4 and 5 keep their earlier
                        ' content. A free-text title can therefore land in a 記載図書 cell. Six
                        ' candidates at most means the index stays within 0 to 5.
                        With uSec.DescriptionGroupsList(gItem)
                            '図面
                            If .ContainsKey((DescriptionItemKeys.平面図)) Then
                                ' The stored value counts as checked only when its text is exactly
                                ' "True"; any other text, including a different letter case, is
                                ' treated as unchecked.
                                c = CBool(.Item((DescriptionItemKeys.平面図)).ToString = "True")
                                If c = True Then
                                    ' The enum member's own name is the printed title.
                                    pageObjectTitle(cntPageUnitName) = DescriptionItemKeys.平面図.ToString
                                    cntPageUnitName += 1
                                End If
                            End If
                            '立図
                            If .ContainsKey((DescriptionItemKeys.立面図)) Then
                                ' Same rule as the plan drawing: exact "True" text, enum name as
                                ' title.
                                c = CBool(.Item(DescriptionItemKeys.立面図).ToString = "True")
                                If c = True Then
                                    pageObjectTitle(cntPageUnitName) = DescriptionItemKeys.立面図.ToString
                                    cntPageUnitName += 1
                                End If
                            End If

                            '建具表
                            If .ContainsKey((DescriptionItemKeys.建具表)) Then
                                ' Same rule again for the fittings schedule.
                                c = CBool(.Item(DescriptionItemKeys.建具表).ToString = "True")
                                If c = True Then
                                    pageObjectTitle(cntPageUnitName) = DescriptionItemKeys.建具表.ToString
                                    cntPageUnitName += 1
                                End If
                            End If
                            'その他
                            If .ContainsKey(DescriptionItemKeys.その他) Then
                                ' Free-text titles are trimmed and kept only if something remains
                                ' after trimming.
                                Dim val As String = .Item(DescriptionItemKeys.その他).ToString.Trim
                                If val.Length > 0 Then
                                    pageObjectTitle(cntPageUnitName) = val
                                    cntPageUnitName += 1
                                End If
                            End If
                            If .ContainsKey(DescriptionItemKeys.その他2) Then
                                ' Second free-text title, handled the same way as the first.
                                Dim val As String = .Item(DescriptionItemKeys.その他2).ToString.Trim
                                If val.Length > 0 Then
                                    pageObjectTitle(cntPageUnitName) = val
                                    cntPageUnitName += 1
                                End If
                            End If
                            If .ContainsKey(DescriptionItemKeys.その他3) Then
                                ' Third free-text title; after it at most six slots have been
                                ' used.
                                Dim val As String = .Item(DescriptionItemKeys.その他3).ToString.Trim
                                If val.Length > 0 Then
                                    pageObjectTitle(cntPageUnitName) = val
                                    cntPageUnitName += 1
                                End If
                            End If
                        End With
                    End If

                    ' Only groups whose offset category reads exactly "4" are buffered and
                    ' printed. Any other value skips the group without advancing cntGr.
                    Dim a105 As String = uSec.GetValue(DocumentUnitSecurityKeys.オフセット_区分)
                    If a105 = "4" Then

                        ' Written from the group itself, not from its unit-security settings.
                        details(cntGr).グループ番号 = gr.Number.ToString

                        'オフセットフロア
                        newPage = uSec.GetBoolValue(DocumentUnitSecurityKeys.オフセットフロア)
                        ' For floor 1 the entrance-floor value is read from the オフセットフロア key,
                        ' while floors 2 to 4 use their own 階n_建物出入口階 keys. The value also stays
                        ' in newPage for the branch below.
                        details(cntGr).階1.建物出入口階 = If(newPage = True, "■", "")
                        '非オフセットフロア
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階1_建物出入口以外の階)
                        ' Non-entrance mark, read independently of the entrance-floor value; both
                        ' can be "■" at once.
                        details(cntGr).階1.建物出入口以外の階 = If(c = True, "■", "")

                        ' Fixed label; floor numbers come from position, not from data.
                        details(cntGr).階1.メゾネット住戸 = "（ １ ）Ｆ"

                        '区分ａに印刷
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分a_侵入防止)
                        ' Division a is read the same way on all four floors.
                        details(cntGr).階1.区分a.侵入防止 = If(c = True, "■", "")
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分a_その他)
                        details(cntGr).階1.区分a.その他 = If(c = True, "■", "")
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分a_開口部なし)
                        details(cntGr).階1.区分a.開口部なし = If(c = True, "■", "")
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分a_雨戸等)
                        details(cntGr).階1.区分a.雨戸等 = If(c = True, "■", "")
                        ' On an entrance floor, the 区分b1 settings are stored in the 区分b slot and
                        ' 区分b1/区分b2 stay Nothing. For example, with the entrance flag True and
                        ' 階1_区分b1_侵入防止 True, the 区分b_侵入防止 cell gets "■" and the 区分b1 cells get
                        ' Nothing.
                        If newPage = True Then
                            '区分b1に印刷
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b1_侵入防止)
                            ' The 区分b1 keys are used on purpose here; there are no separate 区分b
                            ' keys for the floor.
                            details(cntGr).階1.区分b.侵入防止 = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b1_その他)
                            details(cntGr).階1.区分b.その他 = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b1_開口部なし)
                            details(cntGr).階1.区分b.開口部なし = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b1_雨戸等)
                            details(cntGr).階1.区分b.雨戸等 = If(c = True, "■", "")
                        Else
                            '区分b1に印刷
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b1_侵入防止)
                            ' On a non-entrance floor the two sub-divisions are stored apart, and
                            ' 区分b stays Nothing.
                            details(cntGr).階1.区分b1.侵入防止 = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b1_その他)
                            details(cntGr).階1.区分b1.その他 = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b1_開口部なし)
                            details(cntGr).階1.区分b1.開口部なし = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b1_雨戸等)
                            details(cntGr).階1.区分b1.雨戸等 = If(c = True, "■", "")

                            '区分b2に印刷
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b2_侵入防止)
                            ' 区分b2 is read only in this branch; an entrance floor never prints its
                            ' 区分b2 settings.
                            details(cntGr).階1.区分b2.侵入防止 = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b2_その他)
                            details(cntGr).階1.区分b2.その他 = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b2_開口部なし)
                            details(cntGr).階1.区分b2.開口部なし = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b2_雨戸等)
                            details(cntGr).階1.区分b2.雨戸等 = If(c = True, "■", "")
                        End If

                        '区分cに印刷
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分c_侵入防止)
                        ' Division c is filled on every floor whichever branch ran above.
                        details(cntGr).階1.区分c.侵入防止 = If(c = True, "■", "")
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分c_その他)
                        details(cntGr).階1.区分c.その他 = If(c = True, "■", "")
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分c_開口部なし)
                        details(cntGr).階1.区分c.開口部なし = If(c = True, "■", "")
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分c_雨戸等)
                        details(cntGr).階1.区分c.雨戸等 = If(c = True, "■", "")



                        'オフセットフロア
                        newPage = uSec.GetBoolValue(DocumentUnitSecurityKeys.階2_建物出入口階)
                        ' Floor 2 repeats the floor 1 layout, but its entrance-floor value comes
                        ' from its own key.
                        details(cntGr).階2.建物出入口階 = If(newPage = True, "■", "")
                        '非オフセットフロア
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階2_建物出入口以外の階)
                        details(cntGr).階2.建物出入口以外の階 = If(c = True, "■", "")

                        ' Fixed label for the second floor.
                        details(cntGr).階2.メゾネット住戸 = "（ ２ ）Ｆ"

                        '区分ａに印刷
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階2_区分a_侵入防止)
                        details(cntGr).階2.区分a.侵入防止 = If(c = True, "■", "")
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階2_区分a_その他)
                        details(cntGr).階2.区分a.その他 = If(c = True, "■", "")
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階2_区分a_開口部なし)
                        details(cntGr).階2.区分a.開口部なし = If(c = True, "■", "")
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階2_区分a_雨戸等)
                        details(cntGr).階2.区分a.雨戸等 = If(c = True, "■", "")
                        ' Same choice as on floor 1, now driven by floor 2's entrance-floor value.
                        If newPage = True Then
                            '区分b1に印刷
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階2_区分b1_侵入防止)
                            details(cntGr).階2.区分b.侵入防止 = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階2_区分b1_その他)
                            details(cntGr).階2.区分b.その他 = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階2_区分b1_開口部なし)
                            details(cntGr).階2.区分b.開口部なし = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階2_区分b1_雨戸等)
                            details(cntGr).階2.区分b.雨戸等 = If(c = True, "■", "")
                        Else
                            '区分b1に印刷
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階2_区分b1_侵入防止)
                            details(cntGr).階2.区分b1.侵入防止 = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階2_区分b1_その他)
                            details(cntGr).階2.区分b1.その他 = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階2_区分b1_開口部なし)
                            details(cntGr).階2.区分b1.開口部なし = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階2_区分b1_雨戸等)
                            details(cntGr).階2.区分b1.雨戸等 = If(c = True, "■", "")

                            '区分b2に印刷
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階2_区分b2_侵入防止)
                            details(cntGr).階2.区分b2.侵入防止 = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階2_区分b2_その他)
                            details(cntGr).階2.区分b2.その他 = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階2_区分b2_開口部なし)
                            details(cntGr).階2.区分b2.開口部なし = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階2_区分b2_雨戸等)
                            details(cntGr).階2.区分b2.雨戸等 = If(c = True, "■", "")
                        End If

                        '区分cに印刷
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階2_区分c_侵入防止)
                        details(cntGr).階2.区分c.侵入防止 = If(c = True, "■", "")
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階2_区分c_その他)
                        details(cntGr).階2.区分c.その他 = If(c = True, "■", "")
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階2_区分c_開口部なし)
                        details(cntGr).階2.区分c.開口部なし = If(c = True, "■", "")
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階2_区分c_雨戸等)
                        details(cntGr).階2.区分c.雨戸等 = If(c = True, "■", "")


                        'オフセットフロア
                        newPage = uSec.GetBoolValue(DocumentUnitSecurityKeys.階3_建物出入口階)
                        ' Floor 3 uses its own entrance-floor key, overwriting newPage from floor
                        ' 2.
                        details(cntGr).階3.建物出入口階 = If(newPage = True, "■", "")
                        '非オフセットフロア
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階3_建物出入口以外の階)
                        details(cntGr).階3.建物出入口以外の階 = If(c = True, "■", "")

                        details(cntGr).階3.メゾネット住戸 = "（ ３ ）Ｆ"

                        '区分ａに印刷
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階3_区分a_侵入防止)
                        details(cntGr).階3.区分a.侵入防止 = If(c = True, "■", "")
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階3_区分a_その他)
                        details(cntGr).階3.区分a.その他 = If(c = True, "■", "")
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階3_区分a_開口部なし)
                        details(cntGr).階3.区分a.開口部なし = If(c = True, "■", "")
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階3_区分a_雨戸等)
                        details(cntGr).階3.区分a.雨戸等 = If(c = True, "■", "")
                        ' Same division b choice, driven by floor 3's value.
                        If newPage = True Then
                            '区分b1に印刷
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階3_区分b1_侵入防止)
                            details(cntGr).階3.区分b.侵入防止 = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階3_区分b1_その他)
                            details(cntGr).階3.区分b.その他 = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階3_区分b1_開口部なし)
                            details(cntGr).階3.区分b.開口部なし = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階3_区分b1_雨戸等)
                            details(cntGr).階3.区分b.雨戸等 = If(c = True, "■", "")
                        Else
                            '区分b1に印刷
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階3_区分b1_侵入防止)
                            details(cntGr).階3.区分b1.侵入防止 = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階3_区分b1_その他)
                            details(cntGr).階3.区分b1.その他 = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階3_区分b1_開口部なし)
                            details(cntGr).階3.区分b1.開口部なし = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階3_区分b1_雨戸等)
                            details(cntGr).階3.区分b1.雨戸等 = If(c = True, "■", "")

                            '区分b2に印刷
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階3_区分b2_侵入防止)
                            details(cntGr).階3.区分b2.侵入防止 = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階3_区分b2_その他)
                            details(cntGr).階3.区分b2.その他 = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階3_区分b2_開口部なし)
                            details(cntGr).階3.区分b2.開口部なし = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階3_区分b2_雨戸等)
                            details(cntGr).階3.区分b2.雨戸等 = If(c = True, "■", "")
                        End If

                        '区分cに印刷
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階3_区分c_侵入防止)
                        details(cntGr).階3.区分c.侵入防止 = If(c = True, "■", "")
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階3_区分c_その他)
                        details(cntGr).階3.区分c.その他 = If(c = True, "■", "")
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階3_区分c_開口部なし)
                        details(cntGr).階3.区分c.開口部なし = If(c = True, "■", "")
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階3_区分c_雨戸等)
                        details(cntGr).階3.区分c.雨戸等 = If(c = True, "■", "")


                        'オフセットフロア
                        newPage = uSec.GetBoolValue(DocumentUnitSecurityKeys.階4_建物出入口階)
                        ' Floor 4 uses its own entrance-floor key, overwriting newPage from floor
                        ' 3.
                        details(cntGr).階4.建物出入口階 = If(newPage = True, "■", "")
                        '非オフセットフロア
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階4_建物出入口以外の階)
                        details(cntGr).階4.建物出入口以外の階 = If(c = True, "■", "")

                        details(cntGr).階4.メゾネット住戸 = "（ ４ ）Ｆ"

                        '区分ａに印刷
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階4_区分a_侵入防止)
                        details(cntGr).階4.区分a.侵入防止 = If(c = True, "■", "")
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階4_区分a_その他)
                        details(cntGr).階4.区分a.その他 = If(c = True, "■", "")
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階4_区分a_開口部なし)
                        details(cntGr).階4.区分a.開口部なし = If(c = True, "■", "")
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階4_区分a_雨戸等)
                        details(cntGr).階4.区分a.雨戸等 = If(c = True, "■", "")
                        ' Same division b choice, driven by floor 4's value.
                        If newPage = True Then
                            '区分b1に印刷
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階4_区分b1_侵入防止)
                            details(cntGr).階4.区分b.侵入防止 = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階4_区分b1_その他)
                            details(cntGr).階4.区分b.その他 = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階4_区分b1_開口部なし)
                            details(cntGr).階4.区分b.開口部なし = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階4_区分b1_雨戸等)
                            details(cntGr).階4.区分b.雨戸等 = If(c = True, "■", "")
                        Else
                            '区分b1に印刷
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階4_区分b1_侵入防止)
                            details(cntGr).階4.区分b1.侵入防止 = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階4_区分b1_その他)
                            details(cntGr).階4.区分b1.その他 = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階4_区分b1_開口部なし)
                            details(cntGr).階4.区分b1.開口部なし = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階4_区分b1_雨戸等)
                            details(cntGr).階4.区分b1.雨戸等 = If(c = True, "■", "")

                            '区分b2に印刷
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階4_区分b2_侵入防止)
                            details(cntGr).階4.区分b2.侵入防止 = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階4_区分b2_その他)
                            details(cntGr).階4.区分b2.その他 = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階4_区分b2_開口部なし)
                            details(cntGr).階4.区分b2.開口部なし = If(c = True, "■", "")
                            c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階4_区分b2_雨戸等)
                            details(cntGr).階4.区分b2.雨戸等 = If(c = True, "■", "")
                        End If

                        '区分cに印刷
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階4_区分c_侵入防止)
                        details(cntGr).階4.区分c.侵入防止 = If(c = True, "■", "")
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階4_区分c_その他)
                        details(cntGr).階4.区分c.その他 = If(c = True, "■", "")
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階4_区分c_開口部なし)
                        details(cntGr).階4.区分c.開口部なし = If(c = True, "■", "")
                        c = uSec.GetBoolValue(DocumentUnitSecurityKeys.階4_区分c_雨戸等)
                        details(cntGr).階4.区分c.雨戸等 = If(c = True, "■", "")

                        ' Advanced only after all four floors are stored, so every buffered entry
                        ' is complete.
                        cntGr += 1
                    End If
                Next
            Finally
                ' Runs whether the loop finished or threw.
                _document.UnitSecurity.PrintingFlg = False
            End Try
            ' Offset for the current floor within a page; restarted at 0 for each group.
            Dim nX As Integer = 0
            newPage = False

            ' One page per buffered group. With cntGr at 0 nothing below runs, and the sheet keeps
            ' only the header, footer and input-check setting, without titles.
            For j As Integer = 0 To cntGr - 1 Step 1
                ' Set True on every iteration, so the page set-up block always runs for each
                ' group.
                newPage = True
                If newPage = True Then
                    ' The first group uses the existing page; each later group adds a page and
                    ' repeats the input-check setting on it.
                    If j <> 0 Then
                        exSheet.AddPage()

                        SetAssessorsInputCheck(exSheet, False)

                    End If
                    ' Each group starts its floors from offset 0 on its own page.
                    nX = 0

                    ' The same six titles are written on every page; slots that were never filled
                    ' are Nothing.
                    exSheet.SetValue(CellKeys.記載図書1, pageObjectTitle(0))
                    exSheet.SetValue(CellKeys.記載図書2, pageObjectTitle(1))
                    exSheet.SetValue(CellKeys.記載図書3, pageObjectTitle(2))
                    exSheet.SetValue(CellKeys.記載図書他1, pageObjectTitle(3))
                    exSheet.SetValue(CellKeys.記載図書他2, pageObjectTitle(4))
                    exSheet.SetValue(CellKeys.記載図書他3, pageObjectTitle(5))


                    'グループ番号(rowIndexに1000を加えてセルキーにて行指定、列Indexに0を加えてセルキーをから列指摘)
                    exSheet.SetValue(CellKeys.グループ番号, 0, nX, details(j).グループ番号)
                    newPage = False
                End If

                ' Floors 1 to 4 are written at offsets 0, 4, 8 and 12 with the same keys.
                For i As Integer = 1 To 4 Step 1
                    ' A copy of the selected floor's structure; fields left unassigned while
                    ' reading are passed on as Nothing.
                    Dim myDetail As PrintSheetOfUnitSecurityMaisonet4.FloorStructure = Nothing

                    ' Maps the loop index to the matching floor field of the group's entry.
                    Select Case i
                        Case 1
                            myDetail = details(j).階1
                        Case 2
                            myDetail = details(j).階2
                        Case 3
                            myDetail = details(j).階3
                        Case 4
                            myDetail = details(j).階4
                    End Select

                    '建物出入口階(rowIndexに1000を加えてセルキーにて行指定、列Indexに0を加えてセルキーをから列指摘)
                    exSheet.SetValue(CellKeys.建物出入口階, 0, nX, myDetail.建物出入口階)

                    '建物出入口以外の階(rowIndexに1000を加えてセルキーにて行指定、列Indexに0を加えてセルキーをから列指摘)
                    exSheet.SetValue(CellKeys.建物出入口以外の階, 0, nX, myDetail.建物出入口以外の階)

                    'メゾネット住戸１F(rowIndexに1000を加えてセルキーにて行指定、列Indexに0を加えてセルキーをから列指摘)
                    exSheet.SetValue(CellKeys.メゾネット住戸, 0, nX, myDetail.メゾネット住戸)

                    'オフセット区分ａ(rowIndexに1000を加えてセルキーにて行指定、列Indexに0を加えてセルキーをから列指摘)

                    'オフセット区分ａ、オフセット区分ｂ侵入防止(rowIndexに1000を加えてセルキーにて行指定、列Indexに0を加えてセルキーをから列指摘)
                    exSheet.SetValue(CellKeys.区分a_侵入防止, 0, nX, myDetail.区分a.侵入防止)

                    'オフセット区分ａ、オフセット区分ｂその他(rowIndexに1000を加えてセルキーにて行指定、列Indexに0を加えてセルキーをから列指摘)
                    exSheet.SetValue(CellKeys.区分a_その他, 0, nX, myDetail.区分a.その他)

                    'オフセット区分ａ、オフセット区分ｂ開口部なし(rowIndexに1000を加えてセルキーにて行指定、列Indexに0を加えてセルキーをから列指摘)
                    exSheet.SetValue(CellKeys.区分a_開口部なし, 0, nX, myDetail.区分a.開口部なし)

                    'オフセット区分ａ、オフセット区分ｂ雨戸等(rowIndexに1000を加えてセルキーにて行指定、列Indexに0を加えてセルキーをから列指摘)
                    exSheet.SetValue(CellKeys.区分a_雨戸等, 0, nX, myDetail.区分a.雨戸等)


                    'オフセット区分ｂ
                    'オフセット区分ｂ、オフセット区分ｂ侵入防止(rowIndexに1000を加えてセルキーにて行指定、列Indexに0を加えてセルキーをから列指摘)
                    exSheet.SetValue(CellKeys.区分b_侵入防止, 0, nX, myDetail.区分b.侵入防止)
                    'オフセット区分ｂ、オフセット区分ｂその他(rowIndexに1000を加えてセルキーにて行指定、列Indexに0を加えてセルキーをから列指摘)
                    exSheet.SetValue(CellKeys.区分b_その他, 0, nX, myDetail.区分b.その他)
                    'オフセット区分ｂ、オフセット区分ｂ開口部なし(rowIndexに1000を加えてセルキーにて行指定、列Indexに0を加えてセルキーをから列指摘)
                    exSheet.SetValue(CellKeys.区分b_開口部なし, 0, nX, myDetail.区分b.開口部なし)
                    'オフセット区分ｂ、オフセット区分ｂ雨戸等(rowIndexに1000を加えてセルキーにて行指定、列Indexに0を加えてセルキーをから列指摘)
                    exSheet.SetValue(CellKeys.区分b_雨戸等, 0, nX, myDetail.区分b.雨戸等)


                    'オフセットフロア 区分b1
                    'オフセットフロア区分b1、オフセットフロア区分b1侵入防止(rowIndexに1000を加えてセルキーにて行指定、列Indexに0を加えてセルキーをから列指摘)
                    exSheet.SetValue(CellKeys.区分b1_侵入防止, 0, nX, myDetail.区分b1.侵入防止)
                    'オフセットフロア区分b1、オフセットフロア区分b1その他(rowIndexに1000を加えてセルキーにて行指定、列Indexに0を加えてセルキーをから列指摘)
                    exSheet.SetValue(CellKeys.区分b1_その他, 0, nX, myDetail.区分b1.その他)
                    'オフセットフロア区分b1、オフセットフロア区分b1開口部なし(rowIndexに1000を加えてセルキーにて行指定、列Indexに0を加えてセルキーをから列指摘)
                    exSheet.SetValue(CellKeys.区分b1_開口部なし, 0, nX, myDetail.区分b1.開口部なし)
                    'オフセットフロア区分b1、オフセットフロア区分b1雨戸等(rowIndexに1000を加えてセルキーにて行指定、列Indexに0を加えてセルキーをから列指摘)
                    exSheet.SetValue(CellKeys.区分b1_雨戸等, 0, nX, myDetail.区分b1.雨戸等)

                    'オフセットフロア 区分b2
                    'オフセットフロア区分b2、オフセットフロア区分b2侵入防止(rowIndexに1000を加えてセルキーにて行指定、列Indexに0を加えてセルキーをから列指摘)
                    exSheet.SetValue(CellKeys.区分b2_侵入防止, 0, nX, myDetail.区分b2.侵入防止)
                    'オフセットフロア区分b2、オフセットフロア区分b2その他(rowIndexに1000を加えてセルキーにて行指定、列Indexに0を加えてセルキーをから列指摘)
                    exSheet.SetValue(CellKeys.区分b2_その他, 0, nX, myDetail.区分b2.その他)
                    'オフセットフロア区分b2、オフセットフロア区分b2開口部なし(rowIndexに1000を加えてセルキーにて行指定、列Indexに0を加えてセルキーをから列指摘)
                    exSheet.SetValue(CellKeys.区分b2_開口部なし, 0, nX, myDetail.区分b2.開口部なし)

                    'オフセットフロア区分b2、オフセットフロア区分b2雨戸等(rowIndexに1000を加えてセルキーにて行指定、列Indexに0を加えてセルキーをから列指摘)
                    exSheet.SetValue(CellKeys.区分b2_雨戸等, 0, nX, myDetail.区分b2.雨戸等)


                    'オフセット区分ｃ
                    '侵入防止(rowIndexに1000を加えてセルキーにて行指定、列Indexに0を加えてセルキーをから列指摘)
                    exSheet.SetValue(CellKeys.区分c_侵入防止, 0, nX, myDetail.区分c.侵入防止)
                    'オフセット区分ｃ、オフセット区分ｃその他(rowIndexに1000を加えてセルキーにて行指定、列Indexに0を加えてセルキーをから列指摘)
                    exSheet.SetValue(CellKeys.区分c_その他, 0, nX, myDetail.区分c.その他)
                    'オフセット区分ｃ、オフセット区分ｃ開口部なし(rowIndexに1000を加えてセルキーにて行指定、列Indexに0を加えてセルキーをから列指摘)
                    exSheet.SetValue(CellKeys.区分c_開口部なし, 0, nX, myDetail.区分c.開口部なし)

                    'オフセット区分ｃ、オフセット区分ｃ雨戸等(rowIndexに1000を加えてセルキーにて行指定、列Indexに0を加えてセルキーをから列指摘)
                    exSheet.SetValue(CellKeys.区分c_雨戸等, 0, nX, myDetail.区分c.雨戸等)

                    ' Moves to the next floor's position. For example, floor 3 is written at
                    ' offset 8, and the offset is 12 afterwards for floor 4.
                    nX += 4

                Next i

            Next j

            ' The only return path, reached after every buffered group has been written.
            Return True
        End Function

        ''' <summary>
        ''' Only applies the parent book's paper size; all cell content comes from
        ''' UpdateVirtualExcelSheet.
        ''' </summary>
        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As ExcelLateBinding.WorkSheet)
            SetPaperSize(workSheet, BookBase.PaperSizeName)
        End Sub
    End Class
End Namespace
