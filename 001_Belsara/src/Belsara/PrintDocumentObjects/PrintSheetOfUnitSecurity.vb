' Fills a printable sheet from the document's UnitSecurity section with one block of checkbox
' marks per qualifying group, five blocks per page, and repeats a list of referenced document
' names on every page. UpdateVirtualExcelSheet works in two passes. First, with PrintingFlg
' raised, it activates each group, filters it, and copies the group's boolean values into details
' records as "■" or "". Then, after the flag is lowered, it lays the records out and adds a page
' after every five. A group becomes a record only if its オフセット_区分 value is "1" and, in 変更 project
' mode, only if one of its rooms matches a modified room. The nested structures mirror the cell
' keys, and UpdateWorkSheet only applies the paper size.
Imports Belsara.DocumentObjects
Imports Belsara.PrintDocumentObjects
Imports Belsara.VirtualExcel

Namespace Belsara.PrintDocumentObjects
    <Serializable()> Public Class PrintSheetOfUnitSecurity
        Inherits PrintSheetBase

        ''' <summary>
        ''' このシートにおけるブックオブジェクト
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>
        ''' One set of four checkbox marks; each field holds "■" when the matching document value is
        ''' true, "" when false, or Nothing if the set was not chosen for this group.
        ''' </summary>
        Private Structure DivisionStructure
            Public 侵入防止 As String
            Public その他 As String
            Public 開口部なし As String
            Public 雨戸等 As String
        End Structure
        ''' <summary>
        ''' Marks for one floor: three position marks and five division sets; a recorded group fills
        ''' either 区分b or both 区分b1 and 区分b2, depending on オフセットフロア.
        ''' </summary>
        Private Structure FloorStructure
            Public 建物出入口階 As String
            Public 建物出入口以外の階 As String
            Public メゾネット住戸 As String
            Public 区分a As DivisionStructure
            Public 区分b As DivisionStructure
            Public 区分b1 As DivisionStructure
            Public 区分b2 As DivisionStructure
            Public 区分c As DivisionStructure
        End Structure
        ''' <summary>
        ''' One output record per recorded group; only 階1 is filled and printed.
        ''' </summary>
        Private Structure details
            Public グループ番号 As String
            Public 階1 As FloorStructure
            Public 階2 As FloorStructure
        End Structure

        Private Const recordsOfPage As Integer = 5
        ''' <summary>
        ''' Base keys for cell positions; 記載図書 is written with an entry index 0 to 5 as the second
        ''' argument, and every other key with the record offset j as the third argument.
        ''' </summary>
        Private Enum CellKeys
            グループ番号 = 1000

            建物出入口階 = 1010
            建物出入口以外の階 = 1011
            メゾネット住戸 = 1012

            区分a_侵入防止 = 1020
            区分a_雨戸等 = 1021
            区分a_その他 = 1022
            区分a_開口部なし = 1023


            区分b_侵入防止 = 1030
            区分b_雨戸等 = 1031
            区分b_その他 = 1032
            区分b_開口部なし = 1033

            区分b1_侵入防止 = 1040
            区分b1_雨戸等 = 1041
            区分b1_その他 = 1042
            区分b1_開口部なし = 1043

            区分b2_侵入防止 = 1050
            区分b2_雨戸等 = 1051
            区分b2_その他 = 1052
            区分b2_開口部なし = 1053


            区分c_侵入防止 = 1060
            区分c_雨戸等 = 1061
            区分c_その他 = 1062
            区分c_開口部なし = 1063

            記載図書 = 100
        End Enum

        Public Sub New(ByVal printDocumentOfUnit As PrintDocumentBase, _
        ByVal pageNumber As PageNumber)
            MyBase.New(printDocumentOfUnit, pageNumber)
            Me._parentBookObject = printDocumentOfUnit
        End Sub

        ''' <summary>
        ''' このシートにおけるブックオブジェクト
        ''' </summary>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return Me._parentBookObject
            End Get
        End Property

        '2013/08/03 追加
        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "10-1"
            End Get
        End Property

        ''' <summary>
        ''' Always returns True. If no group is recorded, only the header, footer and input check
        ''' are written, because the description list is written only together with the first record
        ''' of a page.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

            Me.HeaderFooterWrite(exSheet)

            '添付頁取得フラグ
            Call Me.SetAssessorsInputCheck(exSheet, False)

            Dim desGroup As DescriptionGroupKeys
            Dim groupChk As Boolean = False
            ' Each filled slot holds one recorded group; division sets not chosen for that group
            ' stay Nothing.
            Dim result_a() As details
            Dim result_b() As details

            Dim dividecount As Integer

            Dim ii As Integer
            Dim sheet_a() As String


            Dim i As Integer, j As Integer, k As Integer
            Dim formerFlg As Boolean = False

            dividecount = 0
            ' Six entries (0 to 5), exactly enough for the six description items checked below.
            ReDim sheet_a(5)

            ' Sized for the case where every group is recorded; dividecount counts the slots
            ' actually filled, and only those are printed. With zero groups the arrays are empty
            ' and the layout loop does not run.
            ReDim result_a(Me._document.UnitSecurity.Groups.Count - 1)
            ReDim result_b(Me._document.UnitSecurity.Groups.Count - 1)
            ' Raised for the whole collection pass and lowered in Finally even if a group throws.
            Me._document.UnitSecurity.PrintingFlg = True
            Try
                For Each group1 As Group In Me._document.UnitSecurity.Groups
                    group1.Activate()
                    Dim DrawActFlg As Boolean = True

                    ' Outside 変更 mode every group passes this filter. In 変更 mode a group passes
                    ' only if some room in its UnitList has the same Text as the CurrentRoom of
                    ' some ModifyRoom; ModifyRooms without a CurrentRoom are skipped.
                    If Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                        '2013/10/10 =falseに戻す
                        DrawActFlg = False
                        ' Rooms are matched by their Text only, not by object identity.
                        For Each mRoom As ZALLALOR.DiagramRoom In group1.UnitList
                            For Each aRoom As Belsara.DocumentObjects.ModifyRoom In Me._document.ModifyRooms
                                If aRoom.CurrentRoom IsNot Nothing AndAlso mRoom.Text = aRoom.CurrentRoom.Text Then
                                    DrawActFlg = True
                                    ' Exit For leaves only the inner loop, so the outer loop keeps
                                    ' scanning rooms, but DrawActFlg stays True.
                                    Exit For
                                End If
                            Next
                        Next
                    End If
                    ' Groups that fail the filter produce no record and are never read for the
                    ' description list.
                    If DrawActFlg Then
                        Dim docSec As DocumentUnitSecurity = group1.Document.UnitSecurity

                        ' The description list is taken while no record has been stored yet.
                        ' dividecount only advances when オフセット_区分 is "1", so a passing group of
                        ' another type leads to a refill from the next passing group. The printed
                        ' list therefore comes from the first group that is actually recorded.
                        If dividecount = 0 Then
                            ' ReDim discards entries left by an earlier group, so a shorter list
                            ' does not keep old names.
                            ReDim sheet_a(5)

                            '記載図書のとき格納******************************
                            desGroup = DescriptionGroupKeys.グループ1 '******
                            Dim stringTest As String
                            Dim numDiagram As Integer = 0

                            ' Entries are packed from slot 0 in the fixed order 平面図, 立面図, 建具表,
                            ' then the three free-text items. Checked items print their enum name;
                            ' free text prints trimmed and only if it is not blank.
                            With docSec.Descriptions(desGroup)
                                If .ContainsKey(DescriptionItemKeys.平面図) Then
                                    groupChk = .Item(DescriptionItemKeys.平面図).ToString = "True"
                                    If groupChk = True Then
                                        sheet_a(numDiagram) = DescriptionItemKeys.平面図.ToString
                                        numDiagram += 1
                                    End If
                                End If
                                If .ContainsKey(DescriptionItemKeys.立面図) Then
                                    groupChk = .Item(DescriptionItemKeys.立面図).ToString = "True"
                                    If groupChk = True Then
                                        sheet_a(numDiagram) = DescriptionItemKeys.立面図.ToString
                                        numDiagram += 1
                                    End If
                                End If
                                If .ContainsKey(DescriptionItemKeys.建具表) Then
                                    groupChk = .Item(DescriptionItemKeys.建具表).ToString = "True"
                                    If groupChk = True Then
                                        sheet_a(numDiagram) = DescriptionItemKeys.建具表.ToString
                                        numDiagram += 1
                                    End If
                                End If
                                If .ContainsKey(DescriptionItemKeys.その他) Then
                                    stringTest = .Item(DescriptionItemKeys.その他).ToString.Trim
                                    If stringTest.Length > 0 Then
                                        sheet_a(numDiagram) = stringTest
                                        numDiagram += 1
                                    End If
                                End If
                                If .ContainsKey(DescriptionItemKeys.その他2) Then
                                    stringTest = .Item(DescriptionItemKeys.その他2).ToString.Trim
                                    If stringTest.Length > 0 Then
                                        sheet_a(numDiagram) = stringTest
                                        numDiagram += 1
                                    End If
                                End If
                                If .ContainsKey(DescriptionItemKeys.その他3) Then
                                    stringTest = .Item(DescriptionItemKeys.その他3).ToString.Trim
                                    If stringTest.Length > 0 Then
                                        sheet_a(numDiagram) = stringTest
                                        numDiagram += 1
                                    End If
                                End If
                            End With
                            '記載図書格納終了********************************

                        End If


                        ' Only groups whose オフセット_区分 value is the string "1" become records; any
                        ' other value, including empty, is skipped without advancing dividecount.
                        Dim sectype As String = docSec.GetValue(DocumentUnitSecurityKeys.オフセット_区分)
                        If sectype = "1" Then
                            ' Each mark below is "■" when GetBoolValue returns True and ""
                            ' otherwise, so every field of a chosen set is assigned explicitly.
                            result_a(dividecount).グループ番号 = group1.Number.ToString

                            '2013/10/10 ADD
                            formerFlg = docSec.GetBoolValue(DocumentUnitSecurityKeys.オフセットフロア)
                            ' formerFlg, read from オフセットフロア, sets the 建物出入口階 mark and also decides
                            ' below whether the b division is filled as one set or as two sets, b1
                            ' and b2.
                            If formerFlg = True Then
                                result_a(dividecount).階1.建物出入口階 = "■"
                            Else
                                result_a(dividecount).階1.建物出入口階 = "" 'ADD 2012/1/11
                            End If
                            groupChk = docSec.GetBoolValue(DocumentUnitSecurityKeys.階1_建物出入口以外の階)
                            '2013/10/10 ADD
                            If groupChk = True Then
                                result_a(dividecount).階1.建物出入口以外の階 = "■"
                            Else
                                result_a(dividecount).階1.建物出入口以外の階 = "" 'ADD 2012/1/11
                            End If
                            ' メゾネット住戸 is never marked on this sheet.
                            result_a(dividecount).階1.メゾネット住戸 = ""

                            groupChk = docSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分a_侵入防止)
                            If groupChk = True Then
                                result_a(dividecount).階1.区分a.侵入防止 = "■"
                            Else
                                result_a(dividecount).階1.区分a.侵入防止 = "" 'ADD 2012/1/11

                            End If
                            groupChk = docSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分a_その他)
                            If groupChk = True Then
                                result_a(dividecount).階1.区分a.その他 = "■"
                            Else
                                result_a(dividecount).階1.区分a.その他 = "" 'ADD 2012/1/11

                            End If
                            groupChk = docSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分a_開口部なし)
                            If groupChk = True Then
                                result_a(dividecount).階1.区分a.開口部なし = "■"
                            Else
                                result_a(dividecount).階1.区分a.開口部なし = "" 'ADD 2012/1/11

                            End If
                            groupChk = docSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分a_雨戸等)
                            If groupChk = True Then
                                result_a(dividecount).階1.区分a.雨戸等 = "■"
                            Else
                                result_a(dividecount).階1.区分a.雨戸等 = "" 'ADD 2012/1/11

                            End If

                            ' With オフセットフロア set, the 階1_区分b1 document values fill the combined 区分b
                            ' set, and 区分b1 and 区分b2 stay Nothing. Otherwise 区分b stays Nothing,
                            ' and 区分b1 and 区分b2 each get their own values.
                            If formerFlg = True Then
                                groupChk = docSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b1_侵入防止)
                                If groupChk = True Then
                                    result_a(dividecount).階1.区分b.侵入防止 = "■"
                                Else
                                    result_a(dividecount).階1.区分b.侵入防止 = ""
                                End If
                                groupChk = docSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b1_その他)
                                If groupChk = True Then
                                    result_a(dividecount).階1.区分b.その他 = "■"
                                Else
                                    result_a(dividecount).階1.区分b.その他 = ""
                                End If
                                groupChk = docSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b1_開口部なし)
                                If groupChk = True Then
                                    result_a(dividecount).階1.区分b.開口部なし = "■"
                                Else
                                    result_a(dividecount).階1.区分b.開口部なし = ""
                                End If
                                groupChk = docSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b1_雨戸等)
                                If groupChk = True Then
                                    result_a(dividecount).階1.区分b.雨戸等 = "■"
                                Else
                                    result_a(dividecount).階1.区分b.雨戸等 = ""

                                End If

                            Else
                                groupChk = docSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b1_侵入防止)
                                If groupChk = True Then
                                    result_a(dividecount).階1.区分b1.侵入防止 = "■"
                                Else
                                    result_a(dividecount).階1.区分b1.侵入防止 = "" 'ADD 2012/1/11

                                End If
                                groupChk = docSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b1_その他)
                                If groupChk = True Then
                                    result_a(dividecount).階1.区分b1.その他 = "■"
                                Else
                                    result_a(dividecount).階1.区分b1.その他 = "" 'ADD 2012/1/11

                                End If
                                groupChk = docSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b1_開口部なし)
                                If groupChk = True Then
                                    result_a(dividecount).階1.区分b1.開口部なし = "■"
                                Else
                                    result_a(dividecount).階1.区分b1.開口部なし = "" 'ADD 2012/1/11

                                End If
                                groupChk = docSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b1_雨戸等)
                                If groupChk = True Then
                                    result_a(dividecount).階1.区分b1.雨戸等 = "■"
                                Else
                                    result_a(dividecount).階1.区分b1.雨戸等 = "" 'ADD 2012/1/11

                                End If
                                groupChk = docSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b2_侵入防止)
                                If groupChk = True Then
                                    result_a(dividecount).階1.区分b2.侵入防止 = "■"
                                Else
                                    result_a(dividecount).階1.区分b2.侵入防止 = "" 'ADD 2012/1/11

                                End If
                                groupChk = docSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b2_その他)
                                If groupChk = True Then
                                    result_a(dividecount).階1.区分b2.その他 = "■"
                                Else
                                    result_a(dividecount).階1.区分b2.その他 = "" 'ADD 2012/1/11

                                End If
                                groupChk = docSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b2_開口部なし)
                                If groupChk = True Then
                                    result_a(dividecount).階1.区分b2.開口部なし = "■"
                                Else
                                    result_a(dividecount).階1.区分b2.開口部なし = "" 'ADD 2012/1/11

                                End If
                                groupChk = docSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分b2_雨戸等)
                                If groupChk = True Then
                                    result_a(dividecount).階1.区分b2.雨戸等 = "■"
                                Else
                                    result_a(dividecount).階1.区分b2.雨戸等 = "" 'ADD 2012/1/11

                                End If
                            End If


                            ' 区分c is filled in both branches.
                            groupChk = docSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分c_侵入防止)
                            If groupChk = True Then
                                result_a(dividecount).階1.区分c.侵入防止 = "■"
                            Else
                                result_a(dividecount).階1.区分c.侵入防止 = ""
                            End If
                            groupChk = docSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分c_その他)
                            If groupChk = True Then
                                result_a(dividecount).階1.区分c.その他 = "■"
                            Else
                                result_a(dividecount).階1.区分c.その他 = ""
                            End If
                            groupChk = docSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分c_開口部なし)
                            If groupChk = True Then
                                result_a(dividecount).階1.区分c.開口部なし = "■"
                            Else
                                result_a(dividecount).階1.区分c.開口部なし = "" 'ADD 2012/1/11

                            End If
                            groupChk = docSec.GetBoolValue(DocumentUnitSecurityKeys.階1_区分c_雨戸等)
                            If groupChk = True Then
                                result_a(dividecount).階1.区分c.雨戸等 = "■"
                            Else
                                result_a(dividecount).階1.区分c.雨戸等 = "" 'ADD 2012/1/11

                            End If

                            ' Advanced only for recorded groups, so result_a is filled without
                            ' gaps from index 0.
                            dividecount = dividecount + 1
                        End If
                    End If
                Next
            Finally
                ' Lowered before the layout pass, which reads only the strings already copied into
                ' result_a and sheet_a.
                Me._document.UnitSecurity.PrintingFlg = False
            End Try

            ' j is the record's offset on the current page, and k counts records laid out; k
            ' equals i on every pass.
            j = 0
            k = 0

            For i = 0 To dividecount - 1
                ' Every fifth record starts a page. The first page already exists; later pages are
                ' added with AddPage and get their own input check. Then the offset resets and the
                ' six description entries are written again.
                If k Mod 5 = 0 Then
                    '改ページ時
                    If i <> 0 Then
                        'ページ追加
                        exSheet.AddPage()
                        '添付頁取得フラグ
                        Call Me.SetAssessorsInputCheck(exSheet, False)

                    End If
                    j = 0
                    ' Writes all six slots, including ones left Nothing.
                    For ii = 0 To 5
                        '記載図書読込み
                        exSheet.SetValue(CellKeys.記載図書, ii, 0, sheet_a(ii))
                    Next
                End If

                '******************************2013/08/03 start
                exSheet.SetValue(CellKeys.グループ番号, 0, j, result_a(i).グループ番号)

                ' Both the 区分b cells and the 区分b1/区分b2 cells are written for every record;
                ' whichever layout was not chosen receives Nothing.
                With result_a(i).階1

                    '建物出入口階
                    exSheet.SetValue(CellKeys.建物出入口階, 0, j, .建物出入口階)
                    '　建物出入口以外の階
                    exSheet.SetValue(CellKeys.建物出入口以外の階, 0, j, .建物出入口以外の階)
                    '　メゾネット住戸
                    exSheet.SetValue(CellKeys.メゾネット住戸, 0, j, .メゾネット住戸)
                    '　区分a
                    '　　　 侵入防止
                    exSheet.SetValue(CellKeys.区分a_侵入防止, 0, j, .区分a.侵入防止)
                    '　　　　その他
                    exSheet.SetValue(CellKeys.区分a_その他, 0, j, .区分a.その他)
                    '　　　　開口部なし
                    exSheet.SetValue(CellKeys.区分a_開口部なし, 0, j, .区分a.開口部なし)
                    '　　　　雨戸等
                    exSheet.SetValue(CellKeys.区分a_雨戸等, 0, j, .区分a.雨戸等)

                    '　区分b
                    '　　侵入防止
                    exSheet.SetValue(CellKeys.区分b_侵入防止, 0, j, .区分b.侵入防止)
                    'その他
                    exSheet.SetValue(CellKeys.区分b_その他, 0, j, .区分b.その他)
                    '開口部なし
                    exSheet.SetValue(CellKeys.区分b_開口部なし, 0, j, .区分b.開口部なし)
                    '雨戸等
                    exSheet.SetValue(CellKeys.区分b_雨戸等, 0, j, .区分b.雨戸等)

                    '　区分b1 
                    '　　　侵入防止
                    exSheet.SetValue(CellKeys.区分b1_侵入防止, 0, j, .区分b1.侵入防止)
                    '2013/10/10 ADD
                    exSheet.SetValue(CellKeys.区分b1_その他, 0, j, .区分b1.その他)
                    exSheet.SetValue(CellKeys.区分b1_開口部なし, 0, j, .区分b1.開口部なし)
                    exSheet.SetValue(CellKeys.区分b1_雨戸等, 0, j, .区分b1.雨戸等)

                    '　　　区分b2 
                    '　　　　侵入防止
                    exSheet.SetValue(CellKeys.区分b2_侵入防止, 0, j, .区分b2.侵入防止)
                    '2013/10/10 ADD
                    exSheet.SetValue(CellKeys.区分b2_その他, 0, j, .区分b2.その他)
                    exSheet.SetValue(CellKeys.区分b2_開口部なし, 0, j, .区分b2.開口部なし)
                    exSheet.SetValue(CellKeys.区分b2_雨戸等, 0, j, .区分b2.雨戸等)

                    '　区分c
                    '　　　　侵入防止
                    exSheet.SetValue(CellKeys.区分c_侵入防止, 0, j, .区分c.侵入防止)
                    exSheet.SetValue(CellKeys.区分c_その他, 0, j, .区分c.その他)
                    exSheet.SetValue(CellKeys.区分c_開口部なし, 0, j, .区分c.開口部なし)
                    exSheet.SetValue(CellKeys.区分c_雨戸等, 0, j, .区分c.雨戸等)

                End With


                '================================================================

                k = k + 1
                ' Blocks are four units apart; with seven records, j runs 0, 4, 8, 12, 16 on page
                ' one, then record five starts page two at 0, followed by record six at 4.
                j = j + 4
            Next
            ' Returns True even when no record was written.
            Return True

        End Function

        ''' <summary>
        ''' Only sets the paper size, taken from the parent book's PaperSizeName.
        ''' </summary>
        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)
            MyBase.SetPaperSize(workSheet, BookBase.PaperSizeName)

        End Sub

    End Class

End Namespace
