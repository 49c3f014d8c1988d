' Fills the cover sheet of the low-rise construction status report by writing three CellKeys cells
' of a virtual Excel sheet after the header and footer. The cells are the evaluation organization
' name from the application configuration, the document's subject name, and the building location
' built from four address parts.
Imports Belsara.DocumentObjects

Namespace Belsara.PrintDocumentObjects

    ''' <summary>印刷シートオブジェクト(施工状況報告書【低層用】表紙)</summary>
    <Serializable()> Public Class PrintSheetOfConstructionReportLowLayerCover
        Inherits PrintSheetExportBase

        ''' <summary>親ブックオブジェクト</summary>
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>コンストラクタ</summary>
        ''' <param name="printDocument">帳票オブジェクト</param>
        ''' <param name="pageNumber">参照用ページ番号</param>
        Public Sub New(ByVal printDocument As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber)
            MyBase.New(printDocument, pageNumber)
            ' The same document is passed to the base class and kept for BookBase.
            Me._parentBookObject = printDocument
        End Sub

        ''' <summary>親ブックオブジェクトを返す</summary>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return Me._parentBookObject
            End Get
        End Property

        ''' <summary>シート名称を返す</summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "施工状況報告書【低層用】表紙"
            End Get
        End Property

        ''' <summary>シート更新処理を行う</summary>
        ''' <param name="exSheet">Excelシート</param>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

            Me.HeaderFooterWrite(exSheet)

            Dim value As String
            Dim applicationBuilding As DocumentApplicationBuilding

            ' The organization name is followed by a full-width space and the honorific "殿".
            value = _document.Root.AppConfig.EvaluationOrganizationName & "　殿"
            exSheet.SetValue(CellKeys.評価機関名, value)

            applicationBuilding = _document.ApplicationBuilding
            exSheet.SetValue(CellKeys.建物名称, _document.Properties.SubjectName)


            value = ""
            ' The address parts are joined with no separators, in prefecture, city or county, ward
            ' or town, and lot order. For example, "A", "B", "C" and "1-2" give "ABC1-2".
            value &= applicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名都道府県)
            value &= applicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名市区郡)
            value &= applicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名区町村)
            value &= applicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名番地)
            exSheet.SetValue(CellKeys.建物所在地, value)

            ' Always reports success.
            Return True
        End Function

#Region "エクセルシートセル定義列挙"
        ''' <summary>エクセルシートセル定義列挙(施工状況報告書【低層用】表紙)</summary>
        Protected Enum CellKeys As Integer
            評価機関名 = 10000
            建物名称 = 10010
            建物所在地 = 10020
        End Enum
#End Region

    End Class

End Namespace
