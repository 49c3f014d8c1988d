' Two sheet builders that copy values from a print document's application summary into numbered
' cells of a virtual Excel sheet. One fills five building-owner blocks and the other fills five
' designer blocks, and each also fills three remark lines. Each class can be built from either an
' application document or an application-update document, and it keeps that object so BookBase can
' return it. UpdateVirtualExcelSheet must run after construction: it writes the header and footer,
' reads Me._document.ApplicationSummary, and then writes each cell key in turn. The designer
' builder also turns numeric license and office codes into display text by searching the fixed
' data lists.
Imports Belsara.BaseCollections
Imports Belsara.DocumentObjects
Imports Belsara.VirtualExcel


Namespace Belsara.PrintDocumentObjects
    ''' <summary>
    ''' Builds the 共同建築主一覧 sheet. Owner n's cells sit in a block starting at 10000 + (n - 1) * 100,
    ''' so owner 3's postcode key is 10000 + 200 + 20 = 10220, and the remark lines follow at 10500
    ''' to 10502.
    ''' </summary>
    <Serializable()> Public Class PrintSheetOfApplication2Builder   '共同建築主一覧
        Inherits PrintSheetBase
#Region "定義"
        ''' <summary>
        ''' Holds whichever parent document the constructor received, typed as the common base so
        ''' that one field can serve both overloads. BookBase returns it.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase
#End Region
#Region "イニシャライズ"
        ''' <summary>
        ''' Passes the application document and page number to PrintSheetBase, and also keeps the
        ''' same object here so the BookBase override can return it.
        ''' </summary>
        Public Sub New(ByVal printDocumentOfApplication As PrintDocumentOfApplication, ByVal pageNumber As PageNumber)    '申請書など
            MyBase.New(printDocumentOfApplication, pageNumber)
            Me._parentBookObject = printDocumentOfApplication
        End Sub
        ''' <summary>
        ''' Overload for the update document. Which constructor runs depends on the compile-time
        ''' type of the argument, and both store the parent in the same way.
        ''' </summary>
        Public Sub New(ByVal printDocumentOfApplicationUpdate As PrintDocumentOfApplicationUpdate, ByVal pageNumber As PageNumber)
            MyBase.New(printDocumentOfApplicationUpdate, pageNumber)
            Me._parentBookObject = printDocumentOfApplicationUpdate
        End Sub
#End Region
#Region "プロパティ"
        ''' <summary>
        ''' Returns the object stored by the constructor that ran, so the result is an application
        ''' or application-update document, typed as PrintDocumentBase.
        ''' </summary>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property
        ''' <summary>
        ''' Fixed name for this sheet. It does not change with the parent document type or the page
        ''' number.
        ''' </summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "第二面（別紙）建築主"
            End Get
        End Property
