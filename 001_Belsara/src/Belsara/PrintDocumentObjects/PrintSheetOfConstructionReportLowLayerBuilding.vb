' Fills the building-level (住棟) sheet of the low-rise construction status report by writing check
' marks, grades and certification numbers into virtual Excel cells named by the CellKeys values.
' UpdateVirtualExcelSheet first writes the header and footer. It then turns marker cells in the
' page-break key range into vertical page breaks. Last, it reads the structure, fire,
' deterioration, maintenance and renewal sections of the inherited _document, with many items
' gated by EvaluationItemSelectedStates. The construction type passed to the constructor picks
' which deterioration keys are read. Check boxes get "■" when set and "□" otherwise, and a stored
' grade of 0 leaves the grade cells untouched.
Imports Belsara.DocumentObjects

Namespace Belsara.PrintDocumentObjects

    ''' <summary>印刷シートオブジェクト(施工状況報告書【低層用】住棟用)</summary>
    <Serializable()> Public Class PrintSheetOfConstructionReportLowLayerBuilding
        Inherits PrintSheetExportBase

        ''' <summary>親ブックオブジェクト</summary>
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>施工種別</summary>
        Private _constructionType As FixedDataObjects.ConstructionTypeKeys = FixedDataObjects.ConstructionTypeKeys.None

        ''' <summary>コンストラクタ</summary>
        ''' <param name="printDocument">帳票オブジェクト</param>
        ''' <param name="pageNumber">参照用ページ番号</param>
        ''' <param name="constructionType">施工種別</param>
        Public Sub New(ByVal printDocument As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber, ByVal constructionType As FixedDataObjects.ConstructionTypeKeys)
            ' The base class gets the document and page number; the same document is also kept
            ' here so BookBase can return it.
            MyBase.New(printDocument, pageNumber)
            Me._parentBookObject = printDocument
            ' Only the deterioration section reads this value; with the default None no Select
            ' Case branch matches and no deterioration keys are read.
            Me._constructionType = constructionType
        End Sub

        ''' <summary>親ブックオブジェクトを返す</summary>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                ' Returns the document given to the constructor.
                Return Me._parentBookObject
            End Get
        End Property

        ''' <summary>シート名称を返す</summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "施工状況報告書【低層用】住棟"
            End Get
        End Property

        ''' <summary>シート更新処理を行う</summary>
        ''' <param name="exSheet">Excelシート</param>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

            ' The header and footer are written before any cell value or page break is set.
            Me.HeaderFooterWrite(exSheet)

            'このシートは同じページで設定されているため、その同じページを消さないと重なり合っていっぱいになってしまう
            '新しくページを作る場合は、PrintSheet_BeginPageを呼ばなければならない(呼んでしまうと消してしまう)
            Dim i As Integer = 0
            ' Checks each key from 改ページ始点 (99990) to 改ページ終点 (99999), ten values in all, including
            ' ones with no enum name. Each key found on the sheet becomes a row break. For
            ' example, if GetRow returns 25, the marker is cleared, row index 24 in column 0 gets
            ' the break, and PageCountOfVertical rises by one.
            For number As Integer = CellKeys.改ページ始点 To CellKeys.改ページ終点
                ' The break goes on the row GetRow returns minus one. When that is zero, or -1 for
                ' a key not on the sheet, no break is made and the marker text stays on the sheet.
                i = exSheet.GetRow(number) - 1
                If i > 0 Then
                    ' Clears the marker so its key text does not print.
                    exSheet.SetValue(number, "")
                    exSheet.XlBook.Pos(0, i).Break = True
                    ' Keeps the vertical page count equal to one plus the number of breaks added
                    ' here.
                    exSheet.PageCountOfVertical += 1
                    i = 0
                End If
            Next

            Dim buildingStructure As DocumentBuildingStructure
            Dim value As String = ""
            Dim selDo As Boolean = False

            ' Structure values are always read from the reinforced-concrete section, whatever
            ' _constructionType holds.
            buildingStructure = _document.BuildingStructureReinforceConcrete
            ' The seismic-isolation flag picks the branch. Isolated buildings blank the 1-1 and
            ' 1-2 grades and read the 免震 wind and snow keys without certification numbers. Other
            ' buildings fill grades 1-1 to 1-5 from the その他 keys.
            selDo = buildingStructure.GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物)

            If selDo = True Then
                ' Seismic grade 1-1 is blanked on both pages and in the page-2 text cell for
                ' isolated buildings.
                exSheet.SetValue(CellKeys.構造1_1等級, "") : exSheet.SetValue(CellKeys.構造1_1等級_2, "") : exSheet.SetValue(CellKeys.構造1_1等級_2Str, "")

                ' Grade 1-2 is blanked only when that evaluation item is selected; otherwise its
                ' cells keep what the template had.
                If _document.EvaluationItemSelectedStates.Item(FixedDataObjects.EvaluationItemTypeKeys.構造1_2).Selected Then
                    exSheet.SetValue(CellKeys.構造1_2等級, "") : exSheet.SetValue(CellKeys.構造1_2等級_2, "") : exSheet.SetValue(CellKeys.構造1_2等級_2Str, "")
                End If

                ' Marks "other" on both pages and clears the "isolation not applicable" box; the
                ' other branch writes the reverse marks.
                exSheet.SetValue(CellKeys.構造1_3その他, "■") : exSheet.SetValue(CellKeys.構造1_3その他_2, "■")
                exSheet.SetValue(CellKeys.構造1_3免震該当なし, "□")

                If _document.EvaluationItemSelectedStates.Item(FixedDataObjects.EvaluationItemTypeKeys.構造1_4).Selected Then
                    ' A grade of 0 counts as unset. For example, a grade of 2 writes "2" to both
                    ' grade cells and "等級2" to the page-2 text cell.
                    value = buildingStructure.GetIntValue(DocumentBuildingStructureKeys.免震_耐風_等級).ToString
                    If value.Length > 0 AndAlso value <> "0" Then
                        exSheet.SetValue(CellKeys.構造1_4等級, value) : exSheet.SetValue(CellKeys.構造1_4等級_2, value) : exSheet.SetValue(CellKeys.構造1_4等級_2Str, "等級" & value)
                    End If
                End If

                If _document.EvaluationItemSelectedStates.Item(FixedDataObjects.EvaluationItemTypeKeys.構造1_5).Selected Then
                    ' When snow load is marked not applicable, both area boxes get "■", the grade
                    ' cells are blanked, and the text cell reads "該当区域以外". Otherwise both boxes
                    ' get "□" and the grade is written if it is not 0.
                    selDo = buildingStructure.GetBoolValue(DocumentBuildingStructureKeys.免震_耐積雪_該当なし)
                    exSheet.SetValue(CellKeys.構造1_5区域外, If(selDo, "■", "□")) : exSheet.SetValue(CellKeys.構造1_5区域外_2, If(selDo, "■", "□"))
                    If selDo Then
                        exSheet.SetValue(CellKeys.構造1_5等級, "") : exSheet.SetValue(CellKeys.構造1_5等級_2, "")
                        exSheet.SetValue(CellKeys.構造1_5等級_2Str, "該当区域以外")
                    Else
                        value = buildingStructure.GetIntValue(DocumentBuildingStructureKeys.免震_耐積雪_等級).ToString
                        If value.Length > 0 AndAlso value <> "0" Then
                            exSheet.SetValue(CellKeys.構造1_5等級, value) : exSheet.SetValue(CellKeys.構造1_5等級_2, value) : exSheet.SetValue(CellKeys.構造1_5等級_2Str, "等級" & value)
                        End If
                    End If
                End If

            Else
                ' Holds the certification number copied into a page-2 text cell.
                Dim isbel_2 As String = ""

                ' If grade 1-1 is not 0, the page-2 text shows the certification number only when
                ' both the 活用 and 製造者認証 flags are set. Otherwise it shows "等級" plus the grade, so
                ' grade 3 with only 活用 set gives "等級3".
                value = buildingStructure.GetIntValue(DocumentBuildingStructureKeys.その他_耐震倒壊_等級).ToString
                If value.Length > 0 AndAlso value <> "0" Then
                    exSheet.SetValue(CellKeys.構造1_1等級, value) : exSheet.SetValue(CellKeys.構造1_1等級_2, value)
                    isbel_2 = ""
                    If buildingStructure.GetBoolValue(DocumentBuildingStructureKeys.その他_耐震倒壊_認定書等の活用) AndAlso buildingStructure.GetBoolValue(DocumentBuildingStructureKeys.その他_耐震倒壊_製造者認証) Then
                        isbel_2 = buildingStructure.GetValue(DocumentBuildingStructureKeys.その他_耐震倒壊_認定番号)
                        exSheet.SetValue(CellKeys.構造1_1等級_2Str, isbel_2)
                    Else
                        exSheet.SetValue(CellKeys.構造1_1等級_2Str, "等級" & value)
                    End If
                End If

                ' Grade 1-2 follows the same certification-or-grade rule, but only when item 構造1_2
                ' is selected.
                If _document.EvaluationItemSelectedStates.Item(FixedDataObjects.EvaluationItemTypeKeys.構造1_2).Selected Then
                    value = buildingStructure.GetIntValue(DocumentBuildingStructureKeys.その他_耐震損傷_等級).ToString
                    If value.Length > 0 AndAlso value <> "0" Then
                        exSheet.SetValue(CellKeys.構造1_2等級, value) : exSheet.SetValue(CellKeys.構造1_2等級_2, value)
                        isbel_2 = ""
                        If buildingStructure.GetBoolValue(DocumentBuildingStructureKeys.その他_耐震損傷_認定書等の活用) AndAlso buildingStructure.GetBoolValue(DocumentBuildingStructureKeys.その他_耐震損傷_製造者認証) Then
                            isbel_2 = buildingStructure.GetValue(DocumentBuildingStructureKeys.その他_耐震損傷_認定番号)
                            exSheet.SetValue(CellKeys.構造1_2等級_2Str, isbel_2)
                        Else
                            exSheet.SetValue(CellKeys.構造1_2等級_2Str, "等級" & value)
                        End If
                    End If
                End If

                exSheet.SetValue(CellKeys.構造1_3その他, "□") : exSheet.SetValue(CellKeys.構造1_3その他_2, "□")
                exSheet.SetValue(CellKeys.構造1_3免震該当なし, "■")

                ' Wind grade 1-4 uses the same rule from the その他 wind keys, gated by item 構造1_4.
                If _document.EvaluationItemSelectedStates.Item(FixedDataObjects.EvaluationItemTypeKeys.構造1_4).Selected Then
                    value = buildingStructure.GetIntValue(DocumentBuildingStructureKeys.その他_耐風_等級).ToString
                    If value.Length > 0 AndAlso value <> "0" Then
                        exSheet.SetValue(CellKeys.構造1_4等級, value) : exSheet.SetValue(CellKeys.構造1_4等級_2, value)
                        isbel_2 = ""
                        If buildingStructure.GetBoolValue(DocumentBuildingStructureKeys.その他_耐風_認定書等の活用) AndAlso buildingStructure.GetBoolValue(DocumentBuildingStructureKeys.その他_耐風_製造者認証) Then
                            isbel_2 = buildingStructure.GetValue(DocumentBuildingStructureKeys.その他_耐風_認定番号)
                            exSheet.SetValue(CellKeys.構造1_4等級_2Str, isbel_2)
                        Else
                            exSheet.SetValue(CellKeys.構造1_4等級_2Str, "等級" & value)
                        End If
                    End If
                End If

                ' Snow 1-5 matches the isolated branch, except that a nonzero grade also applies
                ' the certification-or-grade rule to the text cell.
                If _document.EvaluationItemSelectedStates.Item(FixedDataObjects.EvaluationItemTypeKeys.構造1_5).Selected Then
                    selDo = buildingStructure.GetBoolValue(DocumentBuildingStructureKeys.その他_耐積雪_該当なし)
                    exSheet.SetValue(CellKeys.構造1_5区域外, If(selDo, "■", "□")) : exSheet.SetValue(CellKeys.構造1_5区域外_2, If(selDo, "■", "□"))
                    If selDo Then
                        exSheet.SetValue(CellKeys.構造1_5等級, "") : exSheet.SetValue(CellKeys.構造1_5等級_2, "")
                        exSheet.SetValue(CellKeys.構造1_5等級_2Str, "該当区域以外")
                    Else
                        value = buildingStructure.GetIntValue(DocumentBuildingStructureKeys.その他_耐積雪_等級).ToString
                        If value.Length > 0 AndAlso value <> "0" Then
                            exSheet.SetValue(CellKeys.構造1_5等級, value) : exSheet.SetValue(CellKeys.構造1_5等級_2, value)
                            isbel_2 = ""
                            If buildingStructure.GetBoolValue(DocumentBuildingStructureKeys.その他_耐積雪_認定書等の活用) AndAlso buildingStructure.GetBoolValue(DocumentBuildingStructureKeys.その他_耐積雪_製造者認証) Then
                                isbel_2 = buildingStructure.GetValue(DocumentBuildingStructureKeys.その他_耐積雪_認定番号)
                                exSheet.SetValue(CellKeys.構造1_5等級_2Str, isbel_2)
                            Else
                                exSheet.SetValue(CellKeys.構造1_5等級_2Str, "等級" & value)
                            End If
                        End If
                    End If
                End If

            End If

            ' This runs for both branches. The "pile foundation not applicable" box is the inverse
            ' of the allowable-bearing-capacity flag, so a set flag writes "□".
            selDo = buildingStructure.GetBoolValue(DocumentBuildingStructureKeys.地盤基礎_杭の許容支持力)
            exSheet.SetValue(CellKeys.構造1_6杭基礎該当なし, If(selDo, "□", "■"))

            '火災2
            If _document.EvaluationItemSelectedStates.Item(FixedDataObjects.EvaluationItemTypeKeys.火災2_5).Selected Then
                ' Fire 2-5 has no text cell. When marked not applicable, the grade is blanked;
                ' otherwise the opening grade is written only if it is not 0.
                selDo = _document.BuildingFire.GetBoolValue(DocumentBuildingFireKeys.開口部_該当なし)
                exSheet.SetValue(CellKeys.火災2_5該当なし, If(selDo, "■", "□"))
                If selDo Then
                    exSheet.SetValue(CellKeys.火災2_5等級, "")
                Else
                    value = _document.BuildingFire.GetIntValue(DocumentBuildingFireKeys.開口部_等級).ToString
                    If value.Length > 0 AndAlso value <> "0" Then
                        exSheet.SetValue(CellKeys.火災2_5等級, value)
                    End If
                End If
            End If
            If _document.EvaluationItemSelectedStates.Item(FixedDataObjects.EvaluationItemTypeKeys.火災2_6).Selected Then
                ' Fire 2-6 also fills a text cell: "該当なし" when not applicable. Otherwise the grade
                ' comes from the exterior-wall key, and the text is the certification number when
                ' both flags are set, or "等級" plus the grade.
                selDo = _document.BuildingFire.GetBoolValue(DocumentBuildingFireKeys.開口部以外_該当なし)
                exSheet.SetValue(CellKeys.火災2_6該当なし, If(selDo, "■", "□"))
                If selDo Then
                    exSheet.SetValue(CellKeys.火災2_6等級, "")
                    exSheet.SetValue(CellKeys.火災2_6等級Str, "該当なし")
                Else
                    value = _document.BuildingFire.GetIntValue(DocumentBuildingFireKeys.開口部以外_外壁_等級).ToString
                    If value.Length > 0 AndAlso value <> "0" Then
                        exSheet.SetValue(CellKeys.火災2_6等級, value)
                        Dim certKeys As String = ""
                        If _document.BuildingFire.GetBoolValue(DocumentBuildingFireKeys.開口部以外_認定書等_活用) AndAlso _document.BuildingFire.GetBoolValue(DocumentBuildingFireKeys.開口部以外_認定書等_製造者認証) Then
                            certKeys = _document.BuildingFire.GetValue(DocumentBuildingFireKeys.開口部以外_認定書等_認定番号)
                            exSheet.SetValue(CellKeys.火災2_6等級Str, certKeys)
                        Else
                            exSheet.SetValue(CellKeys.火災2_6等級Str, "等級" & value)
                        End If
                    End If
                End If
            End If

            '劣化対策等級
            Dim crtNumber As String = ""
            ' Each construction type reads its own grade key. crtNumber is filled only when both
            ' its 活用 and 製造者認証 flags are set, so it stays "" in every other case.
            Select Case _constructionType
                Case FixedDataObjects.ConstructionTypeKeys.鉄筋
                    value = _document.BuildingDeterioration.GetIntValue(DocumentBuildingDeteriorationKeys.鉄筋_等級).ToString
                    If _document.BuildingDeterioration.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_活用) AndAlso _document.BuildingDeterioration.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_製造者認証) Then
                        crtNumber = _document.BuildingDeterioration.GetValue(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_認定番号)
                    End If
                Case FixedDataObjects.ConstructionTypeKeys.鉄骨
                    value = _document.BuildingDeterioration.GetIntValue(DocumentBuildingDeteriorationKeys.鉄骨_等級).ToString
                    If _document.BuildingDeterioration.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_活用) AndAlso _document.BuildingDeterioration.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_製造者認証) Then
                        crtNumber = _document.BuildingDeterioration.GetValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_認定番号)
                    End If
                Case FixedDataObjects.ConstructionTypeKeys.木造
                    value = _document.BuildingDeterioration.GetIntValue(DocumentBuildingDeteriorationKeys.木造_等級).ToString
                    If _document.BuildingDeterioration.GetBoolValue(DocumentBuildingDeteriorationKeys.木造_認定書等_活用) AndAlso _document.BuildingDeterioration.GetBoolValue(DocumentBuildingDeteriorationKeys.木造_認定書等_製造者認証) Then
                        crtNumber = _document.BuildingDeterioration.GetValue(DocumentBuildingDeteriorationKeys.木造_認定書等_認定番号)
                    End If
            End Select
            ' For example, 鉄骨 grade 3 without certification writes "3" and "等級3". With
            ' certification, the text cell gets the stored number instead.
            If value.Length > 0 AndAlso value <> "0" Then
                exSheet.SetValue(CellKeys.劣化等級, value)
                If crtNumber <> "" Then
                    exSheet.SetValue(CellKeys.劣化等級Str, crtNumber)
                Else
                    exSheet.SetValue(CellKeys.劣化等級Str, "等級" & value)
                End If
            End If

            ' Maintenance is not gated by an evaluation-item selection. Not applicable checks the
            ' box and blanks the grade; otherwise a nonzero grade is written.
            selDo = _document.BuildingMaintenance.GetBoolValue(DocumentBuildingMaintenanceKeys.該当なし)
            exSheet.SetValue(CellKeys.維持該当なし, If(selDo, "■", "□"))
            If selDo Then
                exSheet.SetValue(CellKeys.維持等級, "")
            Else
                value = _document.BuildingMaintenance.GetIntValue(DocumentBuildingMaintenanceKeys.等級).ToString
                If value.Length > 0 AndAlso value <> "0" Then
                    exSheet.SetValue(CellKeys.維持等級, value)
                End If
            End If

            ' Renewal follows the same ungated pattern as maintenance, using its own
            ' not-applicable flag and grade.
            selDo = _document.BuildingRenewal.GetBoolValue(DocumentBuildingRenewalKeys.該当なし)
            exSheet.SetValue(CellKeys.更新該当なし, If(selDo, "■", "□"))
            If selDo Then
                exSheet.SetValue(CellKeys.更新等級, "")
            Else
                value = _document.BuildingRenewal.GetIntValue(DocumentBuildingRenewalKeys.等級).ToString
                If value.Length > 0 AndAlso value <> "0" Then
                    exSheet.SetValue(CellKeys.更新等級, value)
                End If
            End If

            ' Always reports success; no step above returns False.
            Return True

        End Function

