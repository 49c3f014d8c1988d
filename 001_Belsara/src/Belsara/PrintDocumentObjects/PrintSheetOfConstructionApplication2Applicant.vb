' Fills the supplementary applicant sheet (第二面（別紙）) with up to five additional applicants and a
' three-line remarks field. UpdateVirtualExcelSheet writes the header and footer, then copies each
' applicant's furigana, name, postal code, four-part address and telephone from ApplicationSummary
' into CellKeys cells. Finally it splits the remarks text by line break into three cells.
' Applicant n uses the CellKeys range starting at 10000 + (n−1)×100.
Imports Belsara.VirtualExcel
Imports Belsara.DocumentObjects

Namespace Belsara.PrintDocumentObjects

    ''' <summary>
    ''' PrintSheetOfConstructionApplication2Applicant
    ''' 第二面 別紙
    ''' </summary>
    <Serializable()>
    Public Class PrintSheetOfConstructionApplication2Applicant
        Inherits PrintSheetExportBase

        ' 印刷シート番号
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
            ' No cast is applied here, unlike the main second sheet, so any PrintDocumentBase is
            ' passed straight to the base constructor.
            MyBase.New(printDocumentOfApplication, pageNumber)
            ' Replaces the base's version with this sheet's layout number after base construction.
            Me._sheetVersion = _currentSheetVersion
            ' Keeps the caller's document instance for BookBase.
            Me._parentBookObject = printDocumentOfApplication
        End Sub

        ''' <summary>
        ''' Backing field for BookBase, set only in the constructor.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase
        ''' <summary>
        ''' Returns the document passed to the constructor.
        ''' </summary>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return Me._parentBookObject
            End Get
        End Property

        ''' <summary>
        ''' Fixed display name for this sheet.
        ''' </summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "第二面（別紙）申請者"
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
            Dim dsummary As DocumentApplicationSummary
            ' All values written below, including the remarks, are read from this summary.
            dsummary = Me._document.ApplicationSummary

            ' 申請者
            exSheet.SetValue(CellKeys.申請者1フリガナ1, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者１会社名フリガナ))
            ' Within each applicant block, company then person fill the 1/2 cells. The address
            ' occupies cells 30 to 33 in the order 都道府県, 市区郡, 区町村, 番地.
            exSheet.SetValue(CellKeys.申請者1フリガナ2, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者１氏名フリガナ))
            exSheet.SetValue(CellKeys.申請者1名称1, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者１会社名))
            exSheet.SetValue(CellKeys.申請者1名称2, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者１氏名))
            ' The postal code sits at offset 20 within each block; for 申請者1 that is 10020.
            exSheet.SetValue(CellKeys.申請者1郵便番号, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者１郵便番号))
            exSheet.SetValue(CellKeys.申請者1住所1, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者１都道府県))
            exSheet.SetValue(CellKeys.申請者1住所2, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者１市区郡))
            exSheet.SetValue(CellKeys.申請者1住所3, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者１区町村))
            exSheet.SetValue(CellKeys.申請者1住所4, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者１番地))
            ' The telephone number sits at offset 40 within each block.
            exSheet.SetValue(CellKeys.申請者1電話番号, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者１電話番号))

            ' Applicant 2 repeats the layout 100 higher; for example, 申請者2郵便番号 = 10000 + 100 + 20
            ' = 10120.
            exSheet.SetValue(CellKeys.申請者2フリガナ1, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者２会社名フリガナ))
            exSheet.SetValue(CellKeys.申請者2フリガナ2, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者２氏名フリガナ))
            exSheet.SetValue(CellKeys.申請者2名称1, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者２会社名))
            exSheet.SetValue(CellKeys.申請者2名称2, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者２氏名))
            ' Values are written exactly as stored. An applicant left empty in the summary still
            ' gets its cells written with whatever GetValue returns.
            exSheet.SetValue(CellKeys.申請者2郵便番号, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者２郵便番号))
            exSheet.SetValue(CellKeys.申請者2住所1, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者２都道府県))
            exSheet.SetValue(CellKeys.申請者2住所2, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者２市区郡))
            exSheet.SetValue(CellKeys.申請者2住所3, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者２区町村))
            exSheet.SetValue(CellKeys.申請者2住所4, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者２番地))
            exSheet.SetValue(CellKeys.申請者2電話番号, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者２電話番号))

            ' Applicant 3 starts at 10200; for example, 申請者3郵便番号 is 10220.
            exSheet.SetValue(CellKeys.申請者3フリガナ1, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者３会社名フリガナ))
            exSheet.SetValue(CellKeys.申請者3フリガナ2, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者３氏名フリガナ))
            exSheet.SetValue(CellKeys.申請者3名称1, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者３会社名))
            exSheet.SetValue(CellKeys.申請者3名称2, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者３氏名))
            exSheet.SetValue(CellKeys.申請者3郵便番号, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者３郵便番号))
            exSheet.SetValue(CellKeys.申請者3住所1, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者３都道府県))
            exSheet.SetValue(CellKeys.申請者3住所2, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者３市区郡))
            exSheet.SetValue(CellKeys.申請者3住所3, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者３区町村))
            exSheet.SetValue(CellKeys.申請者3住所4, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者３番地))
            exSheet.SetValue(CellKeys.申請者3電話番号, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者３電話番号))

            ' Applicant 4 starts at 10300; for example, 申請者4住所1 is 10330.
            exSheet.SetValue(CellKeys.申請者4フリガナ1, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者４会社名フリガナ))
            exSheet.SetValue(CellKeys.申請者4フリガナ2, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者４氏名フリガナ))
            exSheet.SetValue(CellKeys.申請者4名称1, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者４会社名))
            exSheet.SetValue(CellKeys.申請者4名称2, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者４氏名))
            exSheet.SetValue(CellKeys.申請者4郵便番号, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者４郵便番号))
            exSheet.SetValue(CellKeys.申請者4住所1, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者４都道府県))
            exSheet.SetValue(CellKeys.申請者4住所2, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者４市区郡))
            exSheet.SetValue(CellKeys.申請者4住所3, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者４区町村))
            exSheet.SetValue(CellKeys.申請者4住所4, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者４番地))
            exSheet.SetValue(CellKeys.申請者4電話番号, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者４電話番号))

            ' Applicant 5 starts at 10400, the last block. The remarks cells follow at 10500.
            exSheet.SetValue(CellKeys.申請者5フリガナ1, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者５会社名フリガナ))
            exSheet.SetValue(CellKeys.申請者5フリガナ2, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者５氏名フリガナ))
            exSheet.SetValue(CellKeys.申請者5名称1, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者５会社名))
            exSheet.SetValue(CellKeys.申請者5名称2, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者５氏名))
            exSheet.SetValue(CellKeys.申請者5郵便番号, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者５郵便番号))
            exSheet.SetValue(CellKeys.申請者5住所1, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者５都道府県))
            exSheet.SetValue(CellKeys.申請者5住所2, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者５市区郡))
            exSheet.SetValue(CellKeys.申請者5住所3, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者５区町村))
            exSheet.SetValue(CellKeys.申請者5住所4, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者５番地))
            exSheet.SetValue(CellKeys.申請者5電話番号, dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者５電話番号))

            ' Splits the 代表者以外の申請者備考 text into three parts using vbCrLf as the separator. Line
            ' breaks in any other form, such as a lone LF, are not treated as separators by this
            ' argument.
            Dim temp() As String = SeparateTextArray(dsummary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.代表者以外の申請者備考), 3, vbCrLf)
            ' The three indexed reads depend on the returned array having at least three elements;
            ' a shorter array would raise IndexOutOfRangeException here.
            exSheet.SetValue(CellKeys.備考1, temp(0))
            exSheet.SetValue(CellKeys.備考2, temp(1))
            ' The third part goes to 備考3, the last remarks cell at 10502.
            exSheet.SetValue(CellKeys.備考3, temp(2))

            ' Returns True on every path shown; failures surface only as exceptions.
            Return True
        End Function

