' Builds the virtual Excel sheet for 屋根工事の完了時 from the document held by this print sheet.
' UpdateVirtualExcelSheet works in one pass, starting with the header and footer and the
' conversion of page-break markers into row breaks. It then writes the destination, subject name
' and address, followed by structural grades picked by the 免震 flag and by which evaluation items
' are selected. It ends with the smallest positive 劣化 grade among the construction types in use.
' Every cell is reached through an integer CellKeys value, and zero grades are left unwritten so
' the template cell stays as it is.
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects
Imports System.Drawing
Imports Belsara.VirtualExcel

Namespace Belsara.PrintDocumentObjects
    <Serializable()> _
Public Class PrintSheetOfConstructionReportStdRoof
        Inherits PrintSheetExportBase
        ''' <summary>
        ''' Holds the print document passed to the constructor; BookBase returns it.
        ''' </summary>
        Dim _parentBookObject As PrintDocumentBase
#Region "初期化処理"
        ''' <summary>
        ''' The base constructor receives both arguments before the document is stored for BookBase.
        ''' </summary>
        Public Sub New(ByVal printDocument As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber)
            MyBase.New(printDocument, pageNumber)
            _parentBookObject = printDocument
        End Sub
#End Region
#Region "   プロパティ等   "
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property
        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "屋根工事の完了時"
            End Get
        End Property
