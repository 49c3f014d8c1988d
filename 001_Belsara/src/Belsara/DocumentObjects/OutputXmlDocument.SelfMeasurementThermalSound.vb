' Builds the evaluation and certification-number elements for items 5-1, 5-2 and 8-1 to 8-4 of the
' output XML from the unit thermal and sound sub-documents. Each method walks every Group of its
' sub-document and calls Activate on the group before reading group.Document. It folds each
' group's result string into a running value with bitsAnd and joins certification numbers with
' textCnn2. PrintingFlg on the sub-document is set True for the walk and back to False afterwards;
' the sound methods do this in a Finally block. Every method ends by appending its HYOUKA and
' NINTEI elements to the given branch, even when nothing was gathered.
Imports Belsara.Utilitys

Namespace Belsara.DocumentObjects
Partial Public Class OutputXmlDocument

#Region "5-1"
    ''' <summary>
    ''' Produces HYOUKA_5_1 and NINTEI_5_1 from UnitThermalInsulation. Each group gives one main
    ''' result from its certification or grade settings, plus up to three sub-results from the 防湿層
    ''' (1-1), 通気層 (1-2) and 熱橋 (2) checks. Every non-empty sub-result is folded into bitsAll
    ''' together with the main results of all groups.
    ''' </summary>
    Private Sub selfMeasurementUnitThermal5_1(ByVal branch As Xml.XmlElement)
        Dim bits As String = bits_n
        Dim nintei As String = ""

        ' bitsAll and nintei_all stay empty when the loop below is skipped, and the two elements
        ' are then written with empty text.
        Dim bitsAll As String = ""
        Dim nintei_all As String = ""

        Dim bitsTemp As String
        Dim niteiTemp As String


        ' The loop runs only when the 温熱5_1 item is selected and at least one group exists.
        If _document.CheckEvaluationItemSelected( _
            Belsara.FixedDataObjects.EvaluationItemTypeKeys.温熱5_1) AndAlso _
                _document.UnitThermalInsulation.Groups.Count > 0 Then

            Dim flgShowKyouryoku1_1 As Boolean
            Dim flgShowKyouryoku1_2 As Boolean
            Dim flgShowKyouryoku2 As Boolean

            ' PrintingFlg stays True only while the groups are being read and is reset right after
            ' the loop.
            _document.UnitThermalInsulation.PrintingFlg = True

            For Each group As Group In _document.UnitThermalInsulation.Groups
                group.Activate()
                Dim doc As DocumentUnitThermalInsulation
                doc = group.Document.UnitThermalInsulation

                ' Cleared for each group so that a value from the previous group cannot carry
                ' over.
                bits = ""
                nintei = ""
                '断熱認定
                If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.認定書等_活用) _
                        OrElse doc.GetBoolValue(DocumentUnitThermalInsulationKeys.認定書等_活用_住宅部分) Then
                    ' Select Case True takes the first true flag in the order 特認, 型式認定, 製造者認証, and
                    ' gives bits_n if none is set; the 認定番号 is read in every case, including Case
                    ' Else. Without either 活用 flag, bits_a needs 等級 exactly 1 and a positive 地域区分;
                    ' any other combination gives bits_n.
                    Select Case True
                        Case doc.GetBoolValue(DocumentUnitThermalInsulationKeys.認定書等_特認)
                            bits = bits_b
                        Case doc.GetBoolValue(DocumentUnitThermalInsulationKeys.認定書等_型式認定)
                            bits = bits_c
                        Case doc.GetBoolValue(DocumentUnitThermalInsulationKeys.認定書等_製造者認証)
                            bits = bits_d
                        Case Else
                            bits = bits_n
                    End Select
                    '特例(0000) or  認定書等
                    nintei = doc.GetValue(DocumentUnitThermalInsulationKeys.認定書等_認定番号).ToString

                ElseIf doc.GetIntValue(DocumentUnitThermalInsulationKeys.等級) = 1 AndAlso _
                            doc.GetIntValue(DocumentUnitThermalInsulationKeys.地域区分) > 0 Then
                    '断熱基準
                    bits = bits_a

                Else
                    '当てはまらない
                    bits = bits_n
                End If

                ' The first group's main result seeds bitsAll directly. Every later main result
                ' and every sub-result is folded in with bitsAnd, in the order it is met.
                If bitsAll.Length = 0 Then
                    bitsAll = bits
                Else
                    bitsAll = Me.bitsAnd(bitsAll, bits)
                End If
                ' While nintei_all is empty it is replaced by this group's number, which may
                ' itself be empty; once it holds text, only non-empty numbers are joined with
                ' textCnn2.
                If nintei_all.Length = 0 Then
                    nintei_all = nintei
                Else
                    If nintei.Length > 0 Then
                        nintei_all = Me.textCnn2(nintei_all, nintei)
                    End If
                End If

                '結露対策 1-1
                flgShowKyouryoku1_1 = False
                ' These flags record, for the current group only, which of the 1-1, 1-2 and 2
                ' checks produced no result; they are reset for every group.
                flgShowKyouryoku1_2 = False
                flgShowKyouryoku2 = False

                ' niteiTemp is shared by the three checks and cleared before each, so a number is
                ' added only by the check that read it.
                niteiTemp = ""
                Dim bits11 As String = ""
                ' The 1-1 check applies only when 繊維系断熱材 is set. 設置 or 除外規定適用 gives bits_a; 認定書の活用
                ' gives bits_b, or bits_c when 型式認定 is also set. When both apply, the two are
                ' combined with bitsAnd.
                If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_繊維系断熱材) Then
                    If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_防湿層_設置) OrElse _
                            doc.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_防湿層_除外規定適用) Then
                        bits11 = bits_a
                    End If
                    If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_防湿層_認定書の活用) Then
                        bitsTemp = bits_b
                        If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_防湿層_型式認定) Then
                            bitsTemp = bits_c
                        End If
                        If bits11 = "" Then
                            bits11 = bitsTemp
                        Else
                            bits11 = Me.bitsAnd(bits11, bitsTemp)
                        End If

                        niteiTemp = doc.GetValue(DocumentUnitThermalInsulationKeys.結露防止_防湿層_認定番号)
                    End If
                End If
                ' An empty bits11 means the check produced nothing: bitsAll is left untouched and
                ' flgShowKyouryoku1_1 is set. Unlike the group's main number, niteiTemp goes
                ' through textCnn2 even while nintei_all is still empty.
                flgShowKyouryoku1_1 = (bits11 = "")
                If bits11 <> "" Then bitsAll = Me.bitsAnd(bitsAll, bits11)
                If niteiTemp <> "" Then nintei_all = Me.textCnn2(nintei_all, niteiTemp)

                '結露対策 1-2
                niteiTemp = ""
                Dim bits12 As String = ""
                ' The 1-2 check uses the same a/b/c rules with the 通気層 keys, but it has no 繊維系断熱材
                ' precondition.
                If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_通気層_設置) OrElse _
                        doc.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_通気層_除外規定適用) Then
                    bits12 = bits_a
                End If
                If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_通気層_認定書の活用) Then
                    bitsTemp = bits_b
                    If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.結露防止_通気層_型式認定) Then
                        bitsTemp = bits_c
                    End If
                    If bits12 = "" Then
                        bits12 = bitsTemp
                    Else
                        bits12 = Me.bitsAnd(bits12, bitsTemp)
                    End If

                    niteiTemp = doc.GetValue(DocumentUnitThermalInsulationKeys.結露防止_通気層_認定番号)
                End If
                ' As with 1-1, an empty bits12 leaves bitsAll unchanged and marks the check as
                ' having produced nothing.
                flgShowKyouryoku1_2 = (bits12 = "")
                If bits12 <> "" Then bitsAll = Me.bitsAnd(bitsAll, bits12)
                If niteiTemp <> "" Then nintei_all = Me.textCnn2(nintei_all, niteiTemp)

                '熱橋 2
                niteiTemp = ""
                Dim bits2 As String = ""
                ' The thermal-bridge check uses the same a/b/c rules with the 熱橋部対策 keys.
                If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.熱橋部対策_断熱補強有り) OrElse _
                        doc.GetBoolValue(DocumentUnitThermalInsulationKeys.熱橋部対策_除外規定適用) Then
                    bits2 = bits_a
                End If
                If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.熱橋部対策_認定書等) Then
                    bitsTemp = bits_b
                    If doc.GetBoolValue(DocumentUnitThermalInsulationKeys.熱橋部対策_型式認定) Then
                        bitsTemp = bits_c
                    End If
                    If bits2 = "" Then
                        bits2 = bitsTemp
                    Else
                        bits2 = Me.bitsAnd(bits2, bitsTemp)
                    End If

                    niteiTemp = doc.GetValue(DocumentUnitThermalInsulationKeys.熱橋部対策_認定番号)
                End If
                flgShowKyouryoku2 = (bits2 = "")
                ' If none of the three checks produced a result, bits2 is forced to bits_a so that
                ' the group still adds a sub-result.
                If flgShowKyouryoku1_1 AndAlso flgShowKyouryoku1_2 AndAlso flgShowKyouryoku2 Then
                    bits2 = bits_a
                End If
                ' Otherwise an empty bits2 still becomes bits_a when 等級 is positive. For example,
                ' 1-1 gives bits_a, 1-2 and 2 give nothing, and 等級 = 2: the flags are False, True,
                ' True, so the rule above is skipped and this one sets bits2 to bits_a.
                If bits2 = "" AndAlso doc.GetIntValue(DocumentUnitThermalInsulationKeys.等級) > 0 Then
                    bits2 = bits_a
                End If
                ' At this point niteiTemp can hold only the 熱橋部対策 number, because it was cleared
                ' before this check.
                If bits2 <> "" Then bitsAll = Me.bitsAnd(bitsAll, bits2)
                If niteiTemp <> "" Then nintei_all = Me.textCnn2(nintei_all, niteiTemp)
            Next

            _document.UnitThermalInsulation.PrintingFlg = False

        End If

        ' Both elements are appended whatever happened above.
        XmlTools.AppendElement(branch, "HYOUKA_5_1", bitsAll, True)
        XmlTools.AppendElement(branch, "NINTEI_5_1", nintei_all, True)

    End Sub
