' Builds the basic evaluation list sheet in a virtual Excel worksheet: cover fields, building-wide
' evaluation values, then one block of rows per dwelling unit. UpdateVirtualExcelSheet writes the
' header and footer, asks the document to rebuild its self-evaluation tables, and resets the
' colours of every keyed cell. It then runs partCover, partBuilding and partUnit in that order.
' CellKeys values are handed to the sheet, which turns them into positions through GetRow, GetCol
' and Cell. When the project properties mark a check run, each printed value is compared with a
' saved earlier table, and differing cells get the modified colours. Items not selected for
' evaluation are shaded light gray instead of filled.
Imports Belsara.FixedDataObjects
Imports Belsara.DocumentObjects
Imports Belsara.VirtualExcel

Imports ExcelCreator

Imports ZALLALOR

Namespace Belsara.PrintDocumentObjects

    ''' <summary>
    ''' 一覧表基本シート出力クラス
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    Public Class PrintSheetOfEvaluationBasic
        Inherits PrintSheetBase

#Region " Enum(s) "

        ''' <summary>
        ''' Integer keys that the virtual sheet turns into cell positions. initializeExSheet walks
        ''' every value of this enum with Enum.GetValues, so a key added here is also reset to the
        ''' normal colours on each update. Keys are grouped by sheet area: cover items below 1000,
        ''' building items in the low hundreds, and per-unit columns from 1000 upward.
        ''' </summary>
        Private Enum CellKeys As Integer
            ''' <summary>
            ''' Marks the last usable row of the first page. partUnit subtracts the unit-number row
            ''' from its row to get how many unit rows fit on page one.
            ''' </summary>
            tailOfPage = 999
            'タイトル
            タイトル = 1
            '表紙データ
            受付番号 = 99
            建築物名称 = 100
            所在地 = 101
            評価住戸数 = 104
            温熱環境_地域区分 = 105
            '構造等基本シート
            '1.1
            構造_耐震_倒壊 = 110
            '1.2
            構造_耐震_損傷 = 120
            '1.3(その他)
            構造_その他 = 130
            '1.4
            構造_耐風 = 140
            '1.5
            構造_耐積雪 = 150
            '2.1
            構造_地盤_許容応力度 = 160
            構造_地盤_杭の許容支持力 = 161
            構造_地盤_地盤調査方法 = 162
            構造_地盤_地盤改良方法 = 163
            構造_地盤_杭状改良地盤_許容支持力度 = 165
            構造_地盤_杭状改良地盤_許容支持力 = 166
            '2.2
            構造_基礎_直接基礎_構造 = 170
            構造_基礎_直接基礎_形式 = 171
            構造_基礎_杭基礎_杭種 = 172
            構造_基礎_杭基礎_杭径 = 173
            構造_基礎_杭基礎_杭長 = 174
            '5.2
            火災_耐火等級_開口部 = 250
            火災_耐火等級_開口部以外 = 251
            '8
            劣化_劣化対策等級 = 310
            '維持管理
            '更新対策 
            維持管理_維持管理対策等級 = 420
            維持管理_更新対策_等級 = 421
            '更新対策 共用排水管の位置
            維持管理_更新対策_共用排水管の位置 = 422
            '一覧表基本シート
            ナンバー = 1000
            タイプ = 1001
            住戸番号 = 1002
            '2.1
            火災_感知警報_自住戸 = 2100
            '2.2
            火災_感知警報_他住戸 = 2200
            '2.3
            火災_避難_排煙形式 = 2300
            火災_避難_平面形状 = 2301
            火災_避難_耐火等級 = 2302
            '2.4
            火災_脱出_直通階段バルコニー = 2400
            火災_脱出_隣戸バルコニー = 2401
            火災_脱出_避難器具 = 2402
            火災_脱出_その他 = 2403
            '2.7
            火災_耐火等級 = 2700
            '4.1
            維持_専用配管 = 4100
            '4.4
            更新_階 = 4400
            更新_躯体天井高 = 4401
            更新_最低部位 = 4402
            更新_内法高さ = 4403
            更新_壁柱有無 = 4404
            '5.1
            温熱_等級 = 5100
            '5.2
            温熱_一次エネ = 5200
            '6.1
            空気_ホルム_製材等 = 6100
            空気_ホルム_特定建材 = 6101
            空気_ホルム_その他 = 6102
            空気_ホルム_内装 = 6103
            空気_ホルム_天井裏等 = 6104
            '6.2
            空気_換気_居室_機械換気 = 6200
            空気_換気_居室_その他 = 6201
            空気_換気_便所_機械換気 = 6202
            空気_換気_便所_窓 = 6203
            空気_換気_浴室_機械換気 = 6204
            空気_換気_浴室_窓 = 6205
            空気_換気_台所_機械換気 = 6206
            空気_換気_台所_窓 = 6207
            '7.1
            光視_単純開口率 = 7100
            光視_方位別開口比_北 = 7200
            光視_方位別開口比_東 = 7201
            光視_方位別開口比_南 = 7202
            光視_方位別開口比_西 = 7203
            光視_方位別開口比_真上 = 7204
            '9.1
            高齢者_専用 = 9100
            '9.2
            高齢者_共用 = 9200
            '10
            防犯_階 = 10000
            防犯_住戸階 = 10001
            防犯_開口部区分_a = 10002
            防犯_開口部区分_b = 10003
            防犯_開口部区分_bi = 10004
            防犯_開口部区分_bii = 10005
            防犯_開口部区分_c = 10006
        End Enum
#End Region

#Region " Field(s) "

        ''' <summary>
        ''' 親の本
        ''' </summary>
        ''' <remarks></remarks>
        Private _parentBookObject As Belsara.PrintDocumentObjects.PrintDocumentBase

        ''' <summary>1ページ両面目のデータ数</summary>
        Private _recordsOfPage1 As Int32

        ''' <summary>2ページ以降のデータ数</summary>
        Private _recordsOfPage2 As Int32

        ''' <summary>その他領域として表示する領域の個数</summary>
        ''' <remarks></remarks>
        Private _otherAreaCount As Integer = 15

        ''' <summary>開始ヘッダ位置</summary>
        Private _headerFrom As Integer = 16
        ''' <summary>終了ヘッダ位置</summary>
        Private _headerTo As Integer = 21

        ''' <summary>
        ''' 通常セルの背景色
        ''' </summary>
        ''' <remarks></remarks>
        Private _normalCellBackColor As ExcelCreator.xlColor = 0

        ''' <summary>
        ''' 通常セルの前景色
        ''' </summary>
        ''' <remarks></remarks>
        Private _normalCellForeColor As ExcelCreator.xlColor = 0

        ''' <summary>
        ''' 変更されたセルの背景色
        ''' </summary>
        ''' <remarks></remarks>
        Private _modifiedCellBackColor As ExcelCreator.xlColor = 10

        ''' <summary>
        ''' 変更されたセルの前景色
        ''' </summary>
        ''' <remarks></remarks>
        Private _modifiedCellForeColor As ExcelCreator.xlColor = 9

        ''' <summary>
        ''' 訂正区画に含まれるセルの背景色
        ''' </summary>
        ''' <remarks></remarks>
        Private _lightmodifiedBackColor As ExcelCreator.xlColor = 27

#End Region

