' Fills a virtual spreadsheet for one list sheet and later sets the matching print area.
' UpdateVirtualExcelSheet writes the header and footer, refreshes the document's evaluation
' tables, resets the colours of every keyed cell, and then fills three parts in order: a cover
' block, a building-wide block, and a table with one block of lines per printable unit. When
' Properties.IsForCheck is on, the building and unit steps compare each value with an earlier
' table and recolour cells that differ. partUnit grows the table by copying its first unit line,
' adds page breaks from running line heights, and stores the last column and row. UpdateWorkSheet
' reads those two values, so it depends on the virtual sheet update having run first.
Imports Belsara.DocumentObjects


Namespace Belsara.PrintDocumentObjects
    ''' <summary>
    ''' Apart from the book reference, the colour indices and two print-area counters, the class
    ''' holds no data of its own. Every printed value is read from the inherited _document.
    ''' </summary>
    <Serializable()> _
    Public Class PrintSheetOfEvaluation
        Inherits PrintSheetBase

        ''' <summary>
        ''' Set once in the constructor and returned unchanged by BookBase.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>
        ''' partUnit sets this to the line distance between the 住戸番号 key row and the tailOfPage key
        ''' row. For example, rows 35 and 60 give 25, and page 1 may then hold 25 line heights of
        ''' units.
        ''' </summary>
        Private _recordsOfPage1 As Integer  'レコード数(1ページ目)
        ''' <summary>
        ''' Always _recordsOfPage1 plus _otherAreaCount. partUnit subtracts one from it to get the
        ''' line budget of every page after the first, so 25 + 15 allows 39 lines.
        ''' </summary>
        Private _recordsOfPage2 As Integer  'レコード数(2ページ目以降ﾌｯﾀｰ考慮)
        ''' <summary>
        ''' Number of extra lines that later pages gain over page 1. It is read only when
        ''' _recordsOfPage2 is computed.
        ''' </summary>
        Private _otherAreaCount As Integer = 15

        Private _headerFrom As Integer = 16
        Private _headerTo As Integer = 21

        '色設定
        Private _normalCellBackColor As ExcelCreator.xlColor = CType(0, ExcelCreator.xlColor)
        ''' <summary>
        ''' The normal pair is restored by initializeExSheet on every key cell and on each newly
        ''' copied unit line. This stops colours carried by a copied line from showing up under the
        ''' next unit.
        ''' </summary>
        Private _normalCellForeColor As ExcelCreator.xlColor = CType(0, ExcelCreator.xlColor)
        ''' <summary>
        ''' Modified pair, applied by forCheckPrintBuilding and forCheckPrintUnits when a value
        ''' differs from the comparison table or is missing from it.
        ''' </summary>
        Private _modifiedCellBackColor As ExcelCreator.xlColor = CType(10, ExcelCreator.xlColor)
        Private _modifiedCellForeColor As ExcelCreator.xlColor = CType(9, ExcelCreator.xlColor)
        ''' <summary>
        ''' Back colour used by forCheckPrintUnits when a value is unchanged but a group containing
        ''' the unit has a modify reason other than None. The font keeps the normal index in that
        ''' case.
        ''' </summary>
        Private _lightmodifiedBackColor As ExcelCreator.xlColor = CType(27, ExcelCreator.xlColor)

        ''' <summary>
        ''' Both counters stay 0 until partUnit finishes, and UpdateWorkSheet builds the print range
        ''' from them. UpdateVirtualExcelSheet must therefore run on this object before
        ''' UpdateWorkSheet does.
        ''' </summary>
        Private _printAreaLastColumn As Integer = 0
        Private _printAreaLastRow As Integer = 0
        Private Const _jointMark As String = "JT"

        ''' <summary>
        ''' Passes the book to the base class and also keeps it in this class. It then turns on the
        ''' inherited left-header drawing flag before any sheet update can run.
        ''' </summary>
        Public Sub New(ByVal printDocumentOfEvaluation As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber)
            MyBase.New(printDocumentOfEvaluation, pageNumber)
            '結合先ブック
            _parentBookObject = printDocumentOfEvaluation
            '各ｱｯﾌﾟ時Visible
            _leftHeaderDrawType = True
        End Sub

        'シートの基になっているブックを返す
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                ' Returns the exact object given to the constructor.
                Return _parentBookObject
            End Get
        End Property

        ''' <summary>
        ''' Fixed sheet title; no document state affects it.
        ''' </summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "一覧表（基本）"
            End Get
        End Property


        '仮想エクセルシートの設定
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

            ' The order matters. Header and footer come first. Next the evaluation tables are
            ' rebuilt, so every later read sees current values. Then all keyed cells are reset to
            ' normal colours. Only after that do the fill steps add values, grey shading and
            ' change colours; calling initializeExSheet any later would wipe those colours.
            HeaderFooterWrite(exSheet)
            _document.RefreshSelfEvaluationTables()

            ' Resets colours only on the cells named by CellKeys. The extra lines that partUnit
            ' creates get their colours cleared as they are copied.
            initializeExSheet(exSheet)

            '表示する各セルに値を細かくUPDATE
            partCover(exSheet)

            partBuilding(exSheet)

            ' partUnit runs last. It is the step that records the print bounds, and it also shades
            ' the unit-table header through noSelectEvaluationItemCellsColorSet.
            partUnit(exSheet)
            ' No path in this method returns False.
            Return True
        End Function
        '表紙
        Private Sub partCover(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet)
            ' The cover cells are written once. None of these calls takes a row offset.
            exSheet.SetValue(CellKeys.タイトル, "自己評価一覧表")
            exSheet.SetValue(CellKeys.受付番号, _document.Properties.ReceiptNumber.ToString)
            exSheet.SetValue(CellKeys.建築物名称, _document.Properties.SubjectName)

            ' The four address parts are joined with no separator, so any spacing must already be
            ' in the stored values. An empty part simply drops out of the text.
            Dim bldAddress As String = ""
            bldAddress &= _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名都道府県)
            bldAddress &= _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名市区郡)
            bldAddress &= _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名区町村)
            bldAddress &= _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名番地)
            exSheet.SetValue(CellKeys.所在地, bldAddress)

            Dim evalRoomUnits As String = ""
            ' In 変更 mode the number before the slash is the count from ModifyRooms.ValidUnits;
            ' otherwise it is the stored 評価対象戸数 text. The 建物全体 value follows, giving text such as
            ' 12 / 40.
            If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                evalRoomUnits &= _document.ModifyRooms.ValidUnits.ToString
            Else
                evalRoomUnits &= _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.評価対象戸数)
            End If
            evalRoomUnits &= " / "
            evalRoomUnits &= _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.建物全体)
            exSheet.SetValue(CellKeys.評価住戸数, evalRoomUnits)

        End Sub

        '建物評価
        Private Sub partBuilding(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet)
            ' The three flags are set from both the main and the sub construction type. A building
            ' whose sub type differs can therefore have two flags on, and a type outside the three
            ' cases sets none.
            Dim constrReinforced As Boolean = False
            Dim constrWood As Boolean = False
            Dim constrSteel As Boolean = False

            ' Building comparison table for check printing. It stays Nothing when IsForCheck is
            ' off, and every forCheckPrintBuilding call below then leaves the colours alone.
            Dim lastST As SelfEvaluationTableBuilding = Nothing
            With _document.ApplicationBuilding
                Select Case .GetConstructionType(False)
                    Case FixedDataObjects.ConstructionTypeKeys.鉄筋
                        constrReinforced = True
                    Case FixedDataObjects.ConstructionTypeKeys.鉄骨
                        constrSteel = True
                    Case FixedDataObjects.ConstructionTypeKeys.木造
                        constrWood = True
                End Select
                ' The sub type goes through the same three cases, so it can only add a flag, never
                ' clear one set from the main type.
                Select Case .GetSubConstructionType()
                    Case FixedDataObjects.ConstructionTypeKeys.鉄筋
                        constrReinforced = True
                    Case FixedDataObjects.ConstructionTypeKeys.鉄骨
                        constrSteel = True
                    Case FixedDataObjects.ConstructionTypeKeys.木造
                        constrWood = True
                End Select

            End With
            ' New projects compare against LastSelfEvaluationTableBuilding and every other mode
            ' against BackupSelfEvaluationTableBuilding. Either may be Nothing, which the check
            ' routine treats as nothing to compare.
            If _document.Properties.IsForCheck Then
                If _document.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then
                    lastST = _document.LastSelfEvaluationTableBuilding
                Else
                    lastST = _document.BackupSelfEvaluationTableBuilding
                End If
            End If

            With _document.SelfEvaluationTableBuilding
                ' Refresh runs before any read, so GetIntValue and DataDictionary below see the
                ' refreshed building table rather than values from an earlier state.
                .Refresh()

                '温熱-地域区分
                Dim areaNumber As Integer = 0
                ' The area number comes from the 温熱5_1 value when that item is selected. The 温熱5_2
                ' value is tried only if that gave 0. For example, with 5_1 unselected and a 5_2
                ' value of 6, the cell shows 6; with both unselected it shows a dash.
                If _document.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.温熱5_1).Selected Then
                    areaNumber = .GetIntValue(SelfEvaluationBuildingItemKeys.温熱_断熱_地域区分)
                End If
                If areaNumber = 0 AndAlso _document.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.温熱5_2).Selected Then
                    areaNumber = .GetIntValue(SelfEvaluationBuildingItemKeys.温熱_一次エネ_地域区分)
                End If
                ' Any value of zero or below counts as no area and is printed as a dash.
                exSheet.SetValue(CellKeys.温熱環境_地域区分, If(areaNumber > 0, areaNumber.ToString, "-"))

                Dim colNum1, rowNum1 As Integer
                ' Palette index used to shade the lines of items that are not selected. The unit
                ' table and the header shading use the same index for the same purpose.
                Dim cancelColor As ExcelCreator.xlColor = CType(22, ExcelCreator.xlColor)

                '倒壊等防止
                colNum1 = 0
                rowNum1 = 0
                ' DataDictionary is read directly with the key cast to Integer, without a presence
                ' test. Only 杭種 further down is guarded by TryGetValue.
                exSheet.SetValue(CellKeys.構造_耐震_倒壊, .DataDictionary(CType(SelfEvaluationBuildingItemKeys.構造_耐震等級_倒壊等防止, Integer)))
                ' Every written item is followed by this check call with the matching item key and
                ' cell key. The call only changes colours, never the cell text.
                If _document.Properties.IsForCheck Then
                    forCheckPrintBuilding(exSheet, lastST, SelfEvaluationBuildingItemKeys.構造_耐震等級_倒壊等防止, CellKeys.構造_耐震_倒壊)
                End If
                '損傷防止
                If _document.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.構造1_2).Selected Then
                    exSheet.SetValue(CellKeys.構造_耐震_損傷, .DataDictionary(CType(SelfEvaluationBuildingItemKeys.構造_耐震等級_損傷防止, Integer)))
                Else
                    ' When 構造1_2 is not selected, no value is written. Instead, 18 cells on the
                    ' key row are shaded, from 15 columns left of the key cell to 2 columns right
                    ' of it.
                    colNum1 = exSheet.GetCol(CellKeys.構造_耐震_損傷)
                    rowNum1 = exSheet.GetRow(CellKeys.構造_耐震_損傷)
                    For xi As Integer = -15 To 2
                        exSheet.Cell(rowNum1, colNum1 + xi).Attr.BackColor = cancelColor
                    Next
                End If
                ' The check also runs for unselected items. A shaded line can therefore have the
                ' modified colour laid over the grey on its key cell.
                If _document.Properties.IsForCheck Then
                    forCheckPrintBuilding(exSheet, lastST, SelfEvaluationBuildingItemKeys.構造_耐震等級_損傷防止, CellKeys.構造_耐震_損傷)
                End If

                'その他
                exSheet.SetValue(CellKeys.構造_その他, .DataDictionary(CType(SelfEvaluationBuildingItemKeys.構造_その他, Integer)))
                If _document.Properties.IsForCheck Then
                    forCheckPrintBuilding(exSheet, lastST, SelfEvaluationBuildingItemKeys.構造_その他, CellKeys.構造_その他)
                End If

                '耐風
                If _document.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.構造1_4).Selected Then
                    ' For 耐風, a grade of zero or below leaves the cell blank instead of writing
                    ' the stored text.
                    If .GetIntValue(SelfEvaluationBuildingItemKeys.構造_耐風等級) > 0 Then
                        exSheet.SetValue(CellKeys.構造_耐風, .DataDictionary(CType(SelfEvaluationBuildingItemKeys.構造_耐風等級, Integer)))
                    End If
                Else
                    ' Same 18-cell shading span as for 損傷防止.
                    colNum1 = exSheet.GetCol(CellKeys.構造_耐風)
                    rowNum1 = exSheet.GetRow(CellKeys.構造_耐風)
                    For xi As Integer = -15 To 2
                        exSheet.Cell(rowNum1, colNum1 + xi).Attr.BackColor = cancelColor
                    Next
                End If
                If _document.Properties.IsForCheck Then
                    forCheckPrintBuilding(exSheet, lastST, SelfEvaluationBuildingItemKeys.構造_耐風等級, CellKeys.構造_耐風)
                End If

                '耐積雪
                If _document.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.構造1_5).Selected Then
                    ' 耐積雪 is written without the positive-grade test used for 耐風.
                    exSheet.SetValue(CellKeys.構造_耐積雪, .DataDictionary(CType(SelfEvaluationBuildingItemKeys.構造_耐積雪等級, Integer)))
                Else
                    ' Same 18-cell shading span as the other structure items.
                    colNum1 = exSheet.GetCol(CellKeys.構造_耐積雪)
                    rowNum1 = exSheet.GetRow(CellKeys.構造_耐積雪)
                    For xi As Integer = -15 To 2
                        exSheet.Cell(rowNum1, colNum1 + xi).Attr.BackColor = cancelColor
                    Next
                End If
                If _document.Properties.IsForCheck Then
                    forCheckPrintBuilding(exSheet, lastST, SelfEvaluationBuildingItemKeys.構造_耐積雪等級, CellKeys.構造_耐積雪)
                End If

                '地盤等級　許容応力度
                exSheet.SetValue(CellKeys.構造_地盤_許容応力度, .DataDictionary(CType(SelfEvaluationBuildingItemKeys.構造_地盤_許容応力度, Integer)))
                If _document.Properties.IsForCheck Then
                    forCheckPrintBuilding(exSheet, lastST, SelfEvaluationBuildingItemKeys.構造_地盤_許容応力度, CellKeys.構造_地盤_許容応力度)
                End If
                '杭状改良地盤 許容支持力度
                exSheet.SetValue(CellKeys.構造_地盤_杭状改良地盤_許容支持力度, .DataDictionary(CType(SelfEvaluationBuildingItemKeys.構造_地盤_杭状改良地盤_許容支持力度, Integer)))
                If _document.Properties.IsForCheck Then
                    forCheckPrintBuilding(exSheet, lastST, SelfEvaluationBuildingItemKeys.構造_地盤_杭状改良地盤_許容支持力度, CellKeys.構造_地盤_杭状改良地盤_許容支持力度)
                End If
                '杭状改良地盤 許容支持力
                exSheet.SetValue(CellKeys.構造_地盤_杭状改良地盤_許容支持力, .DataDictionary(CType(SelfEvaluationBuildingItemKeys.構造_地盤_杭状改良地盤_許容支持力, Integer)))
                If _document.Properties.IsForCheck Then
                    forCheckPrintBuilding(exSheet, lastST, SelfEvaluationBuildingItemKeys.構造_地盤_杭状改良地盤_許容支持力, CellKeys.構造_地盤_杭状改良地盤_許容支持力)
                End If
                '杭の許容支持力
                exSheet.SetValue(CellKeys.構造_地盤_杭の許容支持力, .DataDictionary(CType(SelfEvaluationBuildingItemKeys.構造_地盤_杭の許容支持力, Integer)))
                If _document.Properties.IsForCheck Then
                    forCheckPrintBuilding(exSheet, lastST, SelfEvaluationBuildingItemKeys.構造_地盤_杭の許容支持力, CellKeys.構造_地盤_杭の許容支持力)
                End If
                '地盤調査方法等
                exSheet.SetValue(CellKeys.構造_地盤_地盤調査方法, .DataDictionary(CType(SelfEvaluationBuildingItemKeys.構造_地盤_調査方法等, Integer)))
                If _document.Properties.IsForCheck Then
                    forCheckPrintBuilding(exSheet, lastST, SelfEvaluationBuildingItemKeys.構造_地盤_調査方法等, CellKeys.構造_地盤_地盤調査方法)
                End If
                '地盤改良方法 
                exSheet.SetValue(CellKeys.構造_地盤_地盤改良方法, .DataDictionary(CType(SelfEvaluationBuildingItemKeys.構造_地盤_改良方法, Integer)))
                If _document.Properties.IsForCheck Then
                    forCheckPrintBuilding(exSheet, lastST, SelfEvaluationBuildingItemKeys.構造_地盤_改良方法, CellKeys.構造_地盤_地盤改良方法)
                End If

                '直接基礎 構造方法
                exSheet.SetValue(CellKeys.構造_基礎_直接基礎_構造, .DataDictionary(CType(SelfEvaluationBuildingItemKeys.構造_基礎_直接基礎_構造方法, Integer)))
                If _document.Properties.IsForCheck Then
                    forCheckPrintBuilding(exSheet, lastST, SelfEvaluationBuildingItemKeys.構造_基礎_直接基礎_構造方法, CellKeys.構造_基礎_直接基礎_構造)
                End If
                '直接基礎 形式
                exSheet.SetValue(CellKeys.構造_基礎_直接基礎_形式, .DataDictionary(CType(SelfEvaluationBuildingItemKeys.構造_基礎_直接基礎_形式, Integer)))
                If _document.Properties.IsForCheck Then
                    forCheckPrintBuilding(exSheet, lastST, SelfEvaluationBuildingItemKeys.構造_基礎_直接基礎_形式, CellKeys.構造_基礎_直接基礎_形式)
                End If
                '杭基礎 杭種
                Dim eastValue As String = ""
                ' Only this item is guarded. When 杭種 is absent from DataDictionary, nothing is
                ' written and no check colouring happens for it. eastValue only receives the
                ' lookup result.
                If .DataDictionary.TryGetValue(CType(SelfEvaluationBuildingItemKeys.構造_基礎_杭基礎_杭種, Integer), eastValue) Then
                    exSheet.SetValue(CellKeys.構造_基礎_杭基礎_杭種, .DataDictionary(CType(SelfEvaluationBuildingItemKeys.構造_基礎_杭基礎_杭種, Integer)))
                    If _document.Properties.IsForCheck Then
                        forCheckPrintBuilding(exSheet, lastST, SelfEvaluationBuildingItemKeys.構造_基礎_杭基礎_杭種, CellKeys.構造_基礎_杭基礎_杭種)
                    End If
                End If
                '杭基礎 杭径
                exSheet.SetValue(CellKeys.構造_基礎_杭基礎_杭径, .DataDictionary(CType(SelfEvaluationBuildingItemKeys.構造_基礎_杭基礎_杭径, Integer)))
                If _document.Properties.IsForCheck Then
                    forCheckPrintBuilding(exSheet, lastST, SelfEvaluationBuildingItemKeys.構造_基礎_杭基礎_杭径, CellKeys.構造_基礎_杭基礎_杭径)
                End If
                '杭基礎 杭長
                exSheet.SetValue(CellKeys.構造_基礎_杭基礎_杭長, .DataDictionary(CType(SelfEvaluationBuildingItemKeys.構造_基礎_杭基礎_杭長, Integer)))
                If _document.Properties.IsForCheck Then
                    forCheckPrintBuilding(exSheet, lastST, SelfEvaluationBuildingItemKeys.構造_基礎_杭基礎_杭長, CellKeys.構造_基礎_杭基礎_杭長)
                End If


                '開口部
                If Not _document.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.火災2_5).Selected AndAlso _
                    Not _document.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.火災2_6).Selected Then
                    ' With neither 火災2_5 nor 火災2_6 selected, the row above the 開口部 key cell is
                    ' also shaded. That covers 18 cells from 13 columns left to 4 columns right,
                    ' on top of the item rows handled next.
                    colNum1 = exSheet.GetCol(CellKeys.火災_耐火等級_開口部)
                    rowNum1 = exSheet.GetRow(CellKeys.火災_耐火等級_開口部)
                    For xi As Integer = -13 To 4
                        exSheet.Cell(rowNum1 - 1, colNum1 + xi).Attr.BackColor = cancelColor
                    Next
                End If

                ' When unselected, 開口部 shades only its own row, while 開口部以外 below shades its own
                ' row and the one above.
                If _document.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.火災2_5).Selected Then
                    exSheet.SetValue(CellKeys.火災_耐火等級_開口部, .DataDictionary(CType(SelfEvaluationBuildingItemKeys.火災_耐火等級_開口部, Integer)))
                Else  ' "選択無し"
                    colNum1 = exSheet.GetCol(CellKeys.火災_耐火等級_開口部)
                    rowNum1 = exSheet.GetRow(CellKeys.火災_耐火等級_開口部)
                    ' Same 18-cell span as the shared row above, but on the key row itself.
                    For xi As Integer = -13 To 4
                        exSheet.Cell(rowNum1, colNum1 + xi).Attr.BackColor = cancelColor
                    Next
                End If
                If _document.Properties.IsForCheck Then
                    forCheckPrintBuilding(exSheet, lastST, SelfEvaluationBuildingItemKeys.火災_耐火等級_開口部, CellKeys.火災_耐火等級_開口部)
                End If


                '開口部以外
                If _document.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.火災2_6).Selected Then
                    exSheet.SetValue(CellKeys.火災_耐火等級_開口部以外, .DataDictionary(CType(SelfEvaluationBuildingItemKeys.火災_耐火等級_開口部以外, Integer)))
                Else  ' "選択無し"
                    colNum1 = exSheet.GetCol(CellKeys.火災_耐火等級_開口部以外)
                    rowNum1 = exSheet.GetRow(CellKeys.火災_耐火等級_開口部以外)
                    ' xj values -1 and 0 cover the row above the key cell and the key row, so 36
                    ' cells are shaded for 開口部以外.
                    For xi As Integer = -13 To 4
                        For xj As Integer = -1 To 0
                            exSheet.Cell(rowNum1 + xj, colNum1 + xi).Attr.BackColor = cancelColor
                        Next
                    Next
                End If
                If _document.Properties.IsForCheck Then
                    forCheckPrintBuilding(exSheet, lastST, SelfEvaluationBuildingItemKeys.火災_耐火等級_開口部以外, CellKeys.火災_耐火等級_開口部以外)
                End If


                ' The remaining building grades are written with no selection test.
                exSheet.SetValue(CellKeys.劣化_劣化対策等級, .DataDictionary(CType(SelfEvaluationBuildingItemKeys.劣化_劣化対策等級, Integer)))
                If _document.Properties.IsForCheck Then
                    forCheckPrintBuilding(exSheet, lastST, SelfEvaluationBuildingItemKeys.劣化_劣化対策等級, CellKeys.劣化_劣化対策等級)
                End If

                exSheet.SetValue(CellKeys.維持管理_維持管理対策等級, .DataDictionary(CType(SelfEvaluationBuildingItemKeys.維持_維持管理対策等級, Integer)))
                If _document.Properties.IsForCheck Then
                    forCheckPrintBuilding(exSheet, lastST, SelfEvaluationBuildingItemKeys.維持_維持管理対策等級, CellKeys.維持管理_維持管理対策等級)
                End If
                ' 更新対策 等級 is a single-line value. The shared drain pipe position after it can span
                ' several lines.
                exSheet.SetValue(CellKeys.維持管理_更新対策_等級, .DataDictionary(CType(SelfEvaluationBuildingItemKeys.更新_更新対策等級, Integer)))
                If _document.Properties.IsForCheck Then
                    forCheckPrintBuilding(exSheet, lastST, SelfEvaluationBuildingItemKeys.更新_更新対策等級, CellKeys.維持管理_更新対策_等級)
                End If
                '2012/01/07　2階建て以上の排水用管は複数描画
                Dim warkarray() As String
                ' The stored value may hold several lines separated by CR LF. Each line goes one
                ' row lower under the same key, so a three-line value fills offsets 0, 1 and 2. An
                ' empty value splits into one empty string and writes a single blank.
                warkarray = Split(.GetValue(SelfEvaluationBuildingItemKeys.更新_共用排水管の位置), vbCrLf)
                Dim ij As Integer
                For ij = LBound(warkarray) To UBound(warkarray)
                    ' Splitting the value rather than writing it whole puts each line in its own
                    ' row of the same column.
                    exSheet.SetValue(CellKeys.維持管理_更新対策_共用排水管の位置, ij, 0, warkarray(ij))
                    If _document.Properties.IsForCheck Then
                        ' This check compares the whole stored value and always targets the key
                        ' cell, so every pass of the loop gives the same colour.
                        forCheckPrintBuilding(exSheet, lastST, SelfEvaluationBuildingItemKeys.更新_共用排水管の位置, CellKeys.維持管理_更新対策_共用排水管の位置)
                    End If
                Next
            End With


        End Sub
        ''' <summary>
        ''' Colours one building cell when its value differs from the comparison table. With no
        ''' table there is no change. A key missing from the old table counts as changed. Otherwise
        ''' the current and old texts are compared with &lt;&gt;; for example, old 2 and current 3
        ''' give the modified back and font colours. The current table is read through its indexer,
        ''' so the key must exist there.
        ''' </summary>
        Private Sub forCheckPrintBuilding(ByVal exsheet As Belsara.VirtualExcel.ExcelSheet, ByVal lastSt As SelfEvaluationTableBuilding, ByVal evalKey As SelfEvaluationBuildingItemKeys, ByVal cellkey As CellKeys)
            If lastSt IsNot Nothing Then
                If lastSt.DataDictionary.ContainsKey(evalKey) Then
                    ' Equal texts leave the cell's colours as they are, including any grey shading
                    ' applied before the call.
                    If _document.SelfEvaluationTableBuilding.DataDictionary(evalKey) <> lastSt.DataDictionary(evalKey) Then
                        exsheet.Cell(cellkey).Attr.BackColor = _modifiedCellBackColor
                        exsheet.Cell(cellkey).Attr.FontColor = _modifiedCellForeColor
                    End If
                Else
                    ' The key is absent from the old table, so the item is treated as new and
                    ' coloured as changed.
                    exsheet.Cell(cellkey).Attr.BackColor = _modifiedCellBackColor
                    exsheet.Cell(cellkey).Attr.FontColor = _modifiedCellForeColor
                End If
            End If
        End Sub
        ''' <summary>
        ''' Colours one unit column over all of the unit's floor lines, starting rowOffset lines
        ''' below the key cell. A changed value takes priority and gives the modified pair.
        ''' Otherwise a group modify reason for this unit gives the light back colour with the
        ''' normal font. Otherwise nothing changes.
        ''' </summary>
        Private Sub forCheckPrintUnits(ByVal exsheet As Belsara.VirtualExcel.ExcelSheet, ByVal lastSt As SelfEvaluationTable, ByVal nowSt As SelfEvaluationTable, ByVal evalKey As SelfEvaluationItemKeys, ByVal cellkey As CellKeys, ByVal rowOffset As Integer)
            'まず受付書類の変更の有　判定
            Dim docRollbackExist As Boolean = False
            ' Each evaluation item maps to a work page. The document's group model for that page
            ' shows whether any group holding this unit has a recorded modify reason.
            Dim wpk As ZALLALOR.WorkPageKeys = nowSt.GetWorkPageKeyFromSelfEvaluationItemKey(evalKey)
            Dim model As GroupDocumentBase = _document(wpk)
            ' A missing model, or one with no groups, leaves docRollbackExist False.
            If model IsNot Nothing AndAlso model.Groups.Count > 0 Then
                For Each g As Group In _document(wpk).Groups
                    ' Groups with no ModifyReasons list, or without this room in UnitList, are
                    ' skipped. The first reason that is not None ends both loops.
                    If g.ModifyReasons IsNot Nothing AndAlso g.UnitList.Contains(nowSt.Room) Then
                        For Each modRes As GroupModifyReason In g.ModifyReasons
                            If modRes.ModifyReason <> GroupModifyReasonKeys.None Then
                                docRollbackExist = True
                                Exit For
                            End If
                        Next
                    End If
                    ' Stops the group scan as soon as one qualifying reason is found; further
                    ' groups cannot change the result.
                    If docRollbackExist = True Then Exit For
                Next
            End If

            Dim slctChanged As Boolean = False
            ' lastSt is Nothing when no earlier table was found for the unit. In that case only
            ' the modify-reason test can colour the cells.
            If lastSt IsNot Nothing Then
                If lastSt.DataDictionary.ContainsKey(evalKey) Then
                    ' The current table is read through its indexer, so nowSt must contain
                    ' evalKey. Only the old table is checked with ContainsKey.
                    If nowSt.DataDictionary(evalKey) <> lastSt.DataDictionary(evalKey) Then
                        slctChanged = True
                    End If
                Else
                    slctChanged = True
                End If
            End If
            '建物の変更有り
            If slctChanged Then
                ' One line per floor. For a three-floor unit with rowOffset 4, the cells at
                ' offsets 4, 5 and 6 below the key cell are coloured.
                For xj As Integer = 0 To nowSt.Room.Floors.Length - 1
                    exsheet.Cell(cellkey, rowOffset + xj, 0).Attr.BackColor = _modifiedCellBackColor
                    exsheet.Cell(cellkey, rowOffset + xj, 0).Attr.FontColor = _modifiedCellForeColor
                Next

                '受付書類のみの変更かをチェック
            ElseIf docRollbackExist Then
                For xj As Integer = 0 To nowSt.Room.Floors.Length - 1
                    ' Same line range as above, but only the back colour is lightened, and the
                    ' font is reset to the normal index.
                    exsheet.Cell(cellkey, rowOffset + xj, 0).Attr.BackColor = _lightmodifiedBackColor
                    exsheet.Cell(cellkey, rowOffset + xj, 0).Attr.FontColor = _normalCellForeColor
                Next

            End If
        End Sub

        ''' <summary>
        ''' Shades the header area of the unit table for items not selected at document level. It
        ''' uses CheckEvaluationItemSelected, not the per-unit states that partUnit reads. If a
        ''' whole group is unselected, one row five lines above the first key is shaded across the
        ''' group's columns. Each unselected item also has the lines directly above its key cell
        ''' shaded across its columns: four lines in most cases, five for 光視 and 防犯.
        ''' </summary>
        Private Sub noSelectEvaluationItemCellsColorSet(ByVal exsheet As Belsara.VirtualExcel.ExcelSheet)
            Dim colNum1, colNum2, rowNum1 As Integer
            Dim cancelColor As ExcelCreator.xlColor = CType(22, ExcelCreator.xlColor)
            ' The column and row variables are reused by every block below. Each block sets the
            ' ones it needs before its loops.
            colNum1 = 0
            colNum2 = 0
            rowNum1 = 0
            '火災
            If Not _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.火災2_1) AndAlso _
                Not _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.火災2_2) AndAlso _
                Not _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.火災2_3) AndAlso _
                Not _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.火災2_4) AndAlso _
                Not _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.火災2_7) Then
                ' With all five 火災 items unselected, the group header row is shaded. That row is
                ' five lines above the 自住戸 key row, and the span runs from the 自住戸 column to the
                ' 耐火等級 column inclusive.
                colNum1 = exsheet.GetCol(CellKeys.火災_感知警報_自住戸)
                colNum2 = exsheet.GetCol(CellKeys.火災_耐火等級)
                rowNum1 = exsheet.GetRow(CellKeys.火災_感知警報_自住戸) - 5
                ' colNum1 To colNum2 includes both ends. If the second column were left of the
                ' first, nothing would be shaded.
                For xi As Integer = colNum1 To colNum2
                    exsheet.Cell(rowNum1, xi).Attr.BackColor = cancelColor
                Next
            End If

            If Not _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.火災2_1) Then
                colNum1 = exsheet.GetCol(CellKeys.火災_感知警報_自住戸)
                rowNum1 = exsheet.GetRow(CellKeys.火災_感知警報_自住戸)
                ' xj 1 to 4 shades the four lines above the key cell in one column. The key row
                ' itself, where unit values start, is left alone.
                For xj As Integer = 1 To 4
                    exsheet.Cell(rowNum1 - xj, colNum1).Attr.BackColor = cancelColor
                Next
            End If
            If Not _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.火災2_2) Then
                colNum1 = exsheet.GetCol(CellKeys.火災_感知警報_他住戸)
                rowNum1 = exsheet.GetRow(CellKeys.火災_感知警報_他住戸)
                For xj As Integer = 1 To 4
                    exsheet.Cell(rowNum1 - xj, colNum1).Attr.BackColor = cancelColor
                Next
            End If
            If Not _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.火災2_3) Then
                ' The 避難 block spans from the 排煙形式 column to the 避難 耐火等級 column, four lines high.
                colNum1 = exsheet.GetCol(CellKeys.火災_避難_排煙形式)
                colNum2 = exsheet.GetCol(CellKeys.火災_避難_耐火等級)
                rowNum1 = exsheet.GetRow(CellKeys.火災_避難_排煙形式)
                For xi As Integer = colNum1 To colNum2
                    For xj As Integer = 1 To 4
                        exsheet.Cell(rowNum1 - xj, xi).Attr.BackColor = cancelColor
                    Next
                Next
            End If
            If Not _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.火災2_4) Then
                ' The 脱出 block spans from 直通階段バルコニー to その他. The same four lines are used as for
                ' the single-column items.
                colNum1 = exsheet.GetCol(CellKeys.火災_脱出_直通階段バルコニー)
                colNum2 = exsheet.GetCol(CellKeys.火災_脱出_その他)
                rowNum1 = exsheet.GetRow(CellKeys.火災_脱出_直通階段バルコニー)
                For xi As Integer = colNum1 To colNum2
                    For xj As Integer = 1 To 4
                        exsheet.Cell(rowNum1 - xj, xi).Attr.BackColor = cancelColor
                    Next
                Next
            End If
            If Not _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.火災2_7) Then
                colNum1 = exsheet.GetCol(CellKeys.火災_耐火等級)
                rowNum1 = exsheet.GetRow(CellKeys.火災_耐火等級)
                For xj As Integer = 1 To 4
                    exsheet.Cell(rowNum1 - xj, colNum1).Attr.BackColor = cancelColor
                Next
            End If

            ' 維持4_4 shades the 更新 block from the 階 column to the 壁柱有無 column.
            If Not _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.維持4_4) Then
                colNum1 = exsheet.GetCol(CellKeys.更新_階)
                colNum2 = exsheet.GetCol(CellKeys.更新_壁柱有無)
                rowNum1 = exsheet.GetRow(CellKeys.更新_階)
                For xi As Integer = colNum1 To colNum2
                    For xj As Integer = 1 To 4
                        exsheet.Cell(rowNum1 - xj, xi).Attr.BackColor = cancelColor
                    Next
                Next
            End If

            '温熱
            If Not _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.温熱5_1) Then
                ' 断熱 spans from its 等級 column to the ηA column.
                colNum1 = exsheet.GetCol(CellKeys.温熱_断熱_等級)
                colNum2 = exsheet.GetCol(CellKeys.温熱_断熱_ηA)
                rowNum1 = exsheet.GetRow(CellKeys.温熱_断熱_等級)
                For xi As Integer = colNum1 To colNum2
                    For xj As Integer = 1 To 4
                        exsheet.Cell(rowNum1 - xj, xi).Attr.BackColor = cancelColor
                    Next
                Next
            End If
            If Not _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.温熱5_2) Then
                ' 一次エネ spans from its 等級 column to the 消費量 column.
                colNum1 = exsheet.GetCol(CellKeys.温熱_一次エネ_等級)
                colNum2 = exsheet.GetCol(CellKeys.温熱_一次エネ_消費量)
                rowNum1 = exsheet.GetRow(CellKeys.温熱_一次エネ_等級)
                For xi As Integer = colNum1 To colNum2
                    For xj As Integer = 1 To 4
                        exsheet.Cell(rowNum1 - xj, xi).Attr.BackColor = cancelColor
                    Next
                Next
            End If

            '空気
            If Not _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.空気6_1) AndAlso _
                Not _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.空気6_2) Then
                ' With both 空気 items unselected, the group header row is shaded. It is again five
                ' lines above the 製材等 key row and runs from 製材等 to the 台所_窓 column.
                colNum1 = exsheet.GetCol(CellKeys.空気_ホルム_製材等)
                colNum2 = exsheet.GetCol(CellKeys.空気_換気_台所_窓)
                rowNum1 = exsheet.GetRow(CellKeys.空気_ホルム_製材等) - 5
                For xi As Integer = colNum1 To colNum2
                    exsheet.Cell(rowNum1, xi).Attr.BackColor = cancelColor
                Next
            End If
            If Not _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.空気6_1) Then
                colNum1 = exsheet.GetCol(CellKeys.空気_ホルム_製材等)
                colNum2 = exsheet.GetCol(CellKeys.空気_ホルム_天井裏等)
                rowNum1 = exsheet.GetRow(CellKeys.空気_ホルム_製材等)
                For xi As Integer = colNum1 To colNum2
                    For xj As Integer = 1 To 4
                        exsheet.Cell(rowNum1 - xj, xi).Attr.BackColor = cancelColor
                    Next
                Next
            End If
            If Not _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.空気6_2) Then
                ' 換気 spans from 居室_機械換気 to 台所_窓, the same right edge as the 空気 header row.
                colNum1 = exsheet.GetCol(CellKeys.空気_換気_居室_機械換気)
                colNum2 = exsheet.GetCol(CellKeys.空気_換気_台所_窓)
                rowNum1 = exsheet.GetRow(CellKeys.空気_換気_居室_機械換気)
                For xi As Integer = colNum1 To colNum2
                    For xj As Integer = 1 To 4
                        exsheet.Cell(rowNum1 - xj, xi).Attr.BackColor = cancelColor
                    Next
                Next
            End If

            '光視
            If Not _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.光視7_1) Then
                ' 光視 shades five lines above its key instead of four. The span runs from 単純開口率 to
                ' 方位別開口比_真上.
                colNum1 = exsheet.GetCol(CellKeys.光視_単純開口率)
                colNum2 = exsheet.GetCol(CellKeys.光視_方位別開口比_真上)
                rowNum1 = exsheet.GetRow(CellKeys.光視_単純開口率)
                For xi As Integer = colNum1 To colNum2
                    For xj As Integer = 1 To 5
                        exsheet.Cell(rowNum1 - xj, xi).Attr.BackColor = cancelColor
                    Next
                Next
            End If

            '音
            If Not _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.音8_1) AndAlso _
                Not _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.音8_2) AndAlso _
                Not _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.音8_3) AndAlso _
                Not _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.音8_4) Then
                ' The 音 header row is taken from the 空気_ホルム_製材等 key row, so the layout must put
                ' both groups on one header row. The columns run from 重量床 衝撃音 上階最高 to 透過損失等級 西.
                colNum1 = exsheet.GetCol(CellKeys.音_重量床_衝撃音_上階最高)
                colNum2 = exsheet.GetCol(CellKeys.音_透過損失等級_西)
                rowNum1 = exsheet.GetRow(CellKeys.空気_ホルム_製材等) - 5
                For xi As Integer = colNum1 To colNum2
                    exsheet.Cell(rowNum1, xi).Attr.BackColor = cancelColor
                Next
            End If
            If Not _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.音8_1) Then
                colNum1 = exsheet.GetCol(CellKeys.音_重量床_衝撃音_上階最高)
                colNum2 = exsheet.GetCol(CellKeys.音_重量床_スラブ_下階最低)
                rowNum1 = exsheet.GetRow(CellKeys.音_重量床_衝撃音_上階最高)
                For xi As Integer = colNum1 To colNum2
                    For xj As Integer = 1 To 4
                        exsheet.Cell(rowNum1 - xj, xi).Attr.BackColor = cancelColor
                    Next
                Next
            End If
            If Not _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.音8_2) Then
                colNum1 = exsheet.GetCol(CellKeys.音_軽量床_衝撃音_上階最高)
                colNum2 = exsheet.GetCol(CellKeys.音_軽量床_レベル_下階最低)
                rowNum1 = exsheet.GetRow(CellKeys.音_軽量床_衝撃音_上階最高)
                For xi As Integer = colNum1 To colNum2
                    For xj As Integer = 1 To 4
                        exsheet.Cell(rowNum1 - xj, xi).Attr.BackColor = cancelColor
                    Next
                Next
            End If
            If Not _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.音8_3) Then
                ' 界壁 is a single column, shaded four lines high like the other single-column
                ' items.
                colNum1 = exsheet.GetCol(CellKeys.音_透過損失等級_界壁)
                rowNum1 = exsheet.GetRow(CellKeys.音_透過損失等級_界壁)
                For xj As Integer = 1 To 4
                    exsheet.Cell(rowNum1 - xj, colNum1).Attr.BackColor = cancelColor
                Next
            End If
            If Not _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.音8_4) Then
                colNum1 = exsheet.GetCol(CellKeys.音_透過損失等級_北)
                colNum2 = exsheet.GetCol(CellKeys.音_透過損失等級_西)
                rowNum1 = exsheet.GetRow(CellKeys.音_透過損失等級_北)
                For xi As Integer = colNum1 To colNum2
                    For xj As Integer = 1 To 4
                        exsheet.Cell(rowNum1 - xj, xi).Attr.BackColor = cancelColor
                    Next
                Next
            End If

            '高齢者
            If Not _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.高齢9_1) AndAlso _
                Not _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.高齢9_2) Then
                ' Both 高齢者 items unselected shades the header row five lines above 専用, from the 専用
                ' column to the 共用 column.
                colNum1 = exsheet.GetCol(CellKeys.高齢者_専用)
                colNum2 = exsheet.GetCol(CellKeys.高齢者_共用)
                rowNum1 = exsheet.GetRow(CellKeys.高齢者_専用) - 5
                For xi As Integer = colNum1 To colNum2
                    exsheet.Cell(rowNum1, xi).Attr.BackColor = cancelColor
                Next
            End If
            If Not _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.高齢9_1) Then
                colNum1 = exsheet.GetCol(CellKeys.高齢者_専用)
                rowNum1 = exsheet.GetRow(CellKeys.高齢者_専用)
                For xj As Integer = 1 To 4
                    exsheet.Cell(rowNum1 - xj, colNum1).Attr.BackColor = cancelColor
                Next
            End If
            If Not _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.高齢9_2) Then
                colNum1 = exsheet.GetCol(CellKeys.高齢者_共用)
                rowNum1 = exsheet.GetRow(CellKeys.高齢者_共用)
                For xj As Integer = 1 To 4
                    exsheet.Cell(rowNum1 - xj, colNum1).Attr.BackColor = cancelColor
                Next
            End If

            '防犯
            If Not _document.CheckEvaluationItemSelected(FixedDataObjects.EvaluationItemTypeKeys.防犯10_1) Then
                ' 防犯 shades five lines above its key, from the 階 column to the 開口部区分_c column.
                colNum1 = exsheet.GetCol(CellKeys.防犯_階)
                colNum2 = exsheet.GetCol(CellKeys.防犯_開口部区分_c)
                rowNum1 = exsheet.GetRow(CellKeys.防犯_階)
                For xi As Integer = colNum1 To colNum2
                    For xj As Integer = 1 To 5
                        exsheet.Cell(rowNum1 - xj, xi).Attr.BackColor = cancelColor
                    Next
                Next
            End If


        End Sub


        '住戸表
        Private Sub partUnit(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet)
            ' Walks the units in the chosen order and skips invalid ones. In 変更 mode it also skips
            ' units not listed in ModifyRooms. Each printed unit gets one line per floor, with at
            ' most four lines prepared. For each unit it writes number, type and unit number, then
            ' each group's values or grey shading from that unit's own selection states, then
            ' check colours. A page break is chosen from the summed line heights.
            Dim colNum1, colNum2, rowNum1 As Integer
            Dim pageHeight As Double
            Dim oneUnitHeight, sumHeight1 As Double
            Dim i As Integer
            Dim pageNumber As Integer
            Dim pageCountOfVertical As Integer
            Dim reiwaCheck As Boolean = False

            ' The 長期_適否 column is printed only when three things hold: the application timing is
            ' at or after 認定申請時, the summary dictionary holds entry 1620, and the
            ' 長期使用構造等であることの確認の要否 flag is true. AndAlso stops before GetBoolValue when the entry is
            ' missing.
            If _document.Properties.TimingOfApplication >= TimingOfApplicationKeys.認定申請時 AndAlso _
                _document.ApplicationSummary.DataDictionary.ContainsKey(1620) AndAlso _
                _document.ApplicationSummary.GetBoolValue(DocumentApplicationSummaryKeys.長期使用構造等であることの確認の要否) Then
                reiwaCheck = True
            End If


            ' rowNum1 is the key row of 住戸番号, which is the first unit line. Every unit line is
            ' addressed as rowNum1 plus the running offset row.
            rowNum1 = exSheet.GetRow(CellKeys.住戸番号)
            pageCountOfVertical = 0
            pageNumber = 1
            ' XlBook.Pos is addressed one less than the GetRow and GetCol values used by Cell and
            ' SetValue. The column bounds are therefore reduced by one here, and Pos rows below
            ' use rowNum1 + row − 1 for the line that Cell calls rowNum1 + row.
            colNum1 = exSheet.GetCol(CellKeys.ナンバー) - 1
            colNum2 = exSheet.GetCol(CellKeys.防犯_開口部区分_c) - 1
            If reiwaCheck Then
                ' With the 長期 column, the table is widened to 長期_適否. That wider edge feeds every
                ' border, every clearing loop and the print area width.
                colNum2 = exSheet.GetCol(CellKeys.長期_適否) - 1
            End If

            Dim cancelColor As ExcelCreator.xlColor = CType(22, ExcelCreator.xlColor)

            ' tailOfPage marks where page 1 ends, so rows 35 and 60 give room for 25 unit lines on
            ' the first page.
            _recordsOfPage1 = exSheet.GetRow(CellKeys.tailOfPage) - rowNum1 '遷移判定な1ページ目に入るレコード数

            ' Later pages get _otherAreaCount more lines than page 1.
            _recordsOfPage2 = _recordsOfPage1 + _otherAreaCount


            Dim unitlist As IEnumerable(Of ZALLALOR.DiagramRoom) = Nothing
            ' Units are ordered by unit number or by plan type name, depending on RoomOrderType.
            ' The printed sequence number follows that order.
            If _document.Properties.RoomOrderType = RoomOrderTypeKeys.住戸番号 Then
                unitlist = _document.DiagramRoot.Rooms.ToOrderItems

            Else
                unitlist = _document.DiagramRoot.Rooms.ToOrderByTypeNameItems
            End If

            '選択されていないevaluationitemに色付け()
            Call noSelectEvaluationItemCellsColorSet(exSheet)

            ' pageHeight is the height of one table line, read from the ナンバー key row. Every budget
            ' and break decision below is a multiple of it.
            pageHeight = exSheet.Cell(CellKeys.ナンバー).RowHeight2
            sumHeight1 = 0
            oneUnitHeight = 0
            ' Sum of the heights of units already placed on the current page. It is reset to 0 at
            ' each break.
            Dim pageSumHeight As Double = 0

            ' Offset in lines of the next unit from rowNum1. It advances by the floor count of
            ' each printed unit that has an evaluation table.
            Dim row As Integer = 0


            ' Comparison table for the current unit, reassigned for each valid unit when
            ' IsForCheck is on. Find's result is passed straight to forCheckPrintUnits, which
            ' skips the value comparison when it is Nothing.
            Dim sheetEval As SelfEvaluationTable = Nothing
            ' Shared by the longer groups: it is cleared, filled with cell-key to item-key pairs,
            ' then walked to call forCheckPrintUnits. Because it is cleared first, Add never meets
            ' a key left over from the previous group.
            Dim itemlist As New Dictionary(Of CellKeys, SelfEvaluationItemKeys)
            ' Sequence number for the ナンバー column. Only printed units increment it, so skipped
            ' units leave no gaps.
            Dim number As Integer = 1
            For Each drm As ZALLALOR.DiagramRoom In unitlist

                ' Invalid units are skipped entirely: they get no line and no number.
                If drm.IsValidUnit Then

                    ' New projects compare each unit with LastSelfEvaluationTables, and all other
                    ' modes with BackupSelfEvaluationTables.
                    If _document.Properties.IsForCheck Then
                        If _document.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then
                            sheetEval = _document.LastSelfEvaluationTables.Find(drm)
                        Else
                            sheetEval = _document.BackupSelfEvaluationTables.Find(drm)

                        End If

                    End If
                    Dim canPrint As Boolean = True
                    ' In 変更 mode a unit prints only when some ModifyRoom's CurrentRoom has the
                    ' same Text. The match is by text alone, and ModifyRooms entries without a
                    ' CurrentRoom are ignored.
                    If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                        canPrint = False
                        For Each mdr As ModifyRoom In _document.ModifyRooms
                            If mdr.CurrentRoom IsNot Nothing AndAlso drm.Text = mdr.CurrentRoom.Text Then
                                canPrint = True
                                Exit For
                            End If
                        Next
                    End If

                    If canPrint Then

                        ' Page budget as a height. Page 1 holds _recordsOfPage1 lines and later
                        ' pages _recordsOfPage2 − 1 lines. With pageHeight 12 and 25 records, the
                        ' first budget is 300.
                        If pageNumber = 1 Then
                            oneUnitHeight = pageHeight * _recordsOfPage1
                        Else
                            oneUnitHeight = pageHeight * (_recordsOfPage2 - 1)
                        End If

                        '階数が異なるものについて前行罫線をクリア(開始ページに依存)
                        Dim floorCount1 As Integer = drm.Floors.Count

                        ' Base height of this unit, one line per floor. Extra height for tall 脱出
                        ' text is added further down.
                        sumHeight1 = pageHeight * floorCount1

                        ' Offset 0 is the first unit line itself and needs no copying.
                        If row > 0 Then
                            ' From the second unit on, the first unit line (Pos row rowNum1 − 1)
                            ' is copied to the new line so the formats match. Its height is then
                            ' reset, and every value and colour up to the table's right edge is
                            ' blanked. This is needed because the copy can carry the first unit's
                            ' text and highlights.
                            exSheet.XlBook.RowCopy(rowNum1 - 1, rowNum1 + row - 1)

                            exSheet.Cell(rowNum1 + row, 1).RowHeight2 = pageHeight

                            For px As Integer = 1 To colNum2 + 1
                                exSheet.SetValueByAddress(rowNum1 + row, px, "")
                                exSheet.Cell(rowNum1 + row, px).Attr.BackColor = _normalCellBackColor
                                exSheet.Cell(rowNum1 + row, px).Attr.FontColor = _normalCellForeColor
                            Next
                            ' The top border is removed and the bottom gets the line style used
                            ' between units. That style differs from the page-end style drawn at
                            ' breaks and after the loop.
                            exSheet.XlBook.Pos(colNum1, rowNum1 + row - 1, colNum2, rowNum1 + row - 1).Attr.LineTop = CType(0, ExcelCreator.xlLineStyle)
                            exSheet.XlBook.Pos(colNum1, rowNum1 + row - 1, colNum2, rowNum1 + row - 1).Attr.LineBottom = CType(16777216, ExcelCreator.xlLineStyle)

                        End If
                        ' Applies size 7 across the unit's first line. Per-column settings below
                        ' can lower it for single cells.
                        exSheet.XlBook.Pos(colNum1, rowNum1 + row - 1, colNum2, rowNum1 + row - 1).Attr.FontPoint = 7

                        ' Number, type and unit number go on the first line only. On multi-floor
                        ' units, the border clearing below makes those columns look like one cell.
                        exSheet.SetValue(CellKeys.ナンバー, row, 0, (number).ToString)
                        exSheet.SetValue(CellKeys.タイプ, row, 0, drm.DerivedPlanTypeName)
                        exSheet.SetValue(CellKeys.住戸番号, row, 0, drm.Text)

                        ' preLine and curLine bound the unit's lines in Pos rows. They stay 0 for
                        ' a single-floor unit, which skips the border clearing.
                        Dim preLine As Integer = 0
                        Dim curLine As Integer = 0

                        ' Each extra floor line (second, third, fourth) is made the same way from
                        ' the first unit line. A unit with more than four floors still gets only
                        ' these lines, although row later advances by its full floor count.
                        If floorCount1 > 1 Then
                            exSheet.XlBook.RowCopy(rowNum1 - 1, rowNum1 + row)

                            exSheet.Cell(rowNum1 + row + 1, 1).RowHeight2 = pageHeight
                            exSheet.XlBook.Pos(colNum1, rowNum1 + row, colNum2, rowNum1 + row).Attr.LineTop = CType(0, ExcelCreator.xlLineStyle)
                            exSheet.XlBook.Pos(colNum1, rowNum1 + row, colNum2, rowNum1 + row).Attr.LineBottom = CType(16777216, ExcelCreator.xlLineStyle)
                            For px As Integer = 1 To colNum2 + 1
                                exSheet.SetValueByAddress(rowNum1 + row + 1, px, "")
                                exSheet.Cell(rowNum1 + row + 1, px).Attr.BackColor = _normalCellBackColor
                                exSheet.Cell(rowNum1 + row + 1, px).Attr.FontColor = _normalCellForeColor
                            Next
                            ' For two floors, preLine is the unit's first Pos row and curLine its
                            ' second. The clearing below therefore touches only the first line's
                            ' bottom edge.
                            preLine = rowNum1 + row - 1
                            curLine = rowNum1 + row
                        End If
                        If floorCount1 > 2 Then
                            ' Third line, made only when the unit has three or more floors.
                            ' curLine moves down one so the clearing also covers the second line.
                            exSheet.XlBook.RowCopy(rowNum1 - 1, rowNum1 + row + 1)

                            exSheet.Cell(rowNum1 + row + 2, 1).RowHeight2 = pageHeight
                            exSheet.XlBook.Pos(colNum1, rowNum1 + row + 1, colNum2, rowNum1 + row + 1).Attr.LineTop = CType(0, ExcelCreator.xlLineStyle)
                            exSheet.XlBook.Pos(colNum1, rowNum1 + row + 1, colNum2, rowNum1 + row + 1).Attr.LineBottom = CType(16777216, ExcelCreator.xlLineStyle)
                            For px As Integer = 1 To colNum2 + 1
                                exSheet.SetValueByAddress(rowNum1 + row + 2, px, "")
                                exSheet.Cell(rowNum1 + row + 2, px).Attr.BackColor = _normalCellBackColor
                                exSheet.Cell(rowNum1 + row + 2, px).Attr.FontColor = _normalCellForeColor
                            Next
                            preLine = rowNum1 + row - 1
                            curLine = rowNum1 + row + 1
                        End If

                        If floorCount1 > 3 Then
                            ' Fourth line, made only when the unit has four or more floors. It is
                            ' the last line prepared per unit.
                            exSheet.XlBook.RowCopy(rowNum1 - 1, rowNum1 + row + 2)

                            exSheet.Cell(rowNum1 + row + 3, 1).RowHeight2 = pageHeight
                            exSheet.XlBook.Pos(colNum1, rowNum1 + row + 2, colNum2, rowNum1 + row + 2).Attr.LineTop = CType(0, ExcelCreator.xlLineStyle)
                            exSheet.XlBook.Pos(colNum1, rowNum1 + row + 2, colNum2, rowNum1 + row + 2).Attr.LineBottom = CType(16777216, ExcelCreator.xlLineStyle)
                            For px As Integer = 1 To colNum2 + 1
                                exSheet.SetValueByAddress(rowNum1 + row + 3, px, "")
                                exSheet.Cell(rowNum1 + row + 3, px).Attr.BackColor = _normalCellBackColor
                                exSheet.Cell(rowNum1 + row + 3, px).Attr.FontColor = _normalCellForeColor
                            Next
                            preLine = rowNum1 + row - 1
                            curLine = rowNum1 + row + 2
                        End If

                        ' Removing the bottom borders between the unit's own lines in these
                        ' columns makes them read as one cell per unit. Columns not listed keep
                        ' per-floor lines. For example, a three-floor unit at Pos rows 40 to 42
                        ' has preLine 40 and curLine 42, so the bottoms of rows 40 and 41 are
                        ' cleared.
                        If preLine <> 0 Then
                            ' The first span runs from column 0 to the column left of 火災_耐火等級, so
                            ' it covers everything up to and including the 脱出 columns.
                            For i = 0 To exSheet.GetCol(CellKeys.火災_耐火等級) - 1
                                exSheet.XlBook.Pos(i, preLine, i, curLine - 1).Attr.LineBottom = CType(0, ExcelCreator.xlLineStyle)
                            Next

                            ' The second span runs from the 温熱 断熱 等級 column to the 高齢者 共用 column.
                            For i = exSheet.GetCol(CellKeys.温熱_断熱_等級) - 1 To exSheet.GetCol(CellKeys.高齢者_共用) - 1
                                exSheet.XlBook.Pos(i, preLine, i, curLine - 1).Attr.LineBottom = CType(0, ExcelCreator.xlLineStyle)
                            Next

                            ' 維持_専用配管 is a single per-unit column outside the two spans, and 長期_適否
                            ' is handled the same way when present.
                            i = exSheet.GetCol(CellKeys.維持_専用配管) - 1
                            exSheet.XlBook.Pos(i, preLine, i, curLine - 1).Attr.LineBottom = CType(0, ExcelCreator.xlLineStyle)
                            If reiwaCheck Then
                                i = exSheet.GetCol(CellKeys.長期_適否) - 1
                                exSheet.XlBook.Pos(i, preLine, i, curLine - 1).Attr.LineBottom = CType(0, ExcelCreator.xlLineStyle)
                            End If
                        End If


                        If floorCount1 > 1 Then
                            i = exSheet.GetCol(CellKeys.火災_脱出_避難器具) - 1
                            Dim jointRow As Integer = rowNum1 + row - 1
                            ' The 避難器具 column and the column right after it are merged over all of
                            ' the unit's floor lines, starting at Pos row rowNum1 + row − 1.
                            exSheet.XlBook.Pos(i, jointRow, i, jointRow + floorCount1 - 1).Attr.Joint = True
                            exSheet.XlBook.Pos(i + 1, jointRow, i + 1, jointRow + floorCount1 - 1).Attr.Joint = True

                            ' 更新_壁柱有無 also loses its inner borders. This matches the write step
                            ' further down, which fills 壁柱有無 for 1階 only.
                            i = exSheet.GetCol(CellKeys.更新_壁柱有無) - 1
                            exSheet.XlBook.Pos(i, preLine, i, curLine - 1).Attr.LineBottom = CType(0, ExcelCreator.xlLineStyle)

                        End If

                        ' The unit's current evaluation table. When it is Nothing, only number,
                        ' type and unit number appear, no page break is tested, and row advances
                        ' by one line whatever the floor count.
                        Dim pageEval As SelfEvaluationTable = _document.SelfEvaluationTables.Find(drm)
                        If pageEval IsNot Nothing Then
                            Dim workstr As String = ""
                            Dim tstr As Integer = 0
                            Dim comtstr As Integer = 0

                            ' comtstr ends up as the larger line-break count of 避難器具 and その他. It
                            ' decides whether the unit needs taller lines.
                            workstr = pageEval.GetValue(SelfEvaluationItemKeys.火災_脱出_避難器具)
                            tstr = findChars(workstr, vbCrLf)
                            comtstr = tstr
                            workstr = pageEval.GetValue(SelfEvaluationItemKeys.火災_脱出_その他)
                            tstr = findChars(workstr, vbCrLf)
                            If comtstr < tstr Then comtstr = tstr

                            ' More than two breaks means four or more lines of text. A
                            ' single-floor unit gets a line two heights tall, or three above four
                            ' breaks, and sumHeight1 grows by the extra. A two-floor unit with
                            ' more than four breaks gets both lines at 1.5 heights, one extra
                            ' height in all. Units of three or more floors are unchanged. Example:
                            ' one floor with five breaks gives 3 × pageHeight.
                            If comtstr > 2 Then
                                i = rowNum1 + row

                                If floorCount1 = 1 Then
                                    Dim tallRowHeight As Double = If(comtstr > 4, pageHeight * 3, pageHeight * 2)
                                    exSheet.Cell(i, 1).RowHeight2 = tallRowHeight
                                    sumHeight1 += If(comtstr > 4, pageHeight * 2, pageHeight)
                                ElseIf floorCount1 = 2 AndAlso comtstr > 4 Then
                                    exSheet.Cell(i, 1).RowHeight2 = pageHeight * 1.5
                                    exSheet.Cell(i + 1, 1).RowHeight2 = pageHeight * 1.5
                                    sumHeight1 += pageHeight
                                End If
                            End If

                            ' If this unit would push the page total past the budget, the break is
                            ' placed before the unit rather than inside it. For example, budget
                            ' 300, total 290 and a one-floor unit of 12 give 302, so the break
                            ' fires. The line before the unit gets the page-end bottom style.
                            If pageSumHeight + sumHeight1 > oneUnitHeight Then
                                i = rowNum1 + row - 2
                                exSheet.XlBook.Pos(colNum1, i, colNum2, i).Attr.LineBottom = CType(33554432, ExcelCreator.xlLineStyle)

                                ' The break sits on the unit's first Pos row. pageSumHeight
                                ' restarts at 0, and the unit's own height is added after it is
                                ' placed, so it counts toward the new page.
                                exSheet.XlBook.Pos(colNum1, i + 1).Break = True
                                ' The sheet's PageCountOfVertical counts the breaks added here.
                                ' pageNumber makes later units use the second-page budget.
                                exSheet.PageCountOfVertical += 1
                                pageNumber += 1
                                pageSumHeight = 0
                            End If

                            ' From here each item follows one pattern. If the unit's own selection
                            ' state is on, values go at offset row. Otherwise the item's cells are
                            ' shaded on every floor line. In check mode forCheckPrintUnits then
                            ' runs even for shaded cells, so it can lay a change colour over the
                            ' grey.
                            Dim sl As String = ""
                            '火災
                            '火災自住戸
                            If drm.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.火災2_1).Selected Then
                                exSheet.SetValue(CellKeys.火災_感知警報_自住戸, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.火災_感知警報_自住戸))
                            Else
                                For i = 0 To floorCount1 - 1
                                    exSheet.Cell(CellKeys.火災_感知警報_自住戸, row + i, 0).Attr.BackColor = cancelColor
                                Next
                            End If
                            If _document.Properties.IsForCheck Then
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.火災_感知警報_自住戸, CellKeys.火災_感知警報_自住戸, row)
                            End If

                            '火災他住戸
                            If drm.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.火災2_2).Selected Then
                                sl = pageEval.GetValue(SelfEvaluationItemKeys.火災_感知警報_他住戸)
                                ' Any multi-line value is drawn at 5 points in that cell only.
                                If sl.Contains(vbCrLf) Then exSheet.Cell(CellKeys.火災_感知警報_他住戸, row, 0).Attr.FontPoint = 5
                                exSheet.SetValue(CellKeys.火災_感知警報_他住戸, row, 0, sl)
                            Else
                                For i = 0 To floorCount1 - 1
                                    exSheet.Cell(CellKeys.火災_感知警報_他住戸, row + i, 0).Attr.BackColor = cancelColor
                                Next
                            End If
                            If _document.Properties.IsForCheck Then
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.火災_感知警報_他住戸, CellKeys.火災_感知警報_他住戸, row)
                            End If


                            If drm.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.火災2_3).Selected Then
                                ' The three 避難 values share the selection state 火災2_3, and each
                                ' gets the same 5-point rule for multi-line text.
                                sl = pageEval.GetValue(SelfEvaluationItemKeys.火災_避難_排煙形式)
                                If sl.Contains(vbCrLf) Then exSheet.Cell(CellKeys.火災_避難_排煙形式, row, 0).Attr.FontPoint = 5
                                exSheet.SetValue(CellKeys.火災_避難_排煙形式, row, 0, sl)

                                sl = pageEval.GetValue(SelfEvaluationItemKeys.火災_避難_平面形状)
                                If sl.Contains(vbCrLf) Then exSheet.Cell(CellKeys.火災_避難_平面形状, row, 0).Attr.FontPoint = 5
                                exSheet.SetValue(CellKeys.火災_避難_平面形状, row, 0, sl)

                                sl = pageEval.GetValue(SelfEvaluationItemKeys.火災_避難_耐火等級)
                                If sl.Contains(vbCrLf) Then exSheet.Cell(CellKeys.火災_避難_耐火等級, row, 0).Attr.FontPoint = 5
                                exSheet.SetValue(CellKeys.火災_避難_耐火等級, row, 0, sl)

                            Else
                                For i = 0 To floorCount1 - 1
                                    exSheet.Cell(CellKeys.火災_避難_排煙形式, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.火災_避難_平面形状, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.火災_避難_耐火等級, row + i, 0).Attr.BackColor = cancelColor
                                Next
                            End If
                            If _document.Properties.IsForCheck Then
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.火災_避難_排煙形式, CellKeys.火災_避難_排煙形式, row)
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.火災_避難_平面形状, CellKeys.火災_避難_平面形状, row)
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.火災_避難_耐火等級, CellKeys.火災_避難_耐火等級, row)
                            End If

                            If drm.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.火災2_4).Selected Then
                                ' The two バルコニー values follow the same multi-line rule. 避難器具 and
                                ' その他 use the length-based sizing below instead.
                                sl = pageEval.GetValue(SelfEvaluationItemKeys.火災_脱出_直通階段バルコニー)
                                If sl.Contains(vbCrLf) Then exSheet.Cell(CellKeys.火災_脱出_直通階段バルコニー, row, 0).Attr.FontPoint = 5
                                exSheet.SetValue(CellKeys.火災_脱出_直通階段バルコニー, row, 0, sl)

                                sl = pageEval.GetValue(SelfEvaluationItemKeys.火災_脱出_隣戸バルコニー)
                                If sl.Contains(vbCrLf) Then exSheet.Cell(CellKeys.火災_脱出_隣戸バルコニー, row, 0).Attr.FontPoint = 5
                                exSheet.SetValue(CellKeys.火災_脱出_隣戸バルコニー, row, 0, sl)

                                Dim tv As String
                                Dim i1 As Integer
                                ' Size for 避難器具 comes from its longest line and its break count.
                                ' Under 4 characters with fewer than 2 breaks gives 5 points;
                                ' anything else gives 4. For example, AB CR LF CD has a longest
                                ' line of 2 and 1 break, so 5 points.
                                tv = pageEval.GetValue(SelfEvaluationItemKeys.火災_脱出_避難器具)
                                i1 = getMaxInMultiline(tv).Length
                                If i1 < 4 Then
                                    If findChars(tv, vbCrLf) < 2 Then
                                        ' The font is set at a fixed Pos column, 10, on the unit's
                                        ' first line, not at a column looked up from a key.
                                        exSheet.XlBook.Pos(10, rowNum1 + row - 1).Attr.FontPoint = 5

                                    Else
                                        exSheet.XlBook.Pos(10, rowNum1 + row - 1).Attr.FontPoint = 4
                                    End If
                                Else
                                    exSheet.XlBook.Pos(10, rowNum1 + row - 1).Attr.FontPoint = 4
                                End If

                                exSheet.SetValue(CellKeys.火災_脱出_避難器具, row, 0, tv)

                                ' Size for その他: a longest line under 5 characters gives 7 points
                                ' with fewer than 2 breaks, else 4; 5 to 8 characters give 5
                                ' points; 9 or more give 4. It is set at fixed Pos column 11.
                                tv = pageEval.GetValue(SelfEvaluationItemKeys.火災_脱出_その他)
                                i1 = getMaxInMultiline(tv).Length
                                If i1 < 5 Then
                                    If findChars(tv, vbCrLf) < 2 Then
                                        exSheet.XlBook.Pos(11, rowNum1 + row - 1).Attr.FontPoint = 7
                                    Else
                                        exSheet.XlBook.Pos(11, rowNum1 + row - 1).Attr.FontPoint = 4
                                    End If
                                ElseIf i1 < 9 Then
                                    exSheet.XlBook.Pos(11, rowNum1 + row - 1).Attr.FontPoint = 5
                                Else
                                    exSheet.XlBook.Pos(11, rowNum1 + row - 1).Attr.FontPoint = 4
                                End If


                                exSheet.SetValue(CellKeys.火災_脱出_その他, row, 0, tv)

                            Else
                                ' All four 脱出 columns are shaded together, because one selection
                                ' state, 火災2_4, governs them.
                                For i = 0 To floorCount1 - 1
                                    exSheet.Cell(CellKeys.火災_脱出_直通階段バルコニー, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.火災_脱出_隣戸バルコニー, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.火災_脱出_避難器具, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.火災_脱出_その他, row + i, 0).Attr.BackColor = cancelColor
                                Next
                            End If
                            If _document.Properties.IsForCheck Then
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.火災_脱出_直通階段バルコニー, CellKeys.火災_脱出_直通階段バルコニー, row)
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.火災_脱出_隣戸バルコニー, CellKeys.火災_脱出_隣戸バルコニー, row)
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.火災_脱出_避難器具, CellKeys.火災_脱出_避難器具, row)
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.火災_脱出_その他, CellKeys.火災_脱出_その他, row)
                            End If

                            If drm.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.火災2_7).Selected Then
                                exSheet.SetValue(CellKeys.火災_耐火等級, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.火災_耐火等級))

                            Else
                                For i = 0 To floorCount1 - 1
                                    exSheet.Cell(CellKeys.火災_耐火等級, row + i, 0).Attr.BackColor = cancelColor
                                Next
                            End If
                            If _document.Properties.IsForCheck Then
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.火災_耐火等級, CellKeys.火災_耐火等級, row)
                            End If
                            '維持管理
                            exSheet.SetValue(CellKeys.維持_専用配管, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.維持_専用配管))
                            ' 維持_専用配管 has no selection test; it is always written, and in check
                            ' mode always compared.
                            If _document.Properties.IsForCheck Then
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.維持_専用配管, CellKeys.維持_専用配管, row)
                            End If

                            '温熱環境
                            '断熱
                            If drm.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.温熱5_1).Selected Then
                                ' The 断熱 等級, UA and ηA values share the state 温熱5_1 and are
                                ' written on the first line only.
                                exSheet.SetValue(CellKeys.温熱_断熱_等級, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.温熱_等級))
                                exSheet.SetValue(CellKeys.温熱_断熱_UA, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.温熱_UA))
                                exSheet.SetValue(CellKeys.温熱_断熱_ηA, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.温熱_ηA))

                            Else
                                For i = 0 To floorCount1 - 1
                                    exSheet.Cell(CellKeys.温熱_断熱_等級, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.温熱_断熱_UA, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.温熱_断熱_ηA, row + i, 0).Attr.BackColor = cancelColor
                                Next
                            End If
                            If _document.Properties.IsForCheck Then
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.温熱_等級, CellKeys.温熱_断熱_等級, row)
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.温熱_UA, CellKeys.温熱_断熱_UA, row)
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.温熱_ηA, CellKeys.温熱_断熱_ηA, row)
                            End If


                            '一次エネ
                            If drm.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.温熱5_2).Selected Then
                                ' The 一次エネ values share the state 温熱5_2 and are written on the
                                ' first line only.
                                exSheet.SetValue(CellKeys.温熱_一次エネ_等級, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.温熱_一次エネ_等級))
                                exSheet.SetValue(CellKeys.温熱_一次エネ_消費量, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.温熱_一次エネ_消費量))
                            Else
                                For i = 0 To floorCount1 - 1
                                    exSheet.Cell(CellKeys.温熱_一次エネ_等級, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.温熱_一次エネ_消費量, row + i, 0).Attr.BackColor = cancelColor
                                Next
                            End If
                            If _document.Properties.IsForCheck Then
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.温熱_一次エネ_等級, CellKeys.温熱_一次エネ_等級, row)
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.温熱_一次エネ_消費量, CellKeys.温熱_一次エネ_消費量, row)
                            End If

                            '空気
                            'ホルム
                            If drm.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.空気6_1).Selected Then
                                exSheet.SetValue(CellKeys.空気_ホルム_製材等, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.空気_ホルム_製材等))
                                exSheet.SetValue(CellKeys.空気_ホルム_特定建材, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.空気_ホルム_特定建材))
                                exSheet.SetValue(CellKeys.空気_ホルム_その他, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.空気_ホルム_その他))
                                exSheet.SetValue(CellKeys.空気_ホルム_内装, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.空気_ホルム_内装))
                                exSheet.SetValue(CellKeys.空気_ホルム_天井裏等, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.空気_ホルム_天井裏等))
                            Else
                                For i = 0 To floorCount1 - 1
                                    exSheet.Cell(CellKeys.空気_ホルム_製材等, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.空気_ホルム_特定建材, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.空気_ホルム_その他, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.空気_ホルム_内装, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.空気_ホルム_天井裏等, row + i, 0).Attr.BackColor = cancelColor
                                Next
                            End If
                            If _document.Properties.IsForCheck Then
                                ' Pairs are rebuilt for each unit and group because itemlist is
                                ' shared. forCheckPrintUnits needs the cell key for position and
                                ' the item key for comparison.
                                itemlist.Clear()
                                itemlist.Add(CellKeys.空気_ホルム_製材等, SelfEvaluationItemKeys.空気_ホルム_製材等)
                                itemlist.Add(CellKeys.空気_ホルム_特定建材, SelfEvaluationItemKeys.空気_ホルム_特定建材)
                                itemlist.Add(CellKeys.空気_ホルム_その他, SelfEvaluationItemKeys.空気_ホルム_その他)
                                itemlist.Add(CellKeys.空気_ホルム_内装, SelfEvaluationItemKeys.空気_ホルム_内装)
                                itemlist.Add(CellKeys.空気_ホルム_天井裏等, SelfEvaluationItemKeys.空気_ホルム_天井裏等)
                                For Each kvp As KeyValuePair(Of CellKeys, SelfEvaluationItemKeys) In itemlist
                                    forCheckPrintUnits(exSheet, sheetEval, pageEval, kvp.Value, kvp.Key, row)
                                Next
                            End If


                            '換気
                            If drm.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.空気6_2).Selected Then
                                ' Eight 換気 values share the state 空気6_2 and go on the first line
                                ' only.
                                exSheet.SetValue(CellKeys.空気_換気_居室_機械換気, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.空気_換気_居室_機械換気))
                                exSheet.SetValue(CellKeys.空気_換気_居室_その他, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.空気_換気_居室_その他))
                                exSheet.SetValue(CellKeys.空気_換気_便所_機械換気, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.空気_換気_便所_機械換気))
                                exSheet.SetValue(CellKeys.空気_換気_便所_窓, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.空気_換気_便所_窓))
                                exSheet.SetValue(CellKeys.空気_換気_浴室_機械換気, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.空気_換気_浴室_機械換気))
                                exSheet.SetValue(CellKeys.空気_換気_浴室_窓, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.空気_換気_浴室_窓))
                                exSheet.SetValue(CellKeys.空気_換気_台所_機械換気, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.空気_換気_台所_機械換気))
                                exSheet.SetValue(CellKeys.空気_換気_台所_窓, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.空気_換気_台所_窓))
                            Else
                                For i = 0 To floorCount1 - 1
                                    exSheet.Cell(CellKeys.空気_換気_居室_機械換気, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.空気_換気_居室_その他, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.空気_換気_便所_機械換気, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.空気_換気_便所_窓, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.空気_換気_浴室_機械換気, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.空気_換気_浴室_窓, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.空気_換気_台所_機械換気, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.空気_換気_台所_窓, row + i, 0).Attr.BackColor = cancelColor
                                Next
                            End If
                            If _document.Properties.IsForCheck Then
                                itemlist.Clear()
                                itemlist.Add(CellKeys.空気_換気_居室_機械換気, SelfEvaluationItemKeys.空気_換気_居室_機械換気)
                                itemlist.Add(CellKeys.空気_換気_居室_その他, SelfEvaluationItemKeys.空気_換気_居室_その他)
                                itemlist.Add(CellKeys.空気_換気_便所_機械換気, SelfEvaluationItemKeys.空気_換気_便所_機械換気)
                                itemlist.Add(CellKeys.空気_換気_便所_窓, SelfEvaluationItemKeys.空気_換気_便所_窓)
                                itemlist.Add(CellKeys.空気_換気_浴室_機械換気, SelfEvaluationItemKeys.空気_換気_浴室_機械換気)
                                itemlist.Add(CellKeys.空気_換気_浴室_窓, SelfEvaluationItemKeys.空気_換気_浴室_窓)
                                itemlist.Add(CellKeys.空気_換気_台所_機械換気, SelfEvaluationItemKeys.空気_換気_台所_機械換気)
                                itemlist.Add(CellKeys.空気_換気_台所_窓, SelfEvaluationItemKeys.空気_換気_台所_窓)
                                For Each kvp As KeyValuePair(Of CellKeys, SelfEvaluationItemKeys) In itemlist
                                    forCheckPrintUnits(exSheet, sheetEval, pageEval, kvp.Value, kvp.Key, row)
                                Next
                            End If

                            '光視
                            If drm.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.光視7_1).Selected Then
                                ' The 光視 values are all single-line. Writing order does not match
                                ' the CellKeys order, but each value goes to its own key.
                                exSheet.SetValue(CellKeys.光視_単純開口率, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.光視_単純開口率))
                                exSheet.SetValue(CellKeys.光視_方位別開口比_東, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.光視_方位別開口比_東))
                                exSheet.SetValue(CellKeys.光視_方位別開口比_西, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.光視_方位別開口比_西))
                                exSheet.SetValue(CellKeys.光視_方位別開口比_南, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.光視_方位別開口比_南))
                                exSheet.SetValue(CellKeys.光視_方位別開口比_北, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.光視_方位別開口比_北))
                                exSheet.SetValue(CellKeys.光視_方位別開口比_真上, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.光視_方位別開口比_真上))
                            Else
                                For i = 0 To floorCount1 - 1
                                    exSheet.Cell(CellKeys.光視_単純開口率, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.光視_方位別開口比_東, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.光視_方位別開口比_西, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.光視_方位別開口比_南, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.光視_方位別開口比_北, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.光視_方位別開口比_真上, row + i, 0).Attr.BackColor = cancelColor
                                Next
                            End If
                            If _document.Properties.IsForCheck Then
                                itemlist.Clear()
                                itemlist.Add(CellKeys.光視_単純開口率, SelfEvaluationItemKeys.光視_単純開口率)
                                itemlist.Add(CellKeys.光視_方位別開口比_東, SelfEvaluationItemKeys.光視_方位別開口比_東)
                                itemlist.Add(CellKeys.光視_方位別開口比_西, SelfEvaluationItemKeys.光視_方位別開口比_西)
                                itemlist.Add(CellKeys.光視_方位別開口比_南, SelfEvaluationItemKeys.光視_方位別開口比_南)
                                itemlist.Add(CellKeys.光視_方位別開口比_北, SelfEvaluationItemKeys.光視_方位別開口比_北)
                                itemlist.Add(CellKeys.光視_方位別開口比_真上, SelfEvaluationItemKeys.光視_方位別開口比_真上)
                                For Each kvp As KeyValuePair(Of CellKeys, SelfEvaluationItemKeys) In itemlist
                                    forCheckPrintUnits(exSheet, sheetEval, pageEval, kvp.Value, kvp.Key, row)
                                Next
                            End If

                            '音
                            ''重量床_衝撃音_階 _上階最高 _上階最低 _下階最高 _下階最低 _スラブ_性能_上階最高 _上階最低 _下階最高 _下階最低
                            If drm.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.音8_1).Selected Then
                                ' The eight 重量床 values share the state 音8_1; the eight 軽量床 values
                                ' below share 音8_2.
                                exSheet.SetValue(CellKeys.音_重量床_衝撃音_上階最高, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.音_重量床_衝撃音_上階最高))
                                exSheet.SetValue(CellKeys.音_重量床_衝撃音_上階最低, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.音_重量床_衝撃音_上階最低))
                                exSheet.SetValue(CellKeys.音_重量床_衝撃音_下階最高, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.音_重量床_衝撃音_下階最高))
                                exSheet.SetValue(CellKeys.音_重量床_衝撃音_下階最低, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.音_重量床_衝撃音_下階最低))
                                exSheet.SetValue(CellKeys.音_重量床_スラブ_上階最高, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.音_重量床_スラブ_上階最高))
                                exSheet.SetValue(CellKeys.音_重量床_スラブ_上階最低, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.音_重量床_スラブ_上階最低))
                                exSheet.SetValue(CellKeys.音_重量床_スラブ_下階最高, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.音_重量床_スラブ_下階最高))
                                exSheet.SetValue(CellKeys.音_重量床_スラブ_下階最低, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.音_重量床_スラブ_下階最低))
                            Else
                                For i = 0 To floorCount1 - 1
                                    exSheet.Cell(CellKeys.音_重量床_衝撃音_上階最高, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.音_重量床_衝撃音_上階最低, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.音_重量床_衝撃音_下階最高, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.音_重量床_衝撃音_下階最低, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.音_重量床_スラブ_上階最高, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.音_重量床_スラブ_上階最低, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.音_重量床_スラブ_下階最高, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.音_重量床_スラブ_下階最低, row + i, 0).Attr.BackColor = cancelColor
                                Next
                            End If
                            If _document.Properties.IsForCheck Then
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.音_重量床_衝撃音_上階最高, CellKeys.音_重量床_衝撃音_上階最高, row)
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.音_重量床_衝撃音_上階最低, CellKeys.音_重量床_衝撃音_上階最低, row)
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.音_重量床_衝撃音_下階最高, CellKeys.音_重量床_衝撃音_下階最高, row)
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.音_重量床_衝撃音_下階最低, CellKeys.音_重量床_衝撃音_下階最低, row)
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.音_重量床_スラブ_上階最高, CellKeys.音_重量床_スラブ_上階最高, row)
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.音_重量床_スラブ_上階最低, CellKeys.音_重量床_スラブ_上階最低, row)
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.音_重量床_スラブ_下階最高, CellKeys.音_重量床_スラブ_下階最高, row)
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.音_重量床_スラブ_下階最低, CellKeys.音_重量床_スラブ_下階最低, row)
                            End If

                            If drm.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.音8_2).Selected Then
                                exSheet.SetValue(CellKeys.音_軽量床_衝撃音_上階最高, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.音_軽量床_衝撃音_上階最高))
                                exSheet.SetValue(CellKeys.音_軽量床_衝撃音_上階最低, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.音_軽量床_衝撃音_上階最低))
                                exSheet.SetValue(CellKeys.音_軽量床_衝撃音_下階最高, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.音_軽量床_衝撃音_下階最高))
                                exSheet.SetValue(CellKeys.音_軽量床_衝撃音_下階最低, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.音_軽量床_衝撃音_下階最低))
                                exSheet.SetValue(CellKeys.音_軽量床_レベル_上階最高, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.音_軽量床_レベル_上階最高))
                                exSheet.SetValue(CellKeys.音_軽量床_レベル_上階最低, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.音_軽量床_レベル_上階最低))
                                exSheet.SetValue(CellKeys.音_軽量床_レベル_下階最高, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.音_軽量床_レベル_下階最高))
                                exSheet.SetValue(CellKeys.音_軽量床_レベル_下階最低, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.音_軽量床_レベル_下階最低))
                            Else
                                For i = 0 To floorCount1 - 1
                                    exSheet.Cell(CellKeys.音_軽量床_衝撃音_上階最高, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.音_軽量床_衝撃音_上階最低, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.音_軽量床_衝撃音_下階最高, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.音_軽量床_衝撃音_下階最低, row + i, 0).Attr.BackColor = cancelColor

                                    exSheet.Cell(CellKeys.音_軽量床_レベル_上階最高, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.音_軽量床_レベル_上階最低, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.音_軽量床_レベル_下階最高, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.音_軽量床_レベル_下階最低, row + i, 0).Attr.BackColor = cancelColor
                                Next
                            End If
                            If _document.Properties.IsForCheck Then
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.音_軽量床_衝撃音_上階最高, CellKeys.音_軽量床_衝撃音_上階最高, row)
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.音_軽量床_衝撃音_上階最低, CellKeys.音_軽量床_衝撃音_上階最低, row)
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.音_軽量床_衝撃音_下階最高, CellKeys.音_軽量床_衝撃音_下階最高, row)
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.音_軽量床_衝撃音_下階最低, CellKeys.音_軽量床_衝撃音_下階最低, row)
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.音_軽量床_レベル_上階最高, CellKeys.音_軽量床_レベル_上階最高, row)
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.音_軽量床_レベル_上階最低, CellKeys.音_軽量床_レベル_上階最低, row)
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.音_軽量床_レベル_下階最高, CellKeys.音_軽量床_レベル_下階最高, row)
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.音_軽量床_レベル_下階最低, CellKeys.音_軽量床_レベル_下階最低, row)
                            End If

                            If drm.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.音8_3).Selected Then
                                ' 界壁 is a single value governed by 音8_3.
                                exSheet.SetValue(CellKeys.音_透過損失等級_界壁, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.音_透過損失等級_界壁))
                            Else
                                For i = 0 To floorCount1 - 1
                                    exSheet.Cell(CellKeys.音_透過損失等級_界壁, row + i, 0).Attr.BackColor = cancelColor
                                Next
                            End If
                            If _document.Properties.IsForCheck Then
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.音_透過損失等級_界壁, CellKeys.音_透過損失等級_界壁, row)
                            End If

                            '音　透過損失等級_階 _界壁 _北 _東 _南 _西
                            If drm.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.音8_4).Selected Then
                                ' The four direction values share the state 音8_4.
                                exSheet.SetValue(CellKeys.音_透過損失等級_北, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.音_透過損失等級_北))
                                exSheet.SetValue(CellKeys.音_透過損失等級_東, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.音_透過損失等級_東))
                                exSheet.SetValue(CellKeys.音_透過損失等級_南, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.音_透過損失等級_南))
                                exSheet.SetValue(CellKeys.音_透過損失等級_西, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.音_透過損失等級_西))
                            Else
                                For i = 0 To floorCount1 - 1
                                    exSheet.Cell(CellKeys.音_透過損失等級_北, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.音_透過損失等級_東, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.音_透過損失等級_南, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.音_透過損失等級_西, row + i, 0).Attr.BackColor = cancelColor
                                Next
                            End If
                            If _document.Properties.IsForCheck Then
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.音_透過損失等級_北, CellKeys.音_透過損失等級_北, row)
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.音_透過損失等級_東, CellKeys.音_透過損失等級_東, row)
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.音_透過損失等級_南, CellKeys.音_透過損失等級_南, row)
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.音_透過損失等級_西, CellKeys.音_透過損失等級_西, row)
                            End If

                            '高齢者　専用　 共用  
                            If drm.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.高齢9_1).Selected Then
                                ' Only the 専用 value depends on 高齢9_1; 共用 below is governed
                                ' separately by 高齢9_2.
                                exSheet.SetValue(CellKeys.高齢者_専用, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.高齢者_専用))
                            Else
                                For i = 0 To floorCount1 - 1
                                    exSheet.Cell(CellKeys.高齢者_専用, row + i, 0).Attr.BackColor = cancelColor
                                Next
                                exSheet.Cell(CellKeys.高齢者_専用, row, 0).Attr.BackColor = cancelColor
                            End If
                            If _document.Properties.IsForCheck Then
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.高齢者_専用, CellKeys.高齢者_専用, row)
                            End If

                            If drm.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.高齢9_2).Selected Then
                                exSheet.SetValue(CellKeys.高齢者_共用, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.高齢者_共用))
                            Else
                                For i = 0 To floorCount1 - 1
                                    exSheet.Cell(CellKeys.高齢者_共用, row + i, 0).Attr.BackColor = cancelColor
                                Next
                            End If
                            If _document.Properties.IsForCheck Then
                                forCheckPrintUnits(exSheet, sheetEval, pageEval, SelfEvaluationItemKeys.高齢者_共用, CellKeys.高齢者_共用, row)
                            End If

                            '維持管理　更新対策
                            If drm.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.維持4_4).Selected Then
                                ' Per-floor items: 1階 values go at offset row, and 2階 to 4階 values
                                ' go on the following lines when the unit has that many floors.
                                ' 壁柱有無 is written for 1階 only, matching its merged-looking column.
                                exSheet.SetValue(CellKeys.更新_階, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.更新_1階_階))
                                exSheet.SetValue(CellKeys.更新_躯体天井高, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.更新_1階_躯体天井高))
                                exSheet.SetValue(CellKeys.更新_最低部位, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.更新_1階_最低部位))
                                exSheet.SetValue(CellKeys.更新_内法高さ, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.更新_1階_内法高さ))
                                exSheet.SetValue(CellKeys.更新_壁柱有無, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.更新_1階_壁柱有無))
                                If floorCount1 > 1 Then
                                    exSheet.SetValue(CellKeys.更新_階, row + 1, 0, pageEval.GetValue(SelfEvaluationItemKeys.更新_2階_階))
                                    exSheet.SetValue(CellKeys.更新_躯体天井高, row + 1, 0, pageEval.GetValue(SelfEvaluationItemKeys.更新_2階_躯体天井高))
                                    exSheet.SetValue(CellKeys.更新_最低部位, row + 1, 0, pageEval.GetValue(SelfEvaluationItemKeys.更新_2階_最低部位))
                                    exSheet.SetValue(CellKeys.更新_内法高さ, row + 1, 0, pageEval.GetValue(SelfEvaluationItemKeys.更新_2階_内法高さ))
                                End If
                                If floorCount1 > 2 Then
                                    exSheet.SetValue(CellKeys.更新_階, row + 2, 0, pageEval.GetValue(SelfEvaluationItemKeys.更新_3階_階))
                                    exSheet.SetValue(CellKeys.更新_躯体天井高, row + 2, 0, pageEval.GetValue(SelfEvaluationItemKeys.更新_3階_躯体天井高))
                                    exSheet.SetValue(CellKeys.更新_最低部位, row + 2, 0, pageEval.GetValue(SelfEvaluationItemKeys.更新_3階_最低部位))
                                    exSheet.SetValue(CellKeys.更新_内法高さ, row + 2, 0, pageEval.GetValue(SelfEvaluationItemKeys.更新_3階_内法高さ))
                                End If
                                If floorCount1 > 3 Then
                                    exSheet.SetValue(CellKeys.更新_階, row + 3, 0, pageEval.GetValue(SelfEvaluationItemKeys.更新_4階_階))
                                    exSheet.SetValue(CellKeys.更新_躯体天井高, row + 3, 0, pageEval.GetValue(SelfEvaluationItemKeys.更新_4階_躯体天井高))
                                    exSheet.SetValue(CellKeys.更新_最低部位, row + 3, 0, pageEval.GetValue(SelfEvaluationItemKeys.更新_4階_最低部位))
                                    exSheet.SetValue(CellKeys.更新_内法高さ, row + 3, 0, pageEval.GetValue(SelfEvaluationItemKeys.更新_4階_内法高さ))
                                End If

                            Else
                                For i = 0 To floorCount1 - 1
                                    exSheet.Cell(CellKeys.更新_階, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.更新_躯体天井高, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.更新_最低部位, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.更新_内法高さ, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.更新_壁柱有無, row + i, 0).Attr.BackColor = cancelColor
                                Next
                            End If
                            ' Check mode compares only the 1階 keys of this group. A difference
                            ' there colours all of the unit's floor lines, while values of later
                            ' floors are not compared.
                            If _document.Properties.IsForCheck Then
                                itemlist.Clear()
                                itemlist.Add(CellKeys.更新_階, SelfEvaluationItemKeys.更新_1階_階)
                                itemlist.Add(CellKeys.更新_躯体天井高, SelfEvaluationItemKeys.更新_1階_躯体天井高)
                                itemlist.Add(CellKeys.更新_最低部位, SelfEvaluationItemKeys.更新_1階_最低部位)
                                itemlist.Add(CellKeys.更新_内法高さ, SelfEvaluationItemKeys.更新_1階_内法高さ)
                                itemlist.Add(CellKeys.更新_壁柱有無, SelfEvaluationItemKeys.更新_1階_壁柱有無)
                                For Each kvp As KeyValuePair(Of CellKeys, SelfEvaluationItemKeys) In itemlist
                                    forCheckPrintUnits(exSheet, sheetEval, pageEval, kvp.Value, kvp.Key, row)
                                Next
                            End If

                            '防犯
                            If drm.EvaluationItemSelectedStates(FixedDataObjects.EvaluationItemTypeKeys.防犯10_1).Selected Then
                                ' 防犯 follows the same per-floor layout as 更新, but all seven
                                ' columns are written for every floor up to the fourth.
                                exSheet.SetValue(CellKeys.防犯_階, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.防犯_1階_階))
                                exSheet.SetValue(CellKeys.防犯_住戸階, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.防犯_1階_住戸階))
                                exSheet.SetValue(CellKeys.防犯_開口部区分_a, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.防犯_1階_開口部区分_a))
                                exSheet.SetValue(CellKeys.防犯_開口部区分_b, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.防犯_1階_開口部区分_b))
                                exSheet.SetValue(CellKeys.防犯_開口部区分_bi, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.防犯_1階_開口部区分_bi))
                                exSheet.SetValue(CellKeys.防犯_開口部区分_bii, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.防犯_1階_開口部区分_bii))
                                exSheet.SetValue(CellKeys.防犯_開口部区分_c, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.防犯_1階_開口部区分_c))
                                If floorCount1 > 1 Then
                                    exSheet.SetValue(CellKeys.防犯_階, row + 1, 0, pageEval.GetValue(SelfEvaluationItemKeys.防犯_2階_階))
                                    exSheet.SetValue(CellKeys.防犯_住戸階, row + 1, 0, pageEval.GetValue(SelfEvaluationItemKeys.防犯_2階_住戸階))
                                    exSheet.SetValue(CellKeys.防犯_開口部区分_a, row + 1, 0, pageEval.GetValue(SelfEvaluationItemKeys.防犯_2階_開口部区分_a))
                                    exSheet.SetValue(CellKeys.防犯_開口部区分_b, row + 1, 0, pageEval.GetValue(SelfEvaluationItemKeys.防犯_2階_開口部区分_b))
                                    exSheet.SetValue(CellKeys.防犯_開口部区分_bi, row + 1, 0, pageEval.GetValue(SelfEvaluationItemKeys.防犯_2階_開口部区分_bi))
                                    exSheet.SetValue(CellKeys.防犯_開口部区分_bii, row + 1, 0, pageEval.GetValue(SelfEvaluationItemKeys.防犯_2階_開口部区分_bii))
                                    exSheet.SetValue(CellKeys.防犯_開口部区分_c, row + 1, 0, pageEval.GetValue(SelfEvaluationItemKeys.防犯_2階_開口部区分_c))
                                End If
                                If floorCount1 > 2 Then
                                    exSheet.SetValue(CellKeys.防犯_階, row + 2, 0, pageEval.GetValue(SelfEvaluationItemKeys.防犯_3階_階))
                                    exSheet.SetValue(CellKeys.防犯_住戸階, row + 2, 0, pageEval.GetValue(SelfEvaluationItemKeys.防犯_3階_住戸階))
                                    exSheet.SetValue(CellKeys.防犯_開口部区分_a, row + 2, 0, pageEval.GetValue(SelfEvaluationItemKeys.防犯_3階_開口部区分_a))
                                    exSheet.SetValue(CellKeys.防犯_開口部区分_b, row + 2, 0, pageEval.GetValue(SelfEvaluationItemKeys.防犯_3階_開口部区分_b))
                                    exSheet.SetValue(CellKeys.防犯_開口部区分_bi, row + 2, 0, pageEval.GetValue(SelfEvaluationItemKeys.防犯_3階_開口部区分_bi))
                                    exSheet.SetValue(CellKeys.防犯_開口部区分_bii, row + 2, 0, pageEval.GetValue(SelfEvaluationItemKeys.防犯_3階_開口部区分_bii))
                                    exSheet.SetValue(CellKeys.防犯_開口部区分_c, row + 2, 0, pageEval.GetValue(SelfEvaluationItemKeys.防犯_3階_開口部区分_c))
                                End If
                                If floorCount1 > 3 Then
                                    exSheet.SetValue(CellKeys.防犯_階, row + 3, 0, pageEval.GetValue(SelfEvaluationItemKeys.防犯_4階_階))
                                    exSheet.SetValue(CellKeys.防犯_住戸階, row + 3, 0, pageEval.GetValue(SelfEvaluationItemKeys.防犯_4階_住戸階))
                                    exSheet.SetValue(CellKeys.防犯_開口部区分_a, row + 3, 0, pageEval.GetValue(SelfEvaluationItemKeys.防犯_4階_開口部区分_a))
                                    exSheet.SetValue(CellKeys.防犯_開口部区分_b, row + 3, 0, pageEval.GetValue(SelfEvaluationItemKeys.防犯_4階_開口部区分_b))
                                    exSheet.SetValue(CellKeys.防犯_開口部区分_bi, row + 3, 0, pageEval.GetValue(SelfEvaluationItemKeys.防犯_4階_開口部区分_bi))
                                    exSheet.SetValue(CellKeys.防犯_開口部区分_bii, row + 3, 0, pageEval.GetValue(SelfEvaluationItemKeys.防犯_4階_開口部区分_bii))
                                    exSheet.SetValue(CellKeys.防犯_開口部区分_c, row + 3, 0, pageEval.GetValue(SelfEvaluationItemKeys.防犯_4階_開口部区分_c))
                                End If
                            Else
                                For i = 0 To floorCount1 - 1
                                    exSheet.Cell(CellKeys.防犯_階, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.防犯_住戸階, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.防犯_開口部区分_a, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.防犯_開口部区分_b, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.防犯_開口部区分_bi, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.防犯_開口部区分_bii, row + i, 0).Attr.BackColor = cancelColor
                                    exSheet.Cell(CellKeys.防犯_開口部区分_c, row + i, 0).Attr.BackColor = cancelColor
                                Next
                            End If
                            ' As with 更新, only the 1階 keys are compared, and the colour covers
                            ' every floor line.
                            If _document.Properties.IsForCheck Then
                                itemlist.Clear()
                                itemlist.Add(CellKeys.防犯_階, SelfEvaluationItemKeys.防犯_1階_階)
                                itemlist.Add(CellKeys.防犯_住戸階, SelfEvaluationItemKeys.防犯_1階_住戸階)
                                itemlist.Add(CellKeys.防犯_開口部区分_a, SelfEvaluationItemKeys.防犯_1階_開口部区分_a)
                                itemlist.Add(CellKeys.防犯_開口部区分_b, SelfEvaluationItemKeys.防犯_1階_開口部区分_b)
                                itemlist.Add(CellKeys.防犯_開口部区分_bi, SelfEvaluationItemKeys.防犯_1階_開口部区分_bi)
                                itemlist.Add(CellKeys.防犯_開口部区分_bii, SelfEvaluationItemKeys.防犯_1階_開口部区分_bii)
                                itemlist.Add(CellKeys.防犯_開口部区分_c, SelfEvaluationItemKeys.防犯_1階_開口部区分_c)
                                For Each kvp As KeyValuePair(Of CellKeys, SelfEvaluationItemKeys) In itemlist
                                    forCheckPrintUnits(exSheet, sheetEval, pageEval, kvp.Value, kvp.Key, row)
                                Next
                            End If

                            '長期使用構造部が存在する
                            If reiwaCheck Then
                                '長期使用対策適否
                                exSheet.SetValue(CellKeys.長期_適否, row, 0, pageEval.GetValue(SelfEvaluationItemKeys.長期_適否))
                                ' The 長期 value is compared only when its column exists. The
                                ' single-pair itemlist keeps the same calling pattern as the other
                                ' groups.
                                If _document.Properties.IsForCheck Then
                                    itemlist.Clear()
                                    itemlist.Add(CellKeys.長期_適否, SelfEvaluationItemKeys.長期_適否)

                                    For Each kvp As KeyValuePair(Of CellKeys, SelfEvaluationItemKeys) In itemlist
                                        forCheckPrintUnits(exSheet, sheetEval, pageEval, kvp.Value, kvp.Key, row)
                                    Next
                                End If
                            End If


                            ' Fit is switched on and OverReturn off for the unit's first line
                            ' only. The extra floor lines keep whatever they copied from the first
                            ' unit line.
                            exSheet.XlBook.Pos(colNum1, rowNum1 + row - 1, colNum2, rowNum1 + row - 1).Attr.Fit = True
                            exSheet.XlBook.Pos(colNum1, rowNum1 + row - 1, colNum2, rowNum1 + row - 1).Attr.OverReturn = False
                            ' Together with row += 1 below, this advances row by the floor count.
                            ' A two-floor unit at offset 6 leaves the next unit at offset 8.
                            row = row + floorCount1 - 1

                        End If
                        row += 1
                        ' Adds the unit's height, including any extra for tall text, to the page
                        ' total. After a break this is the first height on the new page.
                        pageSumHeight += sumHeight1
                        number += 1
                    End If
                End If
            Next
            '残り
            exSheet.XlBook.Pos(colNum1, rowNum1 + row - 2, colNum2, rowNum1 + row - 2).Attr.LineBottom = CType(33554432, ExcelCreator.xlLineStyle)

            ' One-based column number for ConvertC1ToA1, one more than the Pos-based right edge.
            ' The loop's last step has already given the line above offset row, the last unit
            ' line, the page-end bottom style.
            _printAreaLastColumn = colNum2 + 1

            ' The Cell row that follows the last unit line, used by UpdateWorkSheet as the last
            ' print row. With no printed units it equals rowNum1.
            _printAreaLastRow = rowNum1 + row

        End Sub
        '文中の改行文字の数をカウントする
        Private Function findChars(ByVal target As String, ByVal find As String) As Integer
            ' Counts non-overlapping matches of find. Each pass cuts the string just after the
            ' first character of a match and searches again; for CR LF the leftover LF cannot
            ' start a new match. For example, a CR LF b CR LF c gives 2, and an empty target gives
            ' 0.
            Dim sliced As String = target
            Dim findedcount As Integer = 0
            Do While InStr(sliced, find) > 0
                findedcount += 1
                ' Mid starts one past the match position and takes the remaining Len − position
                ' characters, so nothing after the match is lost.
                sliced = Mid(sliced, InStr(sliced, find) + 1, Len(sliced) - InStr(sliced, find))
            Loop

            Return findedcount
        End Function
        ''' <summary>
        ''' Returns the longest line of a CR LF separated text. On ties it keeps the first, since
        ''' only a strictly longer line replaces it. For example, AB, CDE, FGH gives CDE, and an
        ''' empty input gives an empty string.
        ''' </summary>
        Private Function getMaxInMultiline(ByVal multiline As String) As String
            Dim splitarray() As String = Split(multiline, vbCrLf)
            Dim result As String = ""
            Dim mcount As Integer = 0
            ' LBound to UBound walks every piece from Split, including an empty last piece after a
            ' trailing CR LF.
            For i As Integer = LBound(splitarray) To UBound(splitarray)
                If splitarray(i).Length > mcount Then
                    result = splitarray(i)
                    mcount = splitarray(i).Length
                End If
            Next
            Return result
        End Function

        ''' <summary>
        ''' Turns the bounds recorded by partUnit into a print area starting at A1. For example,
        ''' last column 28 and last row 120 give A1:AB120. The method then applies the paper size
        ''' and disposes both the PageSetup wrapper and the passed worksheet, so the caller must not
        ''' use workSheet afterwards.
        ''' </summary>
        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)
            'PrintArea設定

            With workSheet
                With .PageSetup
                    ' The area is first cleared, then assigned the newly built range.
                    .PrintArea = ""
                    Dim colStr As String = ConvertC1ToA1(_printAreaLastColumn)
                    Dim rowStr As String = _printAreaLastRow.ToString
                    Dim area As String = "A1:" & colStr & rowStr
                    .PrintArea = area
                    .Dispose()
                End With

                ' The paper size is applied while workSheet is still usable, before its Dispose at
                ' the end.
                SetEvalPaperSize(workSheet)

                .Dispose()
            End With


        End Sub
        ''' <summary>
        ''' Walks every CellKeys value, including tailOfPage and the unit-table keys, and resets
        ''' each key cell to the normal colours. Only the key cell itself is touched; lines below it
        ''' are cleared in partUnit as they are copied.
        ''' </summary>
        Private Sub initializeExSheet(ByVal exsheet As Belsara.VirtualExcel.ExcelSheet)

            Dim enu As Array = System.Enum.GetValues(GetType(CellKeys))
            Dim ckey As CellKeys


            For Each ckey In enu
                exsheet.Cell(ckey).Attr.BackColor = _normalCellBackColor
                exsheet.Cell(ckey).Attr.FontColor = _normalCellForeColor

            Next


        End Sub
        ''' <summary>
        ''' Converts a 1-based column number to letters. The first letter counts full groups of 26,
        ''' and the second is the remainder, where 26 maps to Z instead of carrying. For example, 26
        ''' gives Z, 28 gives AB and 52 gives AZ. Results are letters only up to 702 (ZZ), and 0
        ''' gives an empty string.
        ''' </summary>
        Private Function ConvertC1ToA1(ByVal cValue As Integer) As String '列（縦の最初　横の列）番号を変換
            ConvertC1ToA1 = ""
            Dim cVal As Integer = 0
            Dim cVal2 As Integer = 0
            ' Subtracting 1 before the integer division keeps 26, 52 and other multiples of 26 in
            ' the lower group, so they end in Z.
            cVal = (cValue - 1) \ 26
            cVal2 = cValue - cVal * 26
            ' Chr(cVal + 64) maps 1 to A. The first letter is skipped when there is no full group.
            If cVal > 0 Then ConvertC1ToA1 = Chr(cVal + 64)
            If cVal2 > 0 Then ConvertC1ToA1 += Chr(cVal2 + 64)
        End Function
        ''' <summary>
        ''' Identifiers for the cells this sheet writes, passed to GetRow, GetCol, SetValue and
        ''' Cell. Values under 1000 are cover and building cells written once. Values of 1000 and
        ''' above are unit-table columns written with a row offset per unit. initializeExSheet
        ''' resets all of them.
        ''' </summary>
        Private Enum CellKeys As Integer
            ''' <summary>
            ''' Never written. Its row marks the end of page 1 for the record count in partUnit.
            ''' </summary>
            tailOfPage = 999
            タイトル = 1
            受付番号 = 99
            建築物名称 = 100
            所在地 = 101
            評価住戸数 = 104
            温熱環境_地域区分 = 105
            構造_耐震_倒壊 = 110
            構造_耐震_損傷 = 120
            構造_その他 = 130
            構造_耐風 = 140
            構造_耐積雪 = 150
            構造_地盤_許容応力度 = 160
            構造_地盤_杭の許容支持力 = 161
            構造_地盤_地盤調査方法 = 162
            構造_地盤_地盤改良方法 = 163
            構造_地盤_杭状改良地盤_許容支持力度 = 165
            構造_地盤_杭状改良地盤_許容支持力 = 166
            構造_基礎_直接基礎_構造 = 170
            構造_基礎_直接基礎_形式 = 171
            '杭基礎に関わる座標は一致
            構造_基礎_杭基礎_杭種 = 172
            構造_基礎_杭基礎_杭径 = 173
            構造_基礎_杭基礎_杭長 = 174

            火災_耐火等級_開口部 = 250
            火災_耐火等級_開口部以外 = 251

            劣化_劣化対策等級 = 310

            維持管理_維持管理対策等級 = 420
            維持管理_更新対策_等級 = 421
            維持管理_更新対策_共用排水管の位置 = 422

            ナンバー = 1000
            タイプ = 1001
            住戸番号 = 1002


            火災_感知警報_自住戸 = 2100
            火災_感知警報_他住戸 = 2200
            火災_避難_排煙形式 = 2300
            火災_避難_平面形状 = 2301
            火災_避難_耐火等級 = 2302
            火災_脱出_直通階段バルコニー = 2400
            火災_脱出_隣戸バルコニー = 2401
            火災_脱出_避難器具 = 2402
            火災_脱出_その他 = 2403

            火災_耐火等級 = 2700

            維持_専用配管 = 4100

            更新_階 = 4400
            更新_躯体天井高 = 4401
            更新_最低部位 = 4402
            更新_内法高さ = 4403
            更新_壁柱有無 = 4404

            温熱_断熱_等級 = 5100
            温熱_断熱_UA = 5101
            温熱_断熱_ηA = 5102
            温熱_一次エネ_等級 = 5200
            温熱_一次エネ_消費量 = 5201
            '空気
            空気_ホルム_製材等 = 6100
            空気_ホルム_特定建材 = 6101
            空気_ホルム_その他 = 6102
            空気_ホルム_内装 = 6103
            空気_ホルム_天井裏等 = 6104
            空気_換気_居室_機械換気 = 6200
            空気_換気_居室_その他 = 6201
            空気_換気_便所_機械換気 = 6202
            空気_換気_便所_窓 = 6203
            空気_換気_浴室_機械換気 = 6204
            空気_換気_浴室_窓 = 6205
            空気_換気_台所_機械換気 = 6206
            空気_換気_台所_窓 = 6207
            '光視
            光視_単純開口率 = 7100
            光視_方位別開口比_北 = 7200
            光視_方位別開口比_東 = 7201
            光視_方位別開口比_南 = 7202
            光視_方位別開口比_西 = 7203
            光視_方位別開口比_真上 = 7204

            '音 8_1 ~8_4 検索用
            '重量床用
            音_重量床_衝撃音_上階最高 = 8100
            音_重量床_衝撃音_上階最低 = 8101
            音_重量床_衝撃音_下階最高 = 8102
            音_重量床_衝撃音_下階最低 = 8103
            音_重量床_スラブ_上階最高 = 8104
            音_重量床_スラブ_上階最低 = 8105
            音_重量床_スラブ_下階最高 = 8106
            音_重量床_スラブ_下階最低 = 8107
            '軽量床用
            音_軽量床_衝撃音_上階最高 = 8200
            音_軽量床_衝撃音_上階最低 = 8201
            音_軽量床_衝撃音_下階最高 = 8202
            音_軽量床_衝撃音_下階最低 = 8203
            音_軽量床_レベル_上階最高 = 8204
            音_軽量床_レベル_上階最低 = 8205
            音_軽量床_レベル_下階最高 = 8206
            音_軽量床_レベル_下階最低 = 8207
            '透過
            音_透過損失等級_界壁 = 8300
            音_透過損失等級_北 = 8400
            音_透過損失等級_東 = 8401
            音_透過損失等級_南 = 8402
            音_透過損失等級_西 = 8403
            '高齢者
            高齢者_専用 = 9100
            高齢者_共用 = 9200
            ' 防犯
            防犯_階 = 10000
            防犯_住戸階 = 10001
            防犯_開口部区分_a = 10002
            防犯_開口部区分_b = 10003
            防犯_開口部区分_bi = 10004
            防犯_開口部区分_bii = 10005
            防犯_開口部区分_c = 10006

            長期_適否 = 10100

        End Enum
    End Class
End Namespace
