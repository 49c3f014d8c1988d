' Builds the "面積詳細(建設)" print sheet for the light environment of each unit group.
' UpdateVirtualExcelSheet reads each group's room and opening rows from the document's
' UnitLightEnvironment into card structures and works out per-direction and total opening ratios.
' It orders the cards with groupSort and writes them into key blocks spaced 1000 apart, three per
' page, with unit numbers ordered by unitSort. UpdateWorkSheet then works on the real workbook
' using the same layout of 44-row pages holding three 13-row group blocks. It locks the
' design-side ranges, adds list validation, fills the construction-side columns with lookup and
' ratio formulas, and finally protects the sheet again.
Imports Belsara
Imports Belsara.ExcelLateBinding
Imports Belsara.VirtualExcel
Imports Belsara.DocumentObjects
Imports Belsara.PrintDocumentObjects
Imports Belsara.Utilitys
Imports ZALLALOR

Namespace Belsara.PrintDocumentObjects
    <Serializable()> _
    Public Class PrintSheetOfLightEnvironmentExport
        Inherits PrintSheetExportBase

        Private Const _sheetVersion_1101 As String = "1101"
        Private Const _sheetVersion_1102 As String = "1102"
        Private Const _currentSheetVersion As String = "1102"

        Public Sub New(ByVal printDocumentOfEvaluation As PrintDocumentBase, _
                       ByVal pageNumber As PrintSheetBase.PageNumber)
            MyBase.New(printDocumentOfEvaluation, pageNumber)
            ' Stamps the sheet with the layout version held in _currentSheetVersion, "1102".
            Me._sheetVersion = Me._currentSheetVersion
            ' Keeps the owning print document so that BookBase can return it.
            Me._parentBookObject = printDocumentOfEvaluation
        End Sub

        ''' <summary>
        ''' One card holds one group's block. A main card has 20 room slots, of which only 0–12 are
        ''' filled, and 6 summary slots. An extension card has one-element arrays, so the writer
        ''' prints only its group, type and overflow unit numbers.
        ''' </summary>
        Private Structure card '１行分のデータを保持する構造体
            ''' <summary>
            ''' 1-based sequence number of the printable group. The main card and its extension card
            ''' share it.
            ''' </summary>
            Public キー As Integer
            Public メイン As Boolean
            Public グループ As String
            Public タイプ As String
            Public 設計内容() As roomField
            Public 集計結果() As openField
            ''' <summary>
            ''' Unit numbers shown in the block's 7-by-7 footer grid. The main card takes the first
            ''' 49.
            ''' </summary>
            Public 住戸番号 As List(Of String)
            Public 設計時_居室面積_合計 As Decimal
            Public 設計時_開口面積_合計 As Decimal
        End Structure

        ''' <summary>
        ''' Every value is a preformatted string. Only the 設計時 fields are filled, and the writer
        ''' copies them into both the design and the construction cells.
        ''' </summary>
        Private Structure roomField
            Public 設計時_居室名 As String
            Public 建設時_居室名 As String
            Public 設計時_居室面積 As String
            Public 建設時_居室面積 As String
            Public 設計時_方位 As String
            Public 設計時_開口符号 As String
            Public 設計時_幅 As String
            Public 設計時_高さ As String
            Public 設計時_個数 As String
            Public 設計時_開口面積 As String
            Public 建設時_方位 As String
            Public 建設時_開口符号 As String
            Public 建設時_幅 As String
            Public 建設時_高さ As String
            Public 建設時_個数 As String
            Public 建設時_開口面積 As String
        End Structure

        ''' <summary>
        ''' Indices 0–4 are the five directions, mapped from direction key minus one, and index 5 is
        ''' the group total.
        ''' </summary>
        Private Structure openField
            Public 設計時_開口面積 As String
            Public 設計時_計算値 As String
            ''' <summary>
            ''' Integer reduction value read straight from the document. It is subtracted from the
            ''' ratio when the display value is formed.
            ''' </summary>
            Public 設計時_低減値 As Integer
            Public 設計時_表示値 As String
            Public 建設時_開口面積 As String
            Public 建設時_表示値 As String
        End Structure

        Private _parentBookObject As PrintDocumentBase
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return Me._parentBookObject
            End Get
        End Property

        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "面積詳細(建設)"
            End Get
        End Property

        Private _fittingBegin As Integer = 5
        Private _fittingEnd As Integer = 5

        ''' <summary>定数定義</summary>
        Private Enum CellKeys
            グループ番号 = &H3E8
            タイプ1 = &H3E9
            タイプ2 = &H3EA
            タイプ3 = &H3EB
            タイプ4 = &H3EC
            設計時_居室名 = &H3F2     'エクセルシートのセルキー
            建設時_居室名 = &H3F3
            設計時_居室面積 = &H3F4
            建設時_居室面積 = &H3F5
            設計時_方位 = &H3F6
            設計時_開口符号 = &H3F7
            設計時_幅 = &H3F8
            設計時_高さ = &H3F9
            設計時_個数 = &H3FA
            設計時_開口面積 = &H3FB
            建設時_方位 = &H3FC
            建設時_開口符号 = &H3FD
            建設時_幅 = &H3FE
            建設時_高さ = &H3FF
            建設時_個数 = &H400
            建設時_開口面積 = &H401
            北_設計時_開口面積 = &H4B0
            北_設計時_計算値 = &H4B1
            北_設計時_低減値 = &H4B2
            北_設計時_表示値 = &H4B3
            北_建設時_開口面積 = &H4B4
            北_建設時_表示値 = &H4B5
            住戸番号 = &H514
            設計時_居室面積_合計 = &H76E
            建設時_居室面積_合計 = &H76F
            設計時_開口面積_合計 = &H775
            建設時_開口面積_合計 = &H77A
        End Enum

        ''' <summary>列キー定義</summary>
        Private Enum Columnkey
            居室名 = 2
            居室面積 = 4
            設計方位 = 6
            設計開口 = 11
            建設幅 = 14
            建設高さ = 15
            建設開口 = 17
            比率開口 = 20
            表示値 = 26
        End Enum




        ''' <summary>
        ''' Collects one card per printable group, sorts them by group and writes each into its own
        ''' key block. Every third block starts a new page, and a closing note page is always added.
        ''' Returns True in every case that completes.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As ExcelSheet) As Boolean
            ' Writes the header and footer before any data cells are filled.
            HeaderFooterWrite(exSheet) 'ヘッダー部分を印刷

            Dim cnt As Integer
            '作成ファイルがオーバーするかの確認
            Dim overFlag As Boolean = False
            Dim cards As List(Of card)
            ' Offset added to every cell key. Each card adds 1000, so 0, 1000 and 2000 address the
            ' three blocks of a page.
            Dim y_cnt As Integer         'セルの開始位置を保持


            'カード作成
            Dim data As String = ""
            cards = New List(Of card)
            Dim t As Integer
            ' Numbering starts at 1 and advances only when a group actually yields a card.
            Dim index As Integer = 1

            Dim false_cnt As Integer = 0
            'ユニットが未設定なら、計算させないようにする
            With Me._document.UnitLightEnvironment
                ' PrintingFlg stays True while the groups are walked. The Finally block clears it
                ' even if reading a group throws.
                .PrintingFlg = True
                Try
                    For Each grpss As Group In Me._document.UnitLightEnvironment.Groups
                        ' Activate is called before any of this group's values are read through
                        ' uleg below.
                        grpss.Activate()

                        Dim prntflg As Boolean = True
                        ' A group with arranged number 0, or with no units, produces no card and
                        ' does not use up an index.
                        If grpss.ArrangedGroupNumber = 0 OrElse _
                            grpss.UnitList.Count = 0 Then
                            prntflg = False
                        End If
                        If prntflg Then
                            Dim uleg As Belsara.DocumentObjects.DocumentUnitLightEnvironment = grpss.Document.UnitLightEnvironment

                            Dim mainCard As New card
                            ' 20 room slots (0–19) and 6 summary slots (0–5). The room loop below
                            ' fills only slots 0–12.
                            ReDim mainCard.設計内容(19)
                            ReDim mainCard.集計結果(5)

                            mainCard.キー = index
                            mainCard.メイン = True
                            Dim extCard As New card
                            ' One-element arrays make the writer's Count > 1 tests fail, so the
                            ' extension card skips the room and summary sections.
                            ReDim extCard.設計内容(0)
                            ReDim extCard.集計結果(0)
                            extCard.タイプ = ""
                            extCard.キー = index
                            extCard.メイン = False

                            mainCard.タイプ = uleg.GetValue(Belsara.DocumentObjects.DocumentUnitLightEnvironmentKeys.Offset)
                            extCard.タイプ = mainCard.タイプ
                            ' Per-direction sums indexed by direction key minus one. Both arrays
                            ' have five slots, 0–4.
                            Dim RoomCntUnit(4) As Decimal
                            Dim openArUnit(4) As Decimal
                            '一応計算済み確認
                            Dim roomArSum As Decimal = 0
                            Dim TotalAreaFlg As Boolean = False
                            ' If the first unit already carries a numeric living-room area, that
                            ' value is the total and the room areas are not added up. Otherwise
                            ' TotalAreaFlg is set and the 13 room areas are summed. For example,
                            ' "45.5" gives roomArSum 45.5 and no summing, while "0" or a blank
                            ' value turns summing on.
                            If Not (grpss.UnitList(0).LivingRoomArea Is Nothing) AndAlso IsNumeric(grpss.UnitList(0).LivingRoomArea) Then
                                roomArSum = CDec(grpss.UnitList(0).LivingRoomArea)
                            End If
                            TotalAreaFlg = roomArSum = 0

                            Dim openArSum As Decimal = 0
                            Dim UseDirSum As Integer = 0

                            Dim cntMax As Integer = uleg.GetIntValue(Belsara.DocumentObjects.DocumentUnitLightEnvironmentKeys.最大室数)
                            Dim ArAdmVal As String

                            Dim UseDirTypeKeysAry As New List(Of ZALLALOR.ZALLALORConstants.DirectionTypeKeys)
                            ' Reads room rows 0 to 12. Each field's key comes from GetDataKey with
                            ' the row index.
                            For t = 0 To 12
                                UseDirSum = t
                                '居室名
                                Dim ulegDataKey As Belsara.DocumentObjects.DocumentUnitLightEnvironmentKeys = uleg.GetDataKey(t, Belsara.DocumentObjects.DocumentUnitLightEnvironmentKeys.室名)
                                ArAdmVal = uleg.GetValue(ulegDataKey)
                                mainCard.設計内容(t).設計時_居室名 = ArAdmVal

                                '居室面積
                                ulegDataKey = uleg.GetDataKey(t, Belsara.DocumentObjects.DocumentUnitLightEnvironmentKeys.居室面積)
                                ArAdmVal = uleg.GetValue(ulegDataKey)
                                ' A non-numeric room area counts as 0, both in the sum and in the
                                ' formatted value.
                                If IsNumeric(ArAdmVal) = False Then
                                    ArAdmVal = "0"
                                End If
                                Dim roomAr As Decimal = CDec(ArAdmVal)

                                If TotalAreaFlg Then
                                    roomArSum += roomAr
                                End If
                                ' "#0.00" turns 0 into "0.00". The writer prints that string as an
                                ' empty cell.
                                mainCard.設計内容(t).設計時_居室面積 = Format(roomAr, "#0.00")

                                '方位
                                ulegDataKey = uleg.GetDataKey(t, Belsara.DocumentObjects.DocumentUnitLightEnvironmentKeys.方位)
                                ' The stored integer becomes a direction name and is then turned
                                ' back into a key. A row with no direction ends up as
                                ' DirectionTypeKeys.None.
                                Dim dirstr As String = ZALLALOR.ZALLALORConstants.GetDirectionName(CType(uleg.GetIntValue(ulegDataKey), ZALLALOR.ZALLALORConstants.DirectionTypeKeys))
                                mainCard.設計内容(t).設計時_方位 = dirstr
                                Dim dirKey As ZALLALOR.ZALLALORConstants.DirectionTypeKeys = ZALLALOR.ZALLALORConstants.GetDirectionKey(dirstr)
                                '開口符号
                                ulegDataKey = uleg.GetDataKey(t, Belsara.DocumentObjects.DocumentUnitLightEnvironmentKeys.開口符号)
                                ArAdmVal = uleg.GetValue(ulegDataKey)
                                mainCard.設計内容(t).設計時_開口符号 = ArAdmVal

                                '幅
                                ulegDataKey = uleg.GetDataKey(t, Belsara.DocumentObjects.DocumentUnitLightEnvironmentKeys.幅)
                                ArAdmVal = uleg.GetValue(ulegDataKey)
                                ' A "0" or non-numeric width becomes blank. Other widths get three
                                ' decimals, so "1.69" becomes "1.690".
                                mainCard.設計内容(t).設計時_幅 = If(ArAdmVal = "0", _
                            "", If(IsNumeric(ArAdmVal), Format(CDbl(ArAdmVal), "#0.000"), ""))

                                '高さ
                                ulegDataKey = uleg.GetDataKey(t, Belsara.DocumentObjects.DocumentUnitLightEnvironmentKeys.高さ)
                                ArAdmVal = uleg.GetValue(ulegDataKey)
                                ' The height is first forced to "0" when non-numeric, so it
                                ' becomes blank by the same rule as the width.
                                If IsNumeric(ArAdmVal) = False Then
                                    ArAdmVal = "0"
                                End If
                                mainCard.設計内容(t).設計時_高さ = If(ArAdmVal = "0", _
                            "", If(IsNumeric(ArAdmVal), Format(CDbl(ArAdmVal), "#0.000"), ""))

                                '個数
                                ulegDataKey = uleg.GetDataKey(t, Belsara.DocumentObjects.DocumentUnitLightEnvironmentKeys.個数)
                                ArAdmVal = ""
                                ' TryGetValue leaves ArAdmVal as "" when the count is absent, and
                                ' that blank later prints as an empty cell.
                                uleg.TryGetValue(ulegDataKey, ArAdmVal)
                                mainCard.設計内容(t).設計時_個数 = ArAdmVal '個数

                                '開口面積
                                ulegDataKey = uleg.GetDataKey(t, Belsara.DocumentObjects.DocumentUnitLightEnvironmentKeys.開口面積)
                                ArAdmVal = uleg.GetValue(ulegDataKey)
                                If IsNumeric(ArAdmVal) = False Then
                                    ArAdmVal = "0"
                                End If
                                Dim opnArea As Decimal = CDec(ArAdmVal)

                                ' Decimal.TryParse re-reads the raw value and sets opnArea to 0
                                ' when parsing fails. A direction is recorded once, and only when
                                ' the row has a positive area and a real direction. This list's
                                ' count decides below whether the reduction is subtracted.
                                If Decimal.TryParse(uleg.GetValue(ulegDataKey), opnArea) AndAlso opnArea > 0 Then
                                    If Not UseDirTypeKeysAry.Contains(dirKey) _
                                        AndAlso dirKey <> ZALLALOR.ZALLALORConstants.DirectionTypeKeys.None Then
                                        UseDirTypeKeysAry.Add(dirKey)
                                    End If
                                End If
                                ' The total opening area also includes rows without a direction.
                                ' Such rows do not appear in any direction slot.
                                openArSum += opnArea '開口面積の合計
                                ' A zero or non-numeric area prints blank. Otherwise it prints
                                ' with two decimals.
                                mainCard.設計内容(t).設計時_開口面積 = If(ArAdmVal = "0", _
                            "", Format(CDbl(ArAdmVal), "0.00"))

                                ' Rooms without a direction add only to the totals, not to any
                                ' per-direction slot.
                                If dirKey <> ZALLALOR.ZALLALORConstants.DirectionTypeKeys.None Then
                                    RoomCntUnit(CInt(dirKey) - 1) += roomAr
                                    openArUnit(CInt(dirKey) - 1) += opnArea
                                End If


                            Next

                            If TotalAreaFlg Then
                                ' When the total was computed here, it is written back to every
                                ' unit of the group as a string.
                                For Each rmss In grpss.UnitList
                                    rmss.LivingRoomArea = roomArSum.ToString
                                Next
                            End If
                            mainCard.設計時_居室面積_合計 = roomArSum
                            mainCard.設計時_開口面積_合計 = openArSum   '開口面積上値
                            ' Reads the six reduction values from six consecutive enum keys
                            ' starting at 居住する室で低減値_北. The five directions come first and the
                            ' total is last.
                            For t = 0 To 5
                                Dim suitKey As DocumentUnitLightEnvironmentKeys _
                            = CType(DocumentUnitLightEnvironmentKeys.居住する室で低減値_北 + t, DocumentUnitLightEnvironmentKeys)
                                mainCard.集計結果(t).設計時_低減値 = uleg.GetIntValue(suitKey)
                            Next
                            ' Walks the directions N through F. The index CInt(dirT) - 1 must stay
                            ' within the five accumulator slots.
                            For dirT As ZALLALOR.ZALLALORConstants.DirectionTypeKeys = ZALLALOR.ZALLALORConstants.DirectionTypeKeys.[N] To ZALLALOR.ZALLALORConstants.DirectionTypeKeys.F
                                mainCard.集計結果(CInt(dirT) - 1).設計時_開口面積 = openArUnit(CInt(dirT) - 1).ToString("0.00")

                                ' 2021年度改正
                                ' 比率の計算式＝面積に対する開口部の面積の比 → 開口部の面積の比＝開口部の面積／総開口面積×100

                                ' 実際の比率の計算をする
                                Dim reg As Decimal = 0
                                If openArSum > 0 Then
                                    ' Ratio = floor(direction area ÷ all opening area × 100). For
                                    ' example, north 1.20 out of 4.00 gives 30. It stays 0 when
                                    ' there is no opening area at all.
                                    reg = Math.Floor((openArUnit(CInt(dirT) - 1) / openArSum) * 100)
                                End If

                                ' A direction with no opening area shows "-" rather than 0.
                                If openArUnit(CInt(dirT) - 1) = 0 Then
                                    mainCard.集計結果(CInt(dirT) - 1).設計時_計算値 = "-"
                                Else
                                    mainCard.集計結果(CInt(dirT) - 1).設計時_計算値 = reg.ToString("0")
                                End If

                                Dim pureVal As Decimal = CType(mainCard.集計結果(CInt(dirT) - 1).設計時_低減値, Decimal)
                                If openArUnit(CInt(dirT) - 1) = 0 Then
                                    mainCard.集計結果(CInt(dirT) - 1).設計時_表示値 = "-"
                                Else
                                    ' With one used direction or none, the ratio is shown as it
                                    ' is. With several, the reduction is subtracted first. For
                                    ' example, ratio 30 with reduction 20 gives 10, and ratio 30
                                    ' with reduction 35 gives -5, which shows as "0%以上".
                                    Dim chokusetu As Decimal = Math.Floor(If(UseDirTypeKeysAry.Count <= 1, _
                                                                             reg, reg - pureVal))
                                    ' Taken as a whole, this test is the same as chokusetu < 1.
                                    If chokusetu < 0 Or (chokusetu >= 0 And chokusetu < 1) Then
                                        mainCard.集計結果(CInt(dirT) - 1).設計時_表示値 = "0%以上"
                                    Else
                                        mainCard.集計結果(CInt(dirT) - 1).設計時_表示値 = chokusetu.ToString
                                    End If
                                End If

                            Next

                            ' Slot 5 holds the group total.
                            mainCard.集計結果(5).設計時_開口面積 = openArSum.ToString("0.00")
                            ' 総面積÷総居室面積×100 → 総開口部面積÷総居室面積×100
                            Dim reg_sum As Decimal = 0
                            If roomArSum > 0 Then
                                ' Total ratio = floor(all opening area ÷ room area × 100). For
                                ' example, 4.00 ÷ 20.00 gives 20. A zero room area leaves it at 0.
                                reg_sum = Math.Floor((openArSum / roomArSum) * 100)
                            End If

                            ' Shows "-" only when the group has no opening area at all.
                            If openArSum = 0 Then
                                mainCard.集計結果(5).設計時_計算値 = "-"
                            Else
                                mainCard.集計結果(5).設計時_計算値 = reg_sum.ToString("0")
                            End If
                            Dim pureVal_sum As Decimal = CType(mainCard.集計結果(5).設計時_低減値, Decimal)
                            ' For the total, the reduction is always subtracted, whatever the
                            ' number of directions.
                            Dim suc_sum As Decimal = Math.Floor(reg_sum - pureVal_sum)
                            ' A ratio of 0, caused by zero room area or a share below 1%, shows
                            ' "-" before the "0%以上" rule is checked.
                            If reg_sum = 0 Then
                                mainCard.集計結果(5).設計時_表示値 = "-"
                            ElseIf suc_sum < 0 Or (suc_sum >= 0 And suc_sum < 1) Then
                                mainCard.集計結果(5).設計時_表示値 = "0%以上"
                            Else
                                mainCard.集計結果(5).設計時_表示値 = suc_sum.ToString
                            End If
                            mainCard.住戸番号 = New List(Of String)
                            extCard.住戸番号 = New List(Of String)
                            ' The first 49 unit numbers go on the main card, which matches the
                            ' 7-by-7 grid the writer fills. Later ones go on the extension card.
                            For t = 0 To grpss.UnitList.Count - 1
                                If t < 49 Then
                                    mainCard.住戸番号.Add(grpss.UnitList(t).Text.Trim)
                                Else
                                    extCard.住戸番号.Add(grpss.UnitList(t).Text.Trim)
                                End If
                            Next

                            ' The extension card carries the same group string, so groupSort keeps
                            ' it together with its main card.
                            mainCard.グループ = grpss.ArrangedGroupNumber.ToString
                            extCard.グループ = mainCard.グループ

                            'メインのカードを追加
                            cards.Add(mainCard)
                            '継続カードを追加
                            If extCard.住戸番号.Count > 0 Then
                                cards.Add(extCard)
                            End If
                            index += 1

                        End If

                    Next
                Finally
                    .PrintingFlg = False
                End Try

            End With
            ' Gathers the cards of each group string in order of first appearance. groupSort
            ' empties the list it receives, so its result replaces cards.
            If cards.Count > 0 Then
                '最後にグループ順に並び替えて全て印刷
                cards = groupSort(cards)
            End If


            'ここからエクセル出力処理開始---------------------------------------------

            'データ部出力
            Dim page As Integer = 1
            ' Output starts at the first block of the first page.
            y_cnt = 0
            For cnt = 0 To cards.Count - 1
                ' After blocks at 0, 1000 and 2000 the offset reaches 3000. At that point a new
                ' page is added and the offset starts again at 0.
                If y_cnt > 2000 Then
                    y_cnt = 0
                    exSheet.AddPage()
                End If
                ' At the top of each page, clears the cell the closing note writes to (key &H3F7,
                ' offset -5), so copied pages do not repeat the note.
                If y_cnt = 0 Then

                    exSheet.SetValue(&H3F7 + y_cnt, -5, 0, "")
                End If

                ' Every card writes its group and type, including extension cards.
                exSheet.SetValue(&H3E8 + y_cnt, cards(cnt).グループ)
                exSheet.SetValue(&H3E9 + y_cnt, 0, 0, cards(cnt).タイプ)


                ' Only main cards have more than one room slot, so extension cards skip the room
                ' table.
                If cards(cnt).設計内容.Count > 1 Then

                    'セルに書き込み--------------------------
                    For t = 0 To cards(cnt).設計内容.Count - 1
                        ' Slots 13–19 are never filled, so they are skipped.
                        If t <= 12 Then
                            Dim str As String = cards(cnt).設計内容(t).設計時_居室名
                            Dim arval As String = cards(cnt).設計内容(t).設計時_居室面積

                            ' Every design value is written twice, to the design key and to the
                            ' matching construction key. The construction copies are starting
                            ' values that UpdateWorkSheet may replace with formulas.
                            exSheet.SetValue(&H3F2 + y_cnt, t, 0, str)
                            exSheet.SetValue(&H3F3 + y_cnt, t, 0, str)

                            ' Areas formatted as "0.00" are left empty. Other areas are written as
                            ' numbers.
                            If arval = "0.00" Then
                                exSheet.SetValue(&H3F4 + y_cnt, t, 0, "")
                                exSheet.SetValue(&H3F5 + y_cnt, t, 0, "")
                            Else
                                exSheet.SetValue(&H3F4 + y_cnt, t, 0, CDec(arval))
                                exSheet.SetValue(&H3F5 + y_cnt, t, 0, CDec(arval))
                            End If
                            exSheet.SetValue(&H3F6 + y_cnt, t, 0, cards(cnt).設計内容(t).設計時_方位)
                            exSheet.SetValue(&H3F7 + y_cnt, t, 0, cards(cnt).設計内容(t).設計時_開口符号)
                            exSheet.SetValue(&H3FC + y_cnt, t, 0, cards(cnt).設計内容(t).設計時_方位)
                            exSheet.SetValue(&H3FD + y_cnt, t, 0, cards(cnt).設計内容(t).設計時_開口符号)

                            ' The formatted width string is parsed back and rounded to three
                            ' decimals, so the cell gets a number rather than text. Blank widths
                            ' stay blank.
                            Dim year_str As String = cards(cnt).設計内容(t).設計時_幅

                            If IsNumeric(year_str) Then
                                Dim asc As Decimal = CDec(year_str)
                                Dim twice As Decimal = CDec(asc.ToString("0.000"))

                                exSheet.SetValue(&H3F8 + y_cnt, t, 0, twice)
                                exSheet.SetValue(&H3FE + y_cnt, t, 0, twice)
                            Else
                                exSheet.SetValue(&H3F8 + y_cnt, t, 0, "")
                                exSheet.SetValue(&H3FE + y_cnt, t, 0, "")
                            End If
                            '高さ
                            year_str = cards(cnt).設計内容(t).設計時_高さ
                            If IsNumeric(year_str) Then
                                Dim asc As Decimal = CDec(year_str)
                                Dim twice As Decimal = CDec(asc.ToString("0.000"))
                                exSheet.SetValue(&H3F9 + y_cnt, t, 0, twice)
                                exSheet.SetValue(&H3FF + y_cnt, t, 0, twice)
                            Else
                                exSheet.SetValue(&H3F9 + y_cnt, t, 0, "")
                                exSheet.SetValue(&H3FF + y_cnt, t, 0, "")
                            End If
                            '個数 H3FA
                            If IsNumeric(cards(cnt).設計内容(t).設計時_個数) AndAlso CDec(cards(cnt).設計内容(t).設計時_個数) > 0 Then
                                Dim tc As Decimal = CDec(cards(cnt).設計内容(t).設計時_個数)
                                exSheet.SetValue(&H3FA + y_cnt, t, 0, tc)
                                exSheet.SetValue(&H400 + y_cnt, t, 0, tc)
                            Else
                                exSheet.SetValue(&H3FA + y_cnt, t, 0, "")
                                exSheet.SetValue(&H400 + y_cnt, t, 0, "")
                            End If
                            '開口面積
                            If IsNumeric(cards(cnt).設計内容(t).設計時_開口面積) AndAlso CDec(cards(cnt).設計内容(t).設計時_開口面積) > 0 Then
                                ' The area string is rounded to two decimals before being written
                                ' as a Decimal.
                                Dim tc As Decimal = CDec(CDec(cards(cnt).設計内容(t).設計時_開口面積).ToString("0.00"))
                                exSheet.SetValue(&H3FB + y_cnt, t, 0, tc)
                                exSheet.SetValue(&H401 + y_cnt, t, 0, tc)
                            Else
                                exSheet.SetValue(&H3FB + y_cnt, t, 0, "")
                                exSheet.SetValue(&H401 + y_cnt, t, 0, "")
                            End If

                            ' Number formats are set for every written slot, including slots whose
                            ' value is blank.
                            exSheet.Cell(&H3F4 + y_cnt, t, 0).Attr.Format = "0.00"
                            exSheet.Cell(&H3F9 + y_cnt, t, 0).Attr.Format = "0.000"
                            exSheet.Cell(&H3F8 + y_cnt, t, 0).Attr.Format = "0.000"
                            exSheet.Cell(&H3FB + y_cnt, t, 0).Attr.Format = "0.00"
                            exSheet.Cell(&H3F5 + y_cnt, t, 0).Attr.Format = "0.00"
                            exSheet.Cell(&H3FF + y_cnt, t, 0).Attr.Format = "0.000"
                            exSheet.Cell(&H3FE + y_cnt, t, 0).Attr.Format = "0.000"
                            exSheet.Cell(&H401 + y_cnt, t, 0).Attr.Format = "0.00"
                        End If
                    Next
                    '居室面積合計
                    Dim valueS As String = Format(cards(cnt).設計時_居室面積_合計, "0.00")
                    exSheet.SetValue(&H76E + y_cnt, 0, 0, CDec(valueS))
                    ' GetCol and GetRow give the key's position. After subtracting one, it is used
                    ' to right-align the cell through XlBook.Pos, column first and then row.
                    Dim ex_x_cnt As Integer = exSheet.GetCol(&H76E + y_cnt) - 1
                    Dim ex_y_cnt As Integer = exSheet.GetRow(&H76E + y_cnt) - 1
                    exSheet.XlBook.Pos(ex_x_cnt, ex_y_cnt).Attr.PosHorz = ExcelCreator.xlPosHorz.xlPosHorzRight


                    '開口面積(設計時)
                    valueS = Format(cards(cnt).設計時_開口面積_合計, "0.00")
                    exSheet.SetValue(&H775 + y_cnt, 0, 0, CDec(valueS))
                    ex_x_cnt = exSheet.GetCol(&H775 + y_cnt) - 1
                    ex_y_cnt = exSheet.GetRow(&H775 + y_cnt) - 1
                    exSheet.XlBook.Pos(ex_x_cnt, ex_y_cnt).Attr.PosHorz = ExcelCreator.xlPosHorz.xlPosHorzRight

                    exSheet.Cell(&H76E + y_cnt, 0, 0).Attr.Format = "0.00"
                    exSheet.Cell(&H775 + y_cnt, 0, 0).Attr.Format = "0.00"
                End If
                'おわり-----------------------------------
                '集計表部分書き込み
                If cards(cnt).集計結果.Count > 1 Then
                    For j = 0 To 5
                        ' 設計時_開口面積 always holds a "0.00" string, so CDbl cannot fail here.
                        Dim valueS As String = Format(CDbl(cards(cnt).集計結果(j).設計時_開口面積), "0.00")
                        exSheet.SetValue(&H4B0 + y_cnt, j, 0, CDec(valueS))
                        '暫定
                        If IsNumeric(cards(cnt).集計結果(j).設計時_計算値) Then
                            exSheet.SetValue(&H4B1 + y_cnt, j, 0, CDec(cards(cnt).集計結果(j).設計時_計算値))
                        Else
                            exSheet.SetValue(&H4B1 + y_cnt, j, 0, cards(cnt).集計結果(j).設計時_計算値)
                        End If
                        ' 設計時_低減値 is an Integer, so it is always written as a number.
                        If IsNumeric(cards(cnt).集計結果(j).設計時_低減値) Then
                            exSheet.SetValue(&H4B2 + y_cnt, j, 0, CDec(cards(cnt).集計結果(j).設計時_低減値))
                        Else
                            exSheet.SetValue(&H4B2 + y_cnt, j, 0, CDec(cards(cnt).集計結果(j).設計時_低減値))
                        End If

                        ' The display value may be a number, "-" or "0%以上". Only numbers are
                        ' converted.
                        valueS = cards(cnt).集計結果(j).設計時_表示値
                        If IsNumeric(valueS) Then
                            exSheet.SetValue(&H4B3 + y_cnt, j, 0, CDec(valueS))
                        Else
                            exSheet.SetValue(&H4B3 + y_cnt, j, 0, valueS)
                        End If

                        exSheet.Cell(&H4B0 + y_cnt, j, 0).Attr.Format = "0.00"
                        exSheet.Cell(&H4B0 + y_cnt, j, 0).Attr.PosHorz = ExcelCreator.xlPosHorz.xlPosHorzRight
                        exSheet.Cell(&H4B1 + y_cnt, j, 0).Attr.Format = "0"
                        exSheet.Cell(&H4B1 + y_cnt, j, 0).Attr.PosHorz = ExcelCreator.xlPosHorz.xlPosHorzLeft

                        exSheet.Cell(&H4B2 + y_cnt, j, 0).Attr.Format = "0"
                        exSheet.Cell(&H4B2 + y_cnt, j, 0).Attr.PosHorz = ExcelCreator.xlPosHorz.xlPosHorzLeft

                        exSheet.Cell(&H4B3 + y_cnt, j, 0).Attr.Format = "0"
                        exSheet.Cell(&H4B3 + y_cnt, j, 0).Attr.PosHorz = ExcelCreator.xlPosHorz.xlPosHorzLeft

                        ' The construction-side summary cells get a format and alignment here,
                        ' although this method writes no value into them.
                        exSheet.Cell(&H4B4 + y_cnt, j, 0).Attr.Format = "0.00"
                        exSheet.Cell(&H4B4 + y_cnt, j, 0).Attr.PosHorz = ExcelCreator.xlPosHorz.xlPosHorzRight

                        exSheet.Cell(&H4B5 + y_cnt, j, 0).Attr.Format = "0"
                        exSheet.Cell(&H4B5 + y_cnt, j, 0).Attr.PosHorz = ExcelCreator.xlPosHorz.xlPosHorzLeft

                    Next


                End If

                '集計表部分おわり---------------------------------------------

                'フッター部分を編集
                Dim designUnits As List(Of String) = Me.unitSort(cards(cnt).住戸番号)

                ' Row and column positions in the 7-wide unit-number grid.
                Dim yokochar As Integer
                Dim tatechar As Integer
                ' Uses unitSort, which keeps only unit numbers that match a valid diagram room and
                ' puts them in diagram order. No more than 49 are written.
                For t = 0 To designUnits.Count - 1

                    If t >= 49 Then
                        Exit For
                    End If

                    ' Seven units per row. For example, t = 10 gives row 1, column 3. The t = 0
                    ' case gives the same result as the general formula.
                    yokochar = If(t = 0, 0, t Mod 7)
                    tatechar = If(t = 0, 0, CInt(Fix(t / 7)))

                    exSheet.SetValue(&H514 + y_cnt, tatechar, yokochar, designUnits.Item(t))

                Next

                page += 1
                ' Moves to the next key block. Page breaks are handled at the top of the loop.
                y_cnt += 1000
            Next


            ' A closing page is always added, even when there are no cards. Its note tells the
            ' user to copy whole pages of three groups to add more groups.
            exSheet.AddPage()
            exSheet.SetValue(&H3F7, -5, 0, "※さらにグループを追加する場合、この行を含めた3グループを1ページとしてページ単位で行全体をコピーしてください。")

            Return True

        End Function
        ''' <summary>
        ''' True only when all six summary display values of the two cards are equal. It stops at
        ''' the first difference.
        ''' </summary>
        Private Function verify(ByVal baseData As card, ByVal targetData As card) As Boolean
            Dim ret As Boolean = True
            Dim t As Integer

            For t = 0 To 5
                If baseData.集計結果(t).設計時_表示値 <> targetData.集計結果(t).設計時_表示値 Then
                    ret = False
                    Exit For
                End If
            Next

            Return ret
        End Function
        ''' <summary>
        ''' Groups cards that share a group string while keeping the order in which each group first
        ''' appears, and the order inside a group. For example, A1, B1, A2 becomes A1, A2, B1. The
        ''' list passed in ends up empty.
        ''' </summary>
        Private Function groupSort(ByVal master As List(Of card)) As List(Of card)

            Dim results As New List(Of card)
            If master.Count = 0 Then
                Return results
            End If

            ' The first card starts the first run and is moved to the result straight away.
            Dim currentGroup As String = master(0).グループ
            results.Add(master(0))
            master.RemoveAt(0)
            Dim chk As Boolean
            Dim m As Integer
            Dim i As Integer
            While master.Count <> 0

                chk = False
                ' Every remaining card with the current group is appended in list order.
                For m = 0 To master.Count - 1
                    If master(m).グループ = currentGroup Then
                        results.Add(master(m))
                        chk = True
                    End If
                Next
                If chk Then
                    ' Matches are removed from the back, so removing one does not shift the
                    ' indices still to be checked.
                    For i = master.Count - 1 To 0 Step -1
                        If master(i).グループ = currentGroup Then
                            master.RemoveAt(i)
                        End If
                    Next
                End If
                ' The next run starts with whichever card is now first.
                If master.Count > 0 Then
                    currentGroup = master(0).グループ
                End If
            End While


            Return results
        End Function
        ''' <summary>
        ''' Returns the unit numbers in the order of the diagram's rooms, taken from ToOrderItems.
        ''' Only rooms marked IsValidUnit whose text exactly equals a unit number are used. Unit
        ''' numbers with no matching room are dropped, and a duplicated unit number is added once
        ''' for each copy.
        ''' </summary>
        Private Function unitSort(ByVal master As List(Of String)) As List(Of String)

            Dim results As New List(Of String)
            If master.Count = 0 Then
                Return results
            End If

            For Each room As DiagramRoom In Me._document.DiagramRoot.Rooms.ToOrderItems
                If room.IsValidUnit Then
                    For m = 0 To master.Count - 1
                        If room.Text = master(m) Then
                            results.Add(master(m))
                        End If
                    Next
                End If
            Next

            Return results
        End Function

        ''' <summary>
        ''' Finishes the real worksheet in three steps: locking per block, validation plus formulas
        ''' per block, and protection. An exception in either loop is caught, that pass ends, and
        ''' the method goes on.
        ''' </summary>
        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As WorkSheet)

            Dim t As Integer = 0
            Dim rowCnt As Integer
            Dim pageCnt As Integer
            ' First data row of the first block. It advances 13 rows per block and 18 more after
            ' the third block, so the next page starts 44 rows later (6, 19, 32, then 50).
            Dim y As Integer = 6
            rowCnt = workSheet.UsedRange.Rows().Count
            ' Used rows are rounded down to whole 44-row pages. For example, 100 rows gives 2
            ' pages, which is 88 rows.
            pageCnt = rowCnt \ 44
            rowCnt = (44 * pageCnt)
            ' The sheet must be unprotected before Locked flags and formulas can be changed.
            workSheet.UnProtect()

            Try
                Do While t < rowCnt
                    ' Three group blocks per page.
                    For m As Integer = 0 To 2

                        If m > 0 Then

                            y += 13
                        End If
                        ' A block with a room name in column B gets its design columns locked,
                        ' together with the summary area T–Z. Construction width and height (N–O)
                        ' are locked only in open-section-list mode. A block without a room name
                        ' gets only N–O, Q and Y–Z locked.
                        If workSheet.Cells(y, 2).Value IsNot Nothing Then
                            workSheet.Range(y, 2, y + 11, 2).Locked = True
                            workSheet.Range(y, 4, y + 12, 4).Locked = True
                            workSheet.Range(y, 6, y + 11, 11).Locked = True
                            If Me._document.Properties.UseOpenSectionListMode = UseOpenSectionListKeys.[Use] Then
                                workSheet.Range(y, 14, y + 11, 15).Locked = True
                            End If
                            workSheet.Range(y, 17, y + 11, 17).Locked = True
                            workSheet.Range(y, 20, y + 5, 26).Locked = True
                        Else
                            workSheet.Range(y, 14, y + 11, 15).Locked = True
                            workSheet.Range(y, 17, y + 11, 17).Locked = True
                            workSheet.Range(y, 25, y + 5, 26).Locked = True
                        End If

                        ' Writes the total-row labels on the 13th row of the block in columns B, F
                        ' and L.
                        workSheet.Cells(y + 12, 2).Value = "合  計"
                        workSheet.Cells(y + 12, 6).Value = "合  計"
                        workSheet.Cells(y + 12, 12).Value = "合  計"

                    Next
                    ' Moves to the next page. The steps 13 + 13 + 18 add up to 44.
                    t += 44
                    y += 18
                Loop
            Catch ex As Exception

            End Try


            ' Stays False until the first cell of the next page is empty, so formulas are written
            ' page by page until then.
            Dim continue_flg_back As Boolean = False '建具寸法の予約分岐フラグ誤作動防止
            Dim pageindex As Integer = 1
            Dim groupname As String = "建具寸法(建設)"
            Dim Formula As String = "=FittingList" 'ここでvalidationの対象とする範囲を調整)
            Dim fittingFormula As String = Formula
            Dim idy As Integer = 19
            ' Column S, rows 4–604, of the "建設" fitting sheet becomes the named range FittingList,
            ' which is the source of the symbol list in column M.
            Dim ws_tr As WorkSheet = Me._printDocument.WorkSheets.Item(groupname)
            Dim rng As Range = ws_tr.Range(4, idy, 604, idy)

            rng.Name = "FittingList"
            ' The sheet name is quoted so it can be used inside formula references.
            groupname = "'" & groupname & "'"

            Try
                Do While Not (continue_flg_back)
                    For i = 1 To 3
                        ' Block rows for page p and block i run from (p-1)×44 + (i-1)×13 + 6 to
                        ' that value plus 11. For example, page 1, block 2 covers rows 19–30, and
                        ' row 31 is its total row.
                        Dim blockStartRow As Integer = ((pageindex - 1) * 44) + ((i - 1) * 13) + 5 + 1
                        Dim blockEndRow As Integer = ((pageindex - 1) * 44) + ((i - 1) * 13) + 16 + 1
                        ' Column L gets a direction list. The information alert style warns about
                        ' other entries but still accepts them.
                        Dim validation_a = workSheet.Range(blockStartRow, 12, blockEndRow, 12).Validation
                        validation_a.Delete()
                        '有効なデータ("北,東,南,西,真上")
                        validation_a.Add(Validation.XlDVTypeEnum.xlValidateList, Validation.XlDVAlertStyleEnum.xlValidAlertInformation, Validation.XlFormatConditionOperatorEnum.xlEqual, "北,東,南,西,真上", "")
                        validation_a.Dispose()
                        ' Column M gets a symbol list taken from FittingList.
                        Dim validation_b = workSheet.Range(blockStartRow, 13, blockEndRow, 13).Validation
                        validation_b.Delete()
                        validation_b.Add(Validation.XlDVTypeEnum.xlValidateList, Validation.XlDVAlertStyleEnum.xlValidAlertInformation, Validation.XlFormatConditionOperatorEnum.xlEqual, fittingFormula, "")
                        validation_b.Dispose()
                        Dim zz As Integer
                        For zz = blockStartRow To blockEndRow
                            Dim synchroFlg As Boolean = False

                            ' synchroFlg is set when column M names a known opening and column N
                            ' or O differs from that opening's stored width or height. Those
                            ' edited sizes are kept instead of being overwritten with lookup
                            ' formulas.
                            If workSheet.Cells(zz, 13).Value IsNot Nothing Then
                                Dim objStr As String = workSheet.Cells(zz, 13).Value.ToString()
                                If objStr.Length > 0 Then
                                    Dim openingItem As Belsara.DocumentObjects.Opening = Me._document.Openings.FindSymbol(objStr)
                                    If openingItem IsNot Nothing Then
                                        If workSheet.Cells(zz, 14).Value IsNot Nothing AndAlso openingItem.Width <> ConvertValue.ToDecimal(workSheet.Cells(zz, 14).Value.ToString) Then
                                            synchroFlg = True

                                        ElseIf workSheet.Cells(zz, 15).Value IsNot Nothing AndAlso openingItem.Height <> ConvertValue.ToDecimal(workSheet.Cells(zz, 15).Value.ToString) Then
                                            synchroFlg = True
                                        End If
                                    End If
                                End If
                            End If

                            If Not synchroFlg Then
                                ' Construction width in column N. It is blank when M is empty,
                                ' otherwise the second column of the fitting table looked up by
                                ' the symbol. If the symbol is not found it falls back to column
                                ' H. For row 20 this becomes =IF($M20="",...).
                                Dim strA As String = "=IF($M#1="""","""",IF(ISERROR(VLOOKUP($M#1,#2!$S$5:$U$604,2,FALSE)),$H#1,VLOOKUP($M#1,#2!$S$5:$U$604,2,FALSE)))"
                                strA = Replace(strA, "#1", CStr(zz))
                                strA = Replace(strA, "#2", groupname)
                                workSheet.Cells(zz, 14).Value = strA
                            End If


                            If Not synchroFlg Then
                                ' Construction height in column O, using the same lookup with
                                ' table column 3 and a fallback to column I.
                                Dim strA As String = "=IF($M#1="""","""",IF(ISERROR(VLOOKUP($M#1,#2!$S$5:$U$604,3,FALSE)),$I#1,VLOOKUP($M#1,#2!$S$5:$U$604,3,FALSE)))"
                                strA = Replace(strA, "#1", CStr(zz))
                                strA = Replace(strA, "#2", groupname)
                                workSheet.Cells(zz, 15).Value = strA
                            End If

                            ' Count in column P. It is blank when M is empty, otherwise the
                            ' current numeric value of column J written into the formula as a
                            ' constant. It defaults to 1 when J is empty or non-numeric.
                            Dim strB As String = "=IF($M#1="""", """", #2)"
                            strB = Replace(strB, "#1", CStr(zz))
                            Dim opStr As String = "1"
                            If workSheet.Cells(zz, 10).Value IsNot Nothing AndAlso IsNumeric(workSheet.Cells(zz, 10).Value) Then
                                opStr = workSheet.Cells(zz, 10).Value.ToString
                            End If
                            strB = Replace(strB, "#2", opStr)
                            workSheet.Cells(zz, 16).Value = strB

                            ' Area in column Q = ROUNDDOWN(N × O × P, 2), shown blank on any
                            ' error. For example, 1.690 × 2.000 × 1 gives 3.38.
                            Dim strC As String = "ROUNDDOWN(N#1*O#1*P#1,2)"
                            strC = Replace(strC, "#1", CStr(zz))
                            strB = "=IF(ISERROR(#1),"""",#1)"
                            strB = Replace(strB, "#1", strC)
                            workSheet.Cells(zz, 17).Value = strB

                        Next

                        ' The total row, just below the block, sums room areas in column E and
                        ' construction areas in column Q.
                        Formula = "=SUM(E" & blockStartRow.ToString & ":E" & blockEndRow.ToString & ")"
                        workSheet.Cells(blockEndRow + 1, 5).Value = Formula
                        Formula = "=SUM(Q" & blockStartRow.ToString & ":Q" & blockEndRow.ToString & ")"
                        workSheet.Cells(blockEndRow + 1, 17).Value = Formula

                        ' The six summary rows start at the block's first row. Rows 0–4 are
                        ' directions and row 5 is the total.
                        For j = 0 To 5

                            Dim yy As Integer = blockStartRow + j
                            If j < 5 Then
                                Formula = "="
                                For xx = blockStartRow To blockEndRow

                                    ' For each direction row, column X adds up the Q areas of
                                    ' every block row whose direction in L equals that row's S
                                    ' cell. Empty Q cells count as 0.
                                    Dim strB As String = "IF(L#1=S#2,IF(Q#1="""",0,Q#1),0)"
                                    strB = Replace(strB, "#1", CStr(xx))
                                    strB = Replace(strB, "#2", CStr(yy))
                                    If xx > blockStartRow Then
                                        strB = "+" + strB
                                    End If
                                    Formula += strB
                                Next
                                workSheet.Cells(yy, 24).Value = Formula
                            Else
                                ' The total row's X is the sum of the five direction rows.
                                Formula = "=SUM(X#1:X#2)"
                                Formula = Replace(Formula, "#1", blockStartRow.ToString)
                                Formula = Replace(Formula, "#2", (blockStartRow + 4).ToString)
                                workSheet.Cells(yy, 24).Value = Formula
                            End If
                            If j < 5 Then
                                ' Z is "-" with no area in this direction and blank when the
                                ' block's Q total is 0. Otherwise it holds the floored share;
                                ' blockStartRow + 12 is the total row.
                                Formula = "IF(X#1=0,""-"",IF(Q#2=0,"""",FLOOR(X#1/Q#2*100,1)))"
                                Formula = Replace(Formula, "#1", yy.ToString)
                                Formula = Replace(Formula, "#2", (blockStartRow + 12).ToString)
                                workSheet.Cells(yy, 26).Value = "=" + Formula
                                ' The value is wrapped in parentheses when Z is below the integer
                                ' in column W, where "0%以上" and "-" count as 0, or when Z is "-"
                                ' and W differs from it.
                                Dim form_b As String = "IF(OR(Z#1<IF(OR(W#1=""0%以上"",W#1=""-""),0,INT(W#1)),AND(Z#1=""-"",W#1<>Z#1)),""("","""") & " + Formula + " & IF(OR(Z#1<IF(OR(W#1=""0%以上"",W#1=""-""),0,INT(W#1)),AND(Z#1=""-"",W#1<>Z#1)),"")"","""")"
                                ' A share of 0 with some area in the direction shows "0%以上".
                                ' Otherwise the possibly bracketed value is shown.
                                Formula = "=IF(Z#1=0,IF(X#1>0,""0%以上""," & form_b & ")," & form_b & ")"
                                Formula = Replace(Formula, "#1", yy.ToString)
                                workSheet.Cells(yy, 25).Value = Formula

                            Else
                                ' Total share = floor(total Q ÷ total E × 100), or "-" when the
                                ' room-area total is 0.
                                Formula = "IF(E#1=0,""-"",FLOOR(Q#1/E#1*100,1))"
                                Formula = Replace(Formula, "#1", (blockStartRow + 12).ToString)
                                workSheet.Cells(yy, 26).Value = "=" + Formula
                                ' The total is bracketed only when Z is below W's integer value.
                                Dim form_b As String = "=IF(Z#1<IF(OR(W#1=""0%以上"",W#1=""-""),0,INT(W#1)),""("","""") & " + Formula + " & IF(Z#1<IF(OR(W#1=""0%以上"",W#1=""-""),0,INT(W#1)),"")"","""")"
                                form_b = Replace(form_b, "#1", yy.ToString)
                                workSheet.Cells(yy, 25).Value = form_b

                            End If

                        Next
                    Next
                    ' Goes on to the next page only when column A of its first row, pageindex × 44
                    ' + 1, has a value. After page 1 that is row 45.
                    continue_flg_back = workSheet.Cells((pageindex * 44) + 1, 1).Value Is Nothing
                    pageindex += 1
                Loop
            Catch ex As Exception

            End Try
            ' Protection is restored even when either loop ended early on a caught exception.
            workSheet.Protect(Root.Constants.ExcelSheetPassword)
        End Sub
    End Class
End Namespace
