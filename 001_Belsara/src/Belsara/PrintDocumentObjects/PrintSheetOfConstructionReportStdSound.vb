' Fills the virtual Excel sheet for 音環境 with its header and footer alone, leaving the cells
' addressed by CellKeys as the template has them.
Imports Belsara.DocumentObjects
Imports System.Drawing
Imports Belsara.VirtualExcel

Namespace Belsara.PrintDocumentObjects
    <Serializable()> _
    Public Class PrintSheetOfConstructionReportStdSound
        Inherits PrintSheetExportBase
        ''' <summary>
        ''' Stores the print document given to the constructor so BookBase can return it.
        ''' </summary>
        Dim _parentBookObject As PrintDocumentBase
#Region "初期化処理"
        ''' <summary>
        ''' The base class gets both arguments first, then the document is kept locally.
        ''' </summary>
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
                Return "音環境"
            End Get
        End Property
#End Region
        Private Enum CellKeys As Integer
            申請日_年 = 1000
            申請日_月 = 1001
            申請日_日 = 1002
            申請者 = 1020
            代表者 = 1030
        End Enum
        ''' <summary>
        ''' The result is always True.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As ExcelSheet) As Boolean
            Me.HeaderFooterWrite(exSheet)
            Return True
        End Function
    End Class
End Namespace
