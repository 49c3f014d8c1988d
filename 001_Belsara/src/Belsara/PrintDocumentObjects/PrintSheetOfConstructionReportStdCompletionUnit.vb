' Fills the per-unit completion sheet of the construction report on a virtual Excel sheet.
' UpdateVirtualExcelSheet first writes the header and footer and turns marker cells in a fixed key
' range into page breaks. It then writes the submission addressee, the building name and address,
' and a 該当なし checkbox. Last, it writes combined per-group grades for the fire safety, maintenance,
' thermal, air and elderly-care items. Each graded item walks the groups of one document section,
' activating each group before reading its grade, and collects the values in a MultipleRanks whose
' text goes into a cell keyed by the private CellKeys enum. All items except 4-1 are written only
' when CheckEvaluationItemSelected reports them selected, and a cell is left as the template has
' it when no grade was collected.
Imports Belsara.VirtualExcel
Imports Belsara.BaseCollections
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects

Namespace Belsara.PrintDocumentObjects

<Serializable()>
Public Class PrintSheetOfConstructionReportStdCompletionUnit
    Inherits PrintSheetExportBase

    ''' <summary>
    ''' Parent print document received by the constructor and returned unchanged by BookBase.
    ''' </summary>
    Private _parentBookObject As PrintDocumentBase

    ''' <summary>
    ''' 竣工時（住戸）シート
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
            Return "竣工時（住戸）"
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
        Dim 住宅用家具固着対策を講じている As Boolean
        Dim フィールド As DocumentApplicationBuilding
        Dim 共通項目 As DocumentUnitOldPersonCommon
        Dim clearStart As Integer
        ' Holds the row that GetRow returns for the current page-break key, and is reset to zero
        ' after each use.
        Dim 処理終了水平位置 As Integer = &H0

        '▼改ページの挿入
        clearStart = &H18696
        Do
            '開始位置
            処理終了水平位置 = exSheet.GetRow(clearStart)
            ' An Integer used as a condition is true when nonzero, so a key whose row is 0 is
            ' skipped. For a found key, the marker value is blanked so it does not print, a page
            ' break is set on that row at column 0, and the vertical page count grows by one.
            If 処理終了水平位置 Then
                exSheet.SetValue(clearStart, "")
                exSheet.XlBook.Pos(0, 処理終了水平位置).Break = True
                exSheet.PageCountOfVertical += 1
                処理終了水平位置 = &H0
            End If
            clearStart += 1
        Loop While clearStart <= &H1869F
        '▲改ページの挿入


        ' *******************************************************************************************
        '   1ページ目
        ' *******************************************************************************************

        '--------------------------------
        ' 提出先
        '--------------------------------
        提出先 = _document.Root.AppConfig.EvaluationOrganizationName + "　殿"
        ' The first addressee cell gets the organization name with the honorific 殿 appended, while
        ' 提出先評価機関2 gets the bare name.
        Call exSheet.SetValue(CellKeys.提出先評価機関, 提出先)
        Call exSheet.SetValue(CellKeys.提出先評価機関2, _document.Root.AppConfig.EvaluationOrganizationName)


        '--------------------------------------
        '申請建築物　　建物名称
        '建設地　　　　建物所在地
        '--------------------------------------
        フィールド = _document.ApplicationBuilding
        ' The building name comes from the document properties, not from the ApplicationBuilding
        ' section that supplies the address.
        exSheet.SetValue(CellKeys.建築物名称, _document.Properties.SubjectName)
        建築物の所在地 = ""
        建築物の所在地 &= フィールド.GetValue(DocumentApplicationBuildingKeys.地名都道府県)
        建築物の所在地 &= フィールド.GetValue(DocumentApplicationBuildingKeys.地名市区郡)
        建築物の所在地 &= フィールド.GetValue(DocumentApplicationBuildingKeys.地名区町村)
        建築物の所在地 &= フィールド.GetValue(DocumentApplicationBuildingKeys.地名番地)
        ' The address is the prefecture, city, ward and lot fields joined in that order with no
        ' separator between them.
        exSheet.SetValue(CellKeys.建築物の所在地, 建築物の所在地)

        '▼該当なし
        共通項目 = _document.UnitOldPersonCommon
        住宅用家具固着対策を講じている = False
        ' The 該当なし flag is read only when the common section has a DestGroup. Otherwise the flag
        ' stays False and the cell gets the empty box □ instead of ■.
        If Not 共通項目.DestGroup Is Nothing Then
            住宅用家具固着対策を講じている = 共通項目.GetBoolValue(DocumentUnitOldPersonCommonKeys.該当なし)
        End If
        Call exSheet.SetValue(CellKeys.該当なし9_2, IIf(住宅用家具固着対策を講じている, "■", "□"))
        '▲該当なし


        ' *******************************************************************************************
        '   2ページ目
        ' *******************************************************************************************

        ' *********************************************************
        ' 2　火災時の安全
        ' *********************************************************
        '▼火災報知器又はスプリンクラー設備のいずれか又は双方を設置している
        Dim ランク2_1 As MultipleRanks
        Dim g2_1 As Group
        ' Each grade item follows one pattern: a new MultipleRanks is built only when the item is
        ' selected, every group is activated and contributes its grade, and the combined text is
        ' written only if at least one grade was added. An unselected item, or a section with no
        ' groups, therefore leaves the template cell untouched.
        If _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_1) Then
            '区分ごとに等級を合成
            ランク2_1 = New MultipleRanks()
            ' Unlike 2-2 and 2-3, no group is skipped here, so every group's 等級 is added.
            For Each g2_1 In _document.UnitFireSensorAlarm.Groups
                g2_1.Activate()
                ランク2_1.Add(g2_1.Document.UnitFireSensorAlarm.GetIntValue(DocumentUnitFireAlarmKeys.等級))
            Next
            If ランク2_1.Count > 0 Then
                exSheet.SetValue(CellKeys.等級2_1, ランク2_1.ToString)
            End If
        End If
        '▲火災報知器又はスプリンクラー設備のいずれか又は双方を設置している
        '▼消火器を消火器具格納箱とともに設置している
        Dim ランク2_2 As MultipleRanks
        Dim フィールド2_2 As DocumentUnitFireSensorAlarmOther
        Dim g2_2 As Group
        If _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_2) Then
            '区分ごとに等級を合成
            ランク2_2 = New MultipleRanks()
            フィールド2_2 = _document.UnitFireSensorAlarmOther
            ' The section object itself is read after each Activate, so these reads depend on
            ' Activate having made the looped group current.
            For Each g2_2 In フィールド2_2.Groups
                g2_2.Activate()
                ' Groups flagged 該当なし are left out of the combined grade. If every group is
                ' flagged, Count stays 0 and 等級2_2 is not written.
                If フィールド2_2.GetBoolValue(DocumentUnitFireAlarmOtherKeys.該当なし) = False Then
                    ランク2_2.Add(フィールド2_2.GetIntValue(DocumentUnitFireAlarmOtherKeys.等級))
                End If
            Next
            フィールド2_2 = Nothing
            If ランク2_2.Count > 0 Then
                exSheet.SetValue(CellKeys.等級2_2, ランク2_2.ToString)
            End If
        End If
        '▲消火器を消火器具格納箱とともに設置している
        '▼屋外へ避難するための避難器具又は居室内における火災発生を報知するとともに火災の発生している住室内に滞在している者の避難を容易にする器具を設置している
        Dim ランク2_3 As MultipleRanks
        Dim フィールド2_3 As DocumentUnitFireSafetyShape
        Dim g2_3 As Group
        If _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_3) Then
            '区分ごとに等級を合成
            ランク2_3 = New MultipleRanks()
            フィールド2_3 = _document.UnitFireSafetyShape
            For Each g2_3 In フィールド2_3.Groups
                g2_3.Activate()
                ' Uses the same 該当なし filter as 2-2, but the value added is 耐火等級 rather than 等級.
                If フィールド2_3.GetBoolValue(DocumentUnitFireSafetyShapeKeys.該当なし) = False Then
                    ランク2_3.Add(フィールド2_3.GetIntValue(DocumentUnitFireSafetyShapeKeys.耐火等級))
                End If
            Next
            フィールド2_3 = Nothing
            If ランク2_3.Count > 0 Then
                exSheet.SetValue(CellKeys.等級2_3, ランク2_3.ToString)
            End If
        End If
        '▲屋外へ避難するための避難器具又は居室内における火災発生を報知するとともに火災の発生している住室内に滞在している者の避難を容易にする器具を設置している


        ' *********************************************************
        ' 4
        ' *********************************************************

        '▼適切な資料が残っている
        Dim ランク4_1 As New MultipleRanks()
        ' This item has no CheckEvaluationItemSelected test, so maintenance grades are written
        ' whenever the section has at least one group.
        Dim g4_1 As Group
        For Each g4_1 In _document.UnitMaintenance.Groups
            g4_1.Activate()
            ランク4_1.Add(g4_1.Document.UnitMaintenance.GetIntValue(DocumentUnitMaintenanceKeys.等級))
        Next
        If ランク4_1.Count > 0 Then
            exSheet.SetValue(CellKeys.等級4_1, ランク4_1.ToString)
        End If
        '▲適切な資料が残っている


        ' *********************************************************
        ' 5　断熱等性能等級（住戸部分）
        ' *********************************************************
        '▼外皮平均熱貫流率及び暖房負荷について、「いずれも基準を満たしている」か
        Dim ランク5_1 As MultipleRanks
        Dim g5_1 As Group
        ' Thermal items 5-1 and 5-2 each read their own section and fill their own cell, with no
        ' 該当なし filter on the groups.
        If _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.温熱5_1) Then
            ランク5_1 = New MultipleRanks()
            For Each g5_1 In _document.UnitThermalInsulation.Groups
                g5_1.Activate()
                ランク5_1.Add(g5_1.Document.UnitThermalInsulation.GetIntValue(DocumentUnitThermalInsulationKeys.等級))
            Next
            If ランク5_1.Count > 0 Then
                exSheet.SetValue(CellKeys.等級5_1, ランク5_1.ToString)
            End If
        End If
        '▲外皮平均熱貫流率及び暖房負荷について、「いずれも基準を満たしている」か

        '▼一次エネルギー消費量
        Dim ランク5_2 As MultipleRanks
        Dim g5_2 As Group
        If _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.温熱5_2) Then
            ランク5_2 = New MultipleRanks()
            For Each g5_2 In _document.UnitThermalPrimaryEnergy.Groups
                g5_2.Activate()
                ランク5_2.Add(g5_2.Document.UnitThermalPrimaryEnergy.GetIntValue(DocumentUnitThermalPrimaryEnergyKeys.等級))
            Next

            If ランク5_2.Count > 0 Then
                exSheet.SetValue(CellKeys.等級5_2, ランク5_2.ToString)
            End If
        End If

        '▲一次エネルギー消費量

        ' *********************************************************
        ' 6　空気環境
        ' *********************************************************
        '▼居室
        Dim ランク6_1_居室 As MultipleRanks
        Dim ランク6_1_天井裏 As MultipleRanks
        Dim フィールド6_1 As DocumentUnitAirFormaldehyde
        Dim g6_1 As Group
        ' Two MultipleRanks are filled in one pass over the groups, one for living rooms and one
        ' for ceiling space. Each group contributes to both lists, and each list is written to its
        ' own cell.
        If _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.空気6_1) Then
            '区分ごとに等級を合成
            ランク6_1_居室 = New MultipleRanks()
            ランク6_1_天井裏 = New MultipleRanks()
            フィールド6_1 = _document.UnitAirFormaldehyde
            For Each g6_1 In フィールド6_1.Groups
                g6_1.Activate()

                ランク6_1_居室.Add(フィールド6_1.GetIntValue(DocumentUnitAirFormaldehydeKeys.居室_等級))
                ランク6_1_天井裏.Add(フィールド6_1.GetIntValue(DocumentUnitAirFormaldehydeKeys.天井裏_等級))

            Next
            フィールド6_1 = Nothing
            If ランク6_1_居室.Count > 0 Then
                exSheet.SetValue(CellKeys.等級6_1居室, ランク6_1_居室.ToString)
            End If
            If ランク6_1_天井裏.Count > 0 Then
                exSheet.SetValue(CellKeys.等級6_1天井裏, ランク6_1_天井裏.ToString)
            End If

        End If
        '▲居室

        ' *********************************************************
        ' 9　高齢者等配慮対策等級（専用部分）
        ' *********************************************************
        '▼専用部分
        Dim ランク9_1 As MultipleRanks
        Dim g9_1 As Group
        ' Item 9-1 reads the exclusive-area section and 9-2 the common-area section, and both
        ' follow the selected-only pattern above.
        If _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.高齢9_1) Then
            ランク9_1 = New MultipleRanks
            For Each g9_1 In _document.UnitOldPersonExclusive.Groups
                g9_1.Activate()
                ランク9_1.Add(g9_1.Document.UnitOldPersonExclusive.GetIntValue(DocumentUnitOldPersonExclusiveKeys.等級))
            Next
            If ランク9_1.Count > 0 Then
                exSheet.SetValue(CellKeys.等級9_1, ランク9_1.ToString)
            End If
        End If
        '▲専用部分

        '▼共用部分（９－２）
        Dim ランク9_2 As MultipleRanks
        Dim g9_2 As Group
        If _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.高齢9_2) Then
            ランク9_2 = New MultipleRanks
            ' This loop reads the same UnitOldPersonCommon section used for the 該当なし box earlier,
            ' but through each group's Document and without the DestGroup check.
            For Each g9_2 In _document.UnitOldPersonCommon.Groups
                g9_2.Activate()
                ランク9_2.Add(g9_2.Document.UnitOldPersonCommon.GetIntValue(DocumentUnitOldPersonCommonKeys.等級))
            Next
            If ランク9_2.Count > 0 Then
                exSheet.SetValue(CellKeys.等級9_2, ランク9_2.ToString)
            End If
        End If
        '▲共用部分（９－２）


        Return True

    End Function

    ''' <summary>
    ''' Keys that SetValue and GetRow resolve against the sheet template. 改ページ始点 and 改ページ終点 bound
    ''' the break-marker scan, which uses the equal literal hex values rather than these members.
    ''' </summary>
    Private Enum CellKeys

        ' 改ページ
        改ページ始点 = 99990
        改ページ終点 = 99999

        ' 本文
        提出先評価機関 = 10000
        建築物名称 = 10010
        建築物の所在地 = 10020
        該当なし9_2 = 10100
        提出先評価機関2 = 200

        '▼火災時の安全
        等級2_1 = 10121
        等級2_2 = 10122
        等級2_3 = 10123
        '▲火災時の安全
        等級4_1 = 10141
        '5　断熱等性能等級（住戸部分）
        等級5_1 = 10151
        等級5_2 = 10152
        等級6_1居室 = 10161
        等級6_1天井裏 = 10261
        等級9_1 = 10191
        等級9_2 = 10192
    End Enum
 
End Class
End Namespace
