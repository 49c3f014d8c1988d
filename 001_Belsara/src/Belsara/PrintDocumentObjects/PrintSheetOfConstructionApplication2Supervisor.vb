' Fills one printable sheet that lists up to five construction supervisors and a three-line
' remarks block, by reading values from the inherited document's application summary and writing
' them into a virtual Excel sheet addressed by the private CellKeys values. The constructor passes
' the document and page number to the base class, stamps the sheet definition version and keeps
' the document as the parent book. UpdateVirtualExcelSheet writes the header and footer first,
' then each supervisor group in the same fixed pattern, then the remarks. Two private lookups turn
' stored numeric codes into display names taken from fixed data tables.
Namespace Belsara.PrintDocumentObjects
	''' <summary>
	''' Instances take part in runtime serialization, so the stored parent document is serialized
	''' along with the sheet object.
	''' </summary>
	<Serializable()> _
	Public Class PrintSheetOfConstructionApplication2Supervisor
		Inherits PrintSheetExportBase

#Region " field,const "
		'**************************************************
		'*  const
		'**************************************************
        Private Const _sheetVersion_1101 As String = "1101"

        ''' <summary>
        ''' The constructor copies this constant into the inherited version field, so this line
        ''' alone decides which sheet definition version every instance reports.
        ''' </summary>
        Private Const _currentSheetVersion As String = _sheetVersion_1101
		'**************************************************
		'*  field
		'**************************************************
        Private _parentBookObject As PrintDocumentBase
#End Region

#Region " constructor "
		'**************************************************
		'*  constructor
		'**************************************************

		Public Sub New(ByVal printDocumentOfApplication As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber)
			' The base constructor runs before the assignments below, so the version set here
			' replaces any value the base class may have put in the inherited field.
			MyBase.New(printDocumentOfApplication, pageNumber)

            'シート定義ファイルバージョン設定
            _sheetVersion = _currentSheetVersion

			'親ブックオブジェクト
			_parentBookObject = printDocumentOfApplication

		End Sub
#End Region

#Region " properties "
		'**************************************************
		'*  properties
		'**************************************************
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                ' Returns the document given to the constructor, which acts as this sheet's parent
                ' book.
                Return Me._parentBookObject
            End Get
        End Property

        ''' <summary>
        ''' Returns a fixed title string that is the same for every instance, whatever the document
        ''' contents.
        ''' </summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "第二面（別紙）工事監理者"
            End Get
        End Property
#End Region

