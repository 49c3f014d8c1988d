' Holds the light and visual environment data of each dwelling-unit group and turns each group's
' room and opening rows into per-direction opening ratios, a simple opening ratio and a summary
' string. Recalc activates each group in turn so that the typed Get and Set wrappers work on that
' group's data. It reads up to twelve rows laid out by GetDataKey, can replace widths and heights
' with those of document openings that share the row's symbol, and writes the direction results
' under fixed key bases. RefreshGrouping then gives the same number to groups whose summaries are
' identical, so it depends on the summaries being final. At the end the group that was active on
' entry is active again.
Namespace Belsara.DocumentObjects
Public Class DocumentUnitLightEnvironment
    Inherits GroupDocumentBase
    Public Sub New(ByVal document As Document)
        MyBase.New(document)
        ' 基本情報
        DisplayItemKey = ZALLALOR.WorkPageKeys.住戸_光視環境
    End Sub

    ''' <summary>
    ''' Groupの該当locationのKeyを取得
    ''' </summary>
    ''' <param name="rowIndex">行オフセット</param>
    ''' <param name="key">dectinationKey</param>
    ''' <returns>Groupに設定された該当locationのKey</returns>
    Public Function GetDataKey(ByVal rowIndex As Integer, ByVal key As DocumentUnitLightEnvironmentKeys) As DocumentUnitLightEnvironmentKeys
        ' Row fields sit in blocks of ten above 100: row 2 with a column key of 3 gives 123. Rows
        ' stay apart only while column keys are below 10. Recalc and SetLivingRoomArea use rows 0
        ' to 11, so a column key of 9 reaches at most 219.
        Return (100 + rowIndex * 10 + key)
    End Function

    ''' <summary>
    ''' Kept as text under integer key 20 in the same dictionary as the per-direction results (bases
    ''' 30, 50, 60, 70 and 80) and the row fields (100 and up), so it must stay clear of those
    ''' ranges.
    ''' </summary>
    Public Property DefaultDecreaseValue() As Integer
        ' 光視7/1評価時に表示する、低減する算出表の住宅項目のデフォルト低減値
        '  表持ちでXML保持しないので、コレクションに保持。
        Get
            ' Reads 0 when key 20 is absent or its text is not an integer; a stored "5" returns 5.
            Dim retV As Integer = 0
            If _dataDictionary.ContainsKey(20) Then
                Integer.TryParse(_dataDictionary(20), retV)
            End If
            Return retV
        End Get
        Set(ByVal Value As Integer)
            ' Replaces the entry if present and adds it otherwise, so setting 5 leaves the text
            ' "5" at key 20 in both cases.
            If _dataDictionary.ContainsKey(20) Then
                _dataDictionary(20) = Value.ToString
            Else
                _dataDictionary.Add(20, Value.ToString)
            End If
        End Set
    End Property

    ''' <summary>
    ''' 光視環境の再計算
    ''' </summary>
    Public Sub Recalc(Optional ByVal cancelFittingsSizeRefresh As Boolean = False)
        ' 建設時は番号付けのみ
        If _document.Properties.ProjectFileMode = ProjectFileModeKeys.建設 Or _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
            ' In construction or changed-construction mode nothing is recalculated: stored results
            ' stay as they are and only the group numbers are refreshed from the existing
            ' summaries.
            Me.RefreshGrouping()
            Return
        End If

        ' The group that is active on entry is captured next and reactivated after the loop,
        ' because the loop activates every group in turn.
        Me.PrintingFlg = True   ' Groupの再計算継続のため

        'カレントグループ
        Dim cm As Group = Me.ActiveGroup

        'グループごとのカウント
        '  Groupの中にいくつでもUnit行をコピーできるが
        '  計算自体は１グループ評価項目で、Unit1ライン
        '  建築形式、部屋用途、窓方位、開口幅高さ数量から
        '  面積を求める算定式を持つ
        For Each grp As Group In Me.Groups
            Dim isConstruction As Boolean = False
            ' Activation has to come before any read or write below, because the data calls that
            ' follow work on the group switched to here; without it every pass would use the same
            ' group's data.
            grp.Activate()  ' データ参照、出力を行うGroupでに切替、複数Groupの切り替え毎に行う
            isConstruction = Me.GetBoolValue(DocumentUnitLightEnvironmentKeys.建設評価データ) Or Me.GetBoolValue(DocumentUnitLightEnvironmentKeys.インポートデータ)
            Dim offset As String = Me.GetValue(DocumentUnitLightEnvironmentKeys.Offset)

            ' HathernolCaseFlg gates the whole result block after the row loop; when it is True
            ' the group's stored results and summary are left as they are.
            Dim HathernolCaseFlg As Boolean = False
            If _document.Properties.ProjectFileMode = ProjectFileModeKeys.建設 Or _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
                '引き継いだグループは何もしない
                HathernolCaseFlg = Me.GetBoolValue(DocumentUnitLightEnvironmentKeys.建設評価データ)
            End If

            '開口面積の合計（単純開口面積）
            Dim totalOpenSize As Decimal = 0
            '居室面積の合計
            Dim totalLivingSize As Decimal = 0
            '方位別居室面積 この部分はデータを保持する
            Dim trueSpcificDir As Decimal() = {0, 0, 0, 0, 0}
            '方位別開口面積
            Dim trueOpenSize As Decimal() = {0, 0, 0, 0, 0}
            ' 各方位の開口部を持つか否か 保持方位を求める
            ' （現在の旧ROMの仕様は方位無は最後の方位と開口面積を利用する、まじめに全参照）
            Dim trueDirect As New List(Of ZALLALOR.ZALLALORConstants.DirectionTypeKeys)

            ' Collects the summary text, for example "北27%, 南0%以上, 単純22%". It becomes grp.Summary,
            ' which RefreshGrouping compares.
            Dim eorSpecific As String = ""

            '最大行数まで繰り返し
            For row As Integer = 0 To 11

                ' Each of rows 0 to 11 is read through GetDataKey. Blank or non-numeric sizes stay
                ' 0 after TryParse, so empty rows add nothing to the totals.
                Dim destinationKey As DocumentUnitLightEnvironmentKeys

                '室名
                Dim rName As String = ""
                destinationKey = Me.GetDataKey(row, DocumentUnitLightEnvironmentKeys.室名)
                rName = Me.GetValue(destinationKey)

                '居室面積
                Dim roomSize As Decimal = 0
                destinationKey = Me.GetDataKey(row, DocumentUnitLightEnvironmentKeys.居室面積)
                Decimal.TryParse(Me.GetValue(destinationKey), roomSize)

                '方位
                Dim rDirect As ZALLALOR.ZALLALORConstants.DirectionTypeKeys
                destinationKey = Me.GetDataKey(row, DocumentUnitLightEnvironmentKeys.方位)
                ' The stored integer is cast straight to the direction enum. A row whose direction
                ' is None or 0 still counts in the overall totals but not in any direction slot.
                rDirect = CType(Me.GetIntValue(destinationKey), ZALLALOR.ZALLALORConstants.DirectionTypeKeys)

                '開口符号
                Dim oSymbol As String
                destinationKey = Me.GetDataKey(row, DocumentUnitLightEnvironmentKeys.開口符号)
                oSymbol = Me.GetValue(destinationKey)

                '幅
                Dim oWidth As Decimal
                destinationKey = Me.GetDataKey(row, DocumentUnitLightEnvironmentKeys.幅)
                Decimal.TryParse(Me.GetValue(destinationKey), oWidth)

                '高さ
                Dim oHeight As Decimal
                destinationKey = Me.GetDataKey(row, DocumentUnitLightEnvironmentKeys.高さ)
                Decimal.TryParse(Me.GetValue(destinationKey), oHeight)

                '個数
                Dim oQuantity As Integer = 1
                destinationKey = Me.GetDataKey(row, DocumentUnitLightEnvironmentKeys.個数)
                Dim retValue As String = ""
                ' The quantity defaults to 1, so a row that has a width and height but no count is
                ' treated as one opening; text that IsNumeric rejects also keeps 1.
                If Me.TryGetValue(destinationKey, retValue) AndAlso IsNumeric(retValue) Then
                    oQuantity = CInt(retValue)
                End If

                '開口面積
                destinationKey = Me.GetDataKey(row, DocumentUnitLightEnvironmentKeys.開口面積)
                Dim openSize As Decimal
                ' The area is truncated, not rounded, to two decimals: 1.234 × 1.5 × 1 = 1.851,
                ' times 100 gives 185.1, truncated to 185, so the area is 1.85.
                openSize = CDec(Math.Truncate(oWidth * oHeight * oQuantity * 100)) / 100
                ' A positive area is stored and marks its direction as having openings; a zero or
                ' negative area removes the stored value so an old figure does not remain.
                If openSize > 0 Then
                    Me.SetValue(destinationKey, openSize.ToString("0.00"))

                    ' trueDirect holds each direction at most once; its count later decides
                    ' whether reduction values are subtracted.
                    If Not trueDirect.Contains(rDirect) Then
                        trueDirect.Add(rDirect)
                    End If
                Else
                    Me.RemoveValue(destinationKey)
                End If

                ' Unless the caller suppresses it, the first document opening whose SpecSymbol
                ' equals the row's symbol supplies the width and height (stored to three
                ' decimals), and Exit For stops the search at that first match.
                If cancelFittingsSizeRefresh = False Then
                    '開口部がある時、開口符号から図面の値を取得
                    For Each op As Opening In _document.Openings
                        If op.SpecSymbol = oSymbol Then
                            If op.Width > 0 Then
                                destinationKey = Me.GetDataKey(row, DocumentUnitLightEnvironmentKeys.幅)
                                Me.SetValue(destinationKey, op.Width.ToString("0.000"))
                            End If

                            If op.Height > 0 Then
                                destinationKey = Me.GetDataKey(row, DocumentUnitLightEnvironmentKeys.高さ)
                                Me.SetValue(destinationKey, op.Height.ToString("0.000"))
                            End If

                            Dim opOpenSize As Decimal
                            ' The opening's size is multiplied by the row's quantity and truncated
                            ' in the same way as the typed area; a nonzero result replaces
                            ' openSize, so the totals below use the opening's value rather than
                            ' the typed one.
                            opOpenSize = CDec(Math.Truncate(op.Width * op.Height * oQuantity * 100)) / 100
                            If opOpenSize <> 0 Then
                                openSize = opOpenSize
                                destinationKey = Me.GetDataKey(row, DocumentUnitLightEnvironmentKeys.開口面積)
                                Me.SetValue(destinationKey, opOpenSize.ToString)
                            End If
                            Exit For
                        End If
                    Next
                End If

                ' The totals take every row, with or without a direction, so the simple ratio
                ' covers all rows while the direction ratios cover only rows that have a
                ' direction.
                totalOpenSize += openSize

                totalLivingSize += roomSize

                '方位
                If (rDirect <> ZALLALOR.ZALLALORConstants.DirectionTypeKeys.None) And Not rDirect = 0 Then
                    ' The slots are indexed by direction minus one, so the five directions from N
                    ' to H use array slots 0 to 4.
                    trueSpcificDir(rDirect - 1) += roomSize
                    trueOpenSize(rDirect - 1) += openSize
                End If

            Next

            '算出表
            If HathernolCaseFlg = False Then
                '算出集計
                Dim OpenrialDataKey As DocumentUnitLightEnvironmentKeys
                ' For each direction the results go to a key base plus direction minus one: 30
                ' holds the open area, 50 the reduction value, 60 the rate text after reduction,
                ' 70 the raw rate text and 80 the numeric result.
                For direction As ZALLALOR.ZALLALORConstants.DirectionTypeKeys = ZALLALOR.ZALLALORConstants.DirectionTypeKeys.N To ZALLALOR.ZALLALORConstants.DirectionTypeKeys.H

                    OpenrialDataKey = CType(30 + direction - 1, DocumentUnitLightEnvironmentKeys)
                    ' 方位別開口面積（手入力）
                    Me.SetValue(OpenrialDataKey, trueOpenSize(direction - 1).ToString("0.0"))

                    Dim rate As Decimal = 0
                    If totalOpenSize > 0 Then
                        ' The rate is the direction's share of all opening area, floored to a
                        ' whole percent: 3.2 of 10.0 gives 32. With no opening area at all it
                        ' stays 0.
                        rate = Math.Floor(trueOpenSize(direction - 1) / totalOpenSize * 100)
                    End If
                    OpenrialDataKey = CType(60 + direction - 1, DocumentUnitLightEnvironmentKeys)

                    ' 開口を持つか否か
                    OpenrialDataKey = CType(70 + direction - 1, DocumentUnitLightEnvironmentKeys)

                    If trueOpenSize(direction - 1) = 0 Then
                        Me.SetValue(OpenrialDataKey, "-")
                    ElseIf rate = 0 Then
                        Me.SetValue(OpenrialDataKey, "0%以上")
                    Else
                        Me.SetValue(OpenrialDataKey, rate.ToString("0.00"))
                    End If

                    Dim lowV As Decimal

                    ' 低減値は１箇所のみ（変更不）
                    OpenrialDataKey = CType(50 + direction - 1, DocumentUnitLightEnvironmentKeys)
                    ' The reduction value is only read here; nothing in this method writes to key
                    ' base 50.
                    lowV = Me.GetIntValue(OpenrialDataKey)

                    OpenrialDataKey = CType(60 + direction - 1, DocumentUnitLightEnvironmentKeys)
                    Dim rateW As String = ""

                    Dim retV As Decimal = 0
                    If trueOpenSize(direction - 1) = 0 Then
                        rateW = "-"
                    Else
                        Dim rateV As Decimal
                        ' The reduction is subtracted only when openings face more than one
                        ' direction; a unit with openings in a single direction keeps its raw
                        ' share.
                        If trueDirect.Count <= 1 Then
                            rateV = rate
                        Else
                            rateV = rate - lowV
                        End If
                        ' Any result below 1, negatives included, is shown as "0%以上" with the
                        ' numeric value 0.1. For example, a rate of 32 with a reduction of 5 and
                        ' two directions gives the text "27" and the value 27.
                        If rateV < 0 Or (rateV >= 0 And rateV < 1) Then
                            rateW = "0%以上"
                            retV = 0.1D
                        Else
                            rateW = rateV.ToString("0")
                            retV = rateV
                        End If
                    End If
                    Me.SetValue(OpenrialDataKey, rateW)

                    OpenrialDataKey = CType(80 + direction - 1, DocumentUnitLightEnvironmentKeys)
                    ' A direction with no opening keeps the numeric result 0 and the text "-", and
                    ' is left out of the summary.
                    Me.SetValue(OpenrialDataKey, retV.ToString)

                    If Not rateW = "-" Then
                        If eorSpecific.Length > 0 Then
                            eorSpecific &= ", "
                        End If
                        Select Case direction
                            Case ZALLALOR.ZALLALORConstants.DirectionTypeKeys.N
                                eorSpecific &= "北"
                            Case ZALLALOR.ZALLALORConstants.DirectionTypeKeys.E
                                eorSpecific &= "東"
                            Case ZALLALOR.ZALLALORConstants.DirectionTypeKeys.S
                                eorSpecific &= "南"
                            Case ZALLALOR.ZALLALORConstants.DirectionTypeKeys.W
                                eorSpecific &= "西"
                            Case ZALLALOR.ZALLALORConstants.DirectionTypeKeys.H
                                eorSpecific &= "真上"
                        End Select

                        Dim retInt As Integer = 0
                        ' Only whole-number texts get a percent sign, so "27" becomes "27%" while
                        ' "0%以上" is added as it is.
                        If Integer.TryParse(rateW, retInt) Then
                            rateW &= "%"
                        End If
                        eorSpecific &= rateW
                    End If

                Next

                '単純開口率（建設では方位別のデータで算出されているのでここでは求めない）
                Me.SetValue(DocumentUnitLightEnvironmentKeys.方位別開口面積_単純開口率, totalOpenSize.ToString("0.00"))
                Dim totalRate As Decimal = 0
                ' With no living area the simple ratio stays 0 and no area is passed to the units.
                ' Otherwise the ratio is floored: 10.0 of 35.0 gives 28.57, stored as 28.
                If totalLivingSize > 0 Then
                    ' 単純開口率の処理(暫定)  45 / 200 のの場合には 23 35 / 100 の場合は 35
                    totalRate = Math.Floor(totalOpenSize / totalLivingSize * 100)

                    '光視7/1用 後で処理方法を決定する
                    For Each ud As ZALLALOR.DiagramRoom In grp.UnitList
                        ' Only units whose 光視7_1 evaluation item is selected receive the group's
                        ' total living area.
                        If ud.EvaluationItemSelectedStates(Belsara.FixedDataObjects.EvaluationItemTypeKeys.光視7_1).Selected Then
                            ud.LivingRoomArea = totalLivingSize.ToString
                        End If
                    Next
                End If

                '単純開口率（）
                Me.SetValue(DocumentUnitLightEnvironmentKeys.単純開口率_計算値, totalRate.ToString("0"))

                Dim division As Decimal = 0  '該当箇所を持たない場合は除算しない
                ' A missing or unparsable reduction leaves division at 0, so the simple ratio is
                ' used unchanged.
                Decimal.TryParse(Me.GetValue(DocumentUnitLightEnvironmentKeys.低減値_単純開口率), division)

                '各方位別計算結果
                Dim divValue As Decimal = Math.Floor(totalRate - division)  ' 整数値計算値
                ' The reduced value is floored after the subtraction: a ratio of 28 with a
                ' reduction of 3 gives 25, shown as "25" and summarised as "単純25%".
                Dim rs As String = "" ' 採否
                ' 消費時表示値のようだ
                Dim retVe As Decimal = 0
                ' The numeric display value is 0 when there is no ratio, 0.1 when the reduced
                ' value falls below 1, and the reduced value otherwise, the same rule as for the
                ' directions.
                If totalRate > 0 Then
                    If divValue < 0 Or (divValue >= 0 And divValue < 1) Then
                        retVe = 0.1D
                    Else
                        retVe = divValue
                    End If
                End If
                Me.SetValue(DocumentUnitLightEnvironmentKeys.単純開口率_表示値_計算結果, retVe.ToString)
                ' The text result uses the same thresholds, and "-" for a zero ratio also keeps
                ' the simple ratio out of the summary.
                If totalRate = 0 Then
                    rs = "-"
                ElseIf divValue < 0 Or (divValue >= 0 And divValue < 1) Then
                    rs = "0%以上"
                Else
                    rs = divValue.ToString("0")
                End If
                Me.SetValue(DocumentUnitLightEnvironmentKeys.単純開口率, rs)

                If Not rs = "-" Then
                    If eorSpecific.Length > 0 Then
                        eorSpecific &= ", "
                    End If

                    Dim tv As Integer = 0
                    If Integer.TryParse(rs, tv) Then
                        rs &= "%"
                    End If
                    eorSpecific &= "単純" & rs
                End If

                ' The summary is written only for groups that were recalculated; RefreshGrouping
                ' matches groups on these strings.
                grp.Summary = eorSpecific
            End If

        Next
        ' Numbering runs only after every group's summary is final, because groups are matched by
        ' their summary text.
        Me.RefreshGrouping()    ' Groupingの番号を付ける
        ' If no group was active on entry, the last group activated in the loop stays active.
        If Not cm Is Nothing Then
            cm.Activate()       ' メイングループをアクティベイト、データ参照、出力を行う
        End If
        Me.PrintingFlg = False
    End Sub

    ''' <summary>
    ''' Rebuilds each group's summary from the direction texts already stored at key base 60 and
    ''' from the stored simple ratio, without recomputing any area or ratio, so Recalc must have
    ''' written them first. Unlike Recalc, it does not renumber the groups afterwards.
    ''' </summary>
    Public Sub RefreshSummary()
        Me.PrintingFlg = True   ' Groupの再計算継続のため

        'カレントグループ
        Dim cm As Group = Me.ActiveGroup

        'グループごとのカウント
        '  Groupの中にいくつでもUnit行をコピーできるが
        '  計算自体は１グループ評価項目で、Unit1ライン
        '  建築形式、部屋用途、窓方位、開口幅高さ数量から
        '  面積を求める算定式を持つ
        For Each grp As Group In Me.Groups
            Dim isConstruction As Boolean = False
            grp.Activate()  ' データ参照、出力を行うGroupでに切替、複数Groupの切り替え毎に行う
            isConstruction = Me.GetBoolValue(DocumentUnitLightEnvironmentKeys.建設評価データ) Or Me.GetBoolValue(DocumentUnitLightEnvironmentKeys.インポートデータ)
            Dim offset As String = Me.GetValue(DocumentUnitLightEnvironmentKeys.Offset)

            Dim HathernolCaseFlg As Boolean = False
            ' In construction or changed-construction mode, groups flagged with 建設評価データ keep their
            ' existing summary.
            If _document.Properties.ProjectFileMode = ProjectFileModeKeys.建設 Or _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
                '引き継いだグループは何もしない
                HathernolCaseFlg = Me.GetBoolValue(DocumentUnitLightEnvironmentKeys.建設評価データ)
            End If

            Dim eorSpecific As String = ""
            Dim key As DocumentUnitLightEnvironmentKeys
            If HathernolCaseFlg = False Then
                For direction As ZALLALOR.ZALLALORConstants.DirectionTypeKeys = ZALLALOR.ZALLALORConstants.DirectionTypeKeys.N To ZALLALOR.ZALLALORConstants.DirectionTypeKeys.H

                    key = CType(60 + direction - 1, DocumentUnitLightEnvironmentKeys)
                    Dim specVal As String = Me.GetValue(key)

                    ' Directions stored as "-" are skipped; every other stored text gets a percent
                    ' sign appended as it is.
                    If Not specVal = "-" Then
                        If eorSpecific.Length > 0 Then
                            eorSpecific &= ", "
                        End If
                        Select Case direction
                            Case ZALLALOR.ZALLALORConstants.DirectionTypeKeys.N
                                eorSpecific &= "北"
                            Case ZALLALOR.ZALLALORConstants.DirectionTypeKeys.E
                                eorSpecific &= "東"
                            Case ZALLALOR.ZALLALORConstants.DirectionTypeKeys.S
                                eorSpecific &= "南"
                            Case ZALLALOR.ZALLALORConstants.DirectionTypeKeys.W
                                eorSpecific &= "西"
                            Case ZALLALOR.ZALLALORConstants.DirectionTypeKeys.H
                                eorSpecific &= "真上"
                        End Select
                        eorSpecific &= specVal & "%"
                    End If
                Next

                Dim sv As String = ""
                sv = Me.GetValue(DocumentUnitLightEnvironmentKeys.単純開口率)
                If sv <> "-" Then
                    If eorSpecific.Length > 0 Then
                        eorSpecific &= ", "
                    End If
                    eorSpecific &= "単純" & sv & "%"
                End If

                grp.Summary = eorSpecific
            End If

        Next
        If Not cm Is Nothing Then
            cm.Activate()       ' メイングループをアクティベイト、データ参照、出力を行う
        End If
        Me.PrintingFlg = False
    End Sub

    ''' <summary>
    ''' Numbers the groups that have units. The first group not yet numbered gets the next number,
    ''' and every other group with the same Summary shares it. For example, summaries A "南30%", B
    ''' "北10%", C "南30%" give A=1, C=1, B=2. Groups without units get 0.
    ''' </summary>
    Public Sub RefreshGrouping()
        Dim index As Integer = 0
        Dim chkGrps As New List(Of Group)

        'グループごとのカウント
        For Each grp As Group In Groups
            '居室有り
            If ((grp.UnitList.Count > 0) And Not chkGrps.Contains(grp)) Then
                index += 1
                chkGrps.Add(grp)
                grp.ArrangedGroupNumber = index
                ' The inner scan covers all groups, including earlier ones, but chkGrps keeps each
                ' group from being numbered twice.
                For Each unit As Group In Groups
                    If unit IsNot grp Then
                        If ((unit.UnitList.Count > 0) And Not chkGrps.Contains(unit)) Then
                            If unit.Summary = grp.Summary Then
                                unit.ArrangedGroupNumber = index
                                chkGrps.Add(unit)
                            End If
                        End If
                    End If
                Next
            Else
                If grp.UnitList.Count = 0 Then
                    grp.ArrangedGroupNumber = 0
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' With destOnly and a non-empty value, that value goes only to the active group's units.
    ''' Otherwise, including destOnly with an empty value, each group's units receive the sum of
    ''' that group's twelve row room areas.
    ''' </summary>
    Public Sub SetLivingRoomArea(ByVal destOnly As Boolean, Optional ByVal value As String = "")
        If destOnly AndAlso value <> "" Then
            If Not Me.ActiveGroup Is Nothing Then
                For Each du As ZALLALOR.DiagramRoom In Me.ActiveGroup.UnitList
                    du.LivingRoomArea = value
                Next
            End If
        Else
            ' 各グループの室面積の合計を代入する。
            For Each grp As Group In Me.Groups
                Me.DestGroup = grp
                Dim roomSize As Decimal = 0

                For ri As Integer = 0 To 11
                    Dim destinationKey As DocumentUnitLightEnvironmentKeys
                    destinationKey = Me.GetDataKey(ri, DocumentUnitLightEnvironmentKeys.居室面積)
                    Dim rs As String = Me.GetValue(destinationKey)
                    ' Blank or non-numeric room areas are skipped, so a group with no entries
                    ' writes "0" to its units. Unlike Recalc, this path ignores the 光視7_1
                    ' selection.
                    If IsNumeric(rs) Then
                        roomSize += CType(rs, Decimal)
                    End If
                Next
                For Each du As ZALLALOR.DiagramRoom In grp.UnitList
                    du.LivingRoomArea = roomSize.ToString
                Next
            Next

        End If

    End Sub

    ''' <summary>
    ''' Returns the same dictionary that DefaultDecreaseValue writes to, so key 20 is part of what
    ''' callers read through this property.
    ''' </summary>
    Public Overrides ReadOnly Property DataDictionary() As System.Collections.Generic.Dictionary(Of Integer, String)
        Get
            ' 光視7/1用　低減表項目に保存
            Return _dataDictionary
        End Get
    End Property

#Region "個別データアクセス"

    ''' <summary>
    ''' データを取得
    ''' </summary>
    ''' <returns>データ</returns>
    Public Overloads Function GetValue(ByVal key As DocumentUnitLightEnvironmentKeys) As String
        Return Me.BaseGetValue(key)
    End Function

    ''' <summary>
    ''' データを整数で取得
    ''' </summary>
    ''' <returns>データ</returns>
    Public Overloads Function GetIntValue(ByVal key As DocumentUnitLightEnvironmentKeys) As Integer
        Return Me.BaseGetIntValue(key)
    End Function

    ''' <summary>
    ''' データを少数で取得
    ''' </summary>
    ''' <returns>データ</returns>
    Public Overloads Function GetDecimalValue(ByVal key As DocumentUnitLightEnvironmentKeys) As Decimal
        ' A missing or unparsable value reads as 0, so an absent entry cannot be told apart from a
        ' stored zero.
        Dim retVal As Decimal = 0
        Decimal.TryParse(Me.BaseGetValue(key), retVal)
        Return retVal
    End Function

    ''' <summary>
    ''' データを論理値で取得
    ''' </summary>
    ''' <returns>データ</returns>
    Public Overloads Function GetBoolValue(ByVal key As DocumentUnitLightEnvironmentKeys) As Boolean
        Return Me.BaseGetBoolValue(key)
    End Function

    ''' <summary>
    ''' データの取得を試みる
    ''' </summary>
    ''' <returns>取得</returns>
    ''' <remarks>
    ''' 入力されていない場合はFalseが返り、文字列変数は変更されない
    ''' </remarks>
    Public Overloads Function TryGetValue(ByVal key As DocumentUnitLightEnvironmentKeys, ByRef value As String) As Boolean
        Return Me.BaseTryGetValue(key, value)
    End Function

    ''' <summary>
    ''' データを設定
    ''' </summary>
    ''' <remarks>
    ''' 該当項目がValue.TypeOf TbsRichTextTextの場合はRich用のデータにする予定　
    ''' ふつうはこのメソッドは使わない
    ''' </remarks>
    Public Overloads Sub SetValue(ByVal key As DocumentUnitLightEnvironmentKeys, ByVal value As String)
        Me.BaseSetValue(key, value)
    End Sub

    ''' <summary>
    ''' データをクリアする
    ''' </summary>
    Public Overloads Sub RemoveValue(ByVal key As DocumentUnitLightEnvironmentKeys)
        Me.BaseRemoveValue(key)
    End Sub
#End Region
End Class
End Namespace
