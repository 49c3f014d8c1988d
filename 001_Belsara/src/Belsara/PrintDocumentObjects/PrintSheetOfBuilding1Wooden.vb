' Fills one virtual Excel sheet for a wooden residential building from three document objects:
' structure, fire and deterioration. UpdateVirtualExcelSheet writes the header and footer first.
' It then runs the structure and fire parts only for the full sheet kind, and runs the
' deterioration part for both kinds. Each part reads stored flags, grades and texts, and writes
' them to cells named by the private CellKeys enum. A flag prints as ■ or □, and a grade of 0
' prints as blank. The lists of referenced documents go through three helpers. mountDocument and
' mountOtherDocument share a ByRef row offset so that entries stack downward. mountConnectDocument
' instead appends lines into a single cell.
Imports Belsara.DocumentObjects
Imports Belsara.VirtualExcel
Imports Belsara.FixedDataObjects

Namespace Belsara.PrintDocumentObjects
  ''' <summary>
  ''' Marked Serializable, so every field added to this class must also be serializable, or the
  ''' sheet can no longer be serialized together with its parent book.
  ''' </summary>
  <Serializable()> Public Class PrintSheetOfBuilding1Wooden
    Inherits PrintSheetBase

    ''' <summary>シートの種別（小計のみ）</summary>
    Dim _isSubType As Boolean = False

    ''' <summary>親ブック</summary>
    Dim _parentBookObject As PrintDocumentBase

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="printDocumentOfbuilding"></param>
    ''' <param name="isSubType">シートタイプの指定（True:小計のみ、False：通常)</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal printDocumentOfbuilding As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber, ByVal isSubType As Boolean)
      ' The base class receives the same book and page number. The reference is also kept locally
      ' so that the BookBase override can return it.
      MyBase.New(printDocumentOfbuilding, pageNumber)
      ' The parent reference is held here and returned unchanged by BookBase. No other member of
      ' this class reads it.
      _parentBookObject = printDocumentOfbuilding
      ' Set only here. Both SheetName and UpdateVirtualExcelSheet branch on it, so a sheet's kind
      ' cannot change after construction.
      _isSubType = isSubType
    End Sub

    ''' <summary>
    ''' 親ブック
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
      Get
        ' Returns the same object that was passed to the constructor. It can be Nothing only if
        ' the caller passed Nothing.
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
        ' The two kinds differ only by the trailing 一部. A sub-type sheet is named 第一面【木造】住棟一部, and
        ' a full sheet has the shorter name.
        If _isSubType Then
          Return "第一面【木造】住棟一部"
        Else
          Return "第一面【木造】住棟"
        End If
      End Get
    End Property

    ''' <summary>
    ''' VE に表示
    ''' </summary>
    ''' <param name="exSheet"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As VirtualExcel.ExcelSheet) As Boolean

      ''ヘッダー情報
      HeaderFooterWrite(exSheet)

      '０６．住棟の基本的評価事項
      If Not Me._isSubType Then
        ' The structure and fire parts run only on the full sheet. A sub-type sheet keeps the
        ' header and the deterioration part only, so those cells are never written on it.
        partBuildingStructure(exSheet)
        partBuildingFire(exSheet)
      End If
      ' Runs for both sheet kinds. It comes after structure and fire, but it writes disjoint
      ' cells, so the order does not change the result.
      partBuildingDeterioration(exSheet)

      ' Always reports success. Any exception raised while reading documents or writing cells
      ' propagates to the caller instead of producing False.
      Return True

    End Function

    ''' <summary>
    ''' 住棟の基本的評価事項（構造耐震）
    ''' </summary>
    ''' <param name="exSheet"></param>
    ''' <remarks></remarks>
    Private Sub partBuildingStructure(ByVal exSheet As ExcelSheet)
      '住棟の基本的評価事項（構造耐震の基本的事項）
      Dim isBool As Boolean = False
      ' The same object supplies both the flags below and the 記載図書 lists at the end of this
      ' method, so the lists and the checkboxes always come from one document.
      Dim docs As DocumentBuildingStructure
      docs = Me._document.BuildingStructureReinforceConcrete

      ' Inside this With block, every call that begins with a dot reads from docs. The exSheet
      ' calls write to the sheet.
      With docs

        '1、性能要素の選択
        '木造その他
        isBool = .GetBoolValue(DocumentBuildingStructureKeys.その他_耐震倒壊_認定書等の活用)
        ' Every checkbox follows the same pattern: a True read prints ■ and a False read prints □.
        ' The cell is therefore always overwritten, never left as it was.
        exSheet.SetValue(CellKeys.構造躯体_認定書等, IIf(isBool, "■", "□"))
        isBool = .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_限界耐力計算)
        exSheet.SetValue(CellKeys.構造躯体_壁量計算等, IIf(isBool, "■", "□"))

        ' These five sub-options are written independently of the 壁量計算等 box above. A sub-option
        ' can print ■ while its parent prints □ if the stored values say so.
        isBool = .GetBoolValue(DocumentBuildingStructureKeys.木造その他_構造計算方法_壁量計算等_横架材_許容応力度計算)
        exSheet.SetValue(CellKeys.構造躯体_横架材_許容応力度計算, IIf(isBool, "■", "□"))
        isBool = .GetBoolValue(DocumentBuildingStructureKeys.木造その他_構造計算方法_壁量計算等_横架材_スパン)
        exSheet.SetValue(CellKeys.構造躯体_横架材_スパン表, IIf(isBool, "■", "□"))
        isBool = .GetBoolValue(DocumentBuildingStructureKeys.木造その他_構造計算方法_壁量計算等_基礎_許容応力度計算)
        exSheet.SetValue(CellKeys.構造躯体_基礎_許容応力度計算, IIf(isBool, "■", "□"))
        isBool = .GetBoolValue(DocumentBuildingStructureKeys.木造その他_構造計算方法_壁量計算等_基礎_スパン)
        exSheet.SetValue(CellKeys.構造躯体_基礎_スパン表, IIf(isBool, "■", "□"))
        isBool = .GetBoolValue(DocumentBuildingStructureKeys.木造その他_構造計算方法_壁量計算等_基礎_基準法の規定)
        exSheet.SetValue(CellKeys.構造躯体_基礎_基準法の規定, IIf(isBool, "■", "□"))

        ' Each calculation-method key is copied to the cell paired with it here. The pairing is
        ' fixed by these lines, not by any shared naming rule.
        isBool = .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_保有水平耐力計算_ルート3)
        exSheet.SetValue(CellKeys.構造躯体_許容応力度計算, IIf(isBool, "■", "□"))
        isBool = .GetBoolValue(DocumentBuildingStructureKeys.木造その他_構造計算方法_許容応力度計算_偏心率0点3以下)
        exSheet.SetValue(CellKeys.構造躯体_許容応力度計算_偏心率0点3以下, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_許容応力度等計算_ルート2)
        exSheet.SetValue(CellKeys.構造躯体_許容応力度計算_偏心率の検討, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_許容応力度計算_ルート1)
        exSheet.SetValue(CellKeys.構造躯体_許容応力度計算_告1540号第10第2号, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_その他の計算方法)
        exSheet.SetValue(CellKeys.構造躯体_その他の計算方法, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingStructureKeys.その他_構造計算方法_大臣認定書の活用)
        exSheet.SetValue(CellKeys.構造躯体_構造計算方法_大臣認定書の活用, IIf(isBool, "■", "□"))

        '倒壊（等級）
        isBool = .GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物)
        ' When the seismic-isolation flag is set, the grade cell is blanked and the not-evaluated
        ' box is filled. Otherwise the grade prints and the not-evaluated box is emptied.
        If isBool Then
          exSheet.SetValue(CellKeys.構造耐震_倒壊等防止_等級, "")
          exSheet.SetValue(CellKeys.構造耐震_倒壊等防止_評価対象外, "■")
        Else
          Dim grade As Integer
          grade = .GetIntValue(DocumentBuildingStructureKeys.その他_耐震倒壊_等級)
          ' A grade of 0 prints as an empty string, and any other value prints as its digits. For
          ' example, 2 prints "2" and 0 prints "". IIf evaluates both branches, which is harmless
          ' here.
          exSheet.SetValue(CellKeys.構造耐震_倒壊等防止_等級, IIf(grade = 0, "", grade.ToString()))
          exSheet.SetValue(CellKeys.構造耐震_倒壊等防止_評価対象外, "□")
        End If

        '損傷（等級）
        isBool = .GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物)
        ' The same isolation flag is read again. Nothing between the two reads changes it, so both
        ' grade blocks always take the same branch.
        If isBool Then
          exSheet.SetValue(CellKeys.構造耐震_損傷防止, "")
          exSheet.SetValue(CellKeys.構造耐震_評価対象外, "■")
        Else
          Dim grade As Integer
          grade = .GetIntValue(DocumentBuildingStructureKeys.その他_耐震損傷_等級)
          exSheet.SetValue(CellKeys.構造耐震_損傷防止, IIf(grade = 0, "", grade.ToString()))
          exSheet.SetValue(CellKeys.構造耐震_評価対象外, "□")
        End If

        '免震、その他
        isBool = .GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物)
        exSheet.SetValue(CellKeys.構造その他_免震, IIf(isBool, "■", "□"))
        ' Writes the fixed label through the offset overload with 1 and 0, the argument order
        ' mountDocument uses for its row offset. The label is rewritten on every update.
        exSheet.SetValue(CellKeys.構造その他_免震, 1, 0, "免震")
        isBool = .GetBoolValue(DocumentBuildingStructureKeys.構造躯体_その他)
        exSheet.SetValue(CellKeys.構造その他_その他, IIf(isBool, "■", "□"))
        exSheet.SetValue(CellKeys.構造その他_その他, 1, 0, "その他")

        '免震建築物（項目）
        isBool = .GetBoolValue(DocumentBuildingStructureKeys.免震_免震建築物_平成12年建設省告示)
        ' These four isolated-building items are printed from their stored flags. They are printed
        ' even when the isolation box itself is □.
        exSheet.SetValue(CellKeys.構造その他_免震建築物, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingStructureKeys.免震_免震建築物_大臣認定書の活用)
        exSheet.SetValue(CellKeys.構造その他_免震建築物_大臣認定書の活用, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingStructureKeys.免震_免震建築物_その他)
        exSheet.SetValue(CellKeys.構造その他_免震建築物_その他, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingStructureKeys.免震_免震建築物_免震層及び免震材料の維持管理に関する図書の作成)
        exSheet.SetValue(CellKeys.構造その他_免震建築物_図書の作成, IIf(isBool, "■", "□"))


        '耐風（等級）
        isBool = .GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物)
        ' The wind grade comes from the isolated-building key set when the isolation flag is set,
        ' and from the other key set otherwise. Both write the same cell, so only one source ever
        ' appears.
        If isBool Then
          Dim grade As Integer
          grade = .GetIntValue(DocumentBuildingStructureKeys.免震_耐風_等級)
          exSheet.SetValue(CellKeys.構造耐風_等級, IIf(grade = 0, "", grade.ToString()))
        Else
          Dim grade As Integer
          grade = .GetIntValue(DocumentBuildingStructureKeys.その他_耐風_等級)
          exSheet.SetValue(CellKeys.構造耐風_等級, IIf(grade = 0, "", grade.ToString()))
        End If

        '耐積雪（等級）
        isBool = .GetBoolValue(DocumentBuildingStructureKeys.構造躯体_免震建築物)
        ' The snow grade and its not-applicable box switch between the isolated and other key sets
        ' on the same flag. A 0 grade prints blank, as elsewhere.
        If isBool Then

          Dim grade As Integer
          grade = .GetIntValue(DocumentBuildingStructureKeys.免震_耐積雪_等級)
          exSheet.SetValue(CellKeys.構造耐積雪_等級, IIf(grade = 0, "", grade.ToString()))

          isBool = .GetBoolValue(DocumentBuildingStructureKeys.免震_耐積雪_該当なし)
          exSheet.SetValue(CellKeys.構造耐積雪_評価対象外, IIf(isBool, "■", "□"))

        Else

          Dim grade As Integer
          grade = .GetIntValue(DocumentBuildingStructureKeys.その他_耐積雪_等級)
          exSheet.SetValue(CellKeys.構造耐積雪_等級, IIf(grade = 0, "", grade.ToString()))

          isBool = .GetBoolValue(DocumentBuildingStructureKeys.その他_耐積雪_該当なし)
          exSheet.SetValue(CellKeys.構造耐積雪_評価対象外, IIf(isBool, "■", "□"))

        End If

        isBool = .GetBoolValue(DocumentBuildingStructureKeys.地盤基礎_地盤の許容応力度)
        exSheet.SetValue(CellKeys.構造地盤_地盤の許容応力度, IIf(isBool, "■", "□"))

        ' The raw stored text is written as is. It is not gated by the checkbox above, so a value
        ' can appear beside an empty box.
        exSheet.SetValue(CellKeys.構造地盤_地盤の許容応力度KNM, .GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_許容応力度))
        isBool = .GetBoolValue(DocumentBuildingStructureKeys.地盤基礎_杭状改良地盤)
        exSheet.SetValue(CellKeys.構造地盤_杭状改良地盤, IIf(isBool, "■", "□"))

        '杭状改良地盤：許容支持力度
        isBool = .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_許容支持力度_選択)
        exSheet.SetValue(CellKeys.構造地盤_杭状改良地盤_許容支持力度_チェック, IIf(isBool, "■", "□"))
        ' The pile-improved bearing values are copied as raw text next to their own checkboxes.
        ' Each value is written whatever state its box is in.
        exSheet.SetValue(CellKeys.構造地盤_杭状改良地盤_許容支持力度, .GetValue(DocumentBuildingStructureKeys.杭状改良地盤_許容支持力度))


        '杭状改良地盤：許容支持力
        isBool = .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_許容支持力_選択)
        exSheet.SetValue(CellKeys.構造地盤_杭状改良地盤_許容支持力_チェック, IIf(isBool, "■", "□"))
        exSheet.SetValue(CellKeys.構造地盤_杭状改良地盤_許容支持力, .GetValue(DocumentBuildingStructureKeys.杭状改良地盤_許容支持力))


        isBool = .GetBoolValue(DocumentBuildingStructureKeys.地盤基礎_杭の許容支持力)
        exSheet.SetValue(CellKeys.構造地盤_杭の許容支持力, IIf(isBool, "■", "□"))

        ' The value comes from a property of the document rather than from a keyed read. Any
        ' formatting it applies happens there.
        exSheet.SetValue(CellKeys.構造地盤_杭の許容支持力KN本, .PileUnderPinValue)
        '地盤の許容応力度
        Dim gyokiCode As Integer = 0
        ' gyokiCode and tempStr are reused by the survey-method and improvement-method blocks
        ' below. Each block resets gyokiCode before it parses.
        Dim tempStr As String = ""

        '地盤調査方法等１(itkey:1684～1688) Strから数値変換されReellate。未設定(0),地盤調査(1),直接地盤調査(2),土質試験【標準貫入試験】(3),土質試験【その他】(4),その他(5)
        If Integer.TryParse(.GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤調査方法等), gyokiCode) Then
          ' An Integer is assigned straight to the enum without a range check, which compiles only
          ' with Option Strict Off. An integer the enum does not define prints as its digits
          ' through ToString.
          Dim gyoki As BuildingStructureGroundSurveyMethodTypeKeys = gyokiCode
          ' For その他, the free text from the matching key is printed. For any other value, the enum
          ' member's name is printed, so renaming a member changes the printed text.
          If gyoki = BuildingStructureGroundSurveyMethodTypeKeys.その他 Then
            tempStr &= .GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤調査方法等_その他)
          Else
            tempStr &= gyoki.ToString()
          End If
        End If
        '地盤調査方法等２(itkey:1691～1694) Strから数値変換されReellate。同上
        gyokiCode = 0
        ' The second survey method repeats the first block using the second set of keys.
        If Integer.TryParse(.GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤調査方法等2), gyokiCode) Then
          Dim gyoki As BuildingStructureGroundSurveyMethodTypeKeys = gyokiCode
          If gyoki = BuildingStructureGroundSurveyMethodTypeKeys.その他 Then
            ' The 、 separator is added only when tempStr already holds text. A first part A and a
            ' second part B give "A、B". An empty first part gives just "B".
            tempStr &= IIf(tempStr = "", "", "、") & .GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤調査方法等_その他2)
          Else
            tempStr &= IIf(tempStr = "", "", "、") & gyoki.ToString()
          End If
        End If
        ' The joined text is written even when both parses failed, in which case an empty string
        ' goes to the cell.
        exSheet.SetValue(CellKeys.構造地盤_地盤調査方法等, tempStr)

        '地盤の許器応力度　地盤改良有有無と方法
        Dim tihan As String = ""  '地盤改良有無と方法

        '地盤の許容応力度01～04
        tempStr = .GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法)
        ' Non-blank raw text marks the improvement box ■ straight away, even if the text then
        ' fails to parse. The final state is set again after all four sources have been processed.
        If tempStr.Trim() <> "" Then
          exSheet.SetValue(CellKeys.構造地盤_地盤改良有, "■")
          '地盤改良方法1(itkey:1695～1702) Strから数値変換されReellate。その他は手入力
          gyokiCode = 0
          ' The same raw value is read again for parsing. Only values that parse as integers
          ' contribute to tihan.
          If Integer.TryParse(.GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法), gyokiCode) Then
            Dim gyoki As BuildingStructureGroundImproveMethodTypeKeys = gyokiCode
            If gyoki = BuildingStructureGroundImproveMethodTypeKeys.その他 Then
              ' This is the first contributor to tihan, so no separator is needed. If the その他 text
              ' is blank, nothing visible is added.
              tihan &= .GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法_その他)
            Else
              tihan &= gyoki.ToString()
            End If
          End If
        End If
        '地盤の許容応力度１～４
        tempStr = .GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法2)
        ' The second ground-stress improvement method follows the same rules. Its separator logic
        ' lets it join whatever the first source produced.
        If tempStr.Trim() <> "" Then
          exSheet.SetValue(CellKeys.構造地盤_地盤改良有, "■")
          '地盤改良方法2（itkey:1753～1760）Strから数値変換されReellate。その他は手入力
          gyokiCode = 0
          If Integer.TryParse(.GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法2), gyokiCode) Then
            Dim gyoki As BuildingStructureGroundImproveMethodTypeKeys = gyokiCode
            If gyoki = BuildingStructureGroundImproveMethodTypeKeys.その他 Then
              ' The separator is prepended only when tihan already holds text. For example, the
              ' first method M1 plus this その他 text X gives "M1、X".
              tihan &= IIf(tihan = "", "", "、") & .GetValue(DocumentBuildingStructureKeys.地盤の許容応力度_地盤改良方法_その他2)
            Else
              tihan &= IIf(tihan = "", "", "、") & gyoki.ToString()
            End If
          End If
        End If
        '杭状改良地盤01～04
        tempStr = .GetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法)
        ' The pile-improved ground adds up to two more methods to the same tihan. Up to four parts
        ' can therefore appear in one cell.
        If tempStr.Trim() <> "" Then
          exSheet.SetValue(CellKeys.構造地盤_地盤改良有, "■")
          '地盤改良方法1(itkey:1778～1785) Strから数値変換されReellate。その他は手入力
          gyokiCode = 0
          If Integer.TryParse(.GetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法), gyokiCode) Then
            Dim gyoki As BuildingStructureGroundImproveMethodTypeKeys = gyokiCode
            If gyoki = BuildingStructureGroundImproveMethodTypeKeys.その他 Then
              tihan &= IIf(tihan = "", "", "、") & .GetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法_その他)
            Else
              tihan &= IIf(tihan = "", "", "、") & gyoki.ToString()
            End If
          End If
        End If
        '杭状改良地盤01～04
        tempStr = .GetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法2)
        ' The fourth and last contributor uses the same checks and separator rule as the three
        ' above.
        If tempStr.Trim() <> "" Then
          exSheet.SetValue(CellKeys.構造地盤_地盤改良有, "■")
          '地盤改良方法２(itkey:1836～1843) Strから数値変換されReellateその他は手入力
          gyokiCode = 0
          If Integer.TryParse(.GetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法2), gyokiCode) Then
            Dim gyoki As BuildingStructureGroundImproveMethodTypeKeys = gyokiCode
            If gyoki = BuildingStructureGroundImproveMethodTypeKeys.その他 Then
              tihan &= IIf(tihan = "", "", "、") & .GetValue(DocumentBuildingStructureKeys.杭状改良地盤_地盤改良方法_その他2)
            Else
              tihan &= IIf(tihan = "", "", "、") & gyoki.ToString()
            End If
          End If
        End If

        ' This decides the final improvement box and overrides the interim ■ writes above. For
        ' example, raw text abc marks ■ at first, fails to parse, leaves tihan empty, and ends as
        ' □.
        If (tihan.Trim.Length > 0) Then
          exSheet.SetValue(CellKeys.構造地盤_地盤改良有, "■")
        Else
          exSheet.SetValue(CellKeys.構造地盤_地盤改良有, "□")
        End If

        ' The joined methods are written as built. An empty tihan writes an empty string.
        exSheet.SetValue(CellKeys.構造地盤_地盤改良有_方法, tihan)


        '基礎の直接・杭基礎
        If (.GetBoolValue(DocumentBuildingStructureKeys.地盤基礎_地盤の許容応力度)) Then
          '地盤の許容応力度を採用している場合は、地盤の許容応力度を使用して表示
          '構造方法
          isBool = .GetBoolValue(DocumentBuildingStructureKeys.直接基礎_構造方法_鉄筋コンクリート造)
          ' This branch wins whenever ground allowable stress is checked. The pile-improved
          ' foundation keys are then ignored, even if 杭状改良地盤 is checked as well.
          exSheet.SetValue(CellKeys.構造基礎_基礎の構造方法_鉄筋コンクリート造, IIf(isBool, "■", "□"))
          isBool = .GetBoolValue(DocumentBuildingStructureKeys.直接基礎_構造方法_その他)
          exSheet.SetValue(CellKeys.構造基礎_基礎の構造方法_その他, IIf(isBool, "■", "□"))
          ' The free-text detail is copied only in the two branches that read a foundation. The
          ' final Else branch leaves these text cells as they were.
          exSheet.SetValue(CellKeys.構造基礎_基礎の構造方法_その他内容, .GetValue(DocumentBuildingStructureKeys.直接基礎_構造方法_その他_内容))
          '形式
          isBool = .GetBoolValue(DocumentBuildingStructureKeys.直接基礎_形式_布基礎)
          exSheet.SetValue(CellKeys.構造基礎_基礎の形式_布基礎, IIf(isBool, "■", "□"))
          isBool = .GetBoolValue(DocumentBuildingStructureKeys.直接基礎_形式_べた基礎)
          exSheet.SetValue(CellKeys.構造基礎_基礎の形式_べた基礎, IIf(isBool, "■", "□"))
          isBool = .GetBoolValue(DocumentBuildingStructureKeys.直接基礎_形式_独立基礎)
          exSheet.SetValue(CellKeys.構造基礎_基礎の形式_独立基礎, IIf(isBool, "■", "□"))
          isBool = .GetBoolValue(DocumentBuildingStructureKeys.直接基礎_形式_その他)
          exSheet.SetValue(CellKeys.構造基礎_基礎の形式_その他, IIf(isBool, "■", "□"))
          exSheet.SetValue(CellKeys.構造基礎_基礎の形式_その他内容, .GetValue(DocumentBuildingStructureKeys.直接基礎_形式_その他_内容))
        ElseIf (.GetBoolValue(DocumentBuildingStructureKeys.地盤基礎_杭状改良地盤)) Then
          '杭状地盤改良(19)を採用している場合は、それに関連する、直接基礎を使用して表示
          '構造方法
          isBool = .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_構造方法_鉄筋コンクリート造)
          ' Reached only when ground allowable stress is unchecked and pile-improved ground is
          ' checked. It fills the same foundation cells from the pile-improved key set.
          exSheet.SetValue(CellKeys.構造基礎_基礎の構造方法_鉄筋コンクリート造, IIf(isBool, "■", "□"))
          isBool = .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_構造方法_その他)
          exSheet.SetValue(CellKeys.構造基礎_基礎の構造方法_その他, IIf(isBool, "■", "□"))
          exSheet.SetValue(CellKeys.構造基礎_基礎の構造方法_その他内容, .GetValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_構造方法_その他_内容))
          '形式
          isBool = .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_布基礎)
          exSheet.SetValue(CellKeys.構造基礎_基礎の形式_布基礎, IIf(isBool, "■", "□"))
          isBool = .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_べた基礎)
          exSheet.SetValue(CellKeys.構造基礎_基礎の形式_べた基礎, IIf(isBool, "■", "□"))
          isBool = .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_独立基礎)
          exSheet.SetValue(CellKeys.構造基礎_基礎の形式_独立基礎, IIf(isBool, "■", "□"))
          isBool = .GetBoolValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_その他)
          exSheet.SetValue(CellKeys.構造基礎_基礎の形式_その他, IIf(isBool, "■", "□"))
          exSheet.SetValue(CellKeys.構造基礎_基礎の形式_その他内容, .GetValue(DocumentBuildingStructureKeys.杭状改良地盤_直接基礎_形式_その他_内容))
        Else
          ' With neither ground option checked, all six foundation boxes are forced to □ whatever
          ' the stored flags say. The two その他内容 text cells are not written.
          exSheet.SetValue(CellKeys.構造基礎_基礎の構造方法_鉄筋コンクリート造, "□")
          exSheet.SetValue(CellKeys.構造基礎_基礎の構造方法_その他, "□")
          exSheet.SetValue(CellKeys.構造基礎_基礎の形式_布基礎, "□")
          exSheet.SetValue(CellKeys.構造基礎_基礎の形式_べた基礎, "□")
          exSheet.SetValue(CellKeys.構造基礎_基礎の形式_独立基礎, "□")
          exSheet.SetValue(CellKeys.構造基礎_基礎の形式_その他, "□")
        End If

        '杭基礎
        If (.GetBoolValue(DocumentBuildingStructureKeys.地盤基礎_杭の許容支持力)) Then
          ' The pile foundation is decided independently of the direct-foundation chain above, so
          ' both groups can show ■ at the same time.
          isBool = .GetBoolValue(DocumentBuildingStructureKeys.杭基礎_杭種_支持杭)
          exSheet.SetValue(CellKeys.構造基礎_杭基礎_支持杭, IIf(isBool, "■", "□"))
          isBool = .GetBoolValue(DocumentBuildingStructureKeys.杭基礎_杭種_摩擦杭)
          exSheet.SetValue(CellKeys.構造基礎_杭基礎_摩擦杭, IIf(isBool, "■", "□"))
          ' Diameter and length are written only when piles are checked. In the Else branch those
          ' two cells keep whatever they held before.
          exSheet.SetValue(CellKeys.構造基礎_杭基礎_杭径, .PileDiameterValue)
          exSheet.SetValue(CellKeys.構造基礎_杭基礎_杭長, .PileLengthValue)
        Else
          exSheet.SetValue(CellKeys.構造基礎_杭基礎_支持杭, "□")
          exSheet.SetValue(CellKeys.構造基礎_杭基礎_摩擦杭, "□")
        End If

      End With

      '構造耐震 記載図書
      Dim cellRowOffset As Integer = 0
      ' cellRowOffset is passed ByRef and advances only when an item is written. If only 仕様書 and
      ' 計算書 are True, they land at offsets 0 and 1 with no gap for 構造図.
      mountDocument(exSheet, docs, DescriptionGroupKeys.グループ1, DescriptionItemKeys.仕様書, CellKeys.構造耐震_記載図書, cellRowOffset)
      mountDocument(exSheet, docs, DescriptionGroupKeys.グループ1, DescriptionItemKeys.構造図, CellKeys.構造耐震_記載図書, cellRowOffset)
      mountDocument(exSheet, docs, DescriptionGroupKeys.グループ1, DescriptionItemKeys.計算書, CellKeys.構造耐震_記載図書, cellRowOffset)
      mountDocument(exSheet, docs, DescriptionGroupKeys.グループ1, DescriptionItemKeys.認定書_基準法, CellKeys.構造耐震_記載図書, cellRowOffset)
      ' その他 entries are written only while the offset is below 7. Four standard items use offsets
      ' 0 to 3, which leaves 4, 5 and 6 for all three その他 slots.
      mountOtherDocument(exSheet, docs, DescriptionGroupKeys.グループ1, CellKeys.構造耐震_記載図書, cellRowOffset, 7)
      '構造地盤 記載図書
      cellRowOffset = 0
      mountDocument(exSheet, docs, DescriptionGroupKeys.グループ2, DescriptionItemKeys.仕様書, CellKeys.構造地盤_記載図書, cellRowOffset)
      mountDocument(exSheet, docs, DescriptionGroupKeys.グループ2, DescriptionItemKeys.調査書, CellKeys.構造地盤_記載図書, cellRowOffset)
      ' The limit is 5. Two standard items at offsets 0 and 1 still leave room for three その他
      ' entries at 2, 3 and 4.
      mountOtherDocument(exSheet, docs, DescriptionGroupKeys.グループ2, CellKeys.構造地盤_記載図書, cellRowOffset, 5)
      '構造基礎 記載図書
      cellRowOffset = 0
      mountDocument(exSheet, docs, DescriptionGroupKeys.グループ3, DescriptionItemKeys.仕様書, CellKeys.構造基礎_記載図書, cellRowOffset)
      mountDocument(exSheet, docs, DescriptionGroupKeys.グループ3, DescriptionItemKeys.構造図, CellKeys.構造基礎_記載図書, cellRowOffset)
      mountOtherDocument(exSheet, docs, DescriptionGroupKeys.グループ3, CellKeys.構造基礎_記載図書, cellRowOffset, 5)

    End Sub

    ''' <summary>
    ''' 住棟の基本的評価事項（火災）
    ''' </summary>
    ''' <param name="exSheet"></param>
    ''' <remarks></remarks>
    Private Sub partBuildingFire(ByVal exSheet As ExcelSheet)
      Dim isBool As Boolean = False
      Dim docs As DocumentBuildingFire
      ' The fire document also supplies the document lists written after the With block.
      docs = Me._document.BuildingFire

      With docs
        '防火性能の選択
        isBool = .GetBoolValue(DocumentBuildingFireKeys.開口部_該当なし)
        ' The not-applicable flag is also kept in isBool to decide whether the grade is written.
        exSheet.SetValue(CellKeys.耐火開口部_該当なし, IIf(isBool, "■", "□"))
        ' When not-applicable is set, the grade cell is skipped rather than blanked, so earlier
        ' content in that cell stays. The structure part blanks its grades instead.
        If Not isBool Then
          Dim grade As Integer
          grade = .GetIntValue(DocumentBuildingFireKeys.開口部_等級)
          exSheet.SetValue(CellKeys.耐火開口部_等級, IIf(grade = 0, "", grade.ToString()))
        End If

        ' The fire-time boxes are written from their own flags whether or not the opening is
        ' marked not applicable.
        isBool = .GetBoolValue(DocumentBuildingFireKeys.開口部_耐火時間_60分以上)
        exSheet.SetValue(CellKeys.耐火開口部_耐火時間_60分以上, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingFireKeys.開口部_耐火時間_20分以上)
        exSheet.SetValue(CellKeys.耐火開口部_耐火時間_20分以上, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingFireKeys.開口部_耐火時間_その他)
        exSheet.SetValue(CellKeys.耐火開口部_耐火時間_その他, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingFireKeys.開口部以外_該当なし)
        exSheet.SetValue(CellKeys.耐火開口部以外_該当なし, IIf(isBool, "■", "□"))
        ' The non-opening grade follows the same rule: it is written only when 該当なし is unset, and
        ' otherwise left untouched.
        If Not isBool Then
          Dim grade As Integer
          grade = .GetIntValue(DocumentBuildingFireKeys.開口部以外_外壁_等級)
          exSheet.SetValue(CellKeys.耐火開口部以外_等級, IIf(grade = 0, "", grade.ToString()))
        End If

        isBool = .GetBoolValue(DocumentBuildingFireKeys.開口部以外_認定書等_活用)
        exSheet.SetValue(CellKeys.耐火開口部以外_認定書等, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingFireKeys.開口部以外_外壁の耐火時間_60分以上)
        exSheet.SetValue(CellKeys.耐火開口部以外_外壁の耐火時間_60分以上, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingFireKeys.開口部以外_外壁の耐火時間_45分以上)
        exSheet.SetValue(CellKeys.耐火開口部以外_外壁の耐火時間_45分以上, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingFireKeys.開口部以外_外壁の耐火時間_20分以上)
        exSheet.SetValue(CellKeys.耐火開口部以外_外壁の耐火時間_20分以上, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingFireKeys.開口部以外_外壁の耐火時間_その他)
        exSheet.SetValue(CellKeys.耐火開口部以外_外壁の耐火時間_その他, IIf(isBool, "■", "□"))
      End With

      '耐火開口部　着色済の場合のみ記載図書への転記チェックを入れる
      Dim cellRowOffset As Integer = 0
      ' The limit of 3 matters here. If all three standard items are True they fill offsets 0 to
      ' 2, and then no その他 entry fits, because 3 is not below 3.
      mountDocument(exSheet, docs, DescriptionGroupKeys.グループ1, DescriptionItemKeys.仕上表, CellKeys.耐火開口部_記載図書, cellRowOffset)
      mountDocument(exSheet, docs, DescriptionGroupKeys.グループ1, DescriptionItemKeys.平面図, CellKeys.耐火開口部_記載図書, cellRowOffset)
      mountDocument(exSheet, docs, DescriptionGroupKeys.グループ1, DescriptionItemKeys.建具表, CellKeys.耐火開口部_記載図書, cellRowOffset)
      mountOtherDocument(exSheet, docs, DescriptionGroupKeys.グループ1, CellKeys.耐火開口部_記載図書, cellRowOffset, 3)

      '耐火開口部以外　追加項目は必ず記載図書にメモが入る
      mountConnectDocument(exSheet, docs, DescriptionGroupKeys.グループ2, DescriptionItemKeys.仕上表, CellKeys.耐火開口部以外_記載図書)
      mountConnectDocument(exSheet, docs, DescriptionGroupKeys.グループ2, DescriptionItemKeys.平面図, CellKeys.耐火開口部以外_記載図書)
      mountConnectDocument(exSheet, docs, DescriptionGroupKeys.グループ2, DescriptionItemKeys.矩計図, CellKeys.耐火開口部以外_記載図書)
      mountConnectDocument(exSheet, docs, DescriptionGroupKeys.グループ2, DescriptionItemKeys.認定書, CellKeys.耐火開口部以外_記載図書)
      ' The three その他 slots print their stored free text rather than an item name, and only when
      ' that text is non-blank.
      mountConnectDocument(exSheet, docs, DescriptionGroupKeys.グループ2, DescriptionItemKeys.その他, CellKeys.耐火開口部以外_記載図書)
      mountConnectDocument(exSheet, docs, DescriptionGroupKeys.グループ2, DescriptionItemKeys.その他2, CellKeys.耐火開口部以外_記載図書)
      mountConnectDocument(exSheet, docs, DescriptionGroupKeys.グループ2, DescriptionItemKeys.その他3, CellKeys.耐火開口部以外_記載図書)

    End Sub

    ''' <summary>
    ''' 住棟の基本的評価事項（劣化対策）
    ''' </summary>
    ''' <param name="exSheet"></param>
    ''' <remarks></remarks>
    Private Sub partBuildingDeterioration(ByVal exSheet As ExcelSheet)
      Dim isBool As Boolean = False
      Dim rowOffset As Integer
      Dim docs As DocumentBuildingDeterioration

      rowOffset = 0
      ' rowOffset is set to 0 again before the document list, so the value here only starts it.
      docs = Me._document.BuildingDeterioration
      With docs
        Dim grade As Integer
        grade = .GetIntValue(DocumentBuildingDeteriorationKeys.木造_等級)
        ' A 0 grade prints blank, and any other value prints as its digits.
        exSheet.SetValue(CellKeys.劣化_等級, IIf(grade = 0, "", grade.ToString()))

        isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_認定書等_活用)
        exSheet.SetValue(CellKeys.劣化_認定書等, IIf(isBool, "■", "□"))

        '外壁の軸組等（通気構造）
        isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等)
        exSheet.SetValue(CellKeys.木造_外壁の軸組等_外壁通気構造等, IIf(isBool, "■", "□"))

        ' The ventilation flag is kept separately because isBool is overwritten by every read that
        ' follows. All nine dependent items below test this copy.
        Dim hasVentilation As Boolean = isBool

        ' Select Case on a Boolean acts as an if/else. When ventilation is unchecked, each of the
        ' nine dependent boxes is forced to □ whatever value is stored.
        Select Case hasVentilation
          Case True
            '柱 
            isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_薬剤処理)
          Case Else
            isBool = False
        End Select
        exSheet.SetValue(CellKeys.木造_外壁の軸組等_外壁通気構造等_柱_薬剤処理, IIf(isBool, "■", "□"))

        Select Case hasVentilation
          Case True
            isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_小計135mm)
          Case Else
            isBool = False
        End Select
        exSheet.SetValue(CellKeys.木造_外壁の軸組等_外壁通気構造等_柱_小計135mm, IIf(isBool, "■", "□"))

        Select Case hasVentilation
          Case True
            isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_小計120mm)
          Case Else
            isBool = False
        End Select
        exSheet.SetValue(CellKeys.木造_外壁の軸組等_外壁通気構造等_柱_小計120mm, IIf(isBool, "■", "□"))

        Select Case hasVentilation
          Case True
            isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_耐久性区分D1小計120mm)
          Case Else
            isBool = False
        End Select
        exSheet.SetValue(CellKeys.木造_外壁の軸組等_外壁通気構造等_柱_耐久性区分D1小計120mm, IIf(isBool, "■", "□"))

        Select Case hasVentilation
          Case True
            isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_耐久性区分D1)
          Case Else
            isBool = False
        End Select
        exSheet.SetValue(CellKeys.木造_外壁の軸組等_外壁通気構造等_柱_耐久性区分D1, IIf(isBool, "■", "□"))

        Select Case hasVentilation
          Case True
            isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_柱_ヒノキ等の高耐久樹種)
          Case Else
            isBool = False
        End Select
        exSheet.SetValue(CellKeys.木造_外壁の軸組等_外壁通気構造等_柱_ヒノキ等の高耐久樹種, IIf(isBool, "■", "□"))

        Select Case hasVentilation
          Case True
            isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_軸剤_製材集成材等)
          Case Else
            isBool = False
        End Select
        exSheet.SetValue(CellKeys.木造_外壁の軸組等_外壁通気構造等_軸剤_製材集成材等, IIf(isBool, "■", "□"))

        Select Case hasVentilation
          Case True
            isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_軸材_ヒノキ等の高耐久樹種)
          Case Else
            isBool = False
        End Select
        exSheet.SetValue(CellKeys.木造_外壁の軸組等_外壁通気構造等_軸材_ヒノキ等の高耐久樹種, IIf(isBool, "■", "□"))

        Select Case hasVentilation
          Case True
            isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_合板)
          Case Else
            isBool = False
        End Select
        exSheet.SetValue(CellKeys.木造_外壁の軸組等_外壁通気構造等_合板, IIf(isBool, "■", "□"))

        ' The K3 treatment and その他 boxes are not gated by ventilation. They print their stored
        ' flags even when the ventilation box is □.
        isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_K3以上の薬剤処理)
        exSheet.SetValue(CellKeys.木造_外壁の軸組等_外壁通気構造等_K3以上の薬剤処理, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_外壁の軸組等_外壁通気構造等_その他)
        exSheet.SetValue(CellKeys.木造_外壁の軸組等_外壁通気構造等_その他, IIf(isBool, "■", "□"))

        '土台
        isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_土台_土台に接する外壁下端水切り)
        ' The sill, waterproofing, termite, foundation-height, moisture and attic groups below
        ' each copy their flags directly, with no dependency between items.
        exSheet.SetValue(CellKeys.木造_土台_土台に接する外壁下端水切り, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_土台_K3以上の薬剤処理)
        exSheet.SetValue(CellKeys.木造_土台_K3以上の薬剤処理, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_土台_ヒノキ等の高耐久樹種)
        exSheet.SetValue(CellKeys.木造_土台_ヒノキ等の高耐久樹種, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_土台_その他)
        exSheet.SetValue(CellKeys.木造_土台_その他, IIf(isBool, "■", "□"))

        '防水
        isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_防水_浴室_浴室ユニット)
        exSheet.SetValue(CellKeys.木造_防水_浴室_浴室ユニット, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_防水_浴室_外壁軸組等の防腐措置等)
        exSheet.SetValue(CellKeys.木造_防水_浴室_外壁軸組等の防腐措置等, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_防水_浴室_その他)
        exSheet.SetValue(CellKeys.木造_防水_浴室_その他, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_防水_脱衣室_防水上有効な仕上げ)
        exSheet.SetValue(CellKeys.木造_防水_脱衣室_防水上有効な仕上げ, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_防水_脱衣室_外壁軸組等の防腐措置等)
        exSheet.SetValue(CellKeys.木造_防水_脱衣室_外壁軸組等の防腐措置等, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_防水_脱衣室_その他)
        exSheet.SetValue(CellKeys.木造_防水_脱衣室_その他, IIf(isBool, "■", "□"))

        '地盤について
        isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_地盤_防蟻措置_有り)
        exSheet.SetValue(CellKeys.木造_地盤_防蟻措置_有り, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_地盤_防蟻措置_対象区域外)
        exSheet.SetValue(CellKeys.木造_地盤_防蟻措置_対象区域外, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_地盤_防蟻措置_べた基礎等)
        exSheet.SetValue(CellKeys.木造_地盤_防蟻措置_べた基礎等, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_地盤_防蟻措置_土壌処理)
        exSheet.SetValue(CellKeys.木造_地盤_防蟻措置_土壌処理, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_地盤_防蟻措置_その他)
        exSheet.SetValue(CellKeys.木造_地盤_防蟻措置_その他, IIf(isBool, "■", "□"))

        'ID 3046とID 3155の連動を削除するとともに、 ID:3155（基礎高さ）を直接設定に変更
        isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_基礎高さ_地面から基礎上端まで400mm以上)
        ' Foundation height is read from its own key, independent of the termite items above.
        exSheet.SetValue(CellKeys.木造_基礎高さ_地面から基礎上端まで400mm以上, IIf(isBool, "■", "□"))

        '   :床下防湿措置等：防湿（着色）
        isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_防湿方法_コンクリート)
        exSheet.SetValue(CellKeys.木造_床下防湿措置等_防湿方法_コンクリート, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_防湿方法_防湿フィルム)
        exSheet.SetValue(CellKeys.木造_床下防湿措置等_防湿方法_防湿フィルム, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_防湿方法_その他)
        exSheet.SetValue(CellKeys.木造_床下防湿措置等_防湿方法_その他, IIf(isBool, "■", "□"))

        '換気措置（着色）
        isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_換気措置)
        ' The ventilation-measure parent and its four methods are written separately, so a method
        ' can show ■ under an empty parent box if the data says so.
        exSheet.SetValue(CellKeys.木造_床下防湿措置等_換気措置, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_換気措置_換気口)
        exSheet.SetValue(CellKeys.木造_床下防湿措置等_換気措置_換気口, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_換気措置_ねこ土台)
        exSheet.SetValue(CellKeys.木造_床下防湿措置等_換気措置_ねこ土台, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_換気措置_その他)
        exSheet.SetValue(CellKeys.木造_床下防湿措置等_換気措置_その他, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_床下防湿措置等_換気措置_基礎断熱工法)
        exSheet.SetValue(CellKeys.木造_床下防湿措置等_換気措置_基礎断熱工法, IIf(isBool, "■", "□"))

        '小屋裏換気（着色）
        isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_小屋裏換気_小屋裏有り)
        exSheet.SetValue(CellKeys.木造_小屋裏換気_小屋裏有り, IIf(isBool, "■", "□"))

        isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_小屋裏換気_小屋裏無し)
        exSheet.SetValue(CellKeys.木造_小屋裏換気_小屋裏無し, IIf(isBool, "■", "□"))
        '座屈補剛
        isBool = .GetBoolValue(DocumentBuildingDeteriorationKeys.木造_その他の構造部材)
        exSheet.SetValue(CellKeys.木造_その他の構造部材, IIf(isBool, "■", "□"))

      End With

      '劣化対策（記載図書）
      rowOffset = 0
      ' The deterioration document list is read from group 3 and written to the 劣化_記載図書グループ1 cell.
      ' The same rowOffset stacks the five standard items downward.
      mountDocument(exSheet, docs, DescriptionGroupKeys.グループ3, DescriptionItemKeys.仕上表, CellKeys.劣化_記載図書グループ1, rowOffset)
      mountDocument(exSheet, docs, DescriptionGroupKeys.グループ3, DescriptionItemKeys.立面図, CellKeys.劣化_記載図書グループ1, rowOffset)
      mountDocument(exSheet, docs, DescriptionGroupKeys.グループ3, DescriptionItemKeys.断面図, CellKeys.劣化_記載図書グループ1, rowOffset)
      mountDocument(exSheet, docs, DescriptionGroupKeys.グループ3, DescriptionItemKeys.矩計図, CellKeys.劣化_記載図書グループ1, rowOffset)
      mountDocument(exSheet, docs, DescriptionGroupKeys.グループ3, DescriptionItemKeys.伏図等, CellKeys.劣化_記載図書グループ1, rowOffset)
      ' The limit of 8 equals five standard items plus three その他 slots, so all of them fit.
      ' Offsets 0 to 4 hold the standard items and 5 to 7 the others.
      mountOtherDocument(exSheet, docs, DescriptionGroupKeys.グループ3, CellKeys.劣化_記載図書グループ1, rowOffset, 8)

    End Sub

    ''' <summary>
    ''' 記載された図書一覧から1個項目セルを転記する。チェックは入れない
    ''' </summary>
    ''' <param name="exSheet">処理対象シート</param>
    ''' <param name="docs">処理対象図書群</param>
    ''' <param name="GroupKey">処理対象グループ</param>
    ''' <param name="docKey">転記する図書項目</param>
    ''' <param name="target">転記先開始セル</param>
    ''' <param name="rowOffset">転記行オフセット</param>
    ''' <remarks></remarks>
    Private Sub mountDocument(ByVal exSheet As ExcelSheet, ByVal docs As SimpleDocumentBase, ByVal GroupKey As DescriptionGroupKeys, ByVal docKey As DescriptionItemKeys, ByVal target As CellKeys, ByRef rowOffset As Integer)
      ' Reads the named group's dictionary from the document. An item counts only when its key
      ' exists and its stored text equals "True", so a value such as "1" does not.
      Dim docDic As Dictionary(Of DescriptionItemKeys, String) = docs.Item(GroupKey)
      If docDic.ContainsKey(docKey) AndAlso docDic(docKey).ToString() = "True" Then
        ' The item's enum member name is printed as the label, written at the current row offset
        ' below the target.
        exSheet.SetValue(target, rowOffset, 0, docKey.ToString())
        ' The offset advances only after a write. Skipped items leave no blank row, and the
        ' caller's next item goes straight below.
        rowOffset += 1
      End If
      ' This only clears the local reference. The dictionary held by the document is unaffected.
      docDic = Nothing
    End Sub

    ''' <summary>
    ''' 記載された図書一覧から「その他」項目を転記する。最大3個 チェックは入れない
    ''' </summary>
    ''' <param name="exSheet">処理対象シート</param>
    ''' <param name="docs">処理対象図書群</param>
    ''' <param name="GroupKey">処理対象グループ</param>
    ''' <param name="target">転記先開始セル</param>
    ''' <param name="rowOffset">転記行オフセット</param>
    ''' <remarks></remarks>
    Private Sub mountOtherDocument(ByVal exSheet As ExcelSheet, ByVal docs As SimpleDocumentBase, ByVal GroupKey As DescriptionGroupKeys, ByVal target As CellKeys, ByRef rowOffset As Integer, Optional ByVal maxValue As Integer = 99)
      ' The three その他 slots are examined in order. Each needs the key present, non-blank text, and
      ' rowOffset below maxValue. The default of 99 effectively removes the limit.
      Dim docDic As Dictionary(Of DescriptionItemKeys, String) = docs.Item(GroupKey)
      ' AndAlso guards the lookup, so the indexer runs only for an existing key. The inner And
      ' evaluates both sides, which is safe because both are plain reads.
      If docDic.ContainsKey(DescriptionItemKeys.その他) AndAlso (docDic(DescriptionItemKeys.その他).ToString.Trim.Length > 0 And maxValue > rowOffset) Then
        ' The stored free text itself is printed, not an item name. For example, text "A" at
        ' offset 4 writes A there and moves the offset to 5.
        exSheet.SetValue(target, rowOffset, 0, docDic(DescriptionItemKeys.その他).ToString())
        rowOffset += 1
      End If
      ' Skipping a blank first slot lets the second slot take its row, so written entries always
      ' stay consecutive.
      If docDic.ContainsKey(DescriptionItemKeys.その他2) AndAlso (docDic(DescriptionItemKeys.その他2).ToString.Trim.Length > 0 And maxValue > rowOffset) Then
        exSheet.SetValue(target, rowOffset, 0, docDic(DescriptionItemKeys.その他2).ToString())
        rowOffset += 1
      End If
      If docDic.ContainsKey(DescriptionItemKeys.その他3) AndAlso (docDic(DescriptionItemKeys.その他3).ToString.Trim.Length > 0 And maxValue > rowOffset) Then
        exSheet.SetValue(target, rowOffset, 0, docDic(DescriptionItemKeys.その他3).ToString())
        rowOffset += 1
      End If
      docDic = Nothing
    End Sub

    ''' <summary>
    ''' 記載された図書一覧の項目を転記する（チェック不要かつ不定件数タイプ）
    ''' </summary>
    ''' <param name="exSheet">処理対象シート</param>
    ''' <param name="docs">処理対象図書群</param>
    ''' <param name="GroupKey">処理対象グループ</param>
    ''' <param name="docKey">処理対象項目</param>
    ''' <param name="target">転記先開始セル</param>
    ''' <remarks></remarks>
    Private Sub mountConnectDocument(ByVal exSheet As ExcelSheet, ByVal docs As SimpleDocumentBase, ByVal GroupKey As DescriptionGroupKeys, ByVal docKey As DescriptionItemKeys, ByVal target As CellKeys)
      ' Takes the cell's current text so that the new entry can be appended. Repeated calls
      ' therefore build one multi-line cell instead of writing separate rows.
      Dim cell As String = exSheet.GetValue(target).ToString()
      Select Case docKey
        ' The free-text slots contribute their stored text, and only when it is non-blank after
        ' trimming.
        Case DescriptionItemKeys.その他, DescriptionItemKeys.その他2, DescriptionItemKeys.その他3
          Dim docDic As Dictionary(Of DescriptionItemKeys, String) = docs.Item(GroupKey)
          If docDic.ContainsKey(docKey) AndAlso docDic(docKey).ToString.Trim.Length > 0 Then
            ' A line break goes in only when the cell already holds non-blank text. An empty cell
            ' gets 仕上表, and a later True 平面図 then makes it 仕上表, a line break, and 平面図.
            If cell.Trim <> "" Then cell &= vbCrLf
            cell &= docDic(docKey).ToString()
            ' The cell is written only when something is appended, so a call that adds nothing
            ' leaves the cell untouched.
            exSheet.SetValue(target, cell)
          End If
          docDic = Nothing
        ' Every other item uses the same "True" rule as mountDocument and appends its enum member
        ' name as the line.
        Case Else
          Dim docDic As Dictionary(Of DescriptionItemKeys, String) = docs.Item(GroupKey)
          If docDic.ContainsKey(docKey) AndAlso docDic(docKey).ToString() = "True" Then
            If cell.Trim <> "" Then cell &= vbCrLf
            cell &= docKey.ToString()
            exSheet.SetValue(target, cell)
          End If
          docDic = Nothing
      End Select
    End Sub

    ''' <summary>
    ''' ワークシートセル位置
    ''' </summary>
    Private Enum CellKeys
      構造耐震_倒壊等防止_等級 = 1100
      構造耐震_倒壊等防止_評価対象外 = 1101
      構造躯体_認定書等 = 1110
      構造躯体_壁量計算等 = 1120
      構造躯体_横架材_許容応力度計算 = 1121
      構造躯体_横架材_スパン表 = 1122
      構造躯体_基礎_許容応力度計算 = 1123
      構造躯体_基礎_スパン表 = 1124
      構造躯体_基礎_基準法の規定 = 1125
      構造躯体_許容応力度計算 = 1130
      構造躯体_許容応力度計算_偏心率0点3以下 = 1131
      構造躯体_許容応力度計算_偏心率の検討 = 1140
      構造躯体_許容応力度計算_告1540号第10第2号 = 1150
      構造躯体_その他の計算方法 = 1160
      構造躯体_構造計算方法_大臣認定書の活用 = 1170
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
      構造地盤_杭状地盤補強体の支持力KN本 = 1612 '→未使用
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
      木造_外壁の軸組等_外壁通気構造等 = 3120
      木造_外壁の軸組等_外壁通気構造等_柱_薬剤処理 = 3121
      木造_外壁の軸組等_外壁通気構造等_柱_小計135mm = 3122
      木造_外壁の軸組等_外壁通気構造等_柱_小計120mm = 3123
      木造_外壁の軸組等_外壁通気構造等_柱_耐久性区分D1小計120mm = 3124
      木造_外壁の軸組等_外壁通気構造等_柱_耐久性区分D1 = 3125
      木造_外壁の軸組等_外壁通気構造等_柱_ヒノキ等の高耐久樹種 = 3126
      木造_外壁の軸組等_外壁通気構造等_軸剤_製材集成材等 = 3127
      木造_外壁の軸組等_外壁通気構造等_軸材_ヒノキ等の高耐久樹種 = 3128
      木造_外壁の軸組等_外壁通気構造等_合板 = 3129
      木造_外壁の軸組等_外壁通気構造等_K3以上の薬剤処理 = 3130
      木造_外壁の軸組等_外壁通気構造等_その他 = 3131
      木造_土台_土台に接する外壁下端水切り = 3132
      木造_土台_K3以上の薬剤処理 = 3133
      木造_土台_ヒノキ等の高耐久樹種 = 3134
      木造_土台_その他 = 3135
      木造_防水_浴室_浴室ユニット = 3140
      木造_防水_浴室_外壁軸組等の防腐措置等 = 3141
      木造_防水_浴室_その他 = 3142
      木造_防水_脱衣室_防水上有効な仕上げ = 3143
      木造_防水_脱衣室_外壁軸組等の防腐措置等 = 3144
      木造_防水_脱衣室_その他 = 3145
      木造_地盤_防蟻措置_有り = 3150
      木造_地盤_防蟻措置_対象区域外 = 3151
      木造_地盤_防蟻措置_べた基礎等 = 3152
      木造_地盤_防蟻措置_土壌処理 = 3153
      木造_地盤_防蟻措置_その他 = 3154
      木造_基礎高さ_地面から基礎上端まで400mm以上 = 3155
      木造_床下防湿措置等_防湿方法 = 3162
      木造_床下防湿措置等_防湿方法_コンクリート = 3163
      木造_床下防湿措置等_防湿方法_防湿フィルム = 3164
      木造_床下防湿措置等_防湿方法_その他 = 3165
      木造_床下防湿措置等_換気措置 = 3166
      木造_床下防湿措置等_換気措置_換気口 = 3167
      木造_床下防湿措置等_換気措置_ねこ土台 = 3168
      木造_床下防湿措置等_換気措置_その他 = 3169
      木造_床下防湿措置等_換気措置_基礎断熱工法 = 3170
      木造_小屋裏換気_小屋裏有り = 3180
      木造_小屋裏換気_小屋裏無し = 3181
      木造_その他の構造部材 = 3185
      劣化_記載図書グループ1 = 3190
      劣化_記載図書グループ2 = 3290
      劣化_記載図書グループ3 = 3390
      劣化_記載図書グループ4 = 3490
      劣化_記載図書グループ5 = 3590
    End Enum
  End Class
End Namespace
