Imports Belsara.DocumentObjects

Namespace Belsara.PrintDocumentObjects

    ''' <summary>
    ''' 設計住宅性能評価申請書 第三面（建築物に関する事項）。新規・変更のどちらの申請書にも使う。
    ''' </summary>
    <Serializable()> _
    Public Class PrintSheetOfApplication3
        Inherits PrintSheetBase

        ''' <summary>
        ''' Holds the same document object that is passed to the base constructor, so that BookBase
        ''' can return it.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>
        ''' Cell identifiers passed to ExcelSheet.SetValue. Values are grouped in bands: 10000s for
        ''' location, 10100–10170 for areas, counts, heights and storeys, 15000s for other items and
        ''' 16000s for remarks. Split fields use consecutive values, one value per output line.
        ''' </summary>
        Private Enum CellKeys
            地名地番1 = 10000
            地名地番2 = 10001
            地名地番3 = 10002
            地名地番4 = 10003
            住居表示1 = 10010
            住居表示2 = 10011
            住居表示3 = 10012
            住居表示4 = 10013
            敷地面積 = 10100
            建築面積 = 10110
            延べ面積 = 10120
            評価対象戸数 = 10130
            最高の高さ = 10140
            最高の軒の高さ = 10150
            地上 = 10160
            地下 = 10170
            その他必要な事項1 = 15000
            その他必要な事項2 = 15001
            備考1 = 16000
            備考2 = 16001
            備考3 = 16002
        End Enum

        ''' <summary>
        ''' The parent document is passed to the base constructor first and then kept here for
        ''' BookBase.
        ''' </summary>
        Public Sub New(ByVal printDocumentOfApplication As PrintDocumentBase, ByVal pageNumber As PageNumber)
            MyBase.New(printDocumentOfApplication, pageNumber)
            _parentBookObject = printDocumentOfApplication
        End Sub

        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        Public Overrides ReadOnly Property SheetName() As String
            Get
                ' The page registers itself under this name when a document's AppendSheetUpdaters
                ' adds its selected sheets.
                Return "第三面"
            End Get
        End Property

        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            ' Header and footer are written before any cell values.
            Me.HeaderFooterWrite(exSheet)

            With _document.ApplicationBuilding
                ' 建築物の場所
                exSheet.SetValue(CellKeys.地名地番1, .GetValue(DocumentApplicationBuildingKeys.地名都道府県))
                ' The address fields are copied one to one, first the lot-number address parts 1–4
                ' and then the residence-display parts 1–4.
                exSheet.SetValue(CellKeys.地名地番2, .GetValue(DocumentApplicationBuildingKeys.地名市区郡))
                exSheet.SetValue(CellKeys.地名地番3, .GetValue(DocumentApplicationBuildingKeys.地名区町村))
                exSheet.SetValue(CellKeys.地名地番4, .GetValue(DocumentApplicationBuildingKeys.地名番地))
                exSheet.SetValue(CellKeys.住居表示1, .GetValue(DocumentApplicationBuildingKeys.表示都道府県))
                exSheet.SetValue(CellKeys.住居表示2, .GetValue(DocumentApplicationBuildingKeys.表示市区郡))
                exSheet.SetValue(CellKeys.住居表示3, .GetValue(DocumentApplicationBuildingKeys.表示区町村))
                exSheet.SetValue(CellKeys.住居表示4, .GetValue(DocumentApplicationBuildingKeys.表示番地))
                ' 面積・戸数・高さ・階数
                exSheet.SetValue(CellKeys.敷地面積, .GetValue(DocumentApplicationBuildingKeys.敷地面積))
                exSheet.SetValue(CellKeys.建築面積, .GetValue(DocumentApplicationBuildingKeys.建築面積))
                exSheet.SetValue(CellKeys.延べ面積, .GetValue(DocumentApplicationBuildingKeys.延べ面積))
                exSheet.SetValue(CellKeys.評価対象戸数, .GetValue(DocumentApplicationBuildingKeys.評価対象戸数))
                exSheet.SetValue(CellKeys.最高の高さ, .GetValue(DocumentApplicationBuildingKeys.最高の高さ))
                exSheet.SetValue(CellKeys.最高の軒の高さ, .GetValue(DocumentApplicationBuildingKeys.最高の軒の高さ))
                exSheet.SetValue(CellKeys.地上, .GetValue(DocumentApplicationBuildingKeys.地上))
                exSheet.SetValue(CellKeys.地下, .GetValue(DocumentApplicationBuildingKeys.地下))

                ' 複数行の入力は行ごとに分けて書き、あふれた行は最後の欄につなげる
                Dim others As String() = Me.SeparateTextArray(.GetValue(DocumentApplicationBuildingKeys.その他必要な事項), 2, vbNewLine)
                exSheet.SetValue(CellKeys.その他必要な事項1, others(0))
                exSheet.SetValue(CellKeys.その他必要な事項2, others(1))
                Dim remarks As String() = Me.SeparateTextArray(.GetValue(DocumentApplicationBuildingKeys.備考), 3, vbNewLine)
                exSheet.SetValue(CellKeys.備考1, remarks(0))
                exSheet.SetValue(CellKeys.備考2, remarks(1))
                exSheet.SetValue(CellKeys.備考3, remarks(2))
            End With
            ' Returns True every time; no value written above changes the result.
            Return True
        End Function
    End Class

End Namespace
