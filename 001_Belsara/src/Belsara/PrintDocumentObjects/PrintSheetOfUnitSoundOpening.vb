' Fills two per-unit print sheets from a document's sound data onto a VirtualExcel sheet:
' "8-4外壁開口部" for exterior-wall openings and "8-3界壁" for party walls. In both classes,
' UpdateVirtualExcelSheet first writes the header, footer and assessors' input check. It then
' walks the groups of its own document section and, in change mode, skips groups not tied to a
' modified room. Each printed group becomes one record, six to a page, with a page added before
' the seventh, thirteenth and later records, and each page's drawing list comes only from the
' group that opens that page. The section's PrintingFlg stays raised for the whole walk and is
' lowered in a Finally block, while UpdateWorkSheet only sets the paper size from the print
' document given to the constructor.
Namespace Belsara.PrintDocumentObjects

    ''' <summary>
    ''' 住戸印刷シート「8-4外壁開口部」クラス
    ''' </summary>
    Public Class PrintSheetOfUnitSoundOpening
        Inherits PrintSheetBase

#Region "注意！検証、評価関数からコールされるため、Documentの値は変更しないこと"

        ''' <summary>
        ''' 印刷シートに書き込むことが可能な制限付きセル列
        ''' </summary>
        ''' <remarks>
        ''' 値は目標とするExcel印刷シートに実際に記載されている行番号と等しくする。
        ''' 検証帳票リストシートのCellConstantsYの各YYYY定数も含まれる。
        ''' </remarks>
        Private Enum CellKeys
            グループ番号 = 1000
            開口部_北_該当なし = 1010
            開口部_北_JISA4706_25dB以上 = 1020
            開口部_北_JISA4706_20dB以上 = 1021
            開口部_北_JIS_T2以上 = 1030
            開口部_北_JIS_T1以上 = 1031
            開口部_北_認定書等の活用 = 1040
            開口部_北_等級 = 1100 - 1
            開口部_東_該当なし = 1110
            開口部_東_JISA4706_25dB以上 = 1120
            開口部_東_JISA4706_20dB以上 = 1121
            開口部_東_JIS_T2以上 = 1130
            開口部_東_JIS_T1以上 = 1131
            開口部_東_認定書等の活用 = 1140
            開口部_東_等級 = 1200 - 1
            開口部_南_該当なし = 1210
            開口部_南_JISA4706_25dB以上 = 1220
            開口部_南_JISA4706_20dB以上 = 1221
            開口部_南_JIS_T2以上 = 1230
            開口部_南_JIS_T1以上 = 1231
            開口部_南_認定書等の活用 = 1240
            開口部_南_等級 = 1300 - 1
            開口部_西_該当なし = 1310
            開口部_西_JISA4706_25dB以上 = 1320
            開口部_西_JISA4706_20dB以上 = 1321
            開口部_西_JIS_T2以上 = 1330
            開口部_西_JIS_T1以上 = 1331
            開口部_西_認定書等の活用 = 1340
            開口部_西_等級 = 1400 - 1

            '記載図書等
            記載図書 = 100

        End Enum

