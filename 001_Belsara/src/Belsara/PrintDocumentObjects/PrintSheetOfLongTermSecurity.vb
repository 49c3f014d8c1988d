' Fills the 設計内容説明書 print sheet by writing ■ or □ into cells of a virtual Excel sheet, based on
' the long-term sections of the current document. UpdateVirtualExcelSheet drives each pass. It
' writes the header and footer, creates an empty certificate list, and runs the six section
' updaters in a fixed order. Each updater marks its own cells, and some also append a certificate
' record. UpdateCertificate then lays those records into a block of table rows. mountDocument and
' mountOtherDocument are shared by the updaters to mark where each item appears in the drawings,
' and UpdateWorkSheet sets page fitting on the real worksheet.
Imports Belsara.DocumentObjects
Imports Belsara.ExcelLateBinding
Imports Belsara.VirtualExcel
Imports Belsara.FixedDataObjects

Namespace Belsara.PrintDocumentObjects
    <Serializable()> _
    Public Class PrintSheetOfLongTermSecurity
        Inherits PrintSheetBase

#Region "設計内容説明書 cellKey enum"
        ''' <summary>
        ''' Integer keys that SetValue and GetRow use to address cells, grouped by section in the
        ''' hundreds (12xx, 13xx and so on), with the 8x values used for drawing locations.
        ''' mountOtherDocument needs each 手入力図書 key to be exactly one above its 手入力 checkbox key, as
        ''' in 1286 and 1285, 1383 and 1382, 1585 and 1584, or 1687 and 1686. The 2001–2004 keys are
        ''' the columns of the certificate table, and 2009 is read only to find its last row.
        ''' </summary>
        Private Enum CellKeys

            劣化対策_RC造 = 1201
            劣化対策_RC造_認定書等 = 1202
            劣化対策_RC造_45以下 = 1203
            劣化対策_RC造_50以下 = 1204
            劣化対策_RC造_その他 = 1205
            劣化対策_鉄骨造 = 1221
            劣化対策_鉄骨造_認定書等 = 1222
            劣化対策_鉄骨造_床下措置 = 1223
            劣化対策_鉄骨造_床下空間 = 1224
            劣化対策_鉄骨造_小屋裏措置 = 1225
            劣化対策_鉄骨造_防錆措置 = 1226
            劣化対策_鉄骨造_その他 = 1227
            劣化対策_木造 = 1231
            劣化対策_木造_床下措置 = 1232
            劣化対策_木造_床下空間 = 1233
            劣化対策_木造_小屋裏措置 = 1234
            劣化対策_木造_その他 = 1235
            劣化対策_設計図書_仕様書 = 1281
            劣化対策_設計図書_平面図 = 1282
            劣化対策_設計図書_矩計図 = 1283
            劣化対策_設計図書_構造図 = 1284
            劣化対策_設計図書_手入力1 = 1285
            劣化対策_設計図書_手入力図書1 = 1286
            劣化対策_設計図書_手入力2 = 1287
            劣化対策_設計図書_手入力図書2 = 1288

            耐震性_認定書等 = 1301
            耐震性_限界耐力計算1 = 1302
            耐震性_限界耐力計算2 = 1303
            耐震性_その他の計算 = 1304
            耐震性_免振建築物 = 1305
            耐震性_設計図書_構造計算書 = 1381
            耐震性_設計図書_手入力1 = 1382
            耐震性_設計図書_手入力図書1 = 1383
            耐震性_設計図書_手入力2 = 1384
            耐震性_設計図書_手入力図書2 = 1385

            可変性_該当なし = 1401
            可変性_躯体天井高 = 1402
            可変性_設計図書_矩計図 = 1481
            可変性_設計図書_躯体天井高一覧表 = 1482

            維持管理_共用配管 = 1501
            維持管理_その他 = 1502
            維持管理_設計図書_仕様書 = 1581
            維持管理_設計図書_平面図 = 1582
            維持管理_設計図書_設備図 = 1583
            維持管理_設計図書_手入力1 = 1584
            維持管理_設計図書_手入力図書1 = 1585

            高齢者_該当なし = 1601
            高齢者_共用廊下_該当なし = 1611
            高齢者_共用廊下_基準 = 1612
            高齢者_共用階段_該当なし = 1621
            高齢者_共用階段_勾配等1 = 1622
            高齢者_共用階段_勾配等2 = 1623
            高齢者_共用階段_蹴込み1 = 1624
            高齢者_共用階段_蹴込み2 = 1625
            高齢者_共用階段_形式等 = 1626
            高齢者_共用階段_基準 = 1627
            高齢者_共用階段_幅員 = 1628
            高齢者_エレベーター_該当なし = 1631
            高齢者_エレベーター_利用 = 1632
            高齢者_エレベーター_仕様 = 1633
            高齢者_エレベーター_ホール広さ = 1634
            高齢者_設計図書_仕上表 = 1681
            高齢者_設計図書_平面図 = 1682
            高齢者_設計図書_矩計図 = 1683
            高齢者_設計図書_階段図 = 1684
            高齢者_設計図書_EV図 = 1685
            高齢者_設計図書_手入力1 = 1686
            高齢者_設計図書_手入力図書1 = 1687
            高齢者_設計図書_手入力2 = 1688
            高齢者_設計図書_手入力図書2 = 1689

            省エネルギー_設計図書による = 1701

            認定書等_認定事項 = 2001
            認定書等_型式性能確認書 = 2002
            認定書等_同等性証明 = 2003
            認定書等_番号 = 2004
            認定書等_最終行 = 2009

        End Enum

#End Region

#Region "認定書等構造体"
        ''' <summary>
        ''' One row of the certificate table. A section updater adds it only when that section's
        ''' certificate option is set, and UpdateCertificate prints it.
        ''' </summary>
        Private Structure certificate
            ''' <summary>
            ''' Label printed in the first column, taken from the section that created the record
            ''' (劣化対策 or 耐震性).
            ''' </summary>
            Public ItemName As String
            ''' <summary>
            ''' Printed as ■ when True and □ otherwise, as is IsEquivalence.
            ''' </summary>
            Public IsConfirmation As Boolean
            Public IsEquivalence As Boolean
            ''' <summary>
            ''' Copied from the document's GetValue result and printed as text.
            ''' </summary>
            Public Number As String
        End Structure
#End Region

#Region "変数"
        ''' <summary>
        ''' Set only by the constructor and returned by BookBase.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase
        ''' <summary>
        ''' Replaced by a new list at the start of every UpdateVirtualExcelSheet call, filled by the
        ''' section updaters and read by UpdateCertificate.
        ''' </summary>
        Private _certificates As List(Of certificate)
#End Region

#Region "コンストラクタ"
        ''' <summary>
        ''' Hands the document to the base class and also keeps its own reference so that BookBase
        ''' can return it.
        ''' </summary>
        Public Sub New(ByVal printDocumentOfLongTerm As PrintDocumentBase, ByVal pageNumber As PageNumber)
            MyBase.New(printDocumentOfLongTerm, pageNumber)
            Me._parentBookObject = printDocumentOfLongTerm
        End Sub
#End Region

#Region "プロパティ"
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return Me._parentBookObject
            End Get
        End Property

        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "設計内容説明書"
            End Get
        End Property
#End Region

#Region "生シート更新"
        ' <summary>
        ' 必要に応じて印刷用シートのデータを更新するルーチンを呼び出します.
        ' </summary>
        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As WorkSheet)
            ' The base update runs first, so the page settings below replace whatever it sets.
            MyBase.UpdateWorkSheet(workSheet)
            '仮設定：横:1	縦:	FALSE
            workSheet.PageSetup.Zoom = False
            workSheet.PageSetup.FitToPagesWide = 1
            ' With FitToPagesTall False, Excel scales to one page wide and lets the height run
            ' over as many pages as needed.
            workSheet.PageSetup.FitToPagesTall = False
        End Sub
#End Region

#Region "Virtualシートにおけるシート固有の更新処理"
        ' <summary>
        ' Virtualシート上でシート固有の更新処理を行います.
        ' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            HeaderFooterWrite(exSheet)

            '各種設計内容説明書
            Me._certificates = New List(Of certificate)
            ' The call order fixes the certificate row order: deterioration RC, then deterioration
            ' steel, then earthquake. Only those three places append records.
            UpdateLongTermDeterioration(exSheet)
            UpdateLongTermEarthquake(exSheet)
            UpdateLongTermVariability(exSheet)
            UpdateLongTermMaintenance(exSheet)
            UpdateLongTermOldPerson(exSheet)
            UpdateLongTermEco(exSheet)

            '認定書等
            UpdateCertificate(exSheet)

            ' Returns True on every path.
            Return True
        End Function
#End Region

#Region "Virtualシートに劣化対策の更新処理"
        ''' <summary>
        ''' Marks the deterioration section, which has a reinforced-concrete block, a steel block
        ''' and a wood block. A block is filled from the document only when the construction type
        ''' enables it; otherwise every cell in the block is set to □, so no earlier mark is left
        ''' behind. It then marks the drawing locations.
        ''' </summary>
        Private Sub UpdateLongTermDeterioration(ByVal exSheet As ExcelSheet)

            Dim printItem As Boolean = False
            Dim isPrintRC As Boolean = False
            Dim isPrintSS As Boolean = False
            Dim isPrintWD As Boolean = False
            ' The two GetConstructionType calls (False, then True) are combined by OR, so either
            ' result can switch a block on. For example, 鉄骨 from the first call and 木造 from the
            ' second fill the steel and wood blocks and clear the RC block.
            Select Case _document.ApplicationBuilding.GetConstructionType(False)
                ' 鉄筋 from the first call turns on both the RC and steel blocks, while 鉄筋 from the
                ' second call turns on only the RC block.
                Case ConstructionTypeKeys.鉄筋
                    isPrintRC = True
                    isPrintSS = True
                Case ConstructionTypeKeys.鉄骨
                    isPrintSS = True
                Case ConstructionTypeKeys.木造
                    isPrintWD = True
            End Select

            Select Case _document.ApplicationBuilding.GetConstructionType(True)
                Case ConstructionTypeKeys.鉄筋
                    isPrintRC = True
                Case ConstructionTypeKeys.鉄骨
                    isPrintSS = True
                Case ConstructionTypeKeys.木造
                    isPrintWD = True
            End Select

            With _document.LongTermDeterioration

                If isPrintRC = True Then
                    ' The block's main checkbox comes from IsInputConteints for this construction
                    ' type, not from a single flag.
                    printItem = .IsInputConteints(ConstructionTypeKeys.鉄筋)
                    exSheet.SetValue(CellKeys.劣化対策_RC造, If(printItem, "■", "□"))

                    ' When the certificate option is used, its box is marked and a 劣化対策 record is
                    ' queued for the certificate table, with the confirmation, equivalence and
                    ' number read from the RC-specific keys.
                    If .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄筋_認定書等_活用) Then
                        exSheet.SetValue(CellKeys.劣化対策_RC造_認定書等, "■")

                        '認定書等の情報を保存
                        Dim certificate As PrintSheetOfLongTermSecurity.certificate = New PrintSheetOfLongTermSecurity.certificate()
                        certificate.ItemName = "劣化対策"
                        certificate.IsConfirmation = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄筋_型式性能確認書)
                        certificate.IsEquivalence = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄筋_同等性証明)
                        certificate.Number = .GetValue(DocumentLongTermDeteriorationKeys.鉄筋_認定書等_番号)
                        Me._certificates.Add(certificate)
                    Else
                        exSheet.SetValue(CellKeys.劣化対策_RC造_認定書等, "□")
                    End If
                    printItem = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄筋_コンクリートセメント_45以下)
                    exSheet.SetValue(CellKeys.劣化対策_RC造_45以下, If(printItem, "■", "□"))
                    printItem = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄筋_コンクリートセメント_50以下)
                    exSheet.SetValue(CellKeys.劣化対策_RC造_50以下, If(printItem, "■", "□"))
                    printItem = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄筋_その他_劣化対策等級の設計内容説明書)
                    exSheet.SetValue(CellKeys.劣化対策_RC造_その他, If(printItem, "■", "□"))
                Else
                    ' RC is not enabled, so all five RC cells are cleared, including the
                    ' certificate box; no record is added.
                    exSheet.SetValue(CellKeys.劣化対策_RC造, "□")
                    exSheet.SetValue(CellKeys.劣化対策_RC造_認定書等, "□")
                    exSheet.SetValue(CellKeys.劣化対策_RC造_45以下, "□")
                    exSheet.SetValue(CellKeys.劣化対策_RC造_50以下, "□")
                    exSheet.SetValue(CellKeys.劣化対策_RC造_その他, "□")
                End If

                If isPrintSS = True Then
                    printItem = .IsInputConteints(ConstructionTypeKeys.鉄骨)
                    exSheet.SetValue(CellKeys.劣化対策_鉄骨造, If(printItem, "■", "□"))

                    ' Same certificate handling as the RC block, reading the steel-specific keys.
                    ' A building with both blocks enabled and both options set adds two 劣化対策 rows.
                    If .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_認定書等_活用) Then
                        exSheet.SetValue(CellKeys.劣化対策_鉄骨造_認定書等, "■")

                        '認定書等の情報を保存
                        Dim certificate As PrintSheetOfLongTermSecurity.certificate = New PrintSheetOfLongTermSecurity.certificate()
                        certificate.ItemName = "劣化対策"
                        certificate.IsConfirmation = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_型式性能確認書)
                        certificate.IsEquivalence = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_同等性証明)
                        certificate.Number = .GetValue(DocumentLongTermDeteriorationKeys.鉄骨_認定書等_番号)
                        Me._certificates.Add(certificate)
                    Else
                        exSheet.SetValue(CellKeys.劣化対策_鉄骨造_認定書等, "□")
                    End If

                    ' Each remaining steel cell mirrors one Boolean from the document, so ■ means
                    ' the stored flag is True.
                    printItem = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_床下措置_床下空間ごとに点検口設置)
                    exSheet.SetValue(CellKeys.劣化対策_鉄骨造_床下措置, If(printItem, "■", "□"))
                    printItem = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_床下措置_床下空間有効高さ330mm以上)
                    exSheet.SetValue(CellKeys.劣化対策_鉄骨造_床下空間, If(printItem, "■", "□"))
                    printItem = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_床下措置_小屋浦空間ごとに点検口設置)
                    exSheet.SetValue(CellKeys.劣化対策_鉄骨造_小屋裏措置, If(printItem, "■", "□"))
                    printItem = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_防錆措置_防錆の追加措置)
                    exSheet.SetValue(CellKeys.劣化対策_鉄骨造_防錆措置, If(printItem, "■", "□"))
                    printItem = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄骨_その他_劣化対策等級の設計内容説明書)
                    exSheet.SetValue(CellKeys.劣化対策_鉄骨造_その他, If(printItem, "■", "□"))
                Else
                    exSheet.SetValue(CellKeys.劣化対策_鉄骨造, "□")
                    exSheet.SetValue(CellKeys.劣化対策_鉄骨造_認定書等, "□")
                    exSheet.SetValue(CellKeys.劣化対策_鉄骨造_床下措置, "□")
                    exSheet.SetValue(CellKeys.劣化対策_鉄骨造_床下空間, "□")
                    exSheet.SetValue(CellKeys.劣化対策_鉄骨造_小屋裏措置, "□")
                    exSheet.SetValue(CellKeys.劣化対策_鉄骨造_防錆措置, "□")
                    exSheet.SetValue(CellKeys.劣化対策_鉄骨造_その他, "□")
                End If

                ' The wood block has no certificate cell or record, only the main box and four
                ' measure flags.
                If isPrintWD = True Then
                    printItem = .IsInputConteints(ConstructionTypeKeys.木造)
                    exSheet.SetValue(CellKeys.劣化対策_木造, If(printItem, "■", "□"))
                    printItem = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_床下措置_床下空間ごとに点検口設置)
                    exSheet.SetValue(CellKeys.劣化対策_木造_床下措置, If(printItem, "■", "□"))
                    printItem = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_床下措置_床下空間有効高さ330mm以上)
                    exSheet.SetValue(CellKeys.劣化対策_木造_床下空間, If(printItem, "■", "□"))
                    printItem = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_床下措置_小屋浦空間ごとに点検口設置)
                    exSheet.SetValue(CellKeys.劣化対策_木造_小屋裏措置, If(printItem, "■", "□"))
                    printItem = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_その他_劣化対策等級の設計内容説明書)
                    exSheet.SetValue(CellKeys.劣化対策_木造_その他, If(printItem, "■", "□"))
                Else
                    exSheet.SetValue(CellKeys.劣化対策_木造, "□")
                    exSheet.SetValue(CellKeys.劣化対策_木造_床下措置, "□")
                    exSheet.SetValue(CellKeys.劣化対策_木造_床下空間, "□")
                    exSheet.SetValue(CellKeys.劣化対策_木造_小屋裏措置, "□")
                    exSheet.SetValue(CellKeys.劣化対策_木造_その他, "□")
                End If
            End With


            '設計図書の記載場所
            Dim deterioration As DocumentLongTermDeterioration = _document.LongTermDeterioration
            ' Drawing-location marks come from description group 1 of the deterioration document,
            ' with one fixed cell for each drawing kind.
            mountDocument(exSheet, deterioration, DescriptionGroupKeys.グループ1, DescriptionItemKeys.仕様書, CellKeys.劣化対策_設計図書_仕様書)
            mountDocument(exSheet, deterioration, DescriptionGroupKeys.グループ1, DescriptionItemKeys.平面図, CellKeys.劣化対策_設計図書_平面図)
            mountDocument(exSheet, deterioration, DescriptionGroupKeys.グループ1, DescriptionItemKeys.矩計図, CellKeys.劣化対策_設計図書_矩計図)
            mountDocument(exSheet, deterioration, DescriptionGroupKeys.グループ1, DescriptionItemKeys.構造図, CellKeys.劣化対策_設計図書_構造図)
            ' Allows at most 2 manually entered drawings in this section, written to the 手入力 and
            ' 手入力図書 rows.
            mountOtherDocument(exSheet, deterioration, DescriptionGroupKeys.グループ1, CellKeys.劣化対策_設計図書_手入力図書1, 2)

        End Sub
#End Region

#Region "Virtualシートに地震の更新処理"
        ''' <summary>
        ''' Marks the earthquake-resistance section. The certificate box works as in the
        ''' deterioration blocks, and the four calculation boxes each mirror one Boolean. There is
        ''' no construction-type condition, so this section is always filled from the document.
        ''' </summary>
        Private Sub UpdateLongTermEarthquake(ByVal exSheet As ExcelSheet)

            Dim printItem As Boolean = False

            With _document.LongTermEarthquake
                ' A set certificate option adds an 耐震性 record. It lands after any deterioration
                ' records because this method runs second.
                If .GetBoolValue(DocumentLongTermEarthquakeKeys.認定書等_活用) Then
                    exSheet.SetValue(CellKeys.耐震性_認定書等, "■")

                    '認定書等の情報を保存
                    Dim certificate As PrintSheetOfLongTermSecurity.certificate = New PrintSheetOfLongTermSecurity.certificate()
                    certificate.ItemName = "耐震性"
                    certificate.IsConfirmation = .GetBoolValue(DocumentLongTermEarthquakeKeys.型式性能確認書)
                    certificate.IsEquivalence = .GetBoolValue(DocumentLongTermEarthquakeKeys.同等性証明)
                    certificate.Number = .GetValue(DocumentLongTermEarthquakeKeys.認定書等_番号)
                    Me._certificates.Add(certificate)
                Else
                    exSheet.SetValue(CellKeys.耐震性_認定書等, "□")
                End If
                printItem = .GetBoolValue(DocumentLongTermEarthquakeKeys.限界耐力計算_100以下)
                exSheet.SetValue(CellKeys.耐震性_限界耐力計算1, If(printItem, "■", "□"))
                printItem = .GetBoolValue(DocumentLongTermEarthquakeKeys.限界耐力計算_75以下)
                exSheet.SetValue(CellKeys.耐震性_限界耐力計算2, If(printItem, "■", "□"))
                printItem = .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_耐震等級の設計内容説明書)
                exSheet.SetValue(CellKeys.耐震性_その他の計算, If(printItem, "■", "□"))
                printItem = .GetBoolValue(DocumentLongTermEarthquakeKeys.免振建築物_その他の設計内容説明書)
                exSheet.SetValue(CellKeys.耐震性_免振建築物, If(printItem, "■", "□"))
            End With
            '設計図書の記載場所
            Dim earthquake As DocumentLongTermEarthquake = _document.LongTermEarthquake
            mountDocument(exSheet, earthquake, DescriptionGroupKeys.グループ1, DescriptionItemKeys.構造計算書, CellKeys.耐震性_設計図書_構造計算書)
            ' Up to 2 manual drawing entries, starting at 耐震性_設計図書_手入力1/手入力図書1.
            mountOtherDocument(exSheet, earthquake, DescriptionGroupKeys.グループ1, CellKeys.耐震性_設計図書_手入力図書1, 2)

            Return
        End Sub