#End Region

#Region "5-2"
    ''' <summary>
    ''' Produces HYOUKA_5_2 and NINTEI_5_2 from UnitThermalPrimaryEnergy. It uses one main result
    ''' per group with no sub-checks, folded and joined the same way as in 5-1.
    ''' </summary>
    Private Sub selfMeasurementUnitThermal5_2(ByVal branch As Xml.XmlElement)
        Dim bits As String = bits_n
        Dim nintei As String = ""

        Dim bitsAll As String = ""
        Dim nintei_all As String = ""


        If _document.CheckEvaluationItemSelected( _
            Belsara.FixedDataObjects.EvaluationItemTypeKeys.温熱5_2) Then

            ' If the item is selected but there are no groups, both elements are written empty.
            If _document.UnitThermalPrimaryEnergy.Groups.Count > 0 Then

                _document.UnitThermalPrimaryEnergy.PrintingFlg = True

                For Each group As Group In _document.UnitThermalPrimaryEnergy.Groups
                    group.Activate()
                    ' Cleared for each group so that a previous group's values cannot carry over.
                    bits = ""
                    nintei = ""

                    Dim doc As DocumentUnitThermalPrimaryEnergy

                    doc = group.Document.UnitThermalPrimaryEnergy
                    '断熱認定
                    If doc.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.認定書等_活用) _
                            OrElse doc.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.認定書等_活用_住宅部分) Then
                        ' Flags are taken in the same first-true-wins order as in 5-1, but the
                        ' 認定番号 is read only for the three certified cases; Case Else leaves nintei
                        ' empty. Without a 活用 flag, any positive 等級 with a positive 地域区分 gives
                        ' bits_a, not only 等級 1 as in 5-1.
                        Select Case True
                            Case doc.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.認定書等_特認)
                                bits = bits_b
                                nintei = doc.GetValue(DocumentUnitThermalPrimaryEnergyKeys.認定書等_認定番号).ToString
                            Case doc.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.認定書等_型式認定)
                                bits = bits_c
                                nintei = doc.GetValue(DocumentUnitThermalPrimaryEnergyKeys.認定書等_認定番号).ToString
                            Case doc.GetBoolValue(DocumentUnitThermalPrimaryEnergyKeys.認定書等_製造者認証)
                                bits = bits_d
                                nintei = doc.GetValue(DocumentUnitThermalPrimaryEnergyKeys.認定書等_認定番号).ToString
                            Case Else
                                bits = bits_n
                        End Select
                        '特例(0000) or  認定書等
                    ElseIf doc.GetIntValue(DocumentUnitThermalPrimaryEnergyKeys.等級) > 0 AndAlso _
                           doc.GetIntValue(DocumentUnitThermalPrimaryEnergyKeys.地域区分) > 0 Then
                        '設計一次エネルギー消費量等級
                        bits = bits_a
                    ElseIf _root.ActiveDocument.Properties.TimingOfApplication >= TimingOfApplicationKeys.After221001 AndAlso doc.GetIntValue(DocumentUnitThermalPrimaryEnergyKeys.等級) > 0 Then
                        ' This is reached only when 等級 or 地域区分 is not positive. For applications
                        ' timed at or after TimingOfApplicationKeys.After221001, a positive 等級 alone is enough for
                        ' bits_a.
                        bits = bits_a
                    Else
                        '当てはまらない
                        bits = bits_n
                    End If

                    ' The first group seeds bitsAll and later groups are folded in with bitsAnd.
                    If bitsAll.Length = 0 Then
                        bitsAll = bits
                    Else
                        bitsAll = Me.bitsAnd(bitsAll, bits)
                    End If
                    ' The same rule as in 5-1: an empty nintei_all takes this group's number as
                    ' is, and afterwards only non-empty numbers are joined.
                    If nintei_all.Length = 0 Then
                        nintei_all = nintei
                    Else
                        If nintei.Length > 0 Then
                            nintei_all = Me.textCnn2(nintei_all, nintei)
                        End If
                    End If
                Next

                _document.UnitThermalPrimaryEnergy.PrintingFlg = False

            End If

        Else

            ' bitsAll already starts empty, so an unselected item writes empty elements.
            bitsAll = ""

        End If
        XmlTools.AppendElement(branch, "HYOUKA_5_2", bitsAll, True)
        XmlTools.AppendElement(branch, "NINTEI_5_2", nintei_all, True)
    End Sub

