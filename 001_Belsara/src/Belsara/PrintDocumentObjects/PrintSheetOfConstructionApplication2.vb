' Fills the second sheet (第二面) of an application printout by copying values from the document's
' ApplicationSummary into cells of a virtual Excel sheet. UpdateVirtualExcelSheet first writes the
' header and footer. It then fills, in order, the 申請者, 代理者, 建築主, 設計者, 工事監理者 and 工事施工者 blocks,
' followed by the building name from the document properties. Each cell is addressed through the
' private CellKeys enum, which gives each block its own hundreds range above 10000. Licence and
' office codes are turned into display text by the two private lookup methods, which scan the
' FixedDatas lists.
Imports Belsara.VirtualExcel
Imports Belsara.BaseCollections
Imports Belsara.FixedDataObjects

Namespace Belsara.PrintDocumentObjects

    ''' <summary>
    ''' PrintSheetOfConstructionApplication2
    ''' </summary>
    <Serializable()>
    Public Class PrintSheetOfConstructionApplication2
        Inherits PrintSheetExportBase

        '印刷シート番号
        Private Const _sheetVersion_1101 As String = "1101"

        '現在の印刷シート様式番号
        Private Const _currentSheetVersion As String = _sheetVersion_1101

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="printDocumentOfApplication">PrintDocument</param>
        ''' <param name="pageNumber">シート番号</param>
        Public Sub New(ByVal printDocumentOfApplication As PrintDocumentBase, _
                       ByVal pageNumber As PrintSheetBase.PageNumber)
            ' CType narrows the incoming PrintDocumentBase to
            ' PrintDocumentOfConstructionApplication before it reaches the base constructor.
            ' Passing any other non-Nothing document type therefore fails here with
            ' InvalidCastException, before anything in this class runs.
            MyBase.New(CType(printDocumentOfApplication, PrintDocumentOfConstructionApplication), pageNumber)
            ' Sets the layout version after the base constructor has finished, so this value
            ' ("1101") replaces whatever the base may have set.
            Me._sheetVersion = _currentSheetVersion
            ' Keeps the same document instance that was passed to the base, so BookBase returns
            ' the caller's document and not a copy.
            Me._parentBookObject = CType(printDocumentOfApplication, PrintDocumentOfConstructionApplication)
        End Sub

        ''' <summary>
        ''' Backing field for BookBase; it is assigned only in the constructor.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase
        ''' <summary>
        ''' Returns the document supplied at construction.
        ''' </summary>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return Me._parentBookObject
            End Get
        End Property

        ''' <summary>
        ''' Fixed display name for this sheet; it does not depend on the document's contents.
        ''' </summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "第二面"
            End Get
        End Property

        ''' <summary>
        ''' 印刷物を出力する
        ''' </summary>
        ''' <param name="exSheet">対象となるExcelシート</param>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As ExcelSheet) As Boolean
            '見出し・フッダーを設定
            Me.HeaderFooterWrite(exSheet)

            '出力対象の図面オブジェクトの取得
            Dim dsummary As Belsara.DocumentObjects.DocumentApplicationSummary
            ' Every value written below is read from this one summary object, except the building
            ' name at the end, which comes from _document.Properties.
            dsummary = Me._document.ApplicationSummary

            ' 申請者
            exSheet.SetValue(CellKeys.申請者フリガナ1, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者会社名フリガナ))
            ' Each party block follows one pattern: company then person go into the paired 1/2
            ' cells for both furigana and name. The address is split over four cells in the order
            ' 都道府県, 市区郡, 区町村, 番地. 代理者 and 建築主 repeat this layout with CellKeys values shifted by
            ' 100 and 200.
            exSheet.SetValue(CellKeys.申請者フリガナ2, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者氏名フリガナ))
            ' Values are passed through exactly as GetValue returns them; no trimming or
            ' formatting is done here.
            exSheet.SetValue(CellKeys.申請者名称1, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者会社名))
            exSheet.SetValue(CellKeys.申請者名称2, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者氏名))
            ' The postal code and telephone number each go into a single cell, at offsets 20 and
            ' 40 within the block.
            exSheet.SetValue(CellKeys.申請者郵便番号, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者郵便番号))
            exSheet.SetValue(CellKeys.申請者住所1, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者都道府県))
            exSheet.SetValue(CellKeys.申請者住所2, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者市区郡))
            exSheet.SetValue(CellKeys.申請者住所3, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者区町村))
            exSheet.SetValue(CellKeys.申請者住所4, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者番地))
            exSheet.SetValue(CellKeys.申請者電話番号, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者電話番号))

            ' 代理者
            exSheet.SetValue(CellKeys.代理者フリガナ1, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.代理者会社名フリガナ))
            ' Same layout as the 申請者 block, with every CellKeys value 100 higher; for example,
            ' 代理者郵便番号 is 10120.
            exSheet.SetValue(CellKeys.代理者フリガナ2, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.代理者氏名フリガナ))
            exSheet.SetValue(CellKeys.代理者名称1, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.代理者会社名))
            exSheet.SetValue(CellKeys.代理者名称2, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.代理者氏名))
            exSheet.SetValue(CellKeys.代理者郵便番号, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.代理者郵便番号))
            exSheet.SetValue(CellKeys.代理者住所1, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.代理者都道府県))
            exSheet.SetValue(CellKeys.代理者住所2, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.代理者市区郡))
            exSheet.SetValue(CellKeys.代理者住所3, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.代理者区町村))
            exSheet.SetValue(CellKeys.代理者住所4, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.代理者番地))
            exSheet.SetValue(CellKeys.代理者電話番号, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.代理者電話番号))

            ' 建築主
            exSheet.SetValue(CellKeys.建築主フリガナ1, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.建築主会社名フリガナ))
            ' Same layout again, 200 above the 申請者 keys; for example, 建築主電話番号 is 10240.
            exSheet.SetValue(CellKeys.建築主フリガナ2, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.建築主氏名フリガナ))
            exSheet.SetValue(CellKeys.建築主名称1, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.建築主会社名))
            exSheet.SetValue(CellKeys.建築主名称2, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.建築主氏名))
            exSheet.SetValue(CellKeys.建築主郵便番号, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.建築主郵便番号))
            exSheet.SetValue(CellKeys.建築主住所1, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.建築主都道府県))
            exSheet.SetValue(CellKeys.建築主住所2, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.建築主市区郡))
            exSheet.SetValue(CellKeys.建築主住所3, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.建築主区町村))
            exSheet.SetValue(CellKeys.建築主住所4, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.建築主番地))
            exSheet.SetValue(CellKeys.建築主電話番号, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.建築主電話番号))

            ' 設計者
            Dim license As Integer = dsummary.GetIntValue(DocumentObjects.DocumentApplicationSummaryKeys.設計者資格)
            ' The licence is read as an integer and then turned back into a string, because
            ' GetDisplayFromArchitectLicense compares decimal strings. A code with no matching
            ' FixedDatas entry writes an empty string to this cell.
            exSheet.SetValue(CellKeys.設計者資格, GetDisplayFromArchitectLicense(license.ToString))

            ' The typed licence text is written first. For codes 1 and 2, the Select below then
            ' makes a second SetValue call with the extra arguments 0 and 8 for the same key.
            ' Reordering these two calls changes what ends up in the sheet.
            exSheet.SetValue(CellKeys.設計者資格入力, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.設計者資格入力))
            ' Only codes 1 and 2 add a fixed label. Any other value, including one that matches no
            ' FixedDatas entry, leaves only the typed text written above.
            Select Case license
                Case 1
                    ' Code 1 writes the label "）登録第".
                    exSheet.SetValue(CellKeys.設計者資格入力, 0, 8, "）登録第")
                Case 2
                    ' Code 2 writes "）知事登録第" instead.
                    exSheet.SetValue(CellKeys.設計者資格入力, 0, 8, "）知事登録第")
            End Select

            ' The registration number, name and office name are copied as stored, without any
            ' lookup.
            exSheet.SetValue(CellKeys.設計者登録, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.設計者登録))
            exSheet.SetValue(CellKeys.設計者氏名, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.設計者氏名))
            exSheet.SetValue(CellKeys.設計者事務所名, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.設計者事務所名))
            ' Unlike the licence, the office code is passed as the raw string from GetValue. It
            ' must equal the decimal form of an ArchitectsOfficeTypes key exactly; for example,
            ' "1" matches but "01" does not, and a mismatch writes an empty string.
            exSheet.SetValue(CellKeys.設計者建築士事務所, GetDisplayFromArchitectsOffice(dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.設計者事務所資格)))
            exSheet.SetValue(CellKeys.設計者建築士事務所入力, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.設計者事務所名入力))
            ' The 知事登録 value has its own cell, separate from the licence label written above.
            exSheet.SetValue(CellKeys.設計者知事登録, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.設計者知事登録))
            exSheet.SetValue(CellKeys.設計者郵便番号, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.設計者郵便番号))
            exSheet.SetValue(CellKeys.設計者住所1, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.設計者都道府県))
            exSheet.SetValue(CellKeys.設計者住所2, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.設計者市区郡))
            exSheet.SetValue(CellKeys.設計者住所3, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.設計者区町村))
            exSheet.SetValue(CellKeys.設計者住所4, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.設計者番地))
            exSheet.SetValue(CellKeys.設計者電話番号, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.設計者電話番号))

            ' 工事監理者
            license = dsummary.GetIntValue(DocumentObjects.DocumentApplicationSummaryKeys.工事監理者資格)
            ' Reuses the license variable for the 工事監理者 licence. It follows the same lookup and
            ' label steps as the 設計者 block, with CellKeys values 100 higher.
            exSheet.SetValue(CellKeys.工事監理者資格, GetDisplayFromArchitectLicense(license.ToString))
            exSheet.SetValue(CellKeys.工事監理者資格入力, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.工事監理者資格入力))
            Select Case license
                Case 1
                    ' Same code-1 label as for 設計者, written against the 工事監理者 licence-input cell.
                    exSheet.SetValue(CellKeys.工事監理者資格入力, 0, 8, "）登録第")
                Case 2
                    exSheet.SetValue(CellKeys.工事監理者資格入力, 0, 8, "）知事登録第")
            End Select

            ' From here the 工事監理者 fields mirror 設計者 one for one, at offsets 402 to 460.
            exSheet.SetValue(CellKeys.工事監理者登録, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.工事監理者登録))
            exSheet.SetValue(CellKeys.工事監理者氏名, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.工事監理者氏名))
            exSheet.SetValue(CellKeys.工事監理者事務所名, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.工事監理者事務所名))
            ' Same exact-string office-code lookup as for 設計者.
            exSheet.SetValue(CellKeys.工事監理者建築士事務所, GetDisplayFromArchitectsOffice(dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.工事監理者事務所資格)))
            exSheet.SetValue(CellKeys.工事監理者建築士事務所入力, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.工事監理者事務所名入力))
            exSheet.SetValue(CellKeys.工事監理者知事登録, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.工事監理者知事登録))
            exSheet.SetValue(CellKeys.工事監理者郵便番号, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.工事監理者郵便番号))
            exSheet.SetValue(CellKeys.工事監理者住所1, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.工事監理者都道府県))
            exSheet.SetValue(CellKeys.工事監理者住所2, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.工事監理者市区郡))
            exSheet.SetValue(CellKeys.工事監理者住所3, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.工事監理者区町村))
            exSheet.SetValue(CellKeys.工事監理者住所4, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.工事監理者番地))
            exSheet.SetValue(CellKeys.工事監理者電話番号, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.工事監理者電話番号))

            ' 施工者
            exSheet.SetValue(CellKeys.工事施工者, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.工事施工者会社名))
            ' The 営業所名 cell is filled from the summary key 工事施工者氏名. This block has no furigana or
            ' second name cell, so its layout differs from the other parties.
            exSheet.SetValue(CellKeys.工事施工者_営業所名, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.工事施工者氏名))
            ' The permit and its number go into two cells, 520 and 521.
            exSheet.SetValue(CellKeys.工事施工者_建設業の許可, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.工事施工者建設業の許可))
            exSheet.SetValue(CellKeys.工事施工者_建設業の許可_番号, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.工事施工者建設業番号))
            exSheet.SetValue(CellKeys.工事施工者_郵便番号, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.工事施工者郵便番号))
            exSheet.SetValue(CellKeys.工事施工者_住所1, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.工事施工者都道府県))
            exSheet.SetValue(CellKeys.工事施工者_住所2, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.工事施工者市区郡))
            exSheet.SetValue(CellKeys.工事施工者_住所3, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.工事施工者区町村))
            exSheet.SetValue(CellKeys.工事施工者_住所4, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.工事施工者番地))
            exSheet.SetValue(CellKeys.工事施工者_電話番号, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.工事施工者電話番号))

            '建築物名称
            exSheet.SetValue(CellKeys.建築物名称, Me._document.Properties.SubjectName)

            ' The method ends in True on every path shown; any failure in the calls above would
            ' surface as an exception rather than a False result.
            Return True
        End Function

        ''' <summary>
        ''' Scans ArchitectLicenseTypes in order and returns the display text of the first item
        ''' whose enum key, as an integer, has the same decimal string as key. For example, key "2"
        ''' matches the item whose key value is 2. An empty list or no match returns an empty
        ''' string.
        ''' </summary>
        Private Function GetDisplayFromArchitectLicense(ByVal key As String) As String
            For Each item As DataFixedKeyObjectItem(Of ArchitectLicenseTypes, ArchitectLicenseTypeKeys) In _
                    FixedDatas.ArchitectLicenseTypes
                ' The comparison is an exact string match, so a key with leading zeros or
                ' surrounding spaces never matches.
                If CInt(item.Key).ToString = key Then
                    ' The display text is whatever the item's ToString produces.
                    Return item.ToString
                End If
            Next
            ' Callers write this empty string straight into the sheet, so an unknown code leaves a
            ' blank cell rather than raising an error.
            Return ""
        End Function

        ''' <summary>
        ''' Works the same way as GetDisplayFromArchitectLicense, but scans ArchitectsOfficeTypes.
        ''' Its key comes directly from the summary's string value, with no integer round trip
        ''' first.
        ''' </summary>
        Private Function GetDisplayFromArchitectsOffice(ByVal key As String) As String
            For Each item As DataFixedKeyObjectItem(Of ArchitectsOfficeTypes, ArchitectsOfficeTypeKeys) In _
                    FixedDatas.ArchitectsOfficeTypes
                ' A non-numeric stored value can never equal an integer's decimal string, so it
                ' falls through to the empty result.
                If CInt(item.Key).ToString = key Then
                    Return item.ToString
                End If
            Next
            ' No match returns an empty string, which the caller writes into the office cell.
            Return ""
        End Function

#Region "Private Enums"

        ''' <summary>
        ''' セルの位置
        ''' </summary>
        Private Enum CellKeys As Integer

            '申請者
            申請者フリガナ1 = 10000
            申請者フリガナ2 = 10000 + 1
            申請者名称1 = 10000 + 10
            申請者名称2 = 10000 + 11
            申請者郵便番号 = 10000 + 20
            申請者住所1 = 10000 + 30
            申請者住所2 = 10000 + 31
            申請者住所3 = 10000 + 32
            申請者住所4 = 10000 + 33
            申請者電話番号 = 10000 + 40

            '代理者
            代理者フリガナ1 = 10000 + 100
            代理者フリガナ2 = 10000 + 101
            代理者名称1 = 10000 + 110
            代理者名称2 = 10000 + 111
            代理者郵便番号 = 10000 + 120
            代理者住所1 = 10000 + 130
            代理者住所2 = 10000 + 131
            代理者住所3 = 10000 + 132
            代理者住所4 = 10000 + 133
            代理者電話番号 = 10000 + 140

            '建築主
            建築主フリガナ1 = 10000 + 200
            建築主フリガナ2 = 10000 + 201
            建築主名称1 = 10000 + 210
            建築主名称2 = 10000 + 211
            建築主郵便番号 = 10000 + 220
            建築主住所1 = 10000 + 230
            建築主住所2 = 10000 + 231
            建築主住所3 = 10000 + 232
            建築主住所4 = 10000 + 233
            建築主電話番号 = 10000 + 240

            '設計者
            設計者資格 = 10000 + 300
            設計者資格入力 = 10000 + 301
            設計者登録 = 10000 + 302
            設計者氏名 = 10000 + 310
            設計者事務所名 = 10000 + 320
            設計者建築士事務所 = 10000 + 330
            設計者建築士事務所入力 = 10000 + 331
            設計者知事登録 = 10000 + 332
            設計者郵便番号 = 10000 + 340
            設計者住所1 = 10000 + 350
            設計者住所2 = 10000 + 351
            設計者住所3 = 10000 + 352
            設計者住所4 = 10000 + 353
            設計者電話番号 = 10000 + 360

            '工事監理者
            工事監理者資格 = 10000 + 400
            工事監理者資格入力 = 10000 + 401
            工事監理者登録 = 10000 + 402
            工事監理者氏名 = 10000 + 410
            工事監理者事務所名 = 10000 + 420
            工事監理者建築士事務所 = 10000 + 430
            工事監理者建築士事務所入力 = 10000 + 431
            工事監理者知事登録 = 10000 + 432
            工事監理者郵便番号 = 10000 + 440
            工事監理者住所1 = 10000 + 450
            工事監理者住所2 = 10000 + 451
            工事監理者住所3 = 10000 + 452
            工事監理者住所4 = 10000 + 453
            工事監理者電話番号 = 10000 + 460

            '工事施工者
            工事施工者 = 10000 + 500
            工事施工者_営業所名 = 10000 + 510
            工事施工者_建設業の許可 = 10000 + 520
            工事施工者_建設業の許可_番号 = 10000 + 521
            工事施工者_郵便番号 = 10000 + 530
            工事施工者_住所1 = 10000 + 540
            工事施工者_住所2 = 10000 + 541
            工事施工者_住所3 = 10000 + 542
            工事施工者_住所4 = 10000 + 543
            工事施工者_電話番号 = 10000 + 550

            '性能表示項目
            性能表示項目_重量床 = 10600
            性能表示項目_軽量床 = 10000 + 601
            性能表示項目_界壁 = 10000 + 602
            性能表示項目_外壁開口部 = 10000 + 603

            '建築物名称
            建築物名称 = 10700

        End Enum

#End Region

    End Class

End Namespace
