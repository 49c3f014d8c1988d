' Fills the first building-level page of the pre-lining inspection report with the maintenance
' (4-2) and renewal (4-3) items. For each item it turns the building section's 該当なし flag into a ■
' or □ checkbox, and writes the grade only when it is nonzero. Neither item is gated by
' CheckEvaluationItemSelected. A nonzero grade is written even when 該当なし is set.
Imports Belsara.VirtualExcel
Imports Belsara.BaseCollections
Imports Belsara.DocumentObjects

Namespace Belsara.PrintDocumentObjects

<Serializable()>
Public Class PrintSheetOfConstructionReportStdInteriorFoundation2
    Inherits PrintSheetExportBase

    ''' <summary>
    ''' Parent print document received by the constructor and returned by BookBase.
    ''' </summary>
    Private _parentBookObject As PrintDocumentBase

    ''' <summary>
    ''' 下地張り直前工事２（住棟第一面）シート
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
            Return "下地張り直前工事（住棟第一面）"
        End Get
    End Property

    ''' <summary>
    ''' 出力内容の更新
    ''' </summary>
    ''' <param name="exSheet"></param>
    Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As ExcelSheet) As Boolean

        '１、ヘッダー・フッターの設定
        HeaderFooterWrite(exSheet)

        Dim 該当なし As Boolean = False
        Dim 等級 As Integer

        ' *********************************************************
        ' 4　維持管理・更新への配慮
        ' *********************************************************
        '該当なしの場合　＝　■　、　それ以外　＝　□
        '▼維持管理対策等級
        該当なし = _document.BuildingMaintenance.GetBoolValue(DocumentBuildingMaintenanceKeys.該当なし)
        ' The one 該当なし variable serves both sections, and each value is written to its cell before
        ' the next read replaces it.
        exSheet.SetValue(CellKeys.該当なし4_2, IIf(該当なし, "■", "□"))
        '▲維持管理対策等級

        '▼更新対策等級
        該当なし = _document.BuildingRenewal.GetBoolValue(DocumentBuildingRenewalKeys.該当なし)
        exSheet.SetValue(CellKeys.該当なし4_3, IIf(該当なし, "■", "□"))
        '▲更新対策等級
        ' *********************************************************
        ' 4-2，4-3　等級
        ' *********************************************************
        '▼維持管理対策等級が設定されている場合に、等級を記載すること
        等級 = _document.BuildingMaintenance.GetIntValue(Belsara.DocumentObjects.DocumentBuildingMaintenanceKeys.等級)
        ' An Integer condition is true when nonzero. A grade of 0 leaves the 等級4_2 cell as in the
        ' template, while a grade of 3 writes "3".
        If 等級 Then
            exSheet.SetValue(CellKeys.等級4_2, 等級.ToString)
        End If

        '▼更新対策等級が設定されている場合に、等級を記載すること
        等級 = _document.BuildingRenewal.GetIntValue(Belsara.DocumentObjects.DocumentBuildingRenewalKeys.等級)
        If 等級 Then
            exSheet.SetValue(CellKeys.等級4_3, 等級.ToString)
        End If


        Return True

    End Function

    ''' <summary>
    ''' Keys resolved by SetValue. The 改ページ pair is declared, but no break scan runs for this sheet.
    ''' </summary>
    Private Enum CellKeys

        ' 改ページ
        改ページ始点 = 9990
        改ページ終点 = 9991

        ' 本文
        '▼該当なし
        該当なし4_2 = 10000
        該当なし4_3 = 10001
        '▼維持管理対策等級
        等級4_2 = 10142
        '▼更新対策等級
        等級4_3 = 10143
    End Enum


End Class
End Namespace
