Imports System.ComponentModel
Imports Belsara.VirtualExcel

Namespace Belsara.PrintDocumentObjects
    ''' <summary>
    ''' [要Squal]設計住宅性能評価申請関連資料.申請者等変更届
    ''' </summary>
    <Serializable()> _
    Public Class PrintSheetOfConstructionAlterationReport
        Inherits PrintSheetExportBase

        '印刷帳簿オブジェクト
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>
        ''' The document is stored as given, with no cast, so any PrintDocumentBase is accepted
        ''' here.
        ''' </summary>
        Public Sub New(ByVal printDocument As PrintDocumentBase, _
               ByVal pageNumber As PrintSheetBase.PageNumber)
            MyBase.New(printDocument, pageNumber)
            ' The document is kept here so BookBase can return it; UpdateVirtualExcelSheet instead
            ' reads the organization name through the base class's _document.
            _parentBookObject = printDocument
        End Sub

        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "申請者等変更届"
            End Get
        End Property


        ''' <summary>
        ''' These numbers are the cell keys handed to SetValue. Only the two organization keys are
        ''' written below, so the date, applicant and representative keys stay unset by this class.
        ''' </summary>
        Private Enum CellKeys
            提出先評価機関 = 100
            提出先評価機関2 = 200
            申請日_年 = 1000
            申請日_月 = 1001
            申請日_日 = 1002
            申請者 = 1020
            代表者 = 1030
        End Enum

        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            ' The header and footer are written first, then the two organization cells.
            HeaderFooterWrite(exSheet)

            '提出先機関名称
            Dim strsOrg = _document.Root.AppConfig.EvaluationOrganizationName & "　殿"
            exSheet.SetValue(CellKeys.提出先評価機関, strsOrg)
            exSheet.SetValue(CellKeys.提出先評価機関2, _document.Root.AppConfig.EvaluationOrganizationName)
            ' Always returns True, since nothing here is checked before returning.
            Return True
        End Function

    End Class

End Namespace