#End Region
#Region "シート固有関数"
        ''' <summary>シートへ出力する場合のセルキー値</summary>
        Private Enum CellKeys As Integer
            建築主1フリガナ1 = 10000
            建築主1フリガナ2 = 10001
            建築主1名称1 = 10010
            建築主1名称2 = 10011
            建築主1郵便番号 = 10020
            建築主1住所1 = 10030
            建築主1住所2 = 10031
            建築主1電話番号 = 10040

            建築主2フリガナ1 = 10100
            建築主2フリガナ2 = 10101
            建築主2名称1 = 10110
            建築主2名称2 = 10111
            建築主2郵便番号 = 10120
            建築主2住所1 = 10130
            建築主2住所2 = 10131
            建築主2電話番号 = 10140

            建築主3フリガナ1 = 10200
            建築主3フリガナ2 = 10201
            建築主3名称1 = 10210
            建築主3名称2 = 10211
            建築主3郵便番号 = 10220
            建築主3住所1 = 10230
            建築主3住所2 = 10231
            建築主3電話番号 = 10240

            建築主4フリガナ1 = 10300
            建築主4フリガナ2 = 10301
            建築主4名称1 = 10310
            建築主4名称2 = 10311
            建築主4郵便番号 = 10320
            建築主4住所1 = 10330
            建築主4住所2 = 10331
            建築主4電話番号 = 10340

            建築主5フリガナ1 = 10400
            建築主5フリガナ2 = 10401
            建築主5名称1 = 10410
            建築主5名称2 = 10411
            建築主5郵便番号 = 10420
            建築主5住所1 = 10430
            建築主5住所2 = 10431
            建築主5電話番号 = 10440

            備考1 = 10500
            備考2 = 10501
            備考3 = 10502
        End Enum
#End Region
#Region "シートへの出力"
        ''' <summary>
        ''' Fills the sheet in a fixed order: header and footer, then eight cells for each of the
        ''' five owners, then three remark cells. Each owner is written whether or not its summary
        ''' fields hold data, and the method always returns True.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As ExcelSheet) As Boolean
            'シートヘッダーフッター
            Me.HeaderFooterWrite(exSheet)

            ' Every value below is read from this summary, which comes from the inherited
            ' _document field rather than from _parentBookObject.
            Dim dob As DocumentApplicationSummary = Me._document.ApplicationSummary

            ' Filled near the end by SeparateTextArray. Only indexes 0 to 2 are read.
            Dim remarks() As String



            ' The two フリガナ cells pair the company-name reading with the person-name reading. The
            ' two 名称 cells below use the same company-then-person order.
            exSheet.SetValue(CellKeys.建築主1フリガナ1, dob.GetValue(DocumentApplicationSummaryKeys.建築主１会社名フリガナ))
            exSheet.SetValue(CellKeys.建築主1フリガナ2, dob.GetValue(DocumentApplicationSummaryKeys.建築主１氏名フリガナ))
            exSheet.SetValue(CellKeys.建築主1名称1, dob.GetValue(DocumentApplicationSummaryKeys.建築主１会社名))
            exSheet.SetValue(CellKeys.建築主1名称2, dob.GetValue(DocumentApplicationSummaryKeys.建築主１氏名))
            exSheet.SetValue(CellKeys.建築主1郵便番号, dob.GetValue(DocumentApplicationSummaryKeys.建築主１郵便番号))
            exSheet.SetValue(CellKeys.建築主1住所1, dob.GetValue(DocumentApplicationSummaryKeys.建築主１都道府県) & dob.GetValue(DocumentApplicationSummaryKeys.建築主１市区郡) & dob.GetValue(DocumentApplicationSummaryKeys.建築主１区町村))
            exSheet.SetValue(CellKeys.建築主1住所2, dob.GetValue(DocumentApplicationSummaryKeys.建築主１番地))
            exSheet.SetValue(CellKeys.建築主1電話番号, dob.GetValue(DocumentApplicationSummaryKeys.建築主１電話番号))

            ' Owner 2 repeats owner 1's mapping with every cell key 100 higher. Owners 3 to 5
            ' follow the same pattern.
            exSheet.SetValue(CellKeys.建築主2フリガナ1, dob.GetValue(DocumentApplicationSummaryKeys.建築主２会社名フリガナ))
            exSheet.SetValue(CellKeys.建築主2フリガナ2, dob.GetValue(DocumentApplicationSummaryKeys.建築主２氏名フリガナ))
            exSheet.SetValue(CellKeys.建築主2名称1, dob.GetValue(DocumentApplicationSummaryKeys.建築主２会社名))
            exSheet.SetValue(CellKeys.建築主2名称2, dob.GetValue(DocumentApplicationSummaryKeys.建築主２氏名))
            exSheet.SetValue(CellKeys.建築主2郵便番号, dob.GetValue(DocumentApplicationSummaryKeys.建築主２郵便番号))
            exSheet.SetValue(CellKeys.建築主2住所1, dob.GetValue(DocumentApplicationSummaryKeys.建築主２都道府県) & dob.GetValue(DocumentApplicationSummaryKeys.建築主２市区郡) & dob.GetValue(DocumentApplicationSummaryKeys.建築主２区町村))
            exSheet.SetValue(CellKeys.建築主2住所2, dob.GetValue(DocumentApplicationSummaryKeys.建築主２番地))
            exSheet.SetValue(CellKeys.建築主2電話番号, dob.GetValue(DocumentApplicationSummaryKeys.建築主２電話番号))

            exSheet.SetValue(CellKeys.建築主3フリガナ1, dob.GetValue(DocumentApplicationSummaryKeys.建築主３会社名フリガナ))
            exSheet.SetValue(CellKeys.建築主3フリガナ2, dob.GetValue(DocumentApplicationSummaryKeys.建築主３氏名フリガナ))
            exSheet.SetValue(CellKeys.建築主3名称1, dob.GetValue(DocumentApplicationSummaryKeys.建築主３会社名))
            exSheet.SetValue(CellKeys.建築主3名称2, dob.GetValue(DocumentApplicationSummaryKeys.建築主３氏名))
            exSheet.SetValue(CellKeys.建築主3郵便番号, dob.GetValue(DocumentApplicationSummaryKeys.建築主３郵便番号))
            exSheet.SetValue(CellKeys.建築主3住所1, dob.GetValue(DocumentApplicationSummaryKeys.建築主３都道府県) & dob.GetValue(DocumentApplicationSummaryKeys.建築主３市区郡) & dob.GetValue(DocumentApplicationSummaryKeys.建築主３区町村))
            exSheet.SetValue(CellKeys.建築主3住所2, dob.GetValue(DocumentApplicationSummaryKeys.建築主３番地))
            exSheet.SetValue(CellKeys.建築主3電話番号, dob.GetValue(DocumentApplicationSummaryKeys.建築主３電話番号))

            exSheet.SetValue(CellKeys.建築主4フリガナ1, dob.GetValue(DocumentApplicationSummaryKeys.建築主４会社名フリガナ))
            exSheet.SetValue(CellKeys.建築主4フリガナ2, dob.GetValue(DocumentApplicationSummaryKeys.建築主４氏名フリガナ))
            exSheet.SetValue(CellKeys.建築主4名称1, dob.GetValue(DocumentApplicationSummaryKeys.建築主４会社名))
            exSheet.SetValue(CellKeys.建築主4名称2, dob.GetValue(DocumentApplicationSummaryKeys.建築主４氏名))
            exSheet.SetValue(CellKeys.建築主4郵便番号, dob.GetValue(DocumentApplicationSummaryKeys.建築主４郵便番号))
            exSheet.SetValue(CellKeys.建築主4住所1, dob.GetValue(DocumentApplicationSummaryKeys.建築主４都道府県) & dob.GetValue(DocumentApplicationSummaryKeys.建築主４市区郡) & dob.GetValue(DocumentApplicationSummaryKeys.建築主４区町村))
            exSheet.SetValue(CellKeys.建築主4住所2, dob.GetValue(DocumentApplicationSummaryKeys.建築主４番地))
            exSheet.SetValue(CellKeys.建築主4電話番号, dob.GetValue(DocumentApplicationSummaryKeys.建築主４電話番号))

            exSheet.SetValue(CellKeys.建築主5フリガナ1, dob.GetValue(DocumentApplicationSummaryKeys.建築主５会社名フリガナ))
            exSheet.SetValue(CellKeys.建築主5フリガナ2, dob.GetValue(DocumentApplicationSummaryKeys.建築主５氏名フリガナ))
            exSheet.SetValue(CellKeys.建築主5名称1, dob.GetValue(DocumentApplicationSummaryKeys.建築主５会社名))
            exSheet.SetValue(CellKeys.建築主5名称2, dob.GetValue(DocumentApplicationSummaryKeys.建築主５氏名))
            exSheet.SetValue(CellKeys.建築主5郵便番号, dob.GetValue(DocumentApplicationSummaryKeys.建築主５郵便番号))
            exSheet.SetValue(CellKeys.建築主5住所1, dob.GetValue(DocumentApplicationSummaryKeys.建築主５都道府県) & dob.GetValue(DocumentApplicationSummaryKeys.建築主５市区郡) & dob.GetValue(DocumentApplicationSummaryKeys.建築主５区町村))
            exSheet.SetValue(CellKeys.建築主5住所2, dob.GetValue(DocumentApplicationSummaryKeys.建築主５番地))
            exSheet.SetValue(CellKeys.建築主5電話番号, dob.GetValue(DocumentApplicationSummaryKeys.建築主５電話番号))

            ' Splits the remarks text on vbCrLf, with 3 as the limit. The three indexed reads
            ' below assume the returned array always has at least three elements, even when the
            ' text is empty or has fewer lines; otherwise indexing throws
            ' IndexOutOfRangeException.
            remarks = Me.SeparateTextArray(dob.GetValue(DocumentApplicationSummaryKeys.代表者以外の建築主備考), 3, vbCrLf)

            exSheet.SetValue(CellKeys.備考1, remarks(0))
            exSheet.SetValue(CellKeys.備考2, remarks(1))
            exSheet.SetValue(CellKeys.備考3, remarks(2))

            ' No failure path is reported through the return value. Any error in a GetValue or
            ' SetValue call would surface as an exception instead.
            Return True
        End Function
#End Region
    End Class

    ''' <summary>
    ''' Builds the 共同設計者一覧 sheet. It is constructed and exposes BookBase the same way as the owner
    ''' sheet, but each designer has twelve cells per block, starting at 10000 + (n - 1) * 100;
    ''' designer 2's name key is 10130, for example.
    ''' </summary>
    <Serializable()> Public Class PrintSheetOfApplication2Client  '共同設計者一覧
        Inherits PrintSheetBase
