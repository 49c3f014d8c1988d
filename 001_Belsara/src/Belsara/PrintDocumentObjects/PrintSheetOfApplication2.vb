' Fills the second sheet of an application printout. UpdateVirtualExcelSheet writes the header and
' footer, then copies fields from the document's ApplicationSummary into ExcelSheet cells named by
' the private CellKeys values. The applicant, agent and building-owner blocks follow one pattern,
' in which the first address cell joins three summary parts. Designer licence and office codes
' become display text by searching the FixedDatas lists. The application timing chooses between
' two layouts for the section after the designer, and rows the chosen layout leaves unused are
' deleted at the end, after every cell has been written.
Imports Belsara.BaseCollections
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects
Imports Belsara.VirtualExcel
Namespace Belsara.PrintDocumentObjects
<Serializable()> _
Public Class PrintSheetOfApplication2
    Inherits PrintSheetBase
    ''' <summary>
    ''' Parent print document from whichever constructor ran; BookBase returns it.
    ''' </summary>
    Private _parentBookObject As PrintDocumentBase
    ''' <summary>
    ''' Both constructors pass the parent to the base class and also keep it in _parentBookObject,
    ''' so BookBase returns the same object for either parent type.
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
    Public Overrides ReadOnly Property SheetName() As String
        Get
            Return "第二面"
        End Get
    End Property

    ''' <summary>
    ''' Cell identifiers passed to ExcelSheet.SetValue and GetRow; the numeric values are used only
    ''' as keys here and nothing in this class derives them.
    ''' </summary>
    Private Enum CellKeys
        申請者フリガナ1 = &H2710
        申請者フリガナ2 = &H2711
        申請者名称1 = &H271A
        申請者名称2 = &H271B
        申請者郵便番号 = &H2724
        申請者住所1 = &H272E
        申請者住所2 = &H272F
        申請者電話番号 = &H2738
        代理者フリガナ1 = &H2774
        代理者フリガナ2 = &H2775
        代理者名称1 = &H277E
        代理者名称2 = &H277F
        代理者郵便番号 = &H2788
        代理者住所1 = &H2792
        代理者住所2 = &H2793
        代理者電話番号 = &H279C

        建築主フリガナ1 = &H27D8
        建築主フリガナ2 = &H27D9
        建築主名称1 = &H27E2
        建築主名称2 = &H27E3
        建築主郵便番号 = &H27EC
        建築主住所1 = &H27F6
        建築主住所2 = &H27F7
        建築主電話番号 = &H2800

        設計者資格 = &H286E
        設計者資格入力 = &H286F
        設計者登録 = &H2870
        設計者氏名 = &H2846
        設計者事務所名 = &H2847
        設計者建築士事務所 = &H2878
        設計者建築士事務所入力 = &H2879
        設計者知事登録 = &H287A
        設計者郵便番号 = &H2850
        設計者住所1 = &H285A
        設計者住所2 = &H285B
        設計者電話番号 = &H2864

        性能表示項目_重量床 = &H28A0
        性能表示項目_軽量床 = &H28A1
        性能表示項目_界壁 = &H28A2
        性能表示項目_外壁開口部 = &H28A3

        申請者等備考1 = &H2904
        申請者等備考2 = &H2905
        申請者等備考3 = &H2906
        申請者等備考4 = &H2907
        建築物名称 = &H290E
        見出し6 = &H2968
        長期使用構造等要 = &H2969
        長期使用構造等否 = &H296A
        見出し7 = &H29CC
        工事の着手予定年月日 = &H29CD
        認定申請予定日 = &H29CE
    End Enum

    ''' <summary>
    ''' Always returns True, so the return value never reports a failure. HeaderFooterWrite runs
    ''' first. Row deletion runs last, so every GetRow lookup and every SetValue call addresses the
    ''' full layout.
    ''' </summary>
    Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
        Me.HeaderFooterWrite(exSheet)
        Dim sumObj As DocumentApplicationSummary = _document.ApplicationSummary

        exSheet.SetValue(CellKeys.申請者フリガナ1, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者会社名フリガナ))
        exSheet.SetValue(CellKeys.申請者フリガナ2, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者氏名フリガナ))
        exSheet.SetValue(CellKeys.申請者名称1, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者会社名))
        exSheet.SetValue(CellKeys.申請者名称2, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者氏名))
        exSheet.SetValue(CellKeys.申請者郵便番号, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者郵便番号))
        ' The first address cell joins the 都道府県, 市区郡 and 区町村 values with no separator, and 番地 goes
        ' to the second address cell; every party below uses the same split.
        exSheet.SetValue(CellKeys.申請者住所1, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者都道府県) & _
            sumObj.GetValue(DocumentApplicationSummaryKeys.申請者市区郡) & sumObj.GetValue(DocumentApplicationSummaryKeys.申請者区町村))
        exSheet.SetValue(CellKeys.申請者住所2, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者番地))
        exSheet.SetValue(CellKeys.申請者電話番号, sumObj.GetValue(DocumentApplicationSummaryKeys.申請者電話番号))
        exSheet.SetValue(CellKeys.代理者フリガナ1, sumObj.GetValue(DocumentApplicationSummaryKeys.代理者会社名フリガナ))
        exSheet.SetValue(CellKeys.代理者フリガナ2, sumObj.GetValue(DocumentApplicationSummaryKeys.代理者氏名フリガナ))
        exSheet.SetValue(CellKeys.代理者名称1, sumObj.GetValue(DocumentApplicationSummaryKeys.代理者会社名))
        exSheet.SetValue(CellKeys.代理者名称2, sumObj.GetValue(DocumentApplicationSummaryKeys.代理者氏名))
        exSheet.SetValue(CellKeys.代理者郵便番号, sumObj.GetValue(DocumentApplicationSummaryKeys.代理者郵便番号))
        exSheet.SetValue(CellKeys.代理者住所1, sumObj.GetValue(DocumentApplicationSummaryKeys.代理者都道府県) & _
            sumObj.GetValue(DocumentApplicationSummaryKeys.代理者市区郡) & sumObj.GetValue(DocumentApplicationSummaryKeys.代理者区町村))
        exSheet.SetValue(CellKeys.代理者住所2, sumObj.GetValue(DocumentApplicationSummaryKeys.代理者番地))
        exSheet.SetValue(CellKeys.代理者電話番号, sumObj.GetValue(DocumentApplicationSummaryKeys.代理者電話番号))

        exSheet.SetValue(CellKeys.建築主フリガナ1, sumObj.GetValue(DocumentApplicationSummaryKeys.建築主会社名フリガナ))
        exSheet.SetValue(CellKeys.建築主フリガナ2, sumObj.GetValue(DocumentApplicationSummaryKeys.建築主氏名フリガナ))
        exSheet.SetValue(CellKeys.建築主名称1, sumObj.GetValue(DocumentApplicationSummaryKeys.建築主会社名))
        exSheet.SetValue(CellKeys.建築主名称2, sumObj.GetValue(DocumentApplicationSummaryKeys.建築主氏名))
        exSheet.SetValue(CellKeys.建築主郵便番号, sumObj.GetValue(DocumentApplicationSummaryKeys.建築主郵便番号))
        exSheet.SetValue(CellKeys.建築主住所1, sumObj.GetValue(DocumentApplicationSummaryKeys.建築主都道府県) & _
            sumObj.GetValue(DocumentApplicationSummaryKeys.建築主市区郡) & sumObj.GetValue(DocumentApplicationSummaryKeys.建築主区町村))
        exSheet.SetValue(CellKeys.建築主住所2, sumObj.GetValue(DocumentApplicationSummaryKeys.建築主番地))
        exSheet.SetValue(CellKeys.建築主電話番号, sumObj.GetValue(DocumentApplicationSummaryKeys.建築主電話番号))

        ' The licence code is read once as an integer because it drives both the display lookup
        ' and the label chosen below; 1 and 2 each write a different label, and any other value
        ' adds none.
        Dim licenseValue As Integer = sumObj.GetIntValue(DocumentApplicationSummaryKeys.設計者資格)
        exSheet.SetValue(CellKeys.設計者資格, GetDisplayFromArchitectLicense(licenseValue.ToString()))
        exSheet.SetValue(CellKeys.設計者資格入力, sumObj.GetValue(DocumentApplicationSummaryKeys.設計者資格入力))
        Select Case licenseValue
            Case 1
                ' Writes the label through the four-argument SetValue overload, positioned by 0
                ' and 8 relative to the 設計者資格入力 key.
                exSheet.SetValue(CellKeys.設計者資格入力, 0, 8, "）登録第")
            Case 2
                exSheet.SetValue(CellKeys.設計者資格入力, 0, 8, "）知事登録第")
        End Select
        exSheet.SetValue(CellKeys.設計者登録, sumObj.GetValue(DocumentApplicationSummaryKeys.設計者登録))

        exSheet.SetValue(CellKeys.設計者氏名, sumObj.GetValue(DocumentApplicationSummaryKeys.設計者氏名))
        exSheet.SetValue(CellKeys.設計者事務所名, sumObj.GetValue(DocumentApplicationSummaryKeys.設計者事務所名))
        ' Unlike the licence, the office code reaches the lookup as the raw stored string, so it
        ' matches only when it equals the plain decimal form of a key, e.g. "1" but not " 1".
        exSheet.SetValue(CellKeys.設計者建築士事務所, GetDisplayFromArchitectsOffice(sumObj.GetValue(DocumentApplicationSummaryKeys.設計者事務所資格)))
        exSheet.SetValue(CellKeys.設計者建築士事務所入力, sumObj.GetValue(DocumentApplicationSummaryKeys.設計者事務所名入力))
        exSheet.SetValue(CellKeys.設計者知事登録, sumObj.GetValue(DocumentApplicationSummaryKeys.設計者知事登録))
        exSheet.SetValue(CellKeys.設計者郵便番号, sumObj.GetValue(DocumentApplicationSummaryKeys.設計者郵便番号))
        exSheet.SetValue(CellKeys.設計者住所1, sumObj.GetValue(DocumentApplicationSummaryKeys.設計者都道府県) & _
            sumObj.GetValue(DocumentApplicationSummaryKeys.設計者市区郡) & sumObj.GetValue(DocumentApplicationSummaryKeys.設計者区町村))
        exSheet.SetValue(CellKeys.設計者住所2, sumObj.GetValue(DocumentApplicationSummaryKeys.設計者番地))
        exSheet.SetValue(CellKeys.設計者電話番号, sumObj.GetValue(DocumentApplicationSummaryKeys.設計者電話番号))

        ' This relies on the order of TimingOfApplicationKeys. Every timing at or after 工事中 gets the
        ' after-construction layout.
        Dim isAfterApp As Boolean = IIf(_document.Properties.TimingOfApplication >= TimingOfApplicationKeys.工事中, True, False)
        ' Stays False on the before-construction path; the deletion check below relies on that.
        Dim isFinalCheck As Boolean = False
        If isAfterApp = True Then
            '長期使用要否確認（完了後）
            exSheet.SetValue(CellKeys.見出し6, "【6.長期使用構造等であることの確認の要否】")
            ' Exactly one of the two boxes is filled: True puts ■ in 要 and □ in 否, False the
            ' reverse.
            isFinalCheck = sumObj.GetBoolValue(DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否)
            exSheet.SetValue(CellKeys.長期使用構造等要, IIf(isFinalCheck, "■", "□"))
            exSheet.SetValue(CellKeys.長期使用構造等否, IIf(isFinalCheck = False, "■", "□"))
            exSheet.SetValue(CellKeys.見出し7, "【7.備　考】")
            '工事着手予定日、認定申請予定日
            If isFinalCheck = True Then
                If sumObj.DataDictionary.ContainsKey(DocumentApplicationSummaryKeys.工事の着手予定年月日) Then
                    Dim strKekka As String = sumObj.GetValue(DocumentApplicationSummaryKeys.工事の着手予定年月日)
                    Dim dtKekka As Date
                    If strKekka.Length > 0 AndAlso Date.TryParse(strKekka, dtKekka) Then
                        ' TryParse reads the text in the current culture; the output is always a
                        ' zero-padded year, month and day joined by 年, 月 and 日.
                        exSheet.SetValue(CellKeys.工事の着手予定年月日, dtKekka.ToString("yyyy年MM月dd日"))
                    End If
                End If
                If sumObj.DataDictionary.ContainsKey(DocumentApplicationSummaryKeys.認定申請予定日) Then
                    Dim strKekka As String = sumObj.GetValue(DocumentApplicationSummaryKeys.認定申請予定日)
                    Dim dtKekka As Date
                    If strKekka.Length > 0 AndAlso Date.TryParse(strKekka, dtKekka) Then
                        exSheet.SetValue(CellKeys.認定申請予定日, dtKekka.ToString("yyyy年MM月dd日"))
                    End If
                End If
            End If
        Else
            ' Before construction, heading 6 becomes the remarks heading instead of the
            ' confirmation question.
            exSheet.SetValue(CellKeys.見出し6, "【6.備　考】")
        End If
        '備考
        Dim remarkStrings() As String = SeparateTextArray(sumObj.GetValue(DocumentApplicationSummaryKeys.申請者等備考), 3, vbCrLf)
        exSheet.SetValue(CellKeys.申請者等備考1, remarkStrings(0))
        exSheet.SetValue(CellKeys.申請者等備考2, remarkStrings(1))
        exSheet.SetValue(CellKeys.申請者等備考3, remarkStrings(2))
        exSheet.SetValue(CellKeys.建築物名称, _document.Properties.SubjectName)

        ' Removes the rows the chosen layout does not use, always ending at the 認定申請予定日 row.
        ' Before construction the block starts at the 長期使用構造等否 row. After construction without
        ' required confirmation, only the date rows from 工事の着手予定年月日 go.
        If isAfterApp = False OrElse isFinalCheck = False Then
            Dim deleteRowIndex As Integer
            Dim deleteRowCount As Integer
            If isAfterApp = False Then
                deleteRowIndex = exSheet.GetRow(CellKeys.長期使用構造等否)
            ElseIf isFinalCheck = False Then
                deleteRowIndex = exSheet.GetRow(CellKeys.工事の着手予定年月日)
            End If
            ' The count is inclusive: a start row of 40 and a 認定申請予定日 row of 44 give 44 - 40 + 1 =
            ' 5 rows. Both rows are read before DeleteRow changes the sheet.
            deleteRowCount = exSheet.GetRow(CellKeys.認定申請予定日) - deleteRowIndex + 1
            exSheet.DeleteRow(deleteRowIndex, deleteRowCount)
        End If
        Return True
    End Function
    ''' <summary>
    ''' Searches the fixed licence list in order, comparing each key's integer value as text with
    ''' key. Returns the first match's display text, or "" when nothing matches, so an unknown code
    ''' leaves the cell blank.
    ''' </summary>
    Private Function GetDisplayFromArchitectLicense(ByVal key As String) As String
        For Each item As DataFixedKeyObjectItem(Of ArchitectLicenseTypes, ArchitectLicenseTypeKeys) In FixedDatas.ArchitectLicenseTypes
            If CInt(item.Key).ToString = key Then
                Return item.ToString
            End If
        Next
        Return ""
    End Function
    ''' <summary>
    ''' Same search over the office list; returns "" when no entry matches.
    ''' </summary>
    Private Function GetDisplayFromArchitectsOffice(ByVal key As String) As String
        For Each item As DataFixedKeyObjectItem(Of ArchitectsOfficeTypes, ArchitectsOfficeTypeKeys) In FixedDatas.ArchitectsOfficeTypes
            If CInt(item.Key).ToString = key Then
                Return item.ToString
            End If
        Next
        Return ""
    End Function
End Class
End Namespace
