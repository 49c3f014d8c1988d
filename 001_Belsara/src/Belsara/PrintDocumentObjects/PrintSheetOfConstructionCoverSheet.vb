' Fills the cells of four print sheets for a construction supervision inspection report. Each
' sheet is a PrintSheetExportBase subclass that copies values from the application document into
' an ExcelSheet, addressing cells through its own private CellKeys enum. Each class stores the
' PrintDocumentBase given to its constructor and returns it from BookBase. SheetName returns a
' fixed title, except on the cover sheet, which takes its name from the constructor. Every
' UpdateVirtualExcelSheet first writes the header and footer through the base class, then sets
' cell values read through _document, and returns True; the liquefaction sheet turns stored
' choices and flags into filled or empty box marks.
Imports Belsara.VirtualExcel
Imports Belsara.DocumentObjects
Imports Belsara.Utilitys

Namespace Belsara.PrintDocumentObjects
    ''' <summary>
    ''' 工事監理-検査結果報告書(申請書)の-表紙を出力します
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    Public Class PrintSheetOfConstructionGenericCoverSheet : Inherits PrintSheetExportBase
        ''' <summary>
        ''' Holds the document passed to the constructor so that BookBase can hand it back.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase
        ''' <summary>
        ''' Sheet name reported by SheetName; only the three-argument constructor sets it, so the
        ''' two-argument form keeps this initial value.
        ''' </summary>
        Private _sheetName As String = ""
        ''' <summary>
        ''' Builds a cover sheet without a worksheet name; SheetName then returns the field's
        ''' initial value.
        ''' </summary>
        Public Sub New(ByVal printDocument As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber)
            MyBase.New(printDocument, pageNumber)
            _parentBookObject = printDocument
        End Sub
        ''' <summary>
        ''' Builds a cover sheet under a caller-chosen worksheet name, so this one class can fill
        ''' cover pages that differ only in their sheet name.
        ''' </summary>
        Public Sub New(ByVal printDocument As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber, ByVal workSheetName As String)
            MyBase.New(printDocument, pageNumber)
            _parentBookObject = printDocument
            _sheetName = workSheetName
        End Sub

        ''' <summary>
        ''' Each value is the key passed to ExcelSheet.SetValue to pick the target cell, so
        ''' renumbering a member moves where its value is written.
        ''' </summary>
        Private Enum CellKeys
            提出先評価機関 = 100
            提出先評価機関2 = 200
            建築物名称 = 1100
            建築物の所在地 = 1200
            設計者_会社名 = 1300
            設計者_氏名 = 1310
        End Enum

        ''' <summary>
        ''' Returns the document stored by the constructor.
        ''' </summary>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        ''' <summary>
        ''' Returns the name given to the three-argument constructor, unlike the other sheets here,
        ''' whose names are fixed.
        ''' </summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return _sheetName
            End Get
        End Property

        ''' <summary>
        ''' Writes the recipient organization, the subject name and the building location, then
        ''' reports success without checking any of the written values.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As ExcelSheet) As Boolean
            'ヘッダーフッターの書き込み
            MyBase.HeaderFooterWrite(exSheet)

            Dim tmpString As String

            '提出先評価機関
            tmpString = Me._document.Root.AppConfig.EvaluationOrganizationName & "　殿"
            ' The first recipient cell gets the configured organization name followed by the
            ' honorific suffix; the second cell gets the bare name.
            exSheet.SetValue(CellKeys.提出先評価機関, tmpString)
            exSheet.SetValue(CellKeys.提出先評価機関2, _
                             Me._document.Root.AppConfig.EvaluationOrganizationName)

            ' The building part of the application supplies the address components joined below.
            Dim bl As DocumentApplicationBuilding
            bl = Me._document.ApplicationBuilding
            Dim appsm As DocumentApplicationSummary
            appsm = Me._document.ApplicationSummary

            '件名
            exSheet.SetValue(CellKeys.建築物名称, Me._document.Properties.SubjectName)
            '建設地
            tmpString = ""
            ' Address parts are joined in the order prefecture, city or county, ward or town, lot
            ' number, with no separator; for example, parts "A", "B", "C" and "1-2" give "ABC1-2".
            tmpString += bl.GetValue(DocumentApplicationBuildingKeys.地名都道府県)
            tmpString += bl.GetValue(DocumentApplicationBuildingKeys.地名市区郡)
            tmpString += bl.GetValue(DocumentApplicationBuildingKeys.地名区町村)
            tmpString += bl.GetValue(DocumentApplicationBuildingKeys.地名番地)
            ' The location cell receives the joined address as one string.
            exSheet.SetValue(CellKeys.建築物の所在地, tmpString)

            ' Always returns True; nothing in this method reports a failure.
            Return True
        End Function
    End Class

    ''' <summary>
    ''' 工事監理-検査結果報告書(申請書)-検査対象工程完了通知書を出力します
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    Public Class PrintSheetOfConstructionFinishingNotification : Inherits PrintSheetExportBase
        ''' <summary>
        ''' Holds the document passed to the constructor so that BookBase can hand it back.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase
        Public Sub New(ByVal printDocument As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber)
            MyBase.New(printDocument, pageNumber)
            _parentBookObject = printDocument
        End Sub

        Private Enum CellKeys
            提出先評価機関 = 100
            機関名1 = 101
            機関名2 = 102
            申請日_年 = 1000
            申請日_月 = 1001
            申請日_日 = 1002
            申請者 = 1020
            代表者 = 1030
        End Enum

        ''' <summary>
        ''' Returns the document stored by the constructor.
        ''' </summary>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        ''' <summary>
        ''' The sheet name is fixed, so every instance of this class writes to the same named sheet.
        ''' </summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "検査対象工程完了通知書"
            End Get
        End Property

        ''' <summary>
        ''' Writes the header and footer, the recipient organization with its honorific, and a fixed
        ''' phrase into both organization-name cells.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As ExcelSheet) As Boolean
            'ヘッダーフッターの書き込み
            MyBase.HeaderFooterWrite(exSheet)

            Dim tmpString As String

            '提出先評価機関
            tmpString = Me._document.Root.AppConfig.EvaluationOrganizationName & "　殿"
            ' Uses the same configured organization name and suffix as the cover sheet.
            exSheet.SetValue(CellKeys.提出先評価機関, tmpString)
            ' Both name cells get a fixed phrase instead of the configured organization name.
            exSheet.SetValue(CellKeys.機関名1, "当機関")
            exSheet.SetValue(CellKeys.機関名2, "当機関")

            ' Always returns True.
            Return True
        End Function
    End Class

    ''' <summary>
    ''' 工事監理-検査結果報告書(申請書)-検査対象調査項目　ホルムアルデヒドを出力します。
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    Public Class PrintSheetOfConstructionFormaldehyde : Inherits PrintSheetExportBase
        ''' <summary>
        ''' Holds the document passed to the constructor so that BookBase can hand it back.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase
        Public Sub New(ByVal printDocumentOfApplication As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber)
            MyBase.New(printDocumentOfApplication, pageNumber)
            _parentBookObject = printDocumentOfApplication
        End Sub

        Private Enum CellKeys
            建物名称 = 1000
            工事監理者名 = 1100
            施工者名 = 1200
        End Enum

        ''' <summary>
        ''' Returns the document stored by the constructor.
        ''' </summary>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        ''' <summary>
        ''' Fixed sheet name, independent of any constructor argument.
        ''' </summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "ホルムアルデヒド発散建築材料の確認書"
            End Get
        End Property

        ''' <summary>
        ''' Writes the building name from the document properties and the supervisor and contractor
        ''' names from the application summary.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As ExcelSheet) As Boolean
            'ヘッダーフッターの書き込み
            MyBase.HeaderFooterWrite(exSheet)

            ' The application summary is the source of both person names written below.
            Dim appsm As DocumentApplicationSummary
            appsm = Me._document.ApplicationSummary

            '建物名称
            exSheet.SetValue(CellKeys.建物名称, _
                             Me._document.Properties.SubjectName)

            '工事監理者名
            exSheet.SetValue(CellKeys.工事監理者名, _
                             appsm.GetValue(DocumentApplicationSummaryKeys.工事監理者氏名))

            '施工者名
            exSheet.SetValue(CellKeys.施工者名, _
                             appsm.GetValue(DocumentApplicationSummaryKeys.工事施工者氏名))

            ' Always returns True.
            Return True
        End Function
    End Class

    ''' <summary>
    ''' 工事監理-検査結果報告書(申請書)-検査対象調査項目　液状化を出力します。
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    Public Class PrintSheetOfConstructionLiquefaction : Inherits PrintSheetExportBase
        ''' <summary>
        ''' Holds the document passed to the constructor so that BookBase can hand it back.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase
        Public Sub New(ByVal printDocumentOfConstructionLiquefaction As PrintDocumentBase, _
                       ByVal pageNumber As PrintSheetBase.PageNumber)
            MyBase.New(printDocumentOfConstructionLiquefaction, pageNumber)
            _parentBookObject = printDocumentOfConstructionLiquefaction
        End Sub

        ''' <summary>
        ''' Keys are grouped by survey item in blocks of ten (map, history, landform, land use, soil
        ''' survey, groundwater and so on). Within each block, the first keys are the three state
        ''' boxes and the later ones hold text and flag boxes; the last six keys are never written
        ''' by UpdateVirtualExcelSheet.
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

            '出力しない項目
            個別_地盤工事_資料あり = 10300
            個別_地盤工事_資料なし = 10301
            個別_その他工事_資料あり = 10302
            個別_その他工事_資料なし = 10303
            項ハ_基礎工事_資料あり = 10304
            項ハ_基礎工事_資料なし = 10305
        End Enum

        ''' <summary>
        ''' Returns the document stored by the constructor.
        ''' </summary>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        ''' <summary>
        ''' Fixed sheet name for the liquefaction attachment.
        ''' </summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "申出書（別添）"
            End Get
        End Property

        ''' <summary>
        ''' Walks the liquefaction sections in sheet order. For each section it reads the stored
        ''' state as an integer, casts it to LiquefyInfoKeys and writes ■ into the matching state
        ''' box and □ into the others, then copies the section's text fields and single flags.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As ExcelSheet) As Boolean
            'ヘッダーフッターの書き込み
            MyBase.HeaderFooterWrite(exSheet)

            Dim apl As DocumentApplicationLiquefaction
            apl = Me._document.ApplicationLiquefaction

            ' bl carries the current section's three-way state and bo the current yes/no flag;
            ' both are reused section after section.
            Dim bl As LiquefyInfoKeys = LiquefyInfoKeys.None
            Dim bo As Boolean = False

            ' Worked case: if the stored state is 情報あり, the 情報あり cell gets ■ and the 情報なし and 情報不明
            ' cells get □. A stored value matching none of the three, such as None, leaves all
            ' three boxes empty.
            bl = CType(apl.GetIntValue(DocumentApplicationLiquefactionKeys.広域_液状化マップ_情報), LiquefyInfoKeys)
            ' IIf evaluates both branches and returns Object; that is harmless here because both
            ' branches are constant strings.
            exSheet.SetValue(CellKeys.広域_マップ_情報あり, IIf(bl = LiquefyInfoKeys.情報あり, "■", "□"))
            exSheet.SetValue(CellKeys.広域_マップ_情報なし, IIf(bl = LiquefyInfoKeys.情報なし, "■", "□"))
            exSheet.SetValue(CellKeys.広域_マップ_情報不明, IIf(bl = LiquefyInfoKeys.情報不明, "■", "□"))
            ' Text fields are copied as returned by GetValue, without trimming or formatting.
            exSheet.SetValue(CellKeys.広域_マップ_表記事項, apl.GetValue(DocumentApplicationLiquefactionKeys.広域_液状化マップ_表記事項))
            exSheet.SetValue(CellKeys.広域_マップ_備考出典, apl.GetValue(DocumentApplicationLiquefactionKeys.広域_液状化マップ_備考出典))

            bl = LiquefyInfoKeys.None
            bl = CType(apl.GetIntValue(DocumentApplicationLiquefactionKeys.広域_液状化履歴_情報), LiquefyInfoKeys)
            exSheet.SetValue(CellKeys.広域_履歴_情報あり, IIf(bl = LiquefyInfoKeys.情報あり, "■", "□"))
            exSheet.SetValue(CellKeys.広域_履歴_情報なし, IIf(bl = LiquefyInfoKeys.情報なし, "■", "□"))
            exSheet.SetValue(CellKeys.広域_履歴_情報不明, IIf(bl = LiquefyInfoKeys.情報不明, "■", "□"))

            bo = False
            ' The yes and no history boxes come from two separate stored flags, each read on its
            ' own, so both or neither can end up filled.
            bo = apl.GetBoolValue(DocumentApplicationLiquefactionKeys.広域_液状化履歴_履歴あり)
            exSheet.SetValue(CellKeys.広域_履歴_履歴あり, IIf(bo, "■", "□"))
            bo = False
            bo = apl.GetBoolValue(DocumentApplicationLiquefactionKeys.広域_液状化履歴_履歴なし)
            exSheet.SetValue(CellKeys.広域_履歴_履歴なし, IIf(bo, "■", "□"))

            exSheet.SetValue(CellKeys.広域_履歴_備考出典, apl.GetValue(DocumentApplicationLiquefactionKeys.広域_液状化履歴_備考出典))

            bl = LiquefyInfoKeys.None
            ' Landform uses the same three-box pattern, followed by the landform name and the
            ' source note.
            bl = CType(apl.GetIntValue(DocumentApplicationLiquefactionKeys.広域_地形分類_情報), LiquefyInfoKeys)
            exSheet.SetValue(CellKeys.広域_地形_情報あり, IIf(bl = LiquefyInfoKeys.情報あり, "■", "□"))
            exSheet.SetValue(CellKeys.広域_地形_情報なし, IIf(bl = LiquefyInfoKeys.情報なし, "■", "□"))
            exSheet.SetValue(CellKeys.広域_地形_情報不明, IIf(bl = LiquefyInfoKeys.情報不明, "■", "□"))
            exSheet.SetValue(CellKeys.広域_地形_地形名称, apl.GetValue(DocumentApplicationLiquefactionKeys.広域_地形分類_地形名称))
            exSheet.SetValue(CellKeys.広域_地形_備考出典, apl.GetValue(DocumentApplicationLiquefactionKeys.広域_地形分類_備考出典))

            bl = LiquefyInfoKeys.None
            ' Land use has a three-box state plus four independent former-use flags; any
            ' combination of water field, pond, sea and other may be ticked.
            bl = CType(apl.GetIntValue(DocumentApplicationLiquefactionKeys.広域_土地利用_情報), LiquefyInfoKeys)
            exSheet.SetValue(CellKeys.広域_土地利用_情報あり, IIf(bl = LiquefyInfoKeys.情報あり, "■", "□"))
            exSheet.SetValue(CellKeys.広域_土地利用_情報なし, IIf(bl = LiquefyInfoKeys.情報なし, "■", "□"))
            exSheet.SetValue(CellKeys.広域_土地利用_情報不明, IIf(bl = LiquefyInfoKeys.情報不明, "■", "□"))
            bo = False
            bo = apl.GetBoolValue(DocumentApplicationLiquefactionKeys.広域_土地利用_旧利用_水田)
            exSheet.SetValue(CellKeys.広域_土地利用_水田, IIf(bo, "■", "□"))
            bo = False
            bo = apl.GetBoolValue(DocumentApplicationLiquefactionKeys.広域_土地利用_旧利用_池沼)
            exSheet.SetValue(CellKeys.広域_土地利用_池沼, IIf(bo, "■", "□"))
            bo = False
            bo = apl.GetBoolValue(DocumentApplicationLiquefactionKeys.広域_土地利用_旧利用_海)
            exSheet.SetValue(CellKeys.広域_土地利用_海, IIf(bo, "■", "□"))
            bo = False
            bo = apl.GetBoolValue(DocumentApplicationLiquefactionKeys.広域_土地利用_旧利用_その他)
            exSheet.SetValue(CellKeys.広域_土地利用_その他, IIf(bo, "■", "□"))
            ' The free-text description is written only when the other flag is set; otherwise its
            ' cell is left as it was before this method ran.
            If bo Then
                exSheet.SetValue(CellKeys.広域_土地利用_その他内容, apl.GetValue(DocumentApplicationLiquefactionKeys.広域_土地利用_旧その他内容))
            End If
            exSheet.SetValue(CellKeys.広域_土地利用_備考出典, apl.GetValue(DocumentApplicationLiquefactionKeys.広域_土地利用_備考出典))

            bl = LiquefyInfoKeys.None
            ' The soil survey section adds method and specification text, plus separate sample
            ' present and sample absent flags.
            bl = CType(apl.GetIntValue(DocumentApplicationLiquefactionKeys.個別_地盤調査_情報), LiquefyInfoKeys)
            exSheet.SetValue(CellKeys.個別_地盤調査_情報あり, IIf(bl = LiquefyInfoKeys.情報あり, "■", "□"))
            exSheet.SetValue(CellKeys.個別_地盤調査_情報なし, IIf(bl = LiquefyInfoKeys.情報なし, "■", "□"))
            exSheet.SetValue(CellKeys.個別_地盤調査_情報不明, IIf(bl = LiquefyInfoKeys.情報不明, "■", "□"))
            exSheet.SetValue(CellKeys.個別_地盤調査_調査方法, apl.GetValue(DocumentApplicationLiquefactionKeys.個別_地盤調査_調査方法))
            exSheet.SetValue(CellKeys.個別_地盤調査_調査仕様, apl.GetValue(DocumentApplicationLiquefactionKeys.個別_地盤調査_調査仕様))
            bo = False
            bo = apl.GetBoolValue(DocumentApplicationLiquefactionKeys.個別_地盤調査_試料あり)
            exSheet.SetValue(CellKeys.個別_地盤調査_試料あり, IIf(bo, "■", "□"))
            bo = False
            bo = apl.GetBoolValue(DocumentApplicationLiquefactionKeys.個別_地盤調査_試料なし)
            exSheet.SetValue(CellKeys.個別_地盤調査_試料なし, IIf(bo, "■", "□"))
            exSheet.SetValue(CellKeys.個別_地盤調査_備考, apl.GetValue(DocumentApplicationLiquefactionKeys.個別_地盤調査_備考))

            bl = LiquefyInfoKeys.None
            ' Groundwater has no flag boxes; after the state boxes it writes only the level, the
            ' measuring method and the remarks.
            bl = CType(apl.GetIntValue(DocumentApplicationLiquefactionKeys.個別_地下水位_情報), LiquefyInfoKeys)
            exSheet.SetValue(CellKeys.個別_地下水位_情報あり, IIf(bl = LiquefyInfoKeys.情報あり, "■", "□"))
            exSheet.SetValue(CellKeys.個別_地下水位_情報なし, IIf(bl = LiquefyInfoKeys.情報なし, "■", "□"))
            exSheet.SetValue(CellKeys.個別_地下水位_情報不明, IIf(bl = LiquefyInfoKeys.情報不明, "■", "□"))
            exSheet.SetValue(CellKeys.個別_地下水位_地下水位, apl.GetValue(DocumentApplicationLiquefactionKeys.個別_地下水位_地下水位))
            exSheet.SetValue(CellKeys.個別_地下水位_測定方法, apl.GetValue(DocumentApplicationLiquefactionKeys.個別_地下水位_測定方法))
            exSheet.SetValue(CellKeys.個別_地下水位_備考, apl.GetValue(DocumentApplicationLiquefactionKeys.個別_地下水位_備考))

            bl = LiquefyInfoKeys.None
            ' The related index section has only two state boxes, so a stored 情報不明 leaves both of
            ' them as □.
            bl = CType(apl.GetIntValue(DocumentApplicationLiquefactionKeys.個別_地盤調査指標_情報), LiquefyInfoKeys)
            exSheet.SetValue(CellKeys.個別_関連指標_情報あり, IIf(bl = LiquefyInfoKeys.情報あり, "■", "□"))
            exSheet.SetValue(CellKeys.個別_関連指標_情報なし, IIf(bl = LiquefyInfoKeys.情報なし, "■", "□"))
            exSheet.SetValue(CellKeys.個別_関連指標_指標備考, apl.GetValue(DocumentApplicationLiquefactionKeys.個別_地盤調査指標_指標備考))

            bl = LiquefyInfoKeys.None
            ' The residential land grading section uses separate drawing present and drawing
            ' absent flags, like the history and sample pairs.
            bl = CType(apl.GetIntValue(DocumentApplicationLiquefactionKeys.個別_宅地造成_情報), LiquefyInfoKeys)
            exSheet.SetValue(CellKeys.個別_宅地造成_情報あり, IIf(bl = LiquefyInfoKeys.情報あり, "■", "□"))
            exSheet.SetValue(CellKeys.個別_宅地造成_情報なし, IIf(bl = LiquefyInfoKeys.情報なし, "■", "□"))
            exSheet.SetValue(CellKeys.個別_宅地造成_情報不明, IIf(bl = LiquefyInfoKeys.情報不明, "■", "□"))
            bo = False
            bo = apl.GetBoolValue(DocumentApplicationLiquefactionKeys.個別_宅地造成_図面あり)
            exSheet.SetValue(CellKeys.個別_宅地造成_図面あり, IIf(bo, "■", "□"))
            bo = False
            bo = apl.GetBoolValue(DocumentApplicationLiquefactionKeys.個別_宅地造成_図面なし)
            exSheet.SetValue(CellKeys.個別_宅地造成_図面なし, IIf(bo, "■", "□"))
            exSheet.SetValue(CellKeys.個別_宅地造成_備考, apl.GetValue(DocumentApplicationLiquefactionKeys.個別_宅地造成_備考))

            bl = LiquefyInfoKeys.None
            ' The ground works section writes method class, method name, timing and content text,
            ' then independent report present and report absent flags.
            bl = CType(apl.GetIntValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_情報), LiquefyInfoKeys)
            exSheet.SetValue(CellKeys.個別_地盤工事_情報あり, IIf(bl = LiquefyInfoKeys.情報あり, "■", "□"))
            exSheet.SetValue(CellKeys.個別_地盤工事_情報なし, IIf(bl = LiquefyInfoKeys.情報なし, "■", "□"))
            exSheet.SetValue(CellKeys.個別_地盤工事_情報不明, IIf(bl = LiquefyInfoKeys.情報不明, "■", "□"))
            exSheet.SetValue(CellKeys.個別_地盤工事_工法分類, apl.GetValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_工法分類))
            exSheet.SetValue(CellKeys.個別_地盤工事_工法名称, apl.GetValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_工法名称))
            exSheet.SetValue(CellKeys.個別_地盤工事_施工時期, apl.GetValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_施工時期))
            exSheet.SetValue(CellKeys.個別_地盤工事_工事内容, apl.GetValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_工事内容))
            bo = False
            bo = apl.GetBoolValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_報告書あり)
            exSheet.SetValue(CellKeys.個別_地盤工事_報告書あり, IIf(bo, "■", "□"))
            bo = False
            bo = apl.GetBoolValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_報告書なし)
            exSheet.SetValue(CellKeys.個別_地盤工事_報告書なし, IIf(bo, "■", "□"))
            exSheet.SetValue(CellKeys.個別_地盤工事_備考, apl.GetValue(DocumentApplicationLiquefactionKeys.個別_地盤工事_備考))

            bl = LiquefyInfoKeys.None
            ' The other works section mirrors the ground works section field for field, but reads
            ' from its own keys.
            bl = CType(apl.GetIntValue(DocumentApplicationLiquefactionKeys.個別_その他工事_情報), LiquefyInfoKeys)
            exSheet.SetValue(CellKeys.個別_その他工事_情報あり, IIf(bl = LiquefyInfoKeys.情報あり, "■", "□"))
            exSheet.SetValue(CellKeys.個別_その他工事_情報なし, IIf(bl = LiquefyInfoKeys.情報なし, "■", "□"))
            exSheet.SetValue(CellKeys.個別_その他工事_情報不明, IIf(bl = LiquefyInfoKeys.情報不明, "■", "□"))
            exSheet.SetValue(CellKeys.個別_その他工事_工法分類, apl.GetValue(DocumentApplicationLiquefactionKeys.個別_その他工事_工法分類))
            exSheet.SetValue(CellKeys.個別_その他工事_工法名称, apl.GetValue(DocumentApplicationLiquefactionKeys.個別_その他工事_工法名称))
            exSheet.SetValue(CellKeys.個別_その他工事_施工時期, apl.GetValue(DocumentApplicationLiquefactionKeys.個別_その他工事_施工時期))
            exSheet.SetValue(CellKeys.個別_その他工事_工事内容, apl.GetValue(DocumentApplicationLiquefactionKeys.個別_その他工事_工事内容))
            bo = False
            bo = apl.GetBoolValue(DocumentApplicationLiquefactionKeys.個別_その他工事_報告書あり)
            exSheet.SetValue(CellKeys.個別_その他工事_報告書あり, IIf(bo, "■", "□"))
            bo = False
            bo = apl.GetBoolValue(DocumentApplicationLiquefactionKeys.個別_その他工事_報告書なし)
            exSheet.SetValue(CellKeys.個別_その他工事_報告書なし, IIf(bo, "■", "□"))
            exSheet.SetValue(CellKeys.個別_その他工事_備考, apl.GetValue(DocumentApplicationLiquefactionKeys.個別_その他工事_備考))

            bl = LiquefyInfoKeys.None
            ' The foundation works section reads keys without the individual prefix and writes
            ' into the 項ハ cells.
            bl = CType(apl.GetIntValue(DocumentApplicationLiquefactionKeys.基礎工事_情報), LiquefyInfoKeys)
            exSheet.SetValue(CellKeys.項ハ_基礎工事_情報あり, IIf(bl = LiquefyInfoKeys.情報あり, "■", "□"))
            exSheet.SetValue(CellKeys.項ハ_基礎工事_情報なし, IIf(bl = LiquefyInfoKeys.情報なし, "■", "□"))
            ' The 情報未定 box on the sheet is filled from the stored 情報不明 state.
            exSheet.SetValue(CellKeys.項ハ_基礎工事_情報未定, IIf(bl = LiquefyInfoKeys.情報不明, "■", "□"))
            exSheet.SetValue(CellKeys.項ハ_基礎工事_工法分類, apl.GetValue(DocumentApplicationLiquefactionKeys.基礎工事_工法分類))
            exSheet.SetValue(CellKeys.項ハ_基礎工事_工法名称, apl.GetValue(DocumentApplicationLiquefactionKeys.基礎工事_工法名称))
            exSheet.SetValue(CellKeys.項ハ_基礎工事_施工時期, apl.GetValue(DocumentApplicationLiquefactionKeys.基礎工事_施工時期))
            exSheet.SetValue(CellKeys.項ハ_基礎工事_工事内容, apl.GetValue(DocumentApplicationLiquefactionKeys.基礎工事_工事内容))
            exSheet.SetValue(CellKeys.項ハ_基礎工事_備考, apl.GetValue(DocumentApplicationLiquefactionKeys.基礎工事_備考))

            ' The overall remarks are written last and do not depend on any section state.
            exSheet.SetValue(CellKeys.全体_備考, apl.GetValue(DocumentApplicationLiquefactionKeys.全体_備考))

            ' Always returns True, whatever states were found.
            Return True
        End Function
    End Class
End Namespace