#End Region

        ''' <summary>V2.0.1.2 住戸の使用を変更。戸建の使用を考慮.</summary>
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>
        ''' The print document goes both to the base constructor and to _parentBookObject. BookBase
        ''' returns it, and UpdateWorkSheet reads the paper size through BookBase, so the object
        ''' passed here decides the paper size.
        ''' </summary>
        Public Sub New(ByVal printDocumentOfUnit As PrintDocumentBase, ByVal pageNumber As PageNumber)
            MyBase.New(printDocumentOfUnit, pageNumber)

            Me._parentBookObject = printDocumentOfUnit

        End Sub

        ''' <summary>シートの所有者であるブック オブジェクトを表すBookObjectBaseオブジェクトを返します。</summary>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                ' Returns the object stored by the constructor, not a value computed by the base
                ' class.
                Return Me._parentBookObject 'Me.BookObjectOfPrintUnit として形を残すこと
            End Get
        End Property

        ''' <summary>シート名を返します。</summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "8-4外壁開口部"
            End Get
        End Property

        ''' <summary>
        ''' Six records per page with a row step of 4 put the records at rows 0, 4, 8, 12, 16 and 20
        ''' of each page before the next page is added.
        ''' </summary>
        Private Const recordsOfPage As Integer = 6  '１シートあたりの記録可能件数

        ''' <summary>
        ''' 印刷シートに指定された文字列やフラグ値を設定します。
        ''' </summary>
        ''' <param name="exSheet">印刷シートを表す VirtualExcel.ExcelSheetクラス オブジェクト</param>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            ' Header, footer and input check are written before any group data, and the input
            ' check is written again after each AddPage below, so added pages get the same setting
            ' as the first.
            Me.HeaderFooterWrite(exSheet)
            Me.SetAssessorsInputCheck(exSheet, False)

            Dim ckFlag As Boolean
            Dim row As Integer      '各図書行 
            ' Counts only groups that pass the change-mode filter, so paging follows the number of
            ' printed groups, not the size of the Groups collection.
            Dim recordCount As Integer = 0
            row = 0

            ' Reused for every checkbox and read fresh before each write, so no value carries over
            ' from one key to the next.
            Dim FlagValue As Boolean = False

            ' The flag stays raised while groups are activated and read. Because the Finally block
            ' lowers it even when a read or a write throws, an exception does not leave it set.
            Me._document.UnitSoundOpening.PrintingFlg = True
            Try
                ' Groups are visited in the order of the Groups collection, which is also the
                ' order of the printed records.
                For Each grp As Belsara.DocumentObjects.Group In Me._document.UnitSoundOpening.Groups

                    ' Each group is activated before any of its values are read through
                    ' grp.Document below.
                    grp.Activate()

                    Dim printFlg As Boolean = True
                    ' In change mode a group prints only when one of its units has the same Text
                    ' as the CurrentRoom of some ModifyRoom; in any other mode every group prints.
                    ' Example: a UnitList of "101" and "102" with one CurrentRoom "102" prints,
                    ' while an empty UnitList or no ModifyRooms skips the group.
                    If Me._document.Properties.ProjectFileMode = DocumentObjects.ProjectFileModeKeys.変更 Then
                        printFlg = False
                        For Each uitm As ZALLALOR.DiagramRoom In grp.UnitList
                            For Each modR As Belsara.DocumentObjects.ModifyRoom In Me._document.ModifyRooms
                                ' ModifyRoom entries whose CurrentRoom is Nothing cannot match and
                                ' are passed over.
                                If Not modR.CurrentRoom Is Nothing Then
                                    If uitm.Text = modR.CurrentRoom.Text Then
                                        printFlg = True
                                        ' Leaves only the inner loop; the check just below then
                                        ' leaves the outer loop, so the scan stops at the first
                                        ' match.
                                        Exit For
                                    End If
                                End If
                            Next
                            If printFlg = True Then
                                Exit For
                            End If

                        Next

                    End If

                    ' A skipped group uses neither a record slot nor a row, so printed group
                    ' numbers can jump. Example: groups 1, 2 and 3 with only 1 and 3 printed put
                    ' "1" at row 0 and "3" at row 4.
                    If printFlg Then
                        ' Despite its name, this holds the opening section of this group's
                        ' document, and every read for this record goes through it.
                        Dim unitSndWall As DocumentObjects.DocumentUnitSoundOpening = grp.Document.UnitSoundOpening

                        ' A page starts at record counts 0, 6, 12 and so on. The drawing list is
                        ' written only here, from the group that opens the page, so later groups
                        ' on the same page add nothing to it.
                        If recordCount Mod recordsOfPage = 0 Then
                            ' The first page already exists, so a page is added only from the
                            ' seventh printed group onwards.
                            If recordCount > 0 Then
                                exSheet.AddPage()
                                Me.SetAssessorsInputCheck(exSheet, False)
                            End If
                            ' Rows are relative to the current page, so row 0 is the first record
                            ' slot on every page.
                            row = 0  'recordCountの値によらず、常に0行目から書き込み開始
                            Dim strProbDes As String

                            Dim myGrp As DocumentObjects.DescriptionGroupKeys
                            Dim cellRowTitle As Integer


                            '記載図書
                            'グループ単位の記載はここだけでOK

                            myGrp = Belsara.DocumentObjects.DescriptionGroupKeys.グループ1
                            ' Drawing entries vary the second SetValue argument and fix the third
                            ' at 0. The per-group fields below do the opposite and put row in the
                            ' third argument.
                            cellRowTitle = 0
                            ' Only description group グループ1 is read. With all four checkboxes set
                            ' and all three free texts filled, seven entries go to offsets 0
                            ' through 6; a missing key writes nothing and takes no offset.
                            Dim dic As Dictionary(Of DocumentObjects.DescriptionItemKeys, String) = unitSndWall(myGrp)
                            If dic.ContainsKey(DocumentObjects.DescriptionItemKeys.仕上表) Then
                                ' A checkbox item counts as checked only when its stored string
                                ' equals Boolean.TrueString. Checked items fill consecutive slots
                                ' under CellKeys.記載図書, so an unchecked item leaves no gap. The
                                ' order of these checks is the order printed.
                                ckFlag = (dic(DocumentObjects.DescriptionItemKeys.仕上表).ToString = Boolean.TrueString)
                                If ckFlag Then
                                    exSheet.SetValue(CellKeys.記載図書, cellRowTitle, 0, Belsara.DocumentObjects.DescriptionItemKeys.仕上表.ToString)
                                    cellRowTitle += 1
                                End If
                            End If
                            If dic.ContainsKey(DocumentObjects.DescriptionItemKeys.平面図) Then
                                ckFlag = (dic(DocumentObjects.DescriptionItemKeys.平面図).ToString = Boolean.TrueString)
                                If ckFlag Then
                                    exSheet.SetValue(CellKeys.記載図書, cellRowTitle, 0, DocumentObjects.DescriptionItemKeys.平面図.ToString)
                                    cellRowTitle += 1
                                End If
                            End If
                            If dic.ContainsKey(DocumentObjects.DescriptionItemKeys.建具表) Then
                                ckFlag = (dic(DocumentObjects.DescriptionItemKeys.建具表).ToString = Boolean.TrueString)
                                If ckFlag Then
                                    exSheet.SetValue(CellKeys.記載図書, cellRowTitle, 0, Belsara.DocumentObjects.DescriptionItemKeys.建具表.ToString)
                                    cellRowTitle += 1
                                End If
                            End If
                            If dic.ContainsKey(DocumentObjects.DescriptionItemKeys.試験成績書) Then
                                ckFlag = (dic(DocumentObjects.DescriptionItemKeys.試験成績書).ToString() = Boolean.TrueString)
                                If ckFlag Then
                                    exSheet.SetValue(CellKeys.記載図書, cellRowTitle, 0, Belsara.DocumentObjects.DescriptionItemKeys.試験成績書.ToString)
                                    cellRowTitle += 1
                                End If
                            End If

                            ' The three free-text entries print their trimmed text rather than a
                            ' key name, and text that is empty or only whitespace after Trim is
                            ' skipped.
                            If dic.ContainsKey(DocumentObjects.DescriptionItemKeys.その他) Then
                                strProbDes = dic(DocumentObjects.DescriptionItemKeys.その他).ToString().Trim()
                                If strProbDes.Length > 0 Then
                                    exSheet.SetValue(CellKeys.記載図書, cellRowTitle, 0, strProbDes)
                                    cellRowTitle += 1
                                End If
                            End If

                            If dic.ContainsKey(DocumentObjects.DescriptionItemKeys.その他2) Then
                                strProbDes = dic(DocumentObjects.DescriptionItemKeys.その他2).ToString().Trim()
                                If strProbDes.Length > 0 Then
                                    exSheet.SetValue(CellKeys.記載図書, cellRowTitle, 0, strProbDes)
                                    cellRowTitle += 1
                                End If
                            End If

                            If dic.ContainsKey(DocumentObjects.DescriptionItemKeys.その他3) Then
                                strProbDes = dic(DocumentObjects.DescriptionItemKeys.その他3).ToString().Trim()
                                If strProbDes.Length > 0 Then
                                    exSheet.SetValue(CellKeys.記載図書, cellRowTitle, 0, strProbDes)
                                    cellRowTitle += 1
                                End If
                            End If
                            dic = Nothing

                        End If

                        ' The group number and every field below go to the same row, so one record
                        ' stays on one row band.
                        exSheet.SetValue(CellKeys.グループ番号, 0, row, (grp.Number).ToString)

                        ' Each checkbox cell gets "■" when its flag is set and an empty string
                        ' otherwise, so unchecked cells are also written explicitly.
                        FlagValue = unitSndWall.GetBoolValue(DocumentObjects.DocumentUnitSoundOpeningKeys.開口部_北_該当なし)
                        exSheet.SetValue(CellKeys.開口部_北_該当なし, 0, row, If(FlagValue, "■", ""))

                        FlagValue = unitSndWall.GetBoolValue(DocumentObjects.DocumentUnitSoundOpeningKeys.開口部_北_JISA4706_25dB以上)
                        exSheet.SetValue(CellKeys.開口部_北_JISA4706_25dB以上, 0, row, If(FlagValue, "■", ""))

                        FlagValue = unitSndWall.GetBoolValue(DocumentObjects.DocumentUnitSoundOpeningKeys.開口部_北_JISA4706_20dB以上)
                        exSheet.SetValue(CellKeys.開口部_北_JISA4706_20dB以上, 0, row, If(FlagValue, "■", ""))

                        FlagValue = unitSndWall.GetBoolValue(DocumentObjects.DocumentUnitSoundOpeningKeys.開口部_北_JIS_T2以上)
                        exSheet.SetValue(CellKeys.開口部_北_JIS_T2以上, 0, row, If(FlagValue, "■", ""))

                        FlagValue = unitSndWall.GetBoolValue(DocumentObjects.DocumentUnitSoundOpeningKeys.開口部_北_JIS_T1以上)
                        exSheet.SetValue(CellKeys.開口部_北_JIS_T1以上, 0, row, If(FlagValue, "■", ""))

                        FlagValue = unitSndWall.GetBoolValue(DocumentObjects.DocumentUnitSoundOpeningKeys.開口部_北_認定書等の活用)
                        exSheet.SetValue(CellKeys.開口部_北_認定書等の活用, 0, row, If(FlagValue, "■", ""))

                        ' A grade of 0 prints as a blank cell, and any other value prints as its
                        ' number, e.g. 2 gives "2".
                        Dim iVal As Integer = unitSndWall.GetIntValue(DocumentObjects.DocumentUnitSoundOpeningKeys.開口部_北_等級)
                        exSheet.SetValue(CellKeys.開口部_北_等級, 0, row, If(iVal = 0, "", iVal.ToString()))


                        ' The east, south and west blocks repeat the north pattern with their own
                        ' keys. A further direction would need a CellKeys entry, a matching
                        ' DocumentUnitSoundOpeningKeys key and a block like these.
                        FlagValue = unitSndWall.GetBoolValue(DocumentObjects.DocumentUnitSoundOpeningKeys.開口部_東_該当なし)
                        exSheet.SetValue(CellKeys.開口部_東_該当なし, 0, row, If(FlagValue, "■", ""))

                        FlagValue = unitSndWall.GetBoolValue(DocumentObjects.DocumentUnitSoundOpeningKeys.開口部_東_JISA4706_25dB以上)
                        exSheet.SetValue(CellKeys.開口部_東_JISA4706_25dB以上, 0, row, If(FlagValue, "■", ""))

                        FlagValue = unitSndWall.GetBoolValue(DocumentObjects.DocumentUnitSoundOpeningKeys.開口部_東_JISA4706_20dB以上)
                        exSheet.SetValue(CellKeys.開口部_東_JISA4706_20dB以上, 0, row, If(FlagValue, "■", ""))

                        FlagValue = unitSndWall.GetBoolValue(DocumentObjects.DocumentUnitSoundOpeningKeys.開口部_東_JIS_T2以上)
                        exSheet.SetValue(CellKeys.開口部_東_JIS_T2以上, 0, row, If(FlagValue, "■", ""))

                        FlagValue = unitSndWall.GetBoolValue(DocumentObjects.DocumentUnitSoundOpeningKeys.開口部_東_JIS_T1以上)
                        exSheet.SetValue(CellKeys.開口部_東_JIS_T1以上, 0, row, If(FlagValue, "■", ""))

                        FlagValue = unitSndWall.GetBoolValue(DocumentObjects.DocumentUnitSoundOpeningKeys.開口部_東_認定書等の活用)
                        exSheet.SetValue(CellKeys.開口部_東_認定書等の活用, 0, row, If(FlagValue, "■", ""))

                        iVal = unitSndWall.GetIntValue(DocumentObjects.DocumentUnitSoundOpeningKeys.開口部_東_等級)
                        exSheet.SetValue(CellKeys.開口部_東_等級, 0, row, If(iVal = 0, "", iVal.ToString()))

                        FlagValue = unitSndWall.GetBoolValue(DocumentObjects.DocumentUnitSoundOpeningKeys.開口部_南_該当なし)
                        exSheet.SetValue(CellKeys.開口部_南_該当なし, 0, row, If(FlagValue, "■", ""))

                        FlagValue = unitSndWall.GetBoolValue(DocumentObjects.DocumentUnitSoundOpeningKeys.開口部_南_JISA4706_25dB以上)
                        exSheet.SetValue(CellKeys.開口部_南_JISA4706_25dB以上, 0, row, If(FlagValue, "■", ""))

                        FlagValue = unitSndWall.GetBoolValue(DocumentObjects.DocumentUnitSoundOpeningKeys.開口部_南_JISA4706_20dB以上)
                        exSheet.SetValue(CellKeys.開口部_南_JISA4706_20dB以上, 0, row, If(FlagValue, "■", ""))

                        FlagValue = unitSndWall.GetBoolValue(DocumentObjects.DocumentUnitSoundOpeningKeys.開口部_南_JIS_T2以上)
                        exSheet.SetValue(CellKeys.開口部_南_JIS_T2以上, 0, row, If(FlagValue, "■", ""))

                        FlagValue = unitSndWall.GetBoolValue(DocumentObjects.DocumentUnitSoundOpeningKeys.開口部_南_JIS_T1以上)
                        exSheet.SetValue(CellKeys.開口部_南_JIS_T1以上, 0, row, If(FlagValue, "■", ""))

                        FlagValue = unitSndWall.GetBoolValue(DocumentObjects.DocumentUnitSoundOpeningKeys.開口部_南_認定書等の活用)
                        exSheet.SetValue(CellKeys.開口部_南_認定書等の活用, 0, row, If(FlagValue, "■", ""))

                        iVal = unitSndWall.GetIntValue(DocumentObjects.DocumentUnitSoundOpeningKeys.開口部_南_等級)
                        exSheet.SetValue(CellKeys.開口部_南_等級, 0, row, If(iVal = 0, "", iVal.ToString()))

                        FlagValue = unitSndWall.GetBoolValue(DocumentObjects.DocumentUnitSoundOpeningKeys.開口部_西_該当なし)
                        exSheet.SetValue(CellKeys.開口部_西_該当なし, 0, row, If(FlagValue, "■", ""))

                        FlagValue = unitSndWall.GetBoolValue(DocumentObjects.DocumentUnitSoundOpeningKeys.開口部_西_JISA4706_25dB以上)
                        exSheet.SetValue(CellKeys.開口部_西_JISA4706_25dB以上, 0, row, If(FlagValue, "■", ""))

                        FlagValue = unitSndWall.GetBoolValue(DocumentObjects.DocumentUnitSoundOpeningKeys.開口部_西_JISA4706_20dB以上)
                        exSheet.SetValue(CellKeys.開口部_西_JISA4706_20dB以上, 0, row, If(FlagValue, "■", ""))

                        FlagValue = unitSndWall.GetBoolValue(DocumentObjects.DocumentUnitSoundOpeningKeys.開口部_西_JIS_T2以上)
                        exSheet.SetValue(CellKeys.開口部_西_JIS_T2以上, 0, row, If(FlagValue, "■", ""))

                        FlagValue = unitSndWall.GetBoolValue(DocumentObjects.DocumentUnitSoundOpeningKeys.開口部_西_JIS_T1以上)
                        exSheet.SetValue(CellKeys.開口部_西_JIS_T1以上, 0, row, If(FlagValue, "■", ""))

                        FlagValue = unitSndWall.GetBoolValue(DocumentObjects.DocumentUnitSoundOpeningKeys.開口部_西_認定書等の活用)
                        exSheet.SetValue(CellKeys.開口部_西_認定書等の活用, 0, row, If(FlagValue, "■", ""))

                        iVal = unitSndWall.GetIntValue(DocumentObjects.DocumentUnitSoundOpeningKeys.開口部_西_等級)
                        exSheet.SetValue(CellKeys.開口部_西_等級, 0, row, If(iVal = 0, "", iVal.ToString()))

                        ' Both counters move only for printed groups, and the next record starts 4
                        ' rows below this one.
                        recordCount += 1
                        row += 4
                    End If

                Next

            Finally
                ' Runs whether the loop ends normally or by an exception.
                Me._document.UnitSoundOpening.PrintingFlg = False
            End Try

            ' Every path that does not throw returns True, so the result does not tell the caller
            ' whether any group was printed.
            Return True
        End Function

        ''' <summary>
        ''' 複数シート同時印刷時、各シートへ個別に設定する項目を指定する
        ''' </summary>
        ''' <param name="workSheet">設定したい印刷シート(個別)</param>
        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)
            ' The paper size name comes from the print document given to the constructor, read
            ' through BookBase.
            Me.SetPaperSize(workSheet, Me.BookBase.PaperSizeName)
        End Sub

    End Class


    ''' <summary>
    ''' 住戸印刷シート「8-3界壁」クラス
    ''' </summary>
    Public Class PrintSheetOfUnitSoundWall
        Inherits PrintSheetBase