#Region "定義"
        ''' <summary>
        ''' Parent document shared by both constructors and returned by BookBase, exactly as in the
        ''' owner sheet.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase
#End Region
#Region "イニシャライズ"
        ''' <summary>
        ''' Hands the application document to the base class and keeps it here for BookBase.
        ''' </summary>
        Public Sub New(ByVal printDocumentOfApplication As PrintDocumentOfApplication, ByVal pageNumber As PageNumber)    '申請書など
            MyBase.New(printDocumentOfApplication, pageNumber)
            Me._parentBookObject = printDocumentOfApplication
        End Sub
        ''' <summary>
        ''' Update-document overload. It stores the parent in the same field as the other
        ''' constructor.
        ''' </summary>
        Public Sub New(ByVal printDocumentOfApplicationUpdate As PrintDocumentOfApplicationUpdate, ByVal pageNumber As PageNumber)
            MyBase.New(printDocumentOfApplicationUpdate, pageNumber)
            Me._parentBookObject = printDocumentOfApplicationUpdate
        End Sub
#End Region
#Region "プロパティ"
        ''' <summary>
        ''' Returns the document passed to whichever constructor ran.
        ''' </summary>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property
        ''' <summary>
        ''' Fixed name for the designer sheet, the same for both parent document types.
        ''' </summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "第二面（別紙）設計者"
            End Get
        End Property
