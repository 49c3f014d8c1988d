' Fills the first page of the long-term housing application: the application date, addressee,
' applicant address and names, and the opening body line naming the law paragraph. The sheet type
' is read once from the parent book at construction, and it drives both the sheet name and the
' paragraph text. Applicant data comes from the long-term application data when any exists, and
' otherwise from the owner fields of the application summary. After the base worksheet update,
' page setup is changed so the sheet prints one page wide.
Imports Belsara.DocumentObjects
Imports Belsara.VirtualExcel
Imports Belsara.ExcelLateBinding

Namespace Belsara.PrintDocumentObjects
    ''' -----------------------------------------------------------------------------
    ''' Project	 : BookObject
    ''' Class	 : PrintSheetOfLongTermAppliance1
    ''' 
    ''' -----------------------------------------------------------------------------
    ''' <remarks>第一面（住宅用）の Version 1.0 から移行のクラスです。
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    <Serializable()> _
    Public Class PrintSheetOfLongTermAppliance1
        Inherits PrintSheetBase

        ''' <summary>
        ''' This is copied from the parent's SheetType, and the constructor throws
        ''' InvalidCastException unless the parent is a PrintDocumentOfLongTermAppliance.
        ''' </summary>
        Private _sheetType As LongTermApplianceTypes
        Private ReadOnly _parentBookObject As PrintDocumentBase

        Private Enum CellKeys
            申請日 = 1001
            宛名 = 1011
            申請者の住所 = 1021
            申請者の氏名 = 1022
            代表者の氏名 = 1023
            本文１行目 = 1031
        End Enum

        ''' <summary>
        ''' {0} receives the paragraph text chosen in UpdateVirtualExcelSheet.
        ''' </summary>
        Private Const _detailTextFormat As String = "　長期優良住宅の普及の促進に関する法律第５条 {0} の規定に基づき、長期優良住宅建築等"

        Public Sub New(ByVal printDocumentOfLongTermAppliance As PrintDocumentBase, ByVal pageNumber As PageNumber)
            MyBase.New(printDocumentOfLongTermAppliance, pageNumber)

            Me._parentBookObject = printDocumentOfLongTermAppliance
            Me._sheetType = CType(Me._parentBookObject, PrintDocumentOfLongTermAppliance).SheetType
        End Sub

        Public Overloads Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return Me._parentBookObject
            End Get
        End Property

        Public Overloads Overrides ReadOnly Property SheetName() As String
            Get
                ' Every type other than No4 uses the 01 sheet name.
                If Me._sheetType = LongTermApplianceTypes.No4 Then
                    Return "04_第一面"
                End If
                Return "01_第一面"
            End Get
        End Property

        Public Overloads Overrides Sub UpdateWorkSheet(ByVal workSheet As WorkSheet)
            MyBase.UpdateWorkSheet(workSheet)
            With workSheet
                ' Zoom must be False for Excel to apply the FitToPages settings, and
                ' FitToPagesTall False leaves the number of pages downward unlimited.
                .PageSetup.Zoom = False
                .PageSetup.FitToPagesWide = 1
                .PageSetup.FitToPagesTall = False
            End With
        End Sub

        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

            Me.HeaderFooterWrite(exSheet)

            With _document.LongTermApplication
                ' The long-term 申請日 takes priority; the summary's planned date is used only when
                ' that value is Nothing or empty.
                Dim applyDate As String = .GetValue(DocumentLongTermApplicationKeys.申請日)
                If String.IsNullOrEmpty(applyDate) Then
                    applyDate = _document.ApplicationSummary.GetValue(DocumentApplicationSummaryKeys.認定申請予定日)
                End If

                Dim applyDateValue As Date = Nothing
                ' When the text is empty or cannot be parsed as a date, the date cell is not
                ' written. Otherwise month and day are zero-padded to two digits.
                If applyDate.Length > 0 AndAlso Date.TryParse(applyDate, applyDateValue) Then
                    exSheet.SetValue(CellKeys.申請日, applyDateValue.ToString("yyyy年MM月dd日"))
                End If

                exSheet.SetValue(CellKeys.宛名, .GetValue(DocumentLongTermApplicationKeys.宛名))

                ' An empty long-term dictionary switches the applicant source to the application
                ' summary, but 宛名 above is still read from the long-term data.
                Dim noDataLongTerm As Boolean = (.DataDictionary.Count <= 0)

                If noDataLongTerm Then
                    With _document.ApplicationSummary
                        ' The four address parts are joined with no separator.
                        exSheet.SetValue(CellKeys.申請者の住所, .GetValue(DocumentApplicationSummaryKeys.建築主都道府県) & .GetValue(DocumentApplicationSummaryKeys.建築主市区郡) & .GetValue(DocumentApplicationSummaryKeys.建築主区町村) & .GetValue(DocumentApplicationSummaryKeys.建築主番地))
                        exSheet.SetValue(CellKeys.申請者の氏名, .GetValue(DocumentApplicationSummaryKeys.建築主会社名))
                        exSheet.SetValue(CellKeys.代表者の氏名, .GetValue(DocumentApplicationSummaryKeys.建築主氏名))
                    End With
                Else
                    ' The two long-term address lines are joined with a CRLF, so the cell shows
                    ' them on separate lines.
                    exSheet.SetValue(CellKeys.申請者の住所, .GetValue(DocumentLongTermApplicationKeys.申請者住所1) & vbCrLf & .GetValue(DocumentLongTermApplicationKeys.申請者住所2))
                    exSheet.SetValue(CellKeys.申請者の氏名, .GetValue(DocumentLongTermApplicationKeys.申請者会社名))
                    exSheet.SetValue(CellKeys.代表者の氏名, .GetValue(DocumentLongTermApplicationKeys.申請者氏名))
                End If

                Dim paraText As String = ""
                ' Types other than No1 and No4 leave paraText empty, so the formatted sentence
                ' carries no paragraph number.
                Select Case Me._sheetType
                    Case LongTermApplianceTypes.No1
                        paraText = "第１項"
                    Case LongTermApplianceTypes.No4
                        paraText = "第４項"
                End Select
                Dim detailText As String = String.Format(_detailTextFormat, paraText)

                exSheet.SetValue(CellKeys.本文１行目, detailText)

            End With

            Return True
        End Function

    End Class

End Namespace
