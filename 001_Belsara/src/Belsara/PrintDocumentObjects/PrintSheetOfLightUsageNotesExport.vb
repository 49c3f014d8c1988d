' Supplies the opening-ratio usage-notes sheet. It receives only the common header and footer and
' is then protected with the application's sheet password, and no document data is written to it.
Imports Belsara.DocumentObjects
Imports Belsara.ExcelLateBinding
Imports Belsara.VirtualExcel

Namespace Belsara.PrintDocumentObjects
    <Serializable()> _
    Public Class PrintSheetOfLightUsageNotesExport
        Inherits PrintSheetBase
        Private ReadOnly _parentBookObject As PrintDocumentBase

        ''' <summary>
        ''' The constructor records this as _sheetVersion.
        ''' </summary>
        Private Const _sheetVersion_1101 As String = "1101"
        Private Const _currentSheetVersion As String = _sheetVersion_1101

        Public Sub New(ByVal printDocumentOfEvaluation As PrintDocumentBase, ByVal pageNumber As PageNumber)
            MyBase.New(printDocumentOfEvaluation, pageNumber)
            Me._sheetVersion = _currentSheetVersion
            Me._parentBookObject = printDocumentOfEvaluation
        End Sub

        Public Overloads Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return Me._parentBookObject
            End Get
        End Property

        Public Overloads Overrides ReadOnly Property SheetName() As String
            Get
                Return " 開口率算定シート使用上の注意"
            End Get
        End Property

        ''' <summary>
        ''' No cells beyond the header and footer are set, and the result is always True.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            Me.HeaderFooterWrite(exSheet)

            Return True
        End Function

        ''' <summary>
        ''' Protection replaces the base behaviour entirely, because the base UpdateWorkSheet is not
        ''' called.
        ''' </summary>
        Public Overloads Overrides Sub UpdateWorkSheet(ByVal workSheet As WorkSheet)
            Dim workSheetPassword As String = ZALLALOR.Root.Constants.ExcelSheetPassword
            workSheet.Protect(workSheetPassword)
        End Sub
    End Class
End Namespace
