' Fills the 6-3特定測定物質 virtual Excel sheet with the header and footer, the evaluation organisation
' name followed by a full-width space and 殿, and the subject name. The 建築物の所在地 and 設計者 cells are
' not written here.
Imports Belsara.DocumentObjects
Imports System.Drawing
Imports Belsara.VirtualExcel

Namespace Belsara.PrintDocumentObjects
    <Serializable()> _
    Public Class PrintSheetOfConstructionReportStdSpecificMeasureMaterial
        Inherits PrintSheetExportBase
        ''' <summary>
        ''' Print document from the constructor, exposed through BookBase.
        ''' </summary>
        Dim _parentBookObject As PrintDocumentBase
#Region "初期化処理"
        Public Sub New(ByVal printDocument As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber)
            MyBase.New(printDocument, pageNumber)
            _parentBookObject = printDocument
        End Sub
#End Region
#Region "   プロパティ等   "
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property
        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "6-3特定測定物質"
            End Get
        End Property
#End Region
        ''' <summary>
        ''' Integer keys that SetValue maps to template cells.
        ''' </summary>
        Private Enum CellKeys As Integer
            提出先評価機関 = 100
            建築物名称 = 1100
            建築物の所在地 = 1200
            設計者_会社名 = 1300
            設計者_氏名 = 1310
        End Enum
        ''' <summary>
        ''' HeaderFooterWrite runs before the two SetValue calls, and the method returns True on
        ''' every call.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As ExcelSheet) As Boolean
            Me.HeaderFooterWrite(exSheet)
            Dim outDestination As String = _document.Root.AppConfig.EvaluationOrganizationName & "　殿"
            exSheet.SetValue(CellKeys.提出先評価機関, outDestination)
            exSheet.SetValue(CellKeys.建築物名称, _document.Properties.SubjectName)
            Return True
        End Function
    End Class
End Namespace