#Region "エクセルシートセル定義列挙"
        ''' <summary>エクセルシートセル定義列挙(施工状況報告書【低層用】住棟)</summary>
        Protected Enum CellKeys As Integer
            '==========
            '1ページ目
            '==========
            構造1_1等級 = 10000

            構造1_2等級 = 10010

            構造1_3その他 = 10020
            構造1_4等級 = 10030
            構造1_5等級 = 10040
            構造1_5区域外 = 10041

            構造3_1等級 = 10050

            構造3_1等級_2 = 10060
            '==========
            '2ページ目
            '==========
            構造1_1等級_2 = 10100
            構造1_1等級_2Str = 10101

            構造1_2等級_2 = 10110
            構造1_2等級_2Str = 10111

            構造1_3その他_2 = 10120
            構造1_4等級_2 = 10130
            構造1_4等級_2Str = 10131
            構造1_5等級_2 = 10140
            構造1_5区域外_2 = 10141
            構造1_5等級_2Str = 10142

            構造1_3免震該当なし = 11000

            構造1_6杭基礎該当なし = 11010


            '火災2
            火災2_5等級 = 20000
            火災2_5該当なし = 20001
            火災2_6等級 = 20010
            火災2_6該当なし = 20011
            火災2_6等級Str = 20020

            '劣化対策等級
            劣化等級 = 30000
            劣化等級Str = 30001

            '維持保全対策
            維持等級 = 40000
            維持該当なし = 40001

            '更新対策
            更新等級 = 40100
            更新該当なし = 40101

            改ページ始点 = 99990
            改ページ終点 = 99999
        End Enum
#End Region

    End Class

End Namespace
