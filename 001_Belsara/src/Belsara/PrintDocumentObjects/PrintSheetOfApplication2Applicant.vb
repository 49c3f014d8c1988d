' Fills the separate applicant sheet of the application printout with up to five applicants and a
' three-line remark. UpdateVirtualExcelSheet writes the header and footer, then copies each
' applicant's fields from the document's ApplicationSummary into the cells named by CellKeys,
' using one block layout for every applicant. Unlike PrintSheetOfApplication2, it chooses no
' layout and deletes no rows, so all five blocks are written with whatever the summary returns.
Imports Belsara.VirtualExcel
Imports Belsara.DocumentObjects
Namespace Belsara.PrintDocumentObjects
<Serializable()> _
Public Class PrintSheetOfApplication2Applicant
    Inherits PrintSheetBase
    ''' <summary>
    ''' Parent print document from whichever constructor ran, exposed through BookBase.
    ''' </summary>
    Private _parentBookObject As PrintDocumentBase
    ''' <summary>
    ''' Two overloads accept either parent document type; each passes it to the base class and keeps
    ''' it for BookBase.
    ''' </summary>
    Public Sub New(ByVal printDocumentOfApplication As PrintDocumentOfApplication, ByVal pageNumber As PageNumber)
        MyBase.New(printDocumentOfApplication, pageNumber)
        _parentBookObject = printDocumentOfApplication
    End Sub
    Public Sub New(ByVal printDocumentOfApplicationUpdate As PrintDocumentOfApplicationUpdate, ByVal pageNumber As PageNumber)
        MyBase.New(printDocumentOfApplicationUpdate, pageNumber)
        _parentBookObject = printDocumentOfApplicationUpdate
    End Sub
    Public Overrides ReadOnly Property BookBase() As Belsara.PrintDocumentObjects.PrintDocumentBase
        Get
            Return _parentBookObject
        End Get
    End Property
    ''' <summary>
    ''' Fixed title, distinct from the 第二面 title of PrintSheetOfApplication2.
    ''' </summary>
    Public Overrides ReadOnly Property SheetName() As String
        Get
            Return "第二面（別紙）申請者"
        End Get
    End Property
    ''' <summary>
    ''' Five applicant blocks of eight cells each, plus three remark cells. Blocks 1 to 3 reuse the
    ''' values of the applicant, agent and building-owner keys of PrintSheetOfApplication2, and the
    ''' remark cells reuse its first three 申請者等備考 values.
    ''' </summary>
    Private Enum CellKeys
        申請者1フリガナ1 = &H2710
        申請者1フリガナ2 = &H2711
        申請者1名称1 = &H271A
        申請者1名称2 = &H271B
        申請者1郵便番号 = &H2724
        申請者1住所1 = &H272E
        申請者1住所2 = &H272F
        申請者1電話番号 = &H2738

        申請者2フリガナ1 = &H2774
        申請者2フリガナ2 = &H2775
        申請者2名称1 = &H277E
        申請者2名称2 = &H277F
        申請者2郵便番号 = &H2788
        申請者2住所1 = &H2792
        申請者2住所2 = &H2793
        申請者2電話番号 = &H279C

        申請者3フリガナ1 = &H27D8
        申請者3フリガナ2 = &H27D9
        申請者3名称1 = &H27E2
        申請者3名称2 = &H27E3
        申請者3郵便番号 = &H27EC
        申請者3住所1 = &H27F6
        申請者3住所2 = &H27F7
        申請者3電話番号 = &H2800

        申請者4フリガナ1 = &H283C
        申請者4フリガナ2 = &H283D
        申請者4名称1 = &H2846
        申請者4名称2 = &H2847
        申請者4郵便番号 = &H2850
        申請者4住所1 = &H285A
        申請者4住所2 = &H285B
        申請者4電話番号 = &H2864

        申請者5フリガナ1 = &H28A0
        申請者5フリガナ2 = &H28A1
        申請者5名称1 = &H28AA
        申請者5名称2 = &H28AB
        申請者5郵便番号 = &H28B4
        申請者5住所1 = &H28BE
        申請者5住所2 = &H28BF
        申請者5電話番号 = &H28C8

        備考1 = &H2904
        備考2 = &H2905
        備考3 = &H2906
    End Enum
    ''' <summary>
    ''' Always returns True. HeaderFooterWrite runs first, then the blocks are filled in turn from
    ''' the 申請者１ to 申請者５ summary keys. Those keys use full-width digits, while the CellKeys names
    ''' use half-width digits.
    ''' </summary>
    Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
        Me.HeaderFooterWrite(exSheet)
        Dim sumObj As DocumentApplicationSummary = _document.ApplicationSummary

        exSheet.SetValue(CellKeys.申請者1フリガナ1, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者１会社名フリガナ))
        exSheet.SetValue(CellKeys.申請者1フリガナ2, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者１氏名フリガナ))
        exSheet.SetValue(CellKeys.申請者1名称1, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者１会社名))
        exSheet.SetValue(CellKeys.申請者1名称2, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者１氏名))
        exSheet.SetValue(CellKeys.申請者1郵便番号, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者１郵便番号))
        ' The first address cell joins 都道府県, 市区郡 and 区町村 with no separator, and 番地 goes to the
        ' second; blocks 2 to 5 repeat this.
        exSheet.SetValue(CellKeys.申請者1住所1, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者１都道府県) & _
            sumObj.GetValue(DocumentApplicationSummaryKeys.申請者１市区郡) & sumObj.GetValue(DocumentApplicationSummaryKeys.申請者１区町村))
        exSheet.SetValue(CellKeys.申請者1住所2, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者１番地))
        exSheet.SetValue(CellKeys.申請者1電話番号, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者１電話番号))

        exSheet.SetValue(CellKeys.申請者2フリガナ1, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者２会社名フリガナ))
        exSheet.SetValue(CellKeys.申請者2フリガナ2, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者２氏名フリガナ))
        exSheet.SetValue(CellKeys.申請者2名称1, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者２会社名))
        exSheet.SetValue(CellKeys.申請者2名称2, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者２氏名))
        exSheet.SetValue(CellKeys.申請者2郵便番号, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者２郵便番号))
        exSheet.SetValue(CellKeys.申請者2住所1, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者２都道府県) & _
            sumObj.GetValue(DocumentApplicationSummaryKeys.申請者２市区郡) & sumObj.GetValue(DocumentApplicationSummaryKeys.申請者２区町村))
        exSheet.SetValue(CellKeys.申請者2住所2, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者２番地))
        exSheet.SetValue(CellKeys.申請者2電話番号, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者２電話番号))

        exSheet.SetValue(CellKeys.申請者3フリガナ1, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者３会社名フリガナ))
        exSheet.SetValue(CellKeys.申請者3フリガナ2, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者３氏名フリガナ))
        exSheet.SetValue(CellKeys.申請者3名称1, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者３会社名))
        exSheet.SetValue(CellKeys.申請者3名称2, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者３氏名))
        exSheet.SetValue(CellKeys.申請者3郵便番号, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者３郵便番号))
        exSheet.SetValue(CellKeys.申請者3住所1, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者３都道府県) & _
            sumObj.GetValue(DocumentApplicationSummaryKeys.申請者３市区郡) & sumObj.GetValue(DocumentApplicationSummaryKeys.申請者３区町村))
        exSheet.SetValue(CellKeys.申請者3住所2, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者３番地))
        exSheet.SetValue(CellKeys.申請者3電話番号, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者３電話番号))

        exSheet.SetValue(CellKeys.申請者4フリガナ1, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者４会社名フリガナ))
        exSheet.SetValue(CellKeys.申請者4フリガナ2, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者４氏名フリガナ))
        exSheet.SetValue(CellKeys.申請者4名称1, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者４会社名))
        exSheet.SetValue(CellKeys.申請者4名称2, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者４氏名))
        exSheet.SetValue(CellKeys.申請者4郵便番号, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者４郵便番号))
        exSheet.SetValue(CellKeys.申請者4住所1, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者４都道府県) & _
            sumObj.GetValue(DocumentApplicationSummaryKeys.申請者４市区郡) & sumObj.GetValue(DocumentApplicationSummaryKeys.申請者４区町村))
        exSheet.SetValue(CellKeys.申請者4住所2, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者４番地))
        exSheet.SetValue(CellKeys.申請者4電話番号, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者４電話番号))

        exSheet.SetValue(CellKeys.申請者5フリガナ1, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者５会社名フリガナ))
        exSheet.SetValue(CellKeys.申請者5フリガナ2, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者５氏名フリガナ))
        exSheet.SetValue(CellKeys.申請者5名称1, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者５会社名))
        exSheet.SetValue(CellKeys.申請者5名称2, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者５氏名))
        exSheet.SetValue(CellKeys.申請者5郵便番号, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者５郵便番号))
        exSheet.SetValue(CellKeys.申請者5住所1, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者５都道府県) & _
            sumObj.GetValue(DocumentApplicationSummaryKeys.申請者５市区郡) & sumObj.GetValue(DocumentApplicationSummaryKeys.申請者５区町村))
        exSheet.SetValue(CellKeys.申請者5住所2, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者５番地))
        exSheet.SetValue(CellKeys.申請者5電話番号, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者５電話番号))

        ' The 代表者以外の申請者備考 text is split on CRLF across three cells; reading indexes 0 to 2
        ' requires SeparateTextArray to return at least three entries.
        Dim remarkStrings() As String = SeparateTextArray(sumObj.GetValue(DocumentApplicationSummaryKeys.代表者以外の申請者備考), 3, vbCrLf)
        exSheet.SetValue(CellKeys.備考1, remarkStrings(0))
        exSheet.SetValue(CellKeys.備考2, remarkStrings(1))
        exSheet.SetValue(CellKeys.備考3, remarkStrings(2))
        Return True

    End Function
End Class
End Namespace