#End Region

#Region "8-1"

    ''' <summary>
    ''' Produces the 8-1 elements from UnitSoundHeavyFloor. Each group takes one of two branches:
    ''' 衝撃音対策等級 or 衝撃音対策等級換算スラブ厚 feeds bits1 and buf1, while 相当スラブ厚 feeds bits2 and buf2. A group
    ''' with none of these flags contributes nothing.
    ''' </summary>
    Private Sub selfMeasurementUnitSound81(ByVal branch As Xml.XmlElement)
        Dim nin_bits As String = ""
        Dim nin_buf As String = ""

        ' bits1 and bits2 start at bits_n and change only through bitsAnd. With no groups or no
        ' matching branch they stay bits_n, and their HYOUKA_8_1_SEL digit is 0.
        Dim bits1 As String = bits_n
        Dim buf1 As String = ""
        Dim bits2 As String = bits_n
        Dim buf2 As String = ""

        Dim c1 As String = "00"

        ' The Try/Finally below resets PrintingFlg even if reading a group throws.
        _document.UnitSoundHeavyFloor.PrintingFlg = True

        Try
            For Each group As Group In _document.UnitSoundHeavyFloor.Groups
                group.Activate()
                Dim doc As DocumentUnitSoundHeavyFloor = group.Document.UnitSoundHeavyFloor

                With doc
                    '床衝撃音遮断性
                    If .GetBoolValue(DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級) OrElse .GetBoolValue(DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級換算スラブ厚) Then
                        'And
                        '4ヶ所共に満たすか    and
                        Dim allFlg As Boolean = True
                        ' allFlg starts True for each group and becomes False when any block has
                        ' none of the three certified options.
                        Dim block As DocumentUnitSoundHeavyFloorBlockKeys

                        For i As Integer = 0 To 4 Step 1
                            ' The Select maps the loop index onto the blocks 上階_最高, 上階_最低, 下階_最高
                            ' and 下階_最低. Each block is then passed to GetDataKey together with
                            ' every key read for it.
                            Select Case i
                                Case 0
                                    block = DocumentUnitSoundHeavyFloorBlockKeys.上階_最高
                                Case 1
                                    block = DocumentUnitSoundHeavyFloorBlockKeys.上階_最低
                                Case 2
                                    block = DocumentUnitSoundHeavyFloorBlockKeys.下階_最高
                                Case 3
                                    block = DocumentUnitSoundHeavyFloorBlockKeys.下階_最低
                            End Select

                            ' Each of the three options below that is set folds bits_b into bits1
                            ' and appends its 認定番号 to buf1, so one block can add up to three
                            ' numbers. blockFlg records whether any of them applied.
                            Dim blockFlg As Boolean = False

                            'or   特認
                            If .GetBoolValue(.GetDataKey(block, DocumentUnitSoundHeavyFloorKeys.上階_該当なし)) Then
                                bits1 = bitsAnd(bits1, bits_b)  ' or
                                buf1 = textCnn2(buf1, .GetValue(.GetDataKey(block, DocumentUnitSoundHeavyFloorKeys.Offset_特認_認定番号)))
                                blockFlg = True
                            End If

                            'or   施工方法認定
                            If .GetBoolValue(.GetDataKey(block, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_特別評価方法認定)) Then
                                bits1 = bitsAnd(bits1, bits_b)  ' or
                                buf1 = textCnn2(buf1, .GetValue(.GetDataKey(block, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_特認_認定番号)))
                                blockFlg = True
                            End If

                            'or   床仕上げ材認定
                            If .GetBoolValue(.GetDataKey(block, DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_特別評価方法認定)) Then
                                bits1 = bitsAnd(bits1, bits_b)  ' or
                                buf1 = textCnn2(buf1, .GetValue(.GetDataKey(block, DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_特別評価方法認定_認定番号)))
                                blockFlg = True
                            End If

                            '認定がなかった場合
                            If Not blockFlg Then
                                allFlg = False
                            End If
                        Next

                        ' bits_a is folded in once per group, not once per block, when at least
                        ' one block lacked every certified option.
                        If Not allFlg Then
                            bits1 = bitsAnd(bits1, bits_a)  ' and
                        End If

                    ' Same per-block rules as the branch above, but the results go to bits2 and
                    ' buf2.
                    ElseIf .GetBoolValue(DocumentUnitSoundHeavyFloorKeys.基準_相当スラブ厚) Then
                        'And
                        '4ヶ所共に満たすか    and
                        Dim allFlg As Boolean = True
                        Dim block As DocumentUnitSoundHeavyFloorBlockKeys
                        For i As Integer = 0 To 4 Step 1
                            Select Case i
                                Case 0
                                    block = DocumentUnitSoundHeavyFloorBlockKeys.上階_最高
                                Case 1
                                    block = DocumentUnitSoundHeavyFloorBlockKeys.上階_最低
                                Case 2
                                    block = DocumentUnitSoundHeavyFloorBlockKeys.下階_最高
                                Case 3
                                    block = DocumentUnitSoundHeavyFloorBlockKeys.下階_最低
                            End Select

                            Dim blockFlg As Boolean = False

                            'or   特認
                            If .GetBoolValue(.GetDataKey(block, DocumentUnitSoundHeavyFloorKeys.上階_該当なし)) Then
                                bits2 = bitsAnd(bits2, bits_b)  ' or
                                buf2 = textCnn2(buf2, .GetValue(.GetDataKey(block, DocumentUnitSoundHeavyFloorKeys.Offset_特認_認定番号)))
                                blockFlg = True
                            End If

                            'or   施工方法認定
                            If .GetBoolValue(.GetDataKey(block, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_特別評価方法認定)) Then
                                bits2 = bitsAnd(bits2, bits_b)  ' or
                                buf2 = textCnn2(buf2, .GetValue(.GetDataKey(block, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_特認_認定番号)))
                                blockFlg = True
                            End If

                            'or   床仕上げ材認定
                            If .GetBoolValue(.GetDataKey(block, DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_特別評価方法認定)) Then
                                bits2 = bitsAnd(bits2, bits_b)  ' or
                                buf2 = textCnn2(buf2, .GetValue(.GetDataKey(block, DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_特別評価方法認定_認定番号)))
                                blockFlg = True
                            End If

                            '認定がなかった場合
                            If Not blockFlg Then
                                allFlg = False
                            End If
                        Next

                        If Not allFlg Then
                            bits2 = bitsAnd(bits2, bits_a)  ' and
                        End If
                    End If

                End With

            Next
        Finally
            _document.UnitSoundHeavyFloor.PrintingFlg = False
        End Try

        ' c1 is two digits. The first is 1 when bits1 ended different from bits_n, and the second
        ' is 1 under the same test for bits2. If only bits2 changed, c1 is "01".
        c1 = If(bits1 = bits_n, "0", "1") & If(bits2 = bits_n, "0", "1")
        XmlTools.AppendElement(branch, "HYOUKA_8_1_SEL", c1, True)
        XmlTools.AppendElement(branch, "HYOUKA_8_1_1", bits1, True)
        XmlTools.AppendElement(branch, "NINTEI_8_1_1", buf1, True)
        XmlTools.AppendElement(branch, "HYOUKA_8_1_2", bits2, True)
        XmlTools.AppendElement(branch, "NINTEI_8_1_2", buf2, True)
    End Sub

#End Region

#Region "8-2"

    ''' <summary>
    ''' Produces the 8-2 elements from UnitSoundLightFloor. 衝撃音対策等級 feeds bits1 and buf1, and
    ''' 衝撃音レベル低減量 feeds bits2 and buf2. Within each branch, only blocks whose Offset_等級 value passes
    ''' that branch's test are examined.
    ''' </summary>
    Private Sub selfMeasurementUnitSound82(ByVal branch As Xml.XmlElement)
        Dim nin_bits As String = ""
        Dim nin_buf As String = ""

        Dim bits1 As String = bits_n
        Dim buf1 As String = ""
        Dim bits2 As String = bits_n
        Dim buf2 As String = ""

        Dim c1 As String = "00"

        _document.UnitSoundLightFloor.PrintingFlg = True

        Try
            For Each group As Group In _document.UnitSoundLightFloor.Groups
                group.Activate()
                Dim doc As DocumentUnitSoundLightFloor = group.Document.UnitSoundLightFloor

                With doc
                    '床衝撃音遮断性
                    If .GetBoolValue(DocumentUnitSoundLightFloorKeys.基準_衝撃音対策等級) Then

                        '4ヶ所共に満たすか    and
                        Dim level As Integer
                        Dim block As DocumentUnitSoundLightFloorBlockKeys
                        For i As Integer = 0 To 4 Step 1
                            Select Case i
                                Case 0
                                    block = DocumentUnitSoundLightFloorBlockKeys.上階_最高
                                Case 1
                                    block = DocumentUnitSoundLightFloorBlockKeys.上階_最低
                                Case 2
                                    block = DocumentUnitSoundLightFloorBlockKeys.下階_最高
                                Case 3
                                    block = DocumentUnitSoundLightFloorBlockKeys.下階_最低
                            End Select

                            ' In this branch, blocks with a 等級 of zero or below are skipped
                            ' entirely and add neither bits_a nor bits_b.
                            level = .GetIntValue(.GetDataKey(block, DocumentUnitSoundLightFloorKeys.Offset_等級))
                            Dim blockFlg As Boolean = False

                            If level > 0 Then
                                'And / 特認
                                If .GetBoolValue(.GetDataKey(block, DocumentUnitSoundLightFloorKeys.上階_該当なし)) Then
                                    ' Only this check sets blockFlg. The floor-finish checks below
                                    ' add bits_b and numbers without changing it.
                                    bits1 = bitsAnd(bits1, bits_b)  ' and/or
                                    buf1 = textCnn2(buf1, .GetValue(.GetDataKey(block, DocumentUnitSoundLightFloorKeys.Offset_特認_認定番号)))
                                    blockFlg = True
                                End If

                                Dim j As Integer
                                Dim dk1 As DocumentUnitSoundLightFloorKeys
                                Dim dk2 As DocumentUnitSoundLightFloorKeys
                                ' Keys for the five 構造区分 slots are 10 apart: slot j reads
                                ' Offset_床仕上げ_構造区分1 + (j - 1) * 10, so j = 3 reads 構造区分1 + 20.
                                ' Slots 1 to 4 find their 特認 and 認定番号 keys the same way, and slot
                                ' 5 uses its own 構造区分5 keys.
                                For j = 1 To 5 Step 1
                                    'And / 該当なし
                                    If .GetBoolValue(.GetDataKey(block, CType(DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分1 + (j - 1) * 10, DocumentUnitSoundLightFloorKeys))) Then
                                        If j < 5 Then
                                            'And / 取得
                                            dk1 = DocumentUnitSoundLightFloorKeys.[None]
                                            dk1 = DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分1_特認 + (j - 1) * 10
                                            If .GetBoolValue(.GetDataKey(block, dk1)) Then
                                                'and/ or
                                                bits1 = bitsAnd(bits1, bits_b)  ' and/or  [認定番号]
                                                buf1 = textCnn2(buf1, .GetValue(.GetDataKey(block, CType(DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分1_認定番号 + (j - 1) * 10, DocumentUnitSoundLightFloorKeys))))
                                            End If
                                        ElseIf j = 5 Then
                                            'And / 取得
                                            dk2 = DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分5_特認
                                            If .GetBoolValue(.GetDataKey(block, dk2)) Then
                                                'and/ or
                                                bits1 = bitsAnd(bits1, bits_b)  ' and/or  [認定番号]
                                                buf1 = textCnn2(buf1, .GetValue(.GetDataKey(block, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分5_認定番号)))
                                            End If
                                        End If
                                    End If
                                Next

                                '認定がなかった場合
                                If Not blockFlg Then
                                    ' Folded in once for each examined block that has no blockFlg,
                                    ' so several such blocks fold bits_a several times.
                                    bits1 = bitsAnd(bits1, bits_a)
                                End If
                            End If
                        Next

                    ' In the 低減量 branch, a block is examined when its 等級 is positive or exactly
                    ' -1.
                    ElseIf .GetBoolValue(DocumentUnitSoundLightFloorKeys.基準_衝撃音レベル低減量) Then

                        'or
                        '4ヶ所共に満たすか    and
                        Dim level As Integer
                        Dim block As DocumentUnitSoundLightFloorBlockKeys
                        For i As Integer = 0 To 4 Step 1
                            Select Case i
                                Case 0
                                    block = DocumentUnitSoundLightFloorBlockKeys.上階_最高
                                Case 1
                                    block = DocumentUnitSoundLightFloorBlockKeys.上階_最低
                                Case 2
                                    block = DocumentUnitSoundLightFloorBlockKeys.下階_最高
                                Case 3
                                    block = DocumentUnitSoundLightFloorBlockKeys.下階_最低
                            End Select

                            level = .GetIntValue(.GetDataKey(block, DocumentUnitSoundLightFloorKeys.Offset_等級))
                            Dim blockFlg As Boolean = False

                            If (level > 0 Or level = -1) Then
                                'or
                                Dim j As Integer
                                ' Only slots 1 to 4 are checked here. A slot counts only when both
                                ' its 構造区分 flag and its 特認 flag are set, and each such slot folds
                                ' bits_b into bits2 and appends its 認定番号 to buf2.
                                For j = 1 To 5 - 1 Step 1
                                    If .GetBoolValue(.GetDataKey(block, CType(DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分1 + (j - 1) * 10, DocumentUnitSoundLightFloorKeys))) _
                                      AndAlso .GetBoolValue(.GetDataKey(block, CType(DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分1_特認 + (j - 1) * 10, DocumentUnitSoundLightFloorKeys))) Then
                                        'or
                                        bits2 = bitsAnd(bits2, bits_b)  '  or  [認定番号]
                                        buf2 = textCnn2(buf2, .GetValue(.GetDataKey(block, CType(DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分1_認定番号 + (j - 1) * 10, DocumentUnitSoundLightFloorKeys))))
                                    End If
                                Next

                                '認定がなかった場合
                                If Not blockFlg Then
                                    bits2 = bitsAnd(bits2, bits_a)  ' and
                                End If
                            End If
                        Next

                    End If

                End With

            Next
        Finally
            _document.UnitSoundLightFloor.PrintingFlg = False
        End Try

        ' Same two-digit encoding as HYOUKA_8_1_SEL.
        c1 = If(bits1 = bits_n, "0", "1") & If(bits2 = bits_n, "0", "1")
        XmlTools.AppendElement(branch, "HYOUKA_8_2_SEL", c1, True)
        XmlTools.AppendElement(branch, "HYOUKA_8_2_1", bits1, True)
        XmlTools.AppendElement(branch, "NINTEI_8_2_1", buf1, True)
        XmlTools.AppendElement(branch, "HYOUKA_8_2_2", bits2, True)
        XmlTools.AppendElement(branch, "NINTEI_8_2_2", buf2, True)
    End Sub

