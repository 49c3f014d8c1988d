' Writes one block of check marks into a virtual Excel sheet for each group of UnitOldPersonCommon
' whose 等級 value is 5, with five groups per page. UpdateVirtualExcelSheet walks the document's
' groups in order and skips any group that fails the change-mode room filter or the grade test.
' Each remaining group is placed at an offset that grows by 4 and goes back to 0 on every new
' page. The first group placed on each page also supplies that page's document list. PrintingFlg
' on the shared document is raised for the whole walk and lowered in a Finally block, and
' UpdateWorkSheet only applies the book's paper size.
Imports Belsara.VirtualExcel
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects

Namespace Belsara.PrintDocumentObjects
    <Serializable()> _
    Public Class PrintSheetOfUnitOldPersonCommon5
        Inherits PrintSheetBase
        ''' <summary>
        ''' Holds the document passed to the constructor so BookBase can return it; it is set once
        ''' in New and never replaced.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase
        ''' <summary>
        ''' Number of records per page: once five groups have been written, the next group that
        ''' qualifies starts a new page.
        ''' </summary>
        Private Const recordsOfPage As Integer = 5

#Region "シートセル定義"
        ''' <summary>
        ''' Keys passed to ExcelSheet.SetValue to choose the target cell; 記載図書1 takes one index per
        ''' document-list entry, while the keys from 1000 up are written at the group's offset.
        ''' </summary>
        Private Enum CellKeys
            記載図書1 = 100
            記載図書2 = 101
            記載図書他1 = 190
            記載図書他2 = 191
            記載図書他3 = 192
            グループ番号 = 1000
            該当なし = 1010
            共用廊下_経路上の段差なし = 1020
            共用廊下_経路上の高低差なし = 1021
            共用廊下_経路上の高低差あり = 1022
            共用廊下_歩行補助手摺設置 = 1030
            共用廊下_開放廊下転落防止手摺_開放なし = 1040
            共用廊下_開放廊下転落防止手摺_設置 = 1041
            共用廊下_幅員等 = 1050
            共用廊下_幅員等_基準法 = 1051
            共用階段_該当なし = 1170
            共用階段_勾配等 = 1060
            共用階段_蹴込み = 1070
            共用階段_形式等1 = 1080
            共用階段_形式等2 = 1081
            共用階段_形式等3 = 1082
            共用階段_昇降補助手摺 = 1090
            共用階段_外部開放廊下転落防止手摺_開放なし = 1100
            共用階段_外部開放廊下転落防止手摺_設置 = 1101
            共用階段_基準法 = 1110
            エレベーター_該当なし = 1120
            エレベーター_利用 = 1130
            エレベーター_仕様1 = 1140
            エレベーター_仕様2 = 1141
            エレベーター_ホールの広さ = 1150
            エレベーター_経路上の床段差等_段差なし = 1160
            エレベーター_経路上の床段差等_高低差なし = 1161
            エレベーター_経路上の床段差等_高低差あり = 1162
        End Enum
#End Region

        ''' <summary>
        ''' Hands both arguments to PrintSheetBase and keeps the document so BookBase can return it.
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

        ''' <summary>
        ''' Fixed sheet title that does not depend on the data.
        ''' </summary>
        Public Overloads Overrides ReadOnly Property SheetName() As String
            Get
                Return "9-2（等級5）"
            End Get
        End Property

        ''' <summary>
        ''' Fills exSheet and always returns True; exceptions from the document calls are not caught
        ''' here, but the Finally block still resets PrintingFlg.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As ExcelSheet) As Boolean

            Dim IsChecked As Boolean
            Dim Memo As String
            Dim pageNo As Integer
            Dim pageNo2 As Integer

            ' Header, footer and the assessor check cells are written before any group, and
            ' SetAssessorsInputCheck is repeated after each AddPage so every added page gets it
            ' too.
            HeaderFooterWrite(exSheet)
            SetAssessorsInputCheck(exSheet, False)

            ' pageNo counts the groups written so far and decides page breaks; pageNo2 is the
            ' offset of the current group within its page.
            pageNo = 0
            pageNo2 = 0
            IsChecked = False

            ' レコード数が１ページを越える場合
            _document.UnitOldPersonCommon.PrintingFlg = True
            Try
                ' Groups are visited in collection order, and each one is activated before it is
                ' tested, so groups that are later skipped are still activated.
                For Each grp As Group In _document.UnitOldPersonCommon.Groups
                    grp.Activate()
                    Dim flg2 As Boolean = True
                    ' In change mode a group is kept only if at least one of its units has the
                    ' same Text as the CurrentRoom of some ModifyRoom, and ModifyRooms with no
                    ' CurrentRoom are ignored. Exit For leaves only the inner loop, but once flg2
                    ' is True it stays True for that group. In any other mode every group is kept.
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
                        Dim dopoc As Belsara.DocumentObjects.DocumentUnitOldPersonCommon = grp.Document.UnitOldPersonCommon
                        ' Only groups whose 等級 is 5 are written; other grades are skipped without
                        ' advancing pageNo, so they take no slot on the page.
                        Dim kankyork As Integer = dopoc.GetIntValue(DocumentUnitOldPersonCommonKeys.等級)
                        Dim sect As Integer
                        If kankyork = 5 Then
                            ' True for the first qualifying group and then for every fifth one
                            ' (pageNo 0, 5, 10, ...). With seven qualifying groups, groups 1 to 5
                            ' fill the first page, and groups 6 and 7 start a second page at
                            ' offsets 0 and 4.
                            If pageNo Mod recordsOfPage = 0 Then
                                '１ページ目でない場合、改ページする
                                If pageNo > 0 Then
                                    exSheet.AddPage()
                                    SetAssessorsInputCheck(exSheet, False)
                                End If
                                ' Reset so that the first group on the new page is written at
                                ' offset 0 again.
                                pageNo2 = 0
                                Dim iCnt As Integer
                                Dim descrKey As DescriptionGroupKeys = DescriptionGroupKeys.グループ1
                                iCnt = 0
                                ' The document list comes from the グループ1 description of the group
                                ' that opens the page; groups 2 to 5 on the same page add nothing
                                ' to it. Each entry that is present takes the next index of 記載図書1,
                                ' so with 平面図 unchecked and 矩計図 checked, 矩計図 lands at index 0.
                                With dopoc(descrKey)
                                    If .ContainsKey(DescriptionItemKeys.平面図) = True Then
                                        ' A drawing counts as checked only when the text of its
                                        ' stored value is exactly "True".
                                        IsChecked = (.Item(DescriptionItemKeys.平面図).ToString = "True")
                                        If IsChecked Then
                                            exSheet.SetValue(CellKeys.記載図書1, iCnt, 0, DescriptionItemKeys.平面図.ToString)
                                            iCnt += 1
                                        End If
                                    End If
                                    If .ContainsKey(DescriptionItemKeys.矩計図) = True Then
                                        IsChecked = (.Item(DescriptionItemKeys.矩計図).ToString = "True")
                                        If IsChecked Then
                                            exSheet.SetValue(CellKeys.記載図書1, iCnt, 0, DescriptionItemKeys.矩計図.ToString)
                                            iCnt += 1
                                        End If
                                    End If
                                    If .ContainsKey(DescriptionItemKeys.その他) = True Then
                                        ' Free-text entries are trimmed and written only when
                                        ' something remains, so blank memos do not use up an
                                        ' index.
                                        Memo = .Item(DescriptionItemKeys.その他).ToString.Trim
                                        If Memo.Length > 0 Then
                                            exSheet.SetValue(CellKeys.記載図書1, iCnt, 0, Memo)
                                            iCnt += 1
                                        End If
                                    End If
                                    If .ContainsKey(DescriptionItemKeys.その他2) = True Then
                                        Memo = .Item(DescriptionItemKeys.その他2).ToString.Trim
                                        If Memo.Length > 0 Then
                                            exSheet.SetValue(CellKeys.記載図書1, iCnt, 0, Memo)
                                            iCnt += 1
                                        End If
                                    End If
                                    If .ContainsKey(DescriptionItemKeys.その他3) = True Then
                                        Memo = .Item(DescriptionItemKeys.その他3).ToString.Trim
                                        If Memo.Length > 0 Then
                                            exSheet.SetValue(CellKeys.記載図書1, iCnt, 0, Memo)
                                            iCnt += 1
                                        End If
                                    End If
                                End With
                            End If
                            ' Every field below uses pageNo2 as its offset, so each group's marks
                            ' sit in their own block of four on the page.
                            exSheet.SetValue(CellKeys.グループ番号, 0, pageNo2, grp.Number.ToString)
                            IsChecked = dopoc.GetBoolValue(DocumentUnitOldPersonCommonKeys.共用廊下_該当なし)
                            ' A Boolean field becomes "■" when set and an empty string otherwise,
                            ' so each cell is written whether or not it is checked.
                            exSheet.SetValue(CellKeys.該当なし, 0, pageNo2, If(IsChecked, "■", ""))
                            IsChecked = dopoc.GetBoolValue(DocumentUnitOldPersonCommonKeys.共用廊下_経路上の段差なし)
                            exSheet.SetValue(CellKeys.共用廊下_経路上の段差なし, 0, pageNo2, If(IsChecked, "■", ""))
                            ' Integer selections are spread over paired cells: 1 marks 高低差なし, 2
                            ' marks 高低差あり, and any other value, including 0, leaves both cells
                            ' blank.
                            sect = dopoc.GetIntValue(DocumentUnitOldPersonCommonKeys.共用廊下_床の段差)
                            exSheet.SetValue(CellKeys.共用廊下_経路上の高低差なし, 0, pageNo2, If(sect = 1, "■", ""))
                            exSheet.SetValue(CellKeys.共用廊下_経路上の高低差あり, 0, pageNo2, If(sect = 2, "■", ""))
                            IsChecked = dopoc.GetBoolValue(DocumentUnitOldPersonCommonKeys.共用廊下_歩行補助手摺設置)
                            exSheet.SetValue(CellKeys.共用廊下_歩行補助手摺設置, 0, pageNo2, If(IsChecked, "■", ""))
                            sect = dopoc.GetIntValue(DocumentUnitOldPersonCommonKeys.共用廊下_開放廊下転落防止手摺)
                            exSheet.SetValue(CellKeys.共用廊下_開放廊下転落防止手摺_開放なし, 0, pageNo2, If(sect = 1, "■", ""))
                            exSheet.SetValue(CellKeys.共用廊下_開放廊下転落防止手摺_設置, 0, pageNo2, If(sect = 2, "■", ""))
                            IsChecked = dopoc.GetBoolValue(DocumentUnitOldPersonCommonKeys.共用廊下_幅員等)
                            exSheet.SetValue(CellKeys.共用廊下_幅員等, 0, pageNo2, If(IsChecked, "■", ""))
                            IsChecked = dopoc.GetBoolValue(DocumentUnitOldPersonCommonKeys.共用廊下_幅員等_基準法)
                            exSheet.SetValue(CellKeys.共用廊下_幅員等_基準法, 0, pageNo2, If(IsChecked, "■", ""))
                            IsChecked = dopoc.GetBoolValue(DocumentUnitOldPersonCommonKeys.共用階段_該当なし)
                            exSheet.SetValue(CellKeys.共用階段_該当なし, 0, pageNo2, If(IsChecked, "■", ""))
                            sect = dopoc.GetIntValue(DocumentUnitOldPersonCommonKeys.共用階段_勾配等)
                            exSheet.SetValue(CellKeys.共用階段_勾配等, 0, pageNo2, If(sect = 1, "■", ""))
                            sect = dopoc.GetIntValue(DocumentUnitOldPersonCommonKeys.共用階段_蹴込み)
                            exSheet.SetValue(CellKeys.共用階段_蹴込み, 0, pageNo2, If(sect = 1, "■", ""))
                            ' The three 形式等 cells each read their own key and are marked for the
                            ' values 1, 2 and 3 respectively, so 形式等3 is checked only when its
                            ' stored value is 3.
                            sect = dopoc.GetIntValue(DocumentUnitOldPersonCommonKeys.共用階段_形式等1)
                            exSheet.SetValue(CellKeys.共用階段_形式等1, 0, pageNo2, If(sect = 1, "■", ""))
                            sect = dopoc.GetIntValue(DocumentUnitOldPersonCommonKeys.共用階段_形式等2)
                            exSheet.SetValue(CellKeys.共用階段_形式等2, 0, pageNo2, If(sect = 2, "■", ""))
                            sect = dopoc.GetIntValue(DocumentUnitOldPersonCommonKeys.共用階段_形式等3)
                            exSheet.SetValue(CellKeys.共用階段_形式等3, 0, pageNo2, If(sect = 3, "■", ""))
                            sect = dopoc.GetIntValue(DocumentUnitOldPersonCommonKeys.共用階段_昇降補助手摺)
                            exSheet.SetValue(CellKeys.共用階段_昇降補助手摺, 0, pageNo2, If(sect = 1, "■", ""))
                            sect = dopoc.GetIntValue(DocumentUnitOldPersonCommonKeys.共用階段_外部開放廊下転落防止手摺)
                            exSheet.SetValue(CellKeys.共用階段_外部開放廊下転落防止手摺_開放なし, 0, pageNo2, If(sect = 1, "■", ""))
                            exSheet.SetValue(CellKeys.共用階段_外部開放廊下転落防止手摺_設置, 0, pageNo2, If(sect = 2, "■", ""))
                            IsChecked = dopoc.GetBoolValue(DocumentUnitOldPersonCommonKeys.共用階段_基準法)
                            exSheet.SetValue(CellKeys.共用階段_基準法, 0, pageNo2, If(IsChecked, "■", ""))
                            IsChecked = dopoc.GetBoolValue(DocumentUnitOldPersonCommonKeys.エレベーター_該当なし)
                            exSheet.SetValue(CellKeys.エレベーター_該当なし, 0, pageNo2, If(IsChecked, "■", ""))
                            sect = dopoc.GetIntValue(DocumentUnitOldPersonCommonKeys.エレベーター_利用)
                            exSheet.SetValue(CellKeys.エレベーター_利用, 0, pageNo2, If(sect = 1, "■", ""))
                            sect = dopoc.GetIntValue(DocumentUnitOldPersonCommonKeys.エレベーター_仕様1)
                            exSheet.SetValue(CellKeys.エレベーター_仕様1, 0, pageNo2, If(sect = 1, "■", ""))
                            sect = dopoc.GetIntValue(DocumentUnitOldPersonCommonKeys.エレベーター_仕様2)
                            exSheet.SetValue(CellKeys.エレベーター_仕様2, 0, pageNo2, If(sect = 2, "■", ""))
                            IsChecked = dopoc.GetBoolValue(DocumentUnitOldPersonCommonKeys.エレベーター_ホールの広さ)
                            exSheet.SetValue(CellKeys.エレベーター_ホールの広さ, 0, pageNo2, If(IsChecked, "■", ""))
                            ' The three elevator step cells are worked out as flags first. At most
                            ' one of kudan_B and kudan_C can be set, while kudan_A is decided from
                            ' a different key and can be set alongside either of them.
                            Dim kudan_A As Boolean = False
                            Dim kudan_B As Boolean = False
                            Dim kudan_C As Boolean = False
                            ' Compared against the Key of the 経路上の段差なし entry in FixedDatas rather
                            ' than against a literal value.
                            Dim nKado As Integer = dopoc.GetIntValue(DocumentUnitOldPersonCommonKeys.エレベーター_経路上の床段差等)
                            If nKado = FixedDatas.UnitOPCElevatorDifferenceLevelTypes(FixedDataObjects.UnitOPCElevatorDifferenceLevelTypeKeys.経路上の段差なし).Key Then
                                kudan_A = True
                            End If
                            nKado = dopoc.GetIntValue(DocumentUnitOldPersonCommonKeys.エレベーター_経路上の高低差)
                            ' A stored 0 skips both comparisons and leaves kudan_B and kudan_C
                            ' False; any value that matches neither fixed key has the same result.
                            If nKado <> 0 Then
                                If nKado = FixedDatas.UnitOPCElevatorDifferenceLevelTypes(FixedDataObjects.UnitOPCElevatorDifferenceLevelTypeKeys.経路上の高低差なし).Key Then
                                    kudan_B = True
                                ElseIf nKado = FixedDatas.UnitOPCElevatorDifferenceLevelTypes(FixedDataObjects.UnitOPCElevatorDifferenceLevelTypeKeys.経路上の高低差あり_勾配段手すりの基準に適合).Key Then
                                    kudan_C = True
                                End If
                            End If
                            exSheet.SetValue(CellKeys.エレベーター_経路上の床段差等_段差なし, 0, pageNo2, If(kudan_A, "■", ""))
                            exSheet.SetValue(CellKeys.エレベーター_経路上の床段差等_高低差なし, 0, pageNo2, If(kudan_B, "■", ""))
                            exSheet.SetValue(CellKeys.エレベーター_経路上の床段差等_高低差あり, 0, pageNo2, If(kudan_C, "■", ""))
                            ' pageNo advances by one record and pageNo2 by four, giving offsets 0,
                            ' 4, 8, 12 and 16 for the five groups on a page.
                            pageNo += 1
                            pageNo2 += 4
                        End If
                    End If
                Next

            Finally
                ' Runs even if a document call throws, so PrintingFlg is never left True after
                ' this method.
                _document.UnitOldPersonCommon.PrintingFlg = False
            End Try

            Return True
        End Function

        ''' <summary>
        ''' Only the paper size is applied to the real worksheet, taken from the owning book's
        ''' PaperSizeName.
        ''' </summary>
        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)
            SetPaperSize(workSheet, BookBase.PaperSizeName)
        End Sub

    End Class
End Namespace