#End Region

#Region "Virtualシートに可変の更新処理"
        ''' <summary>
        ''' Marks the variability section. When 該当なし is set, the ceiling-height box is forced to □
        ''' whatever its stored flag says, so the two boxes are never both ■.
        ''' </summary>
        Private Sub UpdateLongTermVariability(ByVal exSheet As ExcelSheet)

            With _document.LongTermVariability
                If .GetBoolValue(DocumentLongTermVariabilityKeys.該当なし) Then
                    exSheet.SetValue(CellKeys.可変性_該当なし, "■")
                    exSheet.SetValue(CellKeys.可変性_躯体天井高, "□")
                Else
                    exSheet.SetValue(CellKeys.可変性_該当なし, "□")
                    Dim printItem As Boolean = .GetBoolValue(DocumentLongTermVariabilityKeys.構造躯体_天井高2650mm以上)
                    exSheet.SetValue(CellKeys.可変性_躯体天井高, If(printItem, "■", "□"))
                End If
            End With

            '設計図書の記載場所
            Dim variability As DocumentLongTermVariability = _document.LongTermVariability
            mountDocument(exSheet, variability, DescriptionGroupKeys.グループ1, DescriptionItemKeys.矩計図, CellKeys.可変性_設計図書_矩計図)
            mountDocument(exSheet, variability, DescriptionGroupKeys.グループ1, DescriptionItemKeys.躯体天井高一覧表, CellKeys.可変性_設計図書_躯体天井高一覧表)

        End Sub
