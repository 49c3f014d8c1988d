' Fills the 評価方法 sheet of a virtual Excel workbook with one evaluation mark (Ａ, Ｂ, Ｃ, Ｄ or －) per
' item and, where a certificate applies, its number. UpdateVirtualExcelSheet writes the single-row
' items itself from the document's flags and selection states. It hands the variable-length
' sections to the CreateReport helpers, which gather entries first and then insert rows and write
' one row per entry. Inserted rows shift every later section, so a running gap is passed down and
' added to each row position taken from GetRow, which fixes the call order. The unit-based helpers
' set the document part's PrintingFlg while they activate groups and clear it again in a Finally
' block.
Option Explicit On

Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects

Namespace Belsara.PrintDocumentObjects
    ''' <summary>
    ''' The _parentBookObject field is not marked NonSerialized, so serializing a sheet also
    ''' serializes the parent document object it points to.
    ''' </summary>
    <Serializable()>
    Public Class PrintSheetOfBuildingMeasurement
        Inherits PrintSheetBase

#Region "評価方法記号　リテラル"
        ''' <summary>
        ''' Full-width marks written into the method cells. Several comparisons later in the class
        ''' use the literal "Ａ", and several writes use the literal "－"; these are the same strings
        ''' as mark_a and mark_n. A change here must be matched at those places, or the Ａ-row
        ''' detection in the CreateReport8 helpers will no longer match the cards built with mark_a.
        ''' </summary>
        Private Const mark_a As String = "Ａ"
        Private Const mark_b As String = "Ｂ"
        Private Const mark_c As String = "Ｃ"
        Private Const mark_d As String = "Ｄ"
        Private Const mark_n As String = "－"