#Region " methods(protected) "
		'**************************************************
		'*  methods(protected)
		'**************************************************
		''' <summary>
		''' シート内容の更新
		''' </summary>
		Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

			' ヘッダー・フッタ書き込み
			HeaderFooterWrite(exSheet)

			' Every value written in this method is read from this one summary object, reached
			' through the inherited document field.
			Dim documentObjects As Belsara.DocumentObjects.DocumentApplicationSummary = _document.ApplicationSummary
			' Reused by all five supervisor groups; each group assigns it fresh before reading it,
			' so no value carries over from the previous group.
			Dim architectKey As Integer

			' 工事監理者情報１
			architectKey = documentObjects.GetIntValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者１資格)
			' The stored license code is read as an integer and turned back into text to match the
			' lookup's string comparison. For example, code 1 becomes "1" and is compared with
			' CInt(item.Key).ToString() for each fixed-data entry. A code with no matching entry
			' writes an empty string.
			exSheet.SetValue(CellKeys.工事監理者1資格, GetDisplayFromArchitectLicense(architectKey.ToString()))
			' Writes the free-text license entry into this cell first, because the Select below
			' may then write more text into the same cell key.
			exSheet.SetValue(CellKeys.工事監理者1資格入力, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者１資格入力))
			' Only codes 1 and 2 add extra literal text through the SetValue overload that also
			' takes 0 and 9. Any other code, including a value that is simply not set, adds
			' nothing, leaving only the entered text in that cell.
			Select Case architectKey
				Case 1 '一級
					exSheet.SetValue(CellKeys.工事監理者1資格入力, 0, 9, "）登録第")
				Case 2 '二級
					exSheet.SetValue(CellKeys.工事監理者1資格入力, 0, 9, "）知事登録第")
			End Select
			' The remaining fields of the group are copied straight from summary keys to cells
			' without conversion, each summary key paired with exactly one cell key.
			exSheet.SetValue(CellKeys.工事監理者1登録, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者１登録))
			exSheet.SetValue(CellKeys.工事監理者1氏名, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者１氏名))
            exSheet.SetValue(CellKeys.工事監理者1事務所名, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者１事務所名))
			' The office qualification is passed to the lookup as the raw stored string, not
			' through GetIntValue, so it must match the text form of the enum value exactly. For
			' example, "02" does not equal "2" and yields an empty cell.
			exSheet.SetValue(CellKeys.工事監理者1建築士事務所, GetDisplayFromArchitectsOffice(documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者１事務所資格)))
			exSheet.SetValue(CellKeys.工事監理者1建築士事務所入力, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者１事務所名入力))
			exSheet.SetValue(CellKeys.工事監理者1知事登録, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者１知事登録))
			exSheet.SetValue(CellKeys.工事監理者1郵便番号, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者１郵便番号))
			' The four address parts go, in order, into cells 住所1 to 住所4, whose keys are
			' consecutive (10080 to 10083 for this group).
			exSheet.SetValue(CellKeys.工事監理者1住所1, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者１都道府県))
			exSheet.SetValue(CellKeys.工事監理者1住所2, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者１市区郡))
			exSheet.SetValue(CellKeys.工事監理者1住所3, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者１区町村))
			exSheet.SetValue(CellKeys.工事監理者1住所4, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者１番地))
			exSheet.SetValue(CellKeys.工事監理者1電話番号, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者１電話番号))

			' 工事監理者情報２
			architectKey = documentObjects.GetIntValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者２資格)
			' The second group repeats the first group's pattern exactly; its cell keys are the
			' first group's keys plus 100, for example 10100 against 10000 for the license cell.
			exSheet.SetValue(CellKeys.工事監理者2資格, GetDisplayFromArchitectLicense(architectKey.ToString()))
			exSheet.SetValue(CellKeys.工事監理者2資格入力, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者２資格入力))
			' The same code rule as in the first group: only 1 and 2 add extra text to the license
			' entry cell.
			Select Case architectKey
				Case 1 '一級
					exSheet.SetValue(CellKeys.工事監理者2資格入力, 0, 9, "）登録第")
				Case 2 '二級
					exSheet.SetValue(CellKeys.工事監理者2資格入力, 0, 9, "）知事登録第")
			End Select
			' Plain copies for the second supervisor; the pairing of summary keys with cell keys
			' is the same as in the first group.
			exSheet.SetValue(CellKeys.工事監理者2登録, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者２登録))
			exSheet.SetValue(CellKeys.工事監理者2氏名, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者２氏名))
            exSheet.SetValue(CellKeys.工事監理者2事務所名, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者２事務所名))
			' The office code again goes to the lookup as raw text, with no integer conversion.
			exSheet.SetValue(CellKeys.工事監理者2建築士事務所, GetDisplayFromArchitectsOffice(documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者２事務所資格)))
			exSheet.SetValue(CellKeys.工事監理者2建築士事務所入力, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者２事務所名入力))
			exSheet.SetValue(CellKeys.工事監理者2知事登録, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者２知事登録))
			exSheet.SetValue(CellKeys.工事監理者2郵便番号, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者２郵便番号))
			exSheet.SetValue(CellKeys.工事監理者2住所1, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者２都道府県))
			exSheet.SetValue(CellKeys.工事監理者2住所2, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者２市区郡))
			exSheet.SetValue(CellKeys.工事監理者2住所3, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者２区町村))
			exSheet.SetValue(CellKeys.工事監理者2住所4, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者２番地))
			exSheet.SetValue(CellKeys.工事監理者2電話番号, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者２電話番号))

			' 工事監理者情報３
			architectKey = documentObjects.GetIntValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者３資格)
			' The third group uses cell keys 10200 to 10290, again offset by 100 from the group
			' before. A change to one group's layout must be repeated in all five groups to keep
			' them aligned.
			exSheet.SetValue(CellKeys.工事監理者3資格, GetDisplayFromArchitectLicense(architectKey.ToString()))
			exSheet.SetValue(CellKeys.工事監理者3資格入力, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者３資格入力))
			' The suffix text is the same as in the other groups, chosen by the same two codes.
			Select Case architectKey
				Case 1 '一級
					exSheet.SetValue(CellKeys.工事監理者3資格入力, 0, 9, "）登録第")
				Case 2 '二級
					exSheet.SetValue(CellKeys.工事監理者3資格入力, 0, 9, "）知事登録第")
			End Select
			' The direct copies for the third supervisor follow the same order as in groups one
			' and two.
			exSheet.SetValue(CellKeys.工事監理者3登録, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者３登録))
			exSheet.SetValue(CellKeys.工事監理者3氏名, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者３氏名))
            exSheet.SetValue(CellKeys.工事監理者3事務所名, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者３事務所名))
			' The office code is translated through the same fixed-data scan as in the earlier
			' groups.
			exSheet.SetValue(CellKeys.工事監理者3建築士事務所, GetDisplayFromArchitectsOffice(documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者３事務所資格)))
			exSheet.SetValue(CellKeys.工事監理者3建築士事務所入力, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者３事務所名入力))
			exSheet.SetValue(CellKeys.工事監理者3知事登録, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者３知事登録))
			exSheet.SetValue(CellKeys.工事監理者3郵便番号, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者３郵便番号))
			exSheet.SetValue(CellKeys.工事監理者3住所1, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者３都道府県))
			exSheet.SetValue(CellKeys.工事監理者3住所2, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者３市区郡))
			exSheet.SetValue(CellKeys.工事監理者3住所3, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者３区町村))
			exSheet.SetValue(CellKeys.工事監理者3住所4, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者３番地))
			exSheet.SetValue(CellKeys.工事監理者3電話番号, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者３電話番号))

			' 工事監理者情報４
			architectKey = documentObjects.GetIntValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者４資格)
			' The fourth group uses cell keys 10300 to 10390.
			exSheet.SetValue(CellKeys.工事監理者4資格, GetDisplayFromArchitectLicense(architectKey.ToString()))
			exSheet.SetValue(CellKeys.工事監理者4資格入力, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者４資格入力))
			' Only license codes 1 and 2 write extra text here; any other value leaves the entered
			' text alone.
			Select Case architectKey
				Case 1 '一級
					exSheet.SetValue(CellKeys.工事監理者4資格入力, 0, 9, "）登録第")
				Case 2 '二級
					exSheet.SetValue(CellKeys.工事監理者4資格入力, 0, 9, "）知事登録第")
			End Select
			' The direct copies for the fourth supervisor follow the same order as in the earlier
			' groups.
			exSheet.SetValue(CellKeys.工事監理者4登録, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者４登録))
			exSheet.SetValue(CellKeys.工事監理者4氏名, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者４氏名))
            exSheet.SetValue(CellKeys.工事監理者4事務所名, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者４事務所名))
			' The office code goes to the lookup as raw text; an unmatched value leaves this cell
			' as an empty string.
			exSheet.SetValue(CellKeys.工事監理者4建築士事務所, GetDisplayFromArchitectsOffice(documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者４事務所資格)))
			exSheet.SetValue(CellKeys.工事監理者4建築士事務所入力, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者４事務所名入力))
			exSheet.SetValue(CellKeys.工事監理者4知事登録, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者４知事登録))
			exSheet.SetValue(CellKeys.工事監理者4郵便番号, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者４郵便番号))
			exSheet.SetValue(CellKeys.工事監理者4住所1, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者４都道府県))
			exSheet.SetValue(CellKeys.工事監理者4住所2, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者４市区郡))
			exSheet.SetValue(CellKeys.工事監理者4住所3, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者４区町村))
			exSheet.SetValue(CellKeys.工事監理者4住所4, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者４番地))
			exSheet.SetValue(CellKeys.工事監理者4電話番号, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者４電話番号))

			' 工事監理者情報５
			architectKey = documentObjects.GetIntValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者５資格)
			' The fifth and last group uses cell keys 10400 to 10490; the remarks cells follow
			' immediately at 10500.
			exSheet.SetValue(CellKeys.工事監理者5資格, GetDisplayFromArchitectLicense(architectKey.ToString()))
			exSheet.SetValue(CellKeys.工事監理者5資格入力, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者５資格入力))
			' The same two-code suffix rule as in every other group.
			Select Case architectKey
				Case 1 '一級
					exSheet.SetValue(CellKeys.工事監理者5資格入力, 0, 9, "）登録第")
				Case 2 '二級
					exSheet.SetValue(CellKeys.工事監理者5資格入力, 0, 9, "）知事登録第")
			End Select
			' The direct copies for the fifth supervisor, in the same order as in every other
			' group.
			exSheet.SetValue(CellKeys.工事監理者5登録, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者５登録))
			exSheet.SetValue(CellKeys.工事監理者5氏名, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者５氏名))
            exSheet.SetValue(CellKeys.工事監理者5事務所名, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者５事務所名))
			' The office code lookup works the same way as in the other four groups.
			exSheet.SetValue(CellKeys.工事監理者5建築士事務所, GetDisplayFromArchitectsOffice(documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者５事務所資格)))
			exSheet.SetValue(CellKeys.工事監理者5建築士事務所入力, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者５事務所名入力))
			exSheet.SetValue(CellKeys.工事監理者5知事登録, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者５知事登録))
			exSheet.SetValue(CellKeys.工事監理者5郵便番号, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者５郵便番号))
			exSheet.SetValue(CellKeys.工事監理者5住所1, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者５都道府県))
			exSheet.SetValue(CellKeys.工事監理者5住所2, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者５市区郡))
			exSheet.SetValue(CellKeys.工事監理者5住所3, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者５区町村))
			exSheet.SetValue(CellKeys.工事監理者5住所4, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者５番地))
			exSheet.SetValue(CellKeys.工事監理者5電話番号, documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.工事監理者５電話番号))

			' 備考
			Dim separated() As String = Me.SeparateTextArray(documentObjects.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.代表者以外の工事監理者備考), 3, vbNewLine)
			' SeparateTextArray is called with 3 and the newline string, and indexes 0 through 2
			' are read without any check. The returned array must therefore hold at least three
			' elements, even when the remark is empty or has fewer lines.
			exSheet.SetValue(CellKeys.備考1, separated(0))
			' The second line of the separated remarks goes to the next consecutive remarks cell,
			' 10501.
			exSheet.SetValue(CellKeys.備考2, separated(1))
			' The third element goes to the last remarks cell, 10502. The method writes no further
			' remark lines.
			exSheet.SetValue(CellKeys.備考3, separated(2))

			' The method always reports success; the code shown has no path that returns False, so
			' errors raised by the calls above propagate to the caller instead.
			Return True

		End Function

        ''' <summary>
        ''' 建築士資格(FixedData)から表示名称文字列への変換
        ''' </summary>
        Private Function GetDisplayFromArchitectLicense(ByVal key As String) As String
            ' Scans the fixed license table in order and returns the display text of the first
            ' entry whose key matches, so the cost grows with the table's size.
            For Each architectLicense As  _
                Belsara.BaseCollections.DataFixedKeyObjectItem(Of _
                Belsara.FixedDataObjects.ArchitectLicenseTypes, Belsara.FixedDataObjects.ArchitectLicenseTypeKeys) _
                In Belsara.FixedDataObjects.FixedDatas.ArchitectLicenseTypes
                ' The enum key is converted to its integer and then to text, so the caller must
                ' pass a decimal integer string. For example, an entry whose key value is 2
                ' matches only the exact string "2".
                If CInt(architectLicense.Key).ToString() = key Then
                    ' The entry's own ToString supplies the text that is written to the sheet.
                    Return architectLicense.ToString()
                End If
            Next
            ' Reached when no entry matches, so the cell receives an empty string instead of an
            ' error.
            Return ""
        End Function

        ''' <summary>
        ''' 建築士事務所資格(FixedData)から表示名称文字列への変換
        ''' </summary>
        Private Function GetDisplayFromArchitectsOffice(ByVal key As String) As String
            ' The same linear scan as the license lookup, run over the fixed architects' office
            ' table.
            For Each architectsOffice As  _
                Belsara.BaseCollections.DataFixedKeyObjectItem(Of _
                Belsara.FixedDataObjects.ArchitectsOfficeTypes, Belsara.FixedDataObjects.ArchitectsOfficeTypeKeys) _
                In Belsara.FixedDataObjects.FixedDatas.ArchitectsOfficeTypes
                ' Here the key comes straight from the stored summary value, so it must already be
                ' in the exact integer text form for the comparison to succeed.
                If CInt(architectsOffice.Key).ToString() = key Then
                    ' Returns the matched entry's ToString as the office text for the sheet.
                    Return architectsOffice.ToString()
                End If
            Next
            ' An unmatched office code produces an empty string, which the caller writes into the
            ' cell unchanged.
            Return ""
        End Function

#End Region

		'*************************************************
		'* enum
		'*************************************************

		''' <summary>
		''' セルインデックスキー定義
		''' </summary>
		Private Enum CellKeys

			工事監理者1資格 = 10000
			工事監理者1資格入力 = 10010
			工事監理者1登録 = 10020
			工事監理者1氏名 = 10030
            工事監理者1事務所名 = 10031
			工事監理者1建築士事務所 = 10040
			工事監理者1建築士事務所入力 = 10050
			工事監理者1知事登録 = 10060
			工事監理者1郵便番号 = 10070
			工事監理者1住所1 = 10080
			工事監理者1住所2 = 10081
			工事監理者1住所3 = 10082
			工事監理者1住所4 = 10083
			工事監理者1電話番号 = 10090

			工事監理者2資格 = 10100
			工事監理者2資格入力 = 10110
			工事監理者2登録 = 10120
			工事監理者2氏名 = 10130
            工事監理者2事務所名 = 10131
			工事監理者2建築士事務所 = 10140
			工事監理者2建築士事務所入力 = 10150
			工事監理者2知事登録 = 10160
			工事監理者2郵便番号 = 10170
			工事監理者2住所1 = 10180
			工事監理者2住所2 = 10181
			工事監理者2住所3 = 10182
			工事監理者2住所4 = 10183
			工事監理者2電話番号 = 10190

			工事監理者3資格 = 10200
			工事監理者3資格入力 = 10210
			工事監理者3登録 = 10220
			工事監理者3氏名 = 10230
            工事監理者3事務所名 = 10231
			工事監理者3建築士事務所 = 10240
			工事監理者3建築士事務所入力 = 10250
			工事監理者3知事登録 = 10260
			工事監理者3郵便番号 = 10270
			工事監理者3住所1 = 10280
			工事監理者3住所2 = 10281
			工事監理者3住所3 = 10282
			工事監理者3住所4 = 10283
			工事監理者3電話番号 = 10290

			工事監理者4資格 = 10300
			工事監理者4資格入力 = 10310
			工事監理者4登録 = 10320
			工事監理者4氏名 = 10330
            工事監理者4事務所名 = 10331
			工事監理者4建築士事務所 = 10340
			工事監理者4建築士事務所入力 = 10350
			工事監理者4知事登録 = 10360
			工事監理者4郵便番号 = 10370
			工事監理者4住所1 = 10380
			工事監理者4住所2 = 10381
			工事監理者4住所3 = 10382
			工事監理者4住所4 = 10383
			工事監理者4電話番号 = 10390

			工事監理者5資格 = 10400
			工事監理者5資格入力 = 10410
			工事監理者5登録 = 10420
			工事監理者5氏名 = 10430
            工事監理者5事務所名 = 10431
			工事監理者5建築士事務所 = 10440
			工事監理者5建築士事務所入力 = 10450
			工事監理者5知事登録 = 10460
			工事監理者5郵便番号 = 10470
			工事監理者5住所1 = 10480
			工事監理者5住所2 = 10481
			工事監理者5住所3 = 10482
			工事監理者5住所4 = 10483
			工事監理者5電話番号 = 10490

			備考1 = 10500
			備考2 = 10501
			備考3 = 10502
        End Enum

	End Class
End Namespace
