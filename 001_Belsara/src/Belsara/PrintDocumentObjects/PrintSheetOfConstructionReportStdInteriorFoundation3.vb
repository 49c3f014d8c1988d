' Fills the per-unit page of the pre-lining inspection report on a virtual Excel sheet. After the
' header, footer and page-break scan, it writes the 2-7 fire-spread checkbox and combined grade,
' then combined grades for maintenance 4-1, thermal 5-1 and 5-2, and elderly-care 9-1. Each
' combined grade walks the groups of one document section, activating each group before its values
' are read, and adds one grade per group to a MultipleRanks whose text is written to the item's
' cell. Items other than 4-1 are written only when CheckEvaluationItemSelected reports them
' selected. A cell is left as in the template when no grade was added.
Imports Belsara.VirtualExcel
Imports Belsara.BaseCollections
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects

Namespace Belsara.PrintDocumentObjects

<Serializable()>
Public Class PrintSheetOfConstructionReportStdInteriorFoundation3
    Inherits PrintSheetExportBase

    ''' <summary>
    ''' Parent print document received by the constructor and returned by BookBase.
    ''' </summary>
    Private _parentBookObject As PrintDocumentBase

    ''' <summary>
    ''' 下地張り直前工事３（住戸）シート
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
            Return "下地張り直前工事（住戸）"
        End Get
    End Property

    ''' <summary>
    ''' 出力内容の更新
    ''' </summary>
    ''' <param name="exSheet"></param>
    Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As ExcelSheet) As Boolean

        '１、ヘッダー・フッターの設定
        HeaderFooterWrite(exSheet)

        Dim setPos As Integer = 0
        Dim clearStart As Integer
        Dim 該当なし As Boolean
        Dim ランク2_7界壁 As Integer
        Dim ランク2_7界床 As Integer
        Dim ランク2_7 As Integer
        Dim ランク2_7一覧 As MultipleRanks
        Dim フィールド As DocumentUnitFireRank
        Dim g2_7 As Group
        Dim ランク4_1 As MultipleRanks
        Dim g0 As Group
        Dim g3 As Group
        Dim ランク5_1 As MultipleRanks
        Dim ランク5_2 As MultipleRanks
        Dim ランク9_1 As MultipleRanks

        '▼改ページの挿入
        clearStart = &H18696
        ' &H18696 to &H1869F are 99990 to 99999, matching 改ページ始点 to 改ページ終点. Each key with a
        ' nonzero row has its marker blanked, a page break set on that row at column 0, and the
        ' vertical page count raised by one.
        Do
            '開始位置
            setPos = exSheet.GetRow(clearStart)
            If setPos Then
                exSheet.SetValue(clearStart, "")
                exSheet.XlBook.Pos(0, setPos).Break = True
                exSheet.PageCountOfVertical += 1
                setPos = 0
            End If
            clearStart += 1
        Loop While clearStart <= &H1869F
        '▲改ページの挿入

        ' *******************************************************************************************
        '   1ページ目
        ' *******************************************************************************************

        ' *********************************************************
        ' 2-7　隣接住戸からの延焼防止措置の状況
        ' *********************************************************

        '▼すべての区分で界壁・界床とも該当なしの場合に■
        If _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_7) Then
            該当なし = False
            ' The box is ■ only if every group has both 界壁 and 界床 marked 該当なし, because the first
            ' group that does not sets False and stops the loop. A section with no groups leaves
            ' the flag False, and an unselected 2-7 item always gets □.
            For Each g2_7 In _document.UnitFireRank.Groups
                g2_7.Activate()
                If g2_7.Document.UnitFireRank.GetBoolValue(DocumentUnitFireRankKeys.界壁_該当なし) And g2_7.Document.UnitFireRank.GetBoolValue(DocumentUnitFireRankKeys.界床_該当なし) Then
                    該当なし = True
                Else
                    該当なし = False
                    Exit For
                End If
            Next
            exSheet.SetValue(CellKeys.該当なし2_7, IIf(該当なし, "■", "□"))
        Else
            exSheet.SetValue(CellKeys.該当なし2_7, "□")
        End If
        '▲すべての区分で界壁・界床とも該当なしの場合に■

        '▼界壁・界床のうち小さい等級を区分ごとに合成
        If _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_7) Then
            ランク2_7一覧 = New MultipleRanks()
            フィールド = _document.UnitFireRank
            For Each g2_7 In フィールド.Groups
                g2_7.Activate()
                ランク2_7界壁 = 0
                ' A side marked 該当なし keeps its grade at 0, which the choice below treats as
                ' absent.
                If Not フィールド.GetBoolValue(DocumentUnitFireRankKeys.界壁_該当なし) Then
                    ランク2_7界壁 = フィールド.GetIntValue(DocumentUnitFireRankKeys.界壁_等級)
                End If
                ランク2_7界床 = 0
                If Not フィールド.GetBoolValue(DocumentUnitFireRankKeys.界床_該当なし) Then
                    ランク2_7界床 = フィールド.GetIntValue(DocumentUnitFireRankKeys.界床_等級)
                End If
                ランク2_7 = 0
                ' The group's grade is the smaller of the two when both sides are nonzero, the 界床
                ' grade when only the wall is 0, and otherwise the 界壁 grade. For example, wall 3
                ' and floor 2 give 2, wall 該当なし with floor 2 gives 2, and both 該当なし give 0, which
                ' is still added to the list.
                If ランク2_7界壁 <> 0 And ランク2_7界床 <> 0 Then
                    ランク2_7 = Math.Min(ランク2_7界壁, ランク2_7界床)
                ElseIf ランク2_7界壁 = 0 And ランク2_7界床 > 0 Then
                    ランク2_7 = ランク2_7界床
                Else
                    ランク2_7 = ランク2_7界壁
                End If
                ランク2_7一覧.Add(ランク2_7)
            Next
            フィールド = Nothing
            If ランク2_7一覧.Count > 0 Then
                exSheet.SetValue(CellKeys.等級2_7, ランク2_7一覧.ToString)
            End If
        End If
        '▲界壁・界床のうち小さい等級を区分ごとに合成


        '▼維持管理対策等級
        ランク4_1 = New MultipleRanks()
        ' Item 4-1 has no selection test, so maintenance grades are written whenever the section
        ' has any group. The Count check below uses the Integer directly as a condition, which is
        ' true when nonzero.
        For Each g0 In _document.UnitMaintenance.Groups
            g0.Activate()
            ランク4_1.Add(g0.Document.UnitMaintenance.GetIntValue(DocumentUnitMaintenanceKeys.等級))
        Next
        If ランク4_1.Count Then
            exSheet.SetValue(CellKeys.等級4_1, ランク4_1.ToString)
        End If
        '▲維持管理対策等級


        ' *********************************************************
        ' 5　断熱等性能等級（住戸部分）
        ' *********************************************************
        '▼外皮平均熱貫流率及び暖房負荷について、「いずれも基準を満たしている」か
        If _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.温熱5_1) Then
            ランク5_1 = New MultipleRanks()
            ' g3 serves both thermal loops, and each For Each reassigns it, so no group carries
            ' over from 5-1 into 5-2.
            For Each g3 In _document.UnitThermalInsulation.Groups
                g3.Activate()
                ランク5_1.Add(g3.Document.UnitThermalInsulation.GetIntValue(DocumentUnitThermalInsulationKeys.等級))
            Next
            If ランク5_1.Count > 0 Then
                exSheet.SetValue(CellKeys.等級5_1, ランク5_1.ToString)
            End If
        End If
        '▲外皮平均熱貫流率及び暖房負荷について、「いずれも基準を満たしている」か

        '▼一次エネルギー消費量
        If _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.温熱5_2) Then
            ランク5_2 = New MultipleRanks()
            For Each g3 In _document.UnitThermalPrimaryEnergy.Groups
                g3.Activate()
                ランク5_2.Add(g3.Document.UnitThermalPrimaryEnergy.GetIntValue(DocumentUnitThermalPrimaryEnergyKeys.等級))
            Next

            If ランク5_2.Count > 0 Then
                exSheet.SetValue(CellKeys.等級5_2, ランク5_2.ToString)
            End If
        End If
        '▲一次エネルギー消費量


        ' *********************************************************
        ' 9　高齢者等配慮対策等級（専用部分）
        ' *********************************************************
        '▼専用部分
        If _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.高齢9_1) Then
            ランク9_1 = New MultipleRanks
            ' Item 9-1 declares its loop variable inline but otherwise follows the same
            ' selected-only pattern as the thermal items.
            For Each g9 As Group In _document.UnitOldPersonExclusive.Groups
                g9.Activate()
                ランク9_1.Add(g9.Document.UnitOldPersonExclusive.GetIntValue(DocumentUnitOldPersonExclusiveKeys.等級))
            Next
            If ランク9_1.Count > 0 Then
                exSheet.SetValue(CellKeys.等級9_1, ランク9_1.ToString)
            End If
        End If
        '▲専用部分

        Return True

    End Function

    ''' <summary>
    ''' Keys resolved by SetValue and GetRow. The 改ページ pair spans the same range that the scan above
    ''' covers with literal hex values.
    ''' </summary>
    Private Enum CellKeys

        ' 改ページ
        改ページ始点 = 99990
        改ページ終点 = 99999

        ' 本文
        '▼隣接住戸からの延焼防止措置の状況
        該当なし2_7 = 10000

        等級2_7 = 10127

        等級4_1 = 10141

        等級5_1 = 10151
        等級5_2 = 10152

        等級9_1 = 10191
    End Enum

End Class
End Namespace