#End Region

        ''' <summary>
        ''' Holds the same object that was passed to the base constructor; BookBase returns it.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>
        ''' Passes both arguments to PrintSheetBase and keeps the document object for BookBase.
        ''' </summary>
        Sub New(ByVal printDocumentOfbuilding As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber)
            MyBase.New(printDocumentOfbuilding, pageNumber)
            _parentBookObject = printDocumentOfbuilding
        End Sub

        Public Overrides ReadOnly Property BookBase As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property
        ''' <summary>
        ''' Fixed sheet name, independent of the document's content.
        ''' </summary>
        Public Overrides ReadOnly Property SheetName As String
            Get
                Return "評価方法"
            End Get
        End Property

        ''' <summary>
        ''' Numeric keys that the virtual sheet resolves to cells. SetValue writes at a key's cell,
        ''' optionally shifted by a row offset and a column offset. GetRow and GetCol return the
        ''' key's position, which the XlBook calls then use. The codes are grouped by section (1xxx
        ''' for structure up to 10101), and the order of members here has no effect on where
        ''' anything is printed.
        ''' </summary>
        Public Enum CellKeys

            '構造
            構造_倒壊等防止 = 1101
            構造_損傷防止 = 1201
            構造_その他 = 1301
            構造_耐風等級 = 1401
            構造_耐積雪等級 = 1501
            構造_地盤又は杭の許容支持力等及びその設定方法 = 1601
            構造_基礎の構造方法及び形式等 = 1701

            '火災
            火災_耐火等級_延焼の恐れある部分_開口部 = 2501
            火災_耐火等級_延焼の恐れある部分_開口部以外 = 2601

            '劣化
            劣化_劣化対策等級_構造躯体等 = 3101
            劣化_構造 = 3100
            劣化_マーク = 3101
            劣化_認定番号 = 3102

            '維持管理
            維持_維持管理対策等級_共用配管 = 4201
            更新_更新対策_共用配水管 = 4301

            '火災
            火災_感知警報装置設置等級_自住戸火災時 = 2101
            火災_感知警報装置設置等級_他住戸火災時 = 2201
            火災_避難安全対策_他住戸火災時_共用廊下 = 2301
            火災_脱出対策_火災時 = 2401
            火災_耐火等級_界壁及び界床 = 2701
            維持_維持管理対策等級_専用配管 = 4101
            更新_更新対策_住戸専用部 = 4401

            '温熱
            温熱_評価方法 = 5102
            温熱_認定番号 = 5103
            温熱_一次エネ_評価方法 = 5200
            温熱_一次エネ_認定番号 = 5201

            '空気
            空気_ホルムアルデヒド対策_内装及び天井裏等 = 6101
            空気_換気対策 = 6201

            '光視
            光視_単純開口率 = 7101
            光視_方位別開口比 = 7201

            '高齢者
            高齢者_高齢者等配慮対策等級_専用部分 = 9101
            高齢者_高齢者等配慮対策等級_共用部分 = 9201

            '防犯
            防犯_開口部の侵入防止対策 = 10101

            '音
            音_重量_該当 = 8100
            音_重量_項目 = 8101
            音_重量_評価方法 = 8102
            音_重量_認定番号 = 8103

            音_軽量_該当 = 8200
            音_軽量_項目 = 8201
            音_軽量_評価方法 = 8202
            音_軽量_認定番号 = 8203

            音_界壁_評価方法 = 8302
            音_界壁_認定番号 = 8303

            音_開口部_評価方法 = 8402
            音_開口部_認定番号 = 8403

        End Enum

        ''' <summary>
        ''' One candidate output row for the sound sections: check-box text, item title, mark and
        ''' certificate number. Because card is a Structure, List.Add stores a copy. The helpers can
        ''' therefore keep overwriting one card variable and adding it again without changing the
        ''' entries already in the list.
        ''' </summary>
        Private Structure card
            Public check As String
            Public title As String
            Public mark As String
            Public number As String
        End Structure

        ''' <summary>
        ''' Writes every item of the sheet in template order and returns True when it completes.
        ''' Items up to 10101 each occupy one row at their key's cell. From the 温熱 section on, gap
        ''' counts the rows inserted so far, and every later row position is the key's GetRow value
        ''' plus gap. For that reason the section blocks below cannot be reordered without
        ''' recomputing these offsets.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

            ' The base class writes the header and footer before any body cell is filled.
            HeaderFooterWrite(exSheet)

            ' Same strings as mark_b, mark_c and mark_d; they are used for the 特別評価方法認定, 型式認定 and
            ' 製造者認証 outcomes of the first two structure items.
            Const title37 As String = "Ｂ"
            Const title39 As String = "Ｃ"
            Const title41 As String = "Ｄ"

            ' All structure items below read their flags and certificate numbers from this one
            ' object.
            Dim [structure] As Belsara.DocumentObjects.DocumentBuildingStructure = _document.BuildingStructureReinforceConcrete

            '1101構造_倒壊等防止
            Dim title As String = ""
            ' cardNum stays empty unless a branch reads a number, so the number cell next to each
            ' item is cleared when no certificate applies.
            Dim cardNum As String = ""
            ' 構造_倒壊等防止 is not gated by an evaluation-item selection, unlike the structure items
            ' that follow it. A 免震建築物 building gets "－" and an empty number.
            If [structure].GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物) Then
                title = "－"    '免震建築物の場合記号表示なし
            Else
                ' Select Case True runs the first Case whose expression is True, so the flags rank
                ' as 特別評価方法認定 (Ｂ), then 型式認定 (Ｃ), then 製造者認証 (Ｄ). With both 型式認定 and 製造者認証 set,
                ' the result is Ｃ; with none set, it is Ａ.
                Select Case True
                    Case [structure].GetBoolValue(DocumentBuildingStructureKeys.その他_耐震倒壊_特別評価方法認定)
                        title = title37
                    Case [structure].GetBoolValue(DocumentBuildingStructureKeys.その他_耐震倒壊_型式認定)
                        title = title39
                    Case [structure].GetBoolValue(DocumentBuildingStructureKeys.その他_耐震倒壊_製造者認証)
                        title = title41
                    Case Else
                        title = mark_a
                End Select
                ' The number is read for every non-免震 outcome, Ａ included, so any value stored
                ' under 認定番号 is printed even beside an Ａ.
                cardNum = [structure].GetValue(DocumentBuildingStructureKeys.その他_耐震倒壊_認定番号).ToString
            End If
            exSheet.SetValue(CellKeys.構造_倒壊等防止, title)
            ' The offset overload writes three columns to the right of the item's mark cell, where
            ' the certificate number goes. Every item that has a number uses the same (0, 3)
            ' offset.
            exSheet.SetValue(CellKeys.構造_倒壊等防止, 0, 3, cardNum)

            '1201構造_損傷防止
            title = "" : cardNum = ""
            ' When 構造1_2 is not selected, the item prints "－" with an empty number, whatever the
            ' 免震 flag says.
            If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_2).Selected Then
                If [structure].GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物) Then
                    title = "－"    '免震建築物の場合記号表示なし
                Else
                    Select Case True
                        Case [structure].GetBoolValue(DocumentBuildingStructureKeys.その他_耐震損傷_特別評価方法認定)
                            title = title37
                        Case [structure].GetBoolValue(DocumentBuildingStructureKeys.その他_耐震損傷_型式認定)
                            title = title39
                        Case [structure].GetBoolValue(DocumentBuildingStructureKeys.その他_耐震損傷_製造者認証)
                            title = title41
                        Case Else
                            title = mark_a
                    End Select
                    cardNum = [structure].GetValue(DocumentBuildingStructureKeys.その他_耐震損傷_認定番号).ToString
                End If
            Else
                title = "－"
            End If
            exSheet.SetValue(CellKeys.構造_損傷防止, title)
            exSheet.SetValue(CellKeys.構造_損傷防止, 0, 3, cardNum)

            'END 1201構造_損傷防止
            title = "" : cardNum = ""
            '1301構造_その他
            title = "Ａ"
            ' 構造_その他 prints Ａ unconditionally. Because cardNum was just reset, its number cell is
            ' cleared.
            exSheet.SetValue(CellKeys.構造_その他, title)
            exSheet.SetValue(CellKeys.構造_その他, 0, 3, cardNum)

            '1401構造_耐風等級
            title = "" : cardNum = ""
            ' Wind and snow differ from the first two items. A 免震建築物 building still gets a mark,
            ' chosen only between Ｂ (its 免震_認定書等 special-approval flag) and Ａ, with the number
            ' taken from the 免震 key set. Other buildings use the full Ｂ/Ｃ/Ｄ/Ａ ranking of the その他
            ' keys.
            If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_4).Selected Then
                If [structure].GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物) Then
                    Select Case True
                        Case [structure].GetBoolValue(DocumentBuildingStructureKeys.免震_認定書等_耐風_特別評価方法認定)
                            title = "Ｂ"
                        Case Else
                            title = "Ａ"
                    End Select
                    cardNum = [structure].GetValue(DocumentBuildingStructureKeys.免震_認定書等_耐風_認定番号).ToString
                Else
                    Select Case True
                        Case [structure].GetBoolValue(DocumentBuildingStructureKeys.その他_耐風_特別評価方法認定)
                            title = "Ｂ"
                        Case [structure].GetBoolValue(DocumentBuildingStructureKeys.その他_耐風_型式認定)
                            title = "Ｃ"
                        Case [structure].GetBoolValue(DocumentBuildingStructureKeys.その他_耐風_製造者認証)
                            title = "Ｄ"
                        Case Else
                            title = "Ａ"
                    End Select
                    cardNum = [structure].GetValue(DocumentBuildingStructureKeys.その他_耐風_認定番号).ToString
                End If
            Else
                title = "－"
            End If
            exSheet.SetValue(CellKeys.構造_耐風等級, title)
            exSheet.SetValue(CellKeys.構造_耐風等級, 0, 3, cardNum)

            '1501構造_耐積雪等級
            title = "" : cardNum = ""
            ' Same shape as the wind item above, but it reads the 耐積雪 keys and is gated by 構造1_5.
            If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.構造1_5).Selected Then
                If [structure].GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物) Then
                    Select Case True
                        Case [structure].GetBoolValue(DocumentBuildingStructureKeys.免震_認定書等_耐積雪_特別評価方法認定)
                            title = "Ｂ"
                        Case Else
                            title = "Ａ"
                    End Select
                    cardNum = [structure].GetValue(DocumentBuildingStructureKeys.免震_認定書等_耐積雪_認定番号).ToString
                Else
                    Select Case True
                        Case [structure].GetBoolValue(DocumentBuildingStructureKeys.その他_耐積雪_特別評価方法認定)
                            title = "Ｂ"
                        Case [structure].GetBoolValue(DocumentBuildingStructureKeys.その他_耐積雪_型式認定)
                            title = "Ｃ"
                        Case [structure].GetBoolValue(DocumentBuildingStructureKeys.その他_耐積雪_製造者認証)
                            title = "Ｄ"
                        Case Else
                            title = "Ａ"
                    End Select
                    cardNum = [structure].GetValue(DocumentBuildingStructureKeys.その他_耐積雪_認定番号).ToString
                End If
            Else
                title = "－"
            End If
            exSheet.SetValue(CellKeys.構造_耐積雪等級, title)
            exSheet.SetValue(CellKeys.構造_耐積雪等級, 0, 3, cardNum)

            '1601 構造_地盤又は杭の許容支持力等及びその設定方法
            exSheet.SetValue(CellKeys.構造_地盤又は杭の許容支持力等及びその設定方法, mark_a)
            '1701 構造_基礎の構造方法及び形式等
            exSheet.SetValue(CellKeys.構造_基礎の構造方法及び形式等, mark_a)

            '''''''火災
            '2501 火災_耐火等級_延焼の恐れのある部分_開口部
            title = If(_document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_5).Selected, mark_a, mark_n)
            ' 2501 gets a mark only; no number cell is written for it.
            exSheet.SetValue(CellKeys.火災_耐火等級_延焼の恐れある部分_開口部, title)

            '2601 火災_耐火等級_延焼の恐れある部分_開口部以外
            title = "" : cardNum = ""
            ' Uses the BuildingFire object with the same Ｂ/Ｃ/Ｄ/Ａ ranking. When 火災2_6 is selected,
            ' the number is read for every outcome.
            If _document.EvaluationItemSelectedStates(EvaluationItemTypeKeys.火災2_6).Selected Then
                Select Case True
                    Case _document.BuildingFire.GetBoolValue(DocumentBuildingFireKeys.開口部以外_認定書等_特認)
                        title = "Ｂ"
                    Case _document.BuildingFire.GetBoolValue(DocumentBuildingFireKeys.開口部以外_認定書等_型式認定)
                        title = "Ｃ"
                    Case _document.BuildingFire.GetBoolValue(DocumentBuildingFireKeys.開口部以外_認定書等_製造者認証)
                        title = "Ｄ"
                    Case Else
                        title = "Ａ"
                End Select
                cardNum = _document.BuildingFire.GetValue(DocumentBuildingFireKeys.開口部以外_認定書等_認定番号).ToString
            Else
                title = "－"
            End If
            exSheet.SetValue(CellKeys.火災_耐火等級_延焼の恐れある部分_開口部以外, title)
            exSheet.SetValue(CellKeys.火災_耐火等級_延焼の恐れある部分_開口部以外, 0, 3, cardNum)

            ''''''''維持管理
            '4201 維持_維持管理対策等級_共用配管 A
            exSheet.SetValue(CellKeys.維持_維持管理対策等級_共用配管, mark_a)
            '4301 更新_更新対策_共用配水管 A
            exSheet.SetValue(CellKeys.更新_更新対策_共用配水管, mark_a)

            '''''火災
            '2101 火災_感知警報設置等級_自住戸火災時
            title = If(_document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_1), mark_a, mark_n)
            ' The selection-dependent items from here on get Ａ when CheckEvaluationItemSelected is
            ' True and mark_n otherwise. No number cell is written for them.
            exSheet.SetValue(CellKeys.火災_感知警報装置設置等級_自住戸火災時, title)
            '2201 火災_感知警報設置等級_他住戸火災時
            title = If(_document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_2), mark_a, mark_n)
            exSheet.SetValue(CellKeys.火災_感知警報装置設置等級_他住戸火災時, title)
            '2301 火災_避難安全対策_他住戸火災時_共用廊下
            title = If(_document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_3), mark_a, mark_n)
            exSheet.SetValue(CellKeys.火災_避難安全対策_他住戸火災時_共用廊下, title)

            '2401 火災_脱出対策_火災時
            title = If(_document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_4), mark_a, mark_n)
            exSheet.SetValue(CellKeys.火災_脱出対策_火災時, title)
            '2701 火災_耐火等級_界壁及び界床
            title = If(_document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.火災2_7), mark_a, mark_n)
            exSheet.SetValue(CellKeys.火災_耐火等級_界壁及び界床, title)

            ''''維持管理
            '4101 維持_維持管理対策等級_専用配管 A
            exSheet.SetValue(CellKeys.維持_維持管理対策等級_専用配管, mark_a)
            '4401 更新_更新対策_住戸専有部 A
            title = If(_document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.維持4_4), mark_a, mark_n)
            ' 4401 depends on 維持4_4, while the other maintenance and renewal cells (4101, 4201,
            ' 4301) are set to Ａ without any check.
            exSheet.SetValue(CellKeys.更新_更新対策_住戸専用部, title)

            ''''空気
            '6101 空気_ホルムアルデヒド対策_内装及び天井裏等
            title = If(_document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.空気6_1), mark_a, mark_n)
            exSheet.SetValue(CellKeys.空気_ホルムアルデヒド対策_内装及び天井裏等, title)
            '6201 空気_換気対策
            title = If(_document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.空気6_2), mark_a, mark_n)
            exSheet.SetValue(CellKeys.空気_換気対策, title)

            ''''光視
            '7101 光視_単純開口率　7201 光視_方位別開口比
            title = If(_document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.光視7_1), mark_a, mark_n)
            ' One selection, 光視7_1, drives both the 7101 and 7201 cells, so they always show the
            ' same mark.
            exSheet.SetValue(CellKeys.光視_単純開口率, title)
            exSheet.SetValue(CellKeys.光視_方位別開口比, title)

            ''''高齢者
            '9101 高齢者_高齢者等配慮対策等級_専用部分
            title = If(_document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.高齢9_1), mark_a, mark_n)
            exSheet.SetValue(CellKeys.高齢者_高齢者等配慮対策等級_専用部分, title)
            '9201 高齢者_高齢者等配慮対策等級_共用部分
            title = If(_document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.高齢9_2), mark_a, mark_n)
            exSheet.SetValue(CellKeys.高齢者_高齢者等配慮対策等級_共用部分, title)

            ''''防犯
            '10101 防犯_開口部の侵入防止対策
            title = If(_document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.防犯10_1), mark_a, mark_n)
            exSheet.SetValue(CellKeys.防犯_開口部の侵入防止対策, title)

            ' Running count of rows inserted above the current section. Right after
            ' CreateReport3_1 it equals that method's inserted-row count.
            Dim gap As Integer = 0
            'ユニット断熱
            gap = Me.CreateReport3_1(exSheet)
            ' The merge range for the 温熱 block starts at the 5101 row, shifted by the 3-1 rows
            ' just inserted. The -1 turns the GetRow value into the XlBook row index, the same
            ' conversion the helpers use with fromIndex = row - 1.
            Dim rowMargeFrom As Integer = exSheet.GetRow(CellKeys.温熱_評価方法) + gap - 1
            ' Taken before any 5-1 or 5-2 row is inserted and without any gap. It is corrected at
            ' the end by adding the final gap, which by then includes the 3-1, 5-1 and 5-2 rows.
            Dim rowMargeTo As Integer = exSheet.GetRow(CellKeys.温熱_一次エネ_認定番号) - 1
            ' The merge's right edge is 15 columns left of the 一次エネ 評価方法 cell, and the range
            ' starts at column 0. Example: with 1 row from 3-1 and 2 from 5-1, rowMargeFrom is
            ' GetRow(温熱_評価方法) + 0 and rowMargeTo is GetRow(温熱_一次エネ_認定番号) - 1 + 3.
            Dim colMarge As Integer = exSheet.GetCol(CellKeys.温熱_一次エネ_評価方法) - 15

            '5101 ユニット断熱　該当確定後に記述
            If _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.温熱5_1) Then
                ' CreateReport5_1 and CreateReport5_2 return only the rows they inserted, so their
                ' result is added to gap. The sound helpers further down return the new gap itself
                ' instead.
                gap += Me.CreateReport5_1(exSheet, gap)
            Else
                '該当なし表示
                exSheet.SetValue(CellKeys.温熱_評価方法, gap, 0, "－")
                ' Not selected: "－" goes in the method cell and the number is emptied, on the
                ' pre-laid row shifted by gap. No rows are inserted.
                exSheet.SetValue(CellKeys.温熱_認定番号, gap, 0, "")
            End If

            If _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.温熱5_2) Then
                gap += Me.CreateReport5_2(exSheet, gap)
            Else
                '該当なし表示
                exSheet.SetValue(CellKeys.温熱_一次エネ_評価方法, gap, 0, "－")
                exSheet.SetValue(CellKeys.温熱_一次エネ_認定番号, gap, 0, "")
            End If

            'マージセル登録
            rowMargeTo += gap
            ' The range covers column 0 through colMarge, from the first 5101 row to the last 5-2
            ' row. It is added to the base class's _laterMargeCells list; nothing in this class
            ' applies it.
            _laterMargeCells.Add(New margeCell(rowMargeFrom, 0, rowMargeTo, colMarge))

            ''''''音
            Dim rowMargin As Integer = 0, rowMargeBottom As Integer = 0, colJegj As Integer = 0, rowSub As Integer = 0
            ' haveflg is reused for each of the four sound items.
            Dim haveflg As Boolean = False
            '8100-8200 音
            rowMargin = exSheet.GetRow(CellKeys.音_重量_該当) + gap - 1 '移動した行カウントの分を補正
            ' Bottom row of the sound block before any sound row is inserted. The sound helpers'
            ' insertions are added at the end through the final gap.
            rowMargeBottom = exSheet.GetRow(CellKeys.音_開口部_評価方法) - 1
            ' The styled column range runs from column 0 to 7 columns left of the 重量 該当 cell.
            colJegj = exSheet.GetCol(CellKeys.音_重量_該当) - 7

            '8100
            haveflg = _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.音8_1)
            ' Each sound helper takes the current gap and returns gap plus the rows it wrote minus
            ' one, so the result replaces gap. Example: gap 3 and four 8-1 rows give 6, three of
            ' those rows being new.
            If haveflg Then
                '重量床衝撃音対策等級
                gap = Me.CreateReport8_1(exSheet, gap)
            Else
                '表示クリア
                exSheet.SetValue(CellKeys.音_重量_該当, gap, 0, "")
                ' Not selected: the pre-laid row keeps its place, its check and title cells are
                ' emptied and the method cell gets "－". No rows are inserted, so gap is unchanged.
                exSheet.SetValue(CellKeys.音_重量_項目, gap, 0, "")
                exSheet.SetValue(CellKeys.音_重量_評価方法, gap, 0, "－")
                exSheet.SetValue(CellKeys.音_重量_認定番号, gap, 0, "")
            End If

            '8200
            haveflg = _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.音8_2)
            If haveflg Then
                '軽量床衝撃音対策等級
                gap = Me.CreateReport8_2(exSheet, gap)
            Else
                '表示クリア
                exSheet.SetValue(CellKeys.音_軽量_該当, gap, 0, "")
                exSheet.SetValue(CellKeys.音_軽量_項目, gap, 0, "")
                exSheet.SetValue(CellKeys.音_軽量_評価方法, gap, 0, "－")
                exSheet.SetValue(CellKeys.音_軽量_認定番号, gap, 0, "")
            End If

            '8300
            haveflg = _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.音8_3)
            If haveflg Then
                '界壁
                gap = Me.CreateReport8_3(exSheet, gap)
            Else
                '表示クリア
                '項目表示なし
                exSheet.SetValue(CellKeys.音_界壁_評価方法, gap, 0, "－")
                ' For 8300 and 8400 only the method and number cells are reset; these items have
                ' no check or title cell keys.
                exSheet.SetValue(CellKeys.音_界壁_認定番号, gap, 0, "")
            End If

            '8400
            haveflg = _document.CheckEvaluationItemSelected(EvaluationItemTypeKeys.音8_4)
            If haveflg Then
                '開口部遮音等級
                gap = Me.CreateReport8_4(exSheet, gap)
            Else
                '表示クリア
                '項目表示なし
                exSheet.SetValue(CellKeys.音_開口部_評価方法, gap, 0, "－")
                exSheet.SetValue(CellKeys.音_開口部_認定番号, gap, 0, "")
            End If
            ' After this line, rowMargeBottom is the last sound row in XlBook indexing, including
            ' every row the four sound helpers inserted.
            rowMargeBottom += gap
            ' Styles columns 0 through colJegj of the sound block so that no border separates its
            ' rows there. The top row loses its bottom border. The middle rows lose both borders
            ' and are set Joint. The bottom row is set Joint. All of them get BackColor 9. When
            ' the block has only two rows, the loop does not run.
            exSheet.XlBook.Pos(0, rowMargin, colJegj, rowMargin).Attr.LineBottom = 0
            exSheet.XlBook.Pos(0, rowMargin, colJegj, rowMargin).Attr.BackColor = 9
            For rowSub = rowMargin + 1 To rowMargeBottom - 1
                exSheet.XlBook.Pos(0, rowSub, colJegj, rowSub).Attr.Joint = True
                exSheet.XlBook.Pos(0, rowSub, colJegj, rowSub).Attr.LineTop = 0
                exSheet.XlBook.Pos(0, rowSub, colJegj, rowSub).Attr.LineBottom = 0
                exSheet.XlBook.Pos(0, rowSub, colJegj, rowSub).Attr.BackColor = 9
            Next rowSub
            exSheet.XlBook.Pos(0, rowMargeBottom, colJegj, rowMargeBottom).Attr.Joint = True
            exSheet.XlBook.Pos(0, rowMargeBottom, colJegj, rowMargeBottom).Attr.BackColor = 9
            'END 8400

            Return True

            'END 音

        End Function

        'メイン基準書3-1　評価対象の選択
        Private Function CreateReport3_1(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Integer

            ' Builds four parallel lists with one element per output row: cellStatus holds ■ or □,
            ' cardFlg the mark, cardNum the certificate number and cardns the structure label.
            ' Every add appends to all four, so index i describes the same row in each. Each of
            ' the three structure parts adds at least one row, so the count is at least 3. The
            ' return value, the number of rows inserted beyond the three pre-laid ones, is
            ' therefore at least 0.
            Dim cellStatus As System.Collections.Generic.List(Of String) = New Generic.List(Of String)
            Dim cardNum As List(Of String) = New List(Of String)

            'メイン基準書3-1の作成準備
            '順序
            '印字している基準書では木造　→　鉄骨造　→　鉄筋コンクリート造　の順である
            'セル登録用
            Dim cardFlg As List(Of String) = New List(Of String)
            ' cardns also drives the printing loop, which shows the ■/□ and the label only on the
            ' first row of each label.
            Dim cardns As List(Of String) = New List(Of String)

            '認定状況
            Dim flgWood As Boolean = False '木造
            Dim flgSteel As Boolean = False '鉄骨
            Dim flgSteelCompositeC As Boolean = False '鉄骨鉄筋コンクリート造と鉄筋コンクリート造
            Dim sBuilding As Boolean = False
            ' Structure codes 4, 5 and 8 set both the 鉄筋 and 鉄骨 flags, 6 and 7 set only 鉄骨, and 1
            ' to 3 set only 木造. Any other value sets nothing; each part then prints a single □ －
            ' row unless the 一部 value below sets a flag.
            Select Case _document.ApplicationBuilding.GetIntValue(DocumentApplicationBuildingKeys.構造)
                Case 4, 5, 8 '鉄筋コンクリート造等
                    flgSteelCompositeC = True
                    flgSteel = True
                Case 6, 7 '鉄骨造
                    flgSteel = True
                Case 1, 2, 3 '木造
                    flgWood = True
            End Select

            '敷地内の一部に含まれる
            Select Case _document.ApplicationBuilding.GetIntValue(DocumentApplicationBuildingKeys.一部)
                ' The 一部 value can add a second structure kind. Here codes 4, 5 and 8 set only the
                ' 鉄筋 flag, not the 鉄骨 flag as the main value does.
                Case 4, 5, 8 '鉄筋コンクリート造等
                    flgSteelCompositeC = True
                Case 6, 7 '鉄骨造
                    flgSteel = True
                    sBuilding = True
                Case 1, 2, 3 '木造
                    flgWood = True
            End Select

            '木造
            '認定及び型式取得は認定工法取得している場合Ｂ、Ｃ、Ｄ、違えばＡ
            Const title38 As String = "Ｂ"
            Dim title As String = ""
            Dim cardSubNum As String = ""

            ' Wood with certificates in use: the mark follows the Ｂ/Ｃ/Ｄ/Ａ ranking of the 木造_認定書等
            ' flags.
            If flgWood AndAlso _document.BuildingDeterioration.GetBoolValue(DocumentBuildingDeteriorationKeys.木造_認定書等_活用) Then
                '木造	認定書の活用　Ａ（未申請）－

                '基本同じ木造が認定確定するカウントを保持しておいて印字時に判断
                Dim counter As Integer = cardns.Count

                Select Case True
                    Case _document.BuildingDeterioration.GetBoolValue(DocumentBuildingDeteriorationKeys.木造_認定書等_特認)
                        title = title38
                    Case _document.BuildingDeterioration.GetBoolValue(DocumentBuildingDeteriorationKeys.木造_認定書等_型式認定)
                        title = mark_c
                    Case _document.BuildingDeterioration.GetBoolValue(DocumentBuildingDeteriorationKeys.木造_認定書等_製造者認証)
                        title = mark_d
                    Case Else
                        title = mark_a
                End Select

                ' A Ｂ result produces two rows, both labelled イ．木造: first ■ with Ａ and no number,
                ' then □ with Ｂ and the certificate number.
                If title = title38 Then
                    cardSubNum = _document.BuildingDeterioration.GetValue(DocumentBuildingDeteriorationKeys.木造_認定書等_認定番号).ToString
                    'フラグをオーバーして追加
                    cellStatus.Add("■")
                    cardFlg.Add(mark_a)
                    cardNum.Add("")
                    cardns.Add("イ．木造")
                    cellStatus.Add("□")
                    cardFlg.Add(title)
                    cardNum.Add(cardSubNum)
                    cardns.Add("イ．木造")
                ElseIf title <> mark_a Then
                    cardSubNum = _document.BuildingDeterioration.GetValue(DocumentBuildingDeteriorationKeys.木造_認定書等_認定番号).ToString
                    cellStatus.Add("■")
                    cardFlg.Add(title)
                    cardNum.Add(cardSubNum)
                    cardns.Add("イ．木造")
                End If

                ' Fallback when the branch added no row, that is, 活用 is set but no kind flag is:
                ' one □ － row, so the wood part never disappears. Example: 活用 True with 特認, 型式認定
                ' and 製造者認証 all False gives title Ａ, no row, and then this □ － row.
                If cardns.Count = counter Then
                    cellStatus.Add("□")
                    cardFlg.Add(mark_n)
                    cardNum.Add("")
                    cardns.Add("イ．木造")
                End If
            ElseIf flgWood Then
                ' Wood without certificates in use: one ■ Ａ row.
                cellStatus.Add("■")
                cardFlg.Add(mark_a)
                cardNum.Add("")
                cardns.Add("イ．木造")
            Else
                ' Not wood: one □ － row.
                cellStatus.Add("□")
                cardFlg.Add(mark_n)
                cardNum.Add("")
                cardns.Add("イ．木造")
            End If

            '鉄骨
            Dim f As Boolean = False
            ' typeFig starts at 3000 and is only used by the scan below.
            Dim typeFig As Integer = 3000

            If flgSteel AndAlso _document.BuildingDeterioration.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_活用) Then
                '鉄骨	認定書の活用　Ａ（未申請）－

                '基本同じ鉄骨が認定確定するカウントを保持しておいて印字時に判断
                Dim counter As Integer = cardns.Count

                ' Checks every key value from 3000 to 3310 and stops at the first True one. If
                ' none is True, f stays False, no mark is chosen and the fallback below adds □ －.
                For typeFig = 3000 To 3310
                    If _document.BuildingDeterioration.GetBoolValue(CType(typeFig, DocumentBuildingDeteriorationKeys)) Then
                        f = True
                        Exit For
                    End If
                Next

                If f Then
                    Select Case True
                        Case _document.BuildingDeterioration.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_特認)
                            title = title38
                        Case _document.BuildingDeterioration.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_型式認定)
                            title = mark_c
                        Case _document.BuildingDeterioration.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_製造者認証)
                            title = mark_d
                        Case Else
                            title = mark_a
                    End Select
                    ' Only a non-Ａ mark adds a row. For steel, a Ｂ result gives one row, unlike
                    ' wood.
                    If title <> mark_a Then
                        cardSubNum = _document.BuildingDeterioration.GetValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_認定番号).ToString

                        cellStatus.Add("■")
                        cardFlg.Add(title)
                        cardNum.Add(cardSubNum)
                        cardns.Add("ロ．鉄骨造")
                    End If
                End If

                ' Same fallback as wood: if no row was added, one □ － row is added.
                If cardns.Count = counter Then
                    cellStatus.Add("□")
                    cardFlg.Add(mark_n)
                    cardNum.Add("")
                    cardns.Add("ロ．鉄骨造")
                End If

            ElseIf flgSteel Then
                ' Steel without certificates in use prints ■ Ａ plus the per-part certificates only
                ' when 鉄骨_等級 is above 0; otherwise it prints □ －.
                If _document.BuildingDeterioration.GetIntValue(DocumentBuildingDeteriorationKeys.鉄骨_等級) > 0 Then
                    Dim flg2 As Boolean = False
                    Dim apShape As List(Of String) = New List(Of String)
                    Dim TypeApproval As List(Of String) = New List(Of String)
                    Dim type1 As String
                    Dim type2 As String
                    Dim type3 As String

                    Dim key As DocumentBuildingDeteriorationKeys
                    ' Treats every integer from the first 構造躯体 key up to 3310 as a key. Number
                    ' keys are skipped. Each 型式認定 or 特認 flag that is True routes its part's number
                    ' into TypeApproval or apShape, and Contains keeps each number once per list.
                    For key = DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_一般部_鋼材の厚さに応じた防錆措置 To CType(3310, DocumentBuildingDeteriorationKeys)
                        Select Case key
                            ' An empty Case, so the three number keys are not read as flags by the
                            ' Case Else below.
                            Case DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_一般部_認定番号,
                                DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_柱脚部_認定番号,
                                DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_その他_認定番号
                            Case DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_一般部_型式認定,
                                DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_一般部_特認
                                If _document.BuildingDeterioration.GetBoolValue(key) Then
                                    type1 = _document.BuildingDeterioration.GetValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_一般部_認定番号)
                                    If key = DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_一般部_型式認定 Then
                                        If Not TypeApproval.Contains(type1) Then
                                            TypeApproval.Add(type1)
                                        End If
                                    Else
                                        If Not apShape.Contains(type1) Then
                                            apShape.Add(type1)
                                        End If
                                    End If
                                End If
                            Case DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_柱脚部_型式認定,
                                DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_柱脚部_特認
                                If _document.BuildingDeterioration.GetBoolValue(key) Then
                                    type2 = _document.BuildingDeterioration.GetValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_柱脚部_認定番号)
                                    If key = DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_柱脚部_型式認定 Then
                                        If Not TypeApproval.Contains(type2) Then
                                            TypeApproval.Add(type2)
                                        End If
                                    Else
                                        If Not apShape.Contains(type2) Then
                                            apShape.Add(type2)
                                        End If
                                    End If
                                End If
                            Case DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_その他_型式認定,
                                DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_その他_特認
                                If _document.BuildingDeterioration.GetBoolValue(key) Then
                                    type3 = _document.BuildingDeterioration.GetValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_その他_認定番号)
                                    If key = DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_その他_型式認定 Then
                                        If Not TypeApproval.Contains(type3) Then
                                            TypeApproval.Add(type3)
                                        End If
                                    Else
                                        If Not apShape.Contains(type3) Then
                                            apShape.Add(type3)
                                        End If
                                    End If
                                End If
                            Case Else
                                If _document.BuildingDeterioration.GetBoolValue(key) AndAlso Not flg2 Then
                                    flg2 = True
                                End If
                        End Select
                    Next

                    ' The ■ Ａ row comes first, then one ■ Ｂ row per distinct special-approval
                    ' number, then one ■ Ｃ row per distinct type-approval number. Example: 一般部_特認
                    ' and 柱脚部_特認 both True with the same number give apShape one entry, so the
                    ' rows are ■ Ａ and ■ Ｂ with that number.
                    cellStatus.Add("■")
                    cardFlg.Add(mark_a)
                    cardNum.Add("")
                    cardns.Add("ロ．鉄骨造")

                    If apShape.Count > 0 Then
                        For Each approvalNumber As String In apShape
                            '認定活用
                            cellStatus.Add("■")
                            cardFlg.Add(mark_b)
                            cardNum.Add(approvalNumber)
                            cardns.Add("ロ．鉄骨造")
                        Next
                    End If

                    If TypeApproval.Count > 0 Then
                        For Each typeNumber As String In TypeApproval
                            '認定活用
                            cellStatus.Add("■")
                            cardFlg.Add(mark_c)
                            cardNum.Add(typeNumber)
                            cardns.Add("ロ．鉄骨造")
                        Next
                    End If

                Else
                    cellStatus.Add("□")
                    cardFlg.Add(mark_n)
                    cardNum.Add("")
                    cardns.Add("ロ．鉄骨造")
                End If
            Else
                cellStatus.Add("□")
                cardFlg.Add(mark_n)
                cardNum.Add("")
                cardns.Add("ロ．鉄骨造")
            End If

            '鉄筋コンクリート
            If flgSteelCompositeC AndAlso _document.BuildingDeterioration.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_活用) Then
                '鉄筋コンクリート	認定書の活用　型式・特別
                Dim counter As Integer = cardns.Count

                ' Reinforced concrete with certificates in use follows the same ranking. Any non-Ａ
                ' result, Ｂ included, gives a single ■ row.
                Select Case True
                    Case _document.BuildingDeterioration.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_特認)
                        title = title38
                    Case _document.BuildingDeterioration.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_型式認定)
                        title = mark_c
                    Case _document.BuildingDeterioration.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_製造者認証)
                        title = mark_d
                    Case Else
                        title = mark_a
                End Select
                If title <> mark_a Then
                    cardSubNum = _document.BuildingDeterioration.GetValue(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_認定番号).ToString

                    cellStatus.Add("■")
                    cardFlg.Add(title)
                    cardNum.Add(cardSubNum)
                    cardns.Add("ハ．鉄筋コンクリート造")
                End If

                ' Fallback: if no row was added, one □ － row is added.
                If cardns.Count = counter Then
                    cellStatus.Add("□")
                    cardFlg.Add(mark_n)
                    cardNum.Add("")
                    cardns.Add("ハ．鉄筋コンクリート造")
                End If
            ElseIf flgSteelCompositeC Then
                ' The flag is set but certificates are not in use: one ■ Ａ row.
                cellStatus.Add("■")
                cardFlg.Add(mark_a)
                cardNum.Add("")
                cardns.Add("ハ．鉄筋コンクリート造")
            Else
                cellStatus.Add("□")
                cardFlg.Add(mark_n)
                cardNum.Add("")
                cardns.Add("ハ．鉄筋コンクリート造")
            End If

            '既存項目の行数を取得しておきコピーカウントに利用
            Dim rowNumber As Integer = exSheet.GetRow(CellKeys.劣化_構造) '3100
            ' The sheet already has three rows, one per structure part, so only entries beyond
            ' three need new rows. Example: 5 entries run the loop twice.
            If cardns.Count > 3 Then
                ' XlBook row index of the 劣化_構造 row. The loop copies this row's layout into each
                ' new row.
                Dim fromIndex As Integer = rowNumber - 1
                Dim i As Integer
                For i = 1 To cardns.Count - 3
                    ' Inserts one row after the 劣化_構造 row, then copies the 劣化_構造 row into the i-th
                    ' row below it, so each new row gets the same layout.
                    exSheet.InsertRow(rowNumber + 1, 1)
                    'コピー
                    exSheet.XlBook.RowCopy(fromIndex, fromIndex + i)
                    ' Removes the bottom border of columns 0 to 8 of the original row so it joins
                    ' the copies.
                    exSheet.XlBook.Pos(0, fromIndex, 8, fromIndex).Attr.LineBottom = 0
                    ' A copy carries the original row's values, so its column 0 and column 8 cells
                    ' are emptied. The printing loop then fills in the cells it needs.
                    exSheet.XlBook.Pos(0, fromIndex + i, 0, fromIndex + i).Value = ""
                    exSheet.XlBook.Pos(8, fromIndex + i, 8, fromIndex + i).Value = ""
                    ' The copied row loses its top and bottom borders in columns 0 to 8.
                    exSheet.XlBook.Pos(0, fromIndex + i, 8, fromIndex + i).Attr.LineTop = 0
                    exSheet.XlBook.Pos(0, fromIndex + i, 8, fromIndex + i).Attr.LineBottom = 0
                    ' Empties column 8 at index rowNumber, which is fromIndex + 1, the first
                    ' copied row.
                    exSheet.XlBook.Pos(8, rowNumber, 8, rowNumber).Value = ""
                Next
            End If
            '認定状況　と　評価方法
            Dim woodFlg As Integer = 0
            ' woodFlg, cardReadz and muchFrag count how many rows of each label have been printed.
            ' Only the first row of 木造, 鉄骨造 and 鉄筋コンクリート造 gets its ■/□ and its label.
            Dim cardReadz As Integer = 0
            Dim muchFrag As Integer = 0

            Dim rowmargin As Integer = 0
            '木造の複数表示対応
            Dim i26 As Integer
            ' Entry i26 is written at row offset rowmargin, which moves in step with i26, so
            ' cardFlg.Item(rowmargin) and cardNum.Item(rowmargin) belong to the same entry. Rows
            ' that repeat a label write empty status and label cells and set flg26.
            For i26 = 0 To cardns.Count - 1
                Dim constructHead As String = ""
                Dim bkFlg As String = ""
                Dim flg26 As Boolean = False

                Select Case cardns.Item(i26)
                    Case "イ．木造"
                        If woodFlg = 0 Then
                            constructHead = cardns.Item(i26)
                            bkFlg = cellStatus.Item(i26)
                            woodFlg += 1
                        Else
                            '複数表示抑止
                            flg26 = True
                        End If

                    Case "ロ．鉄骨造"
                        If cardReadz = 0 Then
                            constructHead = cardns.Item(i26)
                            bkFlg = cellStatus.Item(i26)
                            cardReadz += 1
                        Else
                            '複数表示抑止
                            flg26 = True
                        End If
                    Case "ハ．鉄筋コンクリート造"
                        If muchFrag = 0 Then
                            constructHead = cardns.Item(i26)
                            bkFlg = cellStatus.Item(i26)
                            muchFrag += 1
                        Else
                            '複数表示抑止
                            flg26 = True
                        End If
                End Select

                ' 劣化_劣化対策等級_構造躯体等 also has the value 3101, so it addresses the same cell as
                ' 劣化_マーク.
                exSheet.SetValue(CellKeys.劣化_構造, rowmargin, 0, bkFlg)
                exSheet.SetValue(CellKeys.劣化_構造, rowmargin, 1, constructHead)
                exSheet.SetValue(CellKeys.劣化_マーク, rowmargin, 0, cardFlg.Item(rowmargin))
                exSheet.SetValue(CellKeys.劣化_認定番号, rowmargin, 0, cardNum.Item(rowmargin))
                ' For a repeated-label row, the border between it and the row above is removed in
                ' columns 1 to 20. rowNumber + rowmargin - 1 is the XlBook row of this entry, and
                ' rowNumber + rowmargin - 2 is the row above it.
                If flg26 Then
                    exSheet.XlBook.Pos(1, rowNumber + rowmargin - 2, 20, rowNumber + rowmargin - 2).Attr.LineBottom = 0
                    exSheet.XlBook.Pos(1, rowNumber + rowmargin - 1, 20, rowNumber + rowmargin - 1).Attr.LineTop = 0
                End If
                rowmargin += 1
            Next

            '追加した行数
            Return cardns.Count - 3

        End Function

        '基本計画・設計・共有3-1
        Private Function CreateReport3_1_OLD202003(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Integer

        End Function

        '総括表 -> 基準書3-1　評価対象選択
        Private Function CreateReport3_1old(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Integer

        End Function

        '総括表 -> 基準書5-1　ユニット断熱
        Private Function CreateReport5_1_OLD(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet, ByVal gap As Integer) As Integer

        End Function

        '総括表 -> ---
        Private Function CreateReport5_0(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet, ByVal gap As Integer) As Integer

        End Function

        'メイン基準書5-1　ユニット断熱
        Private Function CreateReport5_1(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet, ByVal gap As Integer) As Integer
            ' Collects certificate numbers from each unit-insulation group that has units into
            ' three dictionaries. Each dictionary is keyed by number, with the Key of the first
            ' group that reported the number as its value, and haveBkAnt records whether an Ａ row
            ' is needed. The method then inserts rows and writes the Ａ row first, followed by each
            ' group's Ｂ, Ｃ and Ｄ numbers in group order. Only the number of inserted rows is
            ' returned; the caller adds it to gap.
            Dim ret As Integer = 0
            Dim haveBkAnt As Boolean = False

            '5.1　全体情報収集　保留状態 
            Dim cards As Dictionary(Of String, Integer) = New Dictionary(Of String, Integer)
            Dim cardsInsulation As Dictionary(Of String, Integer) = New Dictionary(Of String, Integer)
            Dim types As Dictionary(Of String, Integer) = New Dictionary(Of String, Integer)
            '該当するグループが存在するときだけ、印字処理をおこなう
            If _document.UnitThermalInsulation.Groups.Count > 0 Then
                'ユニット断熱印字に使用するプロパティーに現在の印字状態を設定する
                _document.UnitThermalInsulation.PrintingFlg = True
                ' PrintingFlg is set before the Try and cleared in Finally, so it is reset even
                ' when reading a group throws.
                Try
                    '5-1対象グループが1つでも存在した場合に該当と印字
                    For Each grp As Belsara.DocumentObjects.Group In _document.UnitThermalInsulation.Groups
                        ' Activate runs before grp.Document is read, so the values below come from
                        ' this group. The printing loop further down does not activate groups,
                        ' because it needs only Key and UnitList.
                        grp.Activate()
                        ' Groups without units are skipped here and in the printing loop, so the
                        ' counted rows and the printed rows come from the same groups.
                        If grp.UnitList.Count = 0 Then
                            '計算対象ユニットがない場合処理しない
                            Continue For
                        End If
                        'ユニット断熱
                        Dim docuits As DocumentUnitThermalInsulation = grp.Document.UnitThermalInsulation

                        Dim key As Integer = grp.Key

                        ' groupCheck marks that this group already produced an entry. If none of
                        ' the checks below finds anything, the 等級 fallback at the end decides
                        ' whether the Ａ row is needed.
                        Dim groupCheck As Boolean = False
                        '外皮

                        If docuits.GetBoolValue(DocumentUnitThermalInsulationKeys.認定書等_活用) OrElse docuits.GetBoolValue(DocumentUnitThermalInsulationKeys.認定書等_活用_住宅部分) Then
                            Dim saveCardnumber As String = ""

                            ' Select Case on a constant True runs the first Case whose expression
                            ' is True, the same as Select Case True. With 活用 set but no kind flag,
                            ' nothing is recorded in this block.
                            Const cardKindture As Boolean = True

                            Select Case cardKindture
                                Case docuits.GetBoolValue(DocumentUnitThermalInsulationKeys.認定書等_特認)
                                    saveCardnumber = docuits.GetValue(DocumentUnitThermalInsulationKeys.認定書等_認定番号)
                                    If Not cards.ContainsKey(saveCardnumber) Then
                                        cards.Add(saveCardnumber, key)
                                    End If
                                    groupCheck = True
                                Case docuits.GetBoolValue(DocumentUnitThermalInsulationKeys.認定書等_型式認定)
                                    saveCardnumber = docuits.GetValue(DocumentUnitThermalInsulationKeys.認定書等_認定番号)
                                    If Not types.ContainsKey(saveCardnumber) Then
                                        types.Add(saveCardnumber, key)
                                    End If
                                    groupCheck = True
                                Case docuits.GetBoolValue(DocumentUnitThermalInsulationKeys.認定書等_製造者認証)
                                    saveCardnumber = docuits.GetValue(DocumentUnitThermalInsulationKeys.認定書等_認定番号)
                                    If Not cardsInsulation.ContainsKey(saveCardnumber) Then
                                        cardsInsulation.Add(saveCardnumber, key)
                                    End If
                                    groupCheck = True
                            End Select
                        End If
                        '1)繊維系断熱材を使用する場合

                        If docuits.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_繊維系断熱材) Then
                            Dim saveCardnumber As String = ""
                            '防湿層
                            If docuits.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_防湿層_認定書の活用) Then

                                ' The number is read before the kind is checked. 型式認定 sends it to
                                ' types and any other case sends it to cards, so every non-型式
                                ' certificate here prints as Ｂ.
                                saveCardnumber = docuits.GetValue(DocumentUnitThermalInsulationKeys.結露防止_防湿層_認定番号)
                                If docuits.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_防湿層_型式認定) Then
                                    If Not types.ContainsKey(saveCardnumber) Then
                                        types.Add(saveCardnumber, key)
                                    End If
                                Else
                                    If Not cards.ContainsKey(saveCardnumber) Then
                                        cards.Add(saveCardnumber, key)
                                    End If
                                End If
                                ' Unlike the 認定書等 block above, the 結露防止 and 熱橋部対策 certificate
                                ' branches also set haveBkAnt. Those groups therefore bring an Ａ
                                ' row in addition to their numbers.
                                haveBkAnt = True
                                groupCheck = True
                            ElseIf docuits.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_防湿層_設置) OrElse _
                                    docuits.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_防湿層_除外規定適用) Then
                                ' A layer that is installed, or exempted under the exclusion rule,
                                ' without a certificate needs only the Ａ row.
                                haveBkAnt = True
                                groupCheck = True
                            End If
                        End If

                        '2)通気層を設置する場合
                        If docuits.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_通気層_認定書の活用) Then
                            ' Same handling as the moisture barrier: 型式認定 goes to types, anything
                            ' else to cards, plus the Ａ row.
                            Dim saveCardnumber As String = docuits.GetValue(DocumentUnitThermalInsulationKeys.結露防止_通気層_認定番号)
                            If docuits.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_通気層_型式認定) Then
                                If Not types.ContainsKey(saveCardnumber) Then
                                    types.Add(saveCardnumber, key)
                                End If
                            Else
                                If Not cards.ContainsKey(saveCardnumber) Then
                                    cards.Add(saveCardnumber, key)
                                End If
                            End If
                            haveBkAnt = True
                            groupCheck = True
                        ElseIf docuits.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_通気層_設置) OrElse _
                                docuits.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_通気層_除外規定適用) Then
                            haveBkAnt = True
                            groupCheck = True
                        End If

                        '3)断熱補強がある場合
                        If docuits.GetBoolValue(DocumentUnitThermalInsulationKeys.熱橋部対策_認定書等) Then
                            ' Same pattern for 熱橋部対策, including the Ａ row for reinforcement or
                            ' exemption without a certificate.
                            Dim saveCardnumber As String = docuits.GetValue(DocumentUnitThermalInsulationKeys.熱橋部対策_認定番号)
                            If docuits.GetBoolValue(DocumentUnitThermalInsulationKeys.熱橋部対策_型式認定) Then
                                If Not types.ContainsKey(saveCardnumber) Then
                                    types.Add(saveCardnumber, key)
                                End If
                            Else
                                If Not cards.ContainsKey(saveCardnumber) Then
                                    cards.Add(saveCardnumber, key)
                                End If
                            End If
                            haveBkAnt = True
                            groupCheck = True

                        ElseIf docuits.GetBoolValue(DocumentUnitThermalInsulationKeys.熱橋部対策_断熱補強有り) OrElse _
                            docuits.GetBoolValue(DocumentUnitThermalInsulationKeys.熱橋部対策_除外規定適用) Then
                            haveBkAnt = True
                            groupCheck = True
                        End If

                        '上記全てにて該当グループがない場合（３つ以外の等級が該当している場合)
                        If Not groupCheck AndAlso docuits.GetIntValue(DocumentUnitThermalInsulationKeys.等級) > 0 Then
                            haveBkAnt = True
                        End If

                    Next
                Finally
                    'ユニット断熱印字に使用していたプロパティーを利用を解除する
                    _document.UnitThermalInsulation.PrintingFlg = False
                End Try

                '該当項目表示
                Dim c As Integer = cards.Count + cardsInsulation.Count + types.Count

                'ユニット断熱　認定書非認定項目入力の状況
                If Not haveBkAnt AndAlso c > 0 Then
                    ' Same count as in CreateReport5_2: certificates plus one optional Ａ row,
                    ' minus the pre-laid row. Example: haveBkAnt with one B and one C gives c = 2.
                    ' No Ａ row and no certificate gives 0.
                    c = c - 1
                End If
                ' Unless nothing at all is written, the rows written below number c + 1: the
                ' pre-laid row plus c inserted ones. With no Ａ row and no certificate, c is 0 and
                ' the pre-laid row is left as it was.
                ret = c

                'A項目の該当入力をまかなう行数を確保する
                Dim n As Integer = exSheet.GetRow(CellKeys.温熱_評価方法) + gap
                ' Rows are copied from the pre-laid row at XlBook index n - 1 and inserted below
                ' it. With c = 0 nothing is inserted.
                If c > 0 Then
                    Dim fromIndex As Integer = n - 1
                    Dim i As Integer
                    ' colIndex is derived from the 温熱_評価方法 column. In each copy, the cell at
                    ' colIndex - 13 is emptied and the span from colIndex - 13 to colIndex - 1 is
                    ' set Joint with no top or bottom border. The original row loses its bottom
                    ' border over the same span.
                    Dim colIndex As Integer = exSheet.GetCol(CellKeys.温熱_評価方法) - 1
                    For i = 1 To c
                        exSheet.InsertRow(n + i, 1)
                        'コピー
                        exSheet.XlBook.RowCopy(fromIndex, fromIndex + i)
                        exSheet.XlBook.Pos(colIndex - 13, fromIndex, colIndex - 1, fromIndex).Attr.LineBottom = 0
                        exSheet.XlBook.Pos(colIndex - 13, fromIndex + i, colIndex - 13, fromIndex + i).Value = ""
                        exSheet.XlBook.Pos(colIndex - 13, fromIndex + i, colIndex - 1, fromIndex + i).Attr.Joint = True
                        exSheet.XlBook.Pos(colIndex - 13, fromIndex + i, colIndex - 1, fromIndex + i).Attr.LineTop = 0
                        exSheet.XlBook.Pos(colIndex - 13, fromIndex + i, colIndex - 1, fromIndex + i).Attr.LineBottom = 0
                    Next
                End If

                ' Writing starts at the pre-laid row shifted by gap, and each written row advances
                ' rowmargin by one.
                Dim rowmargin As Integer = gap
                If haveBkAnt Then
                    exSheet.SetValue(CellKeys.温熱_評価方法, rowmargin, 0, mark_a) '該当項目
                    exSheet.SetValue(CellKeys.温熱_認定番号, rowmargin, 0, "")
                    rowmargin += 1
                End If

                '対象団体ごとに処理
                For Each grp As Belsara.DocumentObjects.Group In _document.UnitThermalInsulation.Groups
                    If grp.UnitList.Count = 0 Then
                        '表示を行うユニットが存在していないグループについては表示を行わない
                        Continue For
                    End If
                    ' Only numbers owned by this group are printed under it, so a number held in a
                    ' dictionary is printed once across the groups.
                    If cards.Count > 0 Then
                        For Each en As KeyValuePair(Of String, Integer) In cards
                            'ユニットを含んでいるグループと一致していれば表示する
                            If en.Value = grp.Key Then
                                exSheet.SetValue(CellKeys.温熱_評価方法, rowmargin, 0, mark_b)
                                exSheet.SetValue(CellKeys.温熱_認定番号, rowmargin, 0, en.Key)
                                rowmargin += 1
                            End If
                        Next
                    End If
                    If types.Count > 0 Then
                        For Each en As KeyValuePair(Of String, Integer) In types
                            'ユニットを含んでいるグループと一致していれば表示する
                            If en.Value = grp.Key Then
                                exSheet.SetValue(CellKeys.温熱_評価方法, rowmargin, 0, mark_c)
                                exSheet.SetValue(CellKeys.温熱_認定番号, rowmargin, 0, en.Key)
                                rowmargin += 1
                            End If
                        Next
                    End If
                    If cardsInsulation.Count > 0 Then
                        For Each en As KeyValuePair(Of String, Integer) In cardsInsulation
                            'ユニットを含んでいるグループと一致していれば表示する
                            If en.Value = grp.Key Then
                                exSheet.SetValue(CellKeys.温熱_評価方法, rowmargin, 0, mark_d)
                                exSheet.SetValue(CellKeys.温熱_認定番号, rowmargin, 0, en.Key)
                                rowmargin += 1
                            End If
                        Next
                    End If
                Next
            End If
            ' Returns 0 when there are no groups, leaving the pre-laid row untouched.
            Return ret

        End Function

        ''' <summary>
        ''' Does the same layout work as CreateReport5_1 for the 一次エネ rows, with different
        ''' collection rules. The dictionaries are keyed by group Key and hold that group's number,
        ''' and a number already held for any group is skipped through ContainsValue. haveBkAnt is
        ''' set whenever a certificate is added, so any certificate row comes with an Ａ row above
        ''' it. Only the inserted row count is returned.
        ''' </summary>
        Private Function CreateReport5_2(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet, ByVal gap As Integer) As Integer
            Dim ret As Integer = 0
            Dim haveBkAnt As Boolean = False

            '5.2　全体情報収集　保留状態 
            Dim cards As Dictionary(Of Integer, String) = New Dictionary(Of Integer, String)
            Dim types As Dictionary(Of Integer, String) = New Dictionary(Of Integer, String)
            Dim badges As Dictionary(Of Integer, String) = New Dictionary(Of Integer, String)
            '該当するグループが存在するときだけ、印字処理をおこなう
            If _document.UnitThermalPrimaryEnergy.Groups.Count > 0 Then
                'ユニット一次エネルギー印字に使用するプロパティーに現在の印字状態を設定する
                _document.UnitThermalPrimaryEnergy.PrintingFlg = True
                Try
                    '対象団体ごとに処理
                    For Each group As Belsara.DocumentObjects.Group In _document.UnitThermalPrimaryEnergy.Groups
                        ' Activation comes before reading group.Document, as in CreateReport5_1.
                        group.Activate()
                        If group.UnitList.Count = 0 Then
                            '表示を行うユニットが存在していないグループについては表示を行わない
                            Continue For
                        End If

                        Dim uni As DocumentUnitThermalPrimaryEnergy = group.Document.UnitThermalPrimaryEnergy

                        Dim key As Integer = group.Key

                        '評価対象の選択　一次エネルギー消費量
                        If uni.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.認定書等_活用) OrElse uni.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.認定書等_活用_住宅部分) Then
                            Dim saveCardnumber As String = ""

                            Const cardKindture As Boolean = True

                            ' The first Case whose flag is True wins, in the order 特認 (Ｂ), 型式認定
                            ' (Ｃ), 製造者認証 (Ｄ).
                            Select Case cardKindture
                                Case uni.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.認定書等_特認)
                                    saveCardnumber = uni.GetValue(DocumentUnitThermalPrimaryEnergyKeys.認定書等_認定番号)
                                    ' A number already stored for another group is skipped, and
                                    ' that group does not set haveBkAnt here. Example: two groups
                                    ' with the same 特認 number yield one Ｂ row, printed under the
                                    ' first group.
                                    If Not cards.ContainsValue(saveCardnumber) Then
                                        cards.Add(key, saveCardnumber)
                                        haveBkAnt = True
                                    End If
                                Case uni.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.認定書等_型式認定)
                                    saveCardnumber = uni.GetValue(DocumentUnitThermalPrimaryEnergyKeys.認定書等_認定番号)
                                    If Not types.ContainsValue(saveCardnumber) Then
                                        types.Add(key, saveCardnumber)
                                        haveBkAnt = True
                                    End If
                                Case uni.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.認定書等_製造者認証)
                                    saveCardnumber = uni.GetValue(DocumentUnitThermalPrimaryEnergyKeys.認定書等_認定番号)
                                    If Not badges.ContainsValue(saveCardnumber) Then
                                        badges.Add(key, saveCardnumber)
                                        haveBkAnt = True
                                    End If
                                ' 活用 is set but no kind flag is (and likewise in the ElseIf below
                                ' when 活用 is not set): the Ａ row is needed only when 等級 is above
                                ' 0.
                                Case Else
                                    If Not haveBkAnt AndAlso uni.GetIntValue(DocumentUnitThermalPrimaryEnergyKeys.等級) > 0 Then
                                        haveBkAnt = True
                                    End If
                            End Select
                        ElseIf Not haveBkAnt AndAlso uni.GetIntValue(DocumentUnitThermalPrimaryEnergyKeys.等級) > 0 Then
                            haveBkAnt = True
                        End If

                    Next
                Finally
                    'ユニット一次エネルギー印字に使用していたプロパティーを利用を解除する
                    _document.UnitThermalPrimaryEnergy.PrintingFlg = False
                End Try

                '数確定
                Dim rowNumber As Integer = exSheet.GetRow(CellKeys.温熱_一次エネ_評価方法) + gap
                ' Rows needed are one Ａ row (if haveBkAnt) plus one per certificate, and the
                ' pre-laid row covers one of them. Example: Ａ row plus 2 certificates gives c = 2
                ' inserted rows and 3 rows in total. With no Ａ row and no certificate, c is 0 and no
                ' row is inserted.
                Dim c As Integer = Math.Max(0, If(haveBkAnt, 0, -1) + cards.Count + types.Count + badges.Count)
                ret = c

                'A項目の該当入力をまかなう行数を確保する
                If c > 0 Then
                    ' Same row insertion and label-span formatting as CreateReport5_1, anchored on
                    ' the 温熱_一次エネ_評価方法 row and column.
                    Dim fromIndex As Integer = rowNumber - 1
                    Dim i As Integer
                    Dim colIndex As Integer = exSheet.GetCol(CellKeys.温熱_一次エネ_評価方法) - 1
                    For i = 1 To c
                        exSheet.InsertRow(rowNumber + i, 1)
                        'コピー
                        exSheet.XlBook.RowCopy(fromIndex, fromIndex + i)
                        exSheet.XlBook.Pos(colIndex - 13, fromIndex, colIndex - 1, fromIndex).Attr.LineBottom = 0
                        exSheet.XlBook.Pos(colIndex - 13, fromIndex + i, colIndex - 13, fromIndex + i).Value = ""
                        exSheet.XlBook.Pos(colIndex - 13, fromIndex + i, colIndex - 1, fromIndex + i).Attr.Joint = True
                        exSheet.XlBook.Pos(colIndex - 13, fromIndex + i, colIndex - 1, fromIndex + i).Attr.LineTop = 0
                        exSheet.XlBook.Pos(colIndex - 13, fromIndex + i, colIndex - 1, fromIndex + i).Attr.LineBottom = 0
                    Next

                End If

                ' The Ａ row comes first when needed. Then each group gets at most one Ｂ, one Ｃ and
                ' one Ｄ row, since each dictionary holds one entry per group Key; Exit For stops
                ' the scan once the group's entry is found.
                Dim rowmargin As Integer = gap

                If haveBkAnt Then
                    exSheet.SetValue(CellKeys.温熱_一次エネ_評価方法, rowmargin, 0, mark_a)
                    exSheet.SetValue(CellKeys.温熱_一次エネ_認定番号, rowmargin, 0, "")
                    rowmargin += 1
                End If
                For Each group As Belsara.DocumentObjects.Group In _document.UnitThermalPrimaryEnergy.Groups
                    If group.UnitList.Count = 0 Then
                        '表示を行うユニットが存在していないグループについては表示を行わない
                        Continue For
                    End If
                    'ユニットを含んでいるグループと一致していれば表示する
                    If cards.Count > 0 Then
                        For Each en As KeyValuePair(Of Integer, String) In cards
                            If en.Key = group.Key Then
                                exSheet.SetValue(CellKeys.温熱_一次エネ_評価方法, rowmargin, 0, mark_b)
                                exSheet.SetValue(CellKeys.温熱_一次エネ_認定番号, rowmargin, 0, en.Value)
                                rowmargin += 1
                                Exit For
                            End If
                        Next
                    End If
                    'ユニットを含んでいるグループと一致していれば表示する
                    If types.Count > 0 Then
                        For Each en As KeyValuePair(Of Integer, String) In types
                            If en.Key = group.Key Then
                                exSheet.SetValue(CellKeys.温熱_一次エネ_評価方法, rowmargin, 0, mark_c)
                                exSheet.SetValue(CellKeys.温熱_一次エネ_認定番号, rowmargin, 0, en.Value)
                                rowmargin += 1
                                Exit For
                            End If
                        Next
                    End If
                    'ユニットを含んでいるグループと一致していれば表示する
                    If badges.Count > 0 Then
                        For Each en As KeyValuePair(Of Integer, String) In badges
                            If en.Key = group.Key Then
                                exSheet.SetValue(CellKeys.温熱_一次エネ_評価方法, rowmargin, 0, mark_d)
                                exSheet.SetValue(CellKeys.温熱_一次エネ_認定番号, rowmargin, 0, en.Value)
                                rowmargin += 1
                                Exit For
                            End If
                        Next
                    End If
                Next

            End If
            Return ret
        End Function

        'メイン基準書8-1　重量床衝撃音対策
        Private Function CreateReport8_1(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet, ByVal gap As Integer) As Integer

            ' Gathers cards for the heavy-floor sound item from each group and floor block,
            ' reduces them to the rows to print, then writes them. Each of the three titles ends
            ' up with at least one row. The first row goes on the pre-laid row and the rest go in
            ' inserted rows. The method returns gap plus rows written minus one, which the caller
            ' uses as the new gap.
            Const chk0 As String = "■"
            ' The three titles define the print groups. The reduction loop below walks them in
            ' this order, so printed rows are grouped by title in this order whatever the order of
            ' groups in the document.
            Dim title As String = "イ．重量床衝撃音対策等級"
            Dim title2 As String = "衝撃音対策等級換算スラブ厚"
            Dim title3 As String = "ロ．相当スラブ厚"

            Dim ants As List(Of String) = New List(Of String)
            Dim i81 As Integer

            Dim Rows1 As List(Of String) = New List(Of String)
            Dim chk As List(Of String) = New List(Of String)
            Dim num As List(Of String) = New List(Of String)
            ' Raw cards in group and block order, duplicates included.
            Dim card8_1 As List(Of card) = New List(Of card)
            Dim card2 As card

            '評価対象の選択　重量床衝撃音対策

            _document.UnitSoundHeavyFloor.PrintingFlg = True
            ' PrintingFlg is set before the Try and reset in Finally, so it is cleared even if
            ' reading a group throws.
            Try
                For Each grp As Belsara.DocumentObjects.Group In _document.UnitSoundHeavyFloor.Groups
                    ' Activate comes before reading grp.Document, so each doc8_1 holds that
                    ' group's values.
                    grp.Activate()
                    Dim doc8_1 As DocumentUnitSoundHeavyFloor = grp.Document.UnitSoundHeavyFloor

                    Select Case True

                        ' A Case with two expressions matches when either is True, so both
                        ' standards share this branch. title6 picks the printed title, with
                        ' 基準_衝撃音対策等級 taking priority when both are set.
                        Case doc8_1.GetBoolValue(DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級),
                             doc8_1.GetBoolValue(DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級換算スラブ厚)

                            Dim block_Key As DocumentUnitSoundHeavyFloorBlockKeys
                            Dim title6 As String = If(doc8_1.GetBoolValue(DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級), title, title2)

                            ' block_Key chooses which block GetDataKey combines with each Offset
                            ' key, so the same offset names read the 上階/下階 最高/最低 columns in turn.
                            For i12 As Integer = 0 To 4
                                '読み取るカラム設定
                                Select Case i12
                                    Case 0
                                        block_Key = DocumentUnitSoundHeavyFloorBlockKeys.上階_最高
                                    Case 1
                                        block_Key = DocumentUnitSoundHeavyFloorBlockKeys.上階_最低
                                    Case 2
                                        block_Key = DocumentUnitSoundHeavyFloorBlockKeys.下階_最高
                                    Case 3
                                        block_Key = DocumentUnitSoundHeavyFloorBlockKeys.下階_最低
                                End Select
                                ' note2 records that this block produced a Ｂ card. A block without
                                ' one gets a single Ａ card at the end.
                                Dim note2 As Boolean = False

                                ' Each True flag adds its own Ｂ card, so one block can contribute
                                ' several Ｂ cards with different numbers.
                                If doc8_1.GetBoolValue(doc8_1.GetDataKey(block_Key, DocumentUnitSoundHeavyFloorKeys.上階_該当なし)) Then
                                    card2.check = chk0 '"■"
                                    card2.title = title6
                                    card2.mark = mark_b '"Ｂ"
                                    card2.number = doc8_1.GetValue(doc8_1.GetDataKey(block_Key, DocumentUnitSoundHeavyFloorKeys.Offset_特認_認定番号))
                                    card8_1.Add(card2)

                                    note2 = True
                                End If

                                ' The 施工方法 special approval counts only under 基準_衝撃音対策等級.
                                If doc8_1.GetBoolValue(DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級) AndAlso doc8_1.GetBoolValue(doc8_1.GetDataKey(block_Key, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_特別評価方法認定)) Then
                                    card2.check = chk0 '"■"
                                    card2.title = title6
                                    card2.mark = mark_b ' "Ｂ"
                                    card2.number = doc8_1.GetValue(doc8_1.GetDataKey(block_Key, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_特認_認定番号))
                                    card8_1.Add(card2)

                                    note2 = True
                                End If

                                ' Under 換算スラブ厚, each of the three Δ flags (プラス5, 0, マイナス5) that is
                                ' True adds a Ｂ card with its own number.
                                If doc8_1.GetBoolValue(DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級換算スラブ厚) Then
                                    If doc8_1.GetBoolValue(doc8_1.GetDataKey(block_Key, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_特認_Δプラス5)) Then
                                        card2.check = chk0 '"■"
                                        card2.title = title6
                                        card2.mark = mark_b '"Ｂ"
                                        card2.number = doc8_1.GetValue(doc8_1.GetDataKey(block_Key, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_特認_Δプラス5_認定番号))

                                        card8_1.Add(card2)

                                        note2 = True
                                    End If

                                    If doc8_1.GetBoolValue(doc8_1.GetDataKey(block_Key, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_特認_Δ0)) Then
                                        card2.check = chk0 '"■"
                                        card2.title = title6
                                        card2.mark = mark_b '"Ｂ"
                                        card2.number = doc8_1.GetValue(doc8_1.GetDataKey(block_Key, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_特認_Δ0_認定番号))
                                        card8_1.Add(card2)
                                        note2 = True
                                    End If
                                    If doc8_1.GetBoolValue(doc8_1.GetDataKey(block_Key, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_特認_Δマイナス5)) Then
                                        card2.check = chk0 '"■"
                                        card2.title = title6
                                        card2.mark = mark_b '"Ｂ"
                                        card2.number = doc8_1.GetValue(doc8_1.GetDataKey(block_Key, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_特認_Δマイナス5_認定番号))
                                        card8_1.Add(card2)

                                        note2 = True

                                    End If
                                End If

                                ' The 床仕上げ材 special approval counts under either standard of this
                                ' branch.
                                If doc8_1.GetBoolValue(doc8_1.GetDataKey(block_Key, DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_特別評価方法認定)) Then
                                    card2.check = chk0 '"■"
                                    card2.title = title6
                                    card2.mark = mark_b '"Ｂ"
                                    card2.number = doc8_1.GetValue(doc8_1.GetDataKey(block_Key, DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_特別評価方法認定_認定番号))
                                    card8_1.Add(card2)
                                    note2 = True
                                End If

                                ' No certificate in this block: an Ａ card with an empty number.
                                ' Example: a group whose first block has special-approval number N
                                ' and whose other blocks have none yields one Ｂ card for N and Ａ
                                ' cards for the rest.
                                If Not note2 Then
                                    card2.check = chk0 '"■"
                                    card2.title = title6
                                    card2.mark = mark_a '"Ａ"
                                    card2.number = ""
                                    card8_1.Add(card2)
                                End If
                            Next

                        ' 相当スラブ厚 uses the same checks without the Δ flags, under title3.
                        Case doc8_1.GetBoolValue(DocumentUnitSoundHeavyFloorKeys.基準_相当スラブ厚)

                            For ii As Integer = 0 To 4
                                Dim block_Key As DocumentUnitSoundHeavyFloorBlockKeys
                                Select Case ii
                                    Case 0
                                        block_Key = DocumentUnitSoundHeavyFloorBlockKeys.上階_最高
                                    Case 1
                                        block_Key = DocumentUnitSoundHeavyFloorBlockKeys.上階_最低
                                    Case 2
                                        block_Key = DocumentUnitSoundHeavyFloorBlockKeys.下階_最高
                                    Case 3
                                        block_Key = DocumentUnitSoundHeavyFloorBlockKeys.下階_最低
                                End Select

                                Dim note2 As Boolean = False

                                If doc8_1.GetBoolValue(doc8_1.GetDataKey(block_Key, DocumentUnitSoundHeavyFloorKeys.上階_該当なし)) Then
                                    card2.check = chk0 '"■"
                                    card2.title = title3
                                    card2.mark = mark_b '"Ｂ"
                                    card2.number = doc8_1.GetValue(doc8_1.GetDataKey(block_Key, DocumentUnitSoundHeavyFloorKeys.Offset_特認_認定番号))
                                    card8_1.Add(card2)

                                    note2 = True
                                End If

                                If doc8_1.GetBoolValue(doc8_1.GetDataKey(block_Key, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_特別評価方法認定)) Then
                                    card2.check = chk0 '"■"
                                    card2.title = title3
                                    card2.mark = mark_b '"Ｂ"
                                    card2.number = doc8_1.GetValue(doc8_1.GetDataKey(block_Key, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_特認_認定番号))
                                    card8_1.Add(card2)

                                    note2 = True
                                End If

                                If doc8_1.GetBoolValue(doc8_1.GetDataKey(block_Key, DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_特別評価方法認定)) Then
                                    card2.check = chk0 '"■"
                                    card2.title = title3
                                    card2.mark = mark_b '"Ｂ"
                                    card2.number = doc8_1.GetValue(doc8_1.GetDataKey(block_Key, DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_特別評価方法認定_認定番号))
                                    card8_1.Add(card2)

                                    note2 = True
                                End If

                                If Not note2 Then
                                    card2.check = chk0 '"■"
                                    card2.title = title3
                                    card2.mark = mark_a '"Ａ"
                                    card2.number = ""
                                    card8_1.Add(card2)
                                End If

                            Next
                        Case doc8_1.GetBoolValue(DocumentUnitSoundHeavyFloorKeys.基準_相当スラブ厚_木造)

                    End Select
                Next
            Finally
                _document.UnitSoundHeavyFloor.PrintingFlg = False
            End Try

            ' rowNumber3 becomes the printed list. For each title it holds at most one Ａ row, then
            ' each distinct non-Ａ card (compared by title, mark and number), or a □ － row when the
            ' title has no card.
            Dim rowNumber3 As List(Of card) = New List(Of card)
            Dim pointerTitle As String
            Dim wadeFlag As Boolean
            Dim gui As Integer

            ' i = 0 uses an empty title, which no card produced above carries, and the i > 0 test
            ' stops it from adding a placeholder. Only i = 1 to 3 contribute rows.
            For i As Integer = 0 To 3
                pointerTitle = ""
                wadeFlag = False
                Select Case i
                    Case 1
                        pointerTitle = title
                    Case 2
                        pointerTitle = title2
                    Case 3
                        pointerTitle = title3
                End Select
                ' Takes only the first Ａ card of the title, so many Ａ blocks collapse into one
                ' row.
                For gui = 0 To card8_1.Count - 1
                    Dim item As card = card8_1.Item(gui)
                    If item.title = pointerTitle And item.mark = "Ａ" Then
                        rowNumber3.Add(item)
                        wadeFlag = True
                        Exit For
                    End If
                Next
                ' Adds each non-Ａ card whose title, mark and number are not yet in rowNumber3, so
                ' a number reported by several blocks or groups prints once.
                For gui = 0 To card8_1.Count - 1
                    Dim item As card = card8_1.Item(gui)
                    If item.title = pointerTitle And item.mark <> "Ａ" Then

                        Dim subFlag As Boolean = False

                        For g As Integer = 0 To rowNumber3.Count - 1
                            If rowNumber3.Item(g).title = item.title And rowNumber3.Item(g).mark = item.mark And rowNumber3.Item(g).number = item.number Then
                                subFlag = True
                                wadeFlag = True
                                Exit For
                            End If
                        Next
                        If Not subFlag Then
                            rowNumber3.Add(item)
                            wadeFlag = True
                        End If
                    End If
                Next
                ' A title with no card gets a □ － row so it still appears on the sheet. Example:
                ' only 基準_衝撃音対策等級 groups, one of them with Ｂ number N, give four rows: Ａ and Ｂ N
                ' under title, then □ － for title2 and for title3.
                If Not wadeFlag Then
                    If i > 0 Then
                        Dim suberkey As New card
                        suberkey.title = pointerTitle
                        suberkey.check = "□"
                        suberkey.mark = "－"
                        suberkey.number = ""
                        rowNumber3.Add(suberkey)
                    End If
                End If
            Next

            Dim lineCount8_1 As Integer = rowNumber3.Count

            ' GetRow of the 該当 cell. Adding i81 + gap - 1 gives the XlBook row of entry i81.
            Dim rowNumberHead As Integer = exSheet.GetRow(CellKeys.音_重量_該当)

            Dim titleRow As String = Nothing
            For i81 = 0 To rowNumber3.Count - 1

                ' Entry 0 uses the pre-laid row, whose bottom border in columns 13 to 20 is
                ' removed. Each later entry inserts a row, empties the cells 5 and 12 columns left
                ' of the 該当 cell, drops the top border of columns 8 to 12 and sets LineTop
                ' 16777216 on columns 13 to 32.
                If i81 = 0 Then
                    titleRow = rowNumber3.Item(i81).title
                    exSheet.XlBook.Pos(13, rowNumberHead + i81 + gap - 1, 20, rowNumberHead + i81 + gap - 1).Attr.LineBottom = 0
                Else
                    exSheet.InsertRow(rowNumberHead + i81 + gap, 1)
                    'title
                    exSheet.SetValue(CellKeys.音_重量_該当, (i81 + gap), -5, "")
                    exSheet.SetValue(CellKeys.音_重量_該当, (i81 + gap), -12, "")
                    exSheet.XlBook.Pos(8, rowNumberHead + i81 + gap - 1, 12, rowNumberHead + i81 + gap - 1).Attr.LineTop = 0
                    exSheet.XlBook.Pos(13, rowNumberHead + i81 + gap - 1, 32, rowNumberHead + i81 + gap - 1).Attr.LineTop = 16777216
                End If
                Dim fo As Integer = 0
                ' Check and title are written only on the first row of each title. Rows repeating
                ' the previous title get empty check and title cells, and a title change also sets
                ' LineTop 16777216 on columns 13 to 20 of that row.
                If titleRow <> rowNumber3.Item(i81).title Then
                    titleRow = rowNumber3.Item(i81).title
                    exSheet.XlBook.Pos(13, rowNumberHead + i81 + gap - 1, 20, rowNumberHead + i81 + gap - 1).Attr.LineTop = 16777216
                    exSheet.SetValue(CellKeys.音_重量_該当, (i81 + gap + fo), 0, rowNumber3.Item(i81).check)
                    exSheet.SetValue(CellKeys.音_重量_項目, (i81 + gap + fo), 0, rowNumber3.Item(i81).title)
                ElseIf i81 = 0 Then
                    exSheet.SetValue(CellKeys.音_重量_該当, (i81 + gap + fo), 0, rowNumber3.Item(i81).check)
                    exSheet.SetValue(CellKeys.音_重量_項目, (i81 + gap + fo), 0, rowNumber3.Item(i81).title)
                Else
                    exSheet.SetValue(CellKeys.音_重量_該当, (i81 + gap + fo), 0, "")
                    exSheet.SetValue(CellKeys.音_重量_項目, (i81 + gap + fo), 0, "")
                End If
                ' Mark and number are written on every row.
                exSheet.SetValue(CellKeys.音_重量_評価方法, (i81 + gap + fo), 0, rowNumber3.Item(i81).mark)
                exSheet.SetValue(CellKeys.音_重量_認定番号, (i81 + gap + fo), 0, rowNumber3.Item(i81).number)

            Next

            ' Example: gap 3 and four rows written, three of them inserted, return 6.
            Return gap + lineCount8_1 - 1

        End Function

        'メイン基準書8-2　軽量床衝撃音対策
        Private Function CreateReport8_2(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet, ByVal gap As Integer) As Integer

            ' Same gather, reduce and write flow as CreateReport8_1, for the light-floor item. It
            ' has two titles instead of three, so at least two rows are written. The return value
            ' is gap plus rows written minus one.
            Const chk0 As String = "■"
            Dim title As String = "イ．軽量床衝撃音対策等級"
            Dim title2 As String = "ロ．軽量床衝撃音レベル低減量"

            Dim i82 As Integer
            Dim Ants As List(Of String) = New List(Of String)

            Dim Rows1 As List(Of String) = New List(Of String)
            Dim chk As List(Of String) = New List(Of String)
            Dim num As List(Of String) = New List(Of String)
            Dim card8_1 As List(Of card) = New List(Of card)
            Dim card2 As card = Nothing

            '8.2軽量床衝撃音対策　評価対象選択

            _document.UnitSoundLightFloor.PrintingFlg = True
            Dim note2 As Boolean
            Try

                For Each grp As Belsara.DocumentObjects.Group In _document.UnitSoundLightFloor.Groups
                    grp.Activate()
                    Dim doc82 As DocumentUnitSoundLightFloor = grp.Document.UnitSoundLightFloor

                    Select Case True

                        ' 等級 standard: for each block, a Ｂ card for the block's 上階_該当なし flag, then
                        ' cards from the five finishing-material slots.
                        Case doc82.GetBoolValue(DocumentUnitSoundLightFloorKeys.基準_衝撃音対策等級)

                            Dim block_Key As DocumentUnitSoundLightFloorBlockKeys
                            For i12 As Integer = 0 To 4
                                '読み取るカラム設定
                                Select Case i12
                                    Case 0
                                        block_Key = DocumentUnitSoundLightFloorBlockKeys.上階_最高
                                    Case 1
                                        block_Key = DocumentUnitSoundLightFloorBlockKeys.上階_最低
                                    Case 2
                                        block_Key = DocumentUnitSoundLightFloorBlockKeys.下階_最高
                                    Case 3
                                        block_Key = DocumentUnitSoundLightFloorBlockKeys.下階_最低
                                End Select
                                ' mTerget is the block's 等級. The slots are read only when it is
                                ' above 0, or when both sheet-level 該当なし flags are set (note3).
                                Dim mTerget As Integer = doc82.GetIntValue(doc82.GetDataKey(block_Key, DocumentUnitSoundLightFloorKeys.Offset_等級))
                                note2 = False

                                Dim note3 As Boolean = ((doc82.GetBoolValue(DocumentUnitSoundLightFloorKeys.上階_該当なし) AndAlso doc82.GetBoolValue(DocumentUnitSoundLightFloorKeys.下階_該当なし)) = True)

                                If mTerget > 0 Or note3 Then
                                    ' The per-block Ｂ card is skipped when note3 is True.
                                    If Not note3 AndAlso doc82.GetBoolValue(doc82.GetDataKey(block_Key, DocumentUnitSoundLightFloorKeys.上階_該当なし)) Then
                                        card2.check = chk0 '"■"
                                        card2.title = title
                                        card2.mark = mark_b '"Ｂ"
                                        card2.number = doc82.GetValue(doc82.GetDataKey(block_Key, DocumentUnitSoundLightFloorKeys.Offset_特認_認定番号))
                                        card8_1.Add(card2)
                                        note2 = True
                                    End If
                                    ' Slot i0 uses key 40 + (i0 - 1) * 10 and the next four values
                                    ' through GetDataKey: the base flag, two Ａ flags, one Ｂ flag
                                    ' and the number. Example: i0 = 2 reads 50, 51, 52, 53 and 54.
                                    ' Slot 5 uses the named 構造区分5 keys instead.
                                    For i0 As Integer = 1 To 5
                                        If doc82.GetBoolValue(doc82.GetDataKey(block_Key, CType(40 + (i0 - 1) * 10, DocumentUnitSoundLightFloorKeys))) Then
                                            card2.check = chk0 '"■"
                                            card2.title = title
                                            card2.mark = ""
                                            ' The checks run in order and the last True one wins,
                                            ' so a set Ｂ flag overrides either Ａ flag. The number
                                            ' is read only for Ｂ.
                                            If i0 < 5 Then
                                                If doc82.GetBoolValue(doc82.GetDataKey(block_Key, CType(41 + (i0 - 1) * 10, DocumentUnitSoundLightFloorKeys))) Then
                                                    card2.mark = mark_a '"Ａ"
                                                End If
                                                If doc82.GetBoolValue(doc82.GetDataKey(block_Key, CType(42 + (i0 - 1) * 10, DocumentUnitSoundLightFloorKeys))) Then
                                                    card2.mark = mark_a '"Ａ"
                                                End If
                                                If doc82.GetBoolValue(doc82.GetDataKey(block_Key, CType(43 + (i0 - 1) * 10, DocumentUnitSoundLightFloorKeys))) Then
                                                    card2.mark = mark_b ' "Ｂ"
                                                End If
                                                If card2.mark = mark_b Then
                                                    card2.number = doc82.GetValue(doc82.GetDataKey(block_Key, CType(44 + (i0 - 1) * 10, DocumentUnitSoundLightFloorKeys)))
                                                Else
                                                    card2.number = ""
                                                End If
                                            Else
                                                If doc82.GetBoolValue(doc82.GetDataKey(block_Key, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分5_試験)) Then
                                                    card2.mark = mark_a '"Ａ"
                                                End If
                                                If doc82.GetBoolValue(doc82.GetDataKey(block_Key, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分5_特認)) Then
                                                    card2.mark = mark_b ' "Ｂ"
                                                End If
                                                If card2.mark = mark_b Then
                                                    card2.number = doc82.GetValue(doc82.GetDataKey(block_Key, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分5_認定番号))
                                                Else
                                                    card2.number = ""
                                                End If
                                            End If
                                            ' A slot whose base flag is set but whose mark flags
                                            ' are all unset adds nothing.
                                            If card2.mark <> "" Then
                                                card8_1.Add(card2)
                                                note2 = True
                                            End If
                                        End If
                                    Next
                                End If
                                ' A block with no card gets one Ａ card. When note3 holds and no
                                ' slot card is added, every block ends up here.
                                If Not note2 Then
                                    card2.check = chk0 '"■"
                                    card2.title = title
                                    card2.mark = mark_a '"Ａ"
                                    card2.number = ""
                                    card8_1.Add(card2)
                                End If
                            Next

                        ' 低減量 standard: only slots 1 to 4 and only the numbered keys are read.
                        ' Blocks with 等級 -1 are read as well as those above 0. With note3 True the
                        ' slots are skipped and each block gets the Ａ card.
                        Case doc82.GetBoolValue(DocumentUnitSoundLightFloorKeys.基準_衝撃音レベル低減量)

                            Dim block_Key As DocumentUnitSoundLightFloorBlockKeys

                            For i12 As Integer = 0 To 4
                                '読み取るカラム設定
                                Select Case i12
                                    Case 0
                                        block_Key = DocumentUnitSoundLightFloorBlockKeys.上階_最高
                                    Case 1
                                        block_Key = DocumentUnitSoundLightFloorBlockKeys.上階_最低
                                    Case 2
                                        block_Key = DocumentUnitSoundLightFloorBlockKeys.下階_最高
                                    Case 3
                                        block_Key = DocumentUnitSoundLightFloorBlockKeys.下階_最低
                                End Select
                                Dim mTerget As Integer = doc82.GetIntValue(doc82.GetDataKey(block_Key, DocumentUnitSoundLightFloorKeys.Offset_等級))
                                note2 = False

                                Dim note3 As Boolean = ((doc82.GetBoolValue(DocumentUnitSoundLightFloorKeys.上階_該当なし) AndAlso doc82.GetBoolValue(DocumentUnitSoundLightFloorKeys.下階_該当なし)) = True)

                                If (mTerget > 0 Or mTerget = -1 Or note3) AndAlso Not note3 Then

                                    For ii As Integer = 1 To 4
                                        If doc82.GetBoolValue(doc82.GetDataKey(block_Key, CType(40 + (ii - 1) * 10, DocumentUnitSoundLightFloorKeys))) Then
                                            card2.check = chk0 '"■"
                                            card2.title = title2
                                            card2.mark = ""
                                            If doc82.GetBoolValue(doc82.GetDataKey(block_Key, CType(41 + (ii - 1) * 10, DocumentUnitSoundLightFloorKeys))) Then
                                                card2.mark = mark_a '"Ａ"
                                            End If

                                            If doc82.GetBoolValue(doc82.GetDataKey(block_Key, CType(42 + (ii - 1) * 10, DocumentUnitSoundLightFloorKeys))) Then
                                                card2.mark = mark_a '"Ａ"
                                            End If

                                            If doc82.GetBoolValue(doc82.GetDataKey(block_Key, CType(43 + (ii - 1) * 10, DocumentUnitSoundLightFloorKeys))) Then
                                                card2.mark = mark_b '"Ｂ"
                                            End If
                                            If card2.mark = mark_b Then
                                                card2.number = doc82.GetValue(doc82.GetDataKey(block_Key, CType(44 + (ii - 1) * 10, DocumentUnitSoundLightFloorKeys)))
                                            Else
                                                card2.number = ""
                                            End If
                                            If card2.mark <> "" Then
                                                card8_1.Add(card2)
                                                note2 = True
                                            End If

                                        End If
                                    Next

                                End If
                                If Not note2 Then
                                    card2.check = chk0 '"■"
                                    card2.title = title2
                                    card2.mark = mark_a '"Ａ"
                                    card2.number = ""
                                    card8_1.Add(card2)
                                    note2 = True
                                End If
                            Next

                    End Select

                Next

            Finally
                _document.UnitSoundLightFloor.PrintingFlg = False
            End Try

            Dim rowNumber82 As List(Of card) = New List(Of card)
            Dim pointerTitle As String
            Dim wadeFlag As Boolean
            Dim gui As Integer

            ' Same reduction as in CreateReport8_1, over title and title2; i = 0 adds nothing.
            For i As Integer = 0 To 2
                pointerTitle = ""
                wadeFlag = False
                Select Case i
                    Case 1
                        pointerTitle = title
                    Case 2
                        pointerTitle = title2
                End Select

                For gui = 0 To card8_1.Count - 1
                    Dim item As card = card8_1.Item(gui)
                    If item.title = pointerTitle And item.mark = "Ａ" Then
                        rowNumber82.Add(item)
                        wadeFlag = True
                        Exit For
                    End If
                Next
                For gui = 0 To card8_1.Count - 1
                    Dim item As card = card8_1.Item(gui)
                    If item.title = pointerTitle And item.mark <> "Ａ" Then
                        Dim subFlag As Boolean = False

                        For g As Integer = 0 To rowNumber82.Count - 1
                            If rowNumber82.Item(g).title = item.title And rowNumber82.Item(g).mark = item.mark And rowNumber82.Item(g).number = item.number Then
                                subFlag = True
                                wadeFlag = True
                                Exit For
                            End If
                        Next
                        If Not subFlag Then
                            rowNumber82.Add(item)
                            wadeFlag = True
                        End If
                    End If
                Next
                If Not wadeFlag Then
                    If i > 0 Then
                        Dim suberkey As New card
                        suberkey.title = pointerTitle
                        suberkey.check = "□"
                        suberkey.mark = "－"
                        suberkey.number = ""
                        rowNumber82.Add(suberkey)
                    End If
                End If

            Next

            Dim rowNumber3 As Integer = rowNumber82.Count
            Dim rowNumberHead As Integer = exSheet.GetRow(CellKeys.音_軽量_該当)
            Dim titleRow As String = Nothing
            For i82 = 0 To rowNumber82.Count - 1

                If i82 = 0 Then
                    titleRow = rowNumber82.Item(i82).title
                    ' Unlike CreateReport8_1, the first row also gets LineTop 16777216 on columns
                    ' 13 to 20 before its bottom border there is removed.
                    exSheet.XlBook.Pos(13, rowNumberHead + i82 + gap - 1, 20, rowNumberHead + i82 + gap - 1).Attr.LineTop = 16777216
                    exSheet.XlBook.Pos(13, rowNumberHead + i82 + gap - 1, 20, rowNumberHead + i82 + gap - 1).Attr.LineBottom = 0
                Else
                    ' Later rows get the same insertion, emptied cells and borders as in
                    ' CreateReport8_1, keyed on the 軽量 該当 cell.
                    exSheet.InsertRow(rowNumberHead + i82 + gap, 1)
                    'title
                    exSheet.SetValue(CellKeys.音_軽量_該当, (i82 + gap), -5, "")
                    exSheet.SetValue(CellKeys.音_軽量_該当, (i82 + gap), -12, "")
                    exSheet.XlBook.Pos(8, rowNumberHead + i82 + gap - 1, 12, rowNumberHead + i82 + gap - 1).Attr.LineTop = 0
                    exSheet.XlBook.Pos(13, rowNumberHead + i82 + gap - 1, 32, rowNumberHead + i82 + gap - 1).Attr.LineTop = 16777216
                End If
                Dim fn As Integer = 0
                If titleRow <> rowNumber82.Item(i82).title Then
                    titleRow = rowNumber82.Item(i82).title
                    exSheet.XlBook.Pos(13, rowNumberHead + i82 + gap - 1, 20, rowNumberHead + i82 + gap - 1).Attr.LineTop = 16777216
                    exSheet.SetValue(CellKeys.音_軽量_該当, (i82 + gap + fn), 0, rowNumber82.Item(i82).check)
                    exSheet.SetValue(CellKeys.音_軽量_項目, (i82 + gap + fn), 0, rowNumber82.Item(i82).title)
                ElseIf i82 = 0 Then
                    exSheet.SetValue(CellKeys.音_軽量_該当, (i82 + gap + fn), 0, rowNumber82.Item(i82).check)
                    exSheet.SetValue(CellKeys.音_軽量_項目, (i82 + gap + fn), 0, rowNumber82.Item(i82).title)
                Else
                    exSheet.SetValue(CellKeys.音_軽量_該当, (i82 + gap + fn), 0, "")
                    exSheet.SetValue(CellKeys.音_軽量_項目, (i82 + gap + fn), 0, "")
                End If
                exSheet.SetValue(CellKeys.音_軽量_評価方法, (i82 + gap + fn), 0, rowNumber82.Item(i82).mark)
                exSheet.SetValue(CellKeys.音_軽量_認定番号, (i82 + gap + fn), 0, rowNumber82.Item(i82).number)

            Next
            ' Returns the new gap: gap plus rows written minus one.
            Return gap + rowNumber3 - 1

        End Function

        'メイン基準書8-3　界壁
        Private Function CreateReport8_3(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet, ByVal gap As Integer) As Integer

            ' Gathers one Ｂ card per group that has 界壁_認定書等の活用 set, or a single Ａ card when no
            ' group has it. It removes duplicate numbers, writes one row per remaining card under
            ' 音_界壁_評価方法 and returns gap plus rows written minus one. Only mark and number are
            ' written; check and title are left out.
            Const chk0 As String = ""
            Const title As String = ""
            Const title4 As String = ""

            Dim ants As List(Of String) = New List(Of String)
            Dim Rows1 As List(Of String) = New List(Of String)
            Dim chk As List(Of String) = New List(Of String)
            Dim num As List(Of String) = New List(Of String)
            Dim card8_1 As List(Of card) = New List(Of card)
            Dim item3 As card
            Dim rowNumber83 As Integer

            '評価対象選択　界壁など音対策
            _document.UnitSoundWall.PrintingFlg = True
            Try
                For Each grp As Belsara.DocumentObjects.Group In _document.UnitSoundWall.Groups
                    grp.Activate()
                    Dim doc8_3 As DocumentUnitSoundWall = grp.Document.UnitSoundWall
                    With doc8_3
                        ' Cards are added even when several groups share a number; the duplicates
                        ' are removed below.
                        If .GetBoolValue(DocumentUnitSoundWallKeys.界壁_認定書等の活用) Then
                            item3.check = chk0
                            item3.title = title
                            item3.mark = mark_b '"Ｂ"
                            item3.number = .GetValue(DocumentUnitSoundWallKeys.界壁_認定書等の活用_認定番号)
                            card8_1.Add(item3)
                        End If
                    End With
                Next
            Finally
                _document.UnitSoundWall.PrintingFlg = False
            End Try

            ' No certificate in any group gives one Ａ row with an empty number.
            If card8_1.Count = 0 Then
                item3.check = ""
                item3.title = ""
                item3.mark = mark_a '"Ａ"
                item3.number = title4
                card8_1.Add(item3)
            End If

            Dim rowNumber83List As List(Of card) = New List(Of card)
            Dim i83 As Integer
            Dim item83 As card
            ' Ａ appears only when the list holds nothing else, so the result is either one Ａ row
            ' or the distinct Ｂ numbers.
            For i83 = 0 To card8_1.Count - 1
                item83 = card8_1.Item(i83)
                If item83.mark = "Ａ" Then
                    rowNumber83List.Add(item83)
                    Exit For
                End If
            Next
            For i83 = 0 To card8_1.Count - 1
                item83 = card8_1.Item(i83)
                If item83.mark <> mark_a Then
                    Dim flg83rule As Boolean = False
                    For g As Integer = 0 To rowNumber83List.Count - 1
                        ' Cards are distinct by mark and number. Example: three groups with
                        ' numbers N, N and M give two rows, Ｂ N and Ｂ M.
                        If rowNumber83List.Item(g).mark = item83.mark And rowNumber83List.Item(g).number = item83.number Then
                            flg83rule = True
                            Exit For
                        End If
                    Next
                    If Not flg83rule Then

                        rowNumber83List.Add(item83)

                    End If
                End If
            Next

            rowNumber83 = rowNumber83List.Count
            Dim rowNumberHead As Integer = exSheet.GetRow(CellKeys.音_界壁_評価方法)

            Dim titleRow As String = Nothing
            For i83 = 0 To rowNumber83List.Count - 1

                ' Entry 0 uses the pre-laid row, whose bottom border in columns 8 to 20 is
                ' removed. Each later entry inserts a row, empties the cells 13 and 20 columns
                ' left of the 評価方法 cell and removes the top border of columns 1 to 20.
                If i83 = 0 Then

                    titleRow = rowNumber83List.Item(i83).title
                    exSheet.XlBook.Pos(8, rowNumberHead + i83 + gap - 1, 20, rowNumberHead + i83 + gap - 1).Attr.LineBottom = 0
                Else
                    exSheet.InsertRow(rowNumberHead + i83 + gap, 1)
                    'title
                    exSheet.SetValue(CellKeys.音_界壁_評価方法, (i83 + gap), -13, "")
                    exSheet.SetValue(CellKeys.音_界壁_評価方法, (i83 + gap), -20, "")
                    exSheet.XlBook.Pos(1, rowNumberHead + i83 + gap - 1, 20, rowNumberHead + i83 + gap - 1).Attr.LineTop = 0
                End If
                exSheet.SetValue(CellKeys.音_界壁_評価方法, (i83 + gap), 0, rowNumber83List.Item(i83).mark)
                exSheet.SetValue(CellKeys.音_界壁_認定番号, (i83 + gap), 0, rowNumber83List.Item(i83).number)

            Next

            ' Returns the new gap: gap plus rows written minus one.
            Return gap + rowNumber83 - 1
        End Function

        'メイン基準書8-4　開口部遮音
        Private Function CreateReport8_4(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet, ByVal gap As Integer) As Integer

            ' Gathers Ｃ and Ａ cards from four blocks of every group, falling back to a single －
            ' card when none applies. It reduces them to one Ａ row plus the distinct other rows
            ' and writes them under 音_開口部_評価方法. Returns gap plus rows written minus one.
            Const chk0 As String = ""
            Const title As String = ""
            Const title4 As String = ""

            Dim ants As List(Of String) = New List(Of String)
            Dim Rows1 As List(Of String) = New List(Of String)
            Dim chk As List(Of String) = New List(Of String)
            Dim num As List(Of String) = New List(Of String)
            Dim card8_1 As List(Of card) = New List(Of card)
            Dim item3 As card

            '8-4 開口部遮音等級
            _document.UnitSoundOpening.PrintingFlg = True

            Try
                For Each grp As Belsara.DocumentObjects.Group In _document.UnitSoundOpening.Groups
                    grp.Activate()
                    Dim doc8_4 As DocumentUnitSoundOpening = grp.Document.UnitSoundOpening
                    With doc8_4

                        For ii As Integer = 0 To 3
                            ' blockKey takes the values 200, 300, 400 and 500, and each block's
                            ' keys are fixed offsets from it.
                            Dim blockKey As Integer = 200 + ii * 100
                            ' Flag blockKey + 30 adds a Ｃ card numbered from blockKey + 31.
                            ' Example: ii = 1 checks 330 and reads 331.
                            If .GetBoolValue(CType(blockKey + 30, DocumentUnitSoundOpeningKeys)) Then
                                item3.check = ""
                                item3.title = ""
                                item3.mark = mark_c '"Ｃ"
                                item3.number = .GetValue(CType(blockKey + 31, DocumentUnitSoundOpeningKeys))
                                card8_1.Add(item3)
                            End If
                            ' Any of the flags at +10, +11, +20 or +21, or an integer 1 at +5,
                            ' adds an Ａ card. One block can add both a Ｃ card and an Ａ card.
                            If .GetBoolValue(CType(blockKey + 10, DocumentUnitSoundOpeningKeys)) OrElse _
                                .GetBoolValue(CType(blockKey + 10 + 1, DocumentUnitSoundOpeningKeys)) OrElse _
                                .GetBoolValue(CType(blockKey + 20, DocumentUnitSoundOpeningKeys)) OrElse _
                                .GetBoolValue(CType(blockKey + 20 + 1, DocumentUnitSoundOpeningKeys)) OrElse _
                                .GetIntValue(CType(blockKey + 5, DocumentUnitSoundOpeningKeys)) = 1 Then
                                item3.check = ""
                                item3.title = ""
                                item3.mark = mark_a '"Ａ"
                                item3.number = ""
                                card8_1.Add(item3)
                            End If
                        Next

                    End With
                Next
            Finally
                _document.UnitSoundOpening.PrintingFlg = False
            End Try

            '不明　フラグ立てる
            If card8_1.Count = 0 Then
                ' No card in any block: one － row with an empty number. It passes through the
                ' non-Ａ loop below as the only row.
                item3.check = chk0
                item3.title = title
                item3.mark = mark_n '"－"
                item3.number = title4
                card8_1.Add(item3)

            End If

            Dim rowNumber38 As List(Of card) = New List(Of card)
            Dim i38 As Integer
            Dim item38 As card
            ' Takes the first Ａ card only, then the distinct non-Ａ cards compared by mark and
            ' number, so the Ａ row, if present, comes first.
            For i38 = 0 To card8_1.Count - 1
                item38 = card8_1.Item(i38)
                If item38.mark = "Ａ" Then
                    rowNumber38.Add(item38)
                    Exit For
                End If
            Next

            For i38 = 0 To card8_1.Count - 1
                item38 = card8_1.Item(i38)
                If item38.mark <> mark_a Then
                    Dim flg8_4 As Boolean = False
                    For g As Integer = 0 To rowNumber38.Count - 1
                        If rowNumber38.Item(g).mark = item38.mark And rowNumber38.Item(g).number = item38.number Then
                            flg8_4 = True
                            Exit For
                        End If
                    Next
                    If Not flg8_4 Then

                        rowNumber38.Add(item38)

                    End If
                End If
            Next
            Dim rowNumber83 As Integer = rowNumber38.Count

            Dim rowNumberHead As Integer = exSheet.GetRow(CellKeys.音_開口部_評価方法)

            Dim titleRow As String = Nothing
            For i83 As Integer = 0 To rowNumber38.Count - 1

                If i83 = 0 Then

                    titleRow = rowNumber38.Item(i83).title
                    ' Same per-row work as in CreateReport8_3, keyed on the 開口部 cell.
                    exSheet.XlBook.Pos(8, rowNumberHead + i83 + gap - 1, 20, rowNumberHead + i83 + gap - 1).Attr.LineBottom = 0
                Else
                    exSheet.InsertRow(rowNumberHead + i83 + gap, 1)
                    'title
                    exSheet.SetValue(CellKeys.音_開口部_評価方法, (i83 + gap), -13, "")
                    exSheet.SetValue(CellKeys.音_開口部_評価方法, (i83 + gap), -20, "")
                    exSheet.XlBook.Pos(1, rowNumberHead + i83 + gap - 1, 20, rowNumberHead + i83 + gap - 1).Attr.LineTop = 0
                    ' For each inserted row, also sets LineBottom 16777216 on columns 21 to 32 of
                    ' the previous entry's row, since subtracting one more from this entry's row
                    ' index gives the row above.
                    exSheet.XlBook.Pos(21, rowNumberHead + i83 + gap - 1 - 1, 32, rowNumberHead + i83 + gap - 1 - 1).Attr.LineBottom = 16777216
                End If
                exSheet.SetValue(CellKeys.音_開口部_評価方法, (i83 + gap), 0, rowNumber38.Item(i83).mark)
                exSheet.SetValue(CellKeys.音_開口部_認定番号, (i83 + gap), 0, rowNumber38.Item(i83).number)

            Next
            ' After the loop, the last entry's row gets LineBottom 16777216 on columns 8 to 20.
            exSheet.XlBook.Pos(8, rowNumberHead + (rowNumber38.Count - 1) + gap - 1, 20, rowNumberHead + (rowNumber38.Count - 1) + gap - 1).Attr.LineBottom = 16777216

            ' Returns the new gap: gap plus rows written minus one.
            Return gap + rowNumber83 - 1

        End Function

    End Class
End Namespace