#End Region

#Region "Virtualシートに維持保全の更新処理"
        ''' <summary>
        ''' Marks the maintenance section's two Boolean boxes and its drawing locations.
        ''' </summary>
        Private Sub UpdateLongTermMaintenance(ByVal exSheet As ExcelSheet)

            With _document.LongTermMaintenance
                Dim printItem As Boolean = .GetBoolValue(DocumentLongTermMaintenanceKeys.配管補修措置_ただし書き規定適用)
                exSheet.SetValue(CellKeys.維持管理_共用配管, If(printItem, "■", "□"))
                printItem = .GetBoolValue(DocumentLongTermMaintenanceKeys.その他_設計内容説明書による)
                exSheet.SetValue(CellKeys.維持管理_その他, If(printItem, "■", "□"))
            End With

            '設計図書の記載場所
            Dim maintenance As DocumentLongTermMaintenance = _document.LongTermMaintenance
            mountDocument(exSheet, maintenance, DescriptionGroupKeys.グループ1, DescriptionItemKeys.仕様書, CellKeys.維持管理_設計図書_仕様書)
            mountDocument(exSheet, maintenance, DescriptionGroupKeys.グループ1, DescriptionItemKeys.平面図, CellKeys.維持管理_設計図書_平面図)
            mountDocument(exSheet, maintenance, DescriptionGroupKeys.グループ1, DescriptionItemKeys.設備図, CellKeys.維持管理_設計図書_設備図)
            ' Only 1 manual drawing row exists here, so only the first non-blank その他 entry is
            ' printed.
            mountOtherDocument(exSheet, maintenance, DescriptionGroupKeys.グループ1, CellKeys.維持管理_設計図書_手入力図書1, 1)

        End Sub
#End Region

#Region "Virtualシートに高齢化の更新処理"
        ''' <summary>
        ''' Marks the elderly-accessibility section. A top-level 該当なし clears every corridor, stair
        ''' and elevator cell. Otherwise each of the three parts has its own 該当なし that clears that
        ''' part's cells, or else fills them from the document.
        ''' </summary>
        Private Sub UpdateLongTermOldPerson(ByVal exSheet As ExcelSheet)

            Dim printItem As Boolean = False

            With _document.LongTermOldPerson
                If .GetBoolValue(DocumentLongTermOldPersonKeys.該当なし) Then
                    exSheet.SetValue(CellKeys.高齢者_該当なし, "■")
                    exSheet.SetValue(CellKeys.高齢者_共用廊下_該当なし, "□")
                    exSheet.SetValue(CellKeys.高齢者_共用廊下_基準, "□")
                    exSheet.SetValue(CellKeys.高齢者_共用階段_該当なし, "□")
                    exSheet.SetValue(CellKeys.高齢者_共用階段_勾配等1, "□")
                    exSheet.SetValue(CellKeys.高齢者_共用階段_勾配等2, "□")
                    exSheet.SetValue(CellKeys.高齢者_共用階段_蹴込み1, "□")
                    exSheet.SetValue(CellKeys.高齢者_共用階段_蹴込み2, "□")
                    exSheet.SetValue(CellKeys.高齢者_共用階段_形式等, "□")
                    exSheet.SetValue(CellKeys.高齢者_共用階段_基準, "□")
                    exSheet.SetValue(CellKeys.高齢者_共用階段_幅員, "□")
                    exSheet.SetValue(CellKeys.高齢者_エレベーター_該当なし, "□")
                    exSheet.SetValue(CellKeys.高齢者_エレベーター_利用, "□")
                    exSheet.SetValue(CellKeys.高齢者_エレベーター_仕様, "□")
                    exSheet.SetValue(CellKeys.高齢者_エレベーター_ホール広さ, "□")

                Else
                    exSheet.SetValue(CellKeys.高齢者_該当なし, "□")
                    If .GetBoolValue(DocumentLongTermOldPersonKeys.共用廊下_該当なし) Then
                        exSheet.SetValue(CellKeys.高齢者_共用廊下_該当なし, "■")
                        exSheet.SetValue(CellKeys.高齢者_共用廊下_基準, "□")
                    Else
                        exSheet.SetValue(CellKeys.高齢者_共用廊下_該当なし, "□")
                        printItem = .GetBoolValue(DocumentLongTermOldPersonKeys.共用廊下_基準法)
                        exSheet.SetValue(CellKeys.高齢者_共用廊下_基準, If(printItem, "■", "□"))
                    End If
                    If .GetBoolValue(DocumentLongTermOldPersonKeys.共用階段_該当なし) Then
                        exSheet.SetValue(CellKeys.高齢者_共用階段_該当なし, "■")
                        exSheet.SetValue(CellKeys.高齢者_共用階段_勾配等1, "□")
                        exSheet.SetValue(CellKeys.高齢者_共用階段_勾配等2, "□")
                        exSheet.SetValue(CellKeys.高齢者_共用階段_蹴込み1, "□")
                        exSheet.SetValue(CellKeys.高齢者_共用階段_蹴込み2, "□")
                        exSheet.SetValue(CellKeys.高齢者_共用階段_形式等, "□")
                        exSheet.SetValue(CellKeys.高齢者_共用階段_基準, "□")
                        exSheet.SetValue(CellKeys.高齢者_共用階段_幅員, "□")
                    Else
                        exSheet.SetValue(CellKeys.高齢者_共用階段_該当なし, "□")

                        ' The stair selections are stored as integers. A box is ■ only when the
                        ' stored value equals the Key of a specific FixedDatas entry, and any
                        ' other value leaves both related boxes □.
                        Dim currentValue As Integer = .GetIntValue(DocumentLongTermOldPersonKeys.共用階段_勾配等)
                        printItem = (currentValue = FixedDatas.UnitOPCStairsSlopeTypes(UnitOPCStairsSlopeTypeKeys.勾配_等級4_等級2).Key)
                        exSheet.SetValue(CellKeys.高齢者_共用階段_勾配等1, If(printItem, "■", "□"))
                        printItem = (currentValue = FixedDatas.UnitOPCStairsSlopeTypes(UnitOPCStairsSlopeTypeKeys.エレベーター利用可能).Key)
                        exSheet.SetValue(CellKeys.高齢者_共用階段_勾配等2, If(printItem, "■", "□"))

                        currentValue = .GetIntValue(DocumentLongTermOldPersonKeys.共用階段_蹴込み)
                        printItem = (currentValue = FixedDatas.UnitOPCStairsRiserTypes(UnitOPCStairsRiserTypeKeys.蹴込30mm以下).Key)
                        exSheet.SetValue(CellKeys.高齢者_共用階段_蹴込み1, If(printItem, "■", "□"))
                        printItem = (currentValue = FixedDatas.UnitOPCStairsRiserTypes(UnitOPCStairsRiserTypeKeys.エレベーター利用可能).Key)
                        exSheet.SetValue(CellKeys.高齢者_共用階段_蹴込み2, If(printItem, "■", "□"))

                        ' Only one stair-form option is printed; a stored value matching any other
                        ' form leaves the box □.
                        currentValue = .GetIntValue(DocumentLongTermOldPersonKeys.共用階段_形式等1)
                        printItem = (currentValue = FixedDatas.UnitOPCStairsFormTypes(UnitOPCStairsFormTypeKeys.最上段の食い込み).Key)
                        exSheet.SetValue(CellKeys.高齢者_共用階段_形式等, If(printItem, "■", "□"))

                        printItem = .GetBoolValue(DocumentLongTermOldPersonKeys.共用階段_基準法)
                        exSheet.SetValue(CellKeys.高齢者_共用階段_基準, If(printItem, "■", "□"))

                        printItem = .GetBoolValue(DocumentLongTermOldPersonKeys.共用階段_有効幅員900mm以上)
                        exSheet.SetValue(CellKeys.高齢者_共用階段_幅員, If(printItem, "■", "□"))

                    End If
                    If .GetBoolValue(DocumentLongTermOldPersonKeys.エレベーター_該当なし) Then
                        exSheet.SetValue(CellKeys.高齢者_エレベーター_該当なし, "■")
                        exSheet.SetValue(CellKeys.高齢者_エレベーター_利用, "□")
                        exSheet.SetValue(CellKeys.高齢者_エレベーター_仕様, "□")
                        exSheet.SetValue(CellKeys.高齢者_エレベーター_ホール広さ, "□")
                    Else
                        exSheet.SetValue(CellKeys.高齢者_エレベーター_該当なし, "□")
                        ' The use box is ■ if 利用1 equals the elevator-reach option. Only when it
                        ' does not is 利用2 compared with the stair-reach option, so either match
                        ' marks the box.
                        Dim currentValue As Integer = .GetIntValue(DocumentLongTermOldPersonKeys.エレベーター_利用1)
                        printItem = (currentValue = FixedDatas.UnitOPCElevatorUseTypes(UnitOPCElevatorUseTypeKeys.エレベーターを利用し到達できる).Key)
                        If Not printItem Then
                            currentValue = .GetIntValue(DocumentLongTermOldPersonKeys.エレベーター_利用2)
                            printItem = (currentValue = FixedDatas.UnitOPCElevatorUseTypes(UnitOPCElevatorUseTypeKeys.共用階段を利用し到達できる).Key)
                        End If
                        exSheet.SetValue(CellKeys.高齢者_エレベーター_利用, If(printItem, "■", "□"))

                        ' The spec box checks only 仕様1 against the 800mm doorway option.
                        currentValue = .GetIntValue(DocumentLongTermOldPersonKeys.エレベーター_仕様1)
                        printItem = (currentValue = FixedDatas.UnitOPCElevatorSpecTypes(UnitOPCElevatorSpecTypeKeys.出入口幅800mm以上).Key)
                        exSheet.SetValue(CellKeys.高齢者_エレベーター_仕様, If(printItem, "■", "□"))

                        printItem = .GetBoolValue(DocumentLongTermOldPersonKeys.エレベーター_ホールの広さ)
                        exSheet.SetValue(CellKeys.高齢者_エレベーター_ホール広さ, If(printItem, "■", "□"))
                    End If
                End If
            End With


            '設計図書の記載場所
            Dim oldPerson As DocumentLongTermOldPerson = _document.LongTermOldPerson
            ' Drawing locations for this section cover five fixed drawing kinds plus up to 2
            ' manual entries.
            mountDocument(exSheet, oldPerson, DescriptionGroupKeys.グループ1, DescriptionItemKeys.仕上表, CellKeys.高齢者_設計図書_仕上表)
            mountDocument(exSheet, oldPerson, DescriptionGroupKeys.グループ1, DescriptionItemKeys.平面図, CellKeys.高齢者_設計図書_平面図)
            mountDocument(exSheet, oldPerson, DescriptionGroupKeys.グループ1, DescriptionItemKeys.矩計図, CellKeys.高齢者_設計図書_矩計図)
            mountDocument(exSheet, oldPerson, DescriptionGroupKeys.グループ1, DescriptionItemKeys.階段図, CellKeys.高齢者_設計図書_階段図)
            mountDocument(exSheet, oldPerson, DescriptionGroupKeys.グループ1, DescriptionItemKeys.EV図, CellKeys.高齢者_設計図書_EV図)
            mountOtherDocument(exSheet, oldPerson, DescriptionGroupKeys.グループ1, CellKeys.高齢者_設計図書_手入力図書1, 2)

        End Sub
