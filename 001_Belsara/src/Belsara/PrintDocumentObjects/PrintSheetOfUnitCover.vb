' Fills the unit cover sheet with the project subject name, the building location and the
' designer's office and name. The values are read from the document's properties, building section
' and summary section; UpdateWorkSheet only applies the book's paper size.
Imports Belsara
Imports Belsara.VirtualExcel
Imports Belsara.DocumentObjects

Namespace Belsara.PrintDocumentObjects
    <Serializable()> _
    Public Class PrintSheetOfUnitCover : Inherits PrintSheetBase

        ''' <summary>
        ''' Kept so that BookBase returns the document passed to the constructor.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase

        Public Sub New(ByVal printDocumentOfUnit As PrintDocumentBase, ByVal pageNumber As PageNumber)
            MyBase.New(printDocumentOfUnit, pageNumber)
            Me._parentBookObject = printDocumentOfUnit
        End Sub

        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return Me._parentBookObject
            End Get
        End Property

        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "表紙(住戸)"
            End Get
        End Property

        ''' <summary>
        ''' Cell identifiers given to ExcelSheet.SetValue, each written once with no row offset.
        ''' </summary>
        Private Enum CellKeys
            建築物名称 = 1100
            建築物の所在地 = 1200
            設計者_会社名 = 1300
            設計者_氏名 = 1310
        End Enum

        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As ExcelSheet) As Boolean

            Me.HeaderFooterWrite(exSheet)

            ' 値取得のショートカットのための変数.
            Dim appBuilding As DocumentApplicationBuilding = Me._document.ApplicationBuilding
            Dim appSummary As DocumentApplicationSummary = Me._document.ApplicationSummary

            exSheet.SetValue(CellKeys.建築物名称, Me._document.Properties.SubjectName)

            ' The four location parts are joined in order with no separator. A part that is empty
            ' or Nothing adds nothing, since & treats Nothing as an empty string.
            Dim address As String = ""
            address &= appBuilding.GetValue(DocumentApplicationBuildingKeys.地名都道府県)
            address &= appBuilding.GetValue(DocumentApplicationBuildingKeys.地名市区郡)
            address &= appBuilding.GetValue(DocumentApplicationBuildingKeys.地名区町村)
            address &= appBuilding.GetValue(DocumentApplicationBuildingKeys.地名番地)
            exSheet.SetValue(CellKeys.建築物の所在地, address)

            ' The designer's office and name come from the application summary, not from the
            ' building section.
            exSheet.SetValue(CellKeys.設計者_会社名, appSummary.GetValue(DocumentApplicationSummaryKeys.設計者事務所名))
            exSheet.SetValue(CellKeys.設計者_氏名, appSummary.GetValue(DocumentApplicationSummaryKeys.設計者氏名))
            Return True

        End Function

        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)
            ' Only the paper size named by the owning book is applied to the real worksheet.
            Me.SetPaperSize(workSheet, Me.BookBase.PaperSizeName)
        End Sub

    End Class
End Namespace