#End Region

#Region "シート固有関数"
        ''' <summary>シートへ出力する場合のセルキー値</summary>
        Private Enum CellKeys As Integer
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
            設計者1電話番号 = 10090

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
            設計者2電話番号 = 10190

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
            設計者3電話番号 = 10290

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
            設計者4電話番号 = 10390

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
            設計者5電話番号 = 10490

            備考1 = 10500
            備考2 = 10501
            備考3 = 10502
        End Enum
#End Region
#Region "シートへの出力"
        ''' <summary>
        ''' Writes the header and footer, then twelve cells for each of five designers and three
        ''' remark lines, and always returns True. Each designer's license code is read once into
        ''' iwk and used both for the license display text and for the label choice.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As ExcelSheet) As Boolean
            ' License code of the designer currently being written. It is overwritten at the start
            ' of each designer block, so each Select Case sees that designer's own code.
            Dim iwk As Integer
            'シートヘッダーフッター
            Me.HeaderFooterWrite(exSheet)

            ' Summary object that all designer fields and the remarks are read from.
            Dim dob As DocumentApplicationSummary = Me._document.ApplicationSummary

            ' Receives the three remark lines produced by SeparateTextArray.
            Dim remarks() As String
            '設計者１

            iwk = dob.GetIntValue(DocumentApplicationSummaryKeys.設計者１資格)
            ' The integer code is turned back into a string to match
            ' GetDisplayFromArchitectLicense, which compares against CInt(key).ToString. For
            ' example, code 2 becomes "2" and picks the fixed item whose key value is 2, and a
            ' code with no matching item writes an empty string.
            exSheet.SetValue(CellKeys.設計者1資格, GetDisplayFromArchitectLicense(iwk.ToString))
            ' The free-text license input is written first. The Select Case then adds a label
            ' under the same key through the SetValue overload that also takes 0 and 8.
            exSheet.SetValue(CellKeys.設計者1資格入力, dob.GetValue(DocumentApplicationSummaryKeys.設計者１資格入力))
            ' Code 1 selects the 登録第 label and code 2 selects 知事登録第. Any other code writes no
            ' label at all.
            Select Case iwk
                Case 1
                    exSheet.SetValue(CellKeys.設計者1資格入力, 0, 8, "）登録第")
                Case 2
                    exSheet.SetValue(CellKeys.設計者1資格入力, 0, 8, "）知事登録第")
            End Select

            exSheet.SetValue(CellKeys.設計者1登録, dob.GetValue(DocumentApplicationSummaryKeys.設計者１登録))
            exSheet.SetValue(CellKeys.設計者1氏名, dob.GetValue(DocumentApplicationSummaryKeys.設計者１氏名))
            exSheet.SetValue(CellKeys.設計者1事務所名, dob.GetValue(DocumentApplicationSummaryKeys.設計者１事務所名))
            ' Unlike the license, the office code is passed straight from GetValue as a string. A
            ' match therefore needs the stored text to equal the integer's ToString exactly, so
            ' "1" matches but " 1" or "01" does not.
            exSheet.SetValue(CellKeys.設計者1建築士事務所, GetDisplayFromArchitectsOffice(dob.GetValue(DocumentApplicationSummaryKeys.設計者１事務所資格)))
            exSheet.SetValue(CellKeys.設計者1建築士事務所入力, dob.GetValue(DocumentApplicationSummaryKeys.設計者１事務所名入力))
            exSheet.SetValue(CellKeys.設計者1知事登録, dob.GetValue(DocumentApplicationSummaryKeys.設計者１知事登録))
            exSheet.SetValue(CellKeys.設計者1郵便番号, dob.GetValue(DocumentApplicationSummaryKeys.設計者１郵便番号))
            exSheet.SetValue(CellKeys.設計者1住所1, dob.GetValue(DocumentApplicationSummaryKeys.設計者１都道府県) & dob.GetValue(DocumentApplicationSummaryKeys.設計者１市区郡))
            exSheet.SetValue(CellKeys.設計者1住所2, dob.GetValue(DocumentApplicationSummaryKeys.設計者１区町村) & dob.GetValue(DocumentApplicationSummaryKeys.設計者１番地))
            exSheet.SetValue(CellKeys.設計者1電話番号, dob.GetValue(DocumentApplicationSummaryKeys.設計者１電話番号))

            ' Designer 2's code replaces designer 1's before any designer 2 cell is written. Its
            ' keys are 100 above designer 1's.
            iwk = dob.GetIntValue(DocumentApplicationSummaryKeys.設計者２資格)
            '設計者２
            exSheet.SetValue(CellKeys.設計者2資格, GetDisplayFromArchitectLicense(iwk.ToString))
            exSheet.SetValue(CellKeys.設計者2資格入力, dob.GetValue(DocumentApplicationSummaryKeys.設計者２資格入力))
            Select Case iwk
                Case 1
                    exSheet.SetValue(CellKeys.設計者2資格入力, 0, 8, "）登録第")
                Case 2
                    exSheet.SetValue(CellKeys.設計者2資格入力, 0, 8, "）知事登録第")
            End Select

            exSheet.SetValue(CellKeys.設計者2登録, dob.GetValue(DocumentApplicationSummaryKeys.設計者２登録))
            exSheet.SetValue(CellKeys.設計者2氏名, dob.GetValue(DocumentApplicationSummaryKeys.設計者２氏名))
            exSheet.SetValue(CellKeys.設計者2事務所名, dob.GetValue(DocumentApplicationSummaryKeys.設計者２事務所名))
            exSheet.SetValue(CellKeys.設計者2建築士事務所, GetDisplayFromArchitectsOffice(dob.GetValue(DocumentApplicationSummaryKeys.設計者２事務所資格)))
            exSheet.SetValue(CellKeys.設計者2建築士事務所入力, dob.GetValue(DocumentApplicationSummaryKeys.設計者２事務所名入力))
            exSheet.SetValue(CellKeys.設計者2知事登録, dob.GetValue(DocumentApplicationSummaryKeys.設計者２知事登録))
            exSheet.SetValue(CellKeys.設計者2郵便番号, dob.GetValue(DocumentApplicationSummaryKeys.設計者２郵便番号))
            exSheet.SetValue(CellKeys.設計者2住所1, dob.GetValue(DocumentApplicationSummaryKeys.設計者２都道府県) & dob.GetValue(DocumentApplicationSummaryKeys.設計者２市区郡))
            exSheet.SetValue(CellKeys.設計者2住所2, dob.GetValue(DocumentApplicationSummaryKeys.設計者２区町村) & dob.GetValue(DocumentApplicationSummaryKeys.設計者２番地))
            exSheet.SetValue(CellKeys.設計者2電話番号, dob.GetValue(DocumentApplicationSummaryKeys.設計者２電話番号))

            ' Designer 3 follows the same steps with keys in the 10200 block.
            iwk = dob.GetIntValue(DocumentApplicationSummaryKeys.設計者３資格)
            '設計者３
            exSheet.SetValue(CellKeys.設計者3資格, GetDisplayFromArchitectLicense(iwk.ToString))
            exSheet.SetValue(CellKeys.設計者3資格入力, dob.GetValue(DocumentApplicationSummaryKeys.設計者３資格入力))
            Select Case iwk
                Case 1
                    exSheet.SetValue(CellKeys.設計者3資格入力, 0, 8, "）登録第")
                Case 2
                    exSheet.SetValue(CellKeys.設計者3資格入力, 0, 8, "）知事登録第")
            End Select

            exSheet.SetValue(CellKeys.設計者3登録, dob.GetValue(DocumentApplicationSummaryKeys.設計者３登録))
            exSheet.SetValue(CellKeys.設計者3氏名, dob.GetValue(DocumentApplicationSummaryKeys.設計者３氏名))
            exSheet.SetValue(CellKeys.設計者3事務所名, dob.GetValue(DocumentApplicationSummaryKeys.設計者３事務所名))
            exSheet.SetValue(CellKeys.設計者3建築士事務所, GetDisplayFromArchitectsOffice(dob.GetValue(DocumentApplicationSummaryKeys.設計者３事務所資格)))
            exSheet.SetValue(CellKeys.設計者3建築士事務所入力, dob.GetValue(DocumentApplicationSummaryKeys.設計者３事務所名入力))
            exSheet.SetValue(CellKeys.設計者3知事登録, dob.GetValue(DocumentApplicationSummaryKeys.設計者３知事登録))
            exSheet.SetValue(CellKeys.設計者3郵便番号, dob.GetValue(DocumentApplicationSummaryKeys.設計者３郵便番号))
            exSheet.SetValue(CellKeys.設計者3住所1, dob.GetValue(DocumentApplicationSummaryKeys.設計者３都道府県) & dob.GetValue(DocumentApplicationSummaryKeys.設計者３市区郡))
            exSheet.SetValue(CellKeys.設計者3住所2, dob.GetValue(DocumentApplicationSummaryKeys.設計者３区町村) & dob.GetValue(DocumentApplicationSummaryKeys.設計者３番地))
            exSheet.SetValue(CellKeys.設計者3電話番号, dob.GetValue(DocumentApplicationSummaryKeys.設計者３電話番号))

            ' Designer 4 uses the 10300 block.
            iwk = dob.GetIntValue(DocumentApplicationSummaryKeys.設計者４資格)
            '設計者４
            exSheet.SetValue(CellKeys.設計者4資格, GetDisplayFromArchitectLicense(iwk.ToString))
            exSheet.SetValue(CellKeys.設計者4資格入力, dob.GetValue(DocumentApplicationSummaryKeys.設計者４資格入力))
            Select Case iwk
                Case 1
                    exSheet.SetValue(CellKeys.設計者4資格入力, 0, 8, "）登録第")
                Case 2
                    exSheet.SetValue(CellKeys.設計者4資格入力, 0, 8, "）知事登録第")
            End Select

            exSheet.SetValue(CellKeys.設計者4登録, dob.GetValue(DocumentApplicationSummaryKeys.設計者４登録))
            exSheet.SetValue(CellKeys.設計者4氏名, dob.GetValue(DocumentApplicationSummaryKeys.設計者４氏名))
            exSheet.SetValue(CellKeys.設計者4事務所名, dob.GetValue(DocumentApplicationSummaryKeys.設計者４事務所名))
            exSheet.SetValue(CellKeys.設計者4建築士事務所, GetDisplayFromArchitectsOffice(dob.GetValue(DocumentApplicationSummaryKeys.設計者４事務所資格)))
            exSheet.SetValue(CellKeys.設計者4建築士事務所入力, dob.GetValue(DocumentApplicationSummaryKeys.設計者４事務所名入力))
            exSheet.SetValue(CellKeys.設計者4知事登録, dob.GetValue(DocumentApplicationSummaryKeys.設計者４知事登録))
            exSheet.SetValue(CellKeys.設計者4郵便番号, dob.GetValue(DocumentApplicationSummaryKeys.設計者４郵便番号))
            exSheet.SetValue(CellKeys.設計者4住所1, dob.GetValue(DocumentApplicationSummaryKeys.設計者４都道府県) & dob.GetValue(DocumentApplicationSummaryKeys.設計者４市区郡))
            exSheet.SetValue(CellKeys.設計者4住所2, dob.GetValue(DocumentApplicationSummaryKeys.設計者４区町村) & dob.GetValue(DocumentApplicationSummaryKeys.設計者４番地))
            exSheet.SetValue(CellKeys.設計者4電話番号, dob.GetValue(DocumentApplicationSummaryKeys.設計者４電話番号))

            ' Designer 5 uses the 10400 block, the last one before the remarks at 10500.
            iwk = dob.GetIntValue(DocumentApplicationSummaryKeys.設計者５資格)
            '設計者５
            exSheet.SetValue(CellKeys.設計者5資格, GetDisplayFromArchitectLicense(iwk.ToString))
            exSheet.SetValue(CellKeys.設計者5資格入力, dob.GetValue(DocumentApplicationSummaryKeys.設計者５資格入力))
            Select Case iwk
                Case 1
                    exSheet.SetValue(CellKeys.設計者5資格入力, 0, 8, "）登録第")
                Case 2
                    exSheet.SetValue(CellKeys.設計者5資格入力, 0, 8, "）知事登録第")
            End Select

            exSheet.SetValue(CellKeys.設計者5登録, dob.GetValue(DocumentApplicationSummaryKeys.設計者５登録))
            exSheet.SetValue(CellKeys.設計者5氏名, dob.GetValue(DocumentApplicationSummaryKeys.設計者５氏名))
            exSheet.SetValue(CellKeys.設計者5事務所名, dob.GetValue(DocumentApplicationSummaryKeys.設計者５事務所名))
            exSheet.SetValue(CellKeys.設計者5建築士事務所, GetDisplayFromArchitectsOffice(dob.GetValue(DocumentApplicationSummaryKeys.設計者５事務所資格)))
            exSheet.SetValue(CellKeys.設計者5建築士事務所入力, dob.GetValue(DocumentApplicationSummaryKeys.設計者５事務所名入力))
            exSheet.SetValue(CellKeys.設計者5知事登録, dob.GetValue(DocumentApplicationSummaryKeys.設計者５知事登録))
            exSheet.SetValue(CellKeys.設計者5郵便番号, dob.GetValue(DocumentApplicationSummaryKeys.設計者５郵便番号))
            exSheet.SetValue(CellKeys.設計者5住所1, dob.GetValue(DocumentApplicationSummaryKeys.設計者５都道府県) & dob.GetValue(DocumentApplicationSummaryKeys.設計者５市区郡))
            exSheet.SetValue(CellKeys.設計者5住所2, dob.GetValue(DocumentApplicationSummaryKeys.設計者５区町村) & dob.GetValue(DocumentApplicationSummaryKeys.設計者５番地))
            exSheet.SetValue(CellKeys.設計者5電話番号, dob.GetValue(DocumentApplicationSummaryKeys.設計者５電話番号))

            ' Same three-line split as the owner sheet, applied to the designer remarks. Indexes 0
            ' to 2 must exist in the result.
            remarks = Me.SeparateTextArray(dob.GetValue(DocumentApplicationSummaryKeys.代表者以外の設計者備考), 3, vbCrLf)

            exSheet.SetValue(CellKeys.備考1, remarks(0))
            exSheet.SetValue(CellKeys.備考2, remarks(1))
            exSheet.SetValue(CellKeys.備考3, remarks(2))

            ' Always True; no check of the written values affects the result.
            Return True
        End Function
        ''' <summary>
        ''' 建築士資格の表示テキスト
        ''' </summary>
        ''' <param name="key"></param>
        ''' <returns></returns>
        Private Function GetDisplayFromArchitectLicense(ByVal key As String) As String
            ' Linear search of the fixed license list that returns the first item whose key
            ' matches; the loop exits at that match. Each enum key is converted to its integer
            ' value and then to a string, so the comparison is text equality against the caller's
            ' string.
            For Each designerClass As DataFixedKeyObjectItem(Of FixedDataObjects.ArchitectLicenseTypes, FixedDataObjects.ArchitectLicenseTypeKeys) In FixedDataObjects.FixedDatas.ArchitectLicenseTypes
                ' CInt takes the enum member's underlying number. For a key with value 1 the
                ' comparison is "1" = key.
                If CInt(designerClass.Key).ToString = key Then
                    Return designerClass.ToString
                End If
            Next
            ' Returned when no item matches, for example when key is "0" and no license type has
            ' value 0, or when key is empty.
            Return ""
        End Function
        ''' <summary>
        ''' CodeからDisplayParameterを返す
        ''' </summary>
        ''' <param name="key"></param>
        ''' <returns></returns>
        Private Function GetDisplayFromArchitectsOffice(ByVal key As String) As String
            ' Same search over the fixed office-type list. Here the key comes directly from a
            ' summary string rather than from an integer.
            For Each designerClass As DataFixedKeyObjectItem(Of FixedDataObjects.ArchitectsOfficeTypes, FixedDataObjects.ArchitectsOfficeTypeKeys) In FixedDataObjects.FixedDatas.ArchitectsOfficeTypes
                ' Compares the numeric value of each office-type key, as text, with the caller's
                ' string.
                If CInt(designerClass.Key).ToString = key Then
                    Return designerClass.ToString
                End If
            Next
            ' An empty string means no office type matched, so the office cell is written blank.
            Return ""
        End Function
#End Region
    End Class
End Namespace