#End Region

#Region "Virtualシートに省エネルギーの更新処理"
        ''' <summary>
        ''' Marks the single energy-saving box from one Boolean. This section has no
        ''' drawing-location or certificate cells.
        ''' </summary>
        Private Sub UpdateLongTermEco(ByVal exSheet As ExcelSheet)

            Dim printItem As Boolean = False

            With _document.LongTermEco
                printItem = .GetBoolValue(DocumentLongTermEcoKeys.設計内容説明書による)
                exSheet.SetValue(CellKeys.省エネルギー_設計図書による, If(printItem, "■", "□"))
            End With

        End Sub
#End Region

#Region "Virtualシートに認定書等の更新処理"
        ''' <summary>
        ''' Writes the queued certificates into the rows from the 認定事項 cell's row down to the 最終行
        ''' cell's row, one record per row in list order. Rows with no record get an empty name and
        ''' number and □ boxes. Records beyond the last row are not printed.
        ''' </summary>
        Private Sub UpdateCertificate(ByVal exSheet As ExcelSheet)
            Dim startRow As Integer = exSheet.GetRow(CellKeys.認定書等_認定事項)
            Dim endRow As Integer = exSheet.GetRow(CellKeys.認定書等_最終行)
            ' The loop runs 0 To rowCount inclusive, so it covers endRow - startRow + 1 rows; for
            ' example, start row 40 and end row 44 give five rows.
            Dim rowCount As Integer = endRow - startRow

            For count As Integer = 0 To rowCount
                ' True while count is a valid list index. With two records, counts 0 and 1 print
                ' them and the rest are blanked.
                If _certificates.Count - 1 >= count Then
                    Dim certificate As PrintSheetOfLongTermSecurity.certificate = _certificates(count)
                    ' count is passed as the row offset from each column key's cell, and 0 keeps
                    ' the same column.
                    exSheet.SetValue(CellKeys.認定書等_認定事項, count, 0, certificate.ItemName)
                    exSheet.SetValue(CellKeys.認定書等_型式性能確認書, count, 0, If(certificate.IsConfirmation, "■", "□"))
                    exSheet.SetValue(CellKeys.認定書等_同等性証明, count, 0, If(certificate.IsEquivalence, "■", "□"))
                    exSheet.SetValue(CellKeys.認定書等_番号, count, 0, certificate.Number)
                Else
                    exSheet.SetValue(CellKeys.認定書等_認定事項, count, 0, "")
                    exSheet.SetValue(CellKeys.認定書等_型式性能確認書, count, 0, "□")
                    exSheet.SetValue(CellKeys.認定書等_同等性証明, count, 0, "□")
                    exSheet.SetValue(CellKeys.認定書等_番号, count, 0, "")
                End If
            Next

        End Sub
#End Region

#Region "対象のグループか判定"
        Private Function isTargetGroup(ByVal currentGroup As Group) As Boolean
            Dim result As Boolean = True
            If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                result = False
                For Each room As ZALLALOR.DiagramRoom In currentGroup.UnitList
                    For Each modifyRoom As ModifyRoom In _document.ModifyRooms
                        If modifyRoom.CurrentRoom IsNot Nothing AndAlso room.Text = modifyRoom.CurrentRoom.Text Then
                            result = True
                            Exit For
                        End If
                    Next
                Next
            End If
            Return result
        End Function
#End Region

#Region "設計内容説明書 設計図書の記載場所（図面）"

        ''' <summary>
        ''' Marks one drawing-location box. It is ■ only when the group's dictionary has the key and
        ''' the stored value's ToString is exactly "True". A Boolean True gives that string; a
        ''' missing key, False or any other text gives □.
        ''' </summary>
        Private Sub mountDocument(ByVal exSheet As ExcelSheet, ByVal docs As SimpleDocumentBase, ByVal GroupKey As DescriptionGroupKeys, ByVal docKey As DescriptionItemKeys, ByVal targetCellkey As Integer)
            With docs.DescriptionItems(GroupKey)
                If .ContainsKey(docKey) = True AndAlso .Item(docKey).ToString = "True" Then
                    exSheet.SetValue(targetCellkey, "■")
                Else
                    exSheet.SetValue(targetCellkey, "□")
                End If
            End With

        End Sub
