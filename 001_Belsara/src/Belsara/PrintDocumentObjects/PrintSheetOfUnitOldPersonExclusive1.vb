' Writes the groups of UnitOldPersonExclusive whose 等級 value is 1 into a virtual Excel sheet, five
' per page, with three check items per group. UpdateVirtualExcelSheet filters groups by the
' change-mode room match and by grade. The first group on each page gathers its checked drawings
' and memos into the eight-slot Targets array. That list goes into separate 記載図書 cells, or, when
' all eight slots are used, into one merged, top-aligned range as a single multi-line string.
' PrintingFlg is held True for the walk and reset in Finally.
Imports Belsara.VirtualExcel
Imports Belsara.DocumentObjects

Namespace Belsara.PrintDocumentObjects
    <Serializable()> _
    Public Class PrintSheetOfUnitOldPersonExclusive1
        Inherits PrintSheetBase
        Private _parentBookObject As PrintDocumentBase
        ''' <summary>
        ''' Five groups per page; the sixth qualifying group triggers AddPage and a fresh document
        ''' list.
        ''' </summary>
        Private Const recordsOfPage As Integer = 5

#Region "シートセル定義"
        ''' <summary>
        ''' Keys handed to SetValue: 記載図書 takes one index per document-list entry, and the other
        ''' four are written at the group's offset.
        ''' </summary>
        Private Enum CellKeys
            記載図書 = 100
            グループ番号 = 1000
            階段_階段無し = 1010
            階段_基準 = 1020
            手摺_基準 = 1030
        End Enum
