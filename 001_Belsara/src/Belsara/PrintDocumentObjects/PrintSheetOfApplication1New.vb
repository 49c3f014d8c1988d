' Fills the first page of the application form on the virtual sheet: the evaluation organisation
' as addressee, the application date split into year, month and day, and the applicant's company
' and name. Each CellKeys value identifies the target cell for SetValue.
Imports System.Windows.Forms
Imports Belsara.VirtualExcel

Namespace Belsara.PrintDocumentObjects

    <Serializable()>
    Public Class PrintSheetOfApplication1New
        Inherits PrintSheetBase
        Private _parentBookObject As PrintDocumentBase

        Public Sub New(ByVal printDocumentOfApplication As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber)
            ' Casts to PrintDocumentOfApplication, so passing any other document type throws
            ' InvalidCastException here.
            MyBase.New(CType(printDocumentOfApplication, PrintDocumentOfApplication), pageNumber)
            _parentBookObject = CType(printDocumentOfApplication, PrintDocumentOfApplication)
        End Sub
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        Private Enum CellKeys
            提出先評価機関 = 100
            申請日_年 = 1000
            申請日_月 = 1001
            申請日_日 = 1002
            申請者 = 1020
            代表者 = 1030

        End Enum

        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "第一面"
            End Get
        End Property

        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As VirtualExcel.ExcelSheet) As Boolean
            HeaderFooterWrite(exSheet)
            Dim summary As DocumentObjects.DocumentApplicationSummary = _document.ApplicationSummary
            '評価機関（要）
            Dim evaluationOrgID As String = _document.Root.AppConfig.EvaluationOrganizationName & "　殿"
            exSheet.SetValue(CellKeys.提出先評価機関, evaluationOrgID)


            Dim applyDate As String = _document.Properties.ApplyDate
            ' The date cells are written only when ApplyDate parses as a date, and are left
            ' untouched otherwise; the year is written as text, the month and day as numbers.
            If IsDate(applyDate) Then
                '年ID
                exSheet.SetValue(CellKeys.申請日_年, CDate(applyDate).Year.ToString)
                exSheet.SetValue(CellKeys.申請日_月, CDate(applyDate).Month)
                exSheet.SetValue(CellKeys.申請日_日, CDate(applyDate).Day)
            End If
            '申請者会社名
            exSheet.SetValue(CellKeys.申請者, summary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者会社名))
            '申請者氏名
            exSheet.SetValue(CellKeys.代表者, summary.GetValue(DocumentObjects.DocumentApplicationSummaryKeys.申請者氏名))

            ' Returns True whenever it completes; exceptions raised by the calls above go to the
            ' caller.
            Return True
        End Function

    End Class
End Namespace
