' Builds the 面積詳細 daylighting sheet. For each light-environment group it reads per-room design
' values into print cards. It computes each compass direction's share of opening area and the
' overall opening-to-room ratio, then writes the cards into the virtual Excel sheet, three per
' page. UpdateVirtualExcelSheet does the whole pass: it builds cards while PrintingFlg is set,
' reorders them with groupSort so cards with equal group numbers sit together, and writes each
' card through numeric cell keys shifted by 1000 per card slot. unitSort puts each card's unit
' names into the document's room order before printing.
Namespace Belsara.PrintDocumentObjects

    ''' <summary>
    ''' 「採光　面積詳細」シートのクラスです。
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    Public Class PrintSheetOfLightEnvironment : Inherits PrintSheetBase


#Region "内部構造体"

        ''' <summary>
        ''' Cell keys for one card block. The output loop writes these numbers as literals plus the
        ''' card's slot offset of 0, 1000 or 2000, so a changed value here must be matched there.
        ''' </summary>
        Private Enum CellKeys
            グループ番号 = 1000
            タイプ1 = 1001
            タイプ2 = 1002
            タイプ3 = 1003
            タイプ4 = 1004
            設計時_居室名 = 1010
            建設時_居室名 = 1011
            設計時_居室面積 = 1012
            建設時_居室面積 = 1013
            設計時_方位 = 1014
            設計時_開口符号 = 1015
            設計時_幅 = 1016
            設計時_高さ = 1017
            設計時_個数 = 1018
            設計時_開口面積 = 1019
            建設時_方位 = 1020
            建設時_開口符号 = 1021
            建設時_幅 = 1022
            建設時_高さ = 1023
            建設時_個数 = 1024
            建設時_開口面積 = 1025
            北_設計時_開口面積 = 1200
            北_設計時_計算値 = 1201
            北_設計時_低減値 = 1202
            北_設計時_表示値 = 1203
            北_建設時_開口面積 = 1204
            北_建設時_表示値 = 1205
            住戸番号 = 1300
            設計時_居室面積_合計 = 1902
            建設時_居室面積_合計 = 1903
            設計時_開口面積_合計 = 1909
            建設時_開口面積_合計 = 1914
        End Enum

        ''' <summary>
        ''' One printed card. A group yields a main card (メイン True) and, when it has more than 49
        ''' units, a second overflow card carrying the remaining unit names.
        ''' </summary>
        Private Structure card
            ''' <summary>
            ''' Set to z + 1, the 1-based position of the qualifying group, and shared by both cards
            ''' of that group.
            ''' </summary>
            Dim キー As Integer
            Dim メイン As Boolean
            Dim グループ As String
            Dim タイプ As String
            ''' <summary>
            ''' The main card allocates 20 slots, but only slots 0 to 12 are filled and printed. The
            ''' overflow card holds one empty slot.
            ''' </summary>
            Dim 設計内容() As roomField
            ''' <summary>
            ''' Slots 0 to 4 are indexed by direction key minus 1. Slot 5 holds the whole-unit
            ''' totals.
            ''' </summary>
            Dim 集計結果() As openField
            Dim 住戸番号 As List(Of String)

            Dim 設計時_居室面積_合計 As Decimal
            Dim 設計時_開口面積_合計 As Decimal
        End Structure

        ''' <summary>
        ''' Values are kept as preformatted display strings. Blanks stand for zero or non-numeric
        ''' widths, heights and opening areas.
        ''' </summary>
        Private Structure roomField
            Dim 設計時_居室名 As String
            Dim 建設時_居室名 As String
            Dim 設計時_居室面積 As String
            Dim 建設時_居室面積 As String
            Dim 設計時_方位 As String
            Dim 設計時_開口符号 As String
            Dim 設計時_幅 As String
            Dim 設計時_高さ As String
            Dim 設計時_個数 As String
            Dim 設計時_開口面積 As String
            Dim 建設時_方位 As String
            Dim 建設時_開口符号 As String
            Dim 建設時_幅 As String
            Dim 建設時_高さ As String
            Dim 建設時_個数 As String
            Dim 建設時_開口面積 As String
        End Structure

        Private Structure openField
            Dim 設計時_開口面積 As String
            Dim 設計時_計算値 As String
            ''' <summary>
            ''' Read as an integer from document keys 50 to 55 and subtracted from the computed
            ''' percentage to give the displayed value.
            ''' </summary>
            Dim 設計時_低減値 As Integer
            Dim 設計時_表示値 As String
            Dim 建設時_開口面積 As String
            Dim 建設時_表示値 As String
        End Structure

