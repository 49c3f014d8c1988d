' Fills a paged virtual Excel sheet from the document's UnitOldPersonCommon groups, marking each
' checked item with "■" and writing an empty string for the rest, then sets the paper size on the
' live worksheet from the parent book. UpdateVirtualExcelSheet visits every group and activates
' it. In 変更 mode it skips a group unless one of the group's rooms matches a modified room. It
' writes only groups whose 等級 value is 3, with five groups to a page, and the first group on each
' page also supplies that page's 記載図書 entries. The PrintingFlg on the shared UnitOldPersonCommon
' object stays True for the whole walk and is cleared in a Finally block.
Option Strict On
Option Explicit On
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects
Imports Belsara.VirtualExcel
Imports Belsara.ExcelLateBinding
Imports Belsara.Utilitys
Imports FENLANIX.UA

Namespace Belsara.PrintDocumentObjects

    ''' <summary>
    ''' Serializable, so for an instance to be serialized, every field must also be serializable,
    ''' including the parent book reference.
    ''' </summary>
    <Serializable()> _
    Public Class PrintSheetOfUnitOldPersonCommon3
        Inherits PrintSheetBase

        ''' <summary>
        ''' Set in the constructor, so BookBase returns the same document the base class was built
        ''' with.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>
        ''' Number of groups on one page; rowCount Mod this value decides when a new page starts and
        ''' when the 記載図書 block is written.
        ''' </summary>
        Private Const recordsOfPage As Integer = 5

        ''' <summary>
        ''' Integer keys that pass through CInt as the first argument of ExcelSheet.SetValue to pick
        ''' the target cell item; 記載図書1 is the only 100-range key that the 記載図書 block writes.
        ''' </summary>
        Private Enum CellKeys
            グループ番号 = 1000
            該当なし = 1010
            共用廊下_経路上の段差なし = 1020
            共用廊下_経路上の高低差なし = 1021
            共用廊下_経路上の高低差あり = 1022
            共用廊下_歩行補助手摺設置 = 1030
            共用廊下_開放廊下転落防止手摺_開放なし = 1040
            共用廊下_開放廊下転落防止手摺_設置 = 1041
            共用廊下_幅員等_基準法 = 1050
            共用階段_該当なし = 1180
            共用階段_勾配等 = 1060
            共用階段_勾配等_エレベーター = 1061
            共用階段_蹴込み = 1070
            共用階段_蹴込み_エレベーター = 1071
            共用階段_形式等 = 1080
            共用階段_昇降補助手摺 = 1090
            共用階段_外部開放廊下転落防止手摺_開放なし = 1100
            共用階段_外部開放廊下転落防止手摺_設置 = 1101
            共用階段_基準法 = 1110
            共用階段_幅員 = 1120
            エレベーター_該当なし = 1130
            エレベーター_利用1 = 1140
            エレベーター_利用2 = 1141
            エレベーター_仕様 = 1150
            エレベーター_ホールの広さ = 1160
            エレベーター_経路上の床段差等_段差なし = 1170
            エレベーター_経路上の床段差等_高低差なし = 1171
            エレベーター_経路上の床段差等_高低差あり = 1172
            記載図書1 = 100
            記載図書2 = 101
            記載図書他1 = 190
            記載図書他2 = 191
            記載図書他3 = 192
        End Enum

        ''' <summary>
        ''' Passes the unit document and page number to the base and keeps the document as the
        ''' parent book.
        ''' </summary>
        Sub New(ByVal printDocumentOfUnit As PrintDocumentBase, ByVal pageNumber As PageNumber)
            MyBase.New(printDocumentOfUnit, pageNumber)
            _parentBookObject = printDocumentOfUnit
        End Sub

        ''' <summary>
        ''' Returns the document given to the constructor.
        ''' </summary>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return Me._parentBookObject
            End Get
        End Property

        ''' <summary>
        ''' Fixed display name; its 等級3 matches the filter in UpdateVirtualExcelSheet, which writes
        ''' only groups whose 等級 value is 3.
        ''' </summary>
        Public Overrides ReadOnly Property SheetName As String
            Get
                Return "9-2（等級3）"
            End Get
        End Property

        ''' <summary>
        ''' Returns True whenever it completes; if a data or sheet call throws, the exception
        ''' propagates after PrintingFlg has been reset.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            'とりあえずヘッダーを書いておくよ
            HeaderFooterWrite(exSheet)

            '検査者は書き込まないフラグを

            SetAssessorsInputCheck(exSheet, False)

            ' colStart is the offset of the current group within its page (0, 4, 8, 12, 16);
            ' rowCount counts the groups actually written across all pages.
            Dim colStart As Integer = 0
            Dim rowStart As Integer = 0
            Dim rowCount As Integer = 0

            Dim IntValue As Integer
            Dim strValue As String

            Dim boolValue As Boolean = False
            ' Raised before the loop and lowered in Finally, so the flag is cleared even when a
            ' write throws.
            _document.UnitOldPersonCommon.PrintingFlg = True
            Try
                For Each groupItem As Group In _document.UnitOldPersonCommon.Groups

                    ' Called before any of this group's values are read through
                    ' groupItem.Document.
                    groupItem.Activate()
                    Dim enableFlg As Boolean = True

                    ' In 変更 mode a group prints only if one of its rooms has the same Text as the
                    ' CurrentRoom of some ModifyRoom, and ModifyRooms with no CurrentRoom are
                    ' ignored. Exit For leaves only the inner loop, but nothing resets enableFlg
                    ' once it is True.
                    If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                        enableFlg = False
                        For Each room As ZALLALOR.DiagramRoom In groupItem.UnitList
                            For Each MR As Belsara.DocumentObjects.ModifyRoom In _document.ModifyRooms
                                If Not MR.CurrentRoom Is Nothing Then
                                    If room.Text = MR.CurrentRoom.Text Then
                                        enableFlg = True
                                        Exit For
                                    End If
                                End If
                            Next
                        Next
                    End If

                    If enableFlg = True Then

                        Dim UOPC As DocumentUnitOldPersonCommon = groupItem.Document.UnitOldPersonCommon

                        ' A group with any other 等級 value is skipped entirely, so it takes no slot
                        ' and causes no page break.
                        IntValue = UOPC.GetIntValue(DocumentUnitOldPersonCommonKeys.等級)
                        '等級
                        If IntValue = 3 Then
                            ' A page starts at rowCount 0, 5, 10 and so on. For example, the sixth
                            ' qualifying group arrives with rowCount 5. Since 5 Mod 5 = 0, a page
                            ' is added, the assessor flag is set again for it, and colStart
                            ' returns to 0. The seventh group then lands at colStart 4.
                            If rowCount Mod recordsOfPage = 0 Then
                                ' AddPage is not called for the first group; only later page
                                ' breaks add a page.
                                If rowCount > 0 Then
                                    exSheet.AddPage()
                                    Me.SetAssessorsInputCheck(exSheet, False)
                                End If
                                colStart = 0
                                Dim colCount As Integer

                                ' The 記載図書 entries come from the グループ1 description set of the
                                ' group that opens the page, so they are written once per page,
                                ' not once per group.
                                Dim className As DescriptionGroupKeys = DescriptionGroupKeys.グループ1
                                colCount = 0

                                With UOPC(className)

                                    '記載図書
                                    If .ContainsKey(DescriptionItemKeys.平面図) Then
                                        ' Checkbox items are stored as values whose string form is
                                        ' compared with "True"; any other text, "False" included,
                                        ' leaves the entry out.
                                        boolValue = (.Item(DescriptionItemKeys.平面図).ToString = "True")
                                        If boolValue Then
                                            exSheet.SetValue(CInt(CellKeys.記載図書1), colCount, 0, DescriptionItemKeys.平面図.ToString)
                                            ' colCount advances only when something is written, so
                                            ' entries pack without gaps. With 平面図 off, 矩計図 on and
                                            ' only その他2 filled, 矩計図 goes to index 0 and the その他2
                                            ' text goes to index 1.
                                            colCount = colCount + 1
                                        End If

                                    End If
                                    If .ContainsKey(DescriptionItemKeys.矩計図) Then
                                        boolValue = (.Item(DescriptionItemKeys.矩計図).ToString = "True")
                                        If boolValue Then
                                            exSheet.SetValue(CInt(CellKeys.記載図書1), colCount, 0, DescriptionItemKeys.矩計図.ToString)
                                            colCount = colCount + 1
                                        End If
                                    End If
                                    If .ContainsKey(DescriptionItemKeys.その他) Then
                                        ' Free-text entries are trimmed, and empty or
                                        ' whitespace-only text is skipped without using up an
                                        ' index.
                                        strValue = .Item(DescriptionItemKeys.その他).ToString.Trim
                                        If strValue.Length > 0 Then
                                            exSheet.SetValue(CInt(CellKeys.記載図書1), colCount, 0, strValue)
                                            colCount = colCount + 1
                                        End If
                                    End If

                                    '20110704 その他の追加
                                    If .ContainsKey(DescriptionItemKeys.その他2) Then
                                        strValue = .Item(DescriptionItemKeys.その他2).ToString.Trim
                                        If strValue.Length > 0 Then
                                            exSheet.SetValue(CInt(CellKeys.記載図書1), colCount, 0, strValue)
                                            colCount = colCount + 1
                                        End If
                                    End If

                                    '20110704 その他の追加
                                    If .ContainsKey(DescriptionItemKeys.その他3) Then
                                        strValue = .Item(DescriptionItemKeys.その他3).ToString.Trim
                                        If strValue.Length > 0 Then
                                            exSheet.SetValue(CInt(CellKeys.記載図書1), colCount, 0, strValue)
                                            colCount = colCount + 1
                                        End If
                                    End If
                                End With

                            End If
                            ' From here on, each group writes its own values with colStart as the
                            ' third SetValue argument, whereas the 記載図書 block above put colCount
                            ' in the second argument.
                            exSheet.SetValue(CInt(CellKeys.グループ番号), 0, colStart, groupItem.Number.ToString)

                            '共用廊下
                            boolValue = UOPC.GetBoolValue(DocumentUnitOldPersonCommonKeys.共用廊下_該当なし)
                            ' A Boolean item is written as "■" when True and as an empty string
                            ' otherwise, so every item gets a value for every group.
                            exSheet.SetValue(CInt(CellKeys.該当なし), 0, colStart, If(boolValue, "■", ""))

                            boolValue = UOPC.GetBoolValue(DocumentUnitOldPersonCommonKeys.共用廊下_経路上の段差なし)
                            exSheet.SetValue(CInt(CellKeys.共用廊下_経路上の段差なし), 0, colStart, If(boolValue, "■", ""))

                            ' A choice item maps one stored integer onto several cells. Here 1
                            ' marks the first cell and 3 marks the second, and any other value
                            ' leaves both blank.
                            IntValue = UOPC.GetIntValue(DocumentUnitOldPersonCommonKeys.共用廊下_床の段差)
                            exSheet.SetValue(CInt(CellKeys.共用廊下_経路上の高低差なし), 0, colStart, If(IntValue = 1, "■", ""))
                            exSheet.SetValue(CInt(CellKeys.共用廊下_経路上の高低差あり), 0, colStart, If(IntValue = 3, "■", ""))

                            boolValue = UOPC.GetBoolValue(DocumentUnitOldPersonCommonKeys.共用廊下_歩行補助手摺設置)
                            exSheet.SetValue(CInt(CellKeys.共用廊下_歩行補助手摺設置), 0, colStart, If(boolValue, "■", ""))

                            IntValue = UOPC.GetIntValue(DocumentUnitOldPersonCommonKeys.共用廊下_開放廊下転落防止手摺)
                            exSheet.SetValue(CInt(CellKeys.共用廊下_開放廊下転落防止手摺_開放なし), 0, colStart, If(IntValue = 1, "■", ""))
                            exSheet.SetValue(CInt(CellKeys.共用廊下_開放廊下転落防止手摺_設置), 0, colStart, If(IntValue = 2, "■", ""))

                            boolValue = UOPC.GetBoolValue(DocumentUnitOldPersonCommonKeys.共用廊下_幅員等_基準法)
                            exSheet.SetValue(CInt(CellKeys.共用廊下_幅員等_基準法), 0, colStart, If(boolValue, "■", ""))

                            '共用階段

                            boolValue = UOPC.GetBoolValue(DocumentUnitOldPersonCommonKeys.共用階段_該当なし)
                            exSheet.SetValue(CInt(CellKeys.共用階段_該当なし), 0, colStart, If(boolValue, "■", ""))

                            ' Each choice below marks at most one of its cells, because the stored
                            ' integer is compared with a different value for each cell.
                            IntValue = UOPC.GetIntValue(DocumentUnitOldPersonCommonKeys.共用階段_勾配等)
                            exSheet.SetValue(CInt(CellKeys.共用階段_勾配等), 0, colStart, If(IntValue = 2, "■", ""))
                            exSheet.SetValue(CInt(CellKeys.共用階段_勾配等_エレベーター), 0, colStart, If(IntValue = 3, "■", ""))
                            IntValue = UOPC.GetIntValue(DocumentUnitOldPersonCommonKeys.共用階段_蹴込み)
                            exSheet.SetValue(CInt(CellKeys.共用階段_蹴込み), 0, colStart, If(IntValue = 3, "■", ""))
                            exSheet.SetValue(CInt(CellKeys.共用階段_蹴込み_エレベーター), 0, colStart, If(IntValue = 4, "■", ""))

                            IntValue = UOPC.GetIntValue(DocumentUnitOldPersonCommonKeys.共用階段_形式等1)
                            exSheet.SetValue(CInt(CellKeys.共用階段_形式等), 0, colStart, If(IntValue = 4, "■", ""))

                            IntValue = UOPC.GetIntValue(DocumentUnitOldPersonCommonKeys.共用階段_昇降補助手摺)
                            exSheet.SetValue(CInt(CellKeys.共用階段_昇降補助手摺), 0, colStart, If(IntValue = 2, "■", ""))

                            IntValue = UOPC.GetIntValue(DocumentUnitOldPersonCommonKeys.共用階段_外部開放廊下転落防止手摺)
                            exSheet.SetValue(CInt(CellKeys.共用階段_外部開放廊下転落防止手摺_開放なし), 0, colStart, If(IntValue = 1, "■", ""))
                            exSheet.SetValue(CInt(CellKeys.共用階段_外部開放廊下転落防止手摺_設置), 0, colStart, If(IntValue = 2, "■", ""))
                            boolValue = UOPC.GetBoolValue(DocumentUnitOldPersonCommonKeys.共用階段_基準法)
                            exSheet.SetValue(CInt(CellKeys.共用階段_基準法), 0, colStart, If(boolValue, "■", ""))
                            boolValue = UOPC.GetBoolValue(DocumentUnitOldPersonCommonKeys.共用階段_有効幅員900mm以上)
                            exSheet.SetValue(CInt(CellKeys.共用階段_幅員), 0, colStart, If(boolValue, "■", ""))

                            'エレベーター

                            boolValue = UOPC.GetBoolValue(DocumentUnitOldPersonCommonKeys.エレベーター_該当なし)
                            exSheet.SetValue(CInt(CellKeys.エレベーター_該当なし), 0, colStart, If(boolValue, "■", ""))
                            IntValue = UOPC.GetIntValue(DocumentUnitOldPersonCommonKeys.エレベーター_利用)
                            exSheet.SetValue(CInt(CellKeys.エレベーター_利用1), 0, colStart, If(IntValue = 1, "■", ""))
                            exSheet.SetValue(CInt(CellKeys.エレベーター_利用2), 0, colStart, If(IntValue = 2, "■", ""))
                            IntValue = UOPC.GetIntValue(DocumentUnitOldPersonCommonKeys.エレベーター_仕様1)
                            exSheet.SetValue(CInt(CellKeys.エレベーター_仕様), 0, colStart, If(IntValue = 1, "■", ""))

                            '20110517 エレベーターチェック項目追加 記載内容3の2
                            boolValue = UOPC.GetBoolValue(DocumentUnitOldPersonCommonKeys.エレベーター_ホールの広さ)
                            exSheet.SetValue(CInt(CellKeys.エレベーター_ホールの広さ), 0, colStart, If(boolValue, "■", ""))

                            '20110527 以下のように変更しチェック時に転記　
                            'エレベーター
                            'チェック項目
                            ' ①　エレベーターの床の段差がない→３セル目（現行Ｅ列）
                            '②’　エレベーターの戸開走行保護装置を設置し段差が解消している→１セル目（現行Ｃ列）　※修正は７００㎜を超えないこと
                            ' ③　エレベーターの床の段差がある（段差は７００㎜をこえない）→2セル目（現行Ｄ列）

                            '②　斬り降しが約７００ｍｍで高低差はあるが、舌板で対応しており２cmのモロなし防止改善がされている　　　→２セル目（現行Ｄ列）
                            '③　斬り降しが約７００ｍｍで高低差および１cm以上の段差がある場合　　　　　　　　　　　　　　　　　　　　　→３セル目（現行Ｅ列）


                            Dim Plane As Boolean = False
                            Dim Section As Boolean = False
                            Dim Other As Boolean = False
                            ' Plane depends only on エレベーター_経路上の床段差等, while Section and Other both
                            ' come from the separate エレベーター_経路上の高低差 value, so Plane can be set
                            ' together with either of them.
                            Dim EleveterJyoho As Integer = UOPC.GetIntValue(DocumentUnitOldPersonCommonKeys.エレベーター_経路上の床段差等)
                            '①
                            If FixedDatas.UnitOPCElevatorDifferenceLevelTypes(FixedDataObjects.UnitOPCElevatorDifferenceLevelTypeKeys.経路上の段差なし).Key = EleveterJyoho Then
                                Plane = True
                            End If

                            ' A value of 0 sets neither Section nor Other. Any other value is
                            ' compared with the Key of the two FixedDatas entries, and a value
                            ' matching neither leaves both False.
                            EleveterJyoho = UOPC.GetIntValue(DocumentUnitOldPersonCommonKeys.エレベーター_経路上の高低差)
                            '②','③
                            If EleveterJyoho <> 0 Then
                                If FixedDatas.UnitOPCElevatorDifferenceLevelTypes(FixedDataObjects.UnitOPCElevatorDifferenceLevelTypeKeys.経路上の高低差なし).Key = EleveterJyoho Then
                                    Section = True
                                ElseIf FixedDatas.UnitOPCElevatorDifferenceLevelTypes(FixedDataObjects.UnitOPCElevatorDifferenceLevelTypeKeys.経路上の高低差あり_勾配段の基準に適合).Key = EleveterJyoho Then
                                    Other = True
                                End If
                            End If

                            ' All three cells are written for every group, and each is blank when
                            ' its flag is False.
                            exSheet.SetValue(CInt(CellKeys.エレベーター_経路上の床段差等_段差なし), 0, colStart, If(Plane = True, "■", ""))
                            exSheet.SetValue(CInt(CellKeys.エレベーター_経路上の床段差等_高低差なし), 0, colStart, If(Section = True, "■", ""))
                            exSheet.SetValue(CInt(CellKeys.エレベーター_経路上の床段差等_高低差あり), 0, colStart, If(Other = True, "■", ""))

                            ' Advanced only after a group is written, so skipped groups take no
                            ' slot; the next group on the page starts 4 further along.
                            rowCount = rowCount + 1
                            colStart = colStart + 4
                        End If
                    End If
                Next
            Finally
                _document.UnitOldPersonCommon.PrintingFlg = False
            End Try

            Return True
        End Function

        ''' <summary>
        ''' Only sets the paper size, using the parent book's PaperSizeName.
        ''' </summary>
        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)
            'ＷｏｒｋShee Obj
            Me.SetPaperSize(workSheet, Me.BookBase.PaperSizeName)
        End Sub
    End Class
End Namespace
