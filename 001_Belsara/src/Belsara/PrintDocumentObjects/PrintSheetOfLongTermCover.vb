' Fills the cover sheet of the long-term document with the subject name, the site address and the
' designer's office and name. The header and footer are written first. The address comes from the
' application building object and the designer from the application summary; the sheet name is
' fixed.
Imports Belsara.VirtualExcel

Namespace Belsara.PrintDocumentObjects
    ''' <summary>長期使用構造等の図書 表紙</summary>
    <Serializable()> _
    Public Class PrintSheetOfLongTermCover
        Inherits PrintSheetBase

        ''' <summary>セル値への直接的なアクセスを可能とするための列挙体</summary>
        Private Enum CellKeys
            建築物名称 = 1100
            建築物の所在地 = 1200
            設計者_会社名 = 1300
            設計者_氏名 = 1310
        End Enum

        ''' <summary>BookObject 親オブジェクト</summary>
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>コンストラクタ</summary>
        Public Sub New(ByVal printDocumentOfLongTerm As PrintDocumentBase, ByVal pageNumber As PageNumber)
            MyBase.New(printDocumentOfLongTerm, pageNumber)

            _parentBookObject = printDocumentOfLongTerm

        End Sub

#Region " プロパティ "

        ''' <summary>対象BOOKへのオブジェクト参照</summary>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        ''' <summary>出力先Sheetの名前</summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "表紙(長期使用構造等)"
            End Get
        End Property

#End Region


        ''' <summary>
        ''' オブジェクトの内容に応じて VirtualExcelシートを更新する
        ''' </summary>
        ''' <param name="exSheet">生成する対象の ExcelSheet</param>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            '印刷出力されたページに設定されるフッタ
            Me.HeaderFooterWrite(exSheet)

            Dim dbLT As Belsara.DocumentObjects.DocumentApplicationBuilding = Me._document.ApplicationBuilding
            Dim dbAppSummary As Belsara.DocumentObjects.DocumentApplicationSummary = Me._document.ApplicationSummary

            exSheet.SetValue(CellKeys.建築物名称, Me._document.Properties.SubjectName)

            ' Builds the address by appending the four parts in order, prefecture, city or county,
            ' ward or town, lot number, with no separator between them, the same way as the
            ' power-of-attorney sheet.
            Dim intAddress As String = ""
            intAddress = intAddress & dbLT.GetValue(Belsara.DocumentObjects.DocumentApplicationBuildingKeys.地名都道府県)
            intAddress = intAddress & dbLT.GetValue(Belsara.DocumentObjects.DocumentApplicationBuildingKeys.地名市区郡)
            intAddress = intAddress & dbLT.GetValue(Belsara.DocumentObjects.DocumentApplicationBuildingKeys.地名区町村)
            intAddress = intAddress & dbLT.GetValue(Belsara.DocumentObjects.DocumentApplicationBuildingKeys.地名番地)
            exSheet.SetValue(CellKeys.建築物の所在地, intAddress)


            ' The designer's office and name are read from the application summary, not from the
            ' long-term application data.
            exSheet.SetValue(CellKeys.設計者_会社名, dbAppSummary.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.設計者事務所名))
            exSheet.SetValue(CellKeys.設計者_氏名, dbAppSummary.GetValue(Belsara.DocumentObjects.DocumentApplicationSummaryKeys.設計者氏名))


            ' Always returns True; nothing in this method reports failure.
            Return True

        End Function


    End Class
End Namespace