#End Region

#Region "8-3"

    ''' <summary>
    ''' Produces HYOUKA_8_3 and NINTEI_8_3 from UnitSoundWall. Each group folds in bits_b and its
    ''' 認定番号 when 界壁_認定書等の活用 is set, and bits_a otherwise. With no groups the result stays bits_n
    ''' and the number list stays empty.
    ''' </summary>
    Private Sub selfMeasurementUnitSound83(ByVal branch As Xml.XmlElement)
        Dim bits As String = bits_n
        Dim buf As String = ""


        _document.UnitSoundWall.PrintingFlg = True

        Try
            For Each group As Group In _document.UnitSoundWall.Groups
                group.Activate()
                Dim doc As DocumentUnitSoundWall = group.Document.UnitSoundWall

                With doc
                    '界壁の遮断性能
                    If .GetBoolValue(DocumentUnitSoundWallKeys.界壁_認定書等の活用) Then
                        'or
                        bits = bitsAnd(bits, bits_b)  ' or
                        buf = textCnn2(buf, .GetValue(DocumentUnitSoundWallKeys.界壁_認定書等の活用_認定番号))
                    Else
                        'and
                        bits = bitsAnd(bits, bits_a)  ' and
                    End If

                End With
            Next
        Finally
            _document.UnitSoundWall.PrintingFlg = False
        End Try

        XmlTools.AppendElement(branch, "HYOUKA_8_3", bits, True)
        XmlTools.AppendElement(branch, "NINTEI_8_3", buf, True)
    End Sub

#End Region

#Region "8-4"

    ''' <summary>
    ''' Produces HYOUKA_8_4 and NINTEI_8_4 from UnitSoundOpening by checking four numerically
    ''' addressed key blocks in every group.
    ''' </summary>
    Private Sub selfMeasurementUnitSound84(ByVal branch As Xml.XmlElement)
        Dim bits As String = bits_n
        Dim buf As String = ""


        _document.UnitSoundOpening.PrintingFlg = True

        Try
            For Each group As Group In _document.UnitSoundOpening.Groups
                group.Activate()
                Dim doc As DocumentUnitSoundOpening = group.Document.UnitSoundOpening

                With doc
                    Dim base As Integer
                    For i As Integer = 0 To 4 - 1 Step 1
                        ' Keys are cast from integers. base is 200, 300, 400 and 500 for i = 0 to
                        ' 3, and each check adds a fixed offset, so for i = 2 the keys read are
                        ' 430 and 431, then 410, 411, 420, 421 and the integer at 405.
                        base = 200 + (i * 100)

                        '遮音等級 非該当
                        If .GetBoolValue(CType(base + 30, DocumentUnitSoundOpeningKeys)) Then

                            'or
                            bits = bitsAnd(bits, bits_c)
                            ' A set +30 flag folds in bits_c and appends the number stored at +31.
                            buf = textCnn2(buf, .GetValue(CType(base + 31, DocumentUnitSoundOpeningKeys)))

                        End If

                        ' This check is independent of the one above, so one block can fold in
                        ' both bits_c and bits_a. bits_a comes from any of the flags at +10, +11,
                        ' +20 or +21, or from the integer at +5 being 1.
                        If .GetBoolValue(CType(base + 10, DocumentUnitSoundOpeningKeys)) _
                                OrElse .GetBoolValue(CType(base + 10 + 1, DocumentUnitSoundOpeningKeys)) _
                                OrElse .GetBoolValue(CType(base + 20, DocumentUnitSoundOpeningKeys)) _
                                OrElse .GetBoolValue(CType(base + 20 + 1, DocumentUnitSoundOpeningKeys)) _
                                OrElse .GetIntValue(CType(base + 5, DocumentUnitSoundOpeningKeys)) = 1 _
                            Then
                            'and
                            bits = bitsAnd(bits, bits_a)  ' and
                        End If

                    Next
                End With
            Next
        Finally
            _document.UnitSoundOpening.PrintingFlg = False
        End Try

        ' Written after all groups have been read; with no groups HYOUKA_8_4 is bits_n and
        ' NINTEI_8_4 is empty.
        XmlTools.AppendElement(branch, "HYOUKA_8_4", bits, True)
        XmlTools.AppendElement(branch, "NINTEI_8_4", buf, True)
    End Sub

#End Region


End Class
End Namespace
