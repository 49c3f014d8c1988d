' Fills one virtual Excel sheet for the RC-construction building page from the building's
' structure, fire-resistance and deterioration document objects. UpdateVirtualExcelSheet writes
' the header and footer first. The structure and fire sections are written only when the sheet is
' not the sub-type; the deterioration section is always written. Each section reads values from a
' document object on the inherited _document and writes "■"/"□" check marks, grade numbers (blank
' when zero) and free text into cells addressed by CellKeys. Listed drawings go through three
' helpers: two stack entries down consecutive rows using a shared ByRef row counter, and one joins
' entries into a single cell with line breaks.
Imports Belsara.Master
Imports Belsara.FixedDataObjects
Imports Belsara.DocumentObjects
Imports Belsara.VirtualExcel

Namespace Belsara.PrintDocumentObjects
    ''' <summary>
    '''     第一面【RC造】住棟のPrintSheetObjectです。
    ''' </summary>
    <Serializable()> _
    Partial Public Class PrintSheetOfBuilding1Reinforce
        Inherits PrintSheetBase
        #Region "　Enums　"
        ''' <summary>
        '''     シート上のアドレス定義
        '''     （行番号：４桁、列番号：１桁）
        ''' </summary>
        Private Enum CellKeys
            構造耐震_倒壊等防止_等級 = 1100
            構造耐震_倒壊等防止_評価対象外 = 1101
            構造耐震_倒壊等防止_認定書等 = 1110
            構造耐震_倒壊等防止_限界耐力計算 = 1120
            構造耐震_倒壊等防止_保有水平耐力計算 = 1121
            構造耐震_倒壊等防止_許容応力度等計算 = 1122
            構造耐震_倒壊等防止_許容応力度計算 = 1123
            構造耐震_倒壊等防止_その他の計算方法 = 1124
            構造耐震_倒壊等防止_大臣認定書の活用 = 1125
            構造耐震_記載図書 = 1190
            構造耐震_損傷防止 = 1200
            構造耐震_評価対象外 = 1201

            構造その他_免震 = 1310
            構造その他_免震_その他 = 1311
            構造その他_その他 = 1320
            構造その他_免震建築物 = 1330
            構造その他_免震建築物_大臣認定書の活用 = 1331
            構造その他_免震建築物_その他 = 1332
            構造その他_免震建築物_図書の作成 = 1340

            構造耐風_等級 = 1400

            構造耐積雪_等級 = 1500
            構造耐積雪_評価対象外 = 1501

            構造地盤_地盤の許容応力度 = 1610
            構造地盤_地盤の許容応力度KNM = 1611
            構造地盤_杭状地盤補強体の支持力KN本 = 1612
            構造地盤_杭の許容支持力 = 1620
            構造地盤_杭の許容支持力KN本 = 1621
            構造地盤_地盤調査方法等 = 1622
            構造地盤_地盤改良有 = 1630
            構造地盤_地盤改良有_方法 = 1631
            構造地盤_杭状改良地盤 = 1640
            構造地盤_杭状改良地盤_許容支持力度_チェック = 1641
            構造地盤_杭状改良地盤_許容支持力度 = 1642
            構造地盤_杭状改良地盤_許容支持力_チェック = 1643
            構造地盤_杭状改良地盤_許容支持力 = 1644
            構造地盤_記載図書 = 1690

            構造基礎_直接基礎 = 1710
            構造基礎_基礎の構造方法_鉄筋コンクリート造 = 1711
            構造基礎_基礎の構造方法_その他 = 1712
            構造基礎_基礎の構造方法_その他内容 = 1713
            構造基礎_基礎の形式_布基礎 = 1714
            構造基礎_基礎の形式_べた基礎 = 1715
            構造基礎_基礎の形式_独立基礎 = 1716
            構造基礎_基礎の形式_その他 = 1717
            構造基礎_基礎の形式_その他内容 = 1718
            構造基礎_杭基礎 = 1720
            構造基礎_杭基礎_支持杭 = 1721
            構造基礎_杭基礎_摩擦杭 = 1722
            構造基礎_杭基礎_杭径 = 1723
            構造基礎_杭基礎_杭長 = 1724
            構造基礎_記載図書 = 1790

            耐火開口部_等級 = 2500
            耐火開口部_該当なし = 2501
            耐火開口部_耐火時間_60分以上 = 2510
            耐火開口部_耐火時間_20分以上 = 2511
            耐火開口部_耐火時間_その他 = 2512
            耐火開口部_記載図書 = 2590

            耐火開口部以外_等級 = 2600
            耐火開口部以外_該当なし = 2601
            耐火開口部以外_認定書等 = 2610
            耐火開口部以外_外壁の耐火時間_60分以上 = 2620
            耐火開口部以外_外壁の耐火時間_45分以上 = 2621
            耐火開口部以外_外壁の耐火時間_20分以上 = 2622
            耐火開口部以外_外壁の耐火時間_その他 = 2623
            耐火開口部以外_記載図書 = 2690

            劣化_等級 = 3100
            劣化_認定書等 = 3110

            劣化_コンクリート種類_普通コンクリート = 3120
            劣化_コンクリート種類_軽量コンクリート = 3121
            劣化_セメント種類_普通ポルトラントセメント = 3122
            劣化_セメント種類_フライアッシュセメント = 3123
            劣化_セメント種類_中庸熱低熱ポルトラントセメント = 3124
            劣化_セメント種類_高炉セメント = 3125
            劣化_セメント種類_その他のポルトラントセメント = 3126
            劣化_水セメント比_等級 = 3130
            劣化_水セメント比_値1以下 = 3131
            劣化_水セメント比_値1ラベル = 3132
            劣化_水セメント比_値2以下 = 3133
            劣化_水セメント比_値2ラベル = 3134
            劣化_最小かぶり厚さ_水セメント比に応じたかぶり厚さを確保 = 3135
            劣化_部材の設計配筋_施工誤差を考慮した設計かぶり厚さを設定 = 3140
            劣化_コンクリート品質_スランプ_Fq33Nmm2未満スランプ18cm以下 = 3150
            劣化_コンクリート品質_スランプ_Fq33Nmm2以上スランプ21cm以下 = 3151
            劣化_コンクリート品質_スランプ_その他フロー値管理等 = 3152
            劣化_コンクリート品質_単位水量_185kgm3 = 3160
            劣化_コンクリート品質_単位水量_その他 = 3161
            劣化_コンクリート品質_空気量_4_6パーセント = 3170
            劣化_コンクリート品質_空気量_その他 = 3171
            劣化_コンクリート品質_空気量_その他詳細 = 3172
            劣化_施工計画_コンクリートの充填方法等_JASS5_7節8節準拠 = 3180
            劣化_施工計画_コンクリートの充填方法等_その他 = 3181
            鉄筋_その他の構造部材 = 3185
            劣化_記載図書 = 3190
        End Enum
        #End Region

        #Region "　Private Properties　"
        ''' <summary>
        ''' Set once in the constructor. It picks the sheet name and decides whether
        ''' UpdateVirtualExcelSheet writes the structure and fire sections.
        ''' </summary>
        Private _isSubType As Boolean = False
        ''' <summary>
        ''' Keeps the same document object that was handed to the base constructor, so BookBase can
        ''' return it.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase
        #End Region

        #Region "　Constructor　"
        ''' <summary>
        ''' isSubType marks the partial-building variant of this page. The document and page number
        ''' go straight to PrintSheetBase before the local fields are set.
        ''' </summary>
        Public Sub New(ByVal printDocumentOfbuilding As PrintDocumentBase, ByVal pageNumber As PageNumber, _
                       ByVal isSubType As Boolean)
            ' VB requires the base constructor call to be the first statement. The fields below
            ' are therefore assigned after the base object is built.
            MyBase.New(printDocumentOfbuilding, pageNumber)
            _isSubType = isSubType
            _parentBookObject = printDocumentOfbuilding
        End Sub
        #End Region

        #Region "　Properties　"
        ''' <summary>
        '''     このシートを配下にもつBookObjectを戻します
        ''' </summary>
        Public Overrides ReadOnly Property BookBase As PrintDocumentBase
            Get
                ' Returns the object given as printDocumentOfbuilding at construction, not a value
                ' looked up through the base class.
                Return _parentBookObject
            End Get
        End Property

        ''' <summary>
        '''     シート名称を設定する
        '''     （参考：PrintSheetBase.SheetNameの説明）
        ''' </summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                ' The two variants differ only by the trailing 一部 in the name. This lets the same
                ' class back two differently named sheets.
                If _isSubType Then
                    Return "第一面【RC造】住棟一部"
                End If
                Return "第一面【RC造】住棟"
            End Get
        End Property

        #End Region

        #Region "　Function　"
        ''' <summary>
        '''     シートに値をマウントする
        '''     （参考：PrintSheetBase.UpdateVirtualExcelSheetの説明）
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            '-- ヘッダーフッター（草稿部分）
            HeaderFooterWrite(exSheet)
            ' For the sub-type, no structure or fire cells are written by this method, so those
            ' cells keep whatever value they already had.
            If _isSubType = False Then
                '一部住棟は出力しない
                '-- 構造種別
                partBuildingStructure(exSheet)
                '-- 耐火・準耐火建築物
                partBuildingFire(exSheet)
            End If
            '-- 劣化対策等級
            partBuildingDeterioration(exSheet)

            ' No path in this method reports failure. The result is True whenever the section
            ' writers return without throwing.
            Return True
        End Function

        ''' <summary>
        '''     構造部分等級部分を出力します
        ''' </summary>
        Private Sub partBuildingStructure(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet)
            Dim chk As Boolean = False
            ' Every value in this method, and the drawing lists mounted at its end, come from the
            ' reinforced-concrete structure document.
            Dim myDocument As DocumentBuildingStructure: myDocument = _document.BuildingStructureReinforceConcrete
            Dim tmpStr As String = ""
            Dim intValue As Integer
            Dim myDocStr As String = ""
            With myDocument
                ' The seismic-isolation flag decides what the collapse-prevention grade shows.
                ' When it is set, the grade cell is blanked and 評価対象外 is marked ■. Otherwise the
                ' stored grade is printed and 評価対象外 is marked □.
                chk = .GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物)
                If chk Then
                    exSheet.SetValue(CInt(CellKeys.構造耐震_倒壊等防止_等級), "")
                    exSheet.SetValue(CInt(CellKeys.構造耐震_倒壊等防止_評価対象外), "■")
                Else
                    intValue = .GetIntValue(DocumentBuildingStructureKeys.その他_耐震倒壊_等級)
                    ' A grade of 0 means nothing was entered and prints as an empty cell. A stored
                    ' 2 prints as "2".
                    exSheet.SetValue(CInt(CellKeys.構造耐震_倒壊等防止_等級), If(intValue = 0, "", intValue.ToString))
                    exSheet.SetValue(CInt(CellKeys.構造耐震_倒壊等防止_評価対象外), "□")
                End If

                ' Each of the following check boxes is copied on its own. Several calculation
                ' methods can show ■ at the same time, because nothing here makes them exclusive.
                chk = .GetBoolValue(DocumentBuildingStructureKeys.その他_耐震倒壊_認定書等の活用)
                exSheet.SetValue(CInt(CellKeys.構造耐震_倒壊等防止_認定書等), If(chk, "■", "□"))

                chk = .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_限界耐力計算)
                exSheet.SetValue(CInt(CellKeys.構造耐震_倒壊等防止_限界耐力計算), If(chk, "■", "□"))

                chk = .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_保有水平耐力計算_ルート3)
                exSheet.SetValue(CInt(CellKeys.構造耐震_倒壊等防止_保有水平耐力計算), If(chk, "■", "□"))

                chk = .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_許容応力度等計算_ルート2)
                exSheet.SetValue(CInt(CellKeys.構造耐震_倒壊等防止_許容応力度等計算), If(chk, "■", "□"))

                chk = .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_許容応力度計算_ルート1)
                exSheet.SetValue(CInt(CellKeys.構造耐震_倒壊等防止_許容応力度計算), If(chk, "■", "□"))

                chk = .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_その他の計算方法)
                exSheet.SetValue(CInt(CellKeys.構造耐震_倒壊等防止_その他の計算方法), If(chk, "■", "□"))

                chk = .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_大臣認定書の活用)
                exSheet.SetValue(CInt(CellKeys.構造耐震_倒壊等防止_大臣認定書の活用), If(chk, "■", "□"))

                ' The same isolation flag is read again for damage prevention and follows the same
                ' blank-grade-plus-■ rule as collapse prevention above.
                chk = .GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物)
                If chk Then
                    exSheet.SetValue(CInt(CellKeys.構造耐震_損傷防止), "")
                    exSheet.SetValue(CInt(CellKeys.構造耐震_評価対象外), "■")
                Else
                    intValue = .GetIntValue(DocumentBuildingStructureKeys.その他_耐震損傷_等級)
                    exSheet.SetValue(CInt(CellKeys.構造耐震_損傷防止), If(intValue = 0, "", intValue.ToString))
                    exSheet.SetValue(CInt(CellKeys.構造耐震_評価対象外), "□")
                End If

                ' Writes the check mark into the key cell. The next line puts its label text at
                ' row offset 1, column offset 0 from that cell, the same offset form the drawing
                ' helpers use.
                chk = .GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物)
                exSheet.SetValue(CInt(CellKeys.構造その他_免震), If(chk, "■", "□"))
                exSheet.SetValue(CInt(CellKeys.構造その他_免震), 1, 0, "免震")
                chk = .GetBoolValue(DocumentBuildingStructureKeys.構造躯体_その他)
                exSheet.SetValue(CInt(CellKeys.構造その他_その他), If(chk, "■", "□"))
                exSheet.SetValue(CInt(CellKeys.構造その他_その他), 1, 0, "その他")

                ' These isolation detail boxes are copied whether or not the building is marked as
                ' seismically isolated.
                chk = .GetBoolValue(DocumentBuildingStructureKeys.免震_免震建築物_平成12年建設省告示)
                exSheet.SetValue(CInt(CellKeys.構造その他_免震建築物), If(chk, "■", "□"))
                chk = .GetBoolValue(DocumentBuildingStructureKeys.免震_免震建築物_大臣認定書の活用)
                exSheet.SetValue(CInt(CellKeys.構造その他_免震建築物_大臣認定書の活用), If(chk, "■", "□"))
                chk = .GetBoolValue(DocumentBuildingStructureKeys.免震_免震建築物_その他)
                exSheet.SetValue(CInt(CellKeys.構造その他_免震建築物_その他), If(chk, "■", "□"))

                chk = .GetBoolValue(DocumentBuildingStructureKeys.免震_免震建築物_免震層及び免震材料の維持管理に関する図書の作成)
                exSheet.SetValue(CInt(CellKeys.構造その他_免震建築物_図書の作成), If(chk, "■", "□"))

                ' The wind grade comes from one of two separate keys chosen by the isolation flag:
                ' 免震_耐風_等級 when it is set, その他_耐風_等級 otherwise. Only one of them is ever printed.
                chk = .GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物)
                If chk Then
                    intValue = .GetIntValue(DocumentBuildingStructureKeys.免震_耐風_等級)
                    exSheet.SetValue(CInt(CellKeys.構造耐風_等級), If(intValue = 0, "", intValue.ToString))
                Else
                    intValue = .GetIntValue(DocumentBuildingStructureKeys.その他_耐風_等級)
                    exSheet.SetValue(CInt(CellKeys.構造耐風_等級), If(intValue = 0, "", intValue.ToString))
                End If

                ' Snow grade and its 該当なし box follow the same switch. Both values come from the
                ' 免震_ pair or both from the その他_ pair, never one of each.
                chk = .GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物)
                If chk Then
                    intValue = .GetIntValue(DocumentBuildingStructureKeys.免震_耐積雪_等級)
                    exSheet.SetValue(CInt(CellKeys.構造耐積雪_等級), If(intValue = 0, "", intValue.ToString))
                    chk = .GetBoolValue(DocumentBuildingStructureKeys.免震_耐積雪_該当なし)
                    exSheet.SetValue(CInt(CellKeys.構造耐積雪_評価対象外), If(chk, "■", "□"))
                Else
                    intValue = .GetIntValue(DocumentBuildingStructureKeys.その他_耐積雪_等級)
                    exSheet.SetValue(CInt(CellKeys.構造耐積雪_等級), If(intValue = 0, "", intValue.ToString))
                    chk = .GetBoolValue(DocumentBuildingStructureKeys.その他_耐積雪_該当なし)
                    exSheet.SetValue(CInt(CellKeys.構造耐積雪_評価対象外), If(chk, "■", "□"))
                End If

                '地盤関係
                chk = .GetBoolValue(DocumentBuildingStructureKeys.地盤基礎_地盤の許容応力度)
                ' The allowable ground-stress check box and its value are written independently.
                ' The value text is printed as stored even when the box is □.
                exSheet.SetValue(CInt(CellKeys.構造地盤_地盤の許容応力度), If(chk, "■", "□"))
                exSheet.SetValue(CInt(CellKeys.構造地盤_地盤の許容応力度KNM), .GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_許容応力度))

                ' The pile-shaped improved-ground box and its two sub-choices each carry their own
                ' check plus a raw value cell.
                chk = .GetBoolValue(DocumentBuildingStructureKeys.地盤基礎_杭状改良地盤)
                exSheet.SetValue(CInt(CellKeys.構造地盤_杭状改良地盤), If(chk, "■", "□"))
                chk = .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_許容支持力度_選択)
                exSheet.SetValue(CInt(CellKeys.構造地盤_杭状改良地盤_許容支持力度_チェック), If(chk, "■", "□"))
                exSheet.SetValue(CInt(CellKeys.構造地盤_杭状改良地盤_許容支持力度), .GetValue(DocumentBuildingStructureKeys.杭状改良地盤_許容支持力度))
                chk = .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_許容支持力_選択)
                exSheet.SetValue(CInt(CellKeys.構造地盤_杭状改良地盤_許容支持力_チェック), If(chk, "■", "□"))
                exSheet.SetValue(CInt(CellKeys.構造地盤_杭状改良地盤_許容支持力), .GetValue(DocumentBuildingStructureKeys.杭状改良地盤_許容支持力))

                chk = .GetBoolValue(DocumentBuildingStructureKeys.地盤基礎_杭の許容支持力)
                exSheet.SetValue(CInt(CellKeys.構造地盤_杭の許容支持力), If(chk, "■", "□"))
                ' The pile bearing value comes from the document's PileUnderPinValue property
                ' instead of a keyed GetValue.
                exSheet.SetValue(CInt(CellKeys.構造地盤_杭の許容支持力KN本), .PileUnderPinValue)
                'チェック項目ではない
                tmpStr = ""
                ' Builds a single text from up to two survey-method entries. Each entry is stored
                ' as a number and converted to a BuildingStructureGroundSurveyMethodTypeKeys
                ' member. An entry that is blank or not an integer adds nothing.
                intValue = 0
                If Integer.TryParse(.GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤調査方法等), intValue) Then
                    Dim imValue As BuildingStructureGroundSurveyMethodTypeKeys = intValue
                    ' For the その他 choice, the user's free text is printed instead of the member
                    ' name. Any other member prints its enum name.
                    If imValue = BuildingStructureGroundSurveyMethodTypeKeys.その他 Then
                        tmpStr = tmpStr & .GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤調査方法等_その他)
                    Else
                        tmpStr = tmpStr & imValue.ToString
                    End If
                End If
                intValue = 0
                ' The second entry is added with a "、" separator only when the first produced
                ' text. For example, first = a named method M and second = その他 with text T gives
                ' "M、T", while an empty first gives just "T".
                If Integer.TryParse(.GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤調査方法等2), intValue) Then
                    Dim imValue As BuildingStructureGroundSurveyMethodTypeKeys = intValue
                    If imValue = BuildingStructureGroundSurveyMethodTypeKeys.その他 Then
                        tmpStr = tmpStr & CStr(If(tmpStr = "", "", "、")) & .GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤調査方法等_その他2)
                    Else
                        tmpStr = tmpStr & CStr(If(tmpStr = "", "", "、")) & imValue.ToString
                    End If
                End If
                ' An empty string is written when neither entry parses, which clears the cell.
                exSheet.SetValue(CInt(CellKeys.構造地盤_地盤調査方法等), tmpStr)

                ' The improvement-method text combines four sources in fixed order: the two
                ' ground-stress methods, then the two pile-shaped improved-ground methods. Each
                ' uses the same parse-then-その他 rule and "、" separator as the survey text.
                tmpStr = "" : myDocStr = ""
                myDocStr = .GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法)
                ' Any non-blank source marks 地盤改良有 ■ right away. This mark is provisional: the
                ' check after the four sources overwrites it.
                If myDocStr.Trim <> "" Then
                    exSheet.SetValue(CInt(CellKeys.構造地盤_地盤改良有), "■")
                    intValue = 0
                    If Integer.TryParse(.GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法), intValue) Then
                        Dim imValue As BuildingStructureGroundImproveMethodTypeKeys = intValue
                        If imValue = BuildingStructureGroundImproveMethodTypeKeys.その他 Then
                            tmpStr = tmpStr & .GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法_その他)
                        Else
                            tmpStr = tmpStr & imValue.ToString
                        End If
                    End If
                End If
                myDocStr = .GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法2)
                If myDocStr.Trim <> "" Then
                    exSheet.SetValue(CInt(CellKeys.構造地盤_地盤改良有), "■")
                    intValue = 0
                    If Integer.TryParse(.GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法2), intValue) Then
                        Dim imValue As BuildingStructureGroundImproveMethodTypeKeys = intValue
                        If imValue = BuildingStructureGroundImproveMethodTypeKeys.その他 Then
                            tmpStr = tmpStr & CStr(If(tmpStr = "", "", "、")) & .GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法_その他2)
                        Else
                            tmpStr = tmpStr & CStr(If(tmpStr = "", "", "、")) & imValue.ToString
                        End If
                    End If
                End If
                myDocStr = .GetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法)
                If myDocStr.Trim <> "" Then
                    exSheet.SetValue(CInt(CellKeys.構造地盤_地盤改良有), "■")
                    intValue = 0
                    If Integer.TryParse(.GetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法), intValue) Then
                        Dim imValue As BuildingStructureGroundImproveMethodTypeKeys = intValue
                        If imValue = BuildingStructureGroundImproveMethodTypeKeys.その他 Then
                            tmpStr = tmpStr & CStr(If(tmpStr = "", "", "、")) & .GetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法_その他)
                        Else
                            tmpStr = tmpStr & CStr(If(tmpStr = "", "", "、")) & imValue.ToString
                        End If
                    End If
                End If
                myDocStr = .GetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法2)
                If myDocStr.Trim <> "" Then
                    exSheet.SetValue(CInt(CellKeys.構造地盤_地盤改良有), "■")
                    intValue = 0
                    If Integer.TryParse(.GetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法2), intValue) Then
                        Dim imValue As BuildingStructureGroundImproveMethodTypeKeys = intValue
                        If imValue = BuildingStructureGroundImproveMethodTypeKeys.その他 Then
                            tmpStr = tmpStr & CStr(If(tmpStr = "", "", "、")) & .GetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法_その他2)
                        Else
                            tmpStr = tmpStr & CStr(If(tmpStr = "", "", "、")) & imValue.ToString
                        End If
                    End If
                End If
                ' The final mark depends on the joined text only. If every non-blank source failed
                ' to parse, or only gave an empty その他 text, the box ends as □ despite the earlier
                ' ■ writes.
                If tmpStr.Trim.Length > 0 Then
                    exSheet.SetValue(CInt(CellKeys.構造地盤_地盤改良有), "■")
                Else
                    exSheet.SetValue(CInt(CellKeys.構造地盤_地盤改良有), "□")
                End If
                ' The joined method text is always written, so an empty result clears the cell.
                exSheet.SetValue(CInt(CellKeys.構造地盤_地盤改良有_方法), tmpStr)

                ' Foundation fields have three cases. Ground-stress design uses the 直接基礎 keys.
                ' Failing that, pile-shaped improved ground uses its own 杭状改良地盤_直接基礎 keys, which
                ' land in the same cells. Otherwise every check box is reset to □.
                If .GetBoolValue(DocumentBuildingStructureKeys.地盤基礎_地盤の許容応力度) Then
                    chk = .GetBoolValue(DocumentBuildingStructureKeys.直接基礎_構造方法_鉄筋コンクリート造)
                    exSheet.SetValue(CInt(CellKeys.構造基礎_基礎の構造方法_鉄筋コンクリート造), If(chk, "■", "□"))
                    chk = .GetBoolValue(DocumentBuildingStructureKeys.直接基礎_構造方法_その他)
                    exSheet.SetValue(CInt(CellKeys.構造基礎_基礎の構造方法_その他), If(chk, "■", "□"))
                    exSheet.SetValue(CInt(CellKeys.構造基礎_基礎の構造方法_その他内容), .GetValue(DocumentBuildingStructureKeys.直接基礎_構造方法_その他_内容))
                    chk = .GetBoolValue(DocumentBuildingStructureKeys.直接基礎_形式_布基礎)
                    exSheet.SetValue(CInt(CellKeys.構造基礎_基礎の形式_布基礎), If(chk, "■", "□"))
                    chk = .GetBoolValue(DocumentBuildingStructureKeys.直接基礎_形式_べた基礎)
                    exSheet.SetValue(CInt(CellKeys.構造基礎_基礎の形式_べた基礎), If(chk, "■", "□"))
                    chk = .GetBoolValue(DocumentBuildingStructureKeys.直接基礎_形式_独立基礎)
                    exSheet.SetValue(CInt(CellKeys.構造基礎_基礎の形式_独立基礎), If(chk, "■", "□"))
                    chk = .GetBoolValue(DocumentBuildingStructureKeys.直接基礎_形式_その他)
                    exSheet.SetValue(CInt(CellKeys.構造基礎_基礎の形式_その他), If(chk, "■", "□"))
                    exSheet.SetValue(CInt(CellKeys.構造基礎_基礎の形式_その他内容), .GetValue(DocumentBuildingStructureKeys.直接基礎_形式_その他_内容))

                ' Only reached when the ground-stress box is off. If both ground options are on,
                ' the ground-stress values win.
                ElseIf .GetBoolValue(DocumentBuildingStructureKeys.地盤基礎_杭状改良地盤) Then

                    chk = .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_構造方法_鉄筋コンクリート造)
                    exSheet.SetValue(CInt(CellKeys.構造基礎_基礎の構造方法_鉄筋コンクリート造), If(chk, "■", "□"))
                    chk = .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_構造方法_その他)
                    exSheet.SetValue(CInt(CellKeys.構造基礎_基礎の構造方法_その他), If(chk, "■", "□"))
                    exSheet.SetValue(CInt(CellKeys.構造基礎_基礎の構造方法_その他内容), .GetValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_構造方法_その他_内容))
                    chk = .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_布基礎)
                    exSheet.SetValue(CInt(CellKeys.構造基礎_基礎の形式_布基礎), If(chk, "■", "□"))
                    chk = .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_べた基礎)
                    exSheet.SetValue(CInt(CellKeys.構造基礎_基礎の形式_べた基礎), If(chk, "■", "□"))
                    chk = .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_独立基礎)
                    exSheet.SetValue(CInt(CellKeys.構造基礎_基礎の形式_独立基礎), If(chk, "■", "□"))
                    chk = .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_その他)
                    exSheet.SetValue(CInt(CellKeys.構造基礎_基礎の形式_その他), If(chk, "■", "□"))
                    exSheet.SetValue(CInt(CellKeys.構造基礎_基礎の形式_その他内容), .GetValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_その他_内容))

                Else
                    ' Only the check boxes are reset here. The two その他内容 text cells are not
                    ' written in this case.
                    exSheet.SetValue(CInt(CellKeys.構造基礎_基礎の構造方法_鉄筋コンクリート造), "□")
                    exSheet.SetValue(CInt(CellKeys.構造基礎_基礎の構造方法_その他), "□")
                    exSheet.SetValue(CInt(CellKeys.構造基礎_基礎の形式_布基礎), "□")
                    exSheet.SetValue(CInt(CellKeys.構造基礎_基礎の形式_べた基礎), "□")
                    exSheet.SetValue(CInt(CellKeys.構造基礎_基礎の形式_独立基礎), "□")
                    exSheet.SetValue(CInt(CellKeys.構造基礎_基礎の形式_その他), "□")
                End If
                ' Pile-foundation details are written only when the pile bearing option is
                ' selected. Otherwise both pile-type boxes become □ and the diameter and length
                ' cells are left unwritten.
                If .GetBoolValue(DocumentBuildingStructureKeys.地盤基礎_杭の許容支持力) Then

                    chk = .GetBoolValue(DocumentBuildingStructureKeys.杭基礎_杭種_支持杭)
                    exSheet.SetValue(CInt(CellKeys.構造基礎_杭基礎_支持杭), If(chk, "■", "□"))
                    chk = .GetBoolValue(DocumentBuildingStructureKeys.杭基礎_杭種_摩擦杭)
                    exSheet.SetValue(CInt(CellKeys.構造基礎_杭基礎_摩擦杭), If(chk, "■", "□"))
                    ' Diameter and length come from dedicated document properties, not from
                    ' GetValue keys.
                    exSheet.SetValue(CInt(CellKeys.構造基礎_杭基礎_杭径), .PileDiameterValue)
                    exSheet.SetValue(CInt(CellKeys.構造基礎_杭基礎_杭長), .PileLengthValue)

                Else
                    exSheet.SetValue(CInt(CellKeys.構造基礎_杭基礎_支持杭), "□")
                    exSheet.SetValue(CInt(CellKeys.構造基礎_杭基礎_摩擦杭), "□")
                End If

            End With
            '記載図書（複数所属なので同時に複数マウント可能）
            Dim idx As Integer = 0
            ' idx is shared by reference, so each listed drawing that is present moves the next
            ' one down a row. If 仕様書 and 計算書 are selected, they land at row offsets 0 and 1, and
            ' the その他 texts start at offset 2. The その他 texts stop once the offset reaches 7.
            mountDocument(exSheet, myDocument, DescriptionGroupKeys.グループ1, DescriptionItemKeys.仕様書, CellKeys.構造耐震_記載図書, idx)
            mountDocument(exSheet, myDocument, DescriptionGroupKeys.グループ1, DescriptionItemKeys.構造図, CellKeys.構造耐震_記載図書, idx)
            mountDocument(exSheet, myDocument, DescriptionGroupKeys.グループ1, DescriptionItemKeys.計算書, CellKeys.構造耐震_記載図書, idx)
            mountDocument(exSheet, myDocument, DescriptionGroupKeys.グループ1, DescriptionItemKeys.認定書_基準法, CellKeys.構造耐震_記載図書, idx)
            mountOtherDocument(exSheet, myDocument, DescriptionGroupKeys.グループ1, CellKeys.構造耐震_記載図書, idx, 7)

            ' The ground drawing list starts again at offset 0 in its own cell. Its その他 texts are
            ' limited to offsets below 5.
            idx = 0
            mountDocument(exSheet, myDocument, DescriptionGroupKeys.グループ2, DescriptionItemKeys.仕様書, CellKeys.構造地盤_記載図書, idx)
            mountDocument(exSheet, myDocument, DescriptionGroupKeys.グループ2, DescriptionItemKeys.調査書, CellKeys.構造地盤_記載図書, idx)
            mountOtherDocument(exSheet, myDocument, DescriptionGroupKeys.グループ2, CellKeys.構造地盤_記載図書, idx, 5)

            ' The foundation drawing list also restarts at offset 0 and shares the limit of 5.
            idx = 0
            mountDocument(exSheet, myDocument, DescriptionGroupKeys.グループ3, DescriptionItemKeys.仕様書, CellKeys.構造基礎_記載図書, idx)
            mountDocument(exSheet, myDocument, DescriptionGroupKeys.グループ3, DescriptionItemKeys.構造図, CellKeys.構造基礎_記載図書, idx)
            mountOtherDocument(exSheet, myDocument, DescriptionGroupKeys.グループ3, CellKeys.構造基礎_記載図書, idx, 5)
        End Sub
        ''' <summary>
        '''     耐火準耐火建築物部分を出力します
        ''' </summary>
        Private Sub partBuildingFire(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet)

            Dim chk As Boolean = False
            ' All fire-resistance values and both drawing lists below come from the fire document.
            Dim myDocument As DocumentBuildingFire: myDocument = _document.BuildingFire
            Dim tmpStr As String = ""
            Dim intValue As Integer

            With myDocument
                ' When 該当なし is checked for openings, the grade cell is not written at all. A grade
                ' of 0 still prints as blank when it is written.
                chk = .GetBoolValue(DocumentBuildingFireKeys.開口部_該当なし)
                exSheet.SetValue(CInt(CellKeys.耐火開口部_該当なし), If(chk, "■", "□"))
                If chk = False Then
                    intValue = .GetIntValue(DocumentBuildingFireKeys.開口部_等級)
                    exSheet.SetValue(CInt(CellKeys.耐火開口部_等級), If(intValue = 0, "", intValue.ToString))
                End If

                ' Fire-time boxes for openings are copied regardless of the 該当なし state.
                chk = .GetBoolValue(DocumentBuildingFireKeys.開口部_耐火時間_60分以上)
                exSheet.SetValue(CInt(CellKeys.耐火開口部_耐火時間_60分以上), If(chk, "■", "□"))
                chk = .GetBoolValue(DocumentBuildingFireKeys.開口部_耐火時間_20分以上)
                exSheet.SetValue(CInt(CellKeys.耐火開口部_耐火時間_20分以上), If(chk, "■", "□"))
                chk = .GetBoolValue(DocumentBuildingFireKeys.開口部_耐火時間_その他)
                exSheet.SetValue(CInt(CellKeys.耐火開口部_耐火時間_その他), If(chk, "■", "□"))

                ' Same rule as openings: the exterior-wall grade is written only when 該当なし is
                ' unchecked.
                chk = .GetBoolValue(DocumentBuildingFireKeys.開口部以外_該当なし)
                exSheet.SetValue(CInt(CellKeys.耐火開口部以外_該当なし), If(chk, "■", "□"))
                If chk = False Then
                    intValue = .GetIntValue(DocumentBuildingFireKeys.開口部以外_外壁_等級)
                    exSheet.SetValue(CInt(CellKeys.耐火開口部以外_等級), If(intValue = 0, "", intValue.ToString))
                End If

                ' The certificate box is copied independently of the grade and 該当なし states.
                chk = .GetBoolValue(DocumentBuildingFireKeys.開口部以外_認定書等_活用)
                exSheet.SetValue(CInt(CellKeys.耐火開口部以外_認定書等), If(chk, "■", "□"))

                ' Each exterior-wall fire-time box is copied independently, so more than one can
                ' be ■.
                chk = .GetBoolValue(DocumentBuildingFireKeys.開口部以外_外壁の耐火時間_60分以上)
                exSheet.SetValue(CInt(CellKeys.耐火開口部以外_外壁の耐火時間_60分以上), If(chk, "■", "□"))
                chk = .GetBoolValue(DocumentBuildingFireKeys.開口部以外_外壁の耐火時間_45分以上)
                exSheet.SetValue(CInt(CellKeys.耐火開口部以外_外壁の耐火時間_45分以上), If(chk, "■", "□"))
                chk = .GetBoolValue(DocumentBuildingFireKeys.開口部以外_外壁の耐火時間_20分以上)
                exSheet.SetValue(CInt(CellKeys.耐火開口部以外_外壁の耐火時間_20分以上), If(chk, "■", "□"))
                chk = .GetBoolValue(DocumentBuildingFireKeys.開口部以外_外壁の耐火時間_その他)
                exSheet.SetValue(CInt(CellKeys.耐火開口部以外_外壁の耐火時間_その他), If(chk, "■", "□"))

            End With
            '記載図書
            mountConnectDocument(exSheet, myDocument, DescriptionGroupKeys.グループ1, DescriptionItemKeys.仕上表, CellKeys.耐火開口部_記載図書)
            ' These calls append to the text already in the target cell, one line each. The order
            ' of the calls is the order of the lines in the printed cell.
            mountConnectDocument(exSheet, myDocument, DescriptionGroupKeys.グループ1, DescriptionItemKeys.平面図, CellKeys.耐火開口部_記載図書)
            mountConnectDocument(exSheet, myDocument, DescriptionGroupKeys.グループ1, DescriptionItemKeys.建具表, CellKeys.耐火開口部_記載図書)
            mountConnectDocument(exSheet, myDocument, DescriptionGroupKeys.グループ1, DescriptionItemKeys.その他, CellKeys.耐火開口部_記載図書)
            mountConnectDocument(exSheet, myDocument, DescriptionGroupKeys.グループ1, DescriptionItemKeys.その他2, CellKeys.耐火開口部_記載図書)
            mountConnectDocument(exSheet, myDocument, DescriptionGroupKeys.グループ1, DescriptionItemKeys.その他3, CellKeys.耐火開口部_記載図書)

            ' The second group goes to its own cell in the same append mode. It includes 矩計図 and
            ' 認定書, which the openings list does not mount.
            mountConnectDocument(exSheet, myDocument, DescriptionGroupKeys.グループ2, DescriptionItemKeys.仕上表, CellKeys.耐火開口部以外_記載図書)
            mountConnectDocument(exSheet, myDocument, DescriptionGroupKeys.グループ2, DescriptionItemKeys.平面図, CellKeys.耐火開口部以外_記載図書)
            mountConnectDocument(exSheet, myDocument, DescriptionGroupKeys.グループ2, DescriptionItemKeys.矩計図, CellKeys.耐火開口部以外_記載図書)
            mountConnectDocument(exSheet, myDocument, DescriptionGroupKeys.グループ2, DescriptionItemKeys.認定書, CellKeys.耐火開口部以外_記載図書)
            mountConnectDocument(exSheet, myDocument, DescriptionGroupKeys.グループ2, DescriptionItemKeys.その他, CellKeys.耐火開口部以外_記載図書)
            mountConnectDocument(exSheet, myDocument, DescriptionGroupKeys.グループ2, DescriptionItemKeys.その他2, CellKeys.耐火開口部以外_記載図書)
            mountConnectDocument(exSheet, myDocument, DescriptionGroupKeys.グループ2, DescriptionItemKeys.その他3, CellKeys.耐火開口部以外_記載図書)

        End Sub
        ''' <summary>
        '''     劣化対策等級部分を出力します
        ''' </summary>
        Private Sub partBuildingDeterioration(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet)
            Dim chk As Boolean = False
            Dim myDocument As DocumentBuildingDeterioration
            ' Every value in this method and the mounted drawing list come from the deterioration
            ' document.
            myDocument = _document.BuildingDeterioration
            Dim tmpStr As String = ""

            Dim tmpValue As Integer
            Dim myDocStr As String

            With myDocument
                ' tmpValue is also the selector for the water-cement section below, so it must be
                ' read before the Select Case.
                tmpValue = .GetIntValue(DocumentBuildingDeteriorationKeys.鉄筋_等級)
                exSheet.SetValue(CInt(CellKeys.劣化_等級), If(tmpValue = 0, "", tmpValue.ToString))

                ' From here to the Select Case, each material and cement box is a direct copy with
                ' no dependence on the grade.
                chk = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_認定書等_活用)
                exSheet.SetValue(CInt(CellKeys.劣化_認定書等), If(chk, "■", "□"))

                chk = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート種類_普通コンクリート)
                exSheet.SetValue(CInt(CellKeys.劣化_コンクリート種類_普通コンクリート), If(chk, "■", "□"))
                chk = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート種類_軽量コンクリート)
                exSheet.SetValue(CInt(CellKeys.劣化_コンクリート種類_軽量コンクリート), If(chk, "■", "□"))
                chk = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_セメント種類_普通ポルトラントセメント)
                exSheet.SetValue(CInt(CellKeys.劣化_セメント種類_普通ポルトラントセメント), If(chk, "■", "□"))
                chk = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_セメント種類_フライアッシュセメント)
                exSheet.SetValue(CInt(CellKeys.劣化_セメント種類_フライアッシュセメント), If(chk, "■", "□"))
                chk = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_セメント種類_中庸熱低熱ポルトラントセメント)
                exSheet.SetValue(CInt(CellKeys.劣化_セメント種類_中庸熱低熱ポルトラントセメント), If(chk, "■", "□"))
                chk = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_セメント種類_高炉セメント)
                exSheet.SetValue(CInt(CellKeys.劣化_セメント種類_高炉セメント), If(chk, "■", "□"))
                chk = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_セメント種類_その他のポルトラントセメント)
                exSheet.SetValue(CInt(CellKeys.劣化_セメント種類_その他のポルトラントセメント), If(chk, "■", "□"))


                ' The grade picks the water-cement labels and which stored keys fill the boxes.
                ' Grade 3 uses labels 50％/55％, and grade 2 uses 55％/60％. Any other value,
                ' including 0 or 1, blanks the heading, prints the grade-3 labels, and leaves both
                ' boxes and the cover-thickness box unwritten.
                Select Case tmpValue
                    Case 3
                        exSheet.SetValue(CInt(CellKeys.劣化_水セメント比_等級), "等級３の場合")
                        exSheet.SetValue(CInt(CellKeys.劣化_水セメント比_値1ラベル), "50％以下")
                        exSheet.SetValue(CInt(CellKeys.劣化_水セメント比_値2ラベル), "55％以下")
                        ' Grade 3 reads its own 50以下/55以下 keys. These are separate from the
                        ' grade-2 keys, even though the second label text is the same.
                        chk = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_水セメント比_等級3_50以下)
                        exSheet.SetValue(CInt(CellKeys.劣化_水セメント比_値1以下), If(chk, "■", "□"))
                        chk = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_水セメント比_等級3_55以下)
                        exSheet.SetValue(CInt(CellKeys.劣化_水セメント比_値2以下), If(chk, "■", "□"))
                        chk = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_最小かぶり厚さ_水セメント比に応じたかぶり厚さを確保)
                        exSheet.SetValue(CInt(CellKeys.劣化_最小かぶり厚さ_水セメント比に応じたかぶり厚さを確保), If(chk, "■", "□"))

                    Case 2
                        exSheet.SetValue(CInt(CellKeys.劣化_水セメント比_等級), "等級２の場合")
                        exSheet.SetValue(CInt(CellKeys.劣化_水セメント比_値1ラベル), "55％以下")
                        exSheet.SetValue(CInt(CellKeys.劣化_水セメント比_値2ラベル), "60％以下")

                        ' Grade 2 maps its 55以下 key to the first box and its 60以下 key to the
                        ' second, matching the labels written just above.
                        chk = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_水セメント比_等級2_55以下)
                        exSheet.SetValue(CInt(CellKeys.劣化_水セメント比_値1以下), If(chk, "■", "□"))
                        chk = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_水セメント比_等級2_60以下)
                        exSheet.SetValue(CInt(CellKeys.劣化_水セメント比_値2以下), If(chk, "■", "□"))
                        chk = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_最小かぶり厚さ_水セメント比に応じたかぶり厚さを確保)
                        exSheet.SetValue(CInt(CellKeys.劣化_最小かぶり厚さ_水セメント比に応じたかぶり厚さを確保), If(chk, "■", "□"))

                    Case Else
                        ' No water-cement or cover-thickness boxes are written in this branch.
                        ' Those cells keep their previous content.
                        exSheet.SetValue(CInt(CellKeys.劣化_水セメント比_等級), "")
                        exSheet.SetValue(CInt(CellKeys.劣化_水セメント比_値1ラベル), "50％以下")
                        exSheet.SetValue(CInt(CellKeys.劣化_水セメント比_値2ラベル), "55％以下")
                End Select
                ' From here on, the boxes are copied for every grade, outside the Select Case.
                chk = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_部材の設計配筋_施工誤差を考慮した設計かぶり厚さを設定)
                exSheet.SetValue(CInt(CellKeys.劣化_部材の設計配筋_施工誤差を考慮した設計かぶり厚さを設定), If(chk, "■", "□"))

                ' The three slump options are independent boxes. Nothing here limits how many show
                ' ■.
                chk = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_スランプ_Fq33Nmm2未満スランプ18cm以下)
                exSheet.SetValue(CInt(CellKeys.劣化_コンクリート品質_スランプ_Fq33Nmm2未満スランプ18cm以下), If(chk, "■", "□"))
                chk = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_スランプ_Fq33Nmm2以上スランプ21cm以下)
                exSheet.SetValue(CInt(CellKeys.劣化_コンクリート品質_スランプ_Fq33Nmm2以上スランプ21cm以下), If(chk, "■", "□"))
                chk = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_スランプ_その他フロー値管理等)
                exSheet.SetValue(CInt(CellKeys.劣化_コンクリート品質_スランプ_その他フロー値管理等), If(chk, "■", "□"))

                chk = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_単位水量_185kgm3)
                exSheet.SetValue(CInt(CellKeys.劣化_コンクリート品質_単位水量_185kgm3), If(chk, "■", "□"))
                chk = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_単位水量_その他)
                exSheet.SetValue(CInt(CellKeys.劣化_コンクリート品質_単位水量_その他), If(chk, "■", "□"))

                chk = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_空気量_4_6パーセント)
                exSheet.SetValue(CInt(CellKeys.劣化_コンクリート品質_空気量_4_6パーセント), If(chk, "■", "□"))
                chk = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_空気量_その他)
                exSheet.SetValue(CInt(CellKeys.劣化_コンクリート品質_空気量_その他), If(chk, "■", "□"))
                ' The air-content detail text is written as stored, whether or not the その他 box is
                ' checked.
                myDocStr = .GetValue(DocumentBuildingDeteriorationKeys.鉄筋_コンクリート品質_空気量_その他詳細)
                exSheet.SetValue(CInt(CellKeys.劣化_コンクリート品質_空気量_その他詳細), myDocStr)

                chk = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_施工計画_コンクリートの充填方法等_JASS5_7節8節準拠)
                exSheet.SetValue(CInt(CellKeys.劣化_施工計画_コンクリートの充填方法等_JASS5_7節8節準拠), If(chk, "■", "□"))
                chk = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_施工計画_コンクリートの充填方法等_その他)
                exSheet.SetValue(CInt(CellKeys.劣化_施工計画_コンクリートの充填方法等_その他), If(chk, "■", "□"))
                ' This key has no 劣化_ prefix in CellKeys, but it is written in the same way as the
                ' other boxes.
                chk = .GetBoolValue(DocumentBuildingDeteriorationKeys.鉄筋_その他の構造部材)
                exSheet.SetValue(CInt(CellKeys.鉄筋_その他の構造部材), If(chk, "■", "□"))

            End With

            '記載図書
            Dim idx As Integer = 0
            ' The same row-stacking scheme as the structure lists, starting at offset 0 with その他
            ' texts limited to offsets below 5.
            mountDocument(exSheet, myDocument, DescriptionGroupKeys.グループ1, DescriptionItemKeys.仕様書, CellKeys.劣化_記載図書, idx)
            mountDocument(exSheet, myDocument, DescriptionGroupKeys.グループ1, DescriptionItemKeys.構造図, CellKeys.劣化_記載図書, idx)
            mountOtherDocument(exSheet, myDocument, DescriptionGroupKeys.グループ1, CellKeys.劣化_記載図書, idx, 5)

        End Sub

        ''' <summary>
        '''     記載図書の内容のうち、指定された記載図書が選択されている場合、次の行にマウントします
        ''' </summary>
        ''' <param name="exSheet">マウント先シート</param>
        ''' <param name="docs">目的記載図書</param>
        ''' <param name="GroupKey">記載図書のグループ</param>
        ''' <param name="docKey">目的記載図書項目</param>
        ''' <param name="target">マウント先セルID</param>
        Private Sub mountDocument(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet, _
                                  ByVal docs As SimpleDocumentBase, _
                                  ByVal GroupKey As DescriptionGroupKeys, _
                                  ByVal docKey As DescriptionItemKeys, _
                                  ByVal target As CellKeys, _
                                  ByRef rowOffset As Integer)
            ' The docs indexer returns the group's map of drawing item to stored string. An item
            ' counts as selected only when its string equals "True". The item's enum name is
            ' written at the current row offset, and the shared offset advances by one. An
            ' unselected or missing item leaves the offset alone, so the next item takes the same
            ' row.
            Dim itemList As Dictionary(Of DescriptionItemKeys, String)
            itemList = docs(GroupKey)
            If itemList.ContainsKey(docKey) AndAlso itemList(docKey).ToString = "True" Then
                exSheet.SetValue(CInt(target), rowOffset, 0, docKey.ToString)
                rowOffset += 1
            End If
            itemList = Nothing
        End Sub
        ''' <summary>
        '''     記載図書の内容のうち、「その他」１～３を連続した行にマウントします
        ''' </summary>
        Private Sub mountOtherDocument(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet, _
                                  ByVal docs As SimpleDocumentBase, _
                                  ByVal GroupKey As DescriptionGroupKeys, _
                                  ByVal target As CellKeys, _
                                  ByRef rowOffset As Integer, Optional ByVal maxValue As Integer = 99)
            ' Writes the non-blank その他, その他2 and その他3 texts in that order, each at the current
            ' offset, then advances it. A text is skipped once the offset has reached maxValue.
            ' For example, with maxValue 5 and offset 4, only the first non-blank text is written,
            ' and the offset becomes 5. Every call in this class passes 7 or 5, so the default of
            ' 99 is never used here.
            Dim itemList As Dictionary(Of DescriptionItemKeys, String)
            itemList = docs(GroupKey)
            ' ContainsKey is checked first through AndAlso, so the dictionary lookup only runs for
            ' keys that exist.
            If itemList.ContainsKey(DescriptionItemKeys.その他) AndAlso itemList(DescriptionItemKeys.その他).ToString.Trim.Length > 0 And maxValue > rowOffset Then
                exSheet.SetValue(CInt(target), rowOffset, 0, itemList(DescriptionItemKeys.その他).ToString)
                rowOffset += 1
            End If
            If itemList.ContainsKey(DescriptionItemKeys.その他2) AndAlso itemList(DescriptionItemKeys.その他2).ToString.Trim.Length > 0 And maxValue > rowOffset Then
                exSheet.SetValue(CInt(target), rowOffset, 0, itemList(DescriptionItemKeys.その他2).ToString)
                rowOffset += 1
            End If
            If itemList.ContainsKey(DescriptionItemKeys.その他3) AndAlso itemList(DescriptionItemKeys.その他3).ToString.Trim.Length > 0 And maxValue > rowOffset Then
                exSheet.SetValue(CInt(target), rowOffset, 0, itemList(DescriptionItemKeys.その他3).ToString)
                rowOffset += 1
            End If
            itemList = Nothing
        End Sub

        ''' <summary>
        '''     記載図書の内容のうち、指定された記載図書が選択されている場合にはマウントします
        ''' </summary>
        ''' <param name="exSheet">マウント先シート</param>
        ''' <param name="docs">目的記載図書</param>
        ''' <param name="GroupKey">記載図書のグループ</param>
        ''' <param name="docKey">目的記載図書項目</param>
        ''' <param name="target">マウント先セルID</param>
        Private Sub mountConnectDocument(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet, _
                                        ByVal docs As SimpleDocumentBase, _
                                        ByVal GroupKey As DescriptionGroupKeys, _
                                        ByVal docKey As DescriptionItemKeys, _
                                        ByVal target As CellKeys)
            ' Reads the cell's current text so new entries are appended instead of replacing it.
            ' Across repeated calls on one target, the cell collects a line-separated list.
            Dim tmpStr As String = exSheet.GetValue(CInt(target)).ToString
            Select Case docKey
                ' The その他 keys hold free text, so any non-blank value is appended as written.
                Case DescriptionItemKeys.その他, DescriptionItemKeys.その他2, DescriptionItemKeys.その他3
                    Dim itemList As Dictionary(Of DescriptionItemKeys, String): itemList = docs(GroupKey)
                    If itemList.ContainsKey(docKey) AndAlso itemList(docKey).ToString.Trim.Length > 0 Then
                        ' A line break is added only when the cell already has non-blank text. If
                        ' the cell is empty and 仕上表 is selected, it becomes "仕上表"; a later
                        ' selected 平面図 adds a line break and "平面図".
                        If tmpStr.Trim <> "" Then tmpStr = tmpStr & vbCrLf
                        tmpStr = tmpStr & itemList(docKey).ToString
                        exSheet.SetValue(CInt(target), tmpStr)
                    End If
                    itemList = Nothing
                Case Else
                    Dim itemList As Dictionary(Of DescriptionItemKeys, String): itemList = docs(GroupKey)
                    ' The other keys act as flags: only a stored "True" appends the item's enum
                    ' name. The cell is rewritten only when something was appended.
                    If itemList.ContainsKey(docKey) AndAlso itemList(docKey).ToString = "True" Then
                        If tmpStr.Trim <> "" Then tmpStr = tmpStr & vbCrLf
                        tmpStr = tmpStr & docKey.ToString
                        exSheet.SetValue(CInt(target), tmpStr)
                    End If
                    itemList = Nothing
            End Select

        End Sub

        #End Region

    End Class
End Namespace