#End Region

        ''' <summary>
        ''' プリントシートのブックの参照を提供します。
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return Me._parentBookObject
            End Get
        End Property

        ''' <summary>
        ''' シート名を取得します。
        ''' </summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "面積詳細"
            End Get
        End Property


        ''' <summary>
        ''' Parent document passed to the constructor and returned by BookBase.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="printDocumentOfEvaluation">親となるドキュメントオブジェクト印刷クラスの参照を指定します。</param>
        ''' <param name="pageNumber">印刷シートの倍率を決定するページ数を指定します。</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal printDocumentOfEvaluation As PrintDocumentBase, ByVal pageNumber As PageNumber)

            MyBase.New(printDocumentOfEvaluation, pageNumber)
            Me._parentBookObject = printDocumentOfEvaluation

        End Sub

        ''' <summary>
        ''' シートを更新します。
        ''' </summary>
        ''' <remarks></remarks>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

            'ヘッダー・フッターを書き込みます。
            Me.HeaderFooterWrite(exSheet)

            Dim count As Integer       '印刷完了の数字取得
            Dim twoTimes As Boolean = False '同じカードを二つ出します
            Dim cards As List(Of card)
            Dim z As Integer
            Dim i As Integer
            Dim index As Integer
            Dim j As Integer
            Dim pcName As String            '部屋名　抜き取り用
            Dim countY As Integer = 0

            pcName = ""     'チェック用の文字
            cards = New List(Of card)

            index = 1       '住戸よみ出し順
            z = 0
            ' Raised while group values are read for printing and lowered in the Finally block,
            ' even if reading throws.
            Me._document.UnitLightEnvironment.PrintingFlg = True
            Try


                For Each group As Belsara.DocumentObjects.Group In Me._document.UnitLightEnvironment.Groups
                    ' Activated before its values are read through
                    ' group.Document.UnitLightEnvironment below.
                    group.Activate()

                    Dim flgCard As Boolean = True       '変更で追加室居室面積のチェック

                    ' In 変更 mode a group gets a card only if one of its units has the same Text as
                    ' some ModifyRoom's CurrentRoom. Exit For leaves only the inner loop, but
                    ' flgCard stays True.
                    If Me._document.Properties.ProjectFileMode = DocumentObjects.ProjectFileModeKeys.変更 Then flgCard = False

                    If flgCard = False Then
                        '追加部屋なんで、グループは仮グループで行ける
                        For Each room As ZALLALOR.DiagramRoom In group.UnitList
                            For Each modiRoom As DocumentObjects.ModifyRoom In Me._document.ModifyRooms
                                If modiRoom.CurrentRoom IsNot Nothing AndAlso room.Text = modiRoom.CurrentRoom.Text Then
                                    flgCard = True
                                    Exit For
                                End If
                            Next
                        Next
                    End If
                    ' In every mode, groups with ArrangedGroupNumber 0 or no units are skipped.
                    If group.ArrangedGroupNumber = 0 OrElse group.UnitList.Count = 0 Then flgCard = False

                    If flgCard Then

                        Dim grp As Belsara.DocumentObjects.DocumentUnitLightEnvironment = group.Document.UnitLightEnvironment

                        ' The main card gets 20 room slots and 6 summary slots. Type2 gets
                        ' one-element arrays, so the output loop's Count > 1 checks print only its
                        ' group, type and unit numbers.
                        Dim Type1 As card = Nothing
                        ReDim Type1.設計内容(19)
                        ReDim Type1.集計結果(5)
                        Type1.キー = z + 1
                        Type1.メイン = True
                        Dim Type2 As card = Nothing
                        ReDim Type2.設計内容(0)
                        ReDim Type2.集計結果(0)
                        Type2.タイプ = ""
                        Type2.キー = z + 1
                        Type2.メイン = False

                        Type1.タイプ = grp.GetValue(Belsara.DocumentObjects.DocumentUnitLightEnvironmentKeys.Offset)
                        Type2.タイプ = Type1.タイプ
                        Dim room設計時_居室面積 As Decimal() = New Decimal() {0, 0, 0, 0, 0}
                        Dim room設計時_居室面積_合計 As Decimal = 0
                        Dim flgNoRoom As Boolean = False
                        ' The room-area total comes from the first unit's LivingRoomArea when
                        ' numeric. If it is missing, non-numeric or zero, flgNoRoom makes the loop
                        ' below sum the 13 room areas instead.
                        If group.UnitList(0).LivingRoomArea IsNot Nothing AndAlso IsNumeric(group.UnitList(0).LivingRoomArea) Then room設計時_居室面積_合計 = CDec(group.UnitList(0).LivingRoomArea)
                        flgNoRoom = room設計時_居室面積_合計 = 0
                        Dim 設計時_開口面積() As Decimal = New Decimal() {0, 0, 0, 0, 0}
                        Dim 設計時_開口面積_合計 As Decimal = 0
                        Dim j1 As Integer = 0
                        Dim max As Integer = grp.GetIntValue(DocumentObjects.DocumentUnitLightEnvironmentKeys.最大室数)
                        ' Distinct directions that have a positive opening area. Its count later
                        ' decides whether the reduction value is subtracted.
                        Dim directionList As New List(Of ZALLALOR.ZALLALORConstants.DirectionTypeKeys)

                        ' Reads the 13 room rows of design data, rows 0 to 12, and accumulates
                        ' per-direction and total areas.
                        For j2 As Integer = 0 To 12
                            j1 = j2
                            Dim documentKey As Belsara.DocumentObjects.DocumentUnitLightEnvironmentKeys
                            Dim setValues As String
                            documentKey = grp.GetDataKey(j2, Belsara.DocumentObjects.DocumentUnitLightEnvironmentKeys.室名)
                            setValues = grp.GetValue(documentKey)
                            Type1.設計内容(j2).設計時_居室名 = setValues

                            documentKey = grp.GetDataKey(j2, Belsara.DocumentObjects.DocumentUnitLightEnvironmentKeys.居室面積)
                            setValues = grp.GetValue(documentKey)
                            ' Non-numeric areas become "0" so CDec cannot throw. They are stored
                            ' as "0.00", which the output prints blank.
                            setValues = If(IsNumeric(setValues), setValues, "0")
                            Dim d1 As Decimal = CDec(setValues)
                            If flgNoRoom Then
                                room設計時_居室面積_合計 += d1
                            End If
                            Type1.設計内容(j2).設計時_居室面積 = Format(d1, "#0.00")

                            documentKey = grp.GetDataKey(j2, Belsara.DocumentObjects.DocumentUnitLightEnvironmentKeys.方位)
                            Dim direction As String = ZALLALOR.ZALLALORConstants.GetDirectionName(CType(grp.GetIntValue(documentKey), ZALLALOR.ZALLALORConstants.DirectionTypeKeys))
                            Type1.設計内容(j2).設計時_方位 = direction
                            ' The direction key is recovered from its name. A room without a
                            ' direction gives None and is left out of the per-direction sums.
                            Dim key = ZALLALOR.ZALLALORConstants.GetDirectionKey(direction)

                            documentKey = grp.GetDataKey(j2, Belsara.DocumentObjects.DocumentUnitLightEnvironmentKeys.開口符号)
                            setValues = grp.GetValue(documentKey)
                            Type1.設計内容(j2).設計時_開口符号 = setValues

                            documentKey = grp.GetDataKey(j2, Belsara.DocumentObjects.DocumentUnitLightEnvironmentKeys.幅)
                            setValues = grp.GetValue(documentKey)
                            ' "0" or non-numeric widths print blank. Others get three decimals, so
                            ' "1.2" becomes "1.200".
                            Type1.設計内容(j2).設計時_幅 = If(setValues = "0", "", If(IsNumeric(setValues), Format(CDbl(setValues), "#0.000"), ""))

                            documentKey = grp.GetDataKey(j2, Belsara.DocumentObjects.DocumentUnitLightEnvironmentKeys.高さ)
                            setValues = grp.GetValue(documentKey)
                            setValues = If(IsNumeric(setValues), setValues, "0")
                            Type1.設計内容(j2).設計時_高さ = If(setValues = "0", "", If(IsNumeric(setValues), Format(CDbl(setValues), "#0.000"), ""))

                            documentKey = grp.GetDataKey(j2, Belsara.DocumentObjects.DocumentUnitLightEnvironmentKeys.個数)
                            setValues = ""
                            grp.TryGetValue(documentKey, setValues)
                            Type1.設計内容(j2).設計時_個数 = setValues

                            documentKey = grp.GetDataKey(j2, Belsara.DocumentObjects.DocumentUnitLightEnvironmentKeys.開口面積)
                            setValues = grp.GetValue(documentKey)
                            setValues = If(IsNumeric(setValues), setValues, "0")
                            Dim d2 As Decimal = CDec(setValues)
                            ' The raw value is parsed again into d2. Decimal.TryParse sets d2 to 0
                            ' on failure, so a non-numeric opening area adds nothing.
                            Decimal.TryParse(grp.GetValue(documentKey), d2)
                            If d2 > 0 AndAlso directionList.Contains(key) = False AndAlso key <> ZALLALOR.ZALLALORConstants.DirectionTypeKeys.None Then
                                directionList.Add(key)
                            End If
                            設計時_開口面積_合計 += d2
                            ' Zero opening area prints blank. Otherwise it is shown with two
                            ' decimals.
                            Type1.設計内容(j2).設計時_開口面積 = If(setValues = "0", "", Format(CDbl(setValues), "0.00"))
                            ' The five-slot arrays are indexed at key - 1, so any key other than
                            ' None must be 1 to 5.
                            If key <> ZALLALOR.ZALLALORConstants.DirectionTypeKeys.None Then
                                room設計時_居室面積(key - 1) += d1
                                設計時_開口面積(key - 1) += d2
                            End If
                        Next

                        ' The rebuilt total is written back to every unit of the group, so later
                        ' reads of LivingRoomArea see the sum.
                        If flgNoRoom Then
                            For Each r As ZALLALOR.DiagramRoom In group.UnitList
                                r.LivingRoomArea = room設計時_居室面積_合計.ToString
                            Next
                        End If
                        Type1.設計時_居室面積_合計 = room設計時_居室面積_合計
                        Type1.設計時_開口面積_合計 = 設計時_開口面積_合計

                        '集計結果
                        Dim j3 As Integer = 0
                        Dim documentKeyX As DocumentObjects.DocumentUnitLightEnvironmentKeys
                        Do
                            ' Reduction values for summary slots 0 to 5 come from document keys 50
                            ' through 55, one per slot.
                            documentKeyX = CType(50 + j3, Belsara.DocumentObjects.DocumentUnitLightEnvironmentKeys)
                            Type1.集計結果(j3).設計時_低減値 = grp.GetIntValue(documentKeyX)
                            j3 += 1
                        Loop Until j3 > 5

                        ' Each direction's share is floor(direction area / total opening area ×
                        ' 100). For example, N = 2.00 and S = 6.00 give a total of 8.00, so N is
                        ' 25 and S is 75.
                        For key As ZALLALOR.ZALLALORConstants.DirectionTypeKeys = ZALLALOR.ZALLALORConstants.DirectionTypeKeys.N To CType(5, ZALLALOR.ZALLALORConstants.DirectionTypeKeys)
                            Type1.集計結果(key - 1).設計時_開口面積 = 設計時_開口面積(key - 1).ToString("0.00")
                            Dim s1 As Decimal = 0
                            If 設計時_開口面積_合計 > 0 Then
                                s1 = Math.Floor((設計時_開口面積(key - 1) / 設計時_開口面積_合計) * 100)
                            End If

                            If 設計時_開口面積(key - 1) = 0 Then
                                ' "-" marks a direction with no openings. "0%以上" marks a share
                                ' that floors to 0.
                                Type1.集計結果(key - 1).設計時_計算値 = "-"
                            ElseIf s1 = 0 Then
                                Type1.集計結果(key - 1).設計時_計算値 = "0%以上"
                            Else
                                Type1.集計結果(key - 1).設計時_計算値 = s1.ToString("0")
                            End If

                            Dim d1 As Decimal = Type1.集計結果(key - 1).設計時_低減値
                            If 設計時_開口面積(key - 1) = 0 Then
                                Type1.集計結果(key - 1).設計時_表示値 = "-"
                            Else
                                ' The reduction is subtracted only when more than one direction
                                ' has openings. For example, N share 25 with reduction 10 shows
                                ' 15. With a single direction its share of 100 is shown unchanged.
                                Dim s2 As Decimal = Math.Floor(If(directionList.Count <= 1, s1, s1 - d1))
                                ' Any result below 1, including negative ones, shows as "0%以上".
                                If s2 < 0 Or (s2 >= 0 And s2 < 1) Then
                                    Type1.集計結果(key - 1).設計時_表示値 = "0%以上"
                                Else
                                    Type1.集計結果(key - 1).設計時_表示値 = s2.ToString
                                End If
                            End If
                        Next
                        '全体の価を計算する
                        Type1.集計結果(5).設計時_開口面積 = 設計時_開口面積_合計.ToString("0.00")
                        Dim ss1 As Decimal = 0

                        If Type1.設計時_居室面積_合計 > 0 Then
                            ' Overall ratio is floor(total opening / total room area × 100), so
                            ' 8.00 over 40.00 gives 20. It stays 0 when the room total is 0.
                            ss1 = Math.Floor((設計時_開口面積_合計 / Type1.設計時_居室面積_合計) * 100)
                        End If

                        If 設計時_開口面積_合計 = 0 Then
                            Type1.集計結果(5).設計時_計算値 = "-"
                        Else
                            Type1.集計結果(5).設計時_計算値 = ss1.ToString("0")
                        End If

                        Dim dd1 As Decimal = Type1.集計結果(5).設計時_低減値

                        ' The overall row always subtracts its reduction, whatever the direction
                        ' count. It shows "-" whenever the ratio is 0, which includes a zero room
                        ' area.
                        Dim ds2 As Decimal = Math.Floor(ss1 - dd1)
                        If ss1 = 0 Then
                            Type1.集計結果(5).設計時_表示値 = "-"
                        ElseIf ds2 < 0 Or (ds2 >= 0 And ds2 < 1) Then
                            Type1.集計結果(5).設計時_表示値 = "0%以上"
                        Else
                            Type1.集計結果(5).設計時_表示値 = ds2.ToString
                        End If

                        Type1.住戸番号 = New List(Of String)
                        Type2.住戸番号 = New List(Of String)

                        ' The first 49 units (a 7 × 7 grid) go on the main card and the rest on
                        ' the overflow card. The overflow card is added only if it received units.
                        For k As Integer = 0 To group.UnitList.Count - 1
                            If k < 49 Then
                                Type1.住戸番号.Add(group.UnitList(k).Text.Trim)
                            Else
                                Type2.住戸番号.Add(group.UnitList(k).Text.Trim)
                            End If
                        Next
                        Type1.グループ = group.ArrangedGroupNumber.ToString
                        Type2.グループ = Type1.グループ


                        cards.Add(Type1)
                        If Type2.住戸番号.Count > 0 Then
                            cards.Add(Type2)
                        End If

                        z += 1
                    End If
                Next

            Finally
                Me._document.UnitLightEnvironment.PrintingFlg = False
            End Try

            ' Reorders cards so that those sharing a group number become adjacent, keeping
            ' first-appearance order.
            cards = Me.groupSort(cards)

            'ソートした値をエクセル出力

            z = 1
            count = 0
            For i = 0 To cards.Count - 1
                ' Each card takes a 1000-key slot. Offsets 0, 1000 and 2000 fill a page, and the
                ' fourth card (count 3000) triggers AddPage and resets to 0.
                If count > 2000 Then
                    count = 0
                    exSheet.AddPage()
                End If
                ' Keys are the CellKeys values plus the slot offset, so card two's group number
                ' goes to 2000.
                exSheet.SetValue(1000 + count, cards(i).グループ)
                exSheet.SetValue(1001 + count, 0, 0, cards(i).タイプ)
                If cards(i).設計内容.Count > 1 Then
                    For index2 As Integer = 0 To cards(i).設計内容.Count - 1
                        ' Only rows 0 to 12 are printed, matching the 13 rows read above.
                        If index2 > 12 Then Exit For
                        Dim room As String = cards(i).設計内容(index2).設計時_居室名
                        Dim roomMenseki As String = cards(i).設計内容(index2).設計時_居室面積

                        exSheet.SetValue(1010 + count, index2, 0, room)

                        ' Zero room areas stored as "0.00" print blank.
                        exSheet.SetValue(1012 + count, index2, 0, If(roomMenseki = "0.00", "", roomMenseki))
                        exSheet.SetValue(1014 + count, index2, 0, cards(i).設計内容(index2).設計時_方位)
                        exSheet.SetValue(1015 + count, index2, 0, cards(i).設計内容(index2).設計時_開口符号)

                        Dim wData As String = cards(i).設計内容(index2).設計時_幅
                        ' Stored strings are reformatted to three decimals, and blank or
                        ' non-numeric strings print blank.
                        wData = If(IsNumeric(wData), Format(CDbl(wData), "0.000"), "")
                        exSheet.SetValue(1016 + count, index2, 0, wData)
                        Dim hData As String = cards(i).設計内容(index2).設計時_高さ
                        hData = If(IsNumeric(hData), Format(CDbl(hData), "0.000"), "")
                        exSheet.SetValue(1017 + count, index2, 0, hData)

                        exSheet.SetValue(1018 + count, index2, 0, cards(i).設計内容(index2).設計時_個数)
                        exSheet.SetValue(1019 + count, index2, 0, cards(i).設計内容(index2).設計時_開口面積)

                    Next
                    Dim roomMensekiGoukei As String = Format(cards(i).設計時_居室面積_合計, "0.00")
                    exSheet.SetValue(1902 + count, 0, 0, roomMensekiGoukei)
                    ' The key's column and row are reduced by 1 to address the cell through
                    ' XlBook.Pos, whose horizontal position attribute is then set.
                    Dim setCol1 As Integer = exSheet.GetCol(1902 + count) - 1
                    Dim setRow1 As Integer = exSheet.GetRow(1902 + count) - 1
                    exSheet.XlBook.Pos(setCol1, setRow1).Attr.PosHorz = 23

                    Dim openMensekiGoukei As String = Format(cards(i).設計時_開口面積_合計, "0.00")
                    exSheet.SetValue(1909 + count, 0, 0, openMensekiGoukei)
                    Dim setCol As Integer = exSheet.GetCol(1909 + count) - 1
                    Dim setRow As Integer = exSheet.GetRow(1909 + count) - 1
                    exSheet.XlBook.Pos(setCol, setRow).Attr.PosHorz = 23

                End If

                ' True only for main cards, since overflow cards have a one-element summary array.
                If cards(i).集計結果.Count > 1 Then
                    For index2 As Integer = 0 To 5
                        ' Every one of the six opening-area strings was set with "0.00" format, so
                        ' CDbl parses them.
                        Dim openMensekiData As String = Format(CDbl(cards(i).集計結果(index2).設計時_開口面積), "0.00")
                        exSheet.SetValue(1200 + count, index2, 0, openMensekiData)
                        exSheet.SetValue(1201 + count, index2, 0, cards(i).集計結果(index2).設計時_計算値)
                        exSheet.SetValue(1202 + count, index2, 0, CDec(cards(i).集計結果(index2).設計時_低減値))
                        Dim displayData As String = cards(i).集計結果(index2).設計時_表示値
                        exSheet.SetValue(1203 + count, index2, 0, displayData)
                    Next
                End If
                ' Unit names are reordered to follow the document's room order before placement.
                Dim unitNumber As List(Of String) = unitSort(cards(i).住戸番号)
                For jj As Integer = 0 To unitNumber.Count - 1
                    If jj >= 49 Then Exit For
                    ' Units fill a 7 × 7 grid: jj = 10 gives column 1 and row 3. Names past 49 are
                    ' not printed.
                    Dim row As Integer = If(jj = 0, 0, jj Mod 7)
                    Dim column As Integer
                    column = If(jj = 0, 0, CInt(Fix(jj / 7)))
                    exSheet.SetValue(1300 + count, column, row, unitNumber(jj))
                Next

                z = z + 1

                count = count + 1000
            Next
            Return True
        End Function

        ''' <summary>
        ''' Returns True only when all six display values of the two cards are equal.
        ''' </summary>
        Private Function verify(ByVal baseData As card, ByVal targetData As card) As Boolean
            Dim 計算 As Boolean = True
            For i As Integer = 0 To 5
                If baseData.集計結果(i).設計時_表示値 <> targetData.集計結果(i).設計時_表示値 Then
                    計算 = False
                    Exit For
                End If
            Next
            Return 計算
        End Function

        ''' <summary>
        ''' Groups cards stably by group number in order of first appearance, so groups A, B, A
        ''' become A, A, B. It removes items from the list passed in, leaving it empty.
        ''' </summary>
        Private Function groupSort(ByVal master As List(Of card)) As List(Of card)
            Dim result As New List(Of card)
            If master.Count = 0 Then Return result
            Dim currentNo As String = master(0).グループ
            result.Add(master(0))
            master.RemoveAt(0)
            While (master.Count <> 0)
                Dim run As Boolean = False
                For i As Integer = 0 To master.Count - 1
                    If master(i).グループ = currentNo Then
                        result.Add(master(i))
                        run = True
                    End If
                Next
                If run Then
                    For i As Integer = master.Count - 1 To 0 Step -1
                        If master(i).グループ = currentNo Then
                            master.RemoveAt(i)
                        End If
                    Next
                End If
                ' If no remaining card matched, the next pass starts from the first leftover
                ' card's group, which always matches itself.
                If master.Count > 0 Then currentNo = master(0).グループ
            End While
            Return result

        End Function

        ''' <summary>
        ''' Keeps only names equal to the Text of a valid unit in the document's room list, in that
        ''' list's order. Names matching no valid unit are dropped, and a repeated name appears once
        ''' per occurrence for each matching room.
        ''' </summary>
        Private Function unitSort(ByVal master As List(Of String)) As List(Of String)
            Dim result As New List(Of String)
            For Each room As ZALLALOR.DiagramRoom In Me._document.DiagramRoot.Rooms.ToOrderItems()
                If room.IsValidUnit() Then
                    For i As Integer = 0 To master.Count - 1
                        If room.Text = master(i) Then
                            result.Add(master(i))
                        End If
                    Next
                End If
            Next
            Return result
        End Function

    End Class

End Namespace