#End Region

#Region "設計内容説明書 設計図書の記載場所 その他記載"

        ''' <summary>
        ''' Writes up to three non-blank その他 entries (その他, その他2, その他3, in that order) into
        ''' consecutive rows, starting at offset 0 from targetCellKey. Each row also gets ■ in the
        ''' cell one key lower, which is the matching checkbox column. Entries that are blank after
        ''' trimming are skipped, and later ones move up, so rows stay packed.
        ''' </summary>
        Private Sub mountOtherDocument(ByVal exSheet As ExcelSheet, ByVal docs As SimpleDocumentBase, ByVal GroupKey As DescriptionGroupKeys, ByVal targetCellKey As Integer, Optional ByVal maxRows As Integer = 3)
            ' Counts rows written so far. It is both the next row offset and the check against
            ' maxRows.
            Dim rowCount As Integer = 0

            With docs.DescriptionItems(GroupKey)
                ' With maxRows 2 and all three entries non-blank, the first two go to offsets 0
                ' and 1 and その他3 is dropped. Nothing is written for rows that get no entry.
                If .ContainsKey(DescriptionItemKeys.その他) = True AndAlso .Item(DescriptionItemKeys.その他).ToString.Trim.Length > 0 And maxRows > rowCount Then
                    ' targetCellKey - 1 relies on the CellKeys layout where each 手入力 checkbox key
                    ' sits directly below its 手入力図書 key.
                    exSheet.SetValue(targetCellKey - 1, rowCount, 0, "■")
                    exSheet.SetValue(targetCellKey, rowCount, 0, .Item(DescriptionItemKeys.その他).ToString)
                    rowCount += 1
                End If

                If .ContainsKey(DescriptionItemKeys.その他2) = True AndAlso .Item(DescriptionItemKeys.その他2).ToString.Trim.Length > 0 And maxRows > rowCount Then
                    exSheet.SetValue(targetCellKey - 1, rowCount, 0, "■")
                    exSheet.SetValue(targetCellKey, rowCount, 0, .Item(DescriptionItemKeys.その他2).ToString)
                    rowCount += 1
                End If

                If .ContainsKey(DescriptionItemKeys.その他3) = True AndAlso .Item(DescriptionItemKeys.その他3).ToString.Trim.Length > 0 And maxRows > rowCount Then
                    exSheet.SetValue(targetCellKey - 1, rowCount, 0, "■")
                    exSheet.SetValue(targetCellKey, rowCount, 0, .Item(DescriptionItemKeys.その他3).ToString)
                    rowCount += 1
                End If

            End With
        End Sub

#End Region

    End Class
End Namespace
