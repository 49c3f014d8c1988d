' Fills the two supplementary sheets of the second page of a building plan summary: one for
' additional 建築主 entries and one for additional 設計者 entries. Each is a PrintSheetExportBase
' subclass built over a parent PrintDocumentBase and a PageNumber. UpdateVirtualExcelSheet, given
' an ExcelSheet, first writes header and footer data. It then reads the ApplicationSummary of the
' inherited _document, copies five numbered person blocks into cells addressed by a private
' CellKeys enum, and splits one free-text remark into three lines. Person n's keys start at 10000
' + 100 × (n − 1) and the remarks use 10500 to 10502, while the designer sheet also turns stored
' licence and office codes into display text through FixedDatas lookups.
Option Strict On

Imports Belsara.DocumentObjects
Imports Belsara.BaseCollections
Imports Belsara.VirtualExcel
Imports Belsara.FixedDataObjects

Namespace Belsara.PrintDocumentObjects

    ' *****************************************************************************************
    ' 建築計画概要書第弐面　入出力クラス
    '   建築主用
    ' *****************************************************************************************
    <Serializable()> _
    Public Class PrintSheetOfConstructionApplication2Builder
        Inherits PrintSheetExportBase
        ''' <summary>
        ''' Layout version tag for this sheet. The constructor copies it, through
        ''' _currentSheetVersion, into the inherited _sheetVersion.
        ''' </summary>
        Private Const _sheetVersion_1101 As String = "1101"
        ''' <summary>
        ''' Points at the one version constant defined so far, so each new instance gets "1101".
        ''' </summary>
        Private Const _currentSheetVersion As String = _sheetVersion_1101

        ''' <summary>
        ''' Keeps the same PrintDocumentBase that is passed to the base constructor so that BookBase
        ''' can return it. As an ordinary field of a Serializable class, it is serialized along with
        ''' the sheet.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase

        ' *****************************************************************************************
        ' コンストラクタ
        ' *****************************************************************************************
        Public Sub New(ByVal printDocumentOfApplication As PrintDocumentBase, ByVal pageNumber As PageNumber)
            ' Base construction runs first, so the version assigned on the next statement is what
            ' _sheetVersion holds once the constructor ends, whatever the base put there.
            MyBase.New(printDocumentOfApplication, pageNumber)

            ' Every builder sheet is tagged with the current version at creation; no other version
            ' value is ever assigned in this class.
            _sheetVersion = _currentSheetVersion

            ' 帳票オブジェクトの参照を設定
            _parentBookObject = printDocumentOfApplication

        End Sub


        ' *****************************************************************************************
        ' 関連する申請書への参照プロパティ
        ' *****************************************************************************************
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                ' Returns the reference captured in the constructor. It can be Nothing only if
                ' Nothing was passed in, because nothing else in the class assigns the field.
                Return _parentBookObject 'PrintDocumentBase
            End Get
        End Property


        ' *****************************************************************************************
        ' 帳票タイトル項目
        ' *****************************************************************************************
        Public Overrides ReadOnly Property SheetName() As String
            Get
                ' Fixed title text that marks this as the separate 建築主 sheet of the second page.
                Return "第二面（別紙）建築主"
            End Get
        End Property


        ' *****************************************************************************************
        ' エクセルシートに出力するデータを設定する
        ' *****************************************************************************************
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As ExcelSheet) As Boolean
            ' Declared before the header write but assigned only after it, so HeaderFooterWrite
            ' runs without touching the summary.
            Dim _documentSink As DocumentApplicationSummary

            ' ヘッダ・フッタに印字する情報を設定する
            HeaderFooterWrite(exSheet)

            '改行コードで分割した備考の配列
            Dim summaryBiko() As String

            ' Every value written below comes from this one summary object. If ApplicationSummary
            ' were Nothing, the first GetValue call would raise a NullReferenceException.
            _documentSink = _document.ApplicationSummary

            '建築主１
            exSheet.SetValue(CellKeys.建築主1フリガナ1, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主１会社名フリガナ))
            ' Company-name reading goes to フリガナ1 and personal-name reading to フリガナ2. No block is
            ' skipped for an absent builder: whatever GetValue returns, empty or not, is written.
            exSheet.SetValue(CellKeys.建築主1フリガナ2, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主１氏名フリガナ))
            ' 名称1 takes the company name and 名称2 the personal name, at keys 10010 and 10011 for
            ' builder 1.
            exSheet.SetValue(CellKeys.建築主1名称1, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主１会社名))
            exSheet.SetValue(CellKeys.建築主1名称2, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主１氏名))
            ' Postal code uses key 10020. The address that follows fills four consecutive keys,
            ' 10030 to 10033.
            exSheet.SetValue(CellKeys.建築主1郵便番号, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主１郵便番号))
            ' The four address cells take prefecture, city or county, ward or town, and street
            ' number in that order, matching 住所1 to 住所4.
            exSheet.SetValue(CellKeys.建築主1住所1, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主１都道府県))
            exSheet.SetValue(CellKeys.建築主1住所2, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主１市区郡))
            exSheet.SetValue(CellKeys.建築主1住所3, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主１区町村))
            exSheet.SetValue(CellKeys.建築主1住所4, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主１番地))
            ' Phone number at 10040 closes builder 1's block; builder 2 starts at 10100.
            exSheet.SetValue(CellKeys.建築主1電話番号, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主１電話番号))
            '建築主２
            exSheet.SetValue(CellKeys.建築主2フリガナ1, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主２会社名フリガナ))
            ' Builder 2 repeats the same mapping with every key raised by 100. For example,
            ' 建築主2住所1 is 10130 against 10030 for builder 1.
            exSheet.SetValue(CellKeys.建築主2フリガナ2, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主２氏名フリガナ))
            exSheet.SetValue(CellKeys.建築主2名称1, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主２会社名))
            exSheet.SetValue(CellKeys.建築主2名称2, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主２氏名))
            exSheet.SetValue(CellKeys.建築主2郵便番号, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主２郵便番号))
            ' Same four-part address split as builder 1, keys 10130 to 10133.
            exSheet.SetValue(CellKeys.建築主2住所1, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主２都道府県))
            exSheet.SetValue(CellKeys.建築主2住所2, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主２市区郡))
            exSheet.SetValue(CellKeys.建築主2住所3, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主２区町村))
            exSheet.SetValue(CellKeys.建築主2住所4, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主２番地))
            exSheet.SetValue(CellKeys.建築主2電話番号, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主２電話番号))
            '建築主３
            exSheet.SetValue(CellKeys.建築主3フリガナ1, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主３会社名フリガナ))
            ' Builder 3's block runs from 10200 to 10240, with the same field order.
            exSheet.SetValue(CellKeys.建築主3フリガナ2, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主３氏名フリガナ))
            exSheet.SetValue(CellKeys.建築主3名称1, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主３会社名))
            exSheet.SetValue(CellKeys.建築主3名称2, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主３氏名))
            exSheet.SetValue(CellKeys.建築主3郵便番号, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主３郵便番号))
            ' Address parts for builder 3 at 10230 to 10233.
            exSheet.SetValue(CellKeys.建築主3住所1, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主３都道府県))
            exSheet.SetValue(CellKeys.建築主3住所2, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主３市区郡))
            exSheet.SetValue(CellKeys.建築主3住所3, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主３区町村))
            exSheet.SetValue(CellKeys.建築主3住所4, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主３番地))
            exSheet.SetValue(CellKeys.建築主3電話番号, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主３電話番号))
            '建築主４
            exSheet.SetValue(CellKeys.建築主4フリガナ1, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主４会社名フリガナ))
            ' Builder 4's block runs from 10300 to 10340.
            exSheet.SetValue(CellKeys.建築主4フリガナ2, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主４氏名フリガナ))
            exSheet.SetValue(CellKeys.建築主4名称1, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主４会社名))
            exSheet.SetValue(CellKeys.建築主4名称2, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主４氏名))
            exSheet.SetValue(CellKeys.建築主4郵便番号, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主４郵便番号))
            ' Address parts for builder 4 at 10330 to 10333.
            exSheet.SetValue(CellKeys.建築主4住所1, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主４都道府県))
            exSheet.SetValue(CellKeys.建築主4住所2, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主４市区郡))
            exSheet.SetValue(CellKeys.建築主4住所3, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主４区町村))
            exSheet.SetValue(CellKeys.建築主4住所4, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主４番地))
            exSheet.SetValue(CellKeys.建築主4電話番号, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主４電話番号))
            '建築主５
            exSheet.SetValue(CellKeys.建築主5フリガナ1, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主５会社名フリガナ))
            ' Builder 5, the last block, runs from 10400 to 10440. The remark keys at 10500 come
            ' straight after it.
            exSheet.SetValue(CellKeys.建築主5フリガナ2, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主５氏名フリガナ))
            exSheet.SetValue(CellKeys.建築主5名称1, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主５会社名))
            exSheet.SetValue(CellKeys.建築主5名称2, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主５氏名))
            exSheet.SetValue(CellKeys.建築主5郵便番号, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主５郵便番号))
            ' Address parts for builder 5 at 10430 to 10433.
            exSheet.SetValue(CellKeys.建築主5住所1, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主５都道府県))
            exSheet.SetValue(CellKeys.建築主5住所2, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主５市区郡))
            exSheet.SetValue(CellKeys.建築主5住所3, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主５区町村))
            exSheet.SetValue(CellKeys.建築主5住所4, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主５番地))
            exSheet.SetValue(CellKeys.建築主5電話番号, _documentSink.GetValue(DocumentApplicationSummaryKeys.建築主５電話番号))

            '備考
            summaryBiko = SeparateTextArray(_documentSink.GetValue(DocumentApplicationSummaryKeys.代表者以外の建築主備考), 3, vbCrLf)
            ' summaryBiko comes from SeparateTextArray with a limit of 3 and vbCrLf as separator.
            ' These three reads index 0 to 2, so the returned array must hold at least three
            ' elements or an IndexOutOfRangeException follows. The lines land in keys 10500 to
            ' 10502.
            exSheet.SetValue(CellKeys.備考1, summaryBiko(0))
            exSheet.SetValue(CellKeys.備考2, summaryBiko(1))
            exSheet.SetValue(CellKeys.備考3, summaryBiko(2))

            ' The method has no path that returns False; the result is True whenever it finishes.
            Return True
        End Function


        ' *****************************************************************************************
        ' [列挙]セルのキー一覧
        ' *****************************************************************************************
        Private Enum CellKeys As Integer
            '建築主１
            建築主1フリガナ1 = 10000
            建築主1フリガナ2 = 10001
            建築主1名称1 = 10010
            建築主1名称2 = 10011
            建築主1郵便番号 = 10020
            建築主1住所1 = 10030
            建築主1住所2 = 10031
            建築主1住所3 = 10032
            建築主1住所4 = 10033
            建築主1電話番号 = 10040
            '建築主２
            建築主2フリガナ1 = 10100
            建築主2フリガナ2 = 10101
            建築主2名称1 = 10110
            建築主2名称2 = 10111
            建築主2郵便番号 = 10120
            建築主2住所1 = 10130
            建築主2住所2 = 10131
            建築主2住所3 = 10132
            建築主2住所4 = 10133
            建築主2電話番号 = 10140
            '建築主３
            建築主3フリガナ1 = 10200
            建築主3フリガナ2 = 10201
            建築主3名称1 = 10210
            建築主3名称2 = 10211
            建築主3郵便番号 = 10220
            建築主3住所1 = 10230
            建築主3住所2 = 10231
            建築主3住所3 = 10232
            建築主3住所4 = 10233
            建築主3電話番号 = 10240
            '建築主4
            建築主4フリガナ1 = 10300
            建築主4フリガナ2 = 10301
            建築主4名称1 = 10310
            建築主4名称2 = 10311
            建築主4郵便番号 = 10320
            建築主4住所1 = 10330
            建築主4住所2 = 10331
            建築主4住所3 = 10332
            建築主4住所4 = 10333
            建築主4電話番号 = 10340
            '建築主5
            建築主5フリガナ1 = 10400
            建築主5フリガナ2 = 10401
            建築主5名称1 = 10410
            建築主5名称2 = 10411
            建築主5郵便番号 = 10420
            建築主5住所1 = 10430
            建築主5住所2 = 10431
            建築主5住所3 = 10432
            建築主5住所4 = 10433
            建築主5電話番号 = 10440

            '備考
            備考1 = 10500
            備考2 = 10501
            備考3 = 10502
        End Enum

    End Class



    ' *****************************************************************************************
    ' 建築計画概要書第弐面　入出力クラス
    '   設計者用
    ' *****************************************************************************************
    <Serializable()> _
    Public Class PrintSheetOfConstructionApplication2Client
        Inherits PrintSheetExportBase
        ''' <summary>
        ''' This class keeps its own copy of the version constant, with the same "1101" value as the
        ''' builder sheet.
        ''' </summary>
        Private Const _sheetVersion_1101 As String = "1101"
        ''' <summary>
        ''' Current designer sheet version, copied into _sheetVersion by the constructor.
        ''' </summary>
        Private Const _currentSheetVersion As String = _sheetVersion_1101

        ''' <summary>
        ''' Same role as in the builder sheet: the parent document reference returned by BookBase.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase

        ' *****************************************************************************************
        ' コンストラクタ
        ' *****************************************************************************************
        Public Sub New(ByVal printDocumentOfApplication As PrintDocumentBase, ByVal pageNumber As PageNumber)
            ' Base construction happens before the version and parent reference are set.
            MyBase.New(printDocumentOfApplication, pageNumber)

            ' Every designer sheet gets version "1101" at creation.
            _sheetVersion = _currentSheetVersion

            ' 帳票オブジェクトの参照を設定
            _parentBookObject = printDocumentOfApplication

        End Sub

        ' *****************************************************************************************
        ' 関連する申請書への参照プロパティ
        ' *****************************************************************************************
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                ' Returns the constructor's argument unchanged.
                Return _parentBookObject 'PrintDocumentBase
            End Get
        End Property


        ' *****************************************************************************************
        ' 帳票タイトル項目
        ' *****************************************************************************************
        Public Overrides ReadOnly Property SheetName() As String
            Get
                ' Fixed title marking this as the separate 設計者 sheet of the second page.
                Return "第二面（別紙）設計者"
            End Get
        End Property

        ' *****************************************************************************************
        ' エクセルシートに出力するデータを設定する
        ' *****************************************************************************************
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As ExcelSheet) As Boolean
            ' All five designers are read from this single summary object.
            Dim _documentSink As DocumentApplicationSummary
            ' Reused for all five designers. Each block reassigns it before use, so a code never
            ' carries over from one designer to the next.
            Dim _licenceType As Integer

            'ヘッダ・フッタに印字する情報を設定する
            HeaderFooterWrite(exSheet)

            '改行コードで分割した備考の配列
            Dim summaryBiko() As String

            ' A Nothing ApplicationSummary would fail at the first GetIntValue call below.
            _documentSink = _document.ApplicationSummary

            '設計者1
            _licenceType = _documentSink.GetIntValue(DocumentApplicationSummaryKeys.設計者１資格)
            ' The licence code is read as an integer and turned back into text before lookup, so
            ' it is normalized to its plain decimal form. For example, an integer 1 becomes "1"
            ' and matches the entry whose key converts to 1. A code with no matching entry
            ' produces an empty string for the cell.
            exSheet.SetValue(CellKeys.設計者1資格, GetDisplayFromArchitectLicense(_licenceType.ToString))
            ' The free-text licence entry is written first. The Select that follows then makes a
            ' second SetValue call on this same key, passing 0, 9 and a fixed label.
            exSheet.SetValue(CellKeys.設計者1資格入力, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者１資格入力))
            ' Only 一級 and 二級 add label text. Any other code, including zero or one missing from
            ' FixedDatas, leaves just the free-text value.
            Select Case _licenceType
                Case ArchitectLicenseTypeKeys.一級
                    ' 一級 uses the label "）登録第", while 二級 uses "）知事登録第"; the two labels differ only
                    ' by 知事.
                    exSheet.SetValue(CellKeys.設計者1資格入力, 0, 9, "）登録第")
                Case ArchitectLicenseTypeKeys.二級
                    exSheet.SetValue(CellKeys.設計者1資格入力, 0, 9, "）知事登録第")
            End Select

            ' 登録 and 知事登録 are separate summary values, written to keys 10020 and 10060.
            exSheet.SetValue(CellKeys.設計者1登録, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者１登録))
            exSheet.SetValue(CellKeys.設計者1氏名, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者１氏名))
            exSheet.SetValue(CellKeys.設計者1事務所名, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者１事務所名))
            ' Unlike the licence, the office code is passed straight from GetValue as text. It
            ' matches only if the stored string equals the decimal form of a key exactly: "2"
            ' matches a key of 2, while "02" or " 2" yields an empty string.
            exSheet.SetValue(CellKeys.設計者1建築士事務所, GetDisplayFromArchitectsOffice(_documentSink.GetValue(DocumentApplicationSummaryKeys.設計者１事務所資格)))
            ' The free-text office name sits at 10050, next to the looked-up office type at 10040.
            exSheet.SetValue(CellKeys.設計者1建築士事務所入力, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者１事務所名入力))
            exSheet.SetValue(CellKeys.設計者1知事登録, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者１知事登録))
            ' Postal code at 10070. The address follows in four consecutive keys, 10080 to 10083,
            ' in prefecture, city, town, street order.
            exSheet.SetValue(CellKeys.設計者1郵便番号, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者１郵便番号))
            exSheet.SetValue(CellKeys.設計者1住所1, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者１都道府県))
            exSheet.SetValue(CellKeys.設計者1住所2, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者１市区郡))
            exSheet.SetValue(CellKeys.設計者1住所3, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者１区町村))
            exSheet.SetValue(CellKeys.設計者1住所4, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者１番地))

            ' Phone number at 10090 is the last key of the block; designer 2 starts at 10100.
            exSheet.SetValue(CellKeys.設計者1電話番号, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者１電話番号))

            '設計者2
            _licenceType = _documentSink.GetIntValue(DocumentApplicationSummaryKeys.設計者２資格)
            ' Designer 2 repeats the whole sequence with every key raised by 100, including the
            ' licence lookup and label step.
            exSheet.SetValue(CellKeys.設計者2資格, GetDisplayFromArchitectLicense(_licenceType.ToString))
            exSheet.SetValue(CellKeys.設計者2資格入力, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者２資格入力))
            Select Case _licenceType
                Case ArchitectLicenseTypeKeys.一級
                    exSheet.SetValue(CellKeys.設計者2資格入力, 0, 9, "）登録第")
                Case ArchitectLicenseTypeKeys.二級
                    exSheet.SetValue(CellKeys.設計者2資格入力, 0, 9, "）知事登録第")
            End Select
            exSheet.SetValue(CellKeys.設計者2登録, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者２登録))
            exSheet.SetValue(CellKeys.設計者2氏名, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者２氏名))
            exSheet.SetValue(CellKeys.設計者2事務所名, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者２事務所名))
            ' Same raw-text office lookup as designer 1, so the stored code must match the decimal
            ' key text exactly.
            exSheet.SetValue(CellKeys.設計者2建築士事務所, GetDisplayFromArchitectsOffice(_documentSink.GetValue(DocumentApplicationSummaryKeys.設計者２事務所資格)))
            exSheet.SetValue(CellKeys.設計者2建築士事務所入力, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者２事務所名入力))
            exSheet.SetValue(CellKeys.設計者2知事登録, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者２知事登録))
            exSheet.SetValue(CellKeys.設計者2郵便番号, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者２郵便番号))
            exSheet.SetValue(CellKeys.設計者2住所1, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者２都道府県))
            exSheet.SetValue(CellKeys.設計者2住所2, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者２市区郡))
            exSheet.SetValue(CellKeys.設計者2住所3, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者２区町村))
            exSheet.SetValue(CellKeys.設計者2住所4, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者２番地))
            exSheet.SetValue(CellKeys.設計者2電話番号, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者２電話番号))
            '設計者3
            _licenceType = _documentSink.GetIntValue(DocumentApplicationSummaryKeys.設計者３資格)
            ' Designer 3's block runs from 10200 to 10290.
            exSheet.SetValue(CellKeys.設計者3資格, GetDisplayFromArchitectLicense(_licenceType.ToString))
            exSheet.SetValue(CellKeys.設計者3資格入力, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者３資格入力))
            Select Case _licenceType
                Case ArchitectLicenseTypeKeys.一級
                    exSheet.SetValue(CellKeys.設計者3資格入力, 0, 9, "）登録第")
                Case ArchitectLicenseTypeKeys.二級
                    exSheet.SetValue(CellKeys.設計者3資格入力, 0, 9, "）知事登録第")
            End Select
            exSheet.SetValue(CellKeys.設計者3登録, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者３登録))
            exSheet.SetValue(CellKeys.設計者3氏名, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者３氏名))
            exSheet.SetValue(CellKeys.設計者3事務所名, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者３事務所名))
            ' Office type lookup for designer 3, at key 10240.
            exSheet.SetValue(CellKeys.設計者3建築士事務所, GetDisplayFromArchitectsOffice(_documentSink.GetValue(DocumentApplicationSummaryKeys.設計者３事務所資格)))
            exSheet.SetValue(CellKeys.設計者3建築士事務所入力, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者３事務所名入力))
            exSheet.SetValue(CellKeys.設計者3知事登録, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者３知事登録))
            exSheet.SetValue(CellKeys.設計者3郵便番号, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者３郵便番号))
            exSheet.SetValue(CellKeys.設計者3住所1, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者３都道府県))
            exSheet.SetValue(CellKeys.設計者3住所2, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者３市区郡))
            exSheet.SetValue(CellKeys.設計者3住所3, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者３区町村))
            exSheet.SetValue(CellKeys.設計者3住所4, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者３番地))
            exSheet.SetValue(CellKeys.設計者3電話番号, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者３電話番号))
            '設計者4
            _licenceType = _documentSink.GetIntValue(DocumentApplicationSummaryKeys.設計者４資格)
            ' Designer 4's block runs from 10300 to 10390.
            exSheet.SetValue(CellKeys.設計者4資格, GetDisplayFromArchitectLicense(_licenceType.ToString))
            exSheet.SetValue(CellKeys.設計者4資格入力, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者４資格入力))
            Select Case _licenceType
                Case ArchitectLicenseTypeKeys.一級
                    exSheet.SetValue(CellKeys.設計者4資格入力, 0, 9, "）登録第")
                Case ArchitectLicenseTypeKeys.二級
                    exSheet.SetValue(CellKeys.設計者4資格入力, 0, 9, "）知事登録第")
            End Select
            exSheet.SetValue(CellKeys.設計者4登録, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者４登録))
            exSheet.SetValue(CellKeys.設計者4氏名, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者４氏名))
            exSheet.SetValue(CellKeys.設計者4事務所名, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者４事務所名))
            ' Office type lookup for designer 4, at key 10340.
            exSheet.SetValue(CellKeys.設計者4建築士事務所, GetDisplayFromArchitectsOffice(_documentSink.GetValue(DocumentApplicationSummaryKeys.設計者４事務所資格)))
            exSheet.SetValue(CellKeys.設計者4建築士事務所入力, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者４事務所名入力))
            exSheet.SetValue(CellKeys.設計者4知事登録, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者４知事登録))
            exSheet.SetValue(CellKeys.設計者4郵便番号, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者４郵便番号))
            exSheet.SetValue(CellKeys.設計者4住所1, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者４都道府県))
            exSheet.SetValue(CellKeys.設計者4住所2, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者４市区郡))
            exSheet.SetValue(CellKeys.設計者4住所3, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者４区町村))
            exSheet.SetValue(CellKeys.設計者4住所4, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者４番地))
            exSheet.SetValue(CellKeys.設計者4電話番号, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者４電話番号))
            '設計者5
            _licenceType = _documentSink.GetIntValue(DocumentApplicationSummaryKeys.設計者５資格)
            ' Designer 5, the last block, runs from 10400 to 10490. The remark keys at 10500
            ' follow it.
            exSheet.SetValue(CellKeys.設計者5資格, GetDisplayFromArchitectLicense(_licenceType.ToString))
            exSheet.SetValue(CellKeys.設計者5資格入力, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者５資格入力))
            Select Case _licenceType
                Case ArchitectLicenseTypeKeys.一級
                    exSheet.SetValue(CellKeys.設計者5資格入力, 0, 9, "）登録第")
                Case ArchitectLicenseTypeKeys.二級
                    exSheet.SetValue(CellKeys.設計者5資格入力, 0, 9, "）知事登録第")
            End Select
            exSheet.SetValue(CellKeys.設計者5登録, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者５登録))
            exSheet.SetValue(CellKeys.設計者5氏名, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者５氏名))
            exSheet.SetValue(CellKeys.設計者5事務所名, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者５事務所名))
            ' Office type lookup for designer 5, at key 10440.
            exSheet.SetValue(CellKeys.設計者5建築士事務所, GetDisplayFromArchitectsOffice(_documentSink.GetValue(DocumentApplicationSummaryKeys.設計者５事務所資格)))
            exSheet.SetValue(CellKeys.設計者5建築士事務所入力, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者５事務所名入力))
            exSheet.SetValue(CellKeys.設計者5知事登録, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者５知事登録))
            exSheet.SetValue(CellKeys.設計者5郵便番号, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者５郵便番号))
            exSheet.SetValue(CellKeys.設計者5住所1, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者５都道府県))
            exSheet.SetValue(CellKeys.設計者5住所2, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者５市区郡))
            exSheet.SetValue(CellKeys.設計者5住所3, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者５区町村))
            exSheet.SetValue(CellKeys.設計者5住所4, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者５番地))
            exSheet.SetValue(CellKeys.設計者5電話番号, _documentSink.GetValue(DocumentApplicationSummaryKeys.設計者５電話番号))

            '備考
            summaryBiko = SeparateTextArray(_documentSink.GetValue(DocumentApplicationSummaryKeys.代表者以外の設計者備考), 3, vbCrLf)
            ' Same three-line split as the builder sheet, with the same index 0 to 2 requirement.
            ' The keys 10500 to 10502 equal the builder sheet's values, because each class has its
            ' own private CellKeys enum.
            exSheet.SetValue(CellKeys.備考1, summaryBiko(0))
            exSheet.SetValue(CellKeys.備考2, summaryBiko(1))
            exSheet.SetValue(CellKeys.備考3, summaryBiko(2))

            ' Returns True unconditionally, as the builder sheet does.
            Return True
        End Function

        ''' <summary>
        ''' Scans FixedDatas.ArchitectLicenseTypes in order. Each item's enum key is converted to
        ''' Integer, then to decimal text, and compared with the argument, so the first equal item
        ''' wins. For example, argument "2" matches an item whose key has value 2.
        ''' </summary>
        Private Function GetDisplayFromArchitectLicense(ByVal key As String) As String
            For Each _item As DataFixedKeyObjectItem(Of ArchitectLicenseTypes, ArchitectLicenseTypeKeys) In FixedDatas.ArchitectLicenseTypes
                ' The comparison is done on text because the argument is a String. Under Option
                ' Strict On, comparing an Integer with a String directly would need an explicit
                ' conversion.
                If CType(_item.Key, Integer).ToString = key Then
                    ' The cell gets the item's ToString, not the enum member's name.
                    Return _item.ToString
                End If
            Next
            ' No match, including an empty or non-numeric argument, gives an empty string to write
            ' into the cell.
            Return ""
        End Function
        ''' <summary>
        ''' Same scan as the licence lookup, but over FixedDatas.ArchitectsOfficeTypes. Its caller
        ''' passes raw summary text, so the argument is not normalized before the comparison.
        ''' </summary>
        Private Function GetDisplayFromArchitectsOffice(ByVal key As String) As String
            For Each _item As DataFixedKeyObjectItem(Of ArchitectsOfficeTypes, ArchitectsOfficeTypeKeys) In FixedDatas.ArchitectsOfficeTypes
                ' Matches only when the argument equals the key's plain decimal text, with no
                ' padding or leading zeros.
                If CType(_item.Key, Integer).ToString = key Then
                    Return _item.ToString
                End If
            Next
            ' Empty result when no office type key matches the given text.
            Return ""
        End Function

        ' *****************************************************************************************
        ' [列挙]セルのキー一覧
        ' *****************************************************************************************
        Private Enum CellKeys As Integer
            '設計者1
            設計者1資格 = 10000
            設計者1資格入力 = 10010
            設計者1登録 = 10020
            設計者1氏名 = 10030
            設計者1事務所名 = 10031
            設計者1建築士事務所 = 10040
            設計者1建築士事務所入力 = 10050
            設計者1知事登録 = 10060
            設計者1郵便番号 = 10070
            設計者1住所1 = 10080
            設計者1住所2 = 10081
            設計者1住所3 = 10082
            設計者1住所4 = 10083
            設計者1電話番号 = 10090
            '設計者2
            設計者2資格 = 10100
            設計者2資格入力 = 10110
            設計者2登録 = 10120
            設計者2氏名 = 10130
            設計者2事務所名 = 10131
            設計者2建築士事務所 = 10140
            設計者2建築士事務所入力 = 10150
            設計者2知事登録 = 10160
            設計者2郵便番号 = 10170
            設計者2住所1 = 10180
            設計者2住所2 = 10181
            設計者2住所3 = 10182
            設計者2住所4 = 10183
            設計者2電話番号 = 10190
            '設計者3
            設計者3資格 = 10200
            設計者3資格入力 = 10210
            設計者3登録 = 10220
            設計者3氏名 = 10230
            設計者3事務所名 = 10231
            設計者3建築士事務所 = 10240
            設計者3建築士事務所入力 = 10250
            設計者3知事登録 = 10260
            設計者3郵便番号 = 10270
            設計者3住所1 = 10280
            設計者3住所2 = 10281
            設計者3住所3 = 10282
            設計者3住所4 = 10283
            設計者3電話番号 = 10290
            '設計者4
            設計者4資格 = 10300
            設計者4資格入力 = 10310
            設計者4登録 = 10320
            設計者4氏名 = 10330
            設計者4事務所名 = 10331
            設計者4建築士事務所 = 10340
            設計者4建築士事務所入力 = 10350
            設計者4知事登録 = 10360
            設計者4郵便番号 = 10370
            設計者4住所1 = 10380
            設計者4住所2 = 10381
            設計者4住所3 = 10382
            設計者4住所4 = 10383
            設計者4電話番号 = 10390
            '設計者5
            設計者5資格 = 10400
            設計者5資格入力 = 10410
            設計者5登録 = 10420
            設計者5氏名 = 10430
            設計者5事務所名 = 10431
            設計者5建築士事務所 = 10440
            設計者5建築士事務所入力 = 10450
            設計者5知事登録 = 10460
            設計者5郵便番号 = 10470
            設計者5住所1 = 10480
            設計者5住所2 = 10481
            設計者5住所3 = 10482
            設計者5住所4 = 10483
            設計者5電話番号 = 10490

            '備考
            備考1 = 10500
            備考2 = 10501
            備考3 = 10502
        End Enum

    End Class

End Namespace
