' Fills one printable sheet, whose name never changes, in a virtual Excel sheet. It writes the
' shared header and footer and then the document's subject name into a single keyed cell. The
' parent document passed to the constructor is kept so BookBase can return it.
Imports System.ComponentModel
Imports Belsara.VirtualExcel

Namespace Belsara.PrintDocumentObjects
    ''' <summary>
    ''' [要Squal]設計住宅性能評価申請関連資料.6-3特定測定物質
    ''' </summary>
    <Serializable()> _
    Public Class PrintSheetOfChemicalSubstances
        Inherits PrintSheetExportBase

        Private _parentBookObject As PrintDocumentBase
        Private _sheetName As String = ""

        Public Sub New(ByVal printDocument As PrintDocumentBase, _
                       ByVal pageNumber As PrintSheetBase.PageNumber)
            MyBase.New(printDocument, pageNumber)
            _parentBookObject = printDocument
        End Sub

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

        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            HeaderFooterWrite(exSheet)

            ' The cell is found by the CellKeys value 10000, not by row and column. The subject
            ' name is read from the document held in the base class field _document.
            exSheet.SetValue(CellKeys.建築物名称, _document.Properties.SubjectName)

            Return True
        End Function

        Private Enum CellKeys
            建築物名称 = 10000
        End Enum

    End Class
End Namespace