#Region " Constructor(s) "

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="printDocumentOfEvaluation">親となるオブジェクト</param>
        ''' <param name="pageNumber">印刷するシート割り当て</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal printDocumentOfEvaluation As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber)
            ' The base class receives the same document and page assignment. Keeping our own
            ' reference lets BookBase return it without relying on base-class storage.
            MyBase.New(printDocumentOfEvaluation, pageNumber)
            ' The same object is returned by BookBase, so the sheet always reports the document it
            ' was built with.
            _parentBookObject = printDocumentOfEvaluation
        End Sub

#End Region

#Region "Functions"

        ''' <summary>
        ''' 親の本
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                ' Returns the document passed to the constructor, unchanged.
                Return _parentBookObject
            End Get
        End Property

        ''' <summary>
        ''' シート名
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                ' Fixed sheet name. It does not vary with project mode, unlike the title cell
                ' written in partCover.
                Return "一覧表（基本）"
            End Get
        End Property

        ''' <summary>
        ''' 仮想エクセルワークシートオブジェクトを更新する
        ''' </summary>
        ''' <param name="exSheet">更新する対象のシート</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overloads Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

            'HeaderFooter書き込み
            Me.HeaderFooterWrite(exSheet)

            '評価ワークシートの表があれば再作成を要求する
            _document.RefreshSelfEvaluationTables()

            'シートの色を初期化する
            initializeExSheet(exSheet)

            '--------------------------------------------------------------------------------
            '表紙情報
            '--------------------------------------------------------------------------------
            '仮想エクセルワークシートオブジェクトを更新する（表紙情報）
            partCover(exSheet)

            '--------------------------------------------------------------------------------
            '建物情報、ヘッダーフッター
            '--------------------------------------------------------------------------------
            '仮想エクセルワークシートオブジェクトを更新する（建物情報、ヘッダーフッター）
            partBuilding(exSheet)

            '--------------------------------------------------------------------------------
            '住戸情報
            '--------------------------------------------------------------------------------
            '仮想エクセルワークシートオブジェクトを更新する（住戸情報）
            partUnit(exSheet)

            ' Always True; failures inside the parts surface as exceptions, not through this
            ' value. The call order above matters. initializeExSheet overwrites the back and font
            ' colour of every keyed cell, so the gray shading and change highlights set later by
            ' partBuilding and partUnit must come after it.
            Return True

        End Function

        ''' <summary>
        ''' 仮想エクセルワークシートオブジェクトを更新する（表紙情報）
        ''' </summary>
        ''' <param name="exSheet">更新する対象のシート</param>
        ''' <remarks></remarks>
        Private Sub partCover(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet)

            '------------------------------------------------------------------
            'タイトル（表題）
            '------------------------------------------------------------------
            If _document.Properties.ProjectFileMode = ProjectFileModeKeys.建設 Or _
                _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then

                ' Construction (建設) and change-construction (変更建設) modes get the evaluation title;
                ' every other mode falls to the self-evaluation title below. VB's Or evaluates
                ' both comparisons, which is harmless here because both only read a property.
                exSheet.SetValue(CellKeys.タイトル, "評価一覧表")
            Else
                ' Reached for any ProjectFileMode other than the two construction modes, including
                ' 新規 and 変更.
                exSheet.SetValue(CellKeys.タイトル, "自己評価一覧表")
            End If


            '------------------------------------------------------------------
            '受付番号
            '------------------------------------------------------------------
            exSheet.SetValue(CellKeys.受付番号, _document.Properties.ReceiptNumber.ToString)

            '------------------------------------------------------------------
            '建築物名称
            '------------------------------------------------------------------
            'プロジェクトプロパティー.件名に表わされる。
            exSheet.SetValue(CellKeys.建築物名称, _document.Properties.SubjectName)


            '------------------------------------------------------------------
            '所在地
            '------------------------------------------------------------------
            Dim buffer As String = ""
            '都道府県
            buffer &= _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名都道府県)
            '市区郡
            buffer &= _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名市区郡)
            '区町村
            buffer &= _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名区町村)
            '番地・地名地番
            buffer &= _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名番地)

            ' The address is a plain concatenation of four building values with no separator. For
            ' example, parts "A", "B", "C" and "1-2" become "ABC1-2", and an empty part simply
            ' disappears from the string.
            exSheet.SetValue(CellKeys.所在地, buffer)


            '------------------------------------------------------------------
            '評価住戸数
            '------------------------------------------------------------------
            Dim buffer2 As String = ""
            '全体住戸数
            If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                ' In change mode (変更) the count comes from ModifyRooms.ValidUnits, the units
                ' involved in the change, rather than the stored target-unit count.
                buffer2 &= _document.ModifyRooms.ValidUnits.ToString
            Else
                ' All non-change modes print the stored evaluation-target unit count exactly as
                ' held by the building data.
                buffer2 &= _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.評価対象戸数)
            End If
            ' The cell reads "evaluated / whole building". For example, 12 evaluated units in a
            ' 40-unit building gives "12 / 40".
            buffer2 &= " / "
            '建物全体
            buffer2 &= _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.建物全体)

            ' A single cell receives the combined text; nothing is padded or right-aligned here.
            exSheet.SetValue(CellKeys.評価住戸数, buffer2)


        End Sub

        ''' <summary>
        ''' 仮想エクセルワークシートオブジェクトを更新する（建物情報、ヘッダーフッター）
        ''' </summary>
        ''' <param name="exSheet">更新する対象のシート</param>
        ''' <remarks></remarks>
        Private Sub partBuilding(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet)

            ' The current building-wide evaluation table. It is refreshed before any value is read
            ' so the printed values match the document's latest state.
            Dim stB As SelfEvaluationTableBuilding
            ' Stays Nothing unless the run is a check run. forCheckPrintBuilding returns at once
            ' for Nothing, so outside check mode no building cell is ever highlighted.
            Dim lastSelfEvaluationTableBuilding As SelfEvaluationTableBuilding = Nothing

            '建物の構造種別
            Dim hasRC As Boolean = False
            ' Three structure flags are filled from both the main and the sub construction type. A
            ' mixed building can therefore end with two flags set.
            Dim hasWood As Boolean = False
            ' Set for the 鉄骨 structure type by either of the two Select blocks below.
            Dim hasStallway As Boolean = False


            '建物の構造タイプを取得する
            Dim bldg As DocumentApplicationBuilding = _document.ApplicationBuilding

            ' Main construction type. False is passed as the argument, and only the three listed
            ' types set a flag; any other value leaves all flags as they are.
            Select Case bldg.GetConstructionType(False)
                Case ConstructionTypeKeys.鉄筋
                    hasRC = True
                Case ConstructionTypeKeys.鉄骨
                    hasStallway = True
                Case ConstructionTypeKeys.木造
                    hasWood = True
            End Select

            ' Sub construction type, checked with the same three cases. A match here adds to
            ' whatever the main type already set rather than replacing it.
            Select Case bldg.GetSubConstructionType
                Case ConstructionTypeKeys.鉄筋
                    hasRC = True
                Case ConstructionTypeKeys.鉄骨
                    hasStallway = True
                Case ConstructionTypeKeys.木造
                    hasWood = True
            End Select

            ' Drops only this local reference; the building object itself remains owned by the
            ' document.
            bldg = Nothing

            '最初に保存されていた評価表の取得
            If _document.Properties.IsForCheck Then
                ' The comparison baseline depends on mode. New projects compare against
                ' LastSelfEvaluationTableBuilding, and any other mode compares against
                ' BackupSelfEvaluationTableBuilding.
                If _document.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then
                    lastSelfEvaluationTableBuilding = _document.LastSelfEvaluationTableBuilding
                Else
                    ' Used for every non-new mode, including change mode, so modified cells are
                    ' measured against the backed-up table.
                    lastSelfEvaluationTableBuilding = _document.BackupSelfEvaluationTableBuilding
                End If

            End If

            ' forCheckPrintBuilding reads _document.SelfEvaluationTableBuilding directly, which is
            ' this same object. That is why the Refresh must happen before any comparison.
            stB = _document.SelfEvaluationTableBuilding
            ' Without this call, values printed and values compared could lag behind edits made
            ' since the table was last built.
            stB.Refresh()

            '------------------------------------------------------------------
            '温熱環境地域区分
            '------------------------------------------------------------------
            Dim temp As Integer

            ' GetIntValue yields 0 when the insulation region is not set, which triggers the
            ' fallback below.
            temp = stB.GetIntValue(SelfEvaluationBuildingItemKeys.温熱_断熱_地域区分)

            ' Falls back to the primary-energy region only when the insulation region is 0. A
            ' non-zero insulation value always wins.
            If temp = 0 Then
                '（断熱）
                temp = stB.GetIntValue(SelfEvaluationBuildingItemKeys.温熱_一次エネ_地域区分)
            End If

            ' A positive region prints its number; 0 or a negative value prints "-". For example,
            ' insulation 0 and energy 6 prints "6", and both 0 prints "-".
            exSheet.SetValue(CellKeys.温熱環境_地域区分, If(temp > 0, temp.ToString, "-"))

            '背景色
            Dim sc As Integer = 0
            ' sc and sr are reused by every shading block below and recomputed from a cell key
            ' before each use.
            Dim sr As Integer = 0
            ' Gray used in this method to show an evaluation item that was not selected for the
            ' project.
            Dim normal As ExcelCreator.xlColor = xlColor.Light_Gray

            '------------------------------------------------------------------
            '構造等
            '------------------------------------------------------------------

            '1.1 耐震等級（倒壊等防止）
            exSheet.SetValue(CellKeys.構造_耐震_倒壊, stB.DataDictionary(SelfEvaluationBuildingItemKeys.構造_耐震等級_倒壊等防止))

            ' In check mode every building value is compared with the baseline right after it is
            ' written, so the highlight lands on the cell just filled.
            If _document.Properties.IsForCheck Then
                forCheckPrintBuilding(exSheet, lastSelfEvaluationTableBuilding, _
                                        SelfEvaluationBuildingItemKeys.構造_耐震等級_倒壊等防止, CellKeys.構造_耐震_倒壊)
            End If

            '1.2 耐震等級（損傷防止）

            If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_2).Selected = True Then
                ' Written only when item 1.2 is selected at document level; otherwise the row is
                ' shaded instead.
                exSheet.SetValue(CellKeys.構造_耐震_損傷, stB.DataDictionary(SelfEvaluationBuildingItemKeys.構造_耐震等級_損傷防止))
            Else

                ' Column and row of the value cell anchor the shading span to its left and right.
                sc = exSheet.GetCol(CellKeys.構造_耐震_損傷)
                ' Same row as the value cell; the shaded band stays on one row.
                sr = exSheet.GetRow(CellKeys.構造_耐震_損傷)

                ' Shades 11 cells on the row: from 8 columns left of the value cell through 2
                ' columns right. This covers the label area as well as the value.
                For i = -8 To 2
                    ' Only the back colour changes, so any text already in those cells keeps its
                    ' font colour.
                    exSheet.Cell(sr, sc + i).Attr.BackColor = normal
                Next

            End If

            ' The comparison still runs when 1.2 is unselected, so a changed value can recolour
            ' the shaded cell.
            If _document.Properties.IsForCheck Then
                forCheckPrintBuilding(exSheet, lastSelfEvaluationTableBuilding, _
                                        SelfEvaluationBuildingItemKeys.構造_耐震等級_損傷防止, CellKeys.構造_耐震_損傷)

            End If

            '1.3 その他
            exSheet.SetValue(CellKeys.構造_その他, stB.DataDictionary(SelfEvaluationBuildingItemKeys.構造_その他))

            ' Item 1.3 has no selection check, so its value is always written and compared.
            If _document.Properties.IsForCheck Then
                forCheckPrintBuilding(exSheet, lastSelfEvaluationTableBuilding, _
                                        SelfEvaluationBuildingItemKeys.構造_その他, CellKeys.構造_その他)

            End If

            '1.4 耐風にかかわる基準 
            If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_4).Selected = True Then
                ' Even when 1.4 is selected, the grade is written only if its integer value is
                ' above 0. A zero grade leaves the cell as initialised.
                If stB.GetIntValue(SelfEvaluationBuildingItemKeys.構造_耐風等級) > 0 Then
                    exSheet.SetValue(CellKeys.構造_耐風, stB.DataDictionary(SelfEvaluationBuildingItemKeys.構造_耐風等級))
                End If
            Else
                ' Same 11-cell shading span as item 1.2, anchored on the wind cell.
                sc = exSheet.GetCol(CellKeys.構造_耐風)
                sr = exSheet.GetRow(CellKeys.構造_耐風)

                ' Declared explicitly here, whereas the 1.2 loop declares its counter inline; both
                ' loops run from -8 to 2.
                Dim i As Integer
                For i = -8 To 2
                    exSheet.Cell(sr, sc + i).Attr.BackColor = normal
                Next

            End If

            If _document.Properties.IsForCheck Then
                forCheckPrintBuilding(exSheet, lastSelfEvaluationTableBuilding, _
                                        SelfEvaluationBuildingItemKeys.構造_耐風等級, CellKeys.構造_耐風)

            End If

            '1.5 耐積雪にかかわる基準
            If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_5).Selected = True Then
                ' Snow-load grade is written unconditionally once 1.5 is selected, unlike wind,
                ' which also requires a positive value.
                exSheet.SetValue(CellKeys.構造_耐積雪, stB.DataDictionary(SelfEvaluationBuildingItemKeys.構造_耐積雪等級))
            Else

                ' The unselected case shades the same -8..2 column span on the snow row.
                sc = exSheet.GetCol(CellKeys.構造_耐積雪)
                sr = exSheet.GetRow(CellKeys.構造_耐積雪)

                Dim i As Integer
                For i = -8 To 2
                    exSheet.Cell(sr, sc + i).Attr.BackColor = normal
                Next

            End If


            ' Compared regardless of selection, so a changed snow grade is highlighted even over
            ' gray shading.
            If _document.Properties.IsForCheck Then
                forCheckPrintBuilding(exSheet, lastSelfEvaluationTableBuilding, _
                                        SelfEvaluationBuildingItemKeys.構造_耐積雪等級, CellKeys.構造_耐積雪)

            End If

            '2.1 地盤
            exSheet.SetValue(CellKeys.構造_地盤_許容応力度, stB.DataDictionary(SelfEvaluationBuildingItemKeys.構造_地盤_許容応力度))
            ' Ground and foundation items from here on have no selection check; each value is
            ' written and then compared in check mode.
            If _document.Properties.IsForCheck Then
                forCheckPrintBuilding(exSheet, lastSelfEvaluationTableBuilding, _
                                        SelfEvaluationBuildingItemKeys.構造_地盤_許容応力度, CellKeys.構造_地盤_許容応力度)

            End If

            '2.1.2 ***** 杭状改良地盤支持力度
            exSheet.SetValue(CellKeys.構造_地盤_杭状改良地盤_許容支持力度, stB.DataDictionary(SelfEvaluationBuildingItemKeys.構造_地盤_杭状改良地盤_許容支持力度))
            ' Pile-like improved ground bearing capacity per area, compared with the same key it
            ' was read with.
            If _document.Properties.IsForCheck Then
                forCheckPrintBuilding(exSheet, lastSelfEvaluationTableBuilding, _
                SelfEvaluationBuildingItemKeys.構造_地盤_杭状改良地盤_許容支持力度, CellKeys.構造_地盤_杭状改良地盤_許容支持力度)

            End If

            '2.1.4 ***** 杭状改良地盤支持力
            exSheet.SetValue(CellKeys.構造_地盤_杭状改良地盤_許容支持力, stB.DataDictionary(SelfEvaluationBuildingItemKeys.構造_地盤_杭状改良地盤_許容支持力))
            ' Bearing capacity for pile-like improved ground, following the same
            ' write-then-compare pattern.
            If _document.Properties.IsForCheck Then
                forCheckPrintBuilding(exSheet, lastSelfEvaluationTableBuilding, _
                SelfEvaluationBuildingItemKeys.構造_地盤_杭状改良地盤_許容支持力, CellKeys.構造_地盤_杭状改良地盤_許容支持力)

            End If

            '2.1.2 ***** 杭の許容支持力
            exSheet.SetValue(CellKeys.構造_地盤_杭の許容支持力, stB.DataDictionary(SelfEvaluationBuildingItemKeys.構造_地盤_杭の許容支持力))
            ' Pile allowable bearing capacity. It is indexed directly in DataDictionary, so the
            ' key must exist in the current table.
            If _document.Properties.IsForCheck Then
                forCheckPrintBuilding(exSheet, lastSelfEvaluationTableBuilding, _
                SelfEvaluationBuildingItemKeys.構造_地盤_杭の許容支持力, CellKeys.構造_地盤_杭の許容支持力)
            End If

            '2.1.5 調査方法等
            exSheet.SetValue(CellKeys.構造_地盤_地盤調査方法, stB.DataDictionary(SelfEvaluationBuildingItemKeys.構造_地盤_調査方法等))
            ' Survey method. The cell key and item key names differ here, but the pair passed to
            ' forCheckPrintBuilding matches the pair written.
            If _document.Properties.IsForCheck Then
                forCheckPrintBuilding(exSheet, lastSelfEvaluationTableBuilding, _
                                        SelfEvaluationBuildingItemKeys.構造_地盤_調査方法等, CellKeys.構造_地盤_地盤調査方法)

            End If

            '2.1.6 改良方法
            exSheet.SetValue(CellKeys.構造_地盤_地盤改良方法, stB.DataDictionary(SelfEvaluationBuildingItemKeys.構造_地盤_改良方法))
            ' Improvement method, paired with its own cell key for both the write and the
            ' comparison.
            If _document.Properties.IsForCheck Then
                forCheckPrintBuilding(exSheet, lastSelfEvaluationTableBuilding, _
                                        SelfEvaluationBuildingItemKeys.構造_地盤_改良方法, CellKeys.構造_地盤_地盤改良方法)

            End If

            '2.2 基礎
            ' 構造方法
            exSheet.SetValue(CellKeys.構造_基礎_直接基礎_構造, stB.DataDictionary(SelfEvaluationBuildingItemKeys.構造_基礎_直接基礎_構造方法))

            ' Direct-foundation structure method, compared against the baseline after writing.
            If _document.Properties.IsForCheck Then
                forCheckPrintBuilding(exSheet, lastSelfEvaluationTableBuilding, _
                                        SelfEvaluationBuildingItemKeys.構造_基礎_直接基礎_構造方法, CellKeys.構造_基礎_直接基礎_構造)
            End If

            '形式',  *****2.2.1.3 *****
            exSheet.SetValue(CellKeys.構造_基礎_直接基礎_形式, stB.DataDictionary(SelfEvaluationBuildingItemKeys.構造_基礎_直接基礎_形式))
            ' Direct-foundation type, compared against the baseline after writing.
            If _document.Properties.IsForCheck Then
                forCheckPrintBuilding(exSheet, lastSelfEvaluationTableBuilding, _
                                        SelfEvaluationBuildingItemKeys.構造_基礎_直接基礎_形式, CellKeys.構造_基礎_直接基礎_形式)
            End If

            'string.Empty にならないのは直接基礎なら必ず何かを選択するため
            '杭種
            If stB.DataDictionary.ContainsKey(SelfEvaluationBuildingItemKeys.構造_基礎_杭基礎_杭種) Then
                ' Written only when the pile-type key exists in the current table.
                exSheet.SetValue(CellKeys.構造_基礎_杭基礎_杭種, stB.DataDictionary(SelfEvaluationBuildingItemKeys.構造_基礎_杭基礎_杭種))
                ' Nested inside the ContainsKey guard, so a missing pile type is never flagged as
                ' changed.
                If _document.Properties.IsForCheck Then
                    forCheckPrintBuilding(exSheet, lastSelfEvaluationTableBuilding, _
                                        SelfEvaluationBuildingItemKeys.構造_基礎_杭基礎_杭種, CellKeys.構造_基礎_杭基礎_杭種)
                End If

            End If


            '杭径',  *****2.2.2.3 *****
            exSheet.SetValue(CellKeys.構造_基礎_杭基礎_杭径, stB.DataDictionary(SelfEvaluationBuildingItemKeys.構造_基礎_杭基礎_杭径))
            ' Pile diameter is indexed directly, with no ContainsKey guard.
            If _document.Properties.IsForCheck Then
                forCheckPrintBuilding(exSheet, lastSelfEvaluationTableBuilding, _
                                        SelfEvaluationBuildingItemKeys.構造_基礎_杭基礎_杭径, CellKeys.構造_基礎_杭基礎_杭径)
            End If

            '杭長',  *****2.2.2.4 *****
            exSheet.SetValue(CellKeys.構造_基礎_杭基礎_杭長, stB.DataDictionary(SelfEvaluationBuildingItemKeys.構造_基礎_杭基礎_杭長))
            ' Pile length is compared like the other foundation items.
            If _document.Properties.IsForCheck Then
                forCheckPrintBuilding(exSheet, lastSelfEvaluationTableBuilding, _
                                        SelfEvaluationBuildingItemKeys.構造_基礎_杭基礎_杭長, CellKeys.構造_基礎_杭基礎_杭長)

            End If

            '5.2
            If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_5).Selected = False AndAlso _
                _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_6).Selected = False Then

                ' When both 2.5 and 2.6 are unselected, the row above the opening cell is shaded.
                ' This row appears to be shared by the two items, and the span runs 10 columns,
                ' from -7 to 2.
                sc = exSheet.GetCol(CellKeys.火災_耐火等級_開口部)
                sr = exSheet.GetRow(CellKeys.火災_耐火等級_開口部)

                ' Ten columns, one fewer on the left than the -8..2 span used for the structure
                ' items.
                For counter = -7 To 2

                    ' sr - 1 targets the row above the opening value, which is only shaded when
                    ' neither fire item is selected.
                    exSheet.Cell(sr - 1, sc + counter).Attr.BackColor = normal
                Next

            End If

            ' Item 2.5 controls the opening value row itself. When it is unselected, only that row
            ' is shaded.
            If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_5).Selected = True Then
                exSheet.SetValue(CellKeys.火災_耐火等級_開口部, stB.DataDictionary(SelfEvaluationBuildingItemKeys.火災_耐火等級_開口部))

            Else

                ' Same anchor as above, but the loop that follows shades the value row rather than
                ' the row above.
                sc = exSheet.GetCol(CellKeys.火災_耐火等級_開口部)
                sr = exSheet.GetRow(CellKeys.火災_耐火等級_開口部)

                For counter = -7 To 2

                    ' Shades the opening value row, which is separate from the shared row above.
                    exSheet.Cell(sr, sc + counter).Attr.BackColor = normal
                Next

            End If


            ' Compared whether or not 2.5 was selected.
            If _document.Properties.IsForCheck Then
                forCheckPrintBuilding(exSheet, lastSelfEvaluationTableBuilding, _
                                        SelfEvaluationBuildingItemKeys.火災_耐火等級_開口部, CellKeys.火災_耐火等級_開口部)

            End If

            ' Item 2.6 controls the non-opening row. When it is unselected, both its row and the
            ' row above are shaded.
            If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_6).Selected = True Then
                exSheet.SetValue(CellKeys.火災_耐火等級_開口部以外, stB.DataDictionary(SelfEvaluationBuildingItemKeys.火災_耐火等級_開口部以外))
            Else
                ' Anchor for the non-opening row; its own row and the one above are shaded below.
                sc = exSheet.GetCol(CellKeys.火災_耐火等級_開口部以外)
                sr = exSheet.GetRow(CellKeys.火災_耐火等級_開口部以外)

                For counter = -7 To 2
                    ' Row above the non-opening value. This overlaps the opening row when the two
                    ' keys sit on adjacent rows.
                    exSheet.Cell(sr - 1, sc + counter).Attr.BackColor = normal
                    ' The non-opening value row itself.
                    exSheet.Cell(sr, sc + counter).Attr.BackColor = normal
                Next

            End If

            ' Compared whether or not 2.6 was selected.
            If _document.Properties.IsForCheck Then
                forCheckPrintBuilding(exSheet, lastSelfEvaluationTableBuilding, _
                                        SelfEvaluationBuildingItemKeys.火災_耐火等級_開口部以外, CellKeys.火災_耐火等級_開口部以外)

            End If
            '---8
            exSheet.SetValue(CellKeys.劣化_劣化対策等級, stB.DataDictionary(SelfEvaluationBuildingItemKeys.劣化_劣化対策等級))

            ' Degradation grade has no selection check; it is always written.
            If _document.Properties.IsForCheck Then
                forCheckPrintBuilding(exSheet, lastSelfEvaluationTableBuilding, _
                                        SelfEvaluationBuildingItemKeys.劣化_劣化対策等級, CellKeys.劣化_劣化対策等級)
            End If


            '--------------------------------------------------------------------------------
            '維持管理等級
            '--------------------------------------------------------------------------------

            'v2.0 6.7
            exSheet.SetValue(CellKeys.維持管理_維持管理対策等級, stB.DataDictionary(SelfEvaluationBuildingItemKeys.維持_維持管理対策等級))

            ' Maintenance grade is always written, then compared in check mode.
            If _document.Properties.IsForCheck Then
                forCheckPrintBuilding(exSheet, lastSelfEvaluationTableBuilding, _
                                        SelfEvaluationBuildingItemKeys.維持_維持管理対策等級, CellKeys.維持管理_維持管理対策等級)
            End If


            'v2.0 7.8
            exSheet.SetValue(CellKeys.維持管理_更新対策_等級, stB.DataDictionary(SelfEvaluationBuildingItemKeys.更新_更新対策等級))

            ' Renewal grade is always written, then compared in check mode.
            If _document.Properties.IsForCheck Then
                forCheckPrintBuilding(exSheet, lastSelfEvaluationTableBuilding, _
                                        SelfEvaluationBuildingItemKeys.更新_更新対策等級, CellKeys.維持管理_更新対策_等級)
            End If

            '更新 - 共用排水管の位置 (v2.1 複数選択対応)
            Dim s As String = stB.GetValue(SelfEvaluationBuildingItemKeys.更新_共用排水管の位置)
            ' Several selections are stored as one CRLF-separated string. For example, "A" + CRLF
            ' + "B" becomes two parts. An empty value still yields a single empty part, so one
            ' blank write happens.
            Dim parts() As String = Split(s, vbCrLf)
            Dim n As Integer
            ' Each part goes n rows below the drain-position cell. Part 0 lands on the key's row,
            ' part 1 on the next row, and so on.
            For n = LBound(parts) To UBound(parts)
                ' The overload with row offset n and column offset 0 stacks the parts vertically
                ' in the same column.
                exSheet.SetValue(CellKeys.維持管理_更新対策_共用排水管の位置, n, 0, parts(n))
                ' The comparison uses the whole stored value and colours only the base cell, not
                ' row n. The same result is therefore applied once per part.
                If _document.Properties.IsForCheck Then
                    forCheckPrintBuilding(exSheet, lastSelfEvaluationTableBuilding, _
                                          SelfEvaluationBuildingItemKeys.更新_共用排水管の位置, CellKeys.維持管理_更新対策_共用排水管の位置)
                End If
            Next


            ' Releases the local reference; the table stays owned by the document.
            stB = Nothing

        End Sub

        ''' <summary>
        ''' 仮想エクセルワークシートオブジェクトを更新する (建物部分)
        ''' </summary>
        ''' <param name="exsheet"></param>
        ''' <param name="lastSt"></param>
        ''' <param name="evalKey"></param>
        ''' <param name="cellkey"></param>
        ''' <remarks></remarks>
        Private Sub forCheckPrintBuilding(ByVal exsheet As Belsara.VirtualExcel.ExcelSheet, ByVal lastSt As SelfEvaluationTableBuilding, ByVal evalKey As SelfEvaluationBuildingItemKeys, ByVal cellkey As CellKeys)

            ' Nothing means either a non-check run or no baseline, so no cell is recoloured.
            If lastSt Is Nothing Then
                Return
            End If

            ' A key present in the baseline is compared by value. A key missing from the baseline
            ' counts as changed, so newly added items are always highlighted.
            If lastSt.DataDictionary.ContainsKey(evalKey) Then
                ' The current value is read from the document's table, which the caller refreshed,
                ' not from a copy.
                If _document.SelfEvaluationTableBuilding.DataDictionary(evalKey) <> lastSt.DataDictionary(evalKey) Then

                    ' Only cells whose value differs receive the modified back and font colours;
                    ' equal values keep the colours set earlier.
                    exsheet.Cell(cellkey).Attr.BackColor = _modifiedCellBackColor
                    exsheet.Cell(cellkey).Attr.FontColor = _modifiedCellForeColor
                End If
            Else
                ' Missing-baseline case: the same modified colours as a real difference.
                exsheet.Cell(cellkey).Attr.BackColor = _modifiedCellBackColor
                exsheet.Cell(cellkey).Attr.FontColor = _modifiedCellForeColor
            End If


        End Sub

        ''' <summary>
        ''' 仮想エクセルワークシートオブジェクトを更新する (住戸部分)
        ''' </summary>
        ''' <param name="exsheet"></param>
        ''' <param name="lastSt"></param>
        ''' <param name="nowSt"></param>
        ''' <param name="evalKey"></param>
        ''' <param name="cellkey"></param>
        ''' <remarks></remarks>
        Private Sub forCheckPrintUnits(ByVal exsheet As Belsara.VirtualExcel.ExcelSheet, ByVal lastSt As SelfEvaluationTable, ByVal nowSt As SelfEvaluationTable, ByVal evalKey As SelfEvaluationItemKeys, ByVal cellkey As CellKeys, ByVal rowOffset As Integer)

            '対象ワークページ
            Dim workpage As WorkPageKeys
            '対象ドキュメントグループ
            Dim docGroup As GroupDocumentBase
            '今回の住戸が変更理由のある区画に含まれるか
            Dim isModifiedGroup As Boolean = False

            '前回と今回を比較して変更があった場合
            Dim isCellchange As Boolean

            ' Maps the item to the work page it belongs to, then the document indexer returns that
            ' page's group document.
            workpage = nowSt.GetWorkPageKeyFromSelfEvaluationItemKey(evalKey)
            ' May be Nothing, which the following test handles by skipping the group scan.
            docGroup = Me._document(workpage)

            ' Scans the page's groups for one that contains this unit and carries a modify reason
            ' other than None. Such a unit gets the lighter highlight even when its value did not
            ' change.
            If Not docGroup Is Nothing AndAlso docGroup.Groups.Count > 0 Then

                For Each grp As Group In _document(workpage).Groups
                    ' Groups with no ModifyReasons list, or that do not contain this room, are
                    ' skipped.
                    If Not grp.ModifyReasons Is Nothing AndAlso grp.UnitList.Contains(nowSt.Room) Then

                        For Each Reason As Belsara.DocumentObjects.GroupModifyReason In grp.ModifyReasons
                            '変更内容を確認する
                            If Reason.ModifyReason <> GroupModifyReasonKeys.None Then
                                '対象なのでループを抜ける。理由なしの場合変更なしで処理する
                                isModifiedGroup = True
                                ' One real reason is enough; later reasons in the same group are
                                ' not examined.
                                Exit For
                            End If
                        Next

                    End If
                    ' Stops scanning further groups once any matching group is found.
                    If isModifiedGroup = True Then
                        ' Leaves the outer group loop as soon as a reason has been found.
                        Exit For
                    End If
                Next

            End If


            '初期化
            isCellchange = False

            ' Without a baseline table, isCellchange stays False. The lighter group highlight
            ' below can still apply.
            If Not lastSt Is Nothing Then
                ' A missing baseline key is treated as a change, matching the building-side rule.
                If lastSt.DataDictionary.ContainsKey(evalKey) Then
                    ' Compares the stored values of the current and baseline tables for this item
                    ' key.
                    If nowSt.DataDictionary(evalKey) <> lastSt.DataDictionary(evalKey) Then
                        '前回と比較
                        isCellchange = True
                    End If
                Else
                    '大元のデータがない場合
                    '2008/11/13 変更は全部対象
                    isCellchange = True
                End If
            End If

            ' A real change takes priority over the group highlight; the two colour schemes are
            ' exclusive.
            If isCellchange Then
                ''背景色とフォント色を指定して、印刷する
                For i As Integer = 0 To nowSt.Room.Floors.Length - 1
                    ' Colours one row per floor from rowOffset down. For example, a 2-floor unit
                    ' at offset 5 colours offsets 5 and 6 in that column.
                    exsheet.Cell(cellkey, rowOffset + i, 0).Attr.BackColor = _modifiedCellBackColor
                    ' The font colour changes together with the back colour for changed values.
                    exsheet.Cell(cellkey, rowOffset + i, 0).Attr.FontColor = _modifiedCellForeColor
                Next
            Else
                ' Unchanged value in a group that has a modify reason: light back colour with the
                ' normal font colour.
                If isModifiedGroup Then
                    ' 今回訂正された項目なのでカラーにする。
                    '背景色のみを指定して印刷する
                    For i As Integer = 0 To nowSt.Room.Floors.Length - 1
                        ' Lighter back colour marks cells in a corrected area without a value
                        ' change.
                        exsheet.Cell(cellkey, rowOffset + i, 0).Attr.BackColor = _lightmodifiedBackColor
                        ' The font colour is forced back to normal in case an earlier pass set the
                        ' modified font colour.
                        exsheet.Cell(cellkey, rowOffset + i, 0).Attr.FontColor = _normalCellForeColor
                    Next
                End If
            End If
        End Sub

        ''' <summary>
        ''' 仮想エクセルワークシートオブジェクトを更新する（住戸情報）
        ''' </summary>
        ''' <param name="exSheet">更新する対象のシート</param>
        ''' <remarks></remarks>
        Private Sub partUnit(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet)

            ' Row capacity of the current page: the first-page value for page 1, the later-page
            ' value after that.
            Dim recordsOfPage As Integer

            ' Baseline table for the current room in check mode; it stays Nothing outside check
            ' mode.
            Dim stU As SelfEvaluationTable
            ' Rows used so far below the unit-number row. Every unit write uses this as its row
            ' offset from the cell key.
            Dim rowOffset As Integer = 0

            ' Count of printed units; the next unit's displayed number is this plus 1.
            Dim unitCount As Integer
            ' Current page number, starting at 1. It only decides which capacity applies.
            Dim withBreak As Integer
            ' Sheet row of the first unit, taken from the unit-number key.
            Dim rowBase As Integer

            '一ページ目の上限
            rowBase = exSheet.GetRow(CellKeys.住戸番号)

            '出力履歴
            unitCount = 0
            ' Incremented at each page break, so any value above 1 selects the later-page
            ' capacity.
            withBreak = 1 'ページカウント
            ' XlBook positions are used one less than the sheet's GetRow and GetCol values
            ' throughout. This one is the column just left of the number column, the left edge for
            ' row borders.
            Dim recordRowLast As Integer 'ナンバーの一番左の罫線のライン
            ' Right edge column for row borders, paired with recordRowLast in every XlBook.Pos
            ' range.
            Dim bdColumn As Integer
            ' Left edge in XlBook terms, one less than the number column's sheet column.
            recordRowLast = exSheet.GetCol(CellKeys.ナンバー) - 1
            ' Right edge in XlBook terms, one less than the last security column.
            bdColumn = exSheet.GetCol(CellKeys.防犯_開口部区分_c) - 1
            ' Rows used on the current page; reset to 0 at each page break.
            Dim wRowCounter As Integer

            ' Starts at 0 because no unit rows have been placed on the first page yet.
            wRowCounter = 0 '現在までの日誌の出力個数'
            ' Sheet rows where page breaks are inserted after all units are placed.
            Dim wBreaks As New List(Of Integer)

            ' Set when a unit took an extra row for long escape-equipment text. The next break row
            ' is then moved down by one.
            Dim flgPageBrk As Boolean


            'ページ割りテキストを見つけて、区切り
            _recordsOfPage1 = exSheet.GetRow(CellKeys.tailOfPage) - rowBase
            ' Later pages hold 15 more rows than page one; with the example above, 50.
            _recordsOfPage2 = _recordsOfPage1 + _otherAreaCount

            ' No unit has taken an extra row yet.
            flgPageBrk = False

            Dim unitList As IEnumerable(Of DiagramRoom)
            ' Units are listed by unit number or by type name, depending on the project's room
            ' order setting.
            If Me._document.Properties.RoomOrderType = RoomOrderTypeKeys.住戸番号 Then
                ' Ordering by unit number.
                unitList = Me._document.DiagramRoot.Rooms.ToOrderItems()

            Else
                ' Any other order setting sorts by type name.
                unitList = Me._document.DiagramRoot.Rooms.ToOrderByTypeNameItems()
            End If


            ' Scratch column and row values reused by each header-shading block below.
            Dim DrawBuffer As Integer
            ' Scratch end column for ranges that span several columns.
            Dim DrawBuffer4 As Integer
            ' Scratch row for header shading, set from the item's value row.
            Dim DrawBuffer9 As Integer

            ' Reset to 0 before any block assigns it.
            DrawBuffer = 0
            DrawBuffer4 = 0
            DrawBuffer9 = 0

            ' Gray for items not selected, the same colour partBuilding uses.
            Dim normal As ExcelCreator.xlColor = xlColor.Light_Gray

            '2
            If _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_1) = False AndAlso _
                            _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_2) = False AndAlso _
                                            _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_3) = False AndAlso _
                                                            _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_4) = False AndAlso _
                                                                            _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_7) = False Then
                ' All five fire items are unselected here, so the row 5 above the first fire value
                ' is shaded across every fire column.
                DrawBuffer = exSheet.GetCol(CellKeys.火災_感知警報_自住戸)
                ' Right end of the shared fire header band.
                DrawBuffer4 = exSheet.GetCol(CellKeys.火災_耐火等級)
                ' Five rows above the value row reaches the shared group header, above the
                ' per-item header rows.
                DrawBuffer9 = exSheet.GetRow(CellKeys.火災_感知警報_自住戸) - 5

                ' Shades one row from the first fire column through the fire-resistance column.
                For i As Integer = DrawBuffer To DrawBuffer4
                    ' One cell per column on the shared header row.
                    exSheet.Cell(DrawBuffer9, i).Attr.BackColor = normal
                Next

            End If


            ' From here, each unselected item shades the 4 header rows directly above its value
            ' cells.
            If _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_1) = False Then
                ' Single-column item: only its own column is shaded.
                DrawBuffer = exSheet.GetCol(CellKeys.火災_感知警報_自住戸)
                ' The value row; the loop steps 1 to 4 rows above it.
                DrawBuffer9 = exSheet.GetRow(CellKeys.火災_感知警報_自住戸)

                ' Four header rows above the value row.
                For i As Integer = 1 To 4
                    ' Only the back colour changes, so header text stays readable.
                    exSheet.Cell(DrawBuffer9 - i, DrawBuffer).Attr.BackColor = normal

                Next
            End If

            ' Same 4-row header shading for item 2.2.
            If _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_2) = False Then
                ' Column of the other-unit alarm item.
                DrawBuffer = exSheet.GetCol(CellKeys.火災_感知警報_他住戸)
                ' Value row of the other-unit alarm item.
                DrawBuffer9 = exSheet.GetRow(CellKeys.火災_感知警報_他住戸)

                ' Four header rows above the value row.
                For i As Integer = 1 To 4
                    ' Shades one header cell per step.
                    exSheet.Cell(DrawBuffer9 - i, DrawBuffer).Attr.BackColor = normal

                Next
            End If

            ' Item 2.3 spans three columns, so the shading covers a 4-row by 3-column block.
            If _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_3) = False Then
                ' Left end of the evacuation columns.
                DrawBuffer = exSheet.GetCol(CellKeys.火災_避難_排煙形式)
                ' Right end of the evacuation columns.
                DrawBuffer4 = exSheet.GetCol(CellKeys.火災_避難_耐火等級)
                ' Value row; headers sit 1 to 4 rows above.
                DrawBuffer9 = exSheet.GetRow(CellKeys.火災_避難_排煙形式)
                ' Outer loop over the item's columns.
                For j As Integer = DrawBuffer To DrawBuffer4
                    ' Inner loop over the four header rows.
                    For i As Integer = 1 To 4
                        ' One header cell per column and row pair.
                        exSheet.Cell(DrawBuffer9 - i, j).Attr.BackColor = normal

                    Next
                Next
            End If

            ' Item 2.4 spans four columns, from direct stair/balcony through the other column.
            If _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_4) = False Then
                ' Left end of the escape columns.
                DrawBuffer = exSheet.GetCol(CellKeys.火災_脱出_直通階段バルコニー)
                ' Right end of the escape columns.
                DrawBuffer4 = exSheet.GetCol(CellKeys.火災_脱出_その他)
                ' Value row for the escape columns.
                DrawBuffer9 = exSheet.GetRow(CellKeys.火災_脱出_直通階段バルコニー)
                ' Outer loop over the escape columns.
                For j As Integer = DrawBuffer To DrawBuffer4
                    ' Four header rows above the value row.
                    For i As Integer = 1 To 4
                        ' Shades each header cell of the escape block.
                        exSheet.Cell(DrawBuffer9 - i, j).Attr.BackColor = normal

                    Next
                Next
            End If

            ' Single fire-resistance column, shaded in its 4 header rows.
            If _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_7) = False Then
                ' Column of the fire-resistance item.
                DrawBuffer = exSheet.GetCol(CellKeys.火災_耐火等級)
                ' Value row of the fire-resistance item.
                DrawBuffer9 = exSheet.GetRow(CellKeys.火災_耐火等級)

                ' Four header rows above the value row.
                For i As Integer = 1 To 4
                    ' Shades one header cell per step.
                    exSheet.Cell(DrawBuffer9 - i, DrawBuffer).Attr.BackColor = normal

                Next
            End If

            '4.4
            If _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.維持4_4) = False Then
                ' Item 4.4 covers five columns, from floor through wall/column presence.
                DrawBuffer = exSheet.GetCol(CellKeys.更新_階)
                ' Right end of the 4.4 columns.
                DrawBuffer4 = exSheet.GetCol(CellKeys.更新_壁柱有無)
                ' Value row of the 4.4 columns.
                DrawBuffer9 = exSheet.GetRow(CellKeys.更新_階)
                ' Outer loop over the 4.4 columns.
                For j As Integer = DrawBuffer To DrawBuffer4
                    ' Four header rows above the value row.
                    For i As Integer = 1 To 4
                        ' Shades each header cell of the 4.4 block.
                        exSheet.Cell(DrawBuffer9 - i, j).Attr.BackColor = normal

                    Next
                Next
            End If

            '5.1
            If _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.温熱5_1) = False Then
                ' Single column for item 5.1.
                DrawBuffer = exSheet.GetCol(CellKeys.温熱_等級)
                ' Value row for item 5.1.
                DrawBuffer9 = exSheet.GetRow(CellKeys.温熱_等級)

                ' Four header rows above the value row.
                For i As Integer = 1 To 4
                    ' Shades one header cell per step.
                    exSheet.Cell(DrawBuffer9 - i, DrawBuffer).Attr.BackColor = normal

                Next
            End If
            '5.2
            If _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.温熱5_2) = False Then
                ' Single column for item 5.2.
                DrawBuffer = exSheet.GetCol(CellKeys.温熱_一次エネ)
                ' Value row for item 5.2.
                DrawBuffer9 = exSheet.GetRow(CellKeys.温熱_一次エネ)

                ' Four header rows above the value row.
                For i As Integer = 1 To 4
                    ' Shades one header cell per step.
                    exSheet.Cell(DrawBuffer9 - i, DrawBuffer).Attr.BackColor = normal

                Next
            End If

            '6.1
            If _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.空気6_1) = False AndAlso _
                            _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.空気6_2) = False Then
                ' With both 6.1 and 6.2 unselected, the shared air-quality header 5 rows up is
                ' shaded across all 13 air columns.
                DrawBuffer = exSheet.GetCol(CellKeys.空気_ホルム_製材等)
                ' Right end of the shared air-quality band.
                DrawBuffer4 = exSheet.GetCol(CellKeys.空気_換気_台所_窓)
                ' Five rows up reaches the shared air-quality header row.
                DrawBuffer9 = exSheet.GetRow(CellKeys.空気_ホルム_製材等) - 5

                ' One row across every air column.
                For i As Integer = DrawBuffer To DrawBuffer4
                    ' Shades one cell per column on the shared header row.
                    exSheet.Cell(DrawBuffer9, i).Attr.BackColor = normal
                Next

            End If

            ' Item 6.1 uses formaldehyde columns from sawn timber through above-ceiling.
            If _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.空気6_1) = False Then

                ' Left end of the formaldehyde columns.
                DrawBuffer = exSheet.GetCol(CellKeys.空気_ホルム_製材等)
                ' Right end of the formaldehyde columns.
                DrawBuffer4 = exSheet.GetCol(CellKeys.空気_ホルム_天井裏等)
                ' Value row of the formaldehyde columns.
                DrawBuffer9 = exSheet.GetRow(CellKeys.空気_ホルム_製材等)
                ' Outer loop over the formaldehyde columns.
                For j As Integer = DrawBuffer To DrawBuffer4
                    ' Four header rows above the value row.
                    For i As Integer = 1 To 4
                        ' Shades each header cell of the formaldehyde block.
                        exSheet.Cell(DrawBuffer9 - i, j).Attr.BackColor = normal

                    Next
                Next

            End If
            ' Item 6.2 uses ventilation columns from living-room mechanical through kitchen
            ' window.
            If _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.空気6_2) = False Then

                ' Left end of the ventilation columns.
                DrawBuffer = exSheet.GetCol(CellKeys.空気_換気_居室_機械換気)
                ' Right end of the ventilation columns.
                DrawBuffer4 = exSheet.GetCol(CellKeys.空気_換気_台所_窓)
                ' Value row of the ventilation columns.
                DrawBuffer9 = exSheet.GetRow(CellKeys.空気_換気_居室_機械換気)
                ' Outer loop over the ventilation columns.
                For j As Integer = DrawBuffer To DrawBuffer4
                    ' Four header rows above the value row.
                    For i As Integer = 1 To 4
                        ' Shades each header cell of the ventilation block.
                        exSheet.Cell(DrawBuffer9 - i, j).Attr.BackColor = normal

                    Next
                Next

            End If

            '7.1
            If _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.光視7_1) = False Then
                ' Item 7.1 has no separate shared-header block, so its shading reaches 5 rows up
                ' instead of 4.
                DrawBuffer = exSheet.GetCol(CellKeys.光視_単純開口率)
                ' Right end of the 7.1 columns.
                DrawBuffer4 = exSheet.GetCol(CellKeys.光視_方位別開口比_真上)
                ' Value row of the 7.1 columns.
                DrawBuffer9 = exSheet.GetRow(CellKeys.光視_単純開口率)
                ' Outer loop over the 7.1 columns.
                For j As Integer = DrawBuffer To DrawBuffer4
                    ' Five rows, one more than most items.
                    For i As Integer = 1 To 5
                        ' Shades each header cell of the 7.1 block.
                        exSheet.Cell(DrawBuffer9 - i, j).Attr.BackColor = normal

                    Next
                Next

            End If

            '9.1
            If _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.高齢9_1) = False AndAlso _
                            _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.高齢9_2) = False Then

                ' With both elderly items unselected, the shared header 5 rows up is shaded
                ' between their two columns.
                DrawBuffer = exSheet.GetCol(CellKeys.高齢者_専用)
                ' Right end of the shared elderly band.
                DrawBuffer4 = exSheet.GetCol(CellKeys.高齢者_共用)
                ' Five rows up reaches the shared elderly header row.
                DrawBuffer9 = exSheet.GetRow(CellKeys.高齢者_専用) - 5

                ' One row across both elderly columns.
                For i As Integer = DrawBuffer To DrawBuffer4
                    ' Shades one cell per column on the shared header row.
                    exSheet.Cell(DrawBuffer9, i).Attr.BackColor = normal
                Next

            End If

            ' Private-area elderly item, shaded in its 4 header rows.
            If _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.高齢9_1) = False Then
                ' Column of the private-area elderly item.
                DrawBuffer = exSheet.GetCol(CellKeys.高齢者_専用)
                ' Value row of the private-area elderly item.
                DrawBuffer9 = exSheet.GetRow(CellKeys.高齢者_専用)

                ' Four header rows above the value row.
                For i As Integer = 1 To 4
                    ' Shades one header cell per step.
                    exSheet.Cell(DrawBuffer9 - i, DrawBuffer).Attr.BackColor = normal

                Next
            End If

            ' Common-area elderly item, shaded in its 4 header rows.
            If _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.高齢9_2) = False Then
                ' Column of the common-area elderly item.
                DrawBuffer = exSheet.GetCol(CellKeys.高齢者_共用)
                ' Value row of the common-area elderly item.
                DrawBuffer9 = exSheet.GetRow(CellKeys.高齢者_共用)

                ' Four header rows above the value row.
                For i As Integer = 1 To 4
                    ' Shades one header cell per step.
                    exSheet.Cell(DrawBuffer9 - i, DrawBuffer).Attr.BackColor = normal

                Next
            End If

            '10.1
            If _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.防犯10_1) = False Then
                ' Security item 10.1 covers seven columns, from floor through opening class c,
                ' with 5 header rows.
                DrawBuffer = exSheet.GetCol(CellKeys.防犯_階)
                ' Right end of the security columns.
                DrawBuffer4 = exSheet.GetCol(CellKeys.防犯_開口部区分_c)
                ' Value row of the security columns.
                DrawBuffer9 = exSheet.GetRow(CellKeys.防犯_階)
                ' Outer loop over the security columns.
                For j As Integer = DrawBuffer To DrawBuffer4
                    ' Five header rows, like item 7.1.
                    For i As Integer = 1 To 5
                        ' Shades each header cell of the security block.
                        exSheet.Cell(DrawBuffer9 - i, j).Attr.BackColor = normal

                    Next
                Next


            End If
            'backup version work
            stU = Nothing


            '各要素の前回と今回のjudgeしたものを保持するdictionary
            'cellkeyと判断をする項目
            'セルキーリスト。forCheck判断印刷用
            Dim beforeJudgeChangedList As New Dictionary(Of CellKeys, SelfEvaluationItemKeys)


            ' Copied rows are cleared from column 1 through this column, the last security column.
            Dim colBorder As Integer = exSheet.GetCol(CellKeys.防犯_開口部区分_c)
            '   /// 区画追加対応 12.39.1 ->

            For Each room As DiagramRoom In unitList
                ' Invalid units are skipped entirely: they use no rows and get no number.
                If room.IsValidUnit Then

                    ' Only check runs look up a per-room baseline; otherwise stU stays Nothing and
                    ' only group highlights can apply.
                    If Me._document.Properties.IsForCheck Then

                        ' Same mode rule as the building baseline: last tables for new projects,
                        ' backup tables otherwise.
                        If Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then
                            ' The last saved tables are searched for this room.
                            stU = Me._document.LastSelfEvaluationTables.Find(room)
                        Else
                            ' The backup tables are searched for this room in every non-new mode.
                            stU = Me._document.BackupSelfEvaluationTables.Find(room)
                        End If

                    End If

                    '変更対象区画の住戸を印字 2008/12/11
                    Dim printEnabled As Boolean = True
                    ' In change mode, only units whose text matches a ModifyRoom's CurrentRoom
                    ' text are printed. Other units neither use rows nor advance the number.
                    If Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                        ' Change mode starts with printing off and turns it on only for a match.
                        printEnabled = False
                        ' Each ModifyRoom is checked until a match is found.
                        For Each modroom As ModifyRoom In Me._document.ModifyRooms
                            ' ModifyRooms without a CurrentRoom are skipped.
                            If Not modroom.CurrentRoom Is Nothing Then
                                ' Matching is by the room's text.
                                If room.Text = modroom.CurrentRoom.Text Then
                                    ' A single match is enough to print the unit.
                                    printEnabled = True
                                    ' Stops searching once a match is found.
                                    Exit For
                                End If
                            End If
                        Next
                    End If

                    ' The page-capacity check and all row placement happen only for units that
                    ' will be printed.
                    If printEnabled Then
                        ' XX かつ、1ページ目の場合の判断も加える。2008/11/11

                        If withBreak = 1 Then
                            ' Page 1 uses the smaller first-page capacity.
                            recordsOfPage = _recordsOfPage1
                        Else
                            ' Every page after the first uses capacity plus 15.
                            recordsOfPage = _recordsOfPage2
                        End If

                        ' One row per floor; the copy blocks below add rows for floors 2 to 4.
                        Dim rowOfThisUnit As Integer '現在の住戸、タイプの行数　新しくロックがかかるリミットを求める基礎
                        ' Floors.Count drives both the extra rows and how many rows later
                        ' colouring covers.
                        rowOfThisUnit = room.Floors.Count

                        '現在の行数に今回で出力する行数を加え、しきい値を越えた場合、改ページ
                        If wRowCounter + (rowOfThisUnit - 1) > recordsOfPage Then
                            'ページの底に罫線
                            exSheet.XlBook.Pos(recordRowLast, exSheet.GetRow(CellKeys.住戸番号) + rowOffset - 1 - (rowOfThisUnit - 1), bdColumn, exSheet.GetRow(CellKeys.住戸番号) + rowOffset - 1 - (rowOfThisUnit - 1)).Attr.LineBottom = xlLineStyle.LineBottomThin
                            ' Reached when the unit's extra floor rows would push past the
                            ' capacity. For example, capacity 35, 34 rows used and a 3-floor unit:
                            ' 34 + 2 = 36 > 35, so a break is recorded before this unit.
                            withBreak += 1

                            '' 2007/11/13 区画名が次のページの最初の行に印刷されなかった件. （ロックの設定は、この処理の上に移動すること）
                            If flgPageBrk Then
                                ' The break row is the sheet row where this unit starts, one row
                                ' later when the previous unit took an extra text row.
                                wBreaks.Add(exSheet.GetRow(CellKeys.住戸番号) + rowOffset - (rowOfThisUnit - 1) + 1)
                                ' The one-row adjustment is used once, then cleared.
                                flgPageBrk = False
                            Else
                                ' Normal case: the break lands on this unit's first row.
                                wBreaks.Add(exSheet.GetRow(CellKeys.住戸番号) + rowOffset - (rowOfThisUnit - 1))
                            End If


                            '次の塗になったので、リセット
                            wRowCounter = 0

                            '' 2007/10/31 dev 13.03.1 完了 区画名をページをまたがないようにするための改修案L // 区画名
                            'ここで空行を作る必要は無い
                        End If
                        ' Every unit after the first gets a copy of the first unit's row as its
                        ' formatted template. Values and colours are then cleared so the first
                        ' unit's content and highlights are not duplicated.
                        If rowOffset > 0 Then
                            '用紙が始まるときのみ
                            '書式設定した領域で選択行を挿入
                            exSheet.XlBook.RowCopy(rowBase - 1, rowBase + rowOffset - 1)
                            '範囲を指定しなおす(行の挿入後)

                            For i As Integer = 1 To colBorder
                                ' Clears columns 1 to colBorder of the new row.
                                exSheet.SetValueByAddress(rowBase + rowOffset, i, "")
                                ' Resets the back colour copied from the first unit's row.
                                exSheet.Cell(rowBase + rowOffset, i).Attr.BackColor = _normalCellBackColor
                                ' Resets the font colour copied from the first unit's row.
                                exSheet.Cell(rowBase + rowOffset, i).Attr.FontColor = _normalCellForeColor
                            Next

                            ' The copied top border is removed; rows inside the list are divided
                            ' by a dashed bottom line.
                            exSheet.XlBook.Pos(recordRowLast, rowBase + rowOffset - 1, bdColumn, rowBase + rowOffset - 1).Attr.LineTop = xlLineStyle.LineNone
                            ' Dashed bottom line across the bordered columns of the new row.
                            exSheet.XlBook.Pos(recordRowLast, rowBase + rowOffset - 1, bdColumn, rowBase + rowOffset - 1).Attr.LineBottom = xlLineStyle.LineBottomDash

                        End If
                        '行の中のすべてのフォーマットを7フォントにする
                        exSheet.XlBook.Pos(recordRowLast, rowBase + rowOffset - 1, bdColumn, rowBase + rowOffset - 1).Attr.FontPoint = 7

                        'ナンバー  9.2.4
                        exSheet.SetValue(CellKeys.ナンバー, rowOffset, 0, (unitCount + 1).ToString)
                        'タイプ  
                        exSheet.SetValue(CellKeys.タイプ, rowOffset, 0, room.DerivedPlanTypeName)
                        '住戸
                        exSheet.SetValue(CellKeys.住戸番号, rowOffset, 0, room.Text)

                        '2008/10/14 複数行の場合に行を追加する
                        Dim blTop As Integer
                        ' blTop and blBottom stay 0 for single-floor units. Otherwise they mark
                        ' the XlBook row span of a multi-floor unit.
                        Dim blBottom As Integer
                        ' 0 means no multi-floor span.
                        blTop = 0
                        ' 0 means no multi-floor span.
                        blBottom = 0
                        ' The second floor row is copied into the next row, the sheet row rowBase
                        ' + rowOffset + 1.
                        If rowOfThisUnit > 1 Then
                            '用紙が始まるときのみ
                            '書式設定した領域で選択行を挿入
                            exSheet.XlBook.RowCopy(rowBase - 1, rowBase + rowOffset)
                            '範囲を指定しなおす(行の挿入後)
                            exSheet.XlBook.Pos(recordRowLast, rowBase + rowOffset, bdColumn, rowBase + rowOffset).Attr.LineTop = xlLineStyle.LineNone
                            ' Dashed separator below the second floor row.
                            exSheet.XlBook.Pos(recordRowLast, rowBase + rowOffset, bdColumn, rowBase + rowOffset).Attr.LineBottom = xlLineStyle.LineBottomDash
                            ' Clears values and colours from columns 1 to colBorder of the second
                            ' floor row.
                            For i As Integer = 1 To colBorder
                                ' Clears the second floor row's value in this column.
                                exSheet.SetValueByAddress(rowBase + rowOffset + 1, i, "")
                                ' Resets the second floor row's back colour.
                                exSheet.Cell(rowBase + rowOffset + 1, i).Attr.BackColor = _normalCellBackColor
                                ' Resets the second floor row's font colour.
                                exSheet.Cell(rowBase + rowOffset + 1, i).Attr.FontColor = _normalCellForeColor
                            Next
                            ' For example, rowBase 20, rowOffset 4 and 2 floors give blTop 23 and
                            ' blBottom 24.
                            blTop = rowBase + rowOffset - 1
                            ' Last XlBook row of a 2-floor unit.
                            blBottom = rowBase + rowOffset
                        End If

                        ' Third floor row, copied and cleared the same way.
                        If rowOfThisUnit > 2 Then
                            '用紙が始まるときのみ
                            '書式設定した領域で選択行を挿入
                            exSheet.XlBook.RowCopy(rowBase - 1, rowBase + rowOffset + 1)
                            '範囲を指定しなおす(行の挿入後)
                            exSheet.XlBook.Pos(recordRowLast, rowBase + rowOffset + 1, bdColumn, rowBase + rowOffset + 1).Attr.LineTop = xlLineStyle.LineNone
                            ' Dashed separator below the third floor row.
                            exSheet.XlBook.Pos(recordRowLast, rowBase + rowOffset + 1, bdColumn, rowBase + rowOffset + 1).Attr.LineBottom = xlLineStyle.LineBottomDash

                            ' Clears columns 1 to colBorder of the third floor row.
                            For i As Integer = 1 To colBorder
                                ' Clears the third floor row's value in this column.
                                exSheet.SetValueByAddress(rowBase + rowOffset + 2, i, "")
                                ' Resets the third floor row's back colour.
                                exSheet.Cell(rowBase + rowOffset + 2, i).Attr.BackColor = _normalCellBackColor
                                ' Resets the third floor row's font colour.
                                exSheet.Cell(rowBase + rowOffset + 2, i).Attr.FontColor = _normalCellForeColor
                            Next
                            ' Same top row as before.
                            blTop = rowBase + rowOffset - 1
                            ' For a 3-floor unit the span ends two rows below the first; for
                            ' example, 23 to 25.
                            blBottom = rowBase + rowOffset + 1
                        End If

                        ' Fourth floor row. No further branches exist, so at most four floor rows
                        ' are created.
                        If rowOfThisUnit > 3 Then
                            '用紙が始まるときのみ
                            '書式設定した領域で選択行を挿入
                            exSheet.XlBook.RowCopy(rowBase - 1, rowBase + rowOffset + 2)
                            '範囲を指定しなおす(行の挿入後)
                            exSheet.XlBook.Pos(recordRowLast, rowBase + rowOffset + 2, bdColumn, rowBase + rowOffset + 2).Attr.LineTop = xlLineStyle.LineNone
                            ' Dashed separator below the fourth floor row.
                            exSheet.XlBook.Pos(recordRowLast, rowBase + rowOffset + 2, bdColumn, rowBase + rowOffset + 2).Attr.LineBottom = xlLineStyle.LineBottomDash

                            ' Clears columns 1 to colBorder of the fourth floor row.
                            For i As Integer = 1 To colBorder
                                ' Clears the fourth floor row's value in this column.
                                exSheet.SetValueByAddress(rowBase + rowOffset + 3, i, "")
                                ' Resets the fourth floor row's back colour.
                                exSheet.Cell(rowBase + rowOffset + 3, i).Attr.BackColor = _normalCellBackColor
                                ' Resets the fourth floor row's font colour.
                                exSheet.Cell(rowBase + rowOffset + 3, i).Attr.FontColor = _normalCellForeColor
                            Next
                            ' Same top row as before.
                            blTop = rowBase + rowOffset - 1
                            ' For a 4-floor unit the span covers four XlBook rows.
                            blBottom = rowBase + rowOffset + 2
                        End If

                        ' For multi-floor units, dashed lines between floor rows are removed in
                        ' columns holding one value per unit. The block then reads as one cell,
                        ' while the per-floor 4.4 and security columns keep their separators.
                        If blTop <> 0 Then
                            '色付きボーダー
                            For i As Integer = 0 To exSheet.GetCol(CellKeys.火災_耐火等級) - 1
                                ' Covers every column from 0 up to just before the fire-resistance
                                ' column.
                                exSheet.XlBook.Pos(i, blTop, i, blBottom - 1).Attr.LineBottom = xlLineStyle.LineNone
                            Next

                            ' Thermal through elderly columns, in XlBook terms.
                            For i As Integer = exSheet.GetCol(CellKeys.温熱_等級) - 1 To exSheet.GetCol(CellKeys.高齢者_共用) - 1
                                ' Removes inner separators in the thermal through elderly columns.
                                exSheet.XlBook.Pos(i, blTop, i, blBottom - 1).Attr.LineBottom = xlLineStyle.LineNone
                            Next

                            ' The private-piping column is treated the same way.
                            Dim l As Integer = exSheet.GetCol(CellKeys.維持_専用配管) - 1
                            ' Removes inner separators in the private-piping column.
                            exSheet.XlBook.Pos(l, blTop, l, blBottom - 1).Attr.LineBottom = xlLineStyle.LineNone
                        End If
                        ' Rows this unit's base line occupies: 1 normally, 2 when the escape text
                        ' needs an extra row.
                        Dim testW As Integer = 1
                        ' Current table for the room. When it is Nothing, nothing is written and
                        ' the unit advances rowOffset only by testW.
                        Dim tempStU = _document.SelfEvaluationTables.Find(room)

                        ' All value writing and comparing depends on the current table being
                        ' found.
                        If Not tempStU Is Nothing Then

                            '区画追加対応 12.39.1 -> 

                            Dim tmpstring As String = ""
                            ' Holds the newline count of the current escape field.
                            Dim tmpint As Integer = 0
                            ' Holds the larger of the two escape fields' newline counts.
                            Dim tmpline As Integer = 0
                            ' Escape-equipment text for the newline count.
                            tmpstring = tempStU.GetValue(SelfEvaluationItemKeys.火災_脱出_避難器具)
                            ' Counts newline occurrences; for example, three lines give 2.
                            tmpint = findChars(tmpstring, vbNewLine)
                            ' Starts the maximum with the escape-equipment count.
                            tmpline = tmpint

                            ' The other escape text is checked as well.
                            tmpstring = tempStU.GetValue(SelfEvaluationItemKeys.火災_脱出_その他)
                            ' Newline count of the other escape text.
                            tmpint = findChars(tmpstring, vbNewLine)
                            ' Keeps the larger count of the two fields.
                            If tmpline < tmpint Then
                                tmpline = tmpint
                            End If


                            ' More than 2 newlines (4 or more lines) in either escape field adds a
                            ' second row that is vertically merged per column.
                            If tmpline > 2 Then
                                ' The base line now takes two rows.
                                testW = 2
                                ' Tells the next break calculation to move one row down.
                                flgPageBrk = True

                                '書式設定した領域で選択行を挿入
                                exSheet.XlBook.RowCopy(rowBase - 1, rowBase + rowOffset)
                                '範囲を指定しなおす(行の挿入後)

                                exSheet.XlBook.Pos(recordRowLast, rowBase + rowOffset, bdColumn, rowBase + rowOffset).Attr.LineTop = xlLineStyle.LineNone
                                ' Dashed separator below the added text row.
                                exSheet.XlBook.Pos(recordRowLast, rowBase + rowOffset, bdColumn, rowBase + rowOffset).Attr.LineBottom = xlLineStyle.LineBottomDash

                                ' Starts at column 0, unlike the other clearing loops, which start
                                ' at 1.
                                For i As Integer = 0 To colBorder
                                    ' Clears the added row's value in this column.
                                    exSheet.SetValueByAddress(rowBase + rowOffset + 1, i, "")
                                    ' Joins the unit's row and the added row in each column.
                                    exSheet.XlBook.Pos(i, rowBase + rowOffset - 1, i, rowBase + rowOffset).Attr.Joint = True
                                    ' Centres the merged content vertically.
                                    exSheet.XlBook.Pos(i, rowBase + rowOffset - 1, i, rowBase + rowOffset).Attr.PosVert = ExcelCreator.xlPosVert.PosVertCenter
                                Next

                            End If

                            ''''''''''''''''
                            ' 開口部のチェックボックスのon/off印刷

                            If room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_1).Selected = True Then
                                ' Per-unit selection comes from the room's own states, not the
                                ' document-level flags used for the headers.
                                exSheet.SetValue(CellKeys.火災_感知警報_自住戸, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.火災_感知警報_自住戸))

                            Else

                                ' Shades every floor row of the column when the item is not
                                ' selected for this room.
                                For i As Integer = 0 To rowOfThisUnit - 1
                                    ' One cell per floor row.
                                    exSheet.Cell(CellKeys.火災_感知警報_自住戸, rowOffset + i, 0).Attr.BackColor = normal

                                Next
                            End If

                            If Me._document.Properties.IsForCheck Then
                                ' Compares this unit's value against the room's baseline and group
                                ' reasons.
                                forCheckPrintUnits(exSheet, stU, tempStU, SelfEvaluationItemKeys.火災_感知警報_自住戸, CellKeys.火災_感知警報_自住戸, rowOffset)
                            End If


                            ' Other-unit alarm value, written when the room selects item 2.2.
                            If room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_2).Selected = True Then
                                ' Written at the unit's row offset in its column.
                                exSheet.SetValue(CellKeys.火災_感知警報_他住戸, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.火災_感知警報_他住戸))
                            Else
                                ' Shades every floor row of the column when unselected.
                                For i As Integer = 0 To rowOfThisUnit - 1

                                    ' One cell per floor row.
                                    exSheet.Cell(CellKeys.火災_感知警報_他住戸, rowOffset + i, 0).Attr.BackColor = normal

                                Next

                            End If

                            If Me._document.Properties.IsForCheck Then
                                ' Compares the other-unit alarm value.
                                forCheckPrintUnits(exSheet, stU, tempStU, SelfEvaluationItemKeys.火災_感知警報_他住戸, CellKeys.火災_感知警報_他住戸, rowOffset)
                            End If

                            ' Item 2.3 fills three evacuation columns at once.
                            If room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_3).Selected = True Then

                                ' Smoke-exhaust form value.
                                exSheet.SetValue(CellKeys.火災_避難_排煙形式, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.火災_避難_排煙形式))
                                ' Plan-shape value.
                                exSheet.SetValue(CellKeys.火災_避難_平面形状, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.火災_避難_平面形状))
                                ' Fire-resistance grade for evacuation.
                                exSheet.SetValue(CellKeys.火災_避難_耐火等級, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.火災_避難_耐火等級))

                            Else
                                ' Shades all three columns on every floor row.
                                For i As Integer = 0 To rowOfThisUnit - 1

                                    ' Smoke-exhaust column.
                                    exSheet.Cell(CellKeys.火災_避難_排煙形式, rowOffset + i, 0).Attr.BackColor = normal
                                    ' Plan-shape column.
                                    exSheet.Cell(CellKeys.火災_避難_平面形状, rowOffset + i, 0).Attr.BackColor = normal
                                    ' Fire-resistance grade column.
                                    exSheet.Cell(CellKeys.火災_避難_耐火等級, rowOffset + i, 0).Attr.BackColor = normal

                                Next

                            End If

                            ' Each column is compared separately, so only differing columns are
                            ' recoloured.
                            If Me._document.Properties.IsForCheck Then
                                ' Compares the smoke-exhaust value.
                                forCheckPrintUnits(exSheet, stU, tempStU, SelfEvaluationItemKeys.火災_避難_排煙形式, CellKeys.火災_避難_排煙形式, rowOffset)
                                ' Compares the plan-shape value.
                                forCheckPrintUnits(exSheet, stU, tempStU, SelfEvaluationItemKeys.火災_避難_平面形状, CellKeys.火災_避難_平面形状, rowOffset)
                                ' Compares the fire-resistance grade value.
                                forCheckPrintUnits(exSheet, stU, tempStU, SelfEvaluationItemKeys.火災_避難_耐火等級, CellKeys.火災_避難_耐火等級, rowOffset)

                            End If

                            ' Item 2.4 fills four escape columns; the last two also get a font
                            ' size matched to their text.
                            If room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_4).Selected = True Then

                                ' Direct stair/balcony value.
                                exSheet.SetValue(CellKeys.火災_脱出_直通階段バルコニー, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.火災_脱出_直通階段バルコニー))
                                ' Adjacent-unit balcony value.
                                exSheet.SetValue(CellKeys.火災_脱出_隣戸バルコニー, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.火災_脱出_隣戸バルコニー))


                                '8月8日　ポイントサイズをセルに応じて変更する
                                Dim tempStr As String = tempStU.GetValue(SelfEvaluationItemKeys.火災_脱出_避難器具)
                                ' Length of the longest CRLF-separated line of the equipment text.
                                Dim tempInt As Integer = getMaxInMultiline(tempStr).Length
                                ' Under 4 characters on the longest line with fewer than 2
                                ' newlines gives 7pt; anything else gives 4pt. For example, "ab" +
                                ' CRLF + "cd" stays at 7pt.
                                If tempInt < 4 Then
                                    ' Fewer than two newlines means at most two lines of text.
                                    If findChars(tempStr, vbNewLine) < 2 Then
                                        ' Column 10 and the unit's XlBook row get the font size.
                                        exSheet.XlBook.Pos(10, rowBase + rowOffset - 1).Attr.FontPoint = 7
                                    Else
                                        ' Short lines but three or more lines of text.
                                        exSheet.XlBook.Pos(10, rowBase + rowOffset - 1).Attr.FontPoint = 4
                                    End If

                                Else
                                    ' A longest line of 4 or more characters.
                                    exSheet.XlBook.Pos(10, rowBase + rowOffset - 1).Attr.FontPoint = 4

                                End If

                                ' The value is written after its font size is set.
                                exSheet.SetValue(CellKeys.火災_脱出_避難器具, rowOffset, 0, tempStr) '***

                                ' Same sizing for the other-escape column, with wider steps.
                                tempStr = tempStU.GetValue(SelfEvaluationItemKeys.火災_脱出_その他)
                                ' Longest line length of the other-escape text.
                                tempInt = getMaxInMultiline(tempStr).Length
                                ' Under 5 characters: 7pt if fewer than 2 newlines, else 4pt. For
                                ' 5 to 8 characters, 5pt; for 9 or more, 4pt. For example, a
                                ' 6-character line gives 5pt.
                                If tempInt < 5 Then
                                    ' At most two lines of text.
                                    If findChars(tempStr, vbNewLine) < 2 Then
                                        ' Column 11 gets 7pt.
                                        exSheet.XlBook.Pos(11, rowBase + rowOffset - 1).Attr.FontPoint = 7
                                    Else
                                        ' Three or more short lines.
                                        exSheet.XlBook.Pos(11, rowBase + rowOffset - 1).Attr.FontPoint = 4

                                    End If
                                ElseIf tempInt < 9 Then
                                    ' A longest line of 5 to 8 characters.
                                    exSheet.XlBook.Pos(11, rowBase + rowOffset - 1).Attr.FontPoint = 5
                                Else
                                    ' A longest line of 9 or more characters.
                                    exSheet.XlBook.Pos(11, rowBase + rowOffset - 1).Attr.FontPoint = 4
                                End If
                                ' The value is written after its font size is set.
                                exSheet.SetValue(CellKeys.火災_脱出_その他, rowOffset, 0, tempStr) '***
                            Else
                                ' Shades all four escape columns on every floor row.
                                For i As Integer = 0 To rowOfThisUnit - 1

                                    ' Direct stair/balcony column.
                                    exSheet.Cell(CellKeys.火災_脱出_直通階段バルコニー, rowOffset + i, 0).Attr.BackColor = normal
                                    ' Adjacent-unit balcony column.
                                    exSheet.Cell(CellKeys.火災_脱出_隣戸バルコニー, rowOffset + i, 0).Attr.BackColor = normal
                                    ' Escape-equipment column.
                                    exSheet.Cell(CellKeys.火災_脱出_避難器具, rowOffset + i, 0).Attr.BackColor = normal
                                    ' Other-escape column.
                                    exSheet.Cell(CellKeys.火災_脱出_その他, rowOffset + i, 0).Attr.BackColor = normal


                                Next

                            End If

                            ' Each of the four escape columns is compared separately.
                            If Me._document.Properties.IsForCheck Then
                                ' Compares the direct stair/balcony value.
                                forCheckPrintUnits(exSheet, stU, tempStU, SelfEvaluationItemKeys.火災_脱出_直通階段バルコニー, CellKeys.火災_脱出_直通階段バルコニー, rowOffset)
                                ' Compares the adjacent-unit balcony value.
                                forCheckPrintUnits(exSheet, stU, tempStU, SelfEvaluationItemKeys.火災_脱出_隣戸バルコニー, CellKeys.火災_脱出_隣戸バルコニー, rowOffset)
                                ' Compares the escape-equipment value.
                                forCheckPrintUnits(exSheet, stU, tempStU, SelfEvaluationItemKeys.火災_脱出_避難器具, CellKeys.火災_脱出_避難器具, rowOffset)
                                ' Compares the other-escape value.
                                forCheckPrintUnits(exSheet, stU, tempStU, SelfEvaluationItemKeys.火災_脱出_その他, CellKeys.火災_脱出_その他, rowOffset)
                            End If

                            ' Fire-resistance grade is written when the room selects item 2.7.
                            If room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_7).Selected = True Then

                                ' Written at the unit's row offset.
                                exSheet.SetValue(CellKeys.火災_耐火等級, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.火災_耐火等級))
                            Else

                                ' Shades every floor row of the column when unselected.
                                For i As Integer = 0 To rowOfThisUnit - 1

                                    ' One cell per floor row.
                                    exSheet.Cell(CellKeys.火災_耐火等級, rowOffset + i, 0).Attr.BackColor = normal
                                Next

                            End If

                            If Me._document.Properties.IsForCheck Then
                                ' Compares the fire-resistance grade.
                                forCheckPrintUnits(exSheet, stU, tempStU, SelfEvaluationItemKeys.火災_耐火等級, CellKeys.火災_耐火等級, rowOffset)
                            End If

                            ' Private piping has no selection check; it is always written.
                            exSheet.SetValue(CellKeys.維持_専用配管, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.維持_専用配管))
                            ' Private piping is still compared in check runs.
                            If Me._document.Properties.IsForCheck Then


                                ' Compares the private-piping value.
                                Me.forCheckPrintUnits(exSheet, stU, tempStU, SelfEvaluationItemKeys.維持_専用配管, CellKeys.維持_専用配管, rowOffset)
                            End If

                            '5.1
                            If room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.温熱5_1).Selected = True Then

                                ' Thermal grade for item 5.1.
                                exSheet.SetValue(CellKeys.温熱_等級, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.温熱_等級))
                            Else

                                ' Shades every floor row when unselected.
                                For i As Integer = 0 To rowOfThisUnit - 1

                                    ' One cell per floor row.
                                    exSheet.Cell(CellKeys.温熱_等級, rowOffset + i, 0).Attr.BackColor = normal
                                Next

                            End If

                            If Me._document.Properties.IsForCheck Then
                                ' Compares the thermal grade.
                                Me.forCheckPrintUnits(exSheet, stU, tempStU, SelfEvaluationItemKeys.温熱_等級, CellKeys.温熱_等級, rowOffset)
                            End If

                            '5.2
                            If room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.温熱5_2).Selected = True Then

                                ' The 5.2 cell is filled from the primary-energy grade key.
                                exSheet.SetValue(CellKeys.温熱_一次エネ, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.温熱_一次エネ_等級))
                            Else

                                ' Shades every floor row when unselected.
                                For i As Integer = 0 To rowOfThisUnit - 1

                                    ' One cell per floor row.
                                    exSheet.Cell(CellKeys.温熱_一次エネ, rowOffset + i, 0).Attr.BackColor = normal
                                Next

                            End If

                            If Me._document.Properties.IsForCheck Then
                                ' The comparison uses the same grade key as the write.
                                Me.forCheckPrintUnits(exSheet, stU, tempStU, SelfEvaluationItemKeys.温熱_一次エネ_等級, CellKeys.温熱_一次エネ, rowOffset)
                            End If

                            '6.1
                            If room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.空気6_1).Selected = True Then

                                ' Five formaldehyde columns are filled together.
                                exSheet.SetValue(CellKeys.空気_ホルム_製材等, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.空気_ホルム_製材等))
                                ' Specific building materials value.
                                exSheet.SetValue(CellKeys.空気_ホルム_特定建材, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.空気_ホルム_特定建材))
                                ' Other formaldehyde value.
                                exSheet.SetValue(CellKeys.空気_ホルム_その他, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.空気_ホルム_その他))
                                ' Interior finish value.
                                exSheet.SetValue(CellKeys.空気_ホルム_内装, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.空気_ホルム_内装))
                                ' Above-ceiling value.
                                exSheet.SetValue(CellKeys.空気_ホルム_天井裏等, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.空気_ホルム_天井裏等))

                            Else

                                ' Shades all five columns on every floor row.
                                For i As Integer = 0 To rowOfThisUnit - 1

                                    ' Sawn timber column.
                                    exSheet.Cell(CellKeys.空気_ホルム_製材等, rowOffset + i, 0).Attr.BackColor = normal
                                    ' Specific building materials column.
                                    exSheet.Cell(CellKeys.空気_ホルム_特定建材, rowOffset + i, 0).Attr.BackColor = normal
                                    ' Other formaldehyde column.
                                    exSheet.Cell(CellKeys.空気_ホルム_その他, rowOffset + i, 0).Attr.BackColor = normal
                                    ' Interior finish column.
                                    exSheet.Cell(CellKeys.空気_ホルム_内装, rowOffset + i, 0).Attr.BackColor = normal
                                    ' Above-ceiling column.
                                    exSheet.Cell(CellKeys.空気_ホルム_天井裏等, rowOffset + i, 0).Attr.BackColor = normal
                                Next

                            End If

                            If Me._document.Properties.IsForCheck Then
                                ' The shared dictionary is cleared before each group, so only this
                                ' group's column and item pairs are compared.
                                beforeJudgeChangedList.Clear()
                                ' Each pair links a sheet column to the item compared for it.
                                beforeJudgeChangedList.Add(CellKeys.空気_ホルム_製材等, SelfEvaluationItemKeys.空気_ホルム_製材等)
                                ' Specific building materials pair.
                                beforeJudgeChangedList.Add(CellKeys.空気_ホルム_特定建材, SelfEvaluationItemKeys.空気_ホルム_特定建材)
                                ' Other formaldehyde pair.
                                beforeJudgeChangedList.Add(CellKeys.空気_ホルム_その他, SelfEvaluationItemKeys.空気_ホルム_その他)
                                ' Interior finish pair.
                                beforeJudgeChangedList.Add(CellKeys.空気_ホルム_内装, SelfEvaluationItemKeys.空気_ホルム_内装)
                                ' Above-ceiling pair.
                                beforeJudgeChangedList.Add(CellKeys.空気_ホルム_天井裏等, SelfEvaluationItemKeys.空気_ホルム_天井裏等)

                                ' Each pair is checked independently against the baseline.
                                For Each ekey As KeyValuePair(Of CellKeys, SelfEvaluationItemKeys) In beforeJudgeChangedList

                                    ' Value is the item key and Key is the cell key, matching the
                                    ' parameter order.
                                    Me.forCheckPrintUnits(exSheet, stU, tempStU, ekey.Value, ekey.Key, rowOffset)
                                Next
                            End If

                            '6.2
                            If room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.空気6_2).Selected = True Then

                                ' Eight ventilation columns are filled together.
                                exSheet.SetValue(CellKeys.空気_換気_居室_機械換気, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.空気_換気_居室_機械換気))
                                ' Living room, other method.
                                exSheet.SetValue(CellKeys.空気_換気_居室_その他, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.空気_換気_居室_その他))
                                ' Toilet, mechanical ventilation.
                                exSheet.SetValue(CellKeys.空気_換気_便所_機械換気, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.空気_換気_便所_機械換気))
                                ' Toilet, window.
                                exSheet.SetValue(CellKeys.空気_換気_便所_窓, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.空気_換気_便所_窓))
                                ' Bathroom, mechanical ventilation.
                                exSheet.SetValue(CellKeys.空気_換気_浴室_機械換気, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.空気_換気_浴室_機械換気))
                                ' Bathroom, window.
                                exSheet.SetValue(CellKeys.空気_換気_浴室_窓, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.空気_換気_浴室_窓))
                                ' Kitchen, mechanical ventilation.
                                exSheet.SetValue(CellKeys.空気_換気_台所_機械換気, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.空気_換気_台所_機械換気))
                                ' Kitchen, window.
                                exSheet.SetValue(CellKeys.空気_換気_台所_窓, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.空気_換気_台所_窓))

                            Else

                                ' Shades all eight columns on every floor row.
                                For i As Integer = 0 To rowOfThisUnit - 1

                                    ' Living room mechanical column.
                                    exSheet.Cell(CellKeys.空気_換気_居室_機械換気, rowOffset + i, 0).Attr.BackColor = normal
                                    ' Living room other column.
                                    exSheet.Cell(CellKeys.空気_換気_居室_その他, rowOffset + i, 0).Attr.BackColor = normal
                                    ' Toilet mechanical column.
                                    exSheet.Cell(CellKeys.空気_換気_便所_機械換気, rowOffset + i, 0).Attr.BackColor = normal
                                    ' Toilet window column.
                                    exSheet.Cell(CellKeys.空気_換気_便所_窓, rowOffset + i, 0).Attr.BackColor = normal
                                    ' Bathroom mechanical column.
                                    exSheet.Cell(CellKeys.空気_換気_浴室_機械換気, rowOffset + i, 0).Attr.BackColor = normal
                                    ' Bathroom window column.
                                    exSheet.Cell(CellKeys.空気_換気_浴室_窓, rowOffset + i, 0).Attr.BackColor = normal
                                    ' Kitchen mechanical column.
                                    exSheet.Cell(CellKeys.空気_換気_台所_機械換気, rowOffset + i, 0).Attr.BackColor = normal
                                    ' Kitchen window column.
                                    exSheet.Cell(CellKeys.空気_換気_台所_窓, rowOffset + i, 0).Attr.BackColor = normal

                                Next

                            End If

                            ' The same dictionary is reused for the eight ventilation pairs.
                            If Me._document.Properties.IsForCheck Then

                                ' Clears the previous group's pairs.
                                beforeJudgeChangedList.Clear()

                                ' Living room mechanical pair.
                                beforeJudgeChangedList.Add(CellKeys.空気_換気_居室_機械換気, SelfEvaluationItemKeys.空気_換気_居室_機械換気)
                                ' Living room other pair.
                                beforeJudgeChangedList.Add(CellKeys.空気_換気_居室_その他, SelfEvaluationItemKeys.空気_換気_居室_その他)
                                ' Toilet mechanical pair.
                                beforeJudgeChangedList.Add(CellKeys.空気_換気_便所_機械換気, SelfEvaluationItemKeys.空気_換気_便所_機械換気)
                                ' Toilet window pair.
                                beforeJudgeChangedList.Add(CellKeys.空気_換気_便所_窓, SelfEvaluationItemKeys.空気_換気_便所_窓)
                                ' Bathroom mechanical pair.
                                beforeJudgeChangedList.Add(CellKeys.空気_換気_浴室_機械換気, SelfEvaluationItemKeys.空気_換気_浴室_機械換気)
                                ' Bathroom window pair.
                                beforeJudgeChangedList.Add(CellKeys.空気_換気_浴室_窓, SelfEvaluationItemKeys.空気_換気_浴室_窓)
                                ' Kitchen mechanical pair.
                                beforeJudgeChangedList.Add(CellKeys.空気_換気_台所_機械換気, SelfEvaluationItemKeys.空気_換気_台所_機械換気)
                                ' Kitchen window pair.
                                beforeJudgeChangedList.Add(CellKeys.空気_換気_台所_窓, SelfEvaluationItemKeys.空気_換気_台所_窓)

                                ' Checks each ventilation pair.
                                For Each ekey As KeyValuePair(Of CellKeys, SelfEvaluationItemKeys) In beforeJudgeChangedList

                                    ' One comparison per ventilation column.
                                    Me.forCheckPrintUnits(exSheet, stU, tempStU, ekey.Value, ekey.Key, rowOffset)
                                Next

                            End If

                            '7.1
                            If room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.光視7_1).Selected = True Then

                                ' Simple opening ratio plus five directional ratios for item 7.1.
                                exSheet.SetValue(CellKeys.光視_単純開口率, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.光視_単純開口率))
                                ' East ratio.
                                exSheet.SetValue(CellKeys.光視_方位別開口比_東, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.光視_方位別開口比_東))
                                ' West ratio.
                                exSheet.SetValue(CellKeys.光視_方位別開口比_西, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.光視_方位別開口比_西))
                                ' South ratio.
                                exSheet.SetValue(CellKeys.光視_方位別開口比_南, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.光視_方位別開口比_南))
                                ' North ratio.
                                exSheet.SetValue(CellKeys.光視_方位別開口比_北, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.光視_方位別開口比_北))
                                ' Overhead ratio.
                                exSheet.SetValue(CellKeys.光視_方位別開口比_真上, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.光視_方位別開口比_真上))

                            Else

                                ' Shades all six columns on every floor row.
                                For i As Integer = 0 To rowOfThisUnit - 1

                                    ' Simple opening ratio column.
                                    exSheet.Cell(CellKeys.光視_単純開口率, rowOffset + i, 0).Attr.BackColor = normal
                                    ' East column.
                                    exSheet.Cell(CellKeys.光視_方位別開口比_東, rowOffset + i, 0).Attr.BackColor = normal
                                    ' West column.
                                    exSheet.Cell(CellKeys.光視_方位別開口比_西, rowOffset + i, 0).Attr.BackColor = normal
                                    ' South column.
                                    exSheet.Cell(CellKeys.光視_方位別開口比_南, rowOffset + i, 0).Attr.BackColor = normal
                                    ' North column.
                                    exSheet.Cell(CellKeys.光視_方位別開口比_北, rowOffset + i, 0).Attr.BackColor = normal
                                    ' Overhead column.
                                    exSheet.Cell(CellKeys.光視_方位別開口比_真上, rowOffset + i, 0).Attr.BackColor = normal
                                Next

                            End If

                            ' Six pairs are compared for item 7.1.
                            If Me._document.Properties.IsForCheck Then
                                ' Clears the previous group's pairs.
                                beforeJudgeChangedList.Clear()

                                ' Simple opening ratio pair.
                                beforeJudgeChangedList.Add(CellKeys.光視_単純開口率, SelfEvaluationItemKeys.光視_単純開口率)
                                ' East pair.
                                beforeJudgeChangedList.Add(CellKeys.光視_方位別開口比_東, SelfEvaluationItemKeys.光視_方位別開口比_東)
                                ' West pair.
                                beforeJudgeChangedList.Add(CellKeys.光視_方位別開口比_西, SelfEvaluationItemKeys.光視_方位別開口比_西)
                                ' South pair.
                                beforeJudgeChangedList.Add(CellKeys.光視_方位別開口比_南, SelfEvaluationItemKeys.光視_方位別開口比_南)
                                ' North pair.
                                beforeJudgeChangedList.Add(CellKeys.光視_方位別開口比_北, SelfEvaluationItemKeys.光視_方位別開口比_北)
                                ' Overhead pair.
                                beforeJudgeChangedList.Add(CellKeys.光視_方位別開口比_真上, SelfEvaluationItemKeys.光視_方位別開口比_真上)

                                ' Checks each opening-ratio pair.
                                For Each ekey As KeyValuePair(Of CellKeys, SelfEvaluationItemKeys) In beforeJudgeChangedList

                                    ' One comparison per ratio column.
                                    Me.forCheckPrintUnits(exSheet, stU, tempStU, ekey.Value, ekey.Key, rowOffset)
                                Next
                            End If

                            '9.1
                            If room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.高齢9_1).Selected = True Then

                                ' Private-area elderly value for item 9.1.
                                exSheet.SetValue(CellKeys.高齢者_専用, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.高齢者_専用))

                            Else

                                ' Shades every floor row when unselected.
                                For i As Integer = 0 To rowOfThisUnit - 1

                                    ' One cell per floor row.
                                    exSheet.Cell(CellKeys.高齢者_専用, rowOffset + i, 0).Attr.BackColor = normal
                                Next
                                ' The first floor row of the column is shaded once more after the
                                ' loop.
                                exSheet.Cell(CellKeys.高齢者_専用, rowOffset, 0).Attr.BackColor = normal

                            End If

                            If Me._document.Properties.IsForCheck Then
                                ' Compares the private-area elderly value.
                                Me.forCheckPrintUnits(exSheet, stU, tempStU, SelfEvaluationItemKeys.高齢者_専用, CellKeys.高齢者_専用, rowOffset)
                            End If

                            '9.2
                            If room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.高齢9_2).Selected = True Then

                                ' Common-area elderly value for item 9.2.
                                exSheet.SetValue(CellKeys.高齢者_共用, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.高齢者_共用))

                            Else

                                ' Shades every floor row when unselected.
                                For i As Integer = 0 To rowOfThisUnit - 1

                                    ' One cell per floor row.
                                    exSheet.Cell(CellKeys.高齢者_共用, rowOffset + i, 0).Attr.BackColor = normal
                                Next

                            End If

                            If Me._document.Properties.IsForCheck Then
                                ' Compares the common-area elderly value.
                                Me.forCheckPrintUnits(exSheet, stU, tempStU, SelfEvaluationItemKeys.高齢者_共用, CellKeys.高齢者_共用, rowOffset)
                            End If

                            '4.4
                            If room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.維持4_4).Selected = True Then
                                ' Floor n's 4.4 values go to row offset n - 1. The first floor is
                                ' always written; floors 2 to 4 depend on the floor count.
                                exSheet.SetValue(CellKeys.更新_階, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.更新_1階_階))
                                ' First-floor structural ceiling height.
                                exSheet.SetValue(CellKeys.更新_躯体天井高, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.更新_1階_躯体天井高))
                                ' First-floor lowest part.
                                exSheet.SetValue(CellKeys.更新_最低部位, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.更新_1階_最低部位))
                                ' First-floor inner height.
                                exSheet.SetValue(CellKeys.更新_内法高さ, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.更新_1階_内法高さ))
                                ' First-floor wall/column presence.
                                exSheet.SetValue(CellKeys.更新_壁柱有無, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.更新_1階_壁柱有無))

                                ' Second floor values go on the next row.
                                If rowOfThisUnit > 1 Then

                                    ' Second-floor floor value.
                                    exSheet.SetValue(CellKeys.更新_階, rowOffset + 1, 0, tempStU.GetValue(SelfEvaluationItemKeys.更新_2階_階))
                                    ' Second-floor structural ceiling height.
                                    exSheet.SetValue(CellKeys.更新_躯体天井高, rowOffset + 1, 0, tempStU.GetValue(SelfEvaluationItemKeys.更新_2階_躯体天井高))
                                    ' Second-floor lowest part.
                                    exSheet.SetValue(CellKeys.更新_最低部位, rowOffset + 1, 0, tempStU.GetValue(SelfEvaluationItemKeys.更新_2階_最低部位))
                                    ' Second-floor inner height.
                                    exSheet.SetValue(CellKeys.更新_内法高さ, rowOffset + 1, 0, tempStU.GetValue(SelfEvaluationItemKeys.更新_2階_内法高さ))
                                    ' Second-floor wall/column presence.
                                    exSheet.SetValue(CellKeys.更新_壁柱有無, rowOffset + 1, 0, tempStU.GetValue(SelfEvaluationItemKeys.更新_2階_壁柱有無))

                                End If

                                ' Third floor values, two rows down.
                                If rowOfThisUnit > 2 Then
                                    ' Third-floor floor value.
                                    exSheet.SetValue(CellKeys.更新_階, rowOffset + 2, 0, tempStU.GetValue(SelfEvaluationItemKeys.更新_3階_階))
                                    ' Third-floor structural ceiling height.
                                    exSheet.SetValue(CellKeys.更新_躯体天井高, rowOffset + 2, 0, tempStU.GetValue(SelfEvaluationItemKeys.更新_3階_躯体天井高))
                                    ' Third-floor lowest part.
                                    exSheet.SetValue(CellKeys.更新_最低部位, rowOffset + 2, 0, tempStU.GetValue(SelfEvaluationItemKeys.更新_3階_最低部位))
                                    ' Third-floor inner height.
                                    exSheet.SetValue(CellKeys.更新_内法高さ, rowOffset + 2, 0, tempStU.GetValue(SelfEvaluationItemKeys.更新_3階_内法高さ))
                                    ' Third-floor wall/column presence.
                                    exSheet.SetValue(CellKeys.更新_壁柱有無, rowOffset + 2, 0, tempStU.GetValue(SelfEvaluationItemKeys.更新_3階_壁柱有無))

                                End If

                                ' Fourth floor values, three rows down.
                                If rowOfThisUnit > 3 Then

                                    ' Fourth-floor floor value.
                                    exSheet.SetValue(CellKeys.更新_階, rowOffset + 3, 0, tempStU.GetValue(SelfEvaluationItemKeys.更新_4階_階))
                                    ' Fourth-floor structural ceiling height.
                                    exSheet.SetValue(CellKeys.更新_躯体天井高, rowOffset + 3, 0, tempStU.GetValue(SelfEvaluationItemKeys.更新_4階_躯体天井高))
                                    ' Fourth-floor lowest part.
                                    exSheet.SetValue(CellKeys.更新_最低部位, rowOffset + 3, 0, tempStU.GetValue(SelfEvaluationItemKeys.更新_4階_最低部位))
                                    ' Fourth-floor inner height.
                                    exSheet.SetValue(CellKeys.更新_内法高さ, rowOffset + 3, 0, tempStU.GetValue(SelfEvaluationItemKeys.更新_4階_内法高さ))
                                    ' Fourth-floor wall/column presence.
                                    exSheet.SetValue(CellKeys.更新_壁柱有無, rowOffset + 3, 0, tempStU.GetValue(SelfEvaluationItemKeys.更新_4階_壁柱有無))

                                End If

                            Else

                                ' Shades all five 4.4 columns on every floor row.
                                For i As Integer = 0 To rowOfThisUnit - 1

                                    ' Floor column.
                                    exSheet.Cell(CellKeys.更新_階, rowOffset + i, 0).Attr.BackColor = normal
                                    ' Structural ceiling height column.
                                    exSheet.Cell(CellKeys.更新_躯体天井高, rowOffset + i, 0).Attr.BackColor = normal
                                    ' Lowest part column.
                                    exSheet.Cell(CellKeys.更新_最低部位, rowOffset + i, 0).Attr.BackColor = normal
                                    ' Inner height column.
                                    exSheet.Cell(CellKeys.更新_内法高さ, rowOffset + i, 0).Attr.BackColor = normal
                                    ' Wall/column presence column.
                                    exSheet.Cell(CellKeys.更新_壁柱有無, rowOffset + i, 0).Attr.BackColor = normal

                                Next

                            End If

                            ' Only first-floor keys are compared, but forCheckPrintUnits colours
                            ' every floor row of the column from that single result.
                            If Me._document.Properties.IsForCheck Then
                                ' Clears the previous group's pairs.
                                beforeJudgeChangedList.Clear()

                                ' First-floor floor pair.
                                beforeJudgeChangedList.Add(CellKeys.更新_階, SelfEvaluationItemKeys.更新_1階_階)
                                ' First-floor ceiling height pair.
                                beforeJudgeChangedList.Add(CellKeys.更新_躯体天井高, SelfEvaluationItemKeys.更新_1階_躯体天井高)
                                ' First-floor lowest part pair.
                                beforeJudgeChangedList.Add(CellKeys.更新_最低部位, SelfEvaluationItemKeys.更新_1階_最低部位)
                                ' First-floor inner height pair.
                                beforeJudgeChangedList.Add(CellKeys.更新_内法高さ, SelfEvaluationItemKeys.更新_1階_内法高さ)
                                ' First-floor wall/column pair.
                                beforeJudgeChangedList.Add(CellKeys.更新_壁柱有無, SelfEvaluationItemKeys.更新_1階_壁柱有無)

                                ' Checks each first-floor 4.4 pair.
                                For Each ekey As KeyValuePair(Of CellKeys, SelfEvaluationItemKeys) In beforeJudgeChangedList

                                    ' One comparison per 4.4 column.
                                    Me.forCheckPrintUnits(exSheet, stU, tempStU, ekey.Value, ekey.Key, rowOffset)
                                Next

                            End If

                            '10.1
                            If room.EvaluationItemSelectedStates(EvaluationItemTypeKeys.防犯10_1).Selected = True Then
                                ' Security values follow the same layout: floor n goes to row
                                ' offset n - 1, up to four floors.
                                exSheet.SetValue(CellKeys.防犯_階, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.防犯_1階_階))
                                ' First-floor unit-floor value.
                                exSheet.SetValue(CellKeys.防犯_住戸階, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.防犯_1階_住戸階))

                                ' First-floor opening class a.
                                exSheet.SetValue(CellKeys.防犯_開口部区分_a, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.防犯_1階_開口部区分_a))
                                ' First-floor opening class b.
                                exSheet.SetValue(CellKeys.防犯_開口部区分_b, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.防犯_1階_開口部区分_b))
                                ' First-floor opening class bi.
                                exSheet.SetValue(CellKeys.防犯_開口部区分_bi, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.防犯_1階_開口部区分_bi)) '***
                                ' First-floor opening class bii.
                                exSheet.SetValue(CellKeys.防犯_開口部区分_bii, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.防犯_1階_開口部区分_bii))
                                ' First-floor opening class c.
                                exSheet.SetValue(CellKeys.防犯_開口部区分_c, rowOffset, 0, tempStU.GetValue(SelfEvaluationItemKeys.防犯_1階_開口部区分_c))

                                ' Second floor row.
                                If rowOfThisUnit > 1 Then
                                    ' Second-floor floor value.
                                    exSheet.SetValue(CellKeys.防犯_階, rowOffset + 1, 0, tempStU.GetValue(SelfEvaluationItemKeys.防犯_2階_階))
                                    ' Second-floor unit-floor value.
                                    exSheet.SetValue(CellKeys.防犯_住戸階, rowOffset + 1, 0, tempStU.GetValue(SelfEvaluationItemKeys.防犯_2階_住戸階))
                                    ' Second-floor class a.
                                    exSheet.SetValue(CellKeys.防犯_開口部区分_a, rowOffset + 1, 0, tempStU.GetValue(SelfEvaluationItemKeys.防犯_2階_開口部区分_a))
                                    ' Second-floor class b.
                                    exSheet.SetValue(CellKeys.防犯_開口部区分_b, rowOffset + 1, 0, tempStU.GetValue(SelfEvaluationItemKeys.防犯_2階_開口部区分_b))
                                    ' Second-floor class bi.
                                    exSheet.SetValue(CellKeys.防犯_開口部区分_bi, rowOffset + 1, 0, tempStU.GetValue(SelfEvaluationItemKeys.防犯_2階_開口部区分_bi))
                                    ' Second-floor class bii.
                                    exSheet.SetValue(CellKeys.防犯_開口部区分_bii, rowOffset + 1, 0, tempStU.GetValue(SelfEvaluationItemKeys.防犯_2階_開口部区分_bii))
                                    ' Second-floor class c.
                                    exSheet.SetValue(CellKeys.防犯_開口部区分_c, rowOffset + 1, 0, tempStU.GetValue(SelfEvaluationItemKeys.防犯_2階_開口部区分_c))
                                End If

                                ' Third floor row.
                                If rowOfThisUnit > 2 Then
                                    ' Third-floor floor value.
                                    exSheet.SetValue(CellKeys.防犯_階, rowOffset + 2, 0, tempStU.GetValue(SelfEvaluationItemKeys.防犯_3階_階))
                                    ' Third-floor unit-floor value.
                                    exSheet.SetValue(CellKeys.防犯_住戸階, rowOffset + 2, 0, tempStU.GetValue(SelfEvaluationItemKeys.防犯_3階_住戸階))
                                    ' Third-floor class a.
                                    exSheet.SetValue(CellKeys.防犯_開口部区分_a, rowOffset + 2, 0, tempStU.GetValue(SelfEvaluationItemKeys.防犯_3階_開口部区分_a))
                                    ' Third-floor class b.
                                    exSheet.SetValue(CellKeys.防犯_開口部区分_b, rowOffset + 2, 0, tempStU.GetValue(SelfEvaluationItemKeys.防犯_3階_開口部区分_b))
                                    ' Third-floor class bi.
                                    exSheet.SetValue(CellKeys.防犯_開口部区分_bi, rowOffset + 2, 0, tempStU.GetValue(SelfEvaluationItemKeys.防犯_3階_開口部区分_bi))
                                    ' Third-floor class bii.
                                    exSheet.SetValue(CellKeys.防犯_開口部区分_bii, rowOffset + 2, 0, tempStU.GetValue(SelfEvaluationItemKeys.防犯_3階_開口部区分_bii))
                                    ' Third-floor class c.
                                    exSheet.SetValue(CellKeys.防犯_開口部区分_c, rowOffset + 2, 0, tempStU.GetValue(SelfEvaluationItemKeys.防犯_3階_開口部区分_c))
                                End If

                                ' Fourth floor row.
                                If rowOfThisUnit > 3 Then
                                    ' Fourth-floor floor value.
                                    exSheet.SetValue(CellKeys.防犯_階, rowOffset + 3, 0, tempStU.GetValue(SelfEvaluationItemKeys.防犯_4階_階))
                                    ' Fourth-floor unit-floor value.
                                    exSheet.SetValue(CellKeys.防犯_住戸階, rowOffset + 3, 0, tempStU.GetValue(SelfEvaluationItemKeys.防犯_4階_住戸階))
                                    ' Fourth-floor class a.
                                    exSheet.SetValue(CellKeys.防犯_開口部区分_a, rowOffset + 3, 0, tempStU.GetValue(SelfEvaluationItemKeys.防犯_4階_開口部区分_a))
                                    ' Fourth-floor class b.
                                    exSheet.SetValue(CellKeys.防犯_開口部区分_b, rowOffset + 3, 0, tempStU.GetValue(SelfEvaluationItemKeys.防犯_4階_開口部区分_b))
                                    ' Fourth-floor class bi.
                                    exSheet.SetValue(CellKeys.防犯_開口部区分_bi, rowOffset + 3, 0, tempStU.GetValue(SelfEvaluationItemKeys.防犯_4階_開口部区分_bi))
                                    ' Fourth-floor class bii.
                                    exSheet.SetValue(CellKeys.防犯_開口部区分_bii, rowOffset + 3, 0, tempStU.GetValue(SelfEvaluationItemKeys.防犯_4階_開口部区分_bii))
                                    ' Fourth-floor class c.
                                    exSheet.SetValue(CellKeys.防犯_開口部区分_c, rowOffset + 3, 0, tempStU.GetValue(SelfEvaluationItemKeys.防犯_4階_開口部区分_c))
                                End If

                            Else

                                ' Shades all seven security columns on every floor row.
                                For i As Integer = 0 To rowOfThisUnit - 1

                                    ' Floor column.
                                    exSheet.Cell(CellKeys.防犯_階, rowOffset + i, 0).Attr.BackColor = normal
                                    ' Unit-floor column.
                                    exSheet.Cell(CellKeys.防犯_住戸階, rowOffset + i, 0).Attr.BackColor = normal
                                    ' Class a column.
                                    exSheet.Cell(CellKeys.防犯_開口部区分_a, rowOffset + i, 0).Attr.BackColor = normal
                                    ' Class b column.
                                    exSheet.Cell(CellKeys.防犯_開口部区分_b, rowOffset + i, 0).Attr.BackColor = normal
                                    ' Class bi column.
                                    exSheet.Cell(CellKeys.防犯_開口部区分_bi, rowOffset + i, 0).Attr.BackColor = normal
                                    ' Class bii column.
                                    exSheet.Cell(CellKeys.防犯_開口部区分_bii, rowOffset + i, 0).Attr.BackColor = normal
                                    ' Class c column.
                                    exSheet.Cell(CellKeys.防犯_開口部区分_c, rowOffset + i, 0).Attr.BackColor = normal

                                Next

                            End If


                            ' As with 4.4, only first-floor security keys are compared, and the
                            ' result colours all floor rows.
                            If Me._document.Properties.IsForCheck Then
                                ' Clears the previous group's pairs.
                                beforeJudgeChangedList.Clear()

                                ' First-floor floor pair.
                                beforeJudgeChangedList.Add(CellKeys.防犯_階, SelfEvaluationItemKeys.防犯_1階_階)
                                ' First-floor unit-floor pair.
                                beforeJudgeChangedList.Add(CellKeys.防犯_住戸階, SelfEvaluationItemKeys.防犯_1階_住戸階)
                                ' First-floor class a pair.
                                beforeJudgeChangedList.Add(CellKeys.防犯_開口部区分_a, SelfEvaluationItemKeys.防犯_1階_開口部区分_a)
                                ' First-floor class b pair.
                                beforeJudgeChangedList.Add(CellKeys.防犯_開口部区分_b, SelfEvaluationItemKeys.防犯_1階_開口部区分_b)
                                ' First-floor class bi pair.
                                beforeJudgeChangedList.Add(CellKeys.防犯_開口部区分_bi, SelfEvaluationItemKeys.防犯_1階_開口部区分_bi)
                                ' First-floor class bii pair.
                                beforeJudgeChangedList.Add(CellKeys.防犯_開口部区分_bii, SelfEvaluationItemKeys.防犯_1階_開口部区分_bii)
                                ' First-floor class c pair.
                                beforeJudgeChangedList.Add(CellKeys.防犯_開口部区分_c, SelfEvaluationItemKeys.防犯_1階_開口部区分_c)

                                ' Checks each first-floor security pair.
                                For Each ekey As KeyValuePair(Of CellKeys, SelfEvaluationItemKeys) In beforeJudgeChangedList

                                    ' One comparison per security column.
                                    Me.forCheckPrintUnits(exSheet, stU, tempStU, ekey.Value, ekey.Key, rowOffset)
                                Next

                            End If

                            ' Moves past the extra floor rows. Together with the testW step below,
                            ' a unit advances by testW + floors - 1; for example, a 2-floor unit
                            ' with testW 1 advances 2 rows.
                            rowOffset += (rowOfThisUnit - 1)
                            ' The page counter grows by the same amount, so the next capacity
                            ' check sees this unit's rows.
                            wRowCounter += (rowOfThisUnit - 1)

                            '区画追加対応 12.39.1 <-

                        End If

                        ' タイプ・住戸は必ず一行は使うため、次の計算では一行分打ち消しておく
                        rowOffset += testW
                        ' When the current table was not found, only this step runs, so the unit
                        ' advances by testW alone.
                        wRowCounter += testW

                        'ナンバー増加
                        unitCount += 1
                    End If
                End If
            Next

            '   /// 区画追加対応 12.39.1 <-
            exSheet.XlBook.Pos(recordRowLast, rowBase + rowOffset - 2, bdColumn, rowBase + rowOffset - 2).Attr.LineBottom = xlLineStyle.LineBottomThin

            ' Each recorded row gets a page break at column 0. PageCountOfVertical ends as breaks
            ' + 1; for example, 2 breaks give 3 pages. With no breaks the property is not set
            ' here.
            If wBreaks.Count > 0 Then

                ' The last pass sets the final page count.
                For cr As Integer = 0 To wBreaks.Count - 1
                    'ページ区切り挿入
                    exSheet.XlBook.Pos(0, wBreaks(cr)).Break = True

                    '最後にページの数を記録しておく
                    exSheet.PageCountOfVertical = cr + 2
                Next

            End If

        End Sub
        ''' <summary>
        ''' Counts occurrences of find in target. Each pass cuts the string just after the first
        ''' character of the match. For example, "a" CRLF "b" CRLF "c" gives 2, and an empty target
        ''' gives 0.
        ''' </summary>
        Private Function findChars(ByVal target As String, ByVal find As String) As Integer
            ' Works on a copy so the caller's string is untouched.
            Dim strBuf As String = target
            ' The function name doubles as the counter and the return value.
            findChars = 0
            ' Repeats while another occurrence remains.
            Do While (InStr(strBuf, find) > 0)
                ' Keeps the text after the first character of the current match.
                strBuf = Mid(strBuf, InStr(strBuf, find) + 1, Len(strBuf) - InStr(strBuf, find))
                ' One count per match found.
                findChars += 1
            Loop

            ' Returns the total number of matches.
            Return findChars
        End Function

        ''' <summary>
        ''' Returns the longest CRLF-separated line, keeping the first on ties. For example, "ab",
        ''' "cde", "fg" gives "cde"; empty input gives "".
        ''' </summary>
        Private Function getMaxInMultiline(ByVal multiline As String) As String
            ' Splits the text into lines.
            Dim s() As String = Split(multiline, vbCrLf)
            ' Stays "" until a non-empty line is found.
            Dim max2 As String = ""
            ' The strict comparison below keeps the first of equally long lines.
            Dim mi2 As Integer = 0
            ' Loop index over the lines.
            Dim cn2 As Integer

            ' Visits every line once.
            For cn2 = LBound(s) To UBound(s)
                ' Replaces the current best only on a strictly longer line.
                If mi2 < s(cn2).Length Then
                    ' Remembers the longer line.
                    max2 = s(cn2)
                    ' Remembers its length.
                    mi2 = s(cn2).Length

                End If
            Next

            ' The callers use only the length of the returned line.
            Return max2
        End Function
        ''' <summary>
        ''' ワークシートオブジェクトを更新する
        ''' </summary>
        ''' <param name="workSheet">更新する対象のシート</param>
        ''' <remarks></remarks>
        Public Overloads Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)

            '用紙設定
            SetEvalPaperSize(workSheet)
        End Sub

        ''' <summary>
        ''' シートの設定を初期化する
        ''' </summary>
        ''' <param name="exsheet"></param>
        ''' <remarks></remarks>
        Private Sub initializeExSheet(ByVal exsheet As Belsara.VirtualExcel.ExcelSheet)

            ' Every CellKeys value, including tailOfPage, is reset to the normal colours. This
            ' clears earlier highlights before the parts recolour cells.
            Dim arr As Array = [Enum].GetValues(GetType(PrintSheetOfEvaluationBasic.CellKeys))
            ' One pass per key in the enum.
            For Each v As CellKeys In arr
                ' Resets the back colour of the keyed cell.
                exsheet.Cell(v).Attr.BackColor = Me._normalCellBackColor
                ' Resets the font colour of the keyed cell.
                exsheet.Cell(v).Attr.FontColor = Me._normalCellForeColor
            Next

        End Sub
#End Region

    End Class

End Namespace
