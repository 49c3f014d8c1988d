' Fills the first-side long-term sheet for wooden construction. It picks the sheet name from the
' building's construction type, sets Excel page fitting, and writes text and check marks into a
' virtual sheet at the integer keys of the private CellKeys enum. UpdateVirtualExcelSheet drives
' the content: it writes the header and footer, then, only when GetConstructionType(False) returns
' 木造, the header, deterioration and earthquake parts in that order; for any other type it writes
' only the deterioration part. Each part reads flags from one document section and maps True to
' "■" and False to "□". Where a box has a parent, a child prints as "□" whenever its parent is
' off, whatever value is stored for it. Both detail parts end by handing their supporting-document
' list to LongTermStatic, all aimed at one cell key per part.
Imports Belsara.FixedDataObjects
Imports Belsara.DocumentObjects
Imports Belsara.DocumentObjects.ClearItemKeys
Imports Belsara.VirtualExcel
Imports Belsara.ExcelLateBinding
Namespace Belsara.PrintDocumentObjects
''' <summary>
''' Serializable sheet object for one page of a long-term print document; it keeps its owning book
''' so that the sheet name can depend on that book's building data.
''' </summary>
<Serializable()> Public Class PrintSheetOfLongTermFirstSideWood : Inherits PrintSheetBase
    ''' <summary>所属するブックオブジェクト</summary>
    Private _parentBookObject As PrintDocumentBase
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="printDocumentOfLongTerm">所属するブックオブジェクト</param>
    Public Sub New(ByVal printDocumentOfLongTerm As PrintDocumentBase, ByVal pageNumber As PageNumber)
        ' The same book and page number go to PrintSheetBase first; the book is then also kept in
        ' _parentBookObject, which BookBase returns and SheetName reads.
        MyBase.New(printDocumentOfLongTerm, pageNumber)
        ' Set only here; nothing else in this class reassigns the field, so BookBase always
        ' returns the constructor's book.
        _parentBookObject = printDocumentOfLongTerm
    End Sub
    ''' <summary>
    ''' 親の帳票オブジェクトを返す
    ''' </summary>
       Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                ' Overrides the base property so callers get the book given to the constructor.
                Return _parentBookObject
            End Get
        End Property
    ''' <summary>
    ''' シート名を返す
    ''' </summary>
    Public Overrides ReadOnly Property SheetName() As String
        Get
            ' The same construction-type test as UpdateVirtualExcelSheet, so the name and the
            ' written parts agree. Only 木造 gets the first name; every other value, including any
            ' type not otherwise handled, falls through to the SUB name. This reads the building
            ' through _parentBookObject.Document, while UpdateVirtualExcelSheet reads _document.
            If Me._parentBookObject.Document.ApplicationBuilding.GetConstructionType(False) = ConstructionTypeKeys.木造 Then
                ' Name returned when the construction type is 木造.
                Return "第一面木造221001"
            End If
            ' Fallback name for every non-木造 construction type.
            Return "第一面木造SUB221001"
        End Get
    End Property
    ''' <summary>
    ''' エクセルファイルへの書込み
    ''' </summary>
    ''' <param name="workSheet">書込み対象ワークシート(新規作成)</param>
    Public Overrides Sub UpdateWorkSheet( _
                                 ByVal workSheet As WorkSheet _
                                )

        ' Base setup runs first; the three page settings below are applied on top of whatever it
        ' left on the worksheet.
        MyBase.UpdateWorkSheet(workSheet)

        ' In Excel, Zoom must be False before the FitToPages settings take effect; with a zoom
        ' percentage set they are ignored.
        workSheet.PageSetup().Zoom = False              'サイズ指定で印刷にする
        ' FitToPagesWide = 1 shrinks the print so every column fits on one page across.
        workSheet.PageSetup().FitToPagesWide = 1        'ページ数        
        ' False for the height removes the page-count limit downward, so only the width drives
        ' scaling and tall content flows onto further pages.
        workSheet.PageSetup().FitToPagesTall = False
    End Sub
    ''' <summary>
    ''' VirtualExcelSheetへの書込み
    ''' </summary>
    ''' <param name="exSheet">書込み対象のVirtualExcelSheet</param>
    Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As ExcelSheet) As Boolean

        ' Header and footer are written before any part and for both construction types.
        Call Me.HeaderFooterWrite(exSheet)


        ' For 木造 all three parts are written. For other types only the deterioration part runs, so
        ' the header cells 3200–3203 and the earthquake cells 4000–4590 are not touched by this
        ' method.
        If _document.ApplicationBuilding.GetConstructionType(False) = ConstructionTypeKeys.木造 Then
            ' Header first: building name, address and designer.
            Call Me.partLongTermHeader(exSheet)
            Call Me.partLongTermDeterioration(exSheet)
            Call Me.partLongTermEarthquake(exSheet)
        Else
            ' Non-wooden path: the deterioration boxes and their document list are still filled
            ' in.
            Call Me.partLongTermDeterioration(exSheet)
        End If

        ' True is returned on every path; this method has no branch that reports False.
        Return True
    End Function
    ''' <summary>
    ''' セル番号
    ''' </summary>
    Private Enum CellKeys As Integer
        ''' <summary>建築物の名称</summary>
        建築物の名称 = 3200
        ''' <summary>建築物の所在地1</summary>
        建築物の所在地1 = 3201
        ''' <summary>建築物の所在地2</summary>
        建築物の所在地2 = 3202
        ''' <summary>設計者等の氏名</summary>
        設計者等の氏名 = 3203
        ''' <summary>劣化_木造_認定書等</summary>
        劣化_木造_認定書等 = 3210
        ''' <summary>劣化_木造_外壁の軸組等_外壁通気構造等</summary>
        劣化_木造_外壁の軸組等_外壁通気構造等 = 3220
        ''' <summary>劣化_木造_外壁の軸組等_外壁通気構造等_柱_薬剤処理</summary>
        劣化_木造_外壁の軸組等_外壁通気構造等_柱_薬剤処理 = 3221
        ''' <summary>劣化_木造_外壁の軸組等_外壁通気構造等_柱_小計135mm</summary>
        劣化_木造_外壁の軸組等_外壁通気構造等_柱_小計135mm = 3222
        ''' <summary>劣化_木造_外壁の軸組等_外壁通気構造等_柱_耐久性区分D1小計120mm</summary>
        劣化_木造_外壁の軸組等_外壁通気構造等_柱_耐久性区分D1小計120mm = 3223
        ''' <summary>劣化_木造_外壁の軸組等_外壁通気構造等_柱_ヒノキ等の高耐久樹種</summary>
        劣化_木造_外壁の軸組等_外壁通気構造等_柱_ヒノキ等の高耐久樹種 = 3224
        ''' <summary>劣化_木造_外壁の軸組等_外壁通気構造等_軸材_製材集成材等</summary>
        劣化_木造_外壁の軸組等_外壁通気構造等_軸材_製材集成材等 = 3225
        ''' <summary>劣化_木造_外壁の軸組等_外壁通気構造等_軸材_ヒノキ等の高耐久樹種</summary>
        劣化_木造_外壁の軸組等_外壁通気構造等_軸材_ヒノキ等の高耐久樹種 = 3226
        ''' <summary>劣化_木造_外壁の軸組等_外壁通気構造等_合板</summary>
        劣化_木造_外壁の軸組等_外壁通気構造等_合板 = 3227
        ''' <summary>劣化_木造_外壁の軸組等_外壁通気構造等_K3以上の薬剤処理</summary>
        劣化_木造_外壁の軸組等_外壁通気構造等_K3以上の薬剤処理 = 3230
        ''' <summary>劣化_木造_外壁の軸組等_外壁通気構造等_その他</summary>
        劣化_木造_外壁の軸組等_外壁通気構造等_その他 = 3231
        ''' <summary>劣化_木造_土台_土台に接する外壁下端水切り</summary>
        劣化_木造_土台_土台に接する外壁下端水切り = 3235
        ''' <summary>劣化_木造_土台_K3以上の薬剤処理</summary>
        劣化_木造_土台_K3以上の薬剤処理 = 3236
        ''' <summary>劣化_木造_土台_ヒノキ等の高耐久樹種</summary>
        劣化_木造_土台_ヒノキ等の高耐久樹種 = 3237
        ''' <summary>劣化_木造_土台_その他</summary>
        劣化_木造_土台_その他 = 3238
        ''' <summary>劣化_木造_防水_浴室_浴室ユニット</summary>
        劣化_木造_防水_浴室_浴室ユニット = 3240
        ''' <summary>劣化_木造_防水_浴室_外壁軸組等の防腐措置等</summary>
        劣化_木造_防水_浴室_外壁軸組等の防腐措置等 = 3241
        ''' <summary>劣化_木造_防水_浴室_その他</summary>
        劣化_木造_防水_浴室_その他 = 3242
        ''' <summary>劣化_木造_防水_脱衣室_防水上有効な仕上げ</summary>
        劣化_木造_防水_脱衣室_防水上有効な仕上げ = 3245
        ''' <summary>劣化_木造_防水_脱衣室_外壁軸組等の防腐措置等</summary>
        劣化_木造_防水_脱衣室_外壁軸組等の防腐措置等 = 3246
        ''' <summary>劣化_木造_防水_脱衣室_その他</summary>
        劣化_木造_防水_脱衣室_その他 = 3247
        ''' <summary>劣化_木造_地盤_防蟻措置_有り</summary>
        劣化_木造_地盤_防蟻措置_有り = 3250
        ''' <summary>劣化_木造_地盤_防蟻措置_対象区域外</summary>
        劣化_木造_地盤_防蟻措置_対象区域外 = 3251
        ''' <summary>劣化_木造_地盤_防蟻措置_べた基礎等</summary>
        劣化_木造_地盤_防蟻措置_べた基礎等 = 3252
        ''' <summary>劣化_木造_地盤_防蟻措置_土壌処理</summary>
        劣化_木造_地盤_防蟻措置_土壌処理 = 3253
        ''' <summary>劣化_木造_地盤_防蟻措置_その他</summary>
        劣化_木造_地盤_防蟻措置_その他 = 3254
        ''' <summary>劣化_木造_基礎高さ_地面から基礎上端まで400mm以上</summary>
        劣化_木造_基礎高さ_地面から基礎上端まで400mm以上 = 3255
        ''' <summary>劣化_木造_床下防湿措置等_防湿方法</summary>
        劣化_木造_床下防湿措置等_防湿方法 = 3260
        ''' <summary>劣化_木造_床下防湿措置等_防湿方法_コンクリート</summary>
        劣化_木造_床下防湿措置等_防湿方法_コンクリート = 3261
        ''' <summary>劣化_木造_床下防湿措置等_防湿方法_防湿フィルム</summary>
        劣化_木造_床下防湿措置等_防湿方法_防湿フィルム = 3262
        ''' <summary>劣化_木造_床下防湿措置等_防湿方法_その他</summary>
        劣化_木造_床下防湿措置等_防湿方法_その他 = 3263
        ''' <summary>劣化_木造_床下防湿措置等_換気措置</summary>
        劣化_木造_床下防湿措置等_換気措置 = 3265
        ''' <summary>劣化_木造_床下防湿措置等_換気措置_換気口</summary>
        劣化_木造_床下防湿措置等_換気措置_換気口 = 3266
        ''' <summary>劣化_木造_床下防湿措置等_換気措置_ねこ土台</summary>
        劣化_木造_床下防湿措置等_換気措置_ねこ土台 = 3267
        ''' <summary>劣化_木造_床下防湿措置等_換気措置_その他</summary>
        劣化_木造_床下防湿措置等_換気措置_その他 = 3268
        ''' <summary>劣化_木造_床下防湿措置等_換気措置_基礎断熱工法</summary>
        劣化_木造_床下防湿措置等_換気措置_基礎断熱工法 = 3269
        ''' <summary>劣化_木造_小屋裏換気_小屋裏有り</summary>
        劣化_木造_小屋裏換気_小屋裏有り = 3270
        ''' <summary>劣化_木造_小屋裏換気_小屋裏無し</summary>
        劣化_木造_小屋裏換気_小屋裏無し = 3271
        ''' <summary>劣化_木造_点検措置_床下空間ごとに点検口を設置</summary>
        劣化_木造_点検措置_床下空間ごとに点検口を設置 = 3280
        ''' <summary>劣化_木造_点検措置_小屋裏空間ごとに点検口を設置</summary>
        劣化_木造_点検措置_小屋裏空間ごとに点検口を設置 = 3281
        ''' <summary>劣化_木造_点検措置_床下空間の有効高さ330mm以上</summary>
        劣化_木造_点検措置_床下空間の有効高さ330mm以上 = 3282
        ''' <summary>劣化_木造_点検措置_上記寸法に満たない部分の無</summary>
        劣化_木造_点検措置_上記寸法に満たない部分の無 = 3283
        ''' <summary>劣化_木造_点検措置_上記寸法に満たない部分の有</summary>
        劣化_木造_点検措置_上記寸法に満たない部分の有 = 3284
        ''' <summary>劣化_木造_記載図書</summary>
        劣化_木造_記載図書 = 3290

        ''' <summary>構造躯体_4耐震倒壊等防止_等級3</summary>
        耐震_倒壊等防止_等級3 = 4000 ''4000 
        ''' <summary>構造躯体_4耐震倒壊等防止_等級2</summary>
        耐震_倒壊等防止_等級2 = 4001 ''4001 
        ''' <summary>構造躯体_4耐震倒壊等防止_認定書等</summary>
        耐震_倒壊等防止_認定書等 = 4100
        ''' <summary>その他_4耐震倒壊等防止_壁量計算等</summary>
        耐震_木造_倒壊等防止_壁量計算等 = 4300 ''4300 
        ''' <summary>その他_4耐震倒壊等防止_壁量計算等_横架材_許容応力度計算</summary>
        耐震_木造_倒壊等防止_横架材_許容応力度計算 = 4301 ''4301 
        ''' <summary>その他_4耐震倒壊等防止_壁量計算等_横架材_スパン表</summary>
        耐震_木造_倒壊等防止_横架材_スパン表 = 4302 ''4302 
        ''' <summary>その他_4耐震倒壊等防止_壁量計算等_基礎_許容応力度計算</summary>
        耐震_木造_倒壊等防止_基礎_許容応力度計算 = 4303 ''4303 
        ''' <summary>その他_4耐震倒壊等防止_壁量計算等_基礎_スパン表</summary>
        耐震_木造_倒壊等防止_基礎_スパン表 = 4304 ''4304 
        ''' <summary>その他_4耐震倒壊等防止_許容応力度計算</summary>
        耐震_木造_倒壊等防止_許容応力度計算 = 4310 ''4310 
        ''' <summary>その他_4耐震倒壊等防止_許容応力度計算_偏心率0点3以下</summary>
        耐震_木造_倒壊等防止_許容応力度計算_偏心率0点3以下 = 4311 ''4311 
        ''' <summary>その他_4耐震倒壊等防止_許容応力度計算_偏心率の検討</summary>
        耐震_木造_倒壊等防止_許容応力度計算_偏心率の検討 = 4320 ''4320 
        ''' <summary>その他_4耐震倒壊等防止_許容応力度計算_告1540号第10第2号</summary>
        耐震_木造_倒壊等防止_許容応力度計算_告1540号第10第2号 = 4321 ''4321 
        ''' <summary>その他_4耐震倒壊等防止_その他の計算方法</summary>
        耐震_木造_倒壊等防止_その他の計算方法 = 4322 ''4322 
        ''' <summary>その他_4耐震倒壊等防止_構造計算方法_大臣認定書の活用</summary>
        耐震_木造_倒壊等防止_構造計算方法_大臣認定書の活用 = 4323 ''4323 
        ''' <summary>その他_4耐震倒壊等防止_限界耐力計算による</summary>
        耐震_木造_倒壊等防止_限界耐力計算による = 4330 ''4330 
        ''' <summary>その他_4耐震倒壊等防止_各階の安全限界変形の基準に適合</summary>
        耐震_木造_倒壊等防止_各階の安全限界変形の基準に適合 = 4331 ''4331 

        ''' <summary>構造躯体_5損傷防止_免震建築物</summary>
        耐震_その他_免震建築物 = 4400
        ''' <summary>5損傷防止_免震建築物_大臣認定書の活用</summary>
        耐震_その他_免震建築物_大臣認定書の活用 = 4401
        ''' <summary>5損傷防止_免震建築物_その他</summary>
        耐震_その他_免震建築物_その他 = 4402
        ''' <summary>5損傷防止_免震建築物_図書の作成 4410 追加</summary>
        耐震_その他_免震建築物_図書の作成 = 4410
        ''' <summary>耐震_記載図書</summary>
        耐震_記載図書 = 4590
    End Enum

    ''' <summary>
    ''' 建築物の名称・所在地・設計者の記載内容
    ''' </summary>
    Private Sub partLongTermHeader(ByVal exSheet As ExcelSheet)

        ' Writes the subject name, the address and the designer name as returned by the document,
        ' without trimming or checking for empty values.
        exSheet.SetValue(CellKeys.建築物の名称, _document.Properties.SubjectName)
        ' The address is built from four building fields joined with no separator, in the order of
        ' the four keys below. For example, parts "A", "B", "" and "1-2" give "AB1-2". VB's &
        ' treats Nothing as an empty string, so a missing part just drops out.
        Dim strAddress As String = ""
        strAddress &= _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名都道府県)
        strAddress &= _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名市区郡)
        strAddress &= _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名区町村)
        strAddress &= _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名番地)
        ' The whole joined address goes into the first address cell.
        exSheet.SetValue(CellKeys.建築物の所在地1, strAddress)
        ' The second address cell is always cleared, so no line is split across the two cells.
        exSheet.SetValue(CellKeys.建築物の所在地2, "")
        ' The designer name comes from ApplicationSummary, not from ApplicationBuilding like the
        ' address.
        exSheet.SetValue(CellKeys.設計者等の氏名, _document.ApplicationSummary.GetValue(DocumentApplicationSummaryKeys.設計者氏名))

    End Sub

    ''' <summary>
    ''' 長期使用構造等に関する劣化対策の記載内容
    ''' </summary>
    Private Sub partLongTermDeterioration(ByVal exSheet As ExcelSheet)

        ' Writes every deterioration box from DocumentLongTermDeterioration, then the
        ' supporting-document list for cell 3290. Each box is one GetBoolValue read shown as "■"
        ' or "□". _chk is reused for every read. _allchk is given False just before it collects
        ' the moisture-proofing OR further down.
        Dim _allchk As Boolean
        Dim _chk As Boolean = False
        ' Every read in the With block uses this one section object, and the same object is passed
        ' to LongTermStatic at the end.
        Dim longTermDeterioration As DocumentLongTermDeterioration = _document.LongTermDeterioration


            With longTermDeterioration


                '認定書等
                _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_認定書等_活用)
                ' The certificate box stands alone and gates nothing here.
                exSheet.SetValue(CellKeys.劣化_木造_認定書等, If(_chk, "■", "□"))

                '構造方法等の記号
                _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等)
                ' The outer-wall parent box is read from data and printed before its children.
                exSheet.SetValue(CellKeys.劣化_木造_外壁の軸組等_外壁通気構造等, If(_chk, "■", "□"))
                ' bQ_2 keeps the parent flag because _chk is overwritten by each child. The seven
                ' children 3221–3227 are read only while it is True. For example, parent False and
                ' 合板 stored True still give "□" at 3227.
                Dim bQ_2 As Boolean = _chk
                If bQ_2 Then
                    _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_薬剤処理)
                Else
                    _chk = False
                End If
                exSheet.SetValue(CellKeys.劣化_木造_外壁の軸組等_外壁通気構造等_柱_薬剤処理, If(_chk, "■", "□"))

                If bQ_2 Then
                    _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_小計135mm)
                Else
                    _chk = False
                End If
                exSheet.SetValue(CellKeys.劣化_木造_外壁の軸組等_外壁通気構造等_柱_小計135mm, If(_chk, "■", "□"))

                If bQ_2 Then
                    _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_耐久性区分D1小計120mm)
                Else
                    _chk = False
                End If
                exSheet.SetValue(CellKeys.劣化_木造_外壁の軸組等_外壁通気構造等_柱_耐久性区分D1小計120mm, If(_chk, "■", "□"))

                If bQ_2 Then
                    _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_ヒノキ等の高耐久樹種)
                Else
                    _chk = False
                End If
                exSheet.SetValue(CellKeys.劣化_木造_外壁の軸組等_外壁通気構造等_柱_ヒノキ等の高耐久樹種, If(_chk, "■", "□"))

                If bQ_2 Then
                    _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_軸材_製材集成材等)
                Else
                    _chk = False
                End If
                exSheet.SetValue(CellKeys.劣化_木造_外壁の軸組等_外壁通気構造等_軸材_製材集成材等, If(_chk, "■", "□"))

                If bQ_2 Then
                    _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_軸材_ヒノキ等の高耐久樹種)
                Else
                    _chk = False
                End If
                exSheet.SetValue(CellKeys.劣化_木造_外壁の軸組等_外壁通気構造等_軸材_ヒノキ等の高耐久樹種, If(_chk, "■", "□"))

                If bQ_2 Then
                    _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_合板)
                Else
                    _chk = False
                End If
                exSheet.SetValue(CellKeys.劣化_木造_外壁の軸組等_外壁通気構造等_合板, If(_chk, "■", "□"))

                ' K3以上の薬剤処理 and その他 are outside the bQ_2 gate and print their stored values even
                ' when the outer-wall parent is off.
                _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_K3以上の薬剤処理)
                exSheet.SetValue(CellKeys.劣化_木造_外壁の軸組等_外壁通気構造等_K3以上の薬剤処理, If(_chk, "■", "□"))

                _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_その他)
                exSheet.SetValue(CellKeys.劣化_木造_外壁の軸組等_外壁通気構造等_その他, If(_chk, "■", "□"))

                ' The base-sill, bathroom and changing-room boxes, 3235–3247, have no parent gate;
                ' each prints its own flag.
                _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_土台_土台に接する外壁下端水切り)
                exSheet.SetValue(CellKeys.劣化_木造_土台_土台に接する外壁下端水切り, If(_chk, "■", "□"))

                _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_土台_K3以上の薬剤処理)
                exSheet.SetValue(CellKeys.劣化_木造_土台_K3以上の薬剤処理, If(_chk, "■", "□"))

                _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_土台_ヒノキ等の高耐久樹種)
                exSheet.SetValue(CellKeys.劣化_木造_土台_ヒノキ等の高耐久樹種, If(_chk, "■", "□"))

                _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_土台_その他)
                exSheet.SetValue(CellKeys.劣化_木造_土台_その他, If(_chk, "■", "□"))

                _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_防水_浴室_浴室ユニット)
                exSheet.SetValue(CellKeys.劣化_木造_防水_浴室_浴室ユニット, If(_chk, "■", "□"))

                _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_防水_浴室_外壁軸組等の防腐措置等)
                exSheet.SetValue(CellKeys.劣化_木造_防水_浴室_外壁軸組等の防腐措置等, If(_chk, "■", "□"))

                _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_防水_浴室_その他)
                exSheet.SetValue(CellKeys.劣化_木造_防水_浴室_その他, If(_chk, "■", "□"))

                _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_防水_脱衣室_防水上有効な仕上げ)
                exSheet.SetValue(CellKeys.劣化_木造_防水_脱衣室_防水上有効な仕上げ, If(_chk, "■", "□"))

                _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_防水_脱衣室_外壁軸組等の防腐措置等)
                exSheet.SetValue(CellKeys.劣化_木造_防水_脱衣室_外壁軸組等の防腐措置等, If(_chk, "■", "□"))

                _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_防水_脱衣室_その他)
                exSheet.SetValue(CellKeys.劣化_木造_防水_脱衣室_その他, If(_chk, "■", "□"))

                _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_地盤_防蟻措置_有り)
                ' bQ_76 saves the termite-measure flag for the gate below, because _chk is reused
                ' by the next read.
                Dim bQ_76 As Boolean = _chk
                exSheet.SetValue(CellKeys.劣化_木造_地盤_防蟻措置_有り, If(_chk, "■", "□"))

                ' 対象区域外 is written from its own flag, independent of bQ_76.
                _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_地盤_防蟻措置_対象区域外)
                exSheet.SetValue(CellKeys.劣化_木造_地盤_防蟻措置_対象区域外, If(_chk, "■", "□"))

                ' With the termite flag on, the three method boxes show their stored flags. With
                ' it off they are cleared without being read, so stored values cannot show under
                ' an unchecked parent.
                If bQ_76 Then
                    _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_地盤_防蟻措置_べた基礎等)
                    exSheet.SetValue(CellKeys.劣化_木造_地盤_防蟻措置_べた基礎等, If(_chk, "■", "□"))
                    _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_地盤_防蟻措置_土壌処理)
                    exSheet.SetValue(CellKeys.劣化_木造_地盤_防蟻措置_土壌処理, If(_chk, "■", "□"))
                    _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_地盤_防蟻措置_その他)
                    exSheet.SetValue(CellKeys.劣化_木造_地盤_防蟻措置_その他, If(_chk, "■", "□"))
                Else
                    exSheet.SetValue(CellKeys.劣化_木造_地盤_防蟻措置_べた基礎等, "□")
                    exSheet.SetValue(CellKeys.劣化_木造_地盤_防蟻措置_土壌処理, "□")
                    exSheet.SetValue(CellKeys.劣化_木造_地盤_防蟻措置_その他, "□")
                End If

                ' The foundation-height box is ungated.
                _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_基礎高さ_地面から基礎上端まで400mm以上)
                exSheet.SetValue(CellKeys.劣化_木造_基礎高さ_地面から基礎上端まで400mm以上, If(_chk, "■", "□"))


                ' The moisture-proofing parent 3260 is not read from data. It is derived as the OR
                ' of its three children, which is why it is written after them.
                _allchk = False
                _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_防湿方法_コンクリート)
                exSheet.SetValue(CellKeys.劣化_木造_床下防湿措置等_防湿方法_コンクリート, If(_chk, "■", "□"))
                _allchk = _allchk Or _chk

                _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_防湿方法_防湿フィルム)
                exSheet.SetValue(CellKeys.劣化_木造_床下防湿措置等_防湿方法_防湿フィルム, If(_chk, "■", "□"))
                _allchk = _allchk Or _chk

                _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_防湿方法_その他)
                exSheet.SetValue(CellKeys.劣化_木造_床下防湿措置等_防湿方法_その他, If(_chk, "■", "□"))
                _allchk = _allchk Or _chk

                ' Example: コンクリート False, 防湿フィルム True, その他 False leaves _allchk True, so 3260
                ' prints "■". All three False gives "□".
                _chk = _allchk
                exSheet.SetValue(CellKeys.劣化_木造_床下防湿措置等_防湿方法, If(_chk, "■", "□"))

                ' The ventilation parent is read from data and gates its three children through
                ' _chk itself.
                _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_換気措置)
                exSheet.SetValue(CellKeys.劣化_木造_床下防湿措置等_換気措置, If(_chk, "■", "□"))

                ' The branch is chosen before the child reads overwrite _chk, so reusing _chk
                ' inside does not change which branch runs.
                If _chk Then
                    _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_換気措置_換気口)
                    exSheet.SetValue(CellKeys.劣化_木造_床下防湿措置等_換気措置_換気口, If(_chk, "■", "□"))

                    _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_換気措置_ねこ土台)
                    exSheet.SetValue(CellKeys.劣化_木造_床下防湿措置等_換気措置_ねこ土台, If(_chk, "■", "□"))

                    _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_換気措置_その他)
                    exSheet.SetValue(CellKeys.劣化_木造_床下防湿措置等_換気措置_その他, If(_chk, "■", "□"))
                Else
                    exSheet.SetValue(CellKeys.劣化_木造_床下防湿措置等_換気措置_換気口, "□")
                    exSheet.SetValue(CellKeys.劣化_木造_床下防湿措置等_換気措置_ねこ土台, "□")
                    exSheet.SetValue(CellKeys.劣化_木造_床下防湿措置等_換気措置_その他, "□")
                End If

                ' 基礎断熱工法 is outside the ventilation gate and prints its own flag even when
                ' ventilation is off.
                _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_床下防湿措置等_換気措置_基礎断熱工法)
                exSheet.SetValue(CellKeys.劣化_木造_床下防湿措置等_換気措置_基礎断熱工法, If(_chk, "■", "□"))


                ' The attic-present and attic-absent boxes are read separately; the code does not
                ' tie one to the other.
                _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_小屋裏換気_小屋裏有り)
                exSheet.SetValue(CellKeys.劣化_木造_小屋裏換気_小屋裏有り, If(_chk, "■", "□"))

                _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_小屋裏換気_小屋裏無し)
                exSheet.SetValue(CellKeys.劣化_木造_小屋裏換気_小屋裏無し, If(_chk, "■", "□"))

                ' The two inspection-opening boxes are ungated.
                _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_点検措置_床下空間ごとに点検口を設置)
                exSheet.SetValue(CellKeys.劣化_木造_点検措置_床下空間ごとに点検口を設置, If(_chk, "■", "□"))

                _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_点検措置_小屋裏空間ごとに点検口を設置)
                exSheet.SetValue(CellKeys.劣化_木造_点検措置_小屋裏空間ごとに点検口を設置, If(_chk, "■", "□"))

                ' The 330mm box is read and printed, then gates the two boxes after it.
                _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_点検措置_床下空間の有効高さ330mm以上)
                exSheet.SetValue(CellKeys.劣化_木造_点検措置_床下空間の有効高さ330mm以上, If(_chk, "■", "□"))

                ' 無 and 有 are read independently when the gate is on, so each follows its own
                ' stored flag. When the gate is off, both are cleared.
                If _chk Then
                    _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_点検措置_上記寸法に満たない部分の無)
                    exSheet.SetValue(CellKeys.劣化_木造_点検措置_上記寸法に満たない部分の無, If(_chk, "■", "□"))

                    _chk = .GetBoolValue(DocumentLongTermDeteriorationKeys.木造_点検措置_上記寸法に満たない部分の有)
                    exSheet.SetValue(CellKeys.劣化_木造_点検措置_上記寸法に満たない部分の有, If(_chk, "■", "□"))
                Else
                    exSheet.SetValue(CellKeys.劣化_木造_点検措置_上記寸法に満たない部分の無, "□")
                    exSheet.SetValue(CellKeys.劣化_木造_点検措置_上記寸法に満たない部分の有, "□")
                End If

            End With
            ' itemCount starts at 0. The same variable goes to every call below. All calls target
            ' cell 3290 with グループ2 and differ only in the item key, in this order: 仕上表, 立面図, 断面図,
            ' 矩計図, 伏図等, 平面図.
            Dim itemCount As Integer = 0                '必須書類から連番で開始
            Call LongTermStatic.mountDocument(exSheet, _
                                              longTermDeterioration, _
                                              Belsara.DocumentObjects.DescriptionGroupKeys.グループ2, _
                                              Belsara.DocumentObjects.DescriptionItemKeys.仕上表, _
                                              CellKeys.劣化_木造_記載図書, _
                                              itemCount _
                                            )
            ' Same section, group and cell as the call above; only the item key changes.
            Call LongTermStatic.mountDocument(exSheet, _
                              longTermDeterioration, _
                              Belsara.DocumentObjects.DescriptionGroupKeys.グループ2, _
                              Belsara.DocumentObjects.DescriptionItemKeys.立面図, _
                              CellKeys.劣化_木造_記載図書, _
                              itemCount _
                            )
            Call LongTermStatic.mountDocument(exSheet, _
                              longTermDeterioration, _
                              Belsara.DocumentObjects.DescriptionGroupKeys.グループ2, _
                              Belsara.DocumentObjects.DescriptionItemKeys.断面図, _
                              CellKeys.劣化_木造_記載図書, _
                              itemCount _
                            )
            Call LongTermStatic.mountDocument(exSheet, _
                              longTermDeterioration, _
                              Belsara.DocumentObjects.DescriptionGroupKeys.グループ2, _
                              Belsara.DocumentObjects.DescriptionItemKeys.矩計図, _
                              CellKeys.劣化_木造_記載図書, _
                              itemCount _
                            )
            Call LongTermStatic.mountDocument(exSheet, _
                              longTermDeterioration, _
                              Belsara.DocumentObjects.DescriptionGroupKeys.グループ2, _
                              Belsara.DocumentObjects.DescriptionItemKeys.伏図等, _
                              CellKeys.劣化_木造_記載図書, _
                              itemCount _
                            )
            Call LongTermStatic.mountDocument(exSheet, _
                              longTermDeterioration, _
                              Belsara.DocumentObjects.DescriptionGroupKeys.グループ2, _
                              Belsara.DocumentObjects.DescriptionItemKeys.平面図, _
                              CellKeys.劣化_木造_記載図書, _
                              itemCount _
                            )
            ' Closes the list with mountOtherDocument, given the same section, グループ2, cell 3290
            ' and itemCount, plus the trailing argument 2.
            Call LongTermStatic.mountOtherDocument(exSheet, _
                                      longTermDeterioration, _
                                      DescriptionGroupKeys.グループ2, _
                                      CellKeys.劣化_木造_記載図書, _
                                      itemCount, _
                                      2 _
                              )


    End Sub
    ''' <summary>
    ''' 長期使用構造等に関する耐震性の記載内容
    ''' </summary>
    Private Sub partLongTermEarthquake(ByVal exSheet As ExcelSheet)

        ' Writes the seismic boxes from DocumentLongTermEarthquake, then its supporting-document
        ' list for cell 4590. 構造躯体_その他 gates the whole grade and calculation-method block.
        ' 構造躯体_免震建築物, kept in mei, gates the seismic-isolation block together with a second flag.
        Dim _allchk As Boolean
        Dim mei As Boolean
        Dim longTermEarthquake As DocumentLongTermEarthquake = _document.LongTermEarthquake

            With longTermEarthquake

                ' mei is read once here and used only in the isolation test near the end.
                mei = .GetBoolValue(DocumentLongTermEarthquakeKeys.構造躯体_免震建築物)

                ' sonota decides between filling the method block from data and clearing it.
                Dim sonota As Boolean = .GetBoolValue(DocumentLongTermEarthquakeKeys.構造躯体_その他)

                Dim ke As Boolean

                ' When sonota is False, the Else branch writes "□" to every box from 4000 to 4331,
                ' so no stored value in this block reaches the sheet.
                If sonota Then

                    Dim _intchk As Integer

                    ' The grade is an integer, not a flag: 3 checks only 等級3, 2 checks only 等級2,
                    ' and any other value, for example 0 or 1, leaves both "□".
                    _intchk = .GetIntValue(DocumentLongTermEarthquakeKeys.その他_耐震倒壊_等級)
                    exSheet.SetValue(CellKeys.耐震_倒壊等防止_等級3, If(_intchk = 3, "■", "□"))
                    exSheet.SetValue(CellKeys.耐震_倒壊等防止_等級2, If(_intchk = 2, "■", "□"))

                    ' ke is reused for every read below, and each SetValue uses the value just
                    ' read.
                    ke = .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_認定書等_活用)
                    exSheet.SetValue(CellKeys.耐震_倒壊等防止_認定書等, If(ke, "■", "□"))

                    ke = .GetBoolValue(DocumentLongTermEarthquakeKeys.木造その他_構造計算方法_壁量計算等)
                    exSheet.SetValue(CellKeys.耐震_木造_倒壊等防止_壁量計算等, If(ke, "■", "□"))

                    ' The 壁量計算等 box gates its four children 4301–4304. When it is off, all four
                    ' print "□" without being read.
                    If ke Then
                        ke = .GetBoolValue(DocumentLongTermEarthquakeKeys.木造その他_構造計算方法_壁量計算等_横架材_許容応力度計算)
                        exSheet.SetValue(CellKeys.耐震_木造_倒壊等防止_横架材_許容応力度計算, If(ke, "■", "□"))

                        ke = .GetBoolValue(DocumentLongTermEarthquakeKeys.木造その他_構造計算方法_壁量計算等_横架材_スパン)
                        exSheet.SetValue(CellKeys.耐震_木造_倒壊等防止_横架材_スパン表, If(ke, "■", "□"))

                        ke = .GetBoolValue(DocumentLongTermEarthquakeKeys.木造その他_構造計算方法_壁量計算等_基礎_許容応力度計算)
                        exSheet.SetValue(CellKeys.耐震_木造_倒壊等防止_基礎_許容応力度計算, If(ke, "■", "□"))

                        ke = .GetBoolValue(DocumentLongTermEarthquakeKeys.木造その他_構造計算方法_壁量計算等_基礎_スパン)
                        exSheet.SetValue(CellKeys.耐震_木造_倒壊等防止_基礎_スパン表, If(ke, "■", "□"))
                    Else
                        exSheet.SetValue(CellKeys.耐震_木造_倒壊等防止_横架材_許容応力度計算, "□")
                        exSheet.SetValue(CellKeys.耐震_木造_倒壊等防止_横架材_スパン表, "□")
                        exSheet.SetValue(CellKeys.耐震_木造_倒壊等防止_基礎_許容応力度計算, "□")
                        exSheet.SetValue(CellKeys.耐震_木造_倒壊等防止_基礎_スパン表, "□")
                    End If

                    ' The 許容応力度計算 box is read and printed, then gates only the one box directly
                    ' after it.
                    ke = .GetBoolValue(DocumentLongTermEarthquakeKeys.木造その他_構造計算方法_許容応力度計算)
                    exSheet.SetValue(CellKeys.耐震_木造_倒壊等防止_許容応力度計算, If(ke, "■", "□"))

                    ' Only 偏心率0点3以下 is gated. 偏心率の検討 and 告1540号第10第2号 below are read regardless of
                    ' this flag.
                    If ke Then
                        ke = .GetBoolValue(DocumentLongTermEarthquakeKeys.木造その他_構造計算方法_許容応力度計算_偏心率0点3以下)
                        exSheet.SetValue(CellKeys.耐震_木造_倒壊等防止_許容応力度計算_偏心率0点3以下, If(ke, "■", "□"))
                    Else
                        exSheet.SetValue(CellKeys.耐震_木造_倒壊等防止_許容応力度計算_偏心率0点3以下, "□")
                    End If

                    ke = .GetBoolValue(DocumentLongTermEarthquakeKeys.木造その他_構造計算方法_許容応力度計算_偏心率の検討)
                    exSheet.SetValue(CellKeys.耐震_木造_倒壊等防止_許容応力度計算_偏心率の検討, If(ke, "■", "□"))

                    ke = .GetBoolValue(DocumentLongTermEarthquakeKeys.木造その他_構造計算方法_許容応力度計算_告1540号第10第2号)
                    exSheet.SetValue(CellKeys.耐震_木造_倒壊等防止_許容応力度計算_告1540号第10第2号, If(ke, "■", "□"))

                    '2013.09最終版
                    ke = .GetBoolValue(DocumentLongTermEarthquakeKeys.木造その他_構造計算方法_その他の計算方法)
                    exSheet.SetValue(CellKeys.耐震_木造_倒壊等防止_その他の計算方法, If(ke, "■", "□"))

                    ' The minister-certificate method box is ungated.
                    ke = .GetBoolValue(DocumentLongTermEarthquakeKeys.木造その他_構造計算方法_大臣認定書の活用)
                    exSheet.SetValue(CellKeys.耐震_木造_倒壊等防止_構造計算方法_大臣認定書の活用, If(ke, "■", "□"))

                    ' The two 限界耐力計算 boxes are independent; neither gates the other.
                    ke = .GetBoolValue(DocumentLongTermEarthquakeKeys.木造その他_限界耐力計算_限界耐力計算による)
                    exSheet.SetValue(CellKeys.耐震_木造_倒壊等防止_限界耐力計算による, If(ke, "■", "□"))
                    ke = .GetBoolValue(DocumentLongTermEarthquakeKeys.木造その他_限界耐力計算_各階の安全限界変形の基準に適合)
                    exSheet.SetValue(CellKeys.耐震_木造_倒壊等防止_各階の安全限界変形の基準に適合, If(ke, "■", "□"))

                Else

                    ' All sixteen cells of the method block are cleared, so nothing shows as
                    ' checked when 構造躯体_その他 is off.
                    exSheet.SetValue(CellKeys.耐震_倒壊等防止_等級3, "□")
                    exSheet.SetValue(CellKeys.耐震_倒壊等防止_等級2, "□")
                    exSheet.SetValue(CellKeys.耐震_倒壊等防止_認定書等, "□")
                    exSheet.SetValue(CellKeys.耐震_木造_倒壊等防止_壁量計算等, "□")
                    exSheet.SetValue(CellKeys.耐震_木造_倒壊等防止_横架材_許容応力度計算, "□")
                    exSheet.SetValue(CellKeys.耐震_木造_倒壊等防止_横架材_スパン表, "□")
                    exSheet.SetValue(CellKeys.耐震_木造_倒壊等防止_基礎_許容応力度計算, "□")
                    exSheet.SetValue(CellKeys.耐震_木造_倒壊等防止_基礎_スパン表, "□")
                    exSheet.SetValue(CellKeys.耐震_木造_倒壊等防止_許容応力度計算, "□")
                    exSheet.SetValue(CellKeys.耐震_木造_倒壊等防止_許容応力度計算_偏心率0点3以下, "□")
                    exSheet.SetValue(CellKeys.耐震_木造_倒壊等防止_許容応力度計算_偏心率の検討, "□")
                    exSheet.SetValue(CellKeys.耐震_木造_倒壊等防止_許容応力度計算_告1540号第10第2号, "□")
                    exSheet.SetValue(CellKeys.耐震_木造_倒壊等防止_その他の計算方法, "□")
                    exSheet.SetValue(CellKeys.耐震_木造_倒壊等防止_構造計算方法_大臣認定書の活用, "□")
                    exSheet.SetValue(CellKeys.耐震_木造_倒壊等防止_限界耐力計算による, "□")
                    exSheet.SetValue(CellKeys.耐震_木造_倒壊等防止_各階の安全限界変形の基準に適合, "□")
                End If

                ' The isolation block needs both mei and the 平成12年建設省告示 flag. AndAlso skips the
                ' second read when mei is False.
                If mei AndAlso .GetBoolValue(DocumentLongTermEarthquakeKeys.免震_免震建築物_平成12年建設省告示) Then
                    ' Parent box 4400 is set to "■" directly because the condition above already
                    ' requires both flags.
                    exSheet.SetValue(CellKeys.耐震_その他_免震建築物, "■")
                    ' _allchk becomes True when either 大臣認定書の活用 or その他 is on, and it gates the
                    ' document-preparation box.
                    _allchk = False
                    ke = .GetBoolValue(DocumentLongTermEarthquakeKeys.免震_免震建築物_大臣認定書の活用)
                    _allchk = _allchk Or ke
                    exSheet.SetValue(CellKeys.耐震_その他_免震建築物_大臣認定書の活用, If(ke, "■", "□"))

                    ke = .GetBoolValue(DocumentLongTermEarthquakeKeys.免震_免震建築物_その他)
                    _allchk = _allchk Or ke
                    exSheet.SetValue(CellKeys.耐震_その他_免震建築物_その他, If(ke, "■", "□"))

                    ' 4410 prints "■" only when one of the two boxes above is on and its own flag
                    ' is set. For example, both off with its flag True still gives "□", and
                    ' AndAlso then skips reading that flag.
                    ke = _allchk AndAlso .GetBoolValue(DocumentLongTermEarthquakeKeys.免震_免震建築物_免震層及び免震材料の維持管理に関する図書の作成)
                    exSheet.SetValue(CellKeys.耐震_その他_免震建築物_図書の作成, If(ke, "■", "□"))
                Else
                    ' If either condition fails, all four isolation boxes are cleared.
                    exSheet.SetValue(CellKeys.耐震_その他_免震建築物, "□")
                    exSheet.SetValue(CellKeys.耐震_その他_免震建築物_大臣認定書の活用, "□")
                    exSheet.SetValue(CellKeys.耐震_その他_免震建築物_その他, "□")
                    exSheet.SetValue(CellKeys.耐震_その他_免震建築物_図書の作成, "□")
                End If

            End With

            ' Same pattern as the deterioration list, here with グループ1 and cell 4590. The item keys
            ' go in the order 仕様書, 構造図, 計算書, 認定書_基準法.
            Dim itemCount As Integer = 0                '必須書類から連番で開始
            Call LongTermStatic.mountDocument(exSheet, _
                              longTermEarthquake, _
                              Belsara.DocumentObjects.DescriptionGroupKeys.グループ1, _
                              Belsara.DocumentObjects.DescriptionItemKeys.仕様書, _
                              CellKeys.耐震_記載図書, _
                              itemCount _
                            )
            Call LongTermStatic.mountDocument(exSheet, _
                              longTermEarthquake, _
                              Belsara.DocumentObjects.DescriptionGroupKeys.グループ1, _
                              Belsara.DocumentObjects.DescriptionItemKeys.構造図, _
                              CellKeys.耐震_記載図書, _
                              itemCount _
                            )
            Call LongTermStatic.mountDocument(exSheet, _
                              longTermEarthquake, _
                              Belsara.DocumentObjects.DescriptionGroupKeys.グループ1, _
                              Belsara.DocumentObjects.DescriptionItemKeys.計算書, _
                              CellKeys.耐震_記載図書, _
                              itemCount _
                            )
            Call LongTermStatic.mountDocument(exSheet, _
                              longTermEarthquake, _
                              Belsara.DocumentObjects.DescriptionGroupKeys.グループ1, _
                              Belsara.DocumentObjects.DescriptionItemKeys.認定書_基準法, _
                              CellKeys.耐震_記載図書, _
                              itemCount _
                            )

            ' Ends with mountOtherDocument for グループ1 and cell 4590, with the same itemCount and
            ' trailing 2 as the deterioration list.
            Call LongTermStatic.mountOtherDocument(exSheet, _
                                  longTermEarthquake, _
                                  DescriptionGroupKeys.グループ1, _
                                  CellKeys.耐震_記載図書, _
                                  itemCount, _
                                  2 _
                          )


    End Sub
End Class
End Namespace
