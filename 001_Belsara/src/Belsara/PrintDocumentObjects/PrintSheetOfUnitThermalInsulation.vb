' Fills the unit thermal insulation grade sheet of a print book from the document's unit thermal
' insulation groups. UpdateVirtualExcelSheet reads each included group into a details record of
' check marks and values. It also collects the list of submitted documents from the first included
' group. It then passes the records to optimizeSort, which orders them by region and sets
' pagingFlag where a page must end. The writing loop opens a new page after every record whose
' pagingFlag is set, so each page holds one region and at most recordsOfPage groups. _isOmitSpec
' and the construction type decide the sheet name and which spec-standard and RC-only cells are
' filled and written.
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects
Imports Belsara.SharedFunctions
Imports Belsara.VirtualExcel
Imports Belsara.ExcelLateBinding

Namespace Belsara.PrintDocumentObjects
    ''' <summary>
    ''' Print sheet class; BookBase returns the book passed to the constructor.
    ''' </summary>
    <Serializable()> _
    Public Class PrintSheetOfUnitThermalInsulation
        Inherits PrintSheetBase

        ''' <summary>
        ''' Parent book, returned by BookBase.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase
        ''' <summary>
        ''' True from application timing No4 on. It selects the sheet names ending in 仕様基準省略 and
        ''' replaces the detailed spec-standard marks with the single 仕様基準 mark.
        ''' </summary>
        Private _isOmitSpec As Boolean
#Region "コンストラクタ"
        Public Sub New(ByVal printDocumentOfUnit As PrintDocumentBase, ByVal pageNumber As PageNumber)
            MyBase.New(printDocumentOfUnit, pageNumber)
            Me._parentBookObject = printDocumentOfUnit
            ' Evaluated once here, so the sheet keeps the timing value read at construction.
            Me._isOmitSpec = _document.Properties.TimingOfApplication >= TimingOfApplicationKeys.適用時期No4
        End Sub
#End Region
#Region "オーバーライドメソッド・プロパティ"
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return Me._parentBookObject
            End Get
        End Property

        ''' <summary>
        ''' Two inputs give four names: RC construction or not, times _isOmitSpec or not.
        ''' </summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                If Me._document.ApplicationBuilding.GetConstructionType(False) = ConstructionTypeKeys.鉄筋 Then
                    If Me._isOmitSpec Then
                        Return "5-1 断熱等性能等級(RC造)_仕様基準省略"
                    Else
                        Return "5-1 断熱等性能等級(RC造)"
                    End If
                Else
                    If Me._isOmitSpec Then
                        Return "5-1 断熱等性能等級_仕様基準省略"
                    Else
                        Return "5-1 断熱等性能等級"
                    End If
                End If
            End Get
        End Property
        'シートのExcelデータ書込
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As ExcelSheet) As Boolean
            ' Scratch boolean, reused for every check value read below.
            Dim flag As Boolean = False         '大臣認定書等の請求有り/無し
            ' The upper bound 10 gives shortV eleven slots, 0 to 10. That is exactly the eight
            ' check items plus the three free-text items collected below, so descriptionItemNo
            ' cannot pass the last index.
            Const MAXREPORT As Integer = 10
            '依頼書等算出用
            Dim shortV(MAXREPORT) As String
            ' Holds the trimmed free text of the その他 entries.
            Dim kakai As String

            ' Header, footer and assessor input check go on the first page here; later pages
            ' repeat the check after AddPage.
            HeaderFooterWrite(exSheet)
            SetAssessorsInputCheck(exSheet, False)

            ' Upper bound Groups.Count gives one slot more than there are groups. The extra slot,
            ' and the slots of groups skipped in change mode, keep default values and are passed
            ' through optimizeSort unchanged in content.
            Dim t_details(Me._document.UnitThermalInsulation.Groups.Count) As details
            ' This allocation is replaced by the array that optimizeSort returns.
            Dim s_details(Me._document.UnitThermalInsulation.Groups.Count) As details
            ' グループ数カウント(Details個数計算用)
            Dim GroupCount As Integer = 0
            '  グループの数だけ繰り返す
            Me._document.UnitThermalInsulation.PrintingFlg = True
            ' Finally resets PrintingFlg to False even when reading a group throws.
            Try
                For Each grp As Group In Me._document.UnitThermalInsulation.Groups
                    ' Each group is activated before its values are read through grp.Document.
                    grp.Activate()
                    Dim insertFlg As Boolean = True
                    ' In change mode a group is kept only when one of its units has the same Text
                    ' as the CurrentRoom of some modified room; modified rooms with no CurrentRoom
                    ' are ignored.
                    If Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                        insertFlg = False
                        For Each unitRoom As ZALLALOR.DiagramRoom In grp.UnitList
                            For Each modRoom As ModifyRoom In Me._document.ModifyRooms
                                If modRoom.CurrentRoom IsNot Nothing Then
                                    If unitRoom.Text = modRoom.CurrentRoom.Text Then
                                        insertFlg = True
                                        ' Jumping to the label ends the scan of modified rooms for
                                        ' this unit. insertFlg is never set back to False in the
                                        ' loop, so one match keeps the group.
                                        GoTo InsertDetail
                                    End If
                                End If
                            Next
