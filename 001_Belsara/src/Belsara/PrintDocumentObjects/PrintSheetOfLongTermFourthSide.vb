' Fills the fourth sheet of a long-term document print. It reads settings from the document's
' LongTermEco object and writes them into a virtual Excel sheet, mostly as ■/□ check marks
' addressed by the private CellKeys values. UpdateVirtualExcelSheet drives the work: it writes the
' header and footer, then the insulation section, then the primary-energy section. Within each
' section a few top-level choices decide which detail flags are read at all and which are forced
' to □: certificate use, performance versus specification criterion, climate region and
' construction type. After each block's check marks, mountDocument and mountOtherDocument list
' that block's drawings, sharing a current counter that is reset to zero before each new block.
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects
Imports Belsara.VirtualExcel

Namespace Belsara.PrintDocumentObjects
    ''' <summary>
    ''' Print sheet for the fourth side. It keeps its own reference to the owning print document so
    ''' that BookBase and SheetName can reach it. It is marked Serializable, so its instance fields
    ''' take part when the sheet object is serialized.
    ''' </summary>
    <Serializable()>
    Public Class PrintSheetOfLongTermFourthSide
        Inherits PrintSheetBase

        ''' <summary>
        ''' Keys passed to ExcelSheet.SetValue to name target cells, grouped in numeric blocks:
        ''' 8000s for insulation, 8100s for primary-energy basics, 8200s for the envelope and 8300s
        ''' for equipment. Each 記載図書 key is handed to every mountDocument call of its block as the
        ''' block's shared start key rather than written as a single check box.
        ''' </summary>
        Private Enum CellKeys
            ''' <summary> 断熱_地域区分 </summary>
            断熱_地域区分 = 8000
            ''' <summary> 断熱_認定書等の活用_住宅 </summary>
            断熱_認定書等の活用_住宅 = 8010
            ''' <summary> 断熱_認定書等の活用_住宅の部分 </summary>
            断熱_認定書等の活用_住宅の部分 = 8011
            ''' <summary> 断熱_性能基準 </summary>
            断熱_性能基準 = 8020
            ''' <summary> 断熱_仕様基準 </summary>
            断熱_仕様基準 = 8021
            ''' <summary> 断熱_性能基準_外皮平均熱貫流率_適合 </summary>
            断熱_性能基準_外皮平均熱貫流率_適合 = 8030
            ''' <summary> 断熱_性能基準_平均日射熱取得率_適合 </summary>
            断熱_性能基準_平均日射熱取得率_適合 = 8031
            ''' <summary> 断熱_結露防止_繊維系断熱材 </summary>
            断熱_結露防止_繊維系断熱材 = 8040
            ''' <summary> 断熱_結露防止_防湿層_設置 </summary>
            断熱_結露防止_防湿層_設置 = 8050
            ''' <summary> 断熱_結露防止_防湿層_除外規定適用 </summary>
            断熱_結露防止_防湿層_除外規定適用 = 8051
            ''' <summary> 断熱_結露防止_防湿層_認定書の活用 </summary>
            断熱_結露防止_防湿層_認定書の活用 = 8052
            ''' <summary> 断熱_結露防止_通気層_設置 </summary>
            断熱_結露防止_通気層_設置 = 8060
            ''' <summary> 断熱_結露防止_通気層_除外規定適用 </summary>
            断熱_結露防止_通気層_除外規定適用 = 8061
            ''' <summary> 断熱_結露防止_通気層_認定書の活用 </summary>
            断熱_結露防止_通気層_認定書の活用 = 8062
            ''' <summary> 断熱_結露防止_断熱材の施工 </summary>
            断熱_結露防止_断熱材の施工 = 8070
            ''' <summary> 断熱_熱橋部対策_断熱補強有り </summary>
            断熱_熱橋部対策_断熱補強有り = 8080
            ''' <summary> 断熱_熱橋部対策_認定書等 </summary>
            断熱_熱橋部対策_認定書等 = 8081
            ''' <summary> 断熱_熱橋部対策_除外規定適用 </summary>
            断熱_熱橋部対策_除外規定適用 = 8082
            ''' <summary> 断熱_記載図書 </summary>
            断熱_記載図書 = 8090

            ''' <summary> 一次エネルギー_認定書等_活用 </summary>
            一次エネルギー_認定書等_活用 = 8110
            ''' <summary> 一次エネルギー_認定書等_活用_住戸部分 </summary>
            一次エネルギー_認定書等_活用_住戸部分 = 8111
            ''' <summary> 一次エネルギー_基本_適用基準_性能基準 </summary>
            一次エネルギー_基本_適用基準_性能基準 = 8120
            ''' <summary> 一次エネルギー_基本_適用基準_住戸評価 </summary>
            一次エネルギー_基本_適用基準_住戸評価 = 8121
            ''' <summary> 一次エネルギー_基本_適用基準_住棟評価_単位住戸の合計 </summary>
            一次エネルギー_基本_適用基準_住棟評価_単位住戸の合計 = 8122
            ''' <summary> 一次エネルギー_基本_適用基準_住棟評価_単位住戸の合計共用部 </summary>
            一次エネルギー_基本_適用基準_住棟評価_単位住戸の合計共用部 = 8123
            ''' <summary> 一次エネルギー_基本_適用基準_仕様基準 </summary>
            一次エネルギー_基本_適用基準_仕様基準 = 8124
            ''' <summary> 一次エネルギー_基本_面積_床面積合計_Web </summary>
            一次エネルギー_基本_面積_床面積合計_Web = 8130
            ''' <summary> 一次エネルギー_基本_面積_主居室面積_Web </summary>
            一次エネルギー_基本_面積_主居室面積_Web = 8131
            ''' <summary> 一次エネルギー_基本_面積_その他居室_Web </summary>
            一次エネルギー_基本_面積_その他居室_Web = 8132
            ''' <summary> 一次エネルギー_基本_記載図書 </summary>
            一次エネルギー_基本_記載図書 = 8190

            ''' <summary> 一次エネルギー_外皮_性能基準 </summary>
            一次エネルギー_外皮_性能基準 = 8200
            ''' <summary> 一次エネルギー_外皮_仕様基準 </summary>
            一次エネルギー_外皮_仕様基準 = 8201
            ''' <summary> 一次エネルギー_外皮_断熱性能等_Web </summary>
            一次エネルギー_外皮_断熱性能等_Web = 8202
            ''' <summary> 一次エネルギー_外皮_記載図書 </summary>
            一次エネルギー_外皮_記載図書 = 8290

            ''' <summary> 一次エネルギー_暖冷房_暖房方式_Web </summary>
            一次エネルギー_暖冷房_暖房方式_Web = 8300
            ''' <summary> 一次エネルギー_暖冷房_冷房方式_Web </summary>
            一次エネルギー_暖冷房_冷房方式_Web = 8301
            ''' <summary> 一次エネルギー_換気_換気設備方式_Web </summary>
            一次エネルギー_換気_換気設備方式_Web = 8310
            ''' <summary> 一次エネルギー_換気_熱交換型換気設備_Web </summary>
            一次エネルギー_換気_熱交換型換気設備_Web = 8311
            ''' <summary> 一次エネルギー_給湯_給湯熱源機_Web </summary>
            一次エネルギー_給湯_給湯熱源機_Web = 8320
            ''' <summary> 一次エネルギー_給湯_配管_Web </summary>
            一次エネルギー_給湯_配管_Web = 8321
            ''' <summary> 一次エネルギー_給湯_水栓_Web </summary>
            一次エネルギー_給湯_水栓_Web = 8322
            ''' <summary> 一次エネルギー_給湯_浴槽_Web </summary>
            一次エネルギー_給湯_浴槽_Web = 8323
            ''' <summary> 一次エネルギー_給湯_太陽熱給湯_Web </summary>
            一次エネルギー_給湯_太陽熱給湯_Web = 8324
            ''' <summary> 一次エネルギー_照明_照明設備_Web </summary>
            一次エネルギー_照明_照明設備_Web = 8330
            ''' <summary> 一次エネルギー_発電_太陽光発電の採用_Web </summary>
            一次エネルギー_発電_太陽光発電の採用_Web = 8340
            ''' <summary> 一次エネルギー_発電_コージェネレーション_Web </summary>
            一次エネルギー_発電_コージェネレーション_Web = 8341
            ''' <summary> 一次エネルギー_共用部_空調設備_Web </summary>
            一次エネルギー_共用部_空調設備_Web = 8350
            ''' <summary> 一次エネルギー_共用部_換気設備_Web </summary>
            一次エネルギー_共用部_換気設備_Web = 8351
            ''' <summary> 一次エネルギー_共用部_照明設備_Web </summary>
            一次エネルギー_共用部_照明設備_Web = 8352
            ''' <summary> 一次エネルギー_共用部_給湯設備_Web </summary>
            一次エネルギー_共用部_給湯設備_Web = 8353
            ''' <summary> 一次エネルギー_共用部_昇降機_Web </summary>
            一次エネルギー_共用部_昇降機_Web = 8354
            ''' <summary> 一次エネルギー_共用部_エネルギー利用効率化設備_Web </summary>
            一次エネルギー_共用部_エネルギー利用効率化設備_Web = 8355
            ''' <summary> 一次エネルギー_暖冷房等_記載図書 </summary>
            一次エネルギー_暖冷房等_記載図書 = 8390


        End Enum
        ''' <summary>
        ''' The owning print document exactly as received by the constructor. BookBase returns it,
        ''' and SheetName reads the construction type through it.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>
        ''' Passes both arguments on to the base class and also keeps the document locally, because
        ''' BookBase is overridden to return that stored field.
        ''' </summary>
        Sub New(ByVal printDocumentOfLongTerm As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber)
            MyBase.New(printDocumentOfLongTerm, pageNumber)
            _parentBookObject = printDocumentOfLongTerm
        End Sub
        ''' <summary>
        ''' Returns the same object that was passed to the constructor.
        ''' </summary>
        Public Overrides ReadOnly Property BookBase As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        ''' <summary>
        ''' Chooses the template sheet by construction type: a reinforced-concrete (鉄筋) building
        ''' gets the RC variant and every other type gets the plain one.
        ''' partLongTermThermalInsulation makes the same test to decide whether to fill the cells
        ''' that exist only for RC.
        ''' </summary>
        Public Overrides ReadOnly Property SheetName As String
            Get
                If _parentBookObject.Document.ApplicationBuilding.GetConstructionType(False) = ConstructionTypeKeys.鉄筋 Then
                    Return "第四面RC造221001"
                Else
                    Return "第四面221001"
                End If

            End Get
        End Property
        ''' <summary>
        ''' Runs the base setup first, then switches the page to fit-to-width printing.
        ''' </summary>
        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)
            MyBase.UpdateWorkSheet(workSheet)
            With workSheet
                ' In Excel, FitToPagesWide and FitToPagesTall only take effect once Zoom is False,
                ' so this assignment has to come before them.
                .PageSetup.Zoom = False '拡大/縮小比率を解除

                '用紙にあわせて縮小印刷設定
                .PageSetup.FitToPagesWide = 1
                ' False leaves the page height unlimited. The sheet shrinks to one page wide but
                ' may run over as many pages tall as it needs.
                .PageSetup.FitToPagesTall = False
            End With
        End Sub

        ''' <summary>
        ''' Fills the virtual sheet in a fixed order: header and footer, then the insulation block,
        ''' then the primary-energy block. It always returns True; the part methods return nothing,
        ''' so nothing here can report a failure.
        ''' </summary>
        Public Overloads Overrides Function UpdateVirtualExcelSheet( _
                ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            HeaderFooterWrite(exSheet)              '{ヘッダー|フッダー}書き込み

            partLongTermThermalInsulation(exSheet)      '断熱及び構造の安全に係る基準概要

            partLongTermPrimaryEnergy(exSheet)          '一次エネルギー消費量等級（住宅）概要

            Return True
        End Function

        ''' <summary>
        ''' 断熱及び構造の安全に係る基準概要
        ''' </summary>
        ''' <param name="exSheet">Excelシート</param>
        Private Sub partLongTermThermalInsulation(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet)
            ' Fills the insulation block. The dwelling's certificate flag gates the applied
            ' criteria: when it is set, neither the performance nor the specification criterion is
            ' read, so both criterion boxes and both UA/ηA boxes print □. tmp is reused as scratch
            ' space for each flag in turn.
            Dim tmp As Boolean = False
            ' _document comes from the base class, and LongTermEco supplies every flag and value
            ' read below.
            Dim longTermEco As DocumentLongTermEco = _document.LongTermEco
            With longTermEco

                '断熱等性能等級の　(3)地域区分
                Dim chiki As Integer = .GetIntValue(DocumentLongTermEcoKeys.断熱等性能等級_地域区分)
                ' The region number is written as plain text. The same value later decides which
                ' performance sub-items are read and whether the condensation group is read at
                ' all.
                exSheet.SetValue(CellKeys.断熱_地域区分, chiki.ToString)

                '断熱等性能等級 認定書等の活用(住宅)
                tmp = .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_認定書等_活用)
                ' Kept separately because the next read overwrites tmp; this value decides whether
                ' the two criterion flags are read.
                Dim sintikukantuyomi As Boolean = tmp
                ' ■ marks a checked box and □ an unchecked one. Every flag on this sheet is
                ' written with this pair.
                exSheet.SetValue(CellKeys.断熱_認定書等の活用_住宅, IIf(tmp, "■", "□"))
                '断熱等性能等級 認定書等の活用(住宅の部分)
                tmp = .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_認定書等_活用_住宅部分)
                exSheet.SetValue(CellKeys.断熱_認定書等の活用_住宅の部分, IIf(tmp, "■", "□"))

                Dim blnSeiNou As Boolean = False
                Dim blnSiyo As Boolean = False
                ' Both criteria stay False when a certificate is used. Only when it is not used
                ' are the stored choices read; both may then be True, and each box is written on
                ' its own.
                If sintikukantuyomi = False Then
                    '断熱等性能等級 適用する基準(性能基準)
                    blnSeiNou = .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_新基準_適用基準_性能基準)
                    '断熱等性能等級 適用する基準(仕様基準)
                    blnSiyo = .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_新基準_適用基準_仕様基準)
                End If
                ' Under the performance criterion the two sub-items depend on the climate region.
                ' Region 6 reads both the UA and ηA flags. Region 8 forces UA to □ and reads ηA.
                ' Region 3 reads UA and forces ηA to □.
                If blnSeiNou Then
                    '性能基準
                    exSheet.SetValue(CellKeys.断熱_性能基準, "■") 'セット
                    '①外皮平均熱貫流率（ＵＡ値）又は、
                    If chiki <= 7 Then
                        tmp = .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_新基準_UAの基準に適合)
                        exSheet.SetValue(CellKeys.断熱_性能基準_外皮平均熱貫流率_適合, IIf(tmp, "■", "□")) 'セット
                    Else
                        '地域区分8に対しては省略
                        exSheet.SetValue(CellKeys.断熱_性能基準_外皮平均熱貫流率_適合, "□") 'セット
                    End If

                    '②平均日射熱取得率（冷房期）ηＡ値
                    If chiki >= 5 Then
                        tmp = .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_新基準_ηAの基準に適合)
                        exSheet.SetValue(CellKeys.断熱_性能基準_平均日射熱取得率_適合, IIf(tmp, "■", "□")) 'セット
                    Else
                        '地域区分4以下は省略
                        exSheet.SetValue(CellKeys.断熱_性能基準_平均日射熱取得率_適合, "□") 'セット
                    End If
                Else
                    ' Without the performance criterion, its box and both sub-item boxes are
                    ' cleared together, so a sub-item never shows ■ under an unchecked parent.
                    exSheet.SetValue(CellKeys.断熱_性能基準, "□") 'セット
                    exSheet.SetValue(CellKeys.断熱_性能基準_外皮平均熱貫流率_適合, "□") 'セット
                    exSheet.SetValue(CellKeys.断熱_性能基準_平均日射熱取得率_適合, "□") 'セット
                End If

                '断熱等性能等級 仕様基準
                tmp = blnSiyo
                ' blnSiyo is read only when no certificate is used, so this box is always □
                ' whenever the certificate box is ■.
                exSheet.SetValue(CellKeys.断熱_仕様基準, IIf(tmp, "■", "□")) 'セット

                '断熱等性能等級 繊維系断熱材
                If chiki > 0 AndAlso .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_繊維系断熱材) Then '外皮のコテで繊維系断熱材が設置しているか
                    ' Reached only when the region is above zero and the fibrous-insulation flag
                    ' is set. The three vapour-barrier options are then read separately, so more
                    ' than one can show ■. With region 0 the whole group is cleared even if the
                    ' flag is set.
                    exSheet.SetValue(CellKeys.断熱_結露防止_繊維系断熱材, "■")
                    '防湿層_設置
                    tmp = .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_防湿層_設置)
                    exSheet.SetValue(CellKeys.断熱_結露防止_防湿層_設置, IIf(tmp, "■", "□"))
                    '防湿層_除外規定適用
                    tmp = .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_防湿層_除外規定適用)
                    exSheet.SetValue(CellKeys.断熱_結露防止_防湿層_除外規定適用, IIf(tmp, "■", "□"))
                    '防湿層_認定書の活用
                    tmp = .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_防湿層_認定書の活用)
                    exSheet.SetValue(CellKeys.断熱_結露防止_防湿層_認定書の活用, IIf(tmp, "■", "□"))
                Else
                    ' Fibrous insulation is not marked here, so the barrier boxes are cleared
                    ' whatever their stored values are.
                    exSheet.SetValue(CellKeys.断熱_結露防止_繊維系断熱材, "□")
                    exSheet.SetValue(CellKeys.断熱_結露防止_防湿層_設置, "□")
                    exSheet.SetValue(CellKeys.断熱_結露防止_防湿層_除外規定適用, "□")
                    exSheet.SetValue(CellKeys.断熱_結露防止_防湿層_認定書の活用, "□")
                End If

                '通気層_設置
                tmp = .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_通気層_設置)
                ' Unlike the vapour-barrier boxes, the ventilation-layer boxes are written from
                ' their flags regardless of region, criterion or fibrous insulation.
                exSheet.SetValue(CellKeys.断熱_結露防止_通気層_設置, IIf(tmp, "■", "□"))

                '通気層_除外規定適用
                tmp = .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_通気層_除外規定適用)
                exSheet.SetValue(CellKeys.断熱_結露防止_通気層_除外規定適用, IIf(tmp, "■", "□"))

                '通気層_認定書の活用
                tmp = .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_通気層_認定書の活用)
                exSheet.SetValue(CellKeys.断熱_結露防止_通気層_認定書の活用, IIf(tmp, "■", "□"))

                ' The construction and thermal-bridge items are written only for reinforced
                ' concrete, using the same test SheetName uses to pick the RC template. For every
                ' other construction type these cells are not written here at all.
                If _document.ApplicationBuilding.GetConstructionType(False) = ConstructionTypeKeys.鉄筋 Then
                    '断熱等性能等級 断熱材の施工
                    tmp = .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_結露防止_断熱材の施工)
                    exSheet.SetValue(CellKeys.断熱_結露防止_断熱材の施工, IIf(tmp, "■", "□"))

                    '断熱等性能等級 熱橋部対策
                    tmp = .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_熱橋部対策_断熱補強有り)
                    ' The three thermal-bridge options are read and written separately, so any
                    ' combination of them can show ■.
                    exSheet.SetValue(CellKeys.断熱_熱橋部対策_断熱補強有り, IIf(tmp, "■", "□"))
                    tmp = .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_熱橋部対策_認定書等)
                    exSheet.SetValue(CellKeys.断熱_熱橋部対策_認定書等, IIf(tmp, "■", "□"))
                    tmp = .GetBoolValue(DocumentLongTermEcoKeys.断熱等性能等級_熱橋部対策_除外規定適用)
                    exSheet.SetValue(CellKeys.断熱_熱橋部対策_除外規定適用, IIf(tmp, "■", "□"))

                End If

            End With

            ' Counter shared by this block's drawing calls. Each call gets the same group, the
            ' same start key and this variable, in the fixed order below, so reordering these
            ' lines changes which position each drawing type is handed.
            Dim current As Integer = 0

            '断熱等性能記載図書　ループ
            mountDocument(exSheet, longTermEco, DescriptionGroupKeys.グループ1, DescriptionItemKeys.仕上表, CellKeys.断熱_記載図書, current)  '仕上げ表
            mountDocument(exSheet, longTermEco, DescriptionGroupKeys.グループ1, DescriptionItemKeys.平面図, CellKeys.断熱_記載図書, current)  '平面図
            mountDocument(exSheet, longTermEco, DescriptionGroupKeys.グループ1, DescriptionItemKeys.立面図, CellKeys.断熱_記載図書, current)  '立面図
            mountDocument(exSheet, longTermEco, DescriptionGroupKeys.グループ1, DescriptionItemKeys.矩計図, CellKeys.断熱_記載図書, current)  '矩計図
            mountDocument(exSheet, longTermEco, DescriptionGroupKeys.グループ1, DescriptionItemKeys.建具表, CellKeys.断熱_記載図書, current)   '建具表
            mountDocument(exSheet, longTermEco, DescriptionGroupKeys.グループ1, DescriptionItemKeys.計算書, CellKeys.断熱_記載図書, current)   '計算書
            mountDocument(exSheet, longTermEco, DescriptionGroupKeys.グループ1, DescriptionItemKeys.温熱係数表, CellKeys.断熱_記載図書, current) '温熱係数表
            mountDocument(exSheet, longTermEco, DescriptionGroupKeys.グループ1, DescriptionItemKeys.断熱範囲図, CellKeys.断熱_記載図書, current) '断熱範囲図
            'その他
            mountOtherDocument(exSheet, longTermEco, DescriptionGroupKeys.グループ1, CellKeys.断熱_記載図書, current, 2)
        End Sub

        ''' <summary>
        ''' 一次エネルギー消費量等級（住宅）概要
        ''' </summary>
        ''' <param name="exSheet">Excelシート</param>
        Private Sub partLongTermPrimaryEnergy(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet)
            ' Fills the primary-energy block. Two flags read near the top gate nearly every later
            ' box: JiteBusiEyukaHouse for the performance criterion and JiteBusiHiuseKijun for the
            ' specification criterion. blnZiteTanIsGoukeibu carries the evaluation-method choice
            ' forward to the common-area boxes. All three are declared outside the With blocks so
            ' they keep their values across the separate With blocks and drawing loops below.
            Dim tmp As Boolean = False
            Dim strTmp As String = ""
            Dim current As Integer = 0
            Dim longTermEco As DocumentLongTermEco = _document.LongTermEco
            Dim JiteBusiEyukaHouse As Boolean = False
            Dim JiteBusiHiuseKijun As Boolean = False
            Dim blnZiteTanIsGoukeibu As Boolean = False
            With longTermEco
                '認定書等の活用
                tmp = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_認定書等_活用)
                ' Saved before tmp is reused. When a certificate is used, both criteria stay False
                ' and every box that depends on them prints □.
                Dim JiteBusiEcha As Boolean = tmp
                exSheet.SetValue(CellKeys.一次エネルギー_認定書等_活用, IIf(tmp, "■", "□"))
                '認定書等の活用(住戸の部分)
                tmp = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_認定書等_活用_住宅部分)
                exSheet.SetValue(CellKeys.一次エネルギー_認定書等_活用_住戸部分, IIf(tmp, "■", "□"))

                If JiteBusiEcha = False Then
                    '適用する基準(性能基準)
                    JiteBusiEyukaHouse = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_適用する基準_性能基準)
                    '適用する基準(仕様基準)
                    JiteBusiHiuseKijun = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_適用する基準_仕様基準)

                End If

                tmp = JiteBusiEyukaHouse
                exSheet.SetValue(CellKeys.一次エネルギー_基本_適用基準_性能基準, IIf(tmp, "■", "□"))
                ' The three evaluation methods are tested in a fixed priority, and at most one is
                ' marked ■. If several are stored as True, 住戸評価 wins, then 単位住戸の合計, then 合計共用部.
                ' Only the third choice sets blnZiteTanIsGoukeibu.
                If JiteBusiEyukaHouse Then

                    If .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_適用する基準_住戸評価) Then
                        '住戸評価が選択されている場合
                        exSheet.SetValue(CellKeys.一次エネルギー_基本_適用基準_住戸評価, "■") 'セット
                        exSheet.SetValue(CellKeys.一次エネルギー_基本_適用基準_住棟評価_単位住戸の合計, "□") 'セット
                        exSheet.SetValue(CellKeys.一次エネルギー_基本_適用基準_住棟評価_単位住戸の合計共用部, "□") 'セット
                    ElseIf .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_適用する基準_住棟評価_単位住戸の合計) Then

                        '単位住戸の合計が選択されている場合
                        exSheet.SetValue(CellKeys.一次エネルギー_基本_適用基準_住戸評価, "□") 'セット
                        exSheet.SetValue(CellKeys.一次エネルギー_基本_適用基準_住棟評価_単位住戸の合計, "■") 'セット
                        exSheet.SetValue(CellKeys.一次エネルギー_基本_適用基準_住棟評価_単位住戸の合計共用部, "□") 'セット

                    ElseIf .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_適用する基準_住棟評価_単位住戸の合計共用部) Then
                        '単位住戸の合計共用部が選択されている場合
                        exSheet.SetValue(CellKeys.一次エネルギー_基本_適用基準_住戸評価, "□") 'セット
                        exSheet.SetValue(CellKeys.一次エネルギー_基本_適用基準_住棟評価_単位住戸の合計, "□") 'セット
                        exSheet.SetValue(CellKeys.一次エネルギー_基本_適用基準_住棟評価_単位住戸の合計共用部, "■") 'セット
                        ' Remembered here because the common-area equipment boxes further down are
                        ' read only for this evaluation method.
                        blnZiteTanIsGoukeibu = True
                    Else
                        '住戸評価、単位住戸の合計、単位住戸の合計共有部のどれにも
                        '該当していない場合
                        exSheet.SetValue(CellKeys.一次エネルギー_基本_適用基準_住戸評価, "□") 'セット
                        exSheet.SetValue(CellKeys.一次エネルギー_基本_適用基準_住棟評価_単位住戸の合計, "□") 'セット
                        exSheet.SetValue(CellKeys.一次エネルギー_基本_適用基準_住棟評価_単位住戸の合計共用部, "□") 'セット

                    End If
                Else
                    ' Without the performance criterion none of the evaluation methods apply, so
                    ' all three boxes are cleared.
                    exSheet.SetValue(CellKeys.一次エネルギー_基本_適用基準_住戸評価, "□") 'セット
                    exSheet.SetValue(CellKeys.一次エネルギー_基本_適用基準_住棟評価_単位住戸の合計, "□") 'セット
                    exSheet.SetValue(CellKeys.一次エネルギー_基本_適用基準_住棟評価_単位住戸の合計共用部, "□") 'セット
                End If

                tmp = JiteBusiHiuseKijun
                exSheet.SetValue(CellKeys.一次エネルギー_基本_適用基準_仕様基準, IIf(tmp, "■", "□"))
                ' The three floor-area items belong to the performance criterion only. Under the
                ' specification criterion alone, or with a certificate, they print □.
                If JiteBusiEyukaHouse Then
                    '床面積合計
                    tmp = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_面積_床面積合計_Web)
                    exSheet.SetValue(CellKeys.一次エネルギー_基本_面積_床面積合計_Web, IIf(tmp, "■", "□")) 'セット

                    '主居室の床面積
                    tmp = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_面積_主居室面積_Web)
                    exSheet.SetValue(CellKeys.一次エネルギー_基本_面積_主居室面積_Web, IIf(tmp, "■", "□")) 'セット

                    'その他の居室の床面積
                    tmp = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_面積_その他居室_Web)
                    exSheet.SetValue(CellKeys.一次エネルギー_基本_面積_その他居室_Web, IIf(tmp, "■", "□")) 'セット

                Else
                    exSheet.SetValue(CellKeys.一次エネルギー_基本_面積_床面積合計_Web, "□")
                    exSheet.SetValue(CellKeys.一次エネルギー_基本_面積_主居室面積_Web, "□")
                    exSheet.SetValue(CellKeys.一次エネルギー_基本_面積_その他居室_Web, "□")
                End If

            End With

            '基本情報　ループ
            mountDocument(exSheet, longTermEco, DescriptionGroupKeys.グループ2, DescriptionItemKeys.仕上表, CellKeys.一次エネルギー_基本_記載図書, current)  '仕上げ表
            mountDocument(exSheet, longTermEco, DescriptionGroupKeys.グループ2, DescriptionItemKeys.仕様書, CellKeys.一次エネルギー_基本_記載図書, current) '仕様書
            mountDocument(exSheet, longTermEco, DescriptionGroupKeys.グループ2, DescriptionItemKeys.面積表, CellKeys.一次エネルギー_基本_記載図書, current)  '面積表
            ' Same pattern as the insulation drawings, using this block's own group and start key;
            ' the counter starts at zero from its declaration. The final argument is 2 here and in
            ' the other blocks, and 1 for the envelope drawings.
            mountOtherDocument(exSheet, longTermEco, DescriptionGroupKeys.グループ2, CellKeys.一次エネルギー_基本_記載図書, current, 2)

            '外皮のチェック
            With longTermEco
                ' The envelope performance box reads a different stored key for each criterion:
                ' the 基準1 key under the performance criterion and the 基準2 key under the
                ' specification one. If both criteria are True, the performance branch is taken
                ' first.
                If JiteBusiEyukaHouse Then
                    '性能基準
                    tmp = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_外皮_性能基準)
                ElseIf JiteBusiHiuseKijun Then
                    '仕様基準
                    tmp = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準2_外皮_性能基準)
                Else
                    tmp = False

                End If
                exSheet.SetValue(CellKeys.一次エネルギー_外皮_性能基準, IIf(tmp, "■", "□"))

                ' The envelope specification box can show ■ only when the specification criterion
                ' applies without the performance one. Under the performance criterion it is
                ' forced to □ even if its flag is set.
                If JiteBusiEyukaHouse Then
                    '性能基準
                    tmp = False
                ElseIf JiteBusiHiuseKijun Then
                    '仕様基準
                    tmp = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準2_外皮_仕様基準)
                Else
                    tmp = False
                End If
                exSheet.SetValue(CellKeys.一次エネルギー_外皮_仕様基準, IIf(tmp, "■", "□"))

                ' The insulation-performance Web item is read only under the performance
                ' criterion; otherwise it is cleared.
                If JiteBusiEyukaHouse Then
                    '断熱性能等
                    tmp = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_外皮_断熱性能等_Web)
                    exSheet.SetValue(CellKeys.一次エネルギー_外皮_断熱性能等_Web, IIf(tmp, "■", "□"))
                Else
                    exSheet.SetValue(CellKeys.一次エネルギー_外皮_断熱性能等_Web, "□")
                End If
            End With

            '外皮　ループ
            current = 0
            ' current was reset just above, so the envelope drawings count from this block's own
            ' start key instead of from wherever the basic-information calls left it.
            mountDocument(exSheet, longTermEco, DescriptionGroupKeys.グループ3, DescriptionItemKeys.仕上表, CellKeys.一次エネルギー_外皮_記載図書, current)  '仕上げ表
            mountDocument(exSheet, longTermEco, DescriptionGroupKeys.グループ3, DescriptionItemKeys.仕様書, CellKeys.一次エネルギー_外皮_記載図書, current) '仕様書
            mountDocument(exSheet, longTermEco, DescriptionGroupKeys.グループ3, DescriptionItemKeys.平面図, CellKeys.一次エネルギー_外皮_記載図書, current) '平面図
            mountOtherDocument(exSheet, longTermEco, DescriptionGroupKeys.グループ3, CellKeys.一次エネルギー_外皮_記載図書, current, 1)

            '暖冷房換気給湯等　Web
            With longTermEco
                ' From here on, every equipment item is read only under the performance criterion.
                ' Under the specification criterion or with a certificate, each item is written as
                ' □, so every equipment key is written on each run.
                If JiteBusiEyukaHouse Then
                    '暖房方式
                    tmp = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_暖冷房_暖房方式_Web)
                    exSheet.SetValue(CellKeys.一次エネルギー_暖冷房_暖房方式_Web, IIf(tmp, "■", "□"))
                    '冷房方式
                    tmp = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_暖冷房_冷房方式_Web)
                    exSheet.SetValue(CellKeys.一次エネルギー_暖冷房_冷房方式_Web, IIf(tmp, "■", "□"))
                Else
                    exSheet.SetValue(CellKeys.一次エネルギー_暖冷房_暖房方式_Web, "□")
                    exSheet.SetValue(CellKeys.一次エネルギー_暖冷房_冷房方式_Web, "□")
                End If


                If JiteBusiEyukaHouse Then
                    '換気設備方式
                    tmp = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_換気_換気設備方式_Web)
                    exSheet.SetValue(CellKeys.一次エネルギー_換気_換気設備方式_Web, IIf(tmp, "■", "□"))
                    '熱交換型換気設備である
                    tmp = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_換気_熱交換型換気設備_Web)
                    exSheet.SetValue(CellKeys.一次エネルギー_換気_熱交換型換気設備_Web, IIf(tmp, "■", "□"))
                Else
                    exSheet.SetValue(CellKeys.一次エネルギー_換気_換気設備方式_Web, "□")
                    exSheet.SetValue(CellKeys.一次エネルギー_換気_熱交換型換気設備_Web, "□")
                End If


                ' The five hot-water items are read separately, so any combination of them can
                ' show ■.
                If JiteBusiEyukaHouse Then
                    '給湯熱源機
                    tmp = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_給湯_給湯熱源機_Web)
                    exSheet.SetValue(CellKeys.一次エネルギー_給湯_給湯熱源機_Web, IIf(tmp, "■", "□"))
                    '配管
                    tmp = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_給湯_配管_Web)
                    exSheet.SetValue(CellKeys.一次エネルギー_給湯_配管_Web, IIf(tmp, "■", "□"))
                    '水栓
                    tmp = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_給湯_水栓_Web)
                    exSheet.SetValue(CellKeys.一次エネルギー_給湯_水栓_Web, IIf(tmp, "■", "□"))
                    '浴槽
                    tmp = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_給湯_浴槽_Web)
                    exSheet.SetValue(CellKeys.一次エネルギー_給湯_浴槽_Web, IIf(tmp, "■", "□"))
                    '太陽熱給湯装置
                    tmp = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_給湯_太陽熱給湯装置_Web)
                    exSheet.SetValue(CellKeys.一次エネルギー_給湯_太陽熱給湯_Web, IIf(tmp, "■", "□"))
                Else
                    exSheet.SetValue(CellKeys.一次エネルギー_給湯_給湯熱源機_Web, "□")
                    exSheet.SetValue(CellKeys.一次エネルギー_給湯_配管_Web, "□")
                    exSheet.SetValue(CellKeys.一次エネルギー_給湯_水栓_Web, "□")
                    exSheet.SetValue(CellKeys.一次エネルギー_給湯_浴槽_Web, "□")
                    exSheet.SetValue(CellKeys.一次エネルギー_給湯_太陽熱給湯_Web, "□")
                End If

                If JiteBusiEyukaHouse Then
                    '照明設備
                    tmp = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_照明_照明設備_Web)
                    exSheet.SetValue(CellKeys.一次エネルギー_照明_照明設備_Web, IIf(tmp, "■", "□"))
                Else
                    exSheet.SetValue(CellKeys.一次エネルギー_照明_照明設備_Web, "□")
                End If

                If JiteBusiEyukaHouse Then
                    '太陽光発電の採用
                    tmp = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_発電_太陽光発電の採用_Web)
                    exSheet.SetValue(CellKeys.一次エネルギー_発電_太陽光発電の採用_Web, IIf(tmp, "■", "□"))
                    'コージェネレーション
                    tmp = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_発電_コージェネレーション_Web)
                    exSheet.SetValue(CellKeys.一次エネルギー_発電_コージェネレーション_Web, IIf(tmp, "■", "□"))
                Else
                    exSheet.SetValue(CellKeys.一次エネルギー_発電_太陽光発電の採用_Web, "□")
                    exSheet.SetValue(CellKeys.一次エネルギー_発電_コージェネレーション_Web, "□")
                End If

                ' Common-area equipment needs both the performance criterion and the 単位住戸の合計共用部
                ' evaluation method. For example, the performance criterion with 住戸評価 selected
                ' gives six □ here even if the stored flags are set.
                If JiteBusiEyukaHouse Then
                    If blnZiteTanIsGoukeibu Then
                        '単位住戸の合計共用部が選択されている場合
                        '空調設備
                        tmp = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_共用部_空調設備_Web)
                        exSheet.SetValue(CellKeys.一次エネルギー_共用部_空調設備_Web, IIf(tmp, "■", "□"))
                        '換気設備
                        tmp = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_共用部_換気設備_Web)
                        exSheet.SetValue(CellKeys.一次エネルギー_共用部_換気設備_Web, IIf(tmp, "■", "□"))
                        '照明設備
                        tmp = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_共用部_照明設備_Web)
                        exSheet.SetValue(CellKeys.一次エネルギー_共用部_照明設備_Web, IIf(tmp, "■", "□"))
                        '給湯設備
                        tmp = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_共用部_給湯設備_Web)
                        exSheet.SetValue(CellKeys.一次エネルギー_共用部_給湯設備_Web, IIf(tmp, "■", "□"))
                        '昇降機
                        tmp = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_共用部_昇降機_Web)
                        exSheet.SetValue(CellKeys.一次エネルギー_共用部_昇降機_Web, IIf(tmp, "■", "□"))
                        'エネルギー利用効率化設備
                        tmp = .GetBoolValue(DocumentLongTermEcoKeys.一次エネルギー消費量等級_基準1_共用部_エネルギー利用効率化設備_Web)
                        exSheet.SetValue(CellKeys.一次エネルギー_共用部_エネルギー利用効率化設備_Web, IIf(tmp, "■", "□"))
                    Else
                        exSheet.SetValue(CellKeys.一次エネルギー_共用部_空調設備_Web, "□")
                        exSheet.SetValue(CellKeys.一次エネルギー_共用部_換気設備_Web, "□")
                        exSheet.SetValue(CellKeys.一次エネルギー_共用部_照明設備_Web, "□")
                        exSheet.SetValue(CellKeys.一次エネルギー_共用部_給湯設備_Web, "□")
                        exSheet.SetValue(CellKeys.一次エネルギー_共用部_昇降機_Web, "□")
                        exSheet.SetValue(CellKeys.一次エネルギー_共用部_エネルギー利用効率化設備_Web, "□")
                    End If
                Else
                    ' blnZiteTanIsGoukeibu can only become True inside the performance branch, so
                    ' here the six boxes are simply cleared.
                    exSheet.SetValue(CellKeys.一次エネルギー_共用部_空調設備_Web, "□")
                    exSheet.SetValue(CellKeys.一次エネルギー_共用部_換気設備_Web, "□")
                    exSheet.SetValue(CellKeys.一次エネルギー_共用部_照明設備_Web, "□")
                    exSheet.SetValue(CellKeys.一次エネルギー_共用部_給湯設備_Web, "□")
                    exSheet.SetValue(CellKeys.一次エネルギー_共用部_昇降機_Web, "□")
                    exSheet.SetValue(CellKeys.一次エネルギー_共用部_エネルギー利用効率化設備_Web, "□")
                End If
            End With

            '暖冷房換気給湯等　ループ
            current = 0
            ' The counter is reset above so that the equipment drawings count from this block's
            ' start key. Five named drawing types go through in this order before the catch-all
            ' call for other drawings.
            mountDocument(exSheet, longTermEco, DescriptionGroupKeys.グループ4, DescriptionItemKeys.仕上表, CellKeys.一次エネルギー_暖冷房等_記載図書, current)  '仕上げ表
            mountDocument(exSheet, longTermEco, DescriptionGroupKeys.グループ4, DescriptionItemKeys.仕様書, CellKeys.一次エネルギー_暖冷房等_記載図書, current) '仕様書
            mountDocument(exSheet, longTermEco, DescriptionGroupKeys.グループ4, DescriptionItemKeys.平面図, CellKeys.一次エネルギー_暖冷房等_記載図書, current) '平面図
            mountDocument(exSheet, longTermEco, DescriptionGroupKeys.グループ4, DescriptionItemKeys.機器表, CellKeys.一次エネルギー_暖冷房等_記載図書, current) '機器表
            mountDocument(exSheet, longTermEco, DescriptionGroupKeys.グループ4, DescriptionItemKeys.系統図, CellKeys.一次エネルギー_暖冷房等_記載図書, current) '系統図
            'その他
            mountOtherDocument(exSheet, longTermEco, DescriptionGroupKeys.グループ4, CellKeys.一次エネルギー_暖冷房等_記載図書, current, 2)
        End Sub

    End Class

End Namespace
