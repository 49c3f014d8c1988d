' Fills a virtual spreadsheet page listing up to five construction contractors and a three-line
' remarks block, reading every value from the application summary of the current document. The
' constructor records the sheet version and keeps the owning print document, which BookBase hands
' back. UpdateVirtualExcelSheet writes the header and footer first, then copies each summary value
' into the cell named by a CellKeys number. Construction-business numbers pass through a lookup
' that turns a stored code into display text. The class is marked serializable, and the parent
' document field is not excluded, so it is serialized along with the sheet.
Namespace Belsara.PrintDocumentObjects
    <System.Serializable()>
    Partial Public Class PrintSheetOfConstructionApplication2Contractor
        Inherits PrintSheetExportBase

        ''' <summary>
        ''' Passes the print document and page number to the base sheet, then keeps the same print
        ''' document locally for BookBase.
        ''' </summary>
        Public Sub New(printDocumentOfApplication As PrintDocumentBase, pageNumber As PrintSheetBase.PageNumber)
            MyBase.New(printDocumentOfApplication, pageNumber)
            ' Each newly built sheet takes the current version constant, so it is always stamped
            ' 1101 here.
            _sheetVersion = _currentSheetVersion
            _parentBookObject = printDocumentOfApplication
        End Sub

        Private Enum CellKeys
            工事施工者1氏名 = 10000
            工事施工者1営業所名 = 10010
            工事施工者1建設業の許可 = 10020
            工事施工者1建設業番号 = 10030
            工事施工者1郵便番号 = 10040
            工事施工者1住所1 = 10050
            工事施工者1住所2
            工事施工者1住所3
            工事施工者1住所4
            工事施工者1電話番号 = 10060

            工事施工者2氏名 = 10100
            工事施工者2営業所名 = 10110
            工事施工者2建設業の許可 = 10120
            工事施工者2建設業番号 = 10130
            工事施工者2郵便番号 = 10140
            工事施工者2住所1 = 10150
            工事施工者2住所2
            工事施工者2住所3
            工事施工者2住所4
            工事施工者2電話番号 = 10160

            工事施工者3氏名 = 10200
            工事施工者3営業所名 = 10210
            工事施工者3建設業の許可 = 10220
            工事施工者3建設業番号 = 10230
            工事施工者3郵便番号 = 10240
            工事施工者3住所1 = 10250
            工事施工者3住所2
            工事施工者3住所3
            工事施工者3住所4
            工事施工者3電話番号 = 10260

            工事施工者4氏名 = 10300
            工事施工者4営業所名 = 10310
            工事施工者4建設業の許可 = 10320
            工事施工者4建設業番号 = 10330
            工事施工者4郵便番号 = 10340
            工事施工者4住所1 = 10350
            工事施工者4住所2
            工事施工者4住所3
            工事施工者4住所4
            工事施工者4電話番号 = 10360

            工事施工者5氏名 = 10400
            工事施工者5営業所名 = 10410
            工事施工者5建設業の許可 = 10420
            工事施工者5建設業番号 = 10430
            工事施工者5郵便番号 = 10440
            工事施工者5住所1 = 10450
            工事施工者5住所2
            工事施工者5住所3
            工事施工者5住所4
            工事施工者5電話番号 = 10460

            備考1 = 10500
            備考2
            備考3
        End Enum

        ''' <summary>
        ''' Owning print document as given to the constructor. It is exposed through BookBase and is
        ''' not reassigned anywhere in this class.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase

        Public Overrides ReadOnly Property BookBase As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        ''' <summary>
        ''' Fixed title for this sheet, the attachment to page two that lists contractors; it does
        ''' not depend on any document data.
        ''' </summary>
        Public Overrides ReadOnly Property SheetName As String
            Get
                Return "第二面（別紙）工事施工者"
            End Get
        End Property

        ''' <summary>
        ''' Always returns True once every cell has been written; no path here returns False. Each
        ''' call overwrites the same set of cells, so calling it again refreshes the sheet from the
        ''' current summary.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            '2014.07.31 ヘッダ、フッダへの出力 (start)
            HeaderFooterWrite(exSheet)
            '2014.07.31 ヘッダ、フッダへの出力 (end)
            Dim s() As String
            ' Every GetValue below reads from this one summary object, so the five contractor
            ' slots map one to one onto the summary's numbered contractor keys. Empty slots are
            ' still written, with whatever GetValue returns for them.
            With _document.ApplicationSummary
                exSheet.SetValue(CellKeys.工事施工者1氏名, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者１会社名))
                exSheet.SetValue(CellKeys.工事施工者1営業所名, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者１氏名))
                exSheet.SetValue(CellKeys.工事施工者1建設業の許可, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者１建設業の許可))
                ' The stored value is a code, not text; it is turned into display text before
                ' writing. A code with no matching entry becomes an empty cell.
                exSheet.SetValue(CellKeys.工事施工者1建設業番号, GetDisplayFromArchitectsOffice(.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者１建設業番号)))
                exSheet.SetValue(CellKeys.工事施工者1郵便番号, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者１郵便番号))
                ' The four address parts (prefecture, city or county, ward or town, street number)
                ' go to four consecutive cells rather than being joined into one string.
                exSheet.SetValue(CellKeys.工事施工者1住所1, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者１都道府県))
                exSheet.SetValue(CellKeys.工事施工者1住所2, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者１市区郡))
                exSheet.SetValue(CellKeys.工事施工者1住所3, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者１区町村))
                exSheet.SetValue(CellKeys.工事施工者1住所4, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者１番地))
                exSheet.SetValue(CellKeys.工事施工者1電話番号, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者１電話番号))

                ' Contractor 2 repeats the contractor 1 pattern, shifted to the 10100 cell block.
                exSheet.SetValue(CellKeys.工事施工者2氏名, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者２会社名))
                exSheet.SetValue(CellKeys.工事施工者2営業所名, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者２氏名))
                exSheet.SetValue(CellKeys.工事施工者2建設業の許可, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者２建設業の許可))
                exSheet.SetValue(CellKeys.工事施工者2建設業番号, GetDisplayFromArchitectsOffice(.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者２建設業番号)))
                exSheet.SetValue(CellKeys.工事施工者2郵便番号, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者２郵便番号))
                exSheet.SetValue(CellKeys.工事施工者2住所1, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者２都道府県))
                exSheet.SetValue(CellKeys.工事施工者2住所2, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者２市区郡))
                exSheet.SetValue(CellKeys.工事施工者2住所3, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者２区町村))
                exSheet.SetValue(CellKeys.工事施工者2住所4, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者２番地))
                exSheet.SetValue(CellKeys.工事施工者2電話番号, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者２電話番号))

                ' Contractor 3 uses the 10200 cell block.
                exSheet.SetValue(CellKeys.工事施工者3氏名, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者３会社名))
                exSheet.SetValue(CellKeys.工事施工者3営業所名, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者３氏名))
                exSheet.SetValue(CellKeys.工事施工者3建設業の許可, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者３建設業の許可))
                exSheet.SetValue(CellKeys.工事施工者3建設業番号, GetDisplayFromArchitectsOffice(.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者３建設業番号)))
                exSheet.SetValue(CellKeys.工事施工者3郵便番号, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者３郵便番号))
                exSheet.SetValue(CellKeys.工事施工者3住所1, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者３都道府県))
                exSheet.SetValue(CellKeys.工事施工者3住所2, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者３市区郡))
                exSheet.SetValue(CellKeys.工事施工者3住所3, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者３区町村))
                exSheet.SetValue(CellKeys.工事施工者3住所4, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者３番地))
                exSheet.SetValue(CellKeys.工事施工者3電話番号, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者３電話番号))

                ' Contractor 4 uses the 10300 cell block.
                exSheet.SetValue(CellKeys.工事施工者4氏名, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者４会社名))
                exSheet.SetValue(CellKeys.工事施工者4営業所名, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者４氏名))
                exSheet.SetValue(CellKeys.工事施工者4建設業の許可, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者４建設業の許可))
                exSheet.SetValue(CellKeys.工事施工者4建設業番号, GetDisplayFromArchitectsOffice(.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者４建設業番号)))
                exSheet.SetValue(CellKeys.工事施工者4郵便番号, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者４郵便番号))
                exSheet.SetValue(CellKeys.工事施工者4住所1, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者４都道府県))
                exSheet.SetValue(CellKeys.工事施工者4住所2, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者４市区郡))
                exSheet.SetValue(CellKeys.工事施工者4住所3, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者４区町村))
                exSheet.SetValue(CellKeys.工事施工者4住所4, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者４番地))
                exSheet.SetValue(CellKeys.工事施工者4電話番号, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者４電話番号))

                ' Contractor 5 uses the 10400 cell block; there is no sixth slot, so a summary
                ' holding more contractors shows only these five.
                exSheet.SetValue(CellKeys.工事施工者5氏名, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者５会社名))
                exSheet.SetValue(CellKeys.工事施工者5営業所名, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者５氏名))
                exSheet.SetValue(CellKeys.工事施工者5建設業の許可, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者５建設業の許可))
                exSheet.SetValue(CellKeys.工事施工者5建設業番号, GetDisplayFromArchitectsOffice(.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者５建設業番号)))
                exSheet.SetValue(CellKeys.工事施工者5郵便番号, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者５郵便番号))
                exSheet.SetValue(CellKeys.工事施工者5住所1, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者５都道府県))
                exSheet.SetValue(CellKeys.工事施工者5住所2, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者５市区郡))
                exSheet.SetValue(CellKeys.工事施工者5住所3, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者５区町村))
                exSheet.SetValue(CellKeys.工事施工者5住所4, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者５番地))
                exSheet.SetValue(CellKeys.工事施工者5電話番号, .GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事施工者５電話番号))

                ' Splits the remarks text into three parts on line breaks, one for each remarks
                ' cell. The three index reads below require the returned array to hold at least
                ' three elements.
                s = SeparateTextArray(.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.代表者以外の工事施工者備考),
                                         3, vbNewLine)
                exSheet.SetValue(CellKeys.備考1, s(0))
                ' 備考1 + 1 and 備考1 + 2 evaluate to 10501 and 10502, the same values as 備考2 and 備考3,
                ' because those members are auto-incremented from 10500.
                exSheet.SetValue(CellKeys.備考1 + 1, s(1))
                exSheet.SetValue(CellKeys.備考1 + 2, s(2))
            End With
            Return True
        End Function

        Private Function GetDisplayFromArchitectLicense(key As String) As String
            For Each d In Belsara.FixedDataObjects.FixedDatas.ArchitectLicenseTypes
                If CInt(d.Key).ToString = key Then Return d.ToString
            Next
            Return ""
        End Function

        ''' <summary>
        ''' Scans the fixed office-type list for an entry whose Key, converted to an integer and
        ''' back to text, equals the stored code, and returns that entry's display text. The first
        ''' match wins. Because of the integer round trip, an entry keyed 1 matches the code "1" but
        ''' not "01". A code with no match, including an empty code, returns an empty string.
        ''' </summary>
        Private Function GetDisplayFromArchitectsOffice(key As String) As String
            For Each d In Belsara.FixedDataObjects.FixedDatas.ArchitectsOfficeTypes
                If CInt(d.Key).ToString = key Then Return d.ToString
            Next
            Return ""
        End Function

        ''' <summary>
        ''' The constructor copies this value into _sheetVersion, so every sheet created by this
        ''' class is marked with this layout version.
        ''' </summary>
        Private Const _currentSheetVersion As String = "1101"
        Private Const _sheetVersion_1101 As String = "1101"

    End Class
End Namespace