#End Region

        ''' <summary>
        ''' Passes both arguments to PrintSheetBase and keeps the document for BookBase.
        ''' </summary>
        Public Sub New(ByVal printDocumentOfUnit As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber)
            MyBase.New(printDocumentOfUnit, pageNumber)
            _parentBookObject = printDocumentOfUnit
        End Sub

        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        Public Overloads Overrides ReadOnly Property SheetName() As String
            Get
                Return "9-1（等級1）"
            End Get
        End Property

        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As ExcelSheet) As Boolean

            Dim IsChecked As Boolean
            Dim Memo As String
            Dim pageNo As Integer
            Dim pageNo2 As Integer
            ' Eight slots, indexes 0 to 7, which is exactly the number of items that can be
            ' collected, since five drawing flags and three memo fields each add at most one
            ' entry.
            Dim Targets(7) As String
            Dim ChkStr As String
            Dim iCount As Integer

            HeaderFooterWrite(exSheet)
            SetAssessorsInputCheck(exSheet, False)

            pageNo = 0
            pageNo2 = 0
            IsChecked = False

            ' Cleared before the loop and again at the start of each page. Slots not assigned on a
            ' later page stay empty.
            For iCount = LBound(Targets) To UBound(Targets)
                Targets(iCount) = ""
            Next

            ' レコード数が１ページを越える場合
            _document.UnitOldPersonExclusive.PrintingFlg = True
            Try
                For Each grp As Group In _document.UnitOldPersonExclusive.Groups
                    grp.Activate()
                    ' In change mode only groups with a unit whose Text equals the CurrentRoom
                    ' Text of some ModifyRoom are printed; in other modes every group passes this
                    ' test.
                    Dim flg2 As Boolean = True
                    If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                        flg2 = False
                        For Each diagRoom As ZALLALOR.DiagramRoom In grp.UnitList
                            For Each ModifyRoom As ModifyRoom In _document.ModifyRooms
                                If ModifyRoom.CurrentRoom IsNot Nothing Then
                                    If diagRoom.Text = ModifyRoom.CurrentRoom.Text Then
                                        flg2 = True
                                        Exit For
                                    End If
                                End If
                            Next
                        Next
                    End If

                    If flg2 = True Then
                        Dim doope As Belsara.DocumentObjects.DocumentUnitOldPersonExclusive = grp.Document.UnitOldPersonExclusive
                        Dim kankyork As Integer = doope.GetIntValue(DocumentUnitOldPersonExclusiveKeys.等級)
                        ' A group with any grade other than 1 is skipped and takes no slot on the
                        ' page.
                        If kankyork = 1 Then
                            ' Page breaks fall at pageNo 0, 5, 10, ..., and the document list is
                            ' rebuilt from the group that opens each page.
                            If pageNo Mod recordsOfPage = 0 Then
                                '１ページ目でない場合、改ページする
                                If pageNo > 0 Then
                                    exSheet.AddPage()
                                    SetAssessorsInputCheck(exSheet, False)
                                End If
                                pageNo2 = 0
                                ' Clearing here stops entries from the previous page's list from
                                ' surviving in higher slots when the new list is shorter.
                                For iCount = LBound(Targets) To UBound(Targets)
                                    Targets(iCount) = ""
                                Next
                                Dim descrKey As DescriptionGroupKeys = DescriptionGroupKeys.グループ1
                                ' iCnt fills Targets from index 0 in the fixed order 仕上表, 平面図,
                                ' 矩計図, 手摺詳細図, UB詳細図, then the three memos. Unchecked or blank
                                ' items are skipped, so entries are packed with no gaps.
                                Dim iCnt As Integer = 0
                                With doope(descrKey)
                                    If .ContainsKey(DescriptionItemKeys.仕上表) = True Then
                                        ' An item counts as checked only if the text of its stored
                                        ' value is exactly "True".
                                        IsChecked = (.Item(DescriptionItemKeys.仕上表).ToString = "True")
                                        If IsChecked Then
                                            Targets(iCnt) = DescriptionItemKeys.仕上表.ToString
                                            iCnt += 1
                                        End If
                                    End If
                                    If .ContainsKey(DescriptionItemKeys.平面図) = True Then
                                        IsChecked = (.Item(DescriptionItemKeys.平面図).ToString = "True")
                                        If IsChecked Then
                                            Targets(iCnt) = DescriptionItemKeys.平面図.ToString
                                            iCnt += 1
                                        End If
                                    End If
                                    If .ContainsKey(DescriptionItemKeys.矩計図) = True Then
                                        IsChecked = (.Item(DescriptionItemKeys.矩計図).ToString = "True")
                                        If IsChecked Then
                                            Targets(iCnt) = DescriptionItemKeys.矩計図.ToString
                                            iCnt += 1
                                        End If
                                    End If
                                    If .ContainsKey(DescriptionItemKeys.手摺詳細図) = True Then
                                        IsChecked = (.Item(DescriptionItemKeys.手摺詳細図).ToString = "True")
                                        If IsChecked Then
                                            Targets(iCnt) = DescriptionItemKeys.手摺詳細図.ToString
                                            iCnt += 1
                                        End If
                                    End If
                                    If .ContainsKey(DescriptionItemKeys.UB詳細図) = True Then
                                        IsChecked = (.Item(DescriptionItemKeys.UB詳細図).ToString = "True")
                                        If IsChecked Then
                                            Targets(iCnt) = DescriptionItemKeys.UB詳細図.ToString
                                            iCnt += 1
                                        End If
                                    End If
                                    If .ContainsKey(DescriptionItemKeys.その他) = True Then
                                        ' Memos are trimmed and dropped when blank, so they never
                                        ' leave an empty slot between entries.
                                        Memo = .Item(DescriptionItemKeys.その他).ToString.Trim
                                        If Memo.Length > 0 Then
                                            Targets(iCnt) = Memo
                                            iCnt += 1
                                        End If
                                    End If
                                    If .ContainsKey(DescriptionItemKeys.その他2) = True Then
                                        Memo = .Item(DescriptionItemKeys.その他2).ToString.Trim
                                        If Memo.Length > 0 Then
                                            Targets(iCnt) = Memo
                                            iCnt += 1
                                        End If
                                    End If
                                    If .ContainsKey(DescriptionItemKeys.その他3) = True Then
                                        Memo = .Item(DescriptionItemKeys.その他3).ToString.Trim
                                        If Memo.Length > 0 Then
                                            Targets(iCnt) = Memo
                                            iCnt += 1
                                        End If
                                    End If

                                    ' Slot 7 is filled only when all eight items were collected,
                                    ' and & "" keeps a Nothing value from failing Trim. With seven
                                    ' or fewer entries, slots 0 to 6 go to separate indexes of
                                    ' 記載図書, and the unused ones are written as empty strings.
                                    If (Targets(7) & "").Trim = "" Then
                                        For iCount = 0 To 6
                                            exSheet.SetValue(CellKeys.記載図書, iCount, 0, Targets(iCount))
                                        Next
                                    Else
                                        ' With all eight entries present, they are joined with
                                        ' CRLF into one eight-line string. That string goes to the
                                        ' fixed range Pos(50, 4, 53, 10), which is merged and
                                        ' aligned to the top, instead of to the 記載図書 cells.
                                        ChkStr = ""
                                        For iCount = 0 To 7
                                            ChkStr &= If(iCount = 0, "", vbCrLf)
                                            ChkStr &= Targets(iCount)
                                        Next
                                        exSheet.XlBook.Pos(50, 4, 53, 10).Attr.Joint = True
                                        exSheet.XlBook.Pos(50, 4, 53, 10).Attr.PosVert = ExcelCreator.xlPosVert.pvTop
                                        exSheet.XlBook.Pos(50, 4, 53, 10).Value = ChkStr
                                    End If
                                End With

                            End If
                            ' Each group's marks use pageNo2 as the offset; a set Boolean writes
                            ' "■", and an unset one writes an empty string.
                            exSheet.SetValue(CellKeys.グループ番号, 0, pageNo2, grp.Number.ToString)
                            IsChecked = doope.GetBoolValue(DocumentUnitOldPersonExclusiveKeys.階段_階段無し)
                            exSheet.SetValue(CellKeys.階段_階段無し, 0, pageNo2, If(IsChecked, "■", ""))
                            IsChecked = doope.GetBoolValue(DocumentUnitOldPersonExclusiveKeys.階段_階段の幅員等)
                            ' The 階段_基準 cell is filled from the 階段の幅員等 field, and 手摺_基準 from
                            ' 手摺_バルコニー.
                            exSheet.SetValue(CellKeys.階段_基準, 0, pageNo2, If(IsChecked, "■", ""))
                            IsChecked = doope.GetBoolValue(DocumentUnitOldPersonExclusiveKeys.手摺_バルコニー)
                            exSheet.SetValue(CellKeys.手摺_基準, 0, pageNo2, If(IsChecked, "■", ""))
                            ' Gives offsets 0, 4, 8, 12 and 16 for the five groups of a page.
                            pageNo += 1
                            pageNo2 += 4
                        End If
                    End If
                Next
            Finally
                ' Runs even when an exception escapes the loop, so PrintingFlg is always lowered.
                _document.UnitOldPersonExclusive.PrintingFlg = False
            End Try
            ' The result is always True.
            Return True
        End Function

        ''' <summary>
        ''' Only the paper size from the owning book is applied to the real worksheet.
        ''' </summary>
        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)
            SetPaperSize(workSheet, BookBase.PaperSizeName)
        End Sub

    End Class
End Namespace
