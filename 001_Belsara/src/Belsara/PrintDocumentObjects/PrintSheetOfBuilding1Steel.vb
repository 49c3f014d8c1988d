' Fills a virtual Excel sheet for the first page of a steel-structure building form from three
' sections of the inherited _document: structure, fire resistance and deterioration.
' UpdateVirtualExcelSheet writes the header and footer first, then the structure and fire parts
' unless the sheet is a sub-type, and always the deterioration part last. Each part reads flags,
' grades and text from its section and writes them to cells addressed by the private CellKeys
' enum. Flags become "■" or "□", and a grade of 0 becomes an empty cell. Lists of supporting
' documents go through three helpers: mountDocument and mountOtherDocument stack entries downward
' through a shared ByRef row offset, while mountConnectDocument appends lines into one cell, so
' the order of the calls sets the order of the entries.
Imports Belsara.DocumentObjects

Namespace Belsara.PrintDocumentObjects
    '*********************************************************************
    'df第一面
    '*********************************************************************
    <Serializable()> _
    Public Class PrintSheetOfBuilding1Steel
        Inherits PrintSheetBase

        ''' <summary>
        ''' Set only by the constructor. When True, SheetName returns the sub-type title and
        ''' UpdateVirtualExcelSheet writes only the deterioration part.
        ''' </summary>
        Private _isSubType As Boolean = False                   '鉄骨展開用
        ''' <summary>
        ''' Keeps the document object given to the constructor so that BookBase can return it.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase
        ''' <summary>
        ''' Passes the document and page number to the base class, then stores the same document and
        ''' the sub-type flag for later use by BookBase, SheetName and UpdateVirtualExcelSheet.
        ''' </summary>
        Public Sub New(ByVal printDocumentOfbuilding As PrintDocumentBase, ByVal pageNumber As PageNumber, ByVal isSubType As Boolean)
            MyBase.New(printDocumentOfbuilding, pageNumber)
            _isSubType = isSubType
            _parentBookObject = printDocumentOfbuilding
        End Sub
        ''' <summary>
        ''' Returns the document object stored by the constructor, so the sheet reports the same
        ''' book it was built with.
        ''' </summary>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property
#Region "プロパティー"
        Private _sheetName As String = ""
        ''' <summary>
        ''' The title depends only on _isSubType: the sub-type flag picks the "住棟一部" title, and any
        ''' other case gets the plain "住棟" title.
        ''' </summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get

                If _isSubType Then
                    Return "第一面【S造】住棟一部"
                Else
                    Return "第一面【S造】住棟"
                End If
            End Get
        End Property
#End Region
        ''' <summary>
        ''' Writes the header and footer before any body cells. The structure and fire parts then
        ''' run only for a full sheet, and the deterioration part runs in every case. The shown code
        ''' always returns True.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            MyBase.HeaderFooterWrite(exSheet)
            ' For a sub-type sheet the structure and fire cells are not written at all. They keep
            ' whatever the sheet held before this call.
            If Not _isSubType Then
                Me.partBuildingStructure(exSheet)
                Me.partBuildingFire(exSheet)
            End If
            Me.partBuildingDeterioration(exSheet)
            Return True
        End Function

