' Fills the cover sheet of the pre-lining inspection report on a virtual Excel sheet. After the
' header and footer it writes the submission addressee twice, the building name and the assembled
' address, and then sets the inspector signature cell to an empty string. No page-break scan runs
' for this sheet.
Imports Belsara.VirtualExcel
Imports Belsara.BaseCollections
Imports Belsara.DocumentObjects

Namespace Belsara.PrintDocumentObjects

<Serializable()>
Public Class PrintSheetOfConstructionReportStdInteriorFoundation1
    Inherits PrintSheetExportBase

    ''' <summary>
    ''' Parent print document received by the constructor and returned by BookBase.
    ''' </summary>
    Private _parentBookObject As PrintDocumentBase

    ''' <summary>
    ''' 下地張り直前工事１シート
    ''' </summary>
    ''' <param name="printDocument"></param>
    ''' <param name="pageNumber"></param>
    Public Sub New(ByVal printDocument As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber)
        MyBase.New(printDocument, pageNumber)

        _parentBookObject = printDocument
    End Sub

    ''' <summary>
    ''' 親帳票のシートを取得する
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
        Get
            Return _parentBookObject
        End Get
    End Property

    ''' <summary>
    ''' シート名称
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property SheetName() As String
        Get
            Return "下地張り直前工事（表紙）"
        End Get
    End Property

    ''' <summary>
    ''' 出力内容の更新
    ''' </summary>
    ''' <param name="exSheet"></param>
    Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As ExcelSheet) As Boolean

        '１、ヘッダー・フッターの設定
        HeaderFooterWrite(exSheet)

        Dim 提出先 As String
        Dim 建築物の所在地 As String
        Dim フィールド As DocumentApplicationBuilding
        Dim ApplicationSummary As DocumentApplicationSummary

        ' *********************************************************
        '  提出先
        ' *********************************************************
        提出先 = _document.Root.AppConfig.EvaluationOrganizationName + "　殿"
        ' The first addressee cell gets the organization name with the honorific 殿 appended, while
        ' 提出先評価機関2 gets the bare name.
        Call exSheet.SetValue(CellKeys.提出先評価機関, 提出先)
        Call exSheet.SetValue(CellKeys.提出先評価機関2, _document.Root.AppConfig.EvaluationOrganizationName)

        ' *********************************************************
        ' 申請建築物の表示
        ' *********************************************************
        フィールド = _document.ApplicationBuilding
        ApplicationSummary = _document.ApplicationSummary
        ' The building name comes from the document properties. The address joins the prefecture,
        ' city, ward and lot fields with no separator between them.
        Call exSheet.SetValue(CellKeys.建築物名称, _document.Properties.SubjectName)
        建築物の所在地 = ""
        建築物の所在地 &= フィールド.GetValue(DocumentApplicationBuildingKeys.地名都道府県)
        建築物の所在地 &= フィールド.GetValue(DocumentApplicationBuildingKeys.地名市区郡)
        建築物の所在地 &= フィールド.GetValue(DocumentApplicationBuildingKeys.地名区町村)
        建築物の所在地 &= フィールド.GetValue(DocumentApplicationBuildingKeys.地名番地)
        Call exSheet.SetValue(CellKeys.建築物の所在地, 建築物の所在地)

        ' Writing an empty string replaces whatever the template holds at the signature cell.
        Call exSheet.SetValue(CellKeys.評価員署名, "")


        Return True

    End Function

    ''' <summary>
    ''' Keys resolved by SetValue. The 改ページ pair is declared, but this sheet's method does not scan
    ''' it.
    ''' </summary>
    Private Enum CellKeys

        ' 改ページ
        改ページ始点 = 9990
        改ページ終点 = 9991

        ' 本文
        提出先評価機関 = 10000
        建築物名称 = 10010
        建築物の所在地 = 10020

        提出先評価機関2 = 200

        評価員署名 = 300
    End Enum

End Class
End Namespace
