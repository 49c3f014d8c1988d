' Fills the liquefaction attachment sheet of a printed application from the document's
' ApplicationLiquefaction record. After the inherited header and footer are written,
' UpdateVirtualExcelSheet reads the record section by section, first the wide-area findings and
' then the site-specific ones. It puts each value into the cell named by a private CellKeys
' member. A three-way status becomes a row of checkboxes in which only the box matching the stored
' status gets ■ and the rest get □, so a status matching none of them leaves every box empty.
' Single flags become one box each, free text is copied across, and multi-line remarks have their
' line breaks normalised to bare line feeds.
Imports Belsara.DocumentObjects

Namespace Belsara.PrintDocumentObjects
    ''' <summary>
    ''' 液状化関連申出書
    ''' </summary>
    <Serializable()> _
    Public Class PrintSheetOfApplicationLiquefaction
        Inherits PrintSheetBase

#Region "プライベート変数定義"
        ''' <summary>
        ''' 親ブック
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase
#End Region

#Region "コンストラクタ"
        ''' <summary>
        ''' 液状化関連申出書
        ''' </summary>
        Public Sub New(ByVal printDocument As Belsara.PrintDocumentObjects.PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber)
            ' Besides going to the base, the document is kept in _parentBookObject because the
            ' overridden BookBase returns this field.
            MyBase.New(printDocument, pageNumber)
            _parentBookObject = printDocument
        End Sub

        ''' <summary>
        ''' 液状化関連申出書
        ''' </summary>
        Public Sub New(ByVal printDocument As PrintDocumentExportBase, ByVal pageNumber As PageNumber)
            ' The export-side overload takes the same path; the assignment compiles because a
            ' PrintDocumentExportBase can be stored in a PrintDocumentBase field.
            MyBase.New(printDocument, pageNumber)
            _parentBookObject = printDocument
        End Sub
#End Region

#Region "プロパティ"
        ''' <summary>
        ''' 親ブック
        ''' </summary>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                ' Returns whichever document the constructor received; it is Nothing only if that
                ' argument was Nothing.
                Return _parentBookObject
            End Get
        End Property

        ''' <summary>
        ''' シート名
        ''' </summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                ' The tab name is fixed and does not depend on the page number or any other
                ' constructor argument.
                Return "申出書（別添）"
            End Get
        End Property

#End Region

#Region "シート書き込み処理"
        ''' <summary>
        ''' These are the identifiers handed to exSheet.SetValue to pick the output cell. Each
        ''' section owns its own block of ten: map in the 10000s, history in the 10010s, landform in
        ''' the 10020s, land use in the 10030s, and so on up to foundation work in the 10110s. The
        ''' overall remark sits at 10200, and the later material-present and material-absent boxes
        ''' for the three works sections sit in the 10300s.
        ''' </summary>
        Private Enum CellKeys
            広域_マップ_情報あり = 10000
            広域_マップ_情報なし = 10001
            広域_マップ_情報不明 = 10002
            広域_マップ_表記事項 = 10003
            広域_マップ_資料あり = 10004
            広域_マップ_資料なし = 10005
            広域_マップ_備考出典 = 10006

            広域_履歴_情報あり = 10010
            広域_履歴_情報なし = 10011
            広域_履歴_情報不明 = 10012
            広域_履歴_履歴あり = 10013
            広域_履歴_履歴なし = 10014
            広域_履歴_資料あり = 10015
            広域_履歴_資料なし = 10016
            広域_履歴_備考出典 = 10017

            広域_地形_情報あり = 10020
            広域_地形_情報なし = 10021
            広域_地形_情報不明 = 10022
            広域_地形_地形名称 = 10023
            広域_地形_資料あり = 10024
            広域_地形_資料なし = 10025
            広域_地形_備考出典 = 10026

            広域_土地利用_情報あり = 10030
            広域_土地利用_情報なし = 10031
            広域_土地利用_情報不明 = 10032
            広域_土地利用_水田 = 10033
            広域_土地利用_池沼 = 10034
            広域_土地利用_海 = 10035
            広域_土地利用_その他 = 10036
            広域_土地利用_その他内容 = 10037
            広域_土地利用_資料あり = 10038
            広域_土地利用_資料なし = 10039
            広域_土地利用_備考出典 = 10040

            個別_地盤調査_情報あり = 10050
            個別_地盤調査_情報なし = 10051
            個別_地盤調査_情報不明 = 10052
            個別_地盤調査_調査方法 = 10053
            個別_地盤調査_調査仕様 = 10054
            個別_地盤調査_試料あり = 10055
            個別_地盤調査_試料なし = 10056
            個別_地盤調査_備考 = 10057
            個別_地盤調査_資料あり = 10058
            個別_地盤調査_資料なし = 10059

            個別_地下水位_情報あり = 10060
            個別_地下水位_情報なし = 10061
            個別_地下水位_情報不明 = 10062
            個別_地下水位_地下水位 = 10063
            個別_地下水位_測定方法 = 10064
            個別_地下水位_備考 = 10065
            個別_地下水位_資料あり = 10066
            個別_地下水位_資料なし = 10067

            個別_関連指標_情報あり = 10070
            個別_関連指標_情報なし = 10071
            個別_関連指標_指標備考 = 10072
            個別_関連指標_資料あり = 10073
            個別_関連指標_資料なし = 10074

            個別_宅地造成_情報あり = 10080
            個別_宅地造成_情報なし = 10081
            個別_宅地造成_情報不明 = 10082
            個別_宅地造成_図面あり = 10083
            個別_宅地造成_図面なし = 10084
            個別_宅地造成_備考 = 10085
            個別_宅地造成_資料あり = 10086
            個別_宅地造成_資料なし = 10087

            個別_地盤工事_情報あり = 10090
            個別_地盤工事_情報なし = 10091
            個別_地盤工事_情報不明 = 10092
            個別_地盤工事_工法分類 = 10093
            個別_地盤工事_工法名称 = 10094
            個別_地盤工事_施工時期 = 10095
            個別_地盤工事_工事内容 = 10096
            個別_地盤工事_報告書あり = 10097
            個別_地盤工事_報告書なし = 10098
            個別_地盤工事_備考 = 10099

            個別_その他工事_情報あり = 10100
            個別_その他工事_情報なし = 10101
            個別_その他工事_情報不明 = 10102
            個別_その他工事_工法分類 = 10103
            個別_その他工事_工法名称 = 10104
            個別_その他工事_施工時期 = 10105
            個別_その他工事_工事内容 = 10106
            個別_その他工事_報告書あり = 10107
            個別_その他工事_報告書なし = 10108
            個別_その他工事_備考 = 10109

            項ハ_基礎工事_情報あり = 10110
            項ハ_基礎工事_情報なし = 10111
            項ハ_基礎工事_情報未定 = 10112
            項ハ_基礎工事_工法分類 = 10113
            項ハ_基礎工事_工法名称 = 10114
            項ハ_基礎工事_施工時期 = 10115
            項ハ_基礎工事_工事内容 = 10116
            項ハ_基礎工事_備考 = 10117

            全体_備考 = 10200

            個別_地盤工事_資料あり = 10300
            個別_地盤工事_資料なし = 10301
            個別_その他工事_資料あり = 10302
            個別_その他工事_資料なし = 10303
            項ハ_基礎工事_資料あり = 10304
            項ハ_基礎工事_資料なし = 10305
        End Enum
        ''' <summary>
        ''' エクセルへの書き込み
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As VirtualExcel.ExcelSheet) As Boolean
            'ヘッダフッダ
            HeaderFooterWrite(exSheet)

            '液状化判定関連
            Dim rec As Belsara.DocumentObjects.DocumentApplicationLiquefaction = _document.ApplicationLiquefaction
            ' WK_LEQ holds each section's three-way status and WK_BL holds each single flag. Both
            ' are reused for every section, so each read must come directly before the SetValue
            ' calls that use it.
            Dim WK_BL As Boolean
            Dim WK_LEQ As LiquefyInfoKeys = LiquefyInfoKeys.None
            WK_BL = False
            '広域
            WK_LEQ = CType(rec.GetIntValue(DocumentApplicationLiquefactionKeys.広域_液状化マップ_情報), LiquefyInfoKeys)
            exSheet.SetValue(CellKeys.広域_マップ_情報あり, If(WK_LEQ = LiquefyInfoKeys.情報あり, "■", "□"))
            exSheet.SetValue(CellKeys.広域_マップ_情報なし, If(WK_LEQ = LiquefyInfoKeys.情報なし, "■", "□"))
            exSheet.SetValue(CellKeys.広域_マップ_情報不明, If(WK_LEQ = LiquefyInfoKeys.情報不明, "■", "□"))
            ' Plain text fields are copied as stored; only the remark and source fields are passed
            ' through Replace.
            exSheet.SetValue(CellKeys.広域_マップ_表記事項, rec.GetValue(DocumentApplicationLiquefactionKeys.広域_液状化マップ_表記事項))
            ' Each CR LF pair becomes a single LF, so the cell gets one line feed per line break
            ' instead of a carriage return plus line feed.
            exSheet.SetValue(CellKeys.広域_マップ_備考出典, rec.GetValue(DocumentApplicationLiquefactionKeys.広域_液状化マップ_備考出典).Replace(vbCrLf, vbLf))

            WK_LEQ = LiquefyInfoKeys.None
            WK_LEQ = CType(rec.GetIntValue(DocumentApplicationLiquefactionKeys.広域_液状化履歴_情報), LiquefyInfoKeys)
            exSheet.SetValue(CellKeys.広域_履歴_情報あり, If(WK_LEQ = LiquefyInfoKeys.情報あり, "■", "□"))
            exSheet.SetValue(CellKeys.広域_履歴_情報なし, If(WK_LEQ = LiquefyInfoKeys.情報なし, "■", "□"))
            exSheet.SetValue(CellKeys.広域_履歴_情報不明, If(WK_LEQ = LiquefyInfoKeys.情報不明, "■", "□"))
            WK_BL = False
            ' The history-present and history-absent boxes come from two independent flags, so
            ' both can be filled or both left empty. Nothing here ties them to each other or to
            ' the status boxes above.
            WK_BL = rec.GetBoolValue(DocumentApplicationLiquefactionKeys.広域_液状化履歴_履歴あり)
            exSheet.SetValue(CellKeys.広域_履歴_履歴あり, If(WK_BL, "■", "□"))
            WK_BL = False
            WK_BL = rec.GetBoolValue(DocumentApplicationLiquefactionKeys.広域_液状化履歴_履歴なし)
            exSheet.SetValue(CellKeys.広域_履歴_履歴なし, If(WK_BL, "■", "□"))
            ' The history remark and source are normalised in the same way as the map remark.
            exSheet.SetValue(CellKeys.広域_履歴_備考出典, rec.GetValue(DocumentApplicationLiquefactionKeys.広域_液状化履歴_備考出典).Replace(vbCrLf, vbLf))

            WK_LEQ = LiquefyInfoKeys.None
            ' Landform follows the map layout: three status boxes, then the landform name and the
            ' remark.
            WK_LEQ = CType(rec.GetIntValue(DocumentApplicationLiquefactionKeys.広域_地形分類_情報), LiquefyInfoKeys)
            exSheet.SetValue(CellKeys.広域_地形_情報あり, If(WK_LEQ = LiquefyInfoKeys.情報あり, "■", "□"))
            exSheet.SetValue(CellKeys.広域_地形_情報なし, If(WK_LEQ = LiquefyInfoKeys.情報なし, "■", "□"))
            exSheet.SetValue(CellKeys.広域_地形_情報不明, If(WK_LEQ = LiquefyInfoKeys.情報不明, "■", "□"))
            exSheet.SetValue(CellKeys.広域_地形_地形名称, rec.GetValue(DocumentApplicationLiquefactionKeys.広域_地形分類_地形名称))
            exSheet.SetValue(CellKeys.広域_地形_備考出典, rec.GetValue(DocumentApplicationLiquefactionKeys.広域_地形分類_備考出典).Replace(vbCrLf, vbLf))

            WK_LEQ = LiquefyInfoKeys.None
            ' Land use adds four former-use flags (paddy, pond, sea, other). Each is read on its
            ' own, so any combination of them can be checked.
            WK_LEQ = CType(rec.GetIntValue(DocumentApplicationLiquefactionKeys.広域_土地利用_情報), LiquefyInfoKeys)
            exSheet.SetValue(CellKeys.広域_土地利用_情報あり, If(WK_LEQ = LiquefyInfoKeys.情報あり, "■", "□"))
            exSheet.SetValue(CellKeys.広域_土地利用_情報なし, If(WK_LEQ = LiquefyInfoKeys.情報なし, "■", "□"))
            exSheet.SetValue(CellKeys.広域_土地利用_情報不明, If(WK_LEQ = LiquefyInfoKeys.情報不明, "■", "□"))
            WK_BL = False
            WK_BL = rec.GetBoolValue(DocumentApplicationLiquefactionKeys.広域_土地利用_旧利用_水田)
            exSheet.SetValue(CellKeys.広域_土地利用_水田, If(WK_BL, "■", "□"))
            WK_BL = False
            WK_BL = rec.GetBoolValue(DocumentApplicationLiquefactionKeys.広域_土地利用_旧利用_池沼)
            exSheet.SetValue(CellKeys.広域_土地利用_池沼, If(WK_BL, "■", "□"))
            WK_BL = False
            WK_BL = rec.GetBoolValue(DocumentApplicationLiquefactionKeys.広域_土地利用_旧利用_海)
            exSheet.SetValue(CellKeys.広域_土地利用_海, If(WK_BL, "■", "□"))
            WK_BL = False
            WK_BL = rec.GetBoolValue(DocumentApplicationLiquefactionKeys.広域_土地利用_旧利用_その他)
            exSheet.SetValue(CellKeys.広域_土地利用_その他, If(WK_BL, "■", "□"))
            ' The free text for "other" is written only while that flag is set, so text left in
            ' the record after unchecking it does not appear. WK_BL still holds the "other" flag
            ' at this point, which is why this check must stay directly after that read.
            If WK_BL Then
                exSheet.SetValue(CellKeys.広域_土地利用_その他内容, rec.GetValue(DocumentApplicationLiquefactionKeys.広域_土地利用_旧その他内容))
            End If
            exSheet.SetValue(CellKeys.広域_土地利用_備考出典, rec.GetValue(DocumentApplicationLiquefactionKeys.広域_土地利用_備考出典).Replace(vbCrLf, vbLf))

            '個別
            WK_LEQ = LiquefyInfoKeys.None
            ' The site-specific ground survey writes its method and specification text, then
            ' separate sample-present and sample-absent boxes.
            WK_LEQ = CType(rec.GetIntValue(DocumentApplicationLiquefactionKeys.個別_地盤調査_情報), LiquefyInfoKeys)
            exSheet.SetValue(CellKeys.個別_地盤調査_情報あり, If(WK_LEQ = LiquefyInfoKeys.情報あり, "■", "□"))
            exSheet.SetValue(CellKeys.個別_地盤調査_情報なし, If(WK_LEQ = LiquefyInfoKeys.情報なし, "■", "□"))
            exSheet.SetValue(CellKeys.個別_地盤調査_情報不明, If(WK_LEQ = LiquefyInfoKeys.情報不明, "■", "□"))
            exSheet.SetValue(CellKeys.個別_地盤調査_調査方法, rec.GetValue(DocumentApplicationLiquefactionKeys.個別_地盤調査_調査方法))
            exSheet.SetValue(CellKeys.個別_地盤調査_調査仕様, rec.GetValue(DocumentApplicationLiquefactionKeys.個別_地盤調査_調査仕様))
            WK_BL = False
            WK_BL = rec.GetBoolValue(DocumentApplicationLiquefactionKeys.個別_地盤調査_試料あり)
            exSheet.SetValue(CellKeys.個別_地盤調査_試料あり, If(WK_BL, "■", "□"))
            WK_BL = False
            WK_BL = rec.GetBoolValue(DocumentApplicationLiquefactionKeys.個別_地盤調査_試料なし)
            exSheet.SetValue(CellKeys.個別_地盤調査_試料なし, If(WK_BL, "■", "□"))
            exSheet.SetValue(CellKeys.個別_地盤調査_備考, rec.GetValue(DocumentApplicationLiquefactionKeys.個別_地盤調査_備考).Replace(vbCrLf, vbLf))

            WK_LEQ = LiquefyInfoKeys.None
            ' Groundwater level and measurement method are copied unchanged; only the remark has
            ' its line breaks normalised.
            WK_LEQ = CType(rec.GetIntValue(DocumentApplicationLiquefactionKeys.個別_地下水位_情報), LiquefyInfoKeys)
            exSheet.SetValue(CellKeys.個別_地下水位_情報あり, If(WK_LEQ = LiquefyInfoKeys.情報あり, "■", "□"))
            exSheet.SetValue(CellKeys.個別_地下水位_情報なし, If(WK_LEQ = LiquefyInfoKeys.情報なし, "■", "□"))
            exSheet.SetValue(CellKeys.個別_地下水位_情報不明, If(WK_LEQ = LiquefyInfoKeys.情報不明, "■", "□"))
            exSheet.SetValue(CellKeys.個別_地下水位_地下水位, rec.GetValue(DocumentApplicationLiquefactionKeys.個別_地下水位_地下水位))
            exSheet.SetValue(CellKeys.個別_地下水位_測定方法, rec.GetValue(DocumentApplicationLiquefactionKeys.個別_地下水位_測定方法))
            exSheet.SetValue(CellKeys.個別_地下水位_備考, rec.GetValue(DocumentApplicationLiquefactionKeys.個別_地下水位_備考).Replace(vbCrLf, vbLf))


            WK_LEQ = LiquefyInfoKeys.None
            ' This section has only two status boxes, so a stored 情報不明 status leaves both empty.
            WK_LEQ = CType(rec.GetIntValue(DocumentApplicationLiquefactionKeys.個別_地盤調査指標_情報), LiquefyInfoKeys)
            exSheet.SetValue(CellKeys.個別_関連指標_情報あり, If(WK_LEQ = LiquefyInfoKeys.情報あり, "■", "□"))
            exSheet.SetValue(CellKeys.個別_関連指標_情報なし, If(WK_LEQ = LiquefyInfoKeys.情報なし, "■", "□"))
            exSheet.SetValue(CellKeys.個別_関連指標_指標備考, rec.GetValue(DocumentApplicationLiquefactionKeys.個別_地盤調査指標_指標備考).Replace(vbCrLf, vbLf))

            WK_LEQ = LiquefyInfoKeys.None
            ' Residential land development writes its status boxes, then independent
            ' drawing-present and drawing-absent boxes, then the remark.
            WK_LEQ = CType(rec.GetIntValue(DocumentApplicationLiquefactionKeys.個別_宅地造成_情報), LiquefyInfoKeys)
            exSheet.SetValue(CellKeys.個別_宅地造成_情報あり, If(WK_LEQ = LiquefyInfoKeys.情報あり, "■", "□"))
            exSheet.SetValue(CellKeys.個別_宅地造成_情報なし, If(WK_LEQ = LiquefyInfoKeys.情報なし, "■", "□"))
            exSheet.SetValue(CellKeys.個別_宅地造成_情報不明, If(WK_LEQ = LiquefyInfoKeys.情報不明, "■", "□"))
            WK_BL = False
            WK_BL = rec.GetBoolValue(DocumentApplicationLiquefactionKeys.個別_宅地造成_図面あり)
            exSheet.SetValue(CellKeys.個別_宅地造成_図面あり, If(WK_BL, "■", "□"))
            WK_BL = False
            WK_BL = rec.GetBoolValue(DocumentApplicationLiquefactionKeys.個別_宅地造成_図面なし)
            exSheet.SetValue(CellKeys.個別_宅地造成_図面なし, If(WK_BL, "■", "□"))
            exSheet.SetValue(CellKeys.個別_宅地造成_備考, rec.GetValue(DocumentApplicationLiquefactionKeys.個別_宅地造成_備考).Replace(vbCrLf, vbLf))

            WK_LEQ = LiquefyInfoKeys.None
            ' Ground work and the other-work section below share one layout. It runs status,
            ' method class, method name, construction period, work details, report-present and
            ' report-absent boxes, and then the remark.
            WK_LEQ = CType(rec.GetIntValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_情報), LiquefyInfoKeys)
            exSheet.SetValue(CellKeys.個別_地盤工事_情報あり, If(WK_LEQ = LiquefyInfoKeys.情報あり, "■", "□"))
            exSheet.SetValue(CellKeys.個別_地盤工事_情報なし, If(WK_LEQ = LiquefyInfoKeys.情報なし, "■", "□"))
            exSheet.SetValue(CellKeys.個別_地盤工事_情報不明, If(WK_LEQ = LiquefyInfoKeys.情報不明, "■", "□"))
            exSheet.SetValue(CellKeys.個別_地盤工事_工法分類, rec.GetValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_工法分類))
            exSheet.SetValue(CellKeys.個別_地盤工事_工法名称, rec.GetValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_工法名称))
            exSheet.SetValue(CellKeys.個別_地盤工事_施工時期, rec.GetValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_施工時期))
            exSheet.SetValue(CellKeys.個別_地盤工事_工事内容, rec.GetValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_工事内容))
            WK_BL = False
            WK_BL = rec.GetBoolValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_報告書あり)
            exSheet.SetValue(CellKeys.個別_地盤工事_報告書あり, If(WK_BL, "■", "□"))
            WK_BL = False
            WK_BL = rec.GetBoolValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_報告書なし)
            exSheet.SetValue(CellKeys.個別_地盤工事_報告書なし, If(WK_BL, "■", "□"))
            exSheet.SetValue(CellKeys.個別_地盤工事_備考, rec.GetValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_備考).Replace(vbCrLf, vbLf))
            WK_LEQ = LiquefyInfoKeys.None
            ' This uses the same layout as the ground work section, read from the other-work keys.
            WK_LEQ = CType(rec.GetIntValue(DocumentApplicationLiquefactionKeys.個別_その他工事_情報), LiquefyInfoKeys)
            exSheet.SetValue(CellKeys.個別_その他工事_情報あり, If(WK_LEQ = LiquefyInfoKeys.情報あり, "■", "□"))
            exSheet.SetValue(CellKeys.個別_その他工事_情報なし, If(WK_LEQ = LiquefyInfoKeys.情報なし, "■", "□"))
            exSheet.SetValue(CellKeys.個別_その他工事_情報不明, If(WK_LEQ = LiquefyInfoKeys.情報不明, "■", "□"))
            exSheet.SetValue(CellKeys.個別_その他工事_工法分類, rec.GetValue(DocumentApplicationLiquefactionKeys.個別_その他工事_工法分類))
            exSheet.SetValue(CellKeys.個別_その他工事_工法名称, rec.GetValue(DocumentApplicationLiquefactionKeys.個別_その他工事_工法名称))
            exSheet.SetValue(CellKeys.個別_その他工事_施工時期, rec.GetValue(DocumentApplicationLiquefactionKeys.個別_その他工事_施工時期))
            exSheet.SetValue(CellKeys.個別_その他工事_工事内容, rec.GetValue(DocumentApplicationLiquefactionKeys.個別_その他工事_工事内容))
            WK_BL = False
            WK_BL = rec.GetBoolValue(DocumentApplicationLiquefactionKeys.個別_その他工事_報告書あり)
            exSheet.SetValue(CellKeys.個別_その他工事_報告書あり, If(WK_BL, "■", "□"))
            WK_BL = False
            WK_BL = rec.GetBoolValue(DocumentApplicationLiquefactionKeys.個別_その他工事_報告書なし)
            exSheet.SetValue(CellKeys.個別_その他工事_報告書なし, If(WK_BL, "■", "□"))
            exSheet.SetValue(CellKeys.個別_その他工事_備考, rec.GetValue(DocumentApplicationLiquefactionKeys.個別_その他工事_備考).Replace(vbCrLf, vbLf))

            WK_LEQ = LiquefyInfoKeys.None
            ' Foundation work reads keys without the 個別 prefix and writes no report boxes.
            WK_LEQ = CType(rec.GetIntValue(DocumentApplicationLiquefactionKeys.基礎工事_情報), LiquefyInfoKeys)
            exSheet.SetValue(CellKeys.項ハ_基礎工事_情報あり, If(WK_LEQ = LiquefyInfoKeys.情報あり, "■", "□"))
            exSheet.SetValue(CellKeys.項ハ_基礎工事_情報なし, If(WK_LEQ = LiquefyInfoKeys.情報なし, "■", "□"))
            ' The third box in this section is the 情報未定 cell, but it is filled from the same 情報不明
            ' status that drives the unknown box in the other sections.
            exSheet.SetValue(CellKeys.項ハ_基礎工事_情報未定, If(WK_LEQ = LiquefyInfoKeys.情報不明, "■", "□"))
            exSheet.SetValue(CellKeys.項ハ_基礎工事_工法分類, rec.GetValue(DocumentApplicationLiquefactionKeys.基礎工事_工法分類))
            exSheet.SetValue(CellKeys.項ハ_基礎工事_工法名称, rec.GetValue(DocumentApplicationLiquefactionKeys.基礎工事_工法名称))
            exSheet.SetValue(CellKeys.項ハ_基礎工事_施工時期, rec.GetValue(DocumentApplicationLiquefactionKeys.基礎工事_施工時期))
            exSheet.SetValue(CellKeys.項ハ_基礎工事_工事内容, rec.GetValue(DocumentApplicationLiquefactionKeys.基礎工事_工事内容))
            exSheet.SetValue(CellKeys.項ハ_基礎工事_備考, rec.GetValue(DocumentApplicationLiquefactionKeys.基礎工事_備考).Replace(vbCrLf, vbLf))

            ' The overall remark is the last value written.
            exSheet.SetValue(CellKeys.全体_備考, rec.GetValue(DocumentApplicationLiquefactionKeys.全体_備考).Replace(vbCrLf, vbLf))
            ' The method returns True regardless of content; an exception from any call above
            ' reaches the caller instead.
            Return True
        End Function
#End Region

    End Class
End Namespace