#Region "partBuildingStructure　構造記載事項"
        ''' <summary>
        ''' Writes the structure block. It covers seismic, wind and snow grades, ground and
        ''' foundation data, and three stacked document lists. It reads the section exposed as
        ''' BuildingStructureReinforceConcrete, and every value comes from that one section.
        ''' </summary>
        Private Sub partBuildingStructure(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet)

            Dim intValue As Integer
            Dim BoolValue As Boolean = False
            Dim docSk As Belsara.DocumentObjects.DocumentBuildingStructure
            Dim rowOffset As Integer
            Dim checkMark As String = ""
            Dim bstrValue As String = ""
            ' docSk keeps the section for the document-list calls at the end of the method,
            ' because the working alias bsk is set to Nothing before those calls run.
            docSk = Me._document.BuildingStructureReinforceConcrete

            Dim bsk As Belsara.DocumentObjects.DocumentBuildingStructure = docSk
            '第一面：構造
            '耐震性
            '① (1)-1 地震に対する倒壊等の防止に関すること
            'an e↓82 [（構造計算による場合）] e↓972“Ｓ造”のみ「鉄骨の防錆、木材の防腐・防蟻」の次に記載。

            '免震建築物チェック有り時等級「免震」を記載、等級数はm←82の分類17のm←977等級数
            'an a↓82～ （構造計算による場合を除く。）
            '1100

            BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物)

            ' For a base-isolated building the collapse-prevention grade is left blank and the
            ' "not evaluated" box is ticked. Otherwise the stored grade is printed and the box is
            ' cleared. A stored 0 prints as an empty cell, so grade 2 shows "2" and grade 0 shows
            ' "".
            If BoolValue Then
                exSheet.SetValue(CellKeys.構造耐震_倒壊等防止_等級, "")
                exSheet.SetValue(CellKeys.構造耐震_倒壊等防止_評価対象外, "■")                             '評価対象外
            Else
                intValue = bsk.GetIntValue(DocumentBuildingStructureKeys.その他_耐震倒壊_等級)
                If intValue = 0 Then
                    exSheet.SetValue(CellKeys.構造耐震_倒壊等防止_等級, "")
                Else
                    exSheet.SetValue(CellKeys.構造耐震_倒壊等防止_等級, intValue.ToString)
                End If
                exSheet.SetValue(CellKeys.構造耐震_倒壊等防止_評価対象外, "□")                             '評価対象外
            End If

            '1110
            BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.その他_耐震倒壊_認定書等の活用)
            ' Each flag below follows the same pattern: True becomes "■" and False becomes "□".
            ' IIf evaluates both branches, which is harmless here because both are constants.
            exSheet.SetValue(CellKeys.構造耐震_倒壊等防止_認定書等, IIf(BoolValue, "■", "□")) '認定書等の活用
            '1120
            BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_限界耐力計算)
            exSheet.SetValue(CellKeys.構造耐震_倒壊等防止_限界耐力計算, IIf(BoolValue, "■", "□")) '限界耐力計算
            '1121
            BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_保有水平耐力計算_ルート3)
            exSheet.SetValue(CellKeys.構造耐震_倒壊等防止_保有水平耐力計算, IIf(BoolValue, "■", "□")) '保有水平耐力計算
            '1122
            BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_許容応力度等計算_ルート2)
            exSheet.SetValue(CellKeys.構造耐震_倒壊等防止_許容応力度等計算, IIf(BoolValue, "■", "□")) '許容応力度等計算
            '1123
            BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_許容応力度計算_ルート1)
            exSheet.SetValue(CellKeys.構造耐震_倒壊等防止_許容応力度計算, IIf(BoolValue, "■", "□")) '許容応力度計算
            '1124
            BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_その他の計算方法)
            exSheet.SetValue(CellKeys.構造耐震_倒壊等防止_その他の計算方法, IIf(BoolValue, "■", "□")) 'その他の計算した場合
            '1125
            BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_大臣認定書の活用)
            exSheet.SetValue(CellKeys.構造耐震_倒壊等防止_大臣認定書の活用, IIf(BoolValue, "■", "□")) '大臣認定書の活用

            '1200

            BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物)

            ' Damage prevention follows the same rule as collapse prevention. The base-isolation
            ' flag blanks the grade and ticks its own "not evaluated" box, and a grade of 0 is
            ' written as an empty cell.
            If BoolValue Then
                exSheet.SetValue(CellKeys.構造耐震_損傷防止, "")
                exSheet.SetValue(CellKeys.構造耐震_評価対象外, "■")                             '評価対象外
            Else
                intValue = bsk.GetIntValue(DocumentBuildingStructureKeys.その他_耐震損傷_等級)
                If intValue = 0 Then
                    exSheet.SetValue(CellKeys.構造耐震_損傷防止, "")
                Else
                    exSheet.SetValue(CellKeys.構造耐震_損傷防止, intValue.ToString) 'an　s↓981最も低い等級を記載？　a81の分類２
                End If
                exSheet.SetValue(CellKeys.構造耐震_評価対象外, "□")                             '評価対象外
            End If
            '2) (1)-2  地震に対する損傷の防止に関すること
            'an　s↓971構造形式が「免震建築物」でｙesの場合「免震」を記載
            '1310

            BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物)
            ' Writes the base-isolation checkbox into the key cell. The next line then writes the
            ' label "免震" at offsets 1 and 0 from the same key.
            exSheet.SetValue(CellKeys.構造その他_免震, IIf(BoolValue, "■", "□")) '免震建築物
            exSheet.SetValue(CellKeys.構造その他_免震, 1, 0, "免震")

            BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.構造躯体_その他)
            exSheet.SetValue(CellKeys.構造その他_その他, IIf(BoolValue, "■", "□"))
            exSheet.SetValue(CellKeys.構造その他_その他, 1, 0, "その他")
            '1330
            BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.免震_免震建築物_平成12年建設省告示)
            exSheet.SetValue(CellKeys.構造その他_免震建築物, IIf(BoolValue, "■", "□")) '建設省告示
            '1331
            BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.免震_免震建築物_大臣認定書の活用)
            exSheet.SetValue(CellKeys.構造その他_免震建築物_大臣認定書の活用, IIf(BoolValue, "■", "□")) '大臣認定書の活用
            '1332
            BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.免震_免震建築物_その他)
            exSheet.SetValue(CellKeys.構造その他_免震建築物_その他, IIf(BoolValue, "■", "□")) 'その他
            '1340
            BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.免震_免震建築物_免震層及び免震材料の維持管理に関する図書の作成)
            exSheet.SetValue(CellKeys.構造その他_免震建築物_図書の作成, IIf(BoolValue, "■", "□")) '維持管理計画作成図書
            '耐風性
            '3)  耐風等級
            'an s↓972「Ｓ造」のみ「鉄骨の防錆、木材の防腐・防蟻」⇒「住宅の維持管理・更新への配慮」⇒「耐風性」
            'an s↓972RC,SRC,木造とS造共用（S造の枠の幅を広げＳ造にて記載）
            '1400
            BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物)
            ' The wind grade comes from the isolation-specific key when the building is
            ' base-isolated, and from the ordinary key otherwise. Both keys target the same cell,
            ' and 0 gives an empty cell in either branch.
            If BoolValue Then
                intValue = bsk.GetIntValue(DocumentBuildingStructureKeys.免震_耐風_等級)
                If intValue = 0 Then
                    exSheet.SetValue(CellKeys.構造耐風_等級, "")
                Else
                    exSheet.SetValue(CellKeys.構造耐風_等級, intValue.ToString) 'an　s↓981最も低い等級を記載？　a81の分類２
                End If
            Else
                intValue = bsk.GetIntValue(DocumentBuildingStructureKeys.その他_耐風_等級)
                If intValue = 0 Then
                    exSheet.SetValue(CellKeys.構造耐風_等級, "")
                Else
                    exSheet.SetValue(CellKeys.構造耐風_等級, intValue.ToString) 'an　s↓981最も低い等級を記載？　a81の分類２
                End If
            End If
            '耐積雪性
            '4) ①　耐雪等級/評価対象外
            'an s↓972「Ｓ造」のみ「鉄骨の防錆、木材の防腐・防蟻」⇒「住宅の維持管理・更新への配慮」⇒「耐積雪性」
            '制約条件etc（js977）等級の数字/評価対象外
            '1500
            BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物)
            ' Snow follows the same choice as wind. Both the grade and the "not applicable" flag
            ' are taken from the base-isolated keys or from the ordinary keys, so they always come
            ' from the same source.
            If BoolValue Then
                intValue = bsk.GetIntValue(DocumentBuildingStructureKeys.免震_耐積雪_等級)
                If intValue = 0 Then
                    exSheet.SetValue(CellKeys.構造耐積雪_等級, "")
                Else
                    exSheet.SetValue(CellKeys.構造耐積雪_等級, intValue.ToString) 'an　s↓981最も低い等級を記載？　a81の分類２
                End If
                BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.免震_耐積雪_該当なし) 'an s↓972ラベルのモデル名をm←977「その他_耐雪_該当なし」に変更
                exSheet.SetValue(CellKeys.構造耐積雪_評価対象外, IIf(BoolValue, "■", "□")) '評価対象外
            Else
                intValue = bsk.GetIntValue(DocumentBuildingStructureKeys.その他_耐積雪_等級)
                If intValue = 0 Then
                    exSheet.SetValue(CellKeys.構造耐積雪_等級, "")
                Else
                    exSheet.SetValue(CellKeys.構造耐積雪_等級, intValue.ToString) 'an　s↓981最も低い等級を記載？　a81の分類２
                End If
                BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.その他_耐積雪_該当なし) 'an s↓972ラベルのモデル名をm←977「その他_耐雪_該当なし」に変更
                exSheet.SetValue(CellKeys.構造耐積雪_評価対象外, IIf(BoolValue, "■", "□")) '評価対象外
            End If

            '地盤
            '5)  地盤・基礎
            '機能
            '5① 地盤の許容応力度
            '1610
            BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.地盤基礎_地盤の許容応力度)
            ' The ticked allowable-stress flag and its value are written independently. The value
            ' string is copied as stored, with no formatting and no check against the flag.
            exSheet.SetValue(CellKeys.構造地盤_地盤の許容応力度, IIf(BoolValue, "■", "□")) '地盤の許容応力度
            '1611
            exSheet.SetValue(CellKeys.構造地盤_地盤の許容応力度KNM, bsk.GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_許容応力度))

            '1640
            BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.地盤基礎_杭状改良地盤)
            exSheet.SetValue(CellKeys.構造地盤_杭状改良地盤, IIf(BoolValue, "■", "□")) '杭状改良地盤
            '杭状改良_許容応力度
            BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_許容支持力度_選択)
            exSheet.SetValue(CellKeys.構造地盤_杭状改良地盤_許容支持力度_チェック, IIf(BoolValue, "■", "□"))
            ' The raw stored text of the allowable bearing strength is written even when its
            ' selection box above is cleared.
            exSheet.SetValue(CellKeys.構造地盤_杭状改良地盤_許容支持力度, bsk.GetValue(DocumentBuildingStructureKeys.杭状改良地盤_許容支持力度))
            'js980杭状改良地盤_許容支持力度の次の改良複合地盤_許容応力度を削除
            '杭状改良_許容支持力
            BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_許容支持力_選択)
            exSheet.SetValue(CellKeys.構造地盤_杭状改良地盤_許容支持力_チェック, IIf(BoolValue, "■", "□"))
            exSheet.SetValue(CellKeys.構造地盤_杭状改良地盤_許容支持力, bsk.GetValue(DocumentBuildingStructureKeys.杭状改良地盤_許容支持力))

            '5③ 杭の許容支持力kN/本
            'an　s↓972分類の追加：Ｐ構造地盤_地盤の調査方法等　下の行に
            '1620
            BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.地盤基礎_杭の許容支持力)
            ' The pile value comes from the section's PileUnderPinValue property rather than from
            ' GetValue with a key.
            exSheet.SetValue(CellKeys.構造地盤_杭の許容支持力, IIf(BoolValue, "■", "□")) '杭の許容支持力
            '1621
            exSheet.SetValue(CellKeys.構造地盤_杭の許容支持力KN本, bsk.PileUnderPinValue)

            ' Builds the survey-method text from up to two stored enum codes. A code that fails
            ' Integer.TryParse, such as empty or non-numeric text, adds nothing. The その他 member is
            ' replaced by its free text, and any other member by its enum name. "、" is inserted
            ' only when text is already present. For example, a first code naming some member and
            ' a second code of その他 with text "X" give "member、X".
            checkMark = ""
            Dim enumIntValue As Integer = 0
            If Integer.TryParse(bsk.GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤調査方法等), enumIntValue) Then
                Dim enumValue As Belsara.FixedDataObjects.BuildingStructureGroundSurveyMethodTypeKeys = enumIntValue
                If enumValue = FixedDataObjects.BuildingStructureGroundSurveyMethodTypeKeys.その他 Then
                    checkMark &= bsk.GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤調査方法等_その他)
                Else
                    checkMark &= enumValue.ToString
                End If
            End If

            ' Resets the parse target before the second slot. TryParse overwrites it anyway, but
            ' the reset keeps each slot independent of the first.
            enumIntValue = 0
            If Integer.TryParse(bsk.GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤調査方法等2), enumIntValue) Then
                Dim enumValue As Belsara.FixedDataObjects.BuildingStructureGroundSurveyMethodTypeKeys = enumIntValue
                If enumValue = FixedDataObjects.BuildingStructureGroundSurveyMethodTypeKeys.その他 Then
                    checkMark &= (If(checkMark = "", "", "、")) & bsk.GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤調査方法等_その他2)
                Else
                    checkMark &= (If(checkMark = "", "", "、")) & enumValue.ToString
                End If
            End If
            exSheet.SetValue(CellKeys.構造地盤_地盤調査方法等, checkMark) 'an　s↓972分類の追加：Ｐ構造地盤_地盤の調査方法等　下の行に

            'an　s↓976JS897に基づき修正　border線名「構造地盤_地盤の許容応力度KNM」～「構造地盤_地盤調査方法等」に罫線が入る
            checkMark = ""
            ' Ground improvement has four slots: two plain slots and two pile-improved slots. Each
            ' slot that is non-blank ticks the box at once, then appends its method text with the
            ' same その他 and "、" rules as the survey methods.
            bstrValue = bsk.GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法)
            If bstrValue.Trim <> "" Then
                exSheet.SetValue(CellKeys.構造地盤_地盤改良有, "■")
                enumIntValue = 0
                If Integer.TryParse(bsk.GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法), enumIntValue) Then
                    Dim enumValue As Belsara.FixedDataObjects.BuildingStructureGroundImproveMethodTypeKeys = enumIntValue
                    If enumValue = FixedDataObjects.BuildingStructureGroundImproveMethodTypeKeys.その他 Then
                        checkMark &= bsk.GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法_その他)
                    Else
                        checkMark &= enumValue.ToString
                    End If
                End If
            End If
            bstrValue = bsk.GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法2)
            If bstrValue.Trim <> "" Then
                exSheet.SetValue(CellKeys.構造地盤_地盤改良有, "■")
                enumIntValue = 0
                If Integer.TryParse(bsk.GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法2), enumIntValue) Then
                    Dim enumValue As Belsara.FixedDataObjects.BuildingStructureGroundImproveMethodTypeKeys = enumIntValue
                    If enumValue = FixedDataObjects.BuildingStructureGroundImproveMethodTypeKeys.その他 Then
                        checkMark &= (If(checkMark = "", "", "、")) & bsk.GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法_その他2)
                    Else
                        checkMark &= (If(checkMark = "", "", "、")) & enumValue.ToString
                    End If
                End If
            End If
            bstrValue = bsk.GetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法)
            If bstrValue.Trim <> "" Then
                exSheet.SetValue(CellKeys.構造地盤_地盤改良有, "■")
                enumIntValue = 0
                If Integer.TryParse(bsk.GetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法), enumIntValue) Then
                    Dim enumValue As Belsara.FixedDataObjects.BuildingStructureGroundImproveMethodTypeKeys = enumIntValue
                    If enumValue = FixedDataObjects.BuildingStructureGroundImproveMethodTypeKeys.その他 Then
                        checkMark &= (If(checkMark = "", "", "、")) & bsk.GetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法_その他)
                    Else
                        checkMark &= (If(checkMark = "", "", "、")) & enumValue.ToString
                    End If
                End If
            End If
            bstrValue = bsk.GetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法2)
            If bstrValue.Trim <> "" Then
                exSheet.SetValue(CellKeys.構造地盤_地盤改良有, "■")
                enumIntValue = 0
                If Integer.TryParse(bsk.GetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法2), enumIntValue) Then
                    Dim enumValue As Belsara.FixedDataObjects.BuildingStructureGroundImproveMethodTypeKeys = enumIntValue
                    If enumValue = FixedDataObjects.BuildingStructureGroundImproveMethodTypeKeys.その他 Then
                        checkMark &= (If(checkMark = "", "", "、")) & bsk.GetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法_その他2)
                    Else
                        checkMark &= (If(checkMark = "", "", "、")) & enumValue.ToString
                    End If
                End If
            End If

            ' This final write decides the box. A slot that was non-blank but not numeric ticked
            ' the box earlier yet added no text, so in that case the box ends as "□".
            If checkMark.Trim.Length > 0 Then
                exSheet.SetValue(CellKeys.構造地盤_地盤改良有, "■")
            Else
                exSheet.SetValue(CellKeys.構造地盤_地盤改良有, "□")
            End If
            ' Writes the joined method names, for example "A、B" when two slots parsed. The cell is
            ' empty when no slot produced text.
            exSheet.SetValue(CellKeys.構造地盤_地盤改良有_方法, checkMark)

            'state判定で表の構造判定（ⅰまたはⅱ)
            'js981jan jsの前提条件（ⅰまたは if(等級を保存)の場合／制約条件（ⅰまたはⅱ）で判定）
            ' state["構造２面：地盤改良方法／基礎／base／直接基礎／構造方法／鉄筋コンクリート造"]=="true"
            '  ||state["構造２面：その他１／基礎／base／直接基礎／構造方法／鉄筋コンクリート造"]=="True"
            '   ||state["構造２面：その他２／基礎／base／直接基礎／構造方法／鉄筋コンクリート造"]=="True"

            If bsk.GetBoolValue(DocumentBuildingStructureKeys.地盤基礎_地盤の許容応力度) Then
                ' When the ground allowable-stress option is ticked, the foundation method and
                ' form boxes come from the plain direct-foundation keys. Otherwise the same cells
                ' are filled from the pile-improved-ground versions of those keys. Either way
                ' every box in this group is written.
                BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.直接基礎_構造方法_鉄筋コンクリート造)
                exSheet.SetValue(CellKeys.構造基礎_基礎の構造方法_鉄筋コンクリート造, IIf(BoolValue, "■", "□")) '鉄筋コンクリート
                BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.直接基礎_構造方法_その他)
                exSheet.SetValue(CellKeys.構造基礎_基礎の構造方法_その他, IIf(BoolValue, "■", "□"))
                exSheet.SetValue(CellKeys.構造基礎_基礎の構造方法_その他内容, bsk.GetValue(DocumentBuildingStructureKeys.直接基礎_構造方法_その他_内容)) 'その他
                BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.直接基礎_形式_布基礎)
                exSheet.SetValue(CellKeys.構造基礎_基礎の形式_布基礎, IIf(BoolValue, "■", "□")) '布基礎
                BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.直接基礎_形式_べた基礎)
                exSheet.SetValue(CellKeys.構造基礎_基礎の形式_べた基礎, IIf(BoolValue, "■", "□")) 'べた基礎
                BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.直接基礎_形式_独立基礎)
                exSheet.SetValue(CellKeys.構造基礎_基礎の形式_独立基礎, IIf(BoolValue, "■", "□")) '独立基礎
                BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.直接基礎_形式_その他)
                exSheet.SetValue(CellKeys.構造基礎_基礎の形式_その他, IIf(BoolValue, "■", "□")) 'その他
                exSheet.SetValue(CellKeys.構造基礎_基礎の形式_その他内容, bsk.GetValue(DocumentBuildingStructureKeys.直接基礎_形式_その他_内容))
            Else
                '  || if(直接基礎が不明の場合は主パネル非表示なのでstate直接基礎の状態は判断しない)
                'js1030
                BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_構造方法_鉄筋コンクリート造)
                ' Mirror of the branch above, with the keys taken from the pile-improved-ground
                ' variants. The cell targets are identical, so only the data source changes.
                exSheet.SetValue(CellKeys.構造基礎_基礎の構造方法_鉄筋コンクリート造, IIf(BoolValue, "■", "□")) '鉄筋コンクリート

                BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_構造方法_その他)
                exSheet.SetValue(CellKeys.構造基礎_基礎の構造方法_その他, IIf(BoolValue, "■", "□"))
                exSheet.SetValue(CellKeys.構造基礎_基礎の構造方法_その他内容, bsk.GetValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_構造方法_その他_内容)) 'その他
                BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_布基礎)
                exSheet.SetValue(CellKeys.構造基礎_基礎の形式_布基礎, IIf(BoolValue, "■", "□")) '布基礎
                BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_べた基礎)
                exSheet.SetValue(CellKeys.構造基礎_基礎の形式_べた基礎, IIf(BoolValue, "■", "□")) 'べた基礎
                BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_独立基礎)
                exSheet.SetValue(CellKeys.構造基礎_基礎の形式_独立基礎, IIf(BoolValue, "■", "□")) '独立基礎
                BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_その他)
                exSheet.SetValue(CellKeys.構造基礎_基礎の形式_その他, IIf(BoolValue, "■", "□")) 'その他
                exSheet.SetValue(CellKeys.構造基礎_基礎の形式_その他内容, bsk.GetValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_その他_内容))
            End If

            ' Pile details are shown only when the pile bearing option is ticked. Otherwise both
            ' pile-type boxes are cleared, and the diameter and length cells are not written.
            If bsk.GetBoolValue(DocumentBuildingStructureKeys.地盤基礎_杭の許容支持力) Then
                BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.杭基礎_杭種_支持杭)
                exSheet.SetValue(CellKeys.構造基礎_杭基礎_支持杭, IIf(BoolValue, "■", "□")) '支持杭
                BoolValue = bsk.GetBoolValue(DocumentBuildingStructureKeys.杭基礎_杭種_摩擦杭)
                exSheet.SetValue(CellKeys.構造基礎_杭基礎_摩擦杭, IIf(BoolValue, "■", "□")) '摩擦杭
                ' Diameter and length come from dedicated properties of the section, not from
                ' GetValue with a key.
                exSheet.SetValue(CellKeys.構造基礎_杭基礎_杭径, bsk.PileDiameterValue)
                exSheet.SetValue(CellKeys.構造基礎_杭基礎_杭長, bsk.PileLengthValue)
            Else
                exSheet.SetValue(CellKeys.構造基礎_杭基礎_支持杭, "□")
                exSheet.SetValue(CellKeys.構造基礎_杭基礎_摩擦杭, "□")
            End If
            ' Only the alias is cleared. docSk still refers to the section, and the document-list
            ' helpers below need it.
            bsk = Nothing

            'can　an　s↓976'構造耐震記載図書 // add start //
            rowOffset = 0
            ' rowOffset is shared by reference across this block. Each ticked standard document
            ' writes one row and moves the offset down one. The free-text entries are then added
            ' only while the offset is below 7. With all four standard items ticked the offset is
            ' 4, so at most three other entries fit.
            mountDocument(exSheet, docSk, DescriptionGroupKeys.グループ1, DescriptionItemKeys.仕様書, CellKeys.構造耐震_記載図書, rowOffset)
            mountDocument(exSheet, docSk, DescriptionGroupKeys.グループ1, DescriptionItemKeys.構造図, CellKeys.構造耐震_記載図書, rowOffset)
            mountDocument(exSheet, docSk, DescriptionGroupKeys.グループ1, DescriptionItemKeys.計算書, CellKeys.構造耐震_記載図書, rowOffset)
            mountDocument(exSheet, docSk, DescriptionGroupKeys.グループ1, DescriptionItemKeys.認定書_基準法, CellKeys.構造耐震_記載図書, rowOffset)
            mountOtherDocument(exSheet, docSk, DescriptionGroupKeys.グループ1, CellKeys.構造耐震_記載図書, rowOffset, 7)
            'can　an　s↓976'構造耐震記載図書 // add end //

            'can　an　s↓676'構造地盤記載図書 // add start //
            rowOffset = 0
            ' A new block starts again at offset 0 in its own cell. Two standard items plus three
            ' free-text slots can reach at most 5 rows, which the limit of 5 also allows.
            mountDocument(exSheet, docSk, DescriptionGroupKeys.グループ2, DescriptionItemKeys.仕様書, CellKeys.構造地盤_記載図書, rowOffset)
            mountDocument(exSheet, docSk, DescriptionGroupKeys.グループ2, DescriptionItemKeys.調査書, CellKeys.構造地盤_記載図書, rowOffset)
            mountOtherDocument(exSheet, docSk, DescriptionGroupKeys.グループ2, CellKeys.構造地盤_記載図書, rowOffset, 5)
            'can　an　s↓676'構造地盤記載図書 // add end //

            'can　an　s↓976'構造基礎記載図書 // add start //
            rowOffset = 0
            ' Foundation document list, with the same stacking rule as above. Up to two standard
            ' rows are written, then free-text rows while the offset is below 5.
            mountDocument(exSheet, docSk, DescriptionGroupKeys.グループ3, DescriptionItemKeys.仕様書, CellKeys.構造基礎_記載図書, rowOffset)
            mountDocument(exSheet, docSk, DescriptionGroupKeys.グループ3, DescriptionItemKeys.構造図, CellKeys.構造基礎_記載図書, rowOffset)
            mountOtherDocument(exSheet, docSk, DescriptionGroupKeys.グループ3, CellKeys.構造基礎_記載図書, rowOffset, 5)
            'can　an　s↓976'構造基礎記載図書 // add end //

        End Sub
        ''' <summary>
        ''' Integer cell keys passed to ExcelSheet.SetValue. The names group them by section:
        ''' structure keys in the 1000s, fire keys in the 2500s and 2600s, deterioration keys in the
        ''' 3000s. The values match the numeric markers in the method bodies. Changing a value
        ''' redirects writes to a different cell.
        ''' </summary>
        Private Enum CellKeys As Integer
            '構造１面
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

            劣化_構造躯体_一般部_鋼材の厚さに応じた防錆措置 = 3120
            劣化_構造躯体_一般部_その他 = 3121

            劣化_構造躯体_柱脚部_鋼材の厚さに応じた防錆措置 = 3122
            劣化_構造躯体_柱脚部_その他 = 3123

            劣化_構造躯体_その他_鋼材の厚さに応じた防錆措置 = 3124
            劣化_構造躯体_その他_その他 = 3125

            劣化_床下防湿措置_防湿方法_コンクリート = 3141
            劣化_床下防湿措置_防湿方法_防湿フィルム = 3142
            劣化_床下防湿措置_防湿方法_その他 = 3143
            劣化_床下換気措置_換気措置 = 3150
            劣化_床下換気措置_換気措置_換気口 = 3151
            劣化_床下換気措置_換気措置_ねこ土台 = 3152
            劣化_床下換気措置_換気措置_その他 = 3153
            劣化_床下換気措置_基礎断熱工法 = 3160

            劣化_小屋裏換気_小屋裏有り = 3170
            劣化_小屋裏換気_小屋裏無し = 3171

            鉄骨_その他の構造部材 = 3180

            劣化_記載図書グループ1 = 3190
            劣化_記載図書グループ2 = 3290
            劣化_記載図書グループ3 = 3390
        End Enum

#End Region

#Region "partBuildingFire　耐火記載事項"
        ''' <summary>
        ''' Writes the fire-resistance block for openings and for parts other than openings, then
        ''' appends their document lists into single cells. Grades and flags come from the
        ''' BuildingFire section of the inherited document.
        ''' </summary>
        Private Sub partBuildingFire(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet)
            Dim BoolValue As Boolean = False
            Dim docSk As Belsara.DocumentObjects.DocumentBuildingFire
            Dim checkMark As String = ""
            docSk = Me._document.BuildingFire

            Dim intValue As Integer

            Dim bsk As Belsara.DocumentObjects.DocumentBuildingFire = docSk

            '開口等級
            '2500
            BoolValue = bsk.GetBoolValue(DocumentBuildingFireKeys.開口部_該当なし)
            ' When "not applicable" is ticked, the grade cell is not written at all. Otherwise a
            ' grade of 0 becomes an empty cell. The fire-time boxes that follow are written in
            ' every case.
            exSheet.SetValue(CellKeys.耐火開口部_該当なし, IIf(BoolValue, "■", "□"))
            If Not BoolValue Then
                intValue = bsk.GetIntValue(DocumentBuildingFireKeys.開口部_等級)
                exSheet.SetValue(CellKeys.耐火開口部_等級, IIf(intValue = 0, "", intValue.ToString))
            End If
            BoolValue = bsk.GetBoolValue(DocumentBuildingFireKeys.開口部_耐火時間_60分以上)
            exSheet.SetValue(CellKeys.耐火開口部_耐火時間_60分以上, IIf(BoolValue, "■", "□"))
            BoolValue = bsk.GetBoolValue(DocumentBuildingFireKeys.開口部_耐火時間_20分以上)
            exSheet.SetValue(CellKeys.耐火開口部_耐火時間_20分以上, IIf(BoolValue, "■", "□"))
            BoolValue = bsk.GetBoolValue(DocumentBuildingFireKeys.開口部_耐火時間_その他)
            exSheet.SetValue(CellKeys.耐火開口部_耐火時間_その他, IIf(BoolValue, "■", "□"))

            '2600        
            BoolValue = bsk.GetBoolValue(DocumentBuildingFireKeys.開口部以外_該当なし)
            ' Same rule for parts other than openings. The external-wall grade is written only
            ' when "not applicable" is False, and 0 shows as blank.
            exSheet.SetValue(CellKeys.耐火開口部以外_該当なし, IIf(BoolValue, "■", "□"))
            If Not BoolValue Then
                intValue = bsk.GetIntValue(DocumentBuildingFireKeys.開口部以外_外壁_等級)
                exSheet.SetValue(CellKeys.耐火開口部以外_等級, IIf(intValue = 0, "", intValue.ToString))
            End If
            BoolValue = bsk.GetBoolValue(DocumentBuildingFireKeys.開口部以外_認定書等_活用)
            exSheet.SetValue(CellKeys.耐火開口部以外_認定書等, IIf(BoolValue, "■", "□"))
            BoolValue = bsk.GetBoolValue(DocumentBuildingFireKeys.開口部以外_外壁の耐火時間_60分以上)
            exSheet.SetValue(CellKeys.耐火開口部以外_外壁の耐火時間_60分以上, IIf(BoolValue, "■", "□"))
            BoolValue = bsk.GetBoolValue(DocumentBuildingFireKeys.開口部以外_外壁の耐火時間_45分以上)
            exSheet.SetValue(CellKeys.耐火開口部以外_外壁の耐火時間_45分以上, IIf(BoolValue, "■", "□"))
            BoolValue = bsk.GetBoolValue(DocumentBuildingFireKeys.開口部以外_外壁の耐火時間_20分以上)
            exSheet.SetValue(CellKeys.耐火開口部以外_外壁の耐火時間_20分以上, IIf(BoolValue, "■", "□"))
            BoolValue = bsk.GetBoolValue(DocumentBuildingFireKeys.開口部以外_外壁の耐火時間_その他)
            exSheet.SetValue(CellKeys.耐火開口部以外_外壁の耐火時間_その他, IIf(BoolValue, "■", "□"))

            bsk = Nothing

            'can　an　s↓676書誌グループ追加 // add start //
            '2590
            mountConnectDocument(exSheet, docSk, DescriptionGroupKeys.グループ1, DescriptionItemKeys.仕上表, CellKeys.耐火開口部_記載図書)
            ' Each call appends one line to the same cell, so these calls set the order of the
            ' list. Standard items print their enum name when stored as "True", and the three その他
            ' slots print their own free text.
            mountConnectDocument(exSheet, docSk, DescriptionGroupKeys.グループ1, DescriptionItemKeys.平面図, CellKeys.耐火開口部_記載図書)
            mountConnectDocument(exSheet, docSk, DescriptionGroupKeys.グループ1, DescriptionItemKeys.建具表, CellKeys.耐火開口部_記載図書)
            mountConnectDocument(exSheet, docSk, DescriptionGroupKeys.グループ1, DescriptionItemKeys.その他, CellKeys.耐火開口部_記載図書)
            mountConnectDocument(exSheet, docSk, DescriptionGroupKeys.グループ1, DescriptionItemKeys.その他2, CellKeys.耐火開口部_記載図書)
            mountConnectDocument(exSheet, docSk, DescriptionGroupKeys.グループ1, DescriptionItemKeys.その他3, CellKeys.耐火開口部_記載図書)

            '2690
            mountConnectDocument(exSheet, docSk, DescriptionGroupKeys.グループ2, DescriptionItemKeys.仕上表, CellKeys.耐火開口部以外_記載図書)
            ' Second list. It appends to a different cell, starting from whatever text that cell
            ' already holds.
            mountConnectDocument(exSheet, docSk, DescriptionGroupKeys.グループ2, DescriptionItemKeys.平面図, CellKeys.耐火開口部以外_記載図書)
            mountConnectDocument(exSheet, docSk, DescriptionGroupKeys.グループ2, DescriptionItemKeys.矩計図, CellKeys.耐火開口部以外_記載図書)
            mountConnectDocument(exSheet, docSk, DescriptionGroupKeys.グループ2, DescriptionItemKeys.認定書, CellKeys.耐火開口部以外_記載図書)
            mountConnectDocument(exSheet, docSk, DescriptionGroupKeys.グループ2, DescriptionItemKeys.その他, CellKeys.耐火開口部以外_記載図書)
            mountConnectDocument(exSheet, docSk, DescriptionGroupKeys.グループ2, DescriptionItemKeys.その他2, CellKeys.耐火開口部以外_記載図書)
            mountConnectDocument(exSheet, docSk, DescriptionGroupKeys.グループ2, DescriptionItemKeys.その他3, CellKeys.耐火開口部以外_記載図書)

            'can　an　s↓676書誌グループ追加 // add end //
        End Sub
