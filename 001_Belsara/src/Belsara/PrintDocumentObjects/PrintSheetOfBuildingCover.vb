' Fills a cover sheet with the building name, its address, the designer's office and name, and the
' rater's name. UpdateVirtualExcelSheet first runs the base header and footer step. It then reads
' from the document properties, the building application part and the summary part, and writes
' each value to one fixed cell key.
Namespace Belsara.PrintDocumentObjects
    <System.Serializable()> _
    Public Class PrintSheetOfBuildingCover
        Inherits PrintSheetBase

        Private Enum CellKeys
            建築物名称 = 1100
            建築物の所在地 = 1200
            設計者_会社名 = 1300
            設計者_氏名 = 1310
            評価者氏名 = 1400
        End Enum

        '所属する帳票クラスへのリファレンス
        Private _parentBookObject As PrintDocumentBase

        '一般建築物書き込み値クラスのコンストラクタ
        Public Sub New(ByVal printDocumentOfbuilding As PrintDocumentBase, ByVal pageNumber As PageNumber)
            MyBase.New(printDocumentOfbuilding, pageNumber)

            '所属する帳票クラスへのリファレンスを格納
            _parentBookObject = printDocumentOfbuilding

        End Sub

        ''' <summary>
        ''' このシートが対象とする帳票オブジェクトを戻します
        ''' </summary>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "表紙(住棟)"
            End Get
        End Property

        ''' <summary>
        ''' 表紙の値をシートに書き込みます
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

            HeaderFooterWrite(exSheet)

            Dim ApplicationBuilding As Belsara.DocumentObjects.DocumentApplicationBuilding
            Dim ApplicationSummary As Belsara.DocumentObjects.DocumentApplicationSummary
            Dim strAddress As String

            ApplicationBuilding = _document.ApplicationBuilding
            ApplicationSummary = _document.ApplicationSummary


            ' The building name and the rater's name come from the document properties, not from
            ' the application parts used for the other fields.
            exSheet.SetValue(CellKeys.建築物名称, _document.Properties.SubjectName)
            strAddress = ""
            ' The address joins the four place-name parts in this order with no separator, so the
            ' parts "X", "Y", "Z" and "1" give "XYZ1". The & operator treats a Nothing part as an
            ' empty string.
            strAddress = strAddress & ApplicationBuilding.GetValue(Belsara.DocumentObjects.DocumentApplicationBuildingKeys.地名都道府県)
            strAddress = strAddress & ApplicationBuilding.GetValue(Belsara.DocumentObjects.DocumentApplicationBuildingKeys.地名市区郡)
            strAddress = strAddress & ApplicationBuilding.GetValue(Belsara.DocumentObjects.DocumentApplicationBuildingKeys.地名区町村)
            strAddress = strAddress & ApplicationBuilding.GetValue(Belsara.DocumentObjects.DocumentApplicationBuildingKeys.地名番地)
            exSheet.SetValue(CellKeys.建築物の所在地, strAddress)
            exSheet.SetValue(CellKeys.設計者_会社名, ApplicationSummary.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.設計者事務所名))
            exSheet.SetValue(CellKeys.設計者_氏名, ApplicationSummary.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.設計者氏名))
            exSheet.SetValue(CellKeys.評価者氏名, _document.Properties.RaterName)

            ' Always returns True, because no step in this method reports failure through the
            ' result.
            Return True


        End Function

    End Class
End Namespace