InsertDetail:
                        Next
                    End If
                    If insertFlg Then
                        Dim uti As DocumentUnitThermalInsulation = grp.Document.UnitThermalInsulation
                        Dim kaisoNo As DescriptionGroupKeys
                        Dim descriptionItemNo As Integer

                        ' GroupCount is 0 only for the first included group, so the document list
                        ' comes from that group alone and is printed on every page.
                        If GroupCount = 0 Then
                            '２－２（次世代）特記・説明事項
                            kaisoNo = DescriptionGroupKeys.グループ1
                            descriptionItemNo = 0
                            With uti(kaisoNo)
                                If .ContainsKey(DescriptionItemKeys.仕上表) Then
                                    ' An item counts only when its stored value's text is exactly
                                    ' "True"; keys that are absent are skipped by ContainsKey.
                                    flag = .Item(DescriptionItemKeys.仕上表).ToString = "True"
                                    If flag Then
                                        ' The enum member name itself becomes the printed text.
                                        ' Items fill shortV in this fixed order with no gaps: if
                                        ' only 平面図 and 計算書 are True and その他 has text, slots 0, 1
                                        ' and 2 hold 平面図, 計算書 and that text, and the rest stay
                                        ' Nothing.
                                        shortV(descriptionItemNo) = DescriptionItemKeys.仕上表.ToString
                                        descriptionItemNo += 1
                                    End If
                                End If
                                If .ContainsKey(DescriptionItemKeys.平面図) Then
                                    flag = .Item(DescriptionItemKeys.平面図).ToString = "True"
                                    If flag Then
                                        shortV(descriptionItemNo) = DescriptionItemKeys.平面図.ToString
                                        descriptionItemNo += 1
                                    End If
                                End If
                                If .ContainsKey(DescriptionItemKeys.立面図) Then
                                    flag = .Item(DescriptionItemKeys.立面図).ToString = "True"
                                    If flag Then
                                        shortV(descriptionItemNo) = DescriptionItemKeys.立面図.ToString
                                        descriptionItemNo += 1
                                    End If
                                End If
                                If .ContainsKey(DescriptionItemKeys.矩計図) Then
                                    flag = .Item(DescriptionItemKeys.矩計図).ToString = "True"
                                    If flag Then
                                        shortV(descriptionItemNo) = DescriptionItemKeys.矩計図.ToString
                                        descriptionItemNo += 1
                                    End If
                                End If
                                If .ContainsKey(DescriptionItemKeys.建具表) Then
                                    flag = .Item(DescriptionItemKeys.建具表).ToString = "True"
                                    If flag Then
                                        shortV(descriptionItemNo) = DescriptionItemKeys.建具表.ToString
                                        descriptionItemNo += 1
                                    End If
                                End If
                                If .ContainsKey(DescriptionItemKeys.計算書) Then
                                    flag = .Item(DescriptionItemKeys.計算書).ToString = "True"
                                    If flag Then
                                        shortV(descriptionItemNo) = DescriptionItemKeys.計算書.ToString
                                        descriptionItemNo += 1
                                    End If
                                End If
                                If .ContainsKey(DescriptionItemKeys.温熱係数表) Then
                                    flag = .Item(DescriptionItemKeys.温熱係数表).ToString = "True"
                                    If flag Then
                                        shortV(descriptionItemNo) = DescriptionItemKeys.温熱係数表.ToString
                                        descriptionItemNo += 1
                                    End If
                                End If
                                If .ContainsKey(DescriptionItemKeys.断熱範囲図) Then
                                    flag = .Item(DescriptionItemKeys.断熱範囲図).ToString = "True"
                                    If flag Then
                                        shortV(descriptionItemNo) = DescriptionItemKeys.断熱範囲図.ToString
                                        descriptionItemNo += 1
                                    End If
                                End If
                                If .ContainsKey(DescriptionItemKeys.その他) Then
                                    kakai = .Item(DescriptionItemKeys.その他).ToString
                                    ' Only non-empty text after trimming takes a slot, so
                                    ' whitespace-only entries are dropped.
                                    kakai = kakai.Trim
                                    If kakai.Length > 0 Then
                                        shortV(descriptionItemNo) = kakai
                                        descriptionItemNo += 1
                                    End If
                                End If
                                If .ContainsKey(DescriptionItemKeys.その他2) Then
                                    kakai = .Item(DescriptionItemKeys.その他2).ToString
                                    kakai = kakai.Trim
                                    If kakai.Length > 0 Then
                                        shortV(descriptionItemNo) = kakai
                                        descriptionItemNo += 1
                                    End If
                                End If
                                If .ContainsKey(DescriptionItemKeys.その他3) Then
                                    kakai = .Item(DescriptionItemKeys.その他3).ToString
                                    kakai = kakai.Trim
                                    If kakai.Length > 0 Then
                                        shortV(descriptionItemNo) = kakai
                                        descriptionItemNo += 1
                                    End If
                                End If
                            End With
                        End If

                        t_details(GroupCount).グループ番号 = grp.Number.ToString
                        ' The region is read as an integer and stored as its digit text;
                        ' optimizeSort groups records by comparing that text.
                        Dim tntk As Integer = uti.GetIntValue(DocumentUnitThermalInsulationKeys.等級)
                        Dim kui As Integer = uti.GetIntValue(DocumentUnitThermalInsulationKeys.地域区分)

                        t_details(GroupCount).地域区分 = kui.ToString

                        flag = uti.GetBoolValue(DocumentUnitThermalInsulationKeys.認定書等_活用)
                        ' Every checkbox field holds "■" when set and "" otherwise.
                        t_details(GroupCount).認定書等の活用 = If(flag, "■", "")
                        '住宅部分で分離している場合は記載
                        flag = uti.GetBoolValue(DocumentUnitThermalInsulationKeys.認定書等_活用_住宅部分)
                        t_details(GroupCount).認定書等の活用_住宅部分 = If(flag, "■", "")

                        '新基準か？
                        If uti.GetBoolValue(DocumentUnitThermalInsulationKeys.新基準_適用基準_性能基準) Then
                            ' isReady controls only whether the UA and ηA values are printed; the
                            ' compliance marks are printed either way.
                            Dim isReady As Boolean = True
                            ' From timing No3 on, a grade of 4 or lower blanks the values. With
                            ' timing No3 and grade 4, the UA compliance mark prints but the UA
                            ' cell stays empty; with grade 5 the value prints. Before No3 the
                            ' values print whenever the display flag is set.
                            If Me._document.Properties.TimingOfApplication >= TimingOfApplicationKeys.適用時期No3 Then
                                Dim n As Integer = CInt(uti.GetValue(DocumentUnitThermalInsulationKeys.等級))
                                If n <= 4 Then
                                    isReady = False
                                End If
                            End If
                            '外皮平均熱貫流率
                            flag = uti.GetBoolValue(DocumentUnitThermalInsulationKeys.新基準_UAの基準に適合)
                            t_details(GroupCount).建築主判断基準_外皮平均熱貫流率_適合 = If(flag, "■", "")
                            ' A value needs both its compliance flag and its display flag.
                            If flag AndAlso uti.GetBoolValue(DocumentUnitThermalInsulationKeys.新基準_UAを表示) Then
                                If isReady Then
                                    t_details(GroupCount).建築主判断基準_外皮平均熱貫流率_UA = uti.GetValue(DocumentUnitThermalInsulationKeys.新基準_UA値)
                                End If
                            End If

                            '平均日射熱取得率
                            flag = uti.GetBoolValue(DocumentUnitThermalInsulationKeys.新基準_ηAの基準に適合)
                            t_details(GroupCount).建築主判断基準_平均日射熱取得率_適合 = If(flag, "■", "")
                            If flag AndAlso uti.GetBoolValue(DocumentUnitThermalInsulationKeys.新基準_ηAを表示) Then
                                If isReady Then
                                    t_details(GroupCount).建築主判断基準_平均日射熱取得率_ηA = uti.GetValue(DocumentUnitThermalInsulationKeys.新基準_ηA値)
                                End If
                            End If

                        ElseIf uti.GetBoolValue(DocumentUnitThermalInsulationKeys.新基準_適用基準_仕様基準) Then
                            ' In omit-spec mode only the single mark is set; the detailed fields
                            ' stay default, and the writing loop does not write their cells.
                            If Me._isOmitSpec Then
                                t_details(GroupCount).仕様基準 = "■"
                            Else
                                flag = uti.GetBoolValue(DocumentUnitThermalInsulationKeys.新基準_適用条件)
                                t_details(GroupCount).附則_適用条件 = If(flag, "■", "")
                                flag = uti.GetBoolValue(DocumentUnitThermalInsulationKeys.新基準_躯体の断熱_熱貫流率基準)
                                t_details(GroupCount).附則_躯体の断熱_熱貫流率基準を適用 = If(flag, "■", "")
                                flag = uti.GetBoolValue(DocumentUnitThermalInsulationKeys.新基準_躯体の断熱_熱抵抗値基準)
                                t_details(GroupCount).附則_躯体の断熱_熱抵抗値基準を適用 = If(flag, "■", "")
                                flag = uti.GetBoolValue(DocumentUnitThermalInsulationKeys.新基準_開口部比率区分い)
                                t_details(GroupCount).条件付外皮仕様_区分_い = If(flag, "■", "")
                                flag = uti.GetBoolValue(DocumentUnitThermalInsulationKeys.新基準_開口部比率区分ろ)
                                t_details(GroupCount).条件付外皮仕様_区分_ろ = If(flag, "■", "")
                                flag = uti.GetBoolValue(DocumentUnitThermalInsulationKeys.新基準_開口部比率区分は)
                                t_details(GroupCount).条件付外皮仕様_区分_は = If(flag, "■", "")
                                flag = uti.GetBoolValue(DocumentUnitThermalInsulationKeys.新基準_開口部比率区分に)
                                t_details(GroupCount).条件付外皮仕様_区分_に = If(flag, "■", "")
                            End If
                        End If

                        flag = uti.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_繊維系断熱材)
                        t_details(GroupCount).結露防止_繊維系断熱材 = If(flag, "■", "")
                        flag = uti.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_防湿層_設置)
                        t_details(GroupCount).結露防止_防湿層_設置 = If(flag, "■", "")
                        flag = uti.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_防湿層_除外規定適用)
                        t_details(GroupCount).結露防止_防湿層_除外規定適用 = If(flag, "■", "")
                        flag = uti.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_防湿層_認定書の活用)
                        t_details(GroupCount).結露防止_防湿層_認定書の活用 = If(flag, "■", "")
                        flag = uti.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_通気層_設置)
                        t_details(GroupCount).結露防止_通気層_設置 = If(flag, "■", "")
                        flag = uti.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_通気層_除外規定適用)
                        t_details(GroupCount).結露防止_通気層_除外規定適用 = If(flag, "■", "")
                        flag = uti.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_通気層_認定書の活用)
                        t_details(GroupCount).結露防止_通気層_認定書の活用 = If(flag, "■", "")

                        ' RC-only fields are filled only for RC construction; the writing loop
                        ' tests the same condition before writing them.
                        If Me._document.ApplicationBuilding.GetConstructionType(False) = FixedDataObjects.ConstructionTypeKeys.鉄筋 Then
                            flag = uti.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_断熱材の施工)
                            t_details(GroupCount).結露防止_断熱材の施工 = If(flag, "■", "")

                            flag = uti.GetBoolValue(DocumentUnitThermalInsulationKeys.熱橋部対策_断熱補強有り)
                            t_details(GroupCount).熱橋部対策_断熱補強有り = If(flag, "■", "")
                            flag = uti.GetBoolValue(DocumentUnitThermalInsulationKeys.熱橋部対策_除外規定適用)
                            t_details(GroupCount).熱橋部対策_除外規定適用 = If(flag, "■", "")
                            flag = uti.GetBoolValue(DocumentUnitThermalInsulationKeys.熱橋部対策_認定書等)
                            t_details(GroupCount).熱橋部対策_認定書等 = If(flag, "■", "")
                        End If

                        ' The self-evaluation result is the grade value as stored.
                        t_details(GroupCount).自己評価結果 = uti.GetValue(DocumentUnitThermalInsulationKeys.等級)
                        ' Always cleared here; optimizeSort decides where pages end.
                        t_details(GroupCount).pagingFlag = False
                        GroupCount += 1

                    End If
                Next
            Finally
                Me._document.UnitThermalInsulation.PrintingFlg = False
            End Try

            ' The default slots sort to the back (see optimizeSort), so the first GroupCount
            ' entries of s_details are exactly the filled records.
            s_details = optimizeSort(t_details)

            Dim writeRow As Integer = 0
            Dim paging As Boolean = False
            ' Only the GroupCount filled records are written; the trailing default slots are never
            ' read.
            For point As Integer = 0 To GroupCount - 1
                If point > 0 Then
                    ' A set flag on the previous record means this record opens a new page.
                    If s_details(point - 1).pagingFlag Then paging = True
                End If

                If paging Or point = 0 Then
                    If point <> 0 Then
                        ' The first page already exists, so only later pages are added, each
                        ' getting the assessor check again.
                        exSheet.AddPage()
                        SetAssessorsInputCheck(exSheet, False)
                    End If
                    writeRow = 0

                    ' All eleven slots are written on every page, including empty ones.
                    For i As Integer = LBound(shortV) To UBound(shortV)
                        exSheet.SetValue(CellKeys.記載図書, i, 0, shortV(i))
                    Next

                    ' The note names grade 5 from timing No3 on and grade 4 before it, matching
                    ' the isReady rule used above.
                    If Me._document.Properties.TimingOfApplication >= TimingOfApplicationKeys.適用時期No3 Then
                        exSheet.SetValue(CellKeys.等級表示値説明, 0, 0, "(等級5の場合に表示するUA値及びηA値の表示値については設計内容説明書と同様)")
                    Else
                        exSheet.SetValue(CellKeys.等級表示値説明, 0, 0, "(等級4の場合に表示するUA値及びηA値の表示値については設計内容説明書と同様)")
                    End If
                    paging = False
                End If

                ' The region is written only on a page's first row; optimizeSort keeps one region
                ' per page, so one cell covers the whole page.
                If writeRow = 0 Then
                    exSheet.SetValue(CellKeys.地域区分, 0, writeRow, s_details(point).地域区分)
                End If
                exSheet.SetValue(CellKeys.グループ番号, 0, writeRow, s_details(point).グループ番号)
                exSheet.SetValue(CellKeys.認定書等の活用, 0, writeRow, s_details(point).認定書等の活用)
                ' The 住宅部分 mark goes to the same cell key with column argument 1.
                exSheet.SetValue(CellKeys.認定書等の活用, 1, writeRow, s_details(point).認定書等の活用_住宅部分)

                exSheet.SetValue(CellKeys.建築主判断基準_外皮平均熱貫流率_適合, 0, writeRow, s_details(point).建築主判断基準_外皮平均熱貫流率_適合)
                exSheet.SetValue(CellKeys.建築主判断基準_外皮平均熱貫流率_UA, 0, writeRow, s_details(point).建築主判断基準_外皮平均熱貫流率_UA)

                exSheet.SetValue(CellKeys.建築主判断基準_平均日射熱取得率_適合, 0, writeRow, s_details(point).建築主判断基準_平均日射熱取得率_適合)
                exSheet.SetValue(CellKeys.建築主判断基準_平均日射熱取得率_ηA, 0, writeRow, s_details(point).建築主判断基準_平均日射熱取得率_ηA)

                If Me._isOmitSpec Then
                    exSheet.SetValue(CellKeys.仕様基準, 0, writeRow, s_details(point).仕様基準)
                Else
                    ' 附則_適用条件 is filled for all construction types but written only for RC.
                    If Me._document.ApplicationBuilding.GetConstructionType(False) = FixedDataObjects.ConstructionTypeKeys.鉄筋 Then
                        exSheet.SetValue(CellKeys.附則_適用条件, 0, writeRow, s_details(point).附則_適用条件)
                    End If
                    exSheet.SetValue(CellKeys.附則_躯体の断熱_熱貫流率基準を適用, 0, writeRow, s_details(point).附則_躯体の断熱_熱貫流率基準を適用)
                    exSheet.SetValue(CellKeys.附則_躯体の断熱_熱抵抗値基準を適用, 0, writeRow, s_details(point).附則_躯体の断熱_熱抵抗値基準を適用)

                    exSheet.SetValue(CellKeys.条件付外皮仕様_区分_い, 0, writeRow, s_details(point).条件付外皮仕様_区分_い)
                    exSheet.SetValue(CellKeys.条件付外皮仕様_区分_ろ, 0, writeRow, s_details(point).条件付外皮仕様_区分_ろ)
                    exSheet.SetValue(CellKeys.条件付外皮仕様_区分_は, 0, writeRow, s_details(point).条件付外皮仕様_区分_は)
                    exSheet.SetValue(CellKeys.条件付外皮仕様_区分_に, 0, writeRow, s_details(point).条件付外皮仕様_区分_に)
                End If

                exSheet.SetValue(CellKeys.結露防止_繊維系断熱材, 0, writeRow, s_details(point).結露防止_繊維系断熱材)
                exSheet.SetValue(CellKeys.結露防止_防湿層_設置, 0, writeRow, s_details(point).結露防止_防湿層_設置)
                exSheet.SetValue(CellKeys.結露防止_防湿層_除外規定適用, 0, writeRow, s_details(point).結露防止_防湿層_除外規定適用)
                exSheet.SetValue(CellKeys.結露防止_防湿層_認定書の活用, 0, writeRow, s_details(point).結露防止_防湿層_認定書の活用)
                exSheet.SetValue(CellKeys.結露防止_通気層_設置, 0, writeRow, s_details(point).結露防止_通気層_設置)
                exSheet.SetValue(CellKeys.結露防止_通気層_除外規定適用, 0, writeRow, s_details(point).結露防止_通気層_除外規定適用)
                exSheet.SetValue(CellKeys.結露防止_通気層_認定書の活用, 0, writeRow, s_details(point).結露防止_通気層_認定書の活用)
                If Me._document.ApplicationBuilding.GetConstructionType(False) = ConstructionTypeKeys.鉄筋 Then
                    exSheet.SetValue(CellKeys.結露防止_断熱材の施工, 0, writeRow, s_details(point).結露防止_断熱材の施工)
                    exSheet.SetValue(CellKeys.熱橋部対策_断熱補強有り, 0, writeRow, s_details(point).熱橋部対策_断熱補強有り)
                    exSheet.SetValue(CellKeys.熱橋部対策_除外規定適用, 0, writeRow, s_details(point).熱橋部対策_除外規定適用)
                    exSheet.SetValue(CellKeys.熱橋部対策_認定書等, 0, writeRow, s_details(point).熱橋部対策_認定書等)
                End If
                exSheet.SetValue(CellKeys.自己評価結果, 0, writeRow, s_details(point).自己評価結果)

                ' Each group takes four rows. With at most five groups per page, the row arguments
                ' are 0, 4, 8, 12 and 16.
                writeRow += 4
            Next
            Return True
        End Function
        ''' <summary>
        ''' Regroups the records by region while keeping their original order within each region.
        ''' First come all records with the region of master(0), then those with the region of the
        ''' first leftover record, and so on. pagingFlag is set on every fifth consecutive record of
        ''' a region and on the last record of a region that another region follows. Example:
        ''' regions 3, 4, 3 plus one default slot give the order g0, g2, g1, default, with flags set
        ''' on g2 and g1.
        ''' </summary>
        Private Function optimizeSort(ByVal master As details()) As details()
            ' masterの中に保存されている要素をarrに並べ直します.
            Dim arr(UBound(master)) As details
            ' Despite its name, groupCount is the upper bound of master, so the loop covers every
            ' slot including the default ones.
            Dim groupCount As Integer = UBound(master)
            Dim writeCount As Integer = 0
            Dim cursor As Integer = 0
            Dim pageCnt As Integer = 0
            Dim totalList As New List(Of Integer)
            Dim searchList As New List(Of Integer)
            ' The search starts with the first record's region, so index 0 is always written first
            ' and writeCount is at least 1 before any arr(writeCount - 1) access.
            Dim search As String = master(0).地域区分

            ' listに全取得
            For i As Integer = 0 To groupCount
                totalList.Add(i)
            Next

            Do While (totalList.Count <> 0)
                ' VB String equality treats Nothing as "". Default slots have a Nothing region,
                ' while filled records hold digit text, so the two never match and the default
                ' slots are reached only after every filled region is used up.
                If search = master(totalList.Item(0)).地域区分 Then
                    arr(writeCount) = master(totalList.Item(0))
                    writeCount += 1
                    pageCnt += 1
                Else
                    searchList.Add(totalList.Item(0))
                End If
                totalList.RemoveAt(0)
                '5行単位を超えた場合,PageFlagをTrueにする
                If pageCnt = recordsOfPage Then
                    arr(writeCount - 1).pagingFlag = True
                    pageCnt = 0
                End If
                '同じ地域区分が無くなった場合、次の地域区分へ
                If totalList.Count = 0 And searchList.Count > 0 Then
                    arr(writeCount - 1).pagingFlag = True
                    pageCnt = 0
                    ' The leftover list is taken over as-is, and a fresh list is created, so the
                    ' two passes never share one list.
                    totalList = searchList
                    searchList = New List(Of Integer)
                    search = master(totalList.Item(0)).地域区分
                End If
            Loop
            ' The result has the same length as master, with every slot filled once.
            Return arr
        End Function
        'シートのProperty値設定
        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)
            '用紙サイズ
            SetPaperSize(workSheet, Me.BookBase.PaperSizeName)
        End Sub