#Region "注意！検証、評価関数からコールされるため、Documentの値は変更しないこと"

        ''' <summary>
        ''' 印刷シートに書き込むことが可能な制限付きセル列
        ''' </summary>
        ''' <remarks>
        ''' 値は目標とするExcel印刷シートに実際に記載されている行番号と等しくする。
        ''' 検証帳票リストシートのCellConstantsYの各YYYY定数も含まれる。
        ''' </remarks>
        Private Enum CellKeys
            グループ番号 = 1000
            界壁_該当なし = 1010
            界壁_認定書等の活用 = 1020

            界壁_仕様_コンクリート厚さ_26cm以上 = 1030
            界壁_仕様_コンクリート厚さ_18cm以上
            界壁_仕様_コンクリート厚さ_12cm以上
            界壁_仕様_コンクリート厚さ_その他
            界壁_付帯条件_コンセントボックス等 = 1040
            界壁_付帯条件_GL工法としない = 1050
            界壁_付帯条件_第30条の規定に適合 = 1060
            自己評価結果 = 1990
            '記載図書等
            記載図書1 = 100
            記載図書2
            記載図書3
            記載図書他1 = 190
            記載図書他2
            記載図書他3
        End Enum

#End Region

        ''' <summary>V2.0.1.2 住戸の使用を変更。戸建の使用を考慮.</summary>
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>
        ''' As in the opening sheet, the print document goes both to the base and to
        ''' _parentBookObject, which BookBase returns and UpdateWorkSheet uses for the paper size.
        ''' </summary>
        Public Sub New(ByVal printDocumentOfUnit As PrintDocumentBase, ByVal pageNumber As PageNumber)
            MyBase.New(printDocumentOfUnit, pageNumber)

            Me._parentBookObject = printDocumentOfUnit

        End Sub

        ''' <summary>シートの所有者であるブック オブジェクトを表すBookObjectBaseオブジェクトを返します。</summary>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return Me._parentBookObject 'Me.BookObjectOfPrintUnit として形を残すこと
            End Get
        End Property

        ''' <summary>シート名を返します。</summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "8-3界壁"
            End Get
        End Property

        ''' <summary>
        ''' Same layout as the opening sheet: six records per page at rows 0 to 20 in steps of 4,
        ''' then a new page.
        ''' </summary>
        Private Const recordsOfPage As Integer = 6  '１シートあたりの記録可能件数

        ''' <summary>
        ''' 印刷シートに指定された文字列やフラグ値を設定します。
        ''' </summary>
        ''' <param name="exSheet">印刷シートを表す VirtualExcel.ExcelSheetクラス オブジェクト</param>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            Me.HeaderFooterWrite(exSheet)
            Me.SetAssessorsInputCheck(exSheet, False)

            Dim ckFlag As Boolean
            Dim row As Integer '各図書行 
            Dim recordCount As Integer = 0
            row = 0

            Dim FlagValue As Boolean = False

            ' The flag is raised on UnitSoundWall, the section whose groups are walked here; the
            ' opening sheet raises it on its own section instead.
            Me._document.UnitSoundWall.PrintingFlg = True
            Try
                For Each grpUnit As Belsara.DocumentObjects.Group In Me._document.UnitSoundWall.Groups

                    grpUnit.Activate()

                    Dim printFlg As Boolean = True
                    ' Same change-mode filter as the opening sheet: a group without a unit whose
                    ' Text matches a non-Nothing CurrentRoom.Text is skipped and uses no slot.
                    If Me._document.Properties.ProjectFileMode = DocumentObjects.ProjectFileModeKeys.変更 Then
                        printFlg = False
                        For Each uitm As ZALLALOR.DiagramRoom In grpUnit.UnitList
                            For Each modR As Belsara.DocumentObjects.ModifyRoom In Me._document.ModifyRooms
                                If Not modR.CurrentRoom Is Nothing Then
                                    If uitm.Text = modR.CurrentRoom.Text Then
                                        printFlg = True
                                        Exit For
                                    End If
                                End If
                            Next
                            If printFlg = True Then
                                Exit For
                            End If

                        Next

                    End If

                    If printFlg Then

                        '記入データのセット 
                        Dim unitSndWall As DocumentObjects.DocumentUnitSoundWall = grpUnit.Document.UnitSoundWall

                        ' Example: with eight printed groups, groups one to six fill page one. The
                        ' seventh triggers AddPage and lands on row 0 of page two, the eighth goes
                        ' to row 4, and page two's drawing list comes from the seventh.
                        If recordCount Mod recordsOfPage = 0 Then
                            If recordCount > 0 Then
                                exSheet.AddPage()
                                ' The input check is written again because AddPage starts a page
                                ' that has not yet received it.
                                Me.SetAssessorsInputCheck(exSheet, False)
                            End If
                            row = 0  'recordCountの値によらず、常に0行目から書き込み開始
                            Dim strProbDes As String
                            Dim myGrp As DocumentObjects.DescriptionGroupKeys
                            Dim cellRowTitle As Integer
                            Dim dic As Dictionary(Of DocumentObjects.DescriptionItemKeys, String)


                            '記載図書
                            'グループ単位の記載はここだけでOK

                            myGrp = Belsara.DocumentObjects.DescriptionGroupKeys.グループ1
                            ' The drawing list is filled only when a page starts, from the first
                            ' printed group on that page. Checked items and non-blank trimmed free
                            ' text take consecutive slots under 記載図書1. At most six entries are
                            ' written.
                            cellRowTitle = 0
                            ' The keys looked up here are 仕上表, 平面図, 設備図 and the three free texts;
                            ' 建具表 and 試験成績書, used by the opening sheet, are not read for this
                            ' sheet.
                            dic = unitSndWall(myGrp)
                            If dic.ContainsKey(DocumentObjects.DescriptionItemKeys.仕上表) Then
                                ckFlag = (dic(DocumentObjects.DescriptionItemKeys.仕上表).ToString = Boolean.TrueString)
                                If ckFlag Then
                                    exSheet.SetValue(CellKeys.記載図書1, cellRowTitle, 0, Belsara.DocumentObjects.DescriptionItemKeys.仕上表.ToString)
                                    cellRowTitle += 1
                                End If
                            End If
                            If dic.ContainsKey(DocumentObjects.DescriptionItemKeys.平面図) Then
                                ckFlag = (dic(DocumentObjects.DescriptionItemKeys.平面図).ToString = Boolean.TrueString)
                                If ckFlag Then
                                    exSheet.SetValue(CellKeys.記載図書1, cellRowTitle, 0, Belsara.DocumentObjects.DescriptionItemKeys.平面図.ToString)
                                    cellRowTitle += 1
                                End If
                            End If
                            If dic.ContainsKey(DocumentObjects.DescriptionItemKeys.設備図) Then
                                ckFlag = (dic(DocumentObjects.DescriptionItemKeys.設備図).ToString = Boolean.TrueString)
                                If ckFlag Then
                                    exSheet.SetValue(CellKeys.記載図書1, cellRowTitle, 0, Belsara.DocumentObjects.DescriptionItemKeys.設備図.ToString)
                                    cellRowTitle += 1
                                End If
                            End If

                            If dic.ContainsKey(DocumentObjects.DescriptionItemKeys.その他) Then
                                ' Free text is trimmed, and an empty or whitespace-only result
                                ' writes nothing and keeps the offset where it was.
                                strProbDes = dic(DocumentObjects.DescriptionItemKeys.その他).ToString().Trim()
                                If strProbDes.Length > 0 Then
                                    exSheet.SetValue(CellKeys.記載図書1, cellRowTitle, 0, strProbDes)
                                    cellRowTitle += 1
                                End If
                            End If

                            If dic.ContainsKey(DocumentObjects.DescriptionItemKeys.その他2) Then
                                strProbDes = dic(DocumentObjects.DescriptionItemKeys.その他2).ToString().Trim()
                                If strProbDes.Length > 0 Then
                                    exSheet.SetValue(CellKeys.記載図書1, cellRowTitle, 0, strProbDes)
                                    cellRowTitle += 1
                                End If
                            End If

                            If dic.ContainsKey(DocumentObjects.DescriptionItemKeys.その他3) Then
                                strProbDes = dic(DocumentObjects.DescriptionItemKeys.その他3).ToString().Trim()
                                If strProbDes.Length > 0 Then
                                    exSheet.SetValue(CellKeys.記載図書1, cellRowTitle, 0, strProbDes)
                                    cellRowTitle += 1
                                End If
                            End If
                            dic = Nothing
                        End If

                        ' The grade is read before the record is written but printed last, into
                        ' 自己評価結果.
                        Dim iVal As Integer = unitSndWall.GetIntValue(DocumentObjects.DocumentUnitSoundWallKeys.界壁_等級)
                        exSheet.SetValue(CellKeys.グループ番号, 0, row, (grpUnit.Number).ToString)
                        ' Unlike the thickness and condition marks below, these two cells always
                        ' get a value: "■" or an empty string.
                        FlagValue = unitSndWall.GetBoolValue(DocumentObjects.DocumentUnitSoundWallKeys.界壁_該当なし)
                        exSheet.SetValue(CellKeys.界壁_該当なし, 0, row, If(FlagValue, "■", ""))

                        FlagValue = unitSndWall.GetBoolValue(DocumentObjects.DocumentUnitSoundWallKeys.界壁_認定書等の活用)
                        exSheet.SetValue(CellKeys.界壁_認定書等の活用, 0, row, If(FlagValue, "■", ""))

                        ' At most one thickness gets a mark. They are tested in the order 26cm,
                        ' 18cm, 12cm, その他, and the first one set wins; if both 18cm and 12cm are
                        ' set, only 18cm is marked. When none is set, no thickness cell is written
                        ' at all.
                        FlagValue = unitSndWall.GetBoolValue(DocumentObjects.DocumentUnitSoundWallKeys.界壁_仕様_コンクリート厚さ_26cm以上)
                        If FlagValue Then
                            exSheet.SetValue(CellKeys.界壁_仕様_コンクリート厚さ_26cm以上, 0, row, "■")
                        Else
                            FlagValue = unitSndWall.GetBoolValue(DocumentObjects.DocumentUnitSoundWallKeys.界壁_仕様_コンクリート厚さ_18cm以上)
                            If FlagValue Then
                                exSheet.SetValue(CellKeys.界壁_仕様_コンクリート厚さ_18cm以上, 0, row, "■")
                            Else
                                FlagValue = unitSndWall.GetBoolValue(DocumentObjects.DocumentUnitSoundWallKeys.界壁_仕様_コンクリート厚さ_12cm以上)
                                If FlagValue Then
                                    exSheet.SetValue(CellKeys.界壁_仕様_コンクリート厚さ_12cm以上, 0, row, "■")
                                Else
                                    FlagValue = unitSndWall.GetBoolValue(DocumentObjects.DocumentUnitSoundWallKeys.界壁_仕様_コンクリート厚さ_その他)
                                    If FlagValue Then
                                        exSheet.SetValue(CellKeys.界壁_仕様_コンクリート厚さ_その他, 0, row, "■")
                                    End If
                                End If
                            End If
                        End If

                        ' Each condition is checked on its own, apart from the others and from the
                        ' thickness. A cell is written only when its flag is set, so an unset
                        ' condition leaves its cell untouched rather than blank-filled.
                        FlagValue = unitSndWall.GetBoolValue(DocumentObjects.DocumentUnitSoundWallKeys.界壁_付帯条件_コンセントボックス等)
                        If FlagValue Then
                            exSheet.SetValue(CellKeys.界壁_付帯条件_コンセントボックス等, 0, row, "■")
                        End If

                        FlagValue = unitSndWall.GetBoolValue(DocumentObjects.DocumentUnitSoundWallKeys.界壁_付帯条件_GL工法としない)
                        If FlagValue Then
                            exSheet.SetValue(CellKeys.界壁_付帯条件_GL工法としない, 0, row, "■")
                        End If

                        FlagValue = unitSndWall.GetBoolValue(DocumentObjects.DocumentUnitSoundWallKeys.界壁_付帯条件_第30条の規定に適合)
                        If FlagValue Then
                            exSheet.SetValue(CellKeys.界壁_付帯条件_第30条の規定に適合, 0, row, "■")
                        End If

                        ' A grade of 3 prints "3", and 0 prints an empty string, as on the opening
                        ' sheet.
                        exSheet.SetValue(CellKeys.自己評価結果, 0, row, If((iVal = 0), "", iVal.ToString()))

                        recordCount += 1
                        ' Only printed groups advance the counters, so the slots on each page stay
                        ' consecutive.
                        row += 4
                    End If

                Next

            Finally
                ' Lowered on every exit from the Try block, including exceptions thrown while
                ' reading a group or writing a cell.
                Me._document.UnitSoundWall.PrintingFlg = False
            End Try

            ' Returns True whenever no exception escapes, however many groups were printed or
            ' skipped.
            Return True
        End Function

        ''' <summary>
        ''' 複数シート同時印刷時、各シートへ個別に設定する項目を指定する
        ''' </summary>
        ''' <param name="workSheet">設定したい印刷シート(個別)</param>
        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)
            ' Uses the paper size name of the print document stored by the constructor, read
            ' through BookBase.
            Me.SetPaperSize(workSheet, Me.BookBase.PaperSizeName)
        End Sub
    End Class

End Namespace