#Region "Private Enums"
        ''' <summary>
        ''' Cell addresses for this sheet. Applicant n's fields sit at 10000 + (n−1)×100 plus a
        ''' fixed field offset: 0/1 furigana, 10/11 name, 20 postal, 30–33 address, 40 telephone.
        ''' The remarks occupy 10500 to 10502.
        ''' </summary>
        Private Enum CellKeys As Integer

            '申請者
            申請者1フリガナ1 = 10000
            申請者1フリガナ2 = 10000 + 1
            申請者1名称1 = 10000 + 10
            申請者1名称2 = 10000 + 11
            申請者1郵便番号 = 10000 + 20
            申請者1住所1 = 10000 + 30
            申請者1住所2 = 10000 + 31
            申請者1住所3 = 10000 + 32
            申請者1住所4 = 10000 + 33
            申請者1電話番号 = 10000 + 40

            '2
            申請者2フリガナ1 = 10000 + 100
            申請者2フリガナ2 = 10000 + 101
            申請者2名称1 = 10000 + 110
            申請者2名称2 = 10000 + 111
            申請者2郵便番号 = 10000 + 120
            申請者2住所1 = 10000 + 130
            申請者2住所2 = 10000 + 131
            申請者2住所3 = 10000 + 132
            申請者2住所4 = 10000 + 133
            申請者2電話番号 = 10000 + 140

            '3
            申請者3フリガナ1 = 10000 + 200
            申請者3フリガナ2 = 10000 + 201
            申請者3名称1 = 10000 + 210
            申請者3名称2 = 10000 + 211
            申請者3郵便番号 = 10000 + 220
            申請者3住所1 = 10000 + 230
            申請者3住所2 = 10000 + 231
            申請者3住所3 = 10000 + 232
            申請者3住所4 = 10000 + 233
            申請者3電話番号 = 10000 + 240

            '4
            申請者4フリガナ1 = 10000 + 300
            申請者4フリガナ2 = 10000 + 301
            申請者4名称1 = 10000 + 310
            申請者4名称2 = 10000 + 311
            申請者4郵便番号 = 10000 + 320
            申請者4住所1 = 10000 + 330
            申請者4住所2 = 10000 + 331
            申請者4住所3 = 10000 + 332
            申請者4住所4 = 10000 + 333
            申請者4電話番号 = 10000 + 340

            '5
            申請者5フリガナ1 = 10000 + 400
            申請者5フリガナ2 = 10000 + 401
            申請者5名称1 = 10000 + 410
            申請者5名称2 = 10000 + 411
            申請者5郵便番号 = 10000 + 420
            申請者5住所1 = 10000 + 430
            申請者5住所2 = 10000 + 431
            申請者5住所3 = 10000 + 432
            申請者5住所4 = 10000 + 433
            申請者5電話番号 = 10000 + 440

            '備考
            備考1 = 10000 + 500
            備考2 = 10000 + 501
            備考3 = 10000 + 502

        End Enum
#End Region

    End Class

End Namespace