#End Region
        '---自社追加項目：　開始 -------------------------------------------
        Private Enum CellKeys As Integer
            地域区分 = 10
            グループ番号 = 1000
            認定書等の活用 = 1010
            年間暖冷房負荷_特別評価方法認定を受けた計算方法 = 1020
            年間暖冷房負荷_年間暖冷房負荷の基準値に適合 = 1021
            建築主判断基準_外皮平均熱貫流率_適合 = 1030
            建築主判断基準_外皮平均熱貫流率_UA = 1031
            建築主判断基準_平均日射熱取得率_適合 = 1040
            建築主判断基準_平均日射熱取得率_ηA = 1041
            条件付外皮仕様_区分_い = 1070
            条件付外皮仕様_区分_ろ = 1071
            条件付外皮仕様_区分_は = 1072
            条件付外皮仕様_区分_に = 1073
            附則_適用条件 = 1130
            附則_躯体の断熱_熱貫流率基準を適用 = 1140
            附則_躯体の断熱_熱抵抗値基準を適用 = 1141
            仕様基準 = 1150
            結露防止_繊維系断熱材 = 1080
            結露防止_防湿層_設置 = 1090
            結露防止_防湿層_除外規定適用 = 1091
            結露防止_防湿層_認定書の活用 = 1092
            結露防止_通気層_設置 = 1100
            結露防止_通気層_除外規定適用 = 1101
            結露防止_通気層_認定書の活用 = 1102
            結露防止_断熱材の施工 = 1110
            熱橋部対策_断熱補強有り = 1120
            熱橋部対策_除外規定適用 = 1121
            熱橋部対策_認定書等 = 1122
            自己評価結果 = 1990
            記載図書 = 100
            等級表示値説明 = 10000
        End Enum
        ''' <summary>
        ''' One printed group: each field holds the text written to its cell, with check fields
        ''' holding "■" or "".
        ''' </summary>
        Private Structure details
            ''' <summary>
            ''' The region as digit text; optimizeSort's grouping key, and printed once per page.
            ''' </summary>
            Dim 地域区分 As String
            Dim グループ番号 As String

            Dim 認定書等の活用 As String
            Dim 認定書等の活用_住宅部分 As String
            Dim 建築主判断基準_外皮平均熱貫流率_適合 As String
            ''' <summary>
            ''' UA value text, left Nothing unless compliance, display and isReady all hold.
            ''' </summary>
            Dim 建築主判断基準_外皮平均熱貫流率_UA As String
            Dim 建築主判断基準_平均日射熱取得率_適合 As String
            Dim 建築主判断基準_平均日射熱取得率_ηA As String


            ''' <summary>
            ''' Set only in omit-spec mode, when the performance standard is not chosen.
            ''' </summary>
            Dim 仕様基準 As String
            Dim 附則_適用条件 As String
            Dim 附則_躯体の断熱_熱貫流率基準を適用 As String
            Dim 附則_躯体の断熱_熱抵抗値基準を適用 As String
            Dim 条件付外皮仕様_区分_い As String
            Dim 条件付外皮仕様_区分_ろ As String
            Dim 条件付外皮仕様_区分_は As String
            Dim 条件付外皮仕様_区分_に As String
            Dim 結露防止_繊維系断熱材 As String
            Dim 結露防止_防湿層_設置 As String
            Dim 結露防止_防湿層_除外規定適用 As String
            Dim 結露防止_防湿層_認定書の活用 As String
            Dim 結露防止_通気層_設置 As String
            Dim 結露防止_通気層_除外規定適用 As String
            Dim 結露防止_通気層_認定書の活用 As String
            Dim 結露防止_断熱材の施工 As String
            Dim 熱橋部対策_断熱補強有り As String
            Dim 熱橋部対策_除外規定適用 As String
            Dim 熱橋部対策_認定書等 As String
            Dim 自己評価結果 As String
            ''' <summary>
            ''' Set only by optimizeSort; True means this record is the last on its page.
            ''' </summary>
            Dim pagingFlag As Boolean
        End Structure

        ''' <summary>
        ''' Groups per page. optimizeSort uses it, and together with the four-row step it fixes the
        ''' page layout.
        ''' </summary>
        Private Const recordsOfPage As Integer = 5
        '---自社追加項目：　終了 -------------------------------------------
    End Class 'PrintSheetOfUnitThermalInsulation
End Namespace
