' Fills the long-term security print sheets from a document by writing ■/□ check marks and text
' into a virtual Excel sheet through keyed cells. A helper module writes the "documents listed"
' rows and works out which construction types the building has. The set-up class uses that list to
' pick the sheets: one first-side sheet per construction type, then the second to fifth sides, all
' sharing one PageNumber. It then adds them to the book's selected sheets. The RC first-side sheet
' shows how each sheet fills its cells: header, deterioration and earthquake sections, each ending
' with a document list that stacks rows under one cell key.
Imports Belsara.DocumentObjects
Imports Belsara.ExcelLateBinding
Imports Belsara.FixedDataObjects
Imports Belsara.PrintDocumentObjects
Imports Belsara.VirtualExcel
Namespace Belsara.PrintDocumentObjects
    Public Module LongTermStatic
        ''' <summary>
        '''  図書の有無を書き込む
        ''' </summary>
        ''' <param name="exSheet">対象シート</param>
        ''' <param name="docs">対象ドキュメント</param>
        ''' <param name="GroupKey">対象グループキー</param>
        ''' <param name="docKey">対象Key</param>
        ''' <param name="targetCellkey">対象シート上のCellkey</param>
        ''' <param name="rowOffset">行値</param>
        Public Sub mountDocument(ByVal exSheet As ExcelSheet, ByVal docs As SimpleDocumentBase, _
                                 ByVal GroupKey As DescriptionGroupKeys, ByVal docKey As DescriptionItemKeys, _
                                 ByVal targetCellkey As Integer, ByRef rowOffset As Integer)
            ' Indexing the document by GroupKey gives that group's item dictionary; an item counts
            ' as present only when its stored string is exactly Boolean.TrueString ("True"), so a
            ' missing key, "true" in another case or any other text prints □.
            Dim targetDocGroup As Dictionary(Of DescriptionItemKeys, String) = docs(GroupKey)

            If targetDocGroup.ContainsKey(docKey) AndAlso targetDocGroup.Item(docKey).ToString = Boolean.TrueString Then
                exSheet.SetValue(targetCellkey, rowOffset, 0, "■")
            Else
                exSheet.SetValue(targetCellkey, rowOffset, 0, "□")
            End If
            ' The offset is ByRef and always advances by one, so consecutive calls with the same
            ' cell key fill consecutive rows (0, 1, 2 …) under that key whether the mark is ■ or
            ' □.
            rowOffset += 1

            targetDocGroup = Nothing
        End Sub
        ''' <summary>
        '''  図書の有無を書き込む(自由入力)
        ''' </summary>
        ''' <param name="exSheet">対象シート</param>
        ''' <param name="docs">対象ドキュメント</param>
        ''' <param name="GroupKey">対象グループキー</param>
        ''' <param name="targetCellKey">対象シート上のCellkey</param>
        ''' <param name="rowOffset">行値</param>
        Public Sub mountOtherDocument(ByVal exSheet As ExcelSheet, ByVal docs As SimpleDocumentBase, ByVal GroupKey As DescriptionGroupKeys, _
                                     ByVal targetCellKey As Integer, ByRef rowOffset As Integer, Optional ByVal maxRows As Integer = 3)
            ' The starting offset is kept so maxRows caps the rows this call writes, not the
            ' absolute row number.
            Dim orginOffsetValue As Integer = rowOffset
            Dim targetDocGroup As Dictionary(Of DescriptionItemKeys, String) = docs.Item(GroupKey)
            ' Each free-text entry (その他, その他2, その他3) is written in order as ■ in column 0 and its
            ' text in column 1 only when non-blank after trimming and fewer than maxRows rows have
            ' been written so far; blank entries take no row, so later entries move up. Example:
            ' rowOffset enters at 2 with maxRows 2, その他 filled, その他2 blank, その他3 filled → rows 2
            ' and 3 are written and rowOffset leaves at 4; a third filled entry would be dropped.
            If targetDocGroup.ContainsKey(DescriptionItemKeys.その他) AndAlso _
                targetDocGroup.Item(DescriptionItemKeys.その他).ToString.Trim.Length > 0 And _
                maxRows > rowOffset - orginOffsetValue Then
                exSheet.SetValue(targetCellKey, rowOffset, 0, "■")
                exSheet.SetValue(targetCellKey, rowOffset, 1, targetDocGroup.Item(DescriptionItemKeys.その他).ToString)
                rowOffset += 1
            End If
            If targetDocGroup.ContainsKey(DescriptionItemKeys.その他2) AndAlso _
                targetDocGroup.Item(DescriptionItemKeys.その他2).ToString.Trim.Length > 0 And _
                maxRows > rowOffset - orginOffsetValue Then
                exSheet.SetValue(targetCellKey, rowOffset, 0, "■")
                exSheet.SetValue(targetCellKey, rowOffset, 1, targetDocGroup.Item(DescriptionItemKeys.その他2).ToString)
                rowOffset += 1
            End If
            If targetDocGroup.ContainsKey(DescriptionItemKeys.その他3) AndAlso _
                targetDocGroup.Item(DescriptionItemKeys.その他3).ToString.Trim.Length > 0 And _
                maxRows > rowOffset - orginOffsetValue Then
                exSheet.SetValue(targetCellKey, rowOffset, 0, "■")
                exSheet.SetValue(targetCellKey, rowOffset, 1, targetDocGroup.Item(DescriptionItemKeys.その他3).ToString)
                rowOffset += 1
            End If
            targetDocGroup = Nothing
        End Sub
        ''' <summary>
        '''  構造種別のリストを渡す
        ''' </summary>
        ''' <param name="doc">対象ドキュメント</param>
        ''' <returns>構造種別リスト</returns>
        Public Function GetConstructions(ByVal doc As Document) As List(Of ConstructionTypeKeys)
            ' The returned list is ordered: types from the primary construction type
            ' (GetConstructionType(False)) come first, then the type from
            ' GetConstructionType(True) if not already present; the order decides the order of the
            ' first-side sheets.
            Dim constructions As New List(Of ConstructionTypeKeys)
            Select Case doc.ApplicationBuilding.GetConstructionType(False)
                ' A primary RC type yields both the RC and the steel entries, in that order.
                Case ConstructionTypeKeys.鉄筋
                    constructions.Add(ConstructionTypeKeys.鉄筋)
                    constructions.Add(ConstructionTypeKeys.鉄骨)
                Case ConstructionTypeKeys.鉄骨
                    constructions.Add(ConstructionTypeKeys.鉄骨)
                Case ConstructionTypeKeys.木造
                    constructions.Add(ConstructionTypeKeys.木造)
            End Select

            ' Example: primary 鉄骨 and secondary 木造 gives [鉄骨, 木造]; primary 鉄筋 and secondary 鉄骨
            ' gives [鉄筋, 鉄骨] with no duplicate. A value matching none of the three cases adds
            ' nothing, so the list can be empty.
            Select Case doc.ApplicationBuilding.GetConstructionType(True)
                Case ConstructionTypeKeys.鉄筋
                    If Not constructions.Contains(ConstructionTypeKeys.鉄筋) Then constructions.Add(ConstructionTypeKeys.鉄筋)
                Case ConstructionTypeKeys.鉄骨
                    If Not constructions.Contains(ConstructionTypeKeys.鉄骨) Then constructions.Add(ConstructionTypeKeys.鉄骨)
                Case ConstructionTypeKeys.木造
                    If Not constructions.Contains(ConstructionTypeKeys.木造) Then constructions.Add(ConstructionTypeKeys.木造)
            End Select

            Return constructions
        End Function
    End Module

    <Serializable()> _
    Public Class PrintSheetOfLongTermSecurity221001

        ''' <summary>
        ''' Built once, on the first SetSheets call for a timing from 平成27年1月 on; later calls reuse
        ''' the same sheet objects, created against the book passed on that first call.
        ''' </summary>
        Private _longTermSheets As List(Of PrintSheetBase)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Applications timed before 平成27年1月 print only the passed sheet itself; later ones replace
        ''' it with the full long-term sheet set.
        ''' </summary>
        Public Sub SetSheets(ByVal doc As Document, ByRef outputDoc As PrintSheetBase)

            If doc.Properties.TimingOfApplication < TimingOfApplicationKeys.平成27年1月 Then
                outputDoc.BookBase.SelectedSheets.Add(outputDoc)
            Else
                If _longTermSheets Is Nothing Then
                    GetSheets(doc, outputDoc.BookBase)
                End If
                For Each printsheet As PrintSheetBase In _longTermSheets
                    outputDoc.BookBase.SelectedSheets.Add(printsheet)
                Next
            End If
        End Sub

        Private Sub GetSheets(ByVal doc As Document, ByVal grpBook As PrintDocumentBase)
            ' One PageNumber instance is given to every sheet created here, so all of them share
            ' it.
            Dim pageNumbers As New PrintSheetBase.PageNumber
            _longTermSheets = New List(Of PrintSheetBase)
            ' First-side sheets follow the order from GetConstructions, one per listed type; an
            ' empty list leaves only the four fixed sides below.
            For Each construction As ConstructionTypeKeys In GetConstructions(doc)
                If construction = ConstructionTypeKeys.鉄筋 Then _
                    _longTermSheets.Add(New PrintSheetOfLongTermFirstSideRC(grpBook, pageNumbers))
                If construction = ConstructionTypeKeys.鉄骨 Then _
                    _longTermSheets.Add(New PrintSheetOfLongTermFirstSideS(grpBook, pageNumbers))
                If construction = ConstructionTypeKeys.木造 Then _
                    _longTermSheets.Add(New PrintSheetOfLongTermFirstSideWood(grpBook, pageNumbers))
            Next
            ' The second to fifth sides are always added after the first sides, whatever the
            ' construction types.
            _longTermSheets.Add(New PrintSheetOfLongTermSecondSide(grpBook, pageNumbers))
            _longTermSheets.Add(New PrintSheetOfLongTermThirdSide(grpBook, pageNumbers))
            _longTermSheets.Add(New PrintSheetOfLongTermFourthSide(grpBook, pageNumbers))
            _longTermSheets.Add(New PrintSheetOfLongTermFifthSide(grpBook, pageNumbers))
        End Sub
    End Class

    <Serializable()> _
    Public Class PrintSheetOfLongTermFirstSideRC
        Inherits PrintSheetBase

        ''' <summary>
        ''' Keeps the book passed to the constructor so BookBase returns it.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase

        Public Sub New(ByVal printDocumentOfLongTerm As PrintDocumentBase, ByVal pageNumber As PageNumber)
            MyBase.New(printDocumentOfLongTerm, pageNumber)

            Me._parentBookObject = printDocumentOfLongTerm

        End Sub

        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        ''' <summary>
        ''' The name is read on each access from the primary construction type: a primary RC
        ''' building gets the main template, while a building that reaches this sheet only through
        ''' its secondary type gets the SUB template. UpdateVirtualExcelSheet makes the same choice.
        ''' </summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                If _parentBookObject.Document.ApplicationBuilding.GetConstructionType(False) = ConstructionTypeKeys.鉄筋 Then
                    Return "第一面RC造221001"
                End If
                Return "第一面RC造SUB221001"
            End Get
        End Property

        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As WorkSheet)
            MyBase.UpdateWorkSheet(workSheet)
            ' Zoom must be False for the FitToPages settings to take effect in Excel;
            ' FitToPagesTall = False leaves the page count in height unlimited while the width is
            ' fitted to one page.
            workSheet.PageSetup().Zoom = False
            workSheet.PageSetup().FitToPagesWide = 1
            workSheet.PageSetup().FitToPagesTall = False
        End Sub

        ''' <summary>
        ''' Cell keys for this sheet; members without a value continue from the previous one, e.g.
        ''' 建築物の所在地1 = 3001 and 設計者等の氏名 = 3003, and the five セメント種類 members are 3021 to 3025. Adding
        ''' a member inside such a run shifts every following implicit key. The 記載図書 keys are base
        ''' cells whose rows are filled by the LongTermStatic helpers.
        ''' </summary>
        Private Enum CellKeys As Integer
            建築物の名称 = 3000
            建築物の所在地1
            建築物の所在地2
            設計者等の氏名

            劣化_RC造_認定書等 = 3010
            劣化_RC造_コンクリート種類_普通コンクリート = 3020
            '2015改正対策
            劣化_RC造_セメント種類_普通ポルトラントセメント
            劣化_RC造_セメント種類_フライアッシュセメント
            劣化_RC造_セメント種類_中庸熱低熱ポルトラントセメント
            劣化_RC造_セメント種類_高炉セメント
            劣化_RC造_セメント種類_その他のポルトラントセメント
            '2015改正対策↑
            劣化_RC造_水セメント比_45以下 = 3030
            劣化_RC造_水セメント比_50以下
            劣化_RC造_最小かぶり厚さ_水セメント比に応じたかぶり厚さを確保
            劣化_RC造_部材の設計配筋_施工誤差を考慮した設計かぶり厚さを設定 = 3040
            劣化_RC造_コンクリート品質_スランプ_Fq33Nmm2未満スランプ18cm以下 = 3050
            劣化_RC造_コンクリート品質_スランプ_Fq33Nmm2以上スランプ21cm以下
            劣化_RC造_コンクリート品質_スランプ_その他フロー値管理等
            劣化_RC造_コンクリート品質_単位水量_185kgm3 = 3060
            劣化_RC造_コンクリート品質_単位水量_その他
            劣化_RC造_コンクリート品質_空気量_4_6パーセント = 3070
            劣化_RC造_コンクリート品質_空気量_その他
            劣化_RC造_施工計画_コンクリートの充填方法等_JASS5_7節8節準拠 = 3080
            劣化_RC造_施工計画_コンクリートの充填方法等_その他
            劣化_RC造_記載図書 = 3090

            耐震_倒壊等防止_等級3 = 4000
            耐震_倒壊等防止_等級2
            耐震_倒壊等防止_認定書等 = 4100
            耐震_倒壊等防止_限界耐力計算 = 4200
            耐震_倒壊等防止_保有水平耐力計算
            耐震_倒壊等防止_保有水平耐力計算_等級1追加検討
            耐震_倒壊等防止_許容応力度等計算
            耐震_倒壊等防止_許容応力度計算
            耐震_倒壊等防止_その他
            耐震_倒壊等防止_大臣認定書の活用
            耐震_倒壊等防止_各階の安全限界変形の基準に適合 = 4210

            耐震_その他_免震建築物 = 4400
            耐震_その他_免震建築物_大臣認定書の活用
            耐震_その他_免震建築物_その他
            耐震_その他_免震建築物_図書の作成 = 4410
            耐震_記載図書 = 4590
        End Enum

        ''' <summary>
        ''' A primary RC building fills the header, deterioration and earthquake sections. When RC
        ''' comes only from the secondary type, only the deterioration section is written. The
        ''' result is always True.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As ExcelSheet) As Boolean
            Me.HeaderFooterWrite(exSheet)
            If _document.ApplicationBuilding.GetConstructionType(False) = ConstructionTypeKeys.鉄筋 Then
                Me.partLongTermHeader(exSheet)
                Me.partLongTermDeterioration(exSheet)
                Me.partLongTermEarthquake(exSheet)
            Else
                Me.partLongTermDeterioration(exSheet)
            End If
            Return True
        End Function

        Private Sub partLongTermHeader(ByVal exSheet As ExcelSheet)
            exSheet.SetValue(CellKeys.建築物の名称, _document.Properties.SubjectName)
            '建築物の所在地１
            Dim location As String = ""
            location &= _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名都道府県)
            location &= _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名市区郡)
            location &= _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名区町村)
            location &= _document.ApplicationBuilding.GetValue(DocumentApplicationBuildingKeys.地名番地)
            exSheet.SetValue(CellKeys.建築物の所在地1, location)
            exSheet.SetValue(CellKeys.建築物の所在地2, "")
            exSheet.SetValue(CellKeys.設計者等の氏名, _document.ApplicationSummary.GetValue(DocumentApplicationSummaryKeys.設計者氏名))
        End Sub

        Private Sub partLongTermDeterioration(ByVal exSheet As ExcelSheet)
            Dim isCheck As Boolean = False

            ' Each deterioration flag is read as a Boolean and written as ■ when set, □ otherwise,
            ' one cell per flag.
            Dim targetGroup_1 As DocumentLongTermDeterioration = _document.LongTermDeterioration
            With targetGroup_1
                isCheck = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄筋_認定書等_活用)
                exSheet.SetValue(CellKeys.劣化_RC造_認定書等, If(isCheck, "■", "□"))

                isCheck = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄筋_コンクリート種類_普通コンクリート)
                '２０１５年改正
                exSheet.SetValue(CellKeys.劣化_RC造_コンクリート種類_普通コンクリート, If(isCheck, "■", "□"))

                isCheck = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄筋_セメント種類_普通ポルトラントセメント)
                exSheet.SetValue(CellKeys.劣化_RC造_セメント種類_普通ポルトラントセメント, If(isCheck, "■", "□"))
                isCheck = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄筋_セメント種類_フライアッシュセメント)
                exSheet.SetValue(CellKeys.劣化_RC造_セメント種類_フライアッシュセメント, If(isCheck, "■", "□"))
                isCheck = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄筋_セメント種類_中庸熱低熱ポルトラントセメント)
                exSheet.SetValue(CellKeys.劣化_RC造_セメント種類_中庸熱低熱ポルトラントセメント, If(isCheck, "■", "□"))
                isCheck = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄筋_セメント種類_高炉セメント)
                exSheet.SetValue(CellKeys.劣化_RC造_セメント種類_高炉セメント, If(isCheck, "■", "□"))
                isCheck = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄筋_セメント種類_その他のポルトラントセメント)
                exSheet.SetValue(CellKeys.劣化_RC造_セメント種類_その他のポルトラントセメント, If(isCheck, "■", "□"))

                isCheck = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄筋_水セメント比_45以下)

                exSheet.SetValue(CellKeys.劣化_RC造_水セメント比_45以下, If(isCheck, "■", "□"))
                isCheck = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄筋_水セメント比_50以下)

                exSheet.SetValue(CellKeys.劣化_RC造_水セメント比_50以下, If(isCheck, "■", "□"))
                isCheck = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄筋_最小かぶり厚さ_水セメント比に応じたかぶり厚さを確保)
                exSheet.SetValue(CellKeys.劣化_RC造_最小かぶり厚さ_水セメント比に応じたかぶり厚さを確保, If(isCheck, "■", "□"))
                isCheck = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄筋_部材の設計配筋_施工誤差を考慮した設計かぶり厚さを設定)
                exSheet.SetValue(CellKeys.劣化_RC造_部材の設計配筋_施工誤差を考慮した設計かぶり厚さを設定, If(isCheck, "■", "□"))
                isCheck = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_スランプ_Fq33Nmm2未満スランプ18cm以下)
                exSheet.SetValue(CellKeys.劣化_RC造_コンクリート品質_スランプ_Fq33Nmm2未満スランプ18cm以下, If(isCheck, "■", "□"))
                isCheck = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_スランプ_Fq33Nmm2以上スランプ21cm以下)
                exSheet.SetValue(CellKeys.劣化_RC造_コンクリート品質_スランプ_Fq33Nmm2以上スランプ21cm以下, If(isCheck, "■", "□"))
                isCheck = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_スランプ_その他フロー値管理等)
                exSheet.SetValue(CellKeys.劣化_RC造_コンクリート品質_スランプ_その他フロー値管理等, If(isCheck, "■", "□"))

                isCheck = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_単位水量_185kgm3)
                exSheet.SetValue(CellKeys.劣化_RC造_コンクリート品質_単位水量_185kgm3, If(isCheck, "■", "□"))
                isCheck = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_単位水量_その他)
                exSheet.SetValue(CellKeys.劣化_RC造_コンクリート品質_単位水量_その他, If(isCheck, "■", "□"))

                isCheck = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_空気量_4_6パーセント)
                exSheet.SetValue(CellKeys.劣化_RC造_コンクリート品質_空気量_4_6パーセント, If(isCheck, "■", "□"))
                isCheck = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄筋_コンクリート品質_空気量_その他)
                exSheet.SetValue(CellKeys.劣化_RC造_コンクリート品質_空気量_その他, If(isCheck, "■", "□"))
                isCheck = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄筋_施工計画_コンクリートの充填方法等_JASS5_7節8節準拠)
                exSheet.SetValue(CellKeys.劣化_RC造_施工計画_コンクリートの充填方法等_JASS5_7節8節準拠, If(isCheck, "■", "□"))
                isCheck = .GetBoolValue(DocumentLongTermDeteriorationKeys.鉄筋_施工計画_コンクリートの充填方法等_その他)
                exSheet.SetValue(CellKeys.劣化_RC造_施工計画_コンクリートの充填方法等_その他, If(isCheck, "■", "□"))


            End With

            ' Rows under 劣化_RC造_記載図書: 仕様書 at row 0, 構造図 at row 1, then at most two free-text
            ' entries at rows 2 and 3.
            Dim rowOffset As Integer = 0

            ' The deterioration object is passed as the documents argument, so its グループ1 item
            ' dictionary supplies the listed documents.
            LongTermStatic.mountDocument(exSheet, targetGroup_1, DescriptionGroupKeys.グループ1, DescriptionItemKeys.仕様書, CellKeys.劣化_RC造_記載図書, rowOffset)
            LongTermStatic.mountDocument(exSheet, targetGroup_1, DescriptionGroupKeys.グループ1, DescriptionItemKeys.構造図, CellKeys.劣化_RC造_記載図書, rowOffset)
            LongTermStatic.mountOtherDocument(exSheet, targetGroup_1, DescriptionGroupKeys.グループ1, CellKeys.劣化_RC造_記載図書, rowOffset, 2)
        End Sub

        Private Sub partLongTermEarthquake(ByVal exSheet As ExcelSheet)
            Dim isCheck As Boolean = False

            Dim targetGroup_2 As DocumentLongTermEarthquake = _document.LongTermEarthquake
            With targetGroup_2
                '構造躯体の倒壊等防止又は損傷防止に関
                Dim isCheck_injo As Boolean = .GetBoolValue(DocumentLongTermEarthquakeKeys.構造躯体_免震建築物)
                Dim isCheck_kozou As Boolean = .GetBoolValue(DocumentLongTermEarthquakeKeys.構造躯体_その他)

                If isCheck_kozou Then
                    ' Only grades 3 and 2 have boxes; any other stored grade, such as 0 or 1,
                    ' leaves both □.
                    Dim grade As Integer = .GetIntValue(DocumentLongTermEarthquakeKeys.その他_耐震倒壊_等級)
                    exSheet.SetValue(CellKeys.耐震_倒壊等防止_等級3, If(grade = 3, "■", "□"))
                    exSheet.SetValue(CellKeys.耐震_倒壊等防止_等級2, If(grade = 2, "■", "□"))

                    isCheck = .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_認定書等_活用)
                    exSheet.SetValue(CellKeys.耐震_倒壊等防止_認定書等, If(isCheck, "■", "□"))

                    isCheck = .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_構造計算方法_限界耐力計算)
                    exSheet.SetValue(CellKeys.耐震_倒壊等防止_限界耐力計算, If(isCheck, "■", "□"))

                    isCheck = .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_構造計算方法_保有水平耐力計算_ルート3)
                    exSheet.SetValue(CellKeys.耐震_倒壊等防止_保有水平耐力計算, If(isCheck, "■", "□"))
                    ' The grade-1 additional-check box can be ■ only when the route 3 box is ■;
                    ' otherwise isCheck stays False and the box prints □ whatever its own flag
                    ' holds.
                    If isCheck Then
                        isCheck = .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_構造計算方法_保有水平耐力計算_ルート3_等級1)
                    End If
                    exSheet.SetValue(CellKeys.耐震_倒壊等防止_保有水平耐力計算_等級1追加検討, If(isCheck, "■", "□"))

                    isCheck = .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_構造計算方法_許容応力度等計算_ルート2)
                    exSheet.SetValue(CellKeys.耐震_倒壊等防止_許容応力度等計算, If(isCheck, "■", "□"))

                    isCheck = .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_構造計算方法_許容応力度計算_ルート1)
                    exSheet.SetValue(CellKeys.耐震_倒壊等防止_許容応力度計算, If(isCheck, "■", "□"))

                    isCheck = .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_構造計算方法_その他の計算方法)
                    exSheet.SetValue(CellKeys.耐震_倒壊等防止_その他, If(isCheck, "■", "□"))

                    isCheck = .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_構造計算方法_大臣認定書の活用)
                    exSheet.SetValue(CellKeys.耐震_倒壊等防止_大臣認定書の活用, If(isCheck, "■", "□"))

                    isCheck = .GetBoolValue(DocumentLongTermEarthquakeKeys.その他_各階の安全限界変形の基準に適合)
                    exSheet.SetValue(CellKeys.耐震_倒壊等防止_各階の安全限界変形の基準に適合, If(isCheck, "■", "□"))
                Else
                    ' With the その他 flag off, every collapse-prevention box is written as □.
                    exSheet.SetValue(CellKeys.耐震_倒壊等防止_等級3, "□")
                    exSheet.SetValue(CellKeys.耐震_倒壊等防止_等級2, "□")

                    exSheet.SetValue(CellKeys.耐震_倒壊等防止_認定書等, "□")

                    exSheet.SetValue(CellKeys.耐震_倒壊等防止_限界耐力計算, "□")

                    exSheet.SetValue(CellKeys.耐震_倒壊等防止_保有水平耐力計算, "□")

                    exSheet.SetValue(CellKeys.耐震_倒壊等防止_許容応力度等計算, "□")

                    exSheet.SetValue(CellKeys.耐震_倒壊等防止_許容応力度計算, If(isCheck, "■", "□"))

                    exSheet.SetValue(CellKeys.耐震_倒壊等防止_その他, "□")

                    exSheet.SetValue(CellKeys.耐震_倒壊等防止_大臣認定書の活用, "□")

                    exSheet.SetValue(CellKeys.耐震_倒壊等防止_各階の安全限界変形の基準に適合, "□")
                End If

                If isCheck_injo Then
                    ' The isolation sub-boxes take their flags only when the 平成12年建設省告示 item is
                    ' checked; otherwise all four isolation cells print □.
                    isCheck = .GetBoolValue(DocumentLongTermEarthquakeKeys.免震_免震建築物_平成12年建設省告示)
                    If isCheck Then
                        exSheet.SetValue(CellKeys.耐震_その他_免震建築物, "■")

                        ' Tracks whether either 大臣認定書の活用 or その他 is checked, because the
                        ' maintenance-document box depends on it.
                        Dim juufuku As Boolean = False

                        isCheck = .GetBoolValue(DocumentLongTermEarthquakeKeys.免震_免震建築物_大臣認定書の活用)
                        juufuku = juufuku Or isCheck
                        exSheet.SetValue(CellKeys.耐震_その他_免震建築物_大臣認定書の活用, If(isCheck, "■", "□"))

                        isCheck = .GetBoolValue(DocumentLongTermEarthquakeKeys.免震_免震建築物_その他)
                        juufuku = juufuku Or isCheck
                        exSheet.SetValue(CellKeys.耐震_その他_免震建築物_その他, If(isCheck, "■", "□"))

                        ' AndAlso skips reading the document flag when neither method is checked.
                        ' Example: 大臣認定書 off, その他 on, document flag on → ■; both methods off → □
                        ' even if the document flag is on.
                        isCheck = juufuku AndAlso .GetBoolValue(DocumentLongTermEarthquakeKeys.免震_免震建築物_免震層及び免震材料の維持管理に関する図書の作成)
                        exSheet.SetValue(CellKeys.耐震_その他_免震建築物_図書の作成, If(isCheck, "■", "□"))
                    Else
                        exSheet.SetValue(CellKeys.耐震_その他_免震建築物, "□")

                        exSheet.SetValue(CellKeys.耐震_その他_免震建築物_大臣認定書の活用, "□")

                        exSheet.SetValue(CellKeys.耐震_その他_免震建築物_その他, "□")

                        exSheet.SetValue(CellKeys.耐震_その他_免震建築物_図書の作成, "□")
                    End If
                Else
                    exSheet.SetValue(CellKeys.耐震_その他_免震建築物, "□")

                    exSheet.SetValue(CellKeys.耐震_その他_免震建築物_大臣認定書の活用, "□")

                    exSheet.SetValue(CellKeys.耐震_その他_免震建築物_その他, "□")

                    exSheet.SetValue(CellKeys.耐震_その他_免震建築物_図書の作成, "□")
                End If

            End With
            ' Rows under 耐震_記載図書: 仕様書 row 0, 構造図 row 1, 計算書 row 2, 認定書_基準法 row 3, then at most two
            ' free-text entries at rows 4 and 5.
            Dim rowOffset As Integer = 0

            LongTermStatic.mountDocument(exSheet, targetGroup_2, DescriptionGroupKeys.グループ1, DescriptionItemKeys.仕様書, CellKeys.耐震_記載図書, rowOffset)
            LongTermStatic.mountDocument(exSheet, targetGroup_2, DescriptionGroupKeys.グループ1, DescriptionItemKeys.構造図, CellKeys.耐震_記載図書, rowOffset)
            LongTermStatic.mountDocument(exSheet, targetGroup_2, DescriptionGroupKeys.グループ1, DescriptionItemKeys.計算書, CellKeys.耐震_記載図書, rowOffset)

            LongTermStatic.mountDocument(exSheet, targetGroup_2, DescriptionGroupKeys.グループ1, DescriptionItemKeys.認定書_基準法, CellKeys.耐震_記載図書, rowOffset)
            LongTermStatic.mountOtherDocument(exSheet, targetGroup_2, DescriptionGroupKeys.グループ1, CellKeys.耐震_記載図書, rowOffset, 2)
        End Sub

    End Class
End Namespace