#End Region
        ''' <summary>
        ''' Integer keys that GetRow and SetValue map to template cells. 改ページ始点 and 改ページ終点 are
        ''' consecutive, and the page-break For loop relies on that to touch only those two keys.
        ''' </summary>
        Private Enum CellKeys As Integer
            改ページ始点 = 9990
            改ページ終点 = 9991
            提出先評価機関 = 10000
            建築物名称 = 10010
            建築物の所在地 = 10020
            提出先評価機関2 = 200
            評価員署名 = 300
            その他免震建築物 = 400
            耐積雪等級該当区域外 = 500
            等級1_1 = 10111
            等級1_2 = 10112
            等級1_4 = 10114
            等級1_5 = 10115
            等級3_1 = 10131
        End Enum
        ''' <summary>
        ''' The result is True on every path. Each write below is guarded, and unwritten cells keep
        ''' their template contents.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As ExcelSheet) As Boolean
            Me.HeaderFooterWrite(exSheet)
            Dim buf As String
            Dim appBuilding As DocumentApplicationBuilding
            Dim r As Integer = 0
            Dim shouhikazei As String
            Dim r1, r2, r3, r4 As Integer
            '5-1劣化対策等級
            Dim K As Boolean
            Dim Kccheck As String
            Dim lowestGrade As Integer
            Dim subuji1, subuji4, subuji6 As Integer
            Dim subuji3 As Boolean
            Dim appSummary As DocumentApplicationSummary
            Dim outDestination As String
            Dim deterioration As Boolean

            ' A zero row means the template has no such marker. Otherwise the marker cell is
            ' emptied, a break is placed at row r and PageCountOfVertical is bumped so the
            ' vertical page total counts the new page.
            For cellKey As Integer = CellKeys.改ページ始点 To CellKeys.改ページ終点
                r = exSheet.GetRow(cellKey)
                If (r <> 0) Then
                    exSheet.SetValue(cellKey, "")
                    exSheet.XlBook.Pos(0, r).Break = True   '改ページ設定
                    exSheet.PageCountOfVertical += 1        '縦ページ数の修正
                    r = 0
                End If
            Next
            ' The organisation name goes out twice: with a full-width space and 殿 for 提出先評価機関, and
            ' bare for 提出先評価機関2.
            outDestination = _document.Root.AppConfig.EvaluationOrganizationName & "　殿"
            exSheet.SetValue(CellKeys.提出先評価機関, outDestination)
            exSheet.SetValue(CellKeys.提出先評価機関2, _document.Root.AppConfig.EvaluationOrganizationName)
            appBuilding = _document.ApplicationBuilding
            appSummary = _document.ApplicationSummary
            exSheet.SetValue(CellKeys.建築物名称, _document.Properties.SubjectName)
            ' The four 地名 parts are concatenated in order with nothing between them.
            buf = ""
            buf += appBuilding.GetValue(DocumentApplicationBuildingKeys.地名都道府県)
            buf += appBuilding.GetValue(DocumentApplicationBuildingKeys.地名市区郡)
            buf += appBuilding.GetValue(DocumentApplicationBuildingKeys.地名区町村)
            buf += appBuilding.GetValue(DocumentApplicationBuildingKeys.地名番地)
            exSheet.SetValue(CellKeys.建築物の所在地, buf)
            ' The signature cell is always blanked.
            exSheet.SetValue(CellKeys.評価員署名, "")

            '免震評価対象建築物及びその他の評価対象建築物

            Kccheck = "□"
            r1 = 0
            r2 = 0
            r3 = 0
            r4 = 0
            shouhikazei = "□"
            ' A 免震 building leaves r1 and r2 at 0 and reads only r3 and r4 from the 免震 keys. Any
            ' other building always reads r1 from the その他 keys, and reads r2, r3 and r4 only when
            ' 構造1_2, 構造1_4 and 構造1_5 respectively are selected.
            With _document.BuildingStructureReinforceConcrete
                If .GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物) Then
                    Kccheck = "■"
                    If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_4).Selected Then
                        r3 = .GetIntValue(DocumentBuildingStructureKeys.免震_耐風_等級)
                    End If
                    If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_5).Selected Then
                        r4 = .GetIntValue(DocumentBuildingStructureKeys.免震_耐積雪_等級)
                        If .GetBoolValue(DocumentBuildingStructureKeys.免震_耐積雪_該当なし) Then
                            shouhikazei = "■"
                        End If
                    End If
                Else
                    Kccheck = "□"
                    r1 = .GetIntValue(DocumentBuildingStructureKeys.その他_耐震倒壊_等級)
                    If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_2).Selected Then
                        r2 = .GetIntValue(DocumentBuildingStructureKeys.その他_耐震損傷_等級)
                    End If
                    If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_4).Selected Then
                        r3 = .GetIntValue(DocumentBuildingStructureKeys.その他_耐風_等級)
                    End If
                    If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_5).Selected Then
                        r4 = .GetIntValue(DocumentBuildingStructureKeys.その他_耐積雪_等級)
                        If .GetBoolValue(DocumentBuildingStructureKeys.その他_耐積雪_該当なし) Then
                            shouhikazei = "■"
                        End If
                    End If
                End If
            End With

            exSheet.SetValue(CellKeys.その他免震建築物, Kccheck)

            ' Each grade is written only when nonzero. For example, a non-免震 building with 耐震倒壊
            ' grade 1 and no items selected gets "1" in 等級1_1 and nothing in the other three.
            If r1 <> 0 Then
                exSheet.SetValue(CellKeys.等級1_1, r1.ToString)
            End If
            If r2 <> 0 Then
                exSheet.SetValue(CellKeys.等級1_2, r2.ToString)
            End If
            If r3 <> 0 Then
                exSheet.SetValue(CellKeys.等級1_4, r3.ToString)
            End If
            If r4 <> 0 Then
                exSheet.SetValue(CellKeys.等級1_5, r4.ToString)
            End If

            ' shouhikazei is ■ here only if the 該当なし flag for the building's branch was set.
            If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_5).Selected Then
                exSheet.SetValue(CellKeys.耐積雪等級該当区域外, shouhikazei)
            End If

            '5-1劣化対策等級
            K = False
            deterioration = False
            subuji3 = False

            ' Both the main and the sub construction type can raise flags, so one building may
            ' take grades from two types.
            With _document.ApplicationBuilding
                Select Case .GetConstructionType(False)
                    Case ConstructionTypeKeys.鉄筋
                        K = True
                    Case ConstructionTypeKeys.鉄骨
                        subuji3 = True
                    Case ConstructionTypeKeys.木造
                        deterioration = True
                End Select
                Select Case .GetSubConstructionType()
                    Case ConstructionTypeKeys.鉄筋
                        K = True
                    Case ConstructionTypeKeys.鉄骨
                        subuji3 = True
                    Case ConstructionTypeKeys.木造
                        deterioration = True
                End Select
            End With
            ' lowestGrade starts at Integer.MaxValue to mean nothing found yet. The 鉄骨 grade is
            ' read when K or subuji3 is set, so a 鉄筋 building compares both its 鉄筋 and 鉄骨 grades.
            lowestGrade = Integer.MaxValue
            With _document.BuildingDeterioration
                If K Then
                    subuji1 = .GetIntValue(DocumentBuildingDeteriorationKeys.鉄筋_等級)
                    If subuji1 > 0 And subuji1 < lowestGrade Then
                        lowestGrade = subuji1
                    End If
                End If
                If K Or subuji3 Then
                    subuji4 = .GetIntValue(DocumentBuildingDeteriorationKeys.鉄骨_等級)
                    If subuji4 > 0 And subuji4 < lowestGrade Then
                        lowestGrade = subuji4
                    End If
                End If
                If deterioration Then
                    subuji6 = .GetIntValue(DocumentBuildingDeteriorationKeys.木造_等級)
                    If subuji6 > 0 And subuji6 < lowestGrade Then
                        lowestGrade = subuji6
                    End If
                End If
            End With

            ' Example: main 鉄骨 with 鉄骨 grade 3 and sub 木造 with 木造 grade 1 give 3 and then 1, so
            ' "1" is written. If every grade read was zero, the cell stays unwritten.
            If lowestGrade <> Integer.MaxValue And lowestGrade > 0 Then
                exSheet.SetValue(CellKeys.等級3_1, lowestGrade.ToString)
            End If

            Return True
        End Function
    End Class
End Namespace