#End Region

#Region "partBuildingDeterioration　劣化記載事項"
        ''' <summary>
        ''' Writes the deterioration block from the BuildingDeterioration section. It covers the
        ''' steel grade and rust-prevention options, underfloor moisture and ventilation, attic
        ''' ventilation and the document list. This part runs for both full and sub-type sheets.
        ''' </summary>
        Private Sub partBuildingDeterioration(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet)
            Dim BoolValue As Boolean = False
            Dim docSk As Belsara.DocumentObjects.DocumentBuildingDeterioration
            Dim checkMark As String = ""

            docSk = Me._document.BuildingDeterioration
            '腐食対策
            '3100
            'can　an　s↓677201v①S 記述
            Dim intValue As Integer
            Dim bsk As Belsara.DocumentObjects.DocumentBuildingDeterioration = docSk

            ' A grade of 0 is written as an empty cell, and any other value as its number text.
            intValue = bsk.GetIntValue(DocumentBuildingDeteriorationKeys.鉄骨_等級)
            exSheet.SetValue(CellKeys.劣化_等級, IIf(intValue = 0, "", intValue.ToString))
            BoolValue = bsk.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_認定書等_活用)
            exSheet.SetValue(CellKeys.劣化_認定書等, IIf(BoolValue, "■", "□"))
            '構造躯体
            BoolValue = bsk.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_一般部_鋼材の厚さに応じた防錆措置)
            exSheet.SetValue(CellKeys.劣化_構造躯体_一般部_鋼材の厚さに応じた防錆措置, IIf(BoolValue, "■", "□"))
            BoolValue = bsk.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_一般部_その他)
            exSheet.SetValue(CellKeys.劣化_構造躯体_一般部_その他, IIf(BoolValue, "■", "□"))

            BoolValue = bsk.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_柱脚部_鋼材の厚さに応じた防錆措置)
            exSheet.SetValue(CellKeys.劣化_構造躯体_柱脚部_鋼材の厚さに応じた防錆措置, IIf(BoolValue, "■", "□"))
            BoolValue = bsk.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_柱脚部_その他)
            exSheet.SetValue(CellKeys.劣化_構造躯体_柱脚部_その他, IIf(BoolValue, "■", "□"))

            BoolValue = bsk.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_その他_鋼材の厚さに応じた防錆措置)
            exSheet.SetValue(CellKeys.劣化_構造躯体_その他_鋼材の厚さに応じた防錆措置, IIf(BoolValue, "■", "□"))
            BoolValue = bsk.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_構造躯体_その他_その他)
            exSheet.SetValue(CellKeys.劣化_構造躯体_その他_その他, IIf(BoolValue, "■", "□"))

            '床下防湿コンクリート
            BoolValue = bsk.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_床下防湿措置_防湿方法_コンクリート)
            exSheet.SetValue(CellKeys.劣化_床下防湿措置_防湿方法_コンクリート, IIf(BoolValue, "■", "□"))
            BoolValue = bsk.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_床下防湿措置_防湿方法_防湿フィルム)
            exSheet.SetValue(CellKeys.劣化_床下防湿措置_防湿方法_防湿フィルム, IIf(BoolValue, "■", "□"))
            BoolValue = bsk.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_床下防湿措置_防湿方法_その他)
            exSheet.SetValue(CellKeys.劣化_床下防湿措置_防湿方法_その他, IIf(BoolValue, "■", "□"))

            '床下換気
            BoolValue = bsk.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_床下換気措置_換気措置)
            exSheet.SetValue(CellKeys.劣化_床下換気措置_換気措置, IIf(BoolValue, "■", "□"))

            'js895
            Dim boolValue1 As Boolean = bsk.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_床下換気措置_換気措置_換気口) '1=ある
            ' The three ventilation methods are read into separate variables so that their parent
            ' box can be derived from them below.
            exSheet.SetValue(CellKeys.劣化_床下換気措置_換気措置_換気口, IIf(boolValue1, "■", "□"))
            Dim boolValue2 As Boolean = bsk.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_床下換気措置_換気措置_ねこ土台) '2=ある
            exSheet.SetValue(CellKeys.劣化_床下換気措置_換気措置_ねこ土台, IIf(boolValue2, "■", "□"))
            Dim boolValue3 As Boolean = bsk.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_床下換気措置_換気措置_その他) '3=ある
            exSheet.SetValue(CellKeys.劣化_床下換気措置_換気措置_その他, IIf(boolValue3, "■", "□"))
            ' The parent ventilation box is recomputed as the OR of its three child flags and
            ' overwrites the value written from its own key above. For example, only ねこ土台 True
            ' still gives "■".
            BoolValue = boolValue1 Or boolValue2 Or boolValue3

            exSheet.SetValue(CellKeys.劣化_床下換気措置_換気措置, IIf(BoolValue, "■", "□"))
            BoolValue = bsk.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_床下換気措置_換気措置_その他)
            exSheet.SetValue(CellKeys.劣化_床下換気措置_換気措置_その他, IIf(BoolValue, "■", "□"))

            '基礎断熱
            BoolValue = bsk.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_床下換気措置_基礎断熱工法)
            ' Foundation insulation is written independently of the ventilation boxes. No check
            ' here stops both from being ticked.
            exSheet.SetValue(CellKeys.劣化_床下換気措置_基礎断熱工法, IIf(BoolValue, "■", "□"))
            '構造１面：腐食対策／小屋裏換気／換気口／小屋裏有りm m←972に基づく
            BoolValue = bsk.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_小屋裏換気_小屋裏有り)
            ' The "attic present" and "attic absent" boxes each come from their own key, so the
            ' code does not force exactly one of them to be ticked.
            exSheet.SetValue(CellKeys.劣化_小屋裏換気_小屋裏有り, IIf(BoolValue, "■", "□"))
            BoolValue = bsk.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_小屋裏換気_小屋裏無し)
            exSheet.SetValue(CellKeys.劣化_小屋裏換気_小屋裏無し, IIf(BoolValue, "■", "□"))

            ' Single flag for other steel structural members, written with the same ■ and □
            ' pattern as the flags above.
            BoolValue = bsk.GetBoolValue(DocumentBuildingDeteriorationKeys.鉄骨_その他の構造部材)
            exSheet.SetValue(CellKeys.鉄骨_その他の構造部材, IIf(BoolValue, "■", "□"))

            bsk = Nothing

            'can　an　s↓676書誌グループ追加 // add start //
            '3190
            Dim rowOffset As Integer = 0
            ' This reads document group 2 of the section but writes to the cell named for group 1.
            ' It uses the same stacking rule as the structure lists, with up to four standard rows
            ' and then free text while the offset is below 7.
            mountDocument(exSheet, docSk, DescriptionGroupKeys.グループ2, DescriptionItemKeys.仕様書, CellKeys.劣化_記載図書グループ1, rowOffset)
            mountDocument(exSheet, docSk, DescriptionGroupKeys.グループ2, DescriptionItemKeys.矩計図, CellKeys.劣化_記載図書グループ1, rowOffset)
            mountDocument(exSheet, docSk, DescriptionGroupKeys.グループ2, DescriptionItemKeys.立面図, CellKeys.劣化_記載図書グループ1, rowOffset)
            mountDocument(exSheet, docSk, DescriptionGroupKeys.グループ2, DescriptionItemKeys.構造図, CellKeys.劣化_記載図書グループ1, rowOffset)
            mountOtherDocument(exSheet, docSk, DescriptionGroupKeys.グループ2, CellKeys.劣化_記載図書グループ1, rowOffset, 7)

            'can　an　s↓676書誌グループ追加 // add end //

        End Sub
#End Region 'partBuildingDeterioration

        ''' <summary>
        ''' Looks up the group's dictionary and writes the item's enum name at the current row only
        ''' when the stored string is exactly "True". That test is case-sensitive, so "true" is
        ''' skipped. The row offset advances only when a row is written, and a missing key writes
        ''' nothing.
        ''' </summary>
        Private Sub mountDocument(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet, ByVal docs As SimpleDocumentBase, ByVal GroupKey As DescriptionGroupKeys, ByVal docKey As DescriptionItemKeys, ByVal target As CellKeys, ByRef rowOffset As Integer)
            'can　an　s↓676
            Dim sheetDocs As Dictionary(Of DescriptionItemKeys, String)
            sheetDocs = docs.Item(GroupKey)
            If sheetDocs.ContainsKey(docKey) AndAlso sheetDocs(docKey).ToString = "True" Then
                exSheet.SetValue(target, rowOffset, 0, docKey.ToString)
                rowOffset += 1
            End If
            sheetDocs = Nothing
        End Sub
        ''' <summary>
        ''' Adds the free-text slots その他, その他2 and その他3 in that order. A slot is written only when
        ''' its text is non-blank after trimming and the offset is still below maxValue. The text
        ''' itself is written untrimmed. With the default of 99 the limit has no effect in practice.
        ''' </summary>
        Private Sub mountOtherDocument(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet, ByVal docs As SimpleDocumentBase, ByVal GroupKey As DescriptionGroupKeys, ByVal target As CellKeys, ByRef rowOffset As Integer, Optional ByVal maxValue As Integer = 99)
            'can　an　s↓676
            Dim sheetDocs As Dictionary(Of DescriptionItemKeys, String)
            sheetDocs = docs.Item(GroupKey)
            If sheetDocs.ContainsKey(DescriptionItemKeys.その他) AndAlso sheetDocs(DescriptionItemKeys.その他).ToString.Trim.Length > 0 And maxValue > rowOffset Then
                exSheet.SetValue(target, rowOffset, 0, sheetDocs(DescriptionItemKeys.その他).ToString)
                rowOffset += 1
            End If
            If sheetDocs.ContainsKey(DescriptionItemKeys.その他2) AndAlso sheetDocs(DescriptionItemKeys.その他2).ToString.Trim.Length > 0 And maxValue > rowOffset Then
                exSheet.SetValue(target, rowOffset, 0, sheetDocs(DescriptionItemKeys.その他2).ToString)
                rowOffset += 1
            End If
            If sheetDocs.ContainsKey(DescriptionItemKeys.その他3) AndAlso sheetDocs(DescriptionItemKeys.その他3).ToString.Trim.Length > 0 And maxValue > rowOffset Then
                exSheet.SetValue(target, rowOffset, 0, sheetDocs(DescriptionItemKeys.その他3).ToString)
                rowOffset += 1
            End If
            sheetDocs = Nothing
        End Sub
        ''' <summary>
        ''' Unlike the stacking helpers, this one builds a multi-line value in one cell. It reads
        ''' the cell's current text, adds a CRLF when that text is non-blank, then appends the new
        ''' entry. Calling it twice for the same item would repeat the line.
        ''' </summary>
        Private Sub mountConnectDocument(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet, ByVal docs As SimpleDocumentBase, ByVal GroupKey As DescriptionGroupKeys, ByVal docKey As DescriptionItemKeys, ByVal target As CellKeys)
            'can　an　s↓676
            Dim contents As String
            ' The existing content is read back before appending. That is why a series of calls
            ' accumulates lines in the cell instead of replacing them.
            contents = exSheet.GetValue(target).ToString
            Select Case docKey
                Case DescriptionItemKeys.その他, DescriptionItemKeys.その他2, DescriptionItemKeys.その他3
                    Dim sheetDocs As Dictionary(Of DescriptionItemKeys, String)
                    sheetDocs = docs.Item(GroupKey)

                    ' Free-text slots are appended as stored when non-blank after trimming. A slot
                    ' that is missing or blank leaves the cell unchanged.
                    If sheetDocs.ContainsKey(docKey) AndAlso sheetDocs(docKey).ToString.Trim.Length > 0 Then
                        If contents.Trim <> "" Then
                            contents = contents & vbCrLf
                        End If
                        contents = contents & sheetDocs(docKey).ToString
                        exSheet.SetValue(target, contents)
                    End If
                    sheetDocs = Nothing
                Case Else
                    Dim sheetDocs As Dictionary(Of DescriptionItemKeys, String)
                    sheetDocs = docs.Item(GroupKey)

                    ' Standard items are appended as their enum name only when stored as "True".
                    ' For example, 仕上表 then 平面図, both True, give "仕上表" followed by CRLF and "平面図".
                    If sheetDocs.ContainsKey(docKey) AndAlso sheetDocs(docKey).ToString = "True" Then
                        If contents.Trim <> "" Then
                            contents = contents & vbCrLf
                        End If
                        contents = contents & docKey.ToString
                        exSheet.SetValue(target, contents)
                    End If
                    sheetDocs = Nothing
            End Select
        End Sub

    End Class
End Namespace
