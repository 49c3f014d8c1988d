' Builds the printed 軽量床衝撃音対策等級 sheet from the document's UnitSoundLightFloor groups.
' UpdateVirtualExcelSheet works in two passes. First it collects one data entry per
' ArrangedGroupNumber, each holding four card records read from the blocks 上階_最高, 上階_最低, 下階_最高 and
' 下階_最低. Then it writes one page per entry, shifting each record's CellKeys codes by 100.
' PrintingFlg on UnitSoundLightFloor is True only during the collection pass. The 記載図書 list is
' read once and printed on every page, and UpdateWorkSheet only applies the parent document's
' paper size.
Imports Belsara.ExcelLateBinding
Imports Belsara.DocumentObjects
Imports Belsara.VirtualExcel

Namespace Belsara.PrintDocumentObjects

    ''' <summary>
    ''' 様式第八号　軽量床衝撃音対策等級
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()>
    Public Class PrintSheetOfUnitSoundLightPulse
        Inherits PrintSheetBase


        ''' <summary>
        ''' Cell codes for exSheet.SetValue. Members without an explicit value follow the previous
        ''' one, so グループカウント is 1001, 住戸番号 1002, 床構造区分2 1141 and ヘッダ２ 9992. Per-record codes run
        ''' from 1100 to 1192 and are shifted by 100 per record, so record 3 reaches at most 1492
        ''' and never meets 記載図書 at 1990.
        ''' </summary>
        Private Enum CellKeys As Integer
            タイプ名 = 1000
            グループカウント    '削除
            住戸番号
            該当なし = 1100
            等級5 = 1110
            受音室名 = 1120
            特認 = 1130
            床構造区分1 = 1140
            床構造区分2
            床構造区分3
            構造区分1 = 1150
            構造区分1_告示 = 1151
            構造区分1_試験 = 1152
            構造区分1_特認 = 1153
            構造区分2 = 1160
            構造区分2_告示 = 1161
            構造区分2_試験 = 1162
            構造区分2_特認 = 1163
            構造区分3 = 1170
            構造区分3_告示 = 1171
            構造区分3_試験 = 1172
            構造区分3_特認 = 1173
            構造区分4 = 1180
            構造区分4_告示 = 1181
            構造区分4_試験 = 1182
            構造区分4_特認 = 1183
            構造区分5 = 1190
            構造区分5_試験 = 1191
            構造区分5_特認 = 1192
            ' 図書リスト生成項目
            記載図書 = 1990
            ' フッター参照項目
            ヘッダ１ = 9991
            ヘッダ２
            上下階
            ' その他 
            改頁 = 1999

        End Enum

        ''' <summary>
        ''' Values read from one block of DocumentUnitSoundLightFloor, forming one row of the form.
        ''' Each Boolean prints as ■ when True and □ when False. 等級 prints only when it is 1 to 5.
        ''' </summary>
        Private Structure card
            Dim 該当なし As Boolean
            Dim 等級 As Integer
            Dim 受音室名 As String
            Dim 特認 As Boolean
            Dim 床構造区分1 As Boolean
            Dim 床構造区分2 As Boolean
            Dim 床構造区分3 As Boolean
            Dim 構造区分1 As Boolean
            Dim 構造区分1_告示 As Boolean
            Dim 構造区分1_試験 As Boolean
            Dim 構造区分1_特認 As Boolean
            Dim 構造区分2 As Boolean
            Dim 構造区分2_告示 As Boolean
            Dim 構造区分2_試験 As Boolean
            Dim 構造区分2_特認 As Boolean
            Dim 構造区分3 As Boolean
            Dim 構造区分3_告示 As Boolean
            Dim 構造区分3_試験 As Boolean
            Dim 構造区分3_特認 As Boolean
            Dim 構造区分4 As Boolean
            Dim 構造区分4_告示 As Boolean
            Dim 構造区分4_試験 As Boolean
            Dim 構造区分4_特認 As Boolean
            Dim 構造区分5 As Boolean
            Dim 構造区分5_試験 As Boolean
            Dim 構造区分5_特認 As Boolean

        End Structure

        ''' <summary>
        ''' One printed page: the comma-joined plan type names and room texts of every group sharing
        ''' GroupNumber, plus record(0..3) in the order 上階_最高, 上階_最低, 下階_最高, 下階_最低. Because it is a
        ''' structure, a copy taken out of a List must be written back before a change sticks.
        ''' </summary>
        Private Structure data
            Public TypeAlls As String
            Public RoomAlls As String
            Public GroupNumber As Integer
            Public record() As card
        End Structure

        ''' <summary>
        ''' Parent document given to the constructor and returned by BookBase; UpdateWorkSheet reads
        ''' its PaperSizeName through that property.
        ''' </summary>
        Private _parentBookObject As Belsara.PrintDocumentObjects.PrintDocumentBase

        Public Sub New(ByVal printDocumentOfUnit As PrintDocumentBase, ByVal pageNumber As PageNumber)
            MyBase.New(printDocumentOfUnit, pageNumber)
            ' Kept here as well as passed to the base so that the BookBase override can return it.
            _parentBookObject = printDocumentOfUnit
        End Sub

        ''' <summary>
        ''' 親オブジェクト
        ''' </summary>
        Public Overrides ReadOnly Property BookBase As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        ''' <summary>
        ''' シート名称
        ''' </summary>
        Public Overrides ReadOnly Property SheetName As String
            Get
                ' Fixed title; it does not depend on the document's contents.
                Return "軽量床衝撃音対策等級"
            End Get
        End Property

        ''' <summary>
        ''' Excelシートを更新する場合にオーバーライド
        ''' </summary>
        ''' <param name="exSheet"></param>
        ''' <remarks></remarks>
        Public Overrides Function UpdateVirtualExcelSheet(exSheet As VirtualExcel.ExcelSheet) As Boolean

            ' 共通処理
            HeaderFooterWrite(exSheet)
            ' Applied to the first page here and repeated for every page the output loop adds.
            SetAssessorsInputCheck(exSheet, False)
            ' Entries for the 記載図書 block, filled once and printed on every page. Each index holds
            ' the item's key name or free text when set, otherwise an empty string.
            Dim lstItem As New List(Of String)
            ' One entry per distinct ArrangedGroupNumber, kept in the order in which the first
            ' group with that number is met.
            Dim lstData As New List(Of data)
            Dim lstDataUP As New List(Of data)
            Dim lastGroupKey As String = ""
            Dim grpCount As Integer = 0
            Dim drawType As Boolean = False
            ' 作成処理
            _Document.UnitSoundLightFloor.PrintingFlg = True
            ' PrintingFlg stays True for the whole collection pass. The Finally block resets it
            ' even when reading a group throws, and the exception still reaches the caller.
            Try
                For Each grp As Group In _Document.UnitSoundLightFloor.Groups

                    ' Each group is activated before any of its units or data are read in this
                    ' iteration.
                    grp.Activate()
                    Dim printUnit As Boolean
                    printUnit = True
                    '変更の際、修正住戸にない場合、データは作成しない
                    If _Document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                        ' In change mode a group is kept only if at least one of its units has the
                        ' same Text as the CurrentRoom of some ModifyRoom. ModifyRooms whose
                        ' CurrentRoom is Nothing are skipped.
                        printUnit = False
                        For Each room As ZALLALOR.DiagramRoom In grp.UnitList
                            For Each modRoom As ModifyRoom In _Document.ModifyRooms
                                If modRoom.CurrentRoom Is Nothing = False Then
                                    If room.Text = modRoom.CurrentRoom.Text Then
                                        printUnit = True
                                        ' Leaves only the ModifyRooms loop; the unit loop
                                        ' continues, but printUnit cannot fall back to False once
                                        ' set.
                                        Exit For
                                    End If
                                End If
                            Next
                        Next
                    End If
                    ' Outside change mode every group gets here; whether it yields a page still
                    ' depends on the grade flag read further down.
                    If printUnit Then

                        ' Starts False, so the first printed group always takes the new-entry
                        ' branch.
                        Dim isGroup As Boolean = False
                        Dim isData As data
                        ' 作成済がある場合その後にデータを加える 等
                        If lstData.Count > 0 Then
                            ' isGroup is reassigned on every pass and the loop stops at the first
                            ' match, so it ends True exactly when an entry with this
                            ' ArrangedGroupNumber already exists.
                            For i As Integer = 0 To lstData.Count - 1
                                isGroup = If(lstData(i).GroupNumber = grp.ArrangedGroupNumber, True, False)
                                If isGroup Then
                                    Exit For
                                End If
                            Next
                        End If
                        ' A later group with a number already collected only extends that entry's
                        ' type and room lists. Its own floor data is never read, so the page shows
                        ' the records of the first group with that number.
                        If isGroup Then
                            For i As Integer = 0 To lstData.Count - 1
                                If lstData(i).GroupNumber = grp.ArrangedGroupNumber Then
                                    ' isData is a copy of the structure; the RemoveAt and Insert
                                    ' pair below puts the updated copy back at the same index.
                                    isData = lstData(i)
                                    ' One slot per unit, pre-filled with empty strings so the
                                    ' Length and equality checks below never meet Nothing.
                                    Dim lstType(grp.UnitList.Count - 1) As String
                                    For idx As Integer = 0 To grp.UnitList.Count - 1
                                        lstType(idx) = ""
                                    Next
                                    For idx As Integer = 0 To grp.UnitList.Count - 1
                                        ' A type name is compared only with this group's earlier
                                        ' slots, and a repeat leaves its slot empty. Units of
                                        ' types A, A, B give slots A, "", B, and ",A,B" is then
                                        ' appended to TypeAlls.
                                        If idx = 0 AndAlso lstType(0).Length = 0 Then
                                            lstType(idx) = grp.UnitList(idx).PlanTypeName
                                        Else
                                            Dim blnTypeFlg As Boolean = False
                                            For Each lstTypeValue As String In lstType
                                                If lstTypeValue = grp.UnitList(idx).PlanTypeName Then
                                                    blnTypeFlg = True
                                                    Exit For
                                                End If
                                            Next
                                            lstType(idx) = If(blnTypeFlg, "", grp.UnitList(idx).PlanTypeName)
                                        End If
                                        ' Every unit's Text is appended after a comma. An existing
                                        ' "101" plus units 201 and 202 gives "101,201,202".
                                        isData.RoomAlls = isData.RoomAlls & "," & grp.UnitList(idx).Text
                                    Next
                                    For Each typeX As String In lstType
                                        If typeX.Length > 0 Then
                                            isData.TypeAlls = isData.TypeAlls & "," & typeX
                                        End If
                                    Next
                                    ' Replacing at the same index keeps the page order unchanged.
                                    lstData.RemoveAt(i)
                                    lstData.Insert(i, isData)
                                    Exit For
                                End If
                            Next
                        Else
                            ' A group number not seen before; its floor data is read from
                            ' grp.Document.UnitSoundLightFloor.
                            Dim unitData As DocumentUnitSoundLightFloor
                            unitData = grp.Document.UnitSoundLightFloor
                            ' Filled only from description group グループ1 of the first group reaching
                            ' this branch, even if the grade flag below then drops that group.
                            ' Each key that exists adds exactly one entry, so a missing key shifts
                            ' later indices. With all seven keys present, indices 0 to 3 are 仕上表,
                            ' 平面図, 構造図 and 計算書, and 4 to 6 are その他, その他2 and その他3.
                            If lstItem.Count = 0 Then
                                Dim DescriptionGroupKey As DescriptionGroupKeys = DescriptionGroupKeys.グループ1
                                Dim descriptionData As Dictionary(Of DescriptionItemKeys, String) = unitData(DescriptionGroupKey)
                                If descriptionData.ContainsKey(DescriptionItemKeys.仕上表) Then
                                    ' For the four fixed items only the exact string "True" counts
                                    ' as set. The key's name is stored, and the output only tests
                                    ' its length.
                                    If descriptionData(DescriptionItemKeys.仕上表).ToString() = "True" Then
                                        lstItem.Add(DescriptionItemKeys.仕上表.ToString)
                                    Else
                                        lstItem.Add("")
                                    End If
                                End If
                                If descriptionData.ContainsKey(DescriptionItemKeys.平面図) Then
                                    If descriptionData(DescriptionItemKeys.平面図).ToString() = "True" Then
                                        lstItem.Add(DescriptionItemKeys.平面図.ToString)
                                    Else
                                        lstItem.Add("")
                                    End If
                                End If
                                If descriptionData.ContainsKey(DescriptionItemKeys.構造図) Then
                                    If descriptionData(DescriptionItemKeys.構造図).ToString() = "True" Then
                                        lstItem.Add(DescriptionItemKeys.構造図.ToString)
                                    Else
                                        lstItem.Add("")
                                    End If
                                End If
                                If descriptionData.ContainsKey(DescriptionItemKeys.計算書) Then
                                    If descriptionData(DescriptionItemKeys.計算書).ToString() = "True" Then
                                        lstItem.Add(DescriptionItemKeys.計算書.ToString)
                                    Else
                                        lstItem.Add("")
                                    End If
                                End If
                                If descriptionData.ContainsKey(DescriptionItemKeys.その他) Then
                                    ' A free-text item is kept as entered when it holds more than
                                    ' whitespace; a blank value becomes an empty string.
                                    If descriptionData(DescriptionItemKeys.その他).ToString.Trim.Length > 0 Then
                                        lstItem.Add(descriptionData(DescriptionItemKeys.その他).ToString)
                                    Else
                                        lstItem.Add("")
                                    End If
                                End If
                                If descriptionData.ContainsKey(DescriptionItemKeys.その他2) Then
                                    If descriptionData(DescriptionItemKeys.その他2).ToString.Trim.Length > 0 Then
                                        lstItem.Add(descriptionData(DescriptionItemKeys.その他2).ToString)
                                    Else
                                        lstItem.Add("")
                                    End If
                                End If
                                If descriptionData.ContainsKey(DescriptionItemKeys.その他3) Then
                                    If descriptionData(DescriptionItemKeys.その他3).ToString.Trim.Length > 0 Then
                                        lstItem.Add(descriptionData(DescriptionItemKeys.その他3).ToString)
                                    Else
                                        lstItem.Add("")
                                    End If
                                End If
                            End If
                            With unitData
                                ' Only groups whose 基準_衝撃音対策等級 flag is True produce an entry. If
                                ' it is False nothing is added, so a later group with the same
                                ' number comes back to this branch and can start the entry itself.
                                drawType = .GetBoolValue(DocumentUnitSoundLightFloorKeys.基準_衝撃音対策等級)
                                If drawType Then
                                    Dim beginBlock As DocumentUnitSoundLightFloorBlockKeys
                                    Dim newData = New data
                                    ' Upper bound 3 gives four records, matching the 0 To 3 loops
                                    ' here and in the output.
                                    ReDim newData.record(3)
                                    newData.GroupNumber = grp.ArrangedGroupNumber
                                    newData.TypeAlls = ""
                                    newData.RoomAlls = ""
                                    For i As Integer = 0 To grp.UnitList.Count - 1
                                        If newData.TypeAlls.Length = 0 Then
                                            newData.TypeAlls = grp.UnitList(i).PlanTypeName
                                        Else
                                            ' A type is skipped when TypeAlls already holds it.
                                            ' Types A, A, B and A, B, B both give "A,B".
                                            newData.TypeAlls &= If(Array.IndexOf(newData.TypeAlls.Split(","c), grp.UnitList(i).PlanTypeName) >= 0, "", "," & grp.UnitList(i).PlanTypeName)
                                        End If
                                        ' Rooms are joined without a duplicate check; units 101
                                        ' and 102 give "101,102".
                                        newData.RoomAlls &= If(newData.RoomAlls.Length = 0, grp.UnitList(i).Text, "," & grp.UnitList(i).Text)
                                    Next
                                    ' Each pass picks one block and its 該当なし flag. Passes 0 and 1
                                    ' both read 上階_該当なし, and passes 2 and 3 both read 下階_該当なし,
                                    ' which is why the output writes the box only for records 0
                                    ' and 2.
                                    For i As Integer = 0 To 3
                                        Select Case i
                                            Case 0
                                                beginBlock = DocumentUnitSoundLightFloorBlockKeys.上階_最高
                                                ' drawType is reused here. Its earlier value was
                                                ' already consumed by the If above, so overwriting
                                                ' it does not change which branch runs.
                                                drawType = .GetBoolValue(DocumentUnitSoundLightFloorKeys.上階_該当なし)
                                            Case 1
                                                beginBlock = DocumentUnitSoundLightFloorBlockKeys.上階_最低
                                                drawType = .GetBoolValue(DocumentUnitSoundLightFloorKeys.上階_該当なし)
                                            Case 2
                                                beginBlock = DocumentUnitSoundLightFloorBlockKeys.下階_最高
                                                drawType = .GetBoolValue(DocumentUnitSoundLightFloorKeys.下階_該当なし)
                                            Case 3
                                                beginBlock = DocumentUnitSoundLightFloorBlockKeys.下階_最低
                                                drawType = .GetBoolValue(DocumentUnitSoundLightFloorKeys.下階_該当なし)
                                        End Select
                                        newData.record(i).該当なし = drawType
                                        ' Every field is read through GetDataKey(beginBlock,
                                        ' offset key), so all four records use the same offset
                                        ' keys, each applied to its own block.
                                        newData.record(i).等級 = .GetIntValue(.GetDataKey(beginBlock, DocumentUnitSoundLightFloorKeys.Offset_等級))
                                        newData.record(i).受音室名 = .GetValue(.GetDataKey(beginBlock, DocumentUnitSoundLightFloorKeys.Offset_受音室名))
                                        newData.record(i).特認 = .GetBoolValue(.GetDataKey(beginBlock, DocumentUnitSoundLightFloorKeys.Offset_特認))
                                        newData.record(i).床構造区分1 = .GetBoolValue(.GetDataKey(beginBlock, DocumentUnitSoundLightFloorKeys.Offset_床構造_床構造区分1))
                                        newData.record(i).床構造区分2 = .GetBoolValue(.GetDataKey(beginBlock, DocumentUnitSoundLightFloorKeys.Offset_床構造_床構造区分2))
                                        newData.record(i).床構造区分3 = .GetBoolValue(.GetDataKey(beginBlock, DocumentUnitSoundLightFloorKeys.Offset_床構造_床構造区分3))
                                        newData.record(i).構造区分1 = .GetBoolValue(.GetDataKey(beginBlock, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分1))
                                        newData.record(i).構造区分1_告示 = .GetBoolValue(.GetDataKey(beginBlock, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分1_告示))
                                        newData.record(i).構造区分1_試験 = .GetBoolValue(.GetDataKey(beginBlock, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分1_試験))
                                        newData.record(i).構造区分1_特認 = .GetBoolValue(.GetDataKey(beginBlock, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分1_特認))
                                        newData.record(i).構造区分2 = .GetBoolValue(.GetDataKey(beginBlock, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分2))
                                        newData.record(i).構造区分2_告示 = .GetBoolValue(.GetDataKey(beginBlock, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分2_告示))
                                        newData.record(i).構造区分2_試験 = .GetBoolValue(.GetDataKey(beginBlock, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分2_試験))
                                        newData.record(i).構造区分2_特認 = .GetBoolValue(.GetDataKey(beginBlock, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分2_特認))
                                        newData.record(i).構造区分3 = .GetBoolValue(.GetDataKey(beginBlock, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分3))
                                        newData.record(i).構造区分3_告示 = .GetBoolValue(.GetDataKey(beginBlock, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分3_告示))
                                        newData.record(i).構造区分3_試験 = .GetBoolValue(.GetDataKey(beginBlock, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分3_試験))
                                        newData.record(i).構造区分3_特認 = .GetBoolValue(.GetDataKey(beginBlock, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分3_特認))

                                        newData.record(i).構造区分4 = .GetBoolValue(.GetDataKey(beginBlock, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分4))
                                        newData.record(i).構造区分4_告示 = .GetBoolValue(.GetDataKey(beginBlock, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分4_告示))
                                        newData.record(i).構造区分4_試験 = .GetBoolValue(.GetDataKey(beginBlock, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分4_試験))
                                        newData.record(i).構造区分4_特認 = .GetBoolValue(.GetDataKey(beginBlock, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分4_特認))
                                        newData.record(i).構造区分5 = .GetBoolValue(.GetDataKey(beginBlock, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分5))
                                        newData.record(i).構造区分5_試験 = .GetBoolValue(.GetDataKey(beginBlock, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分5_試験))
                                        newData.record(i).構造区分5_特認 = .GetBoolValue(.GetDataKey(beginBlock, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分5_特認))
                                    Next
                                    ' Appending fixes the page position of this group number.
                                    lstData.Add(newData)
                                End If

                            End With
                        End If

                    End If

                Next grp
            Finally
                ' Runs whether or not the loop above completed.
                _Document.UnitSoundLightFloor.PrintingFlg = False
            End Try

            ' lstDataUP now refers to the same list as lstData, not to a copy.
            lstDataUP = lstData
            For i As Integer = 0 To lstDataUP.Count - 1
                ' Entries after the first start with AddPage, then repeat the
                ' SetAssessorsInputCheck call that was made for the first page.
                If i > 0 Then
                    ' --改頁
                    exSheet.AddPage()
                    SetAssessorsInputCheck(exSheet, False)
                End If
                Dim isData = lstDataUP(i)

                ' Record j is written with every per-record cell code shifted by intAdd = j × 100.
                ' For example, record 2's 受音室名 goes to 1120 + 200 = 1320.
                For j As Integer = 0 To 3
                    Dim intAdd As Integer = 0
                    Select Case j
                        Case 0
                            intAdd = 0
                            ' Written once per page, on the pass for record 0.
                            exSheet.SetValue(CellKeys.ヘッダ１, "（音環境　8-2ロ）")
                        Case 1
                            intAdd = 100
                        Case 2
                            intAdd = 200
                        Case 3
                            intAdd = 300
                    End Select
                    If j = 0 Then
                        'ベースユニットタイプ記入
                        exSheet.SetValue(CellKeys.タイプ名, isData.TypeAlls)
                        ' Prints the entry's ArrangedGroupNumber at code 1001, with the joined
                        ' type list at 1000 and the joined room list at 1002.
                        exSheet.SetValue(CellKeys.グループカウント, isData.GroupNumber)
                        exSheet.SetValue(CellKeys.住戸番号, isData.RoomAlls)
                        'cboFloorNotApplicable1          ☑該当なし
                        exSheet.SetValue(CellKeys.該当なし, (If(isData.record(j).該当なし, "■", "□")))
                    ElseIf j = 2 Then
                        ' Record 2 holds the 下階 flag, and its box sits at 1100 + 200 = 1300.
                        ' Records 1 and 3 share their flag with records 0 and 2 and write no box.
                        exSheet.SetValue(CellKeys.該当なし + 200, (If(isData.record(j).該当なし, "■", "□")))
                    End If
                    'txtGrade1                       等級　1～5
                    Select Case isData.record(j).等級
                        ' Any other value, such as 0, leaves the cell blank instead of printing
                        ' it.
                        Case 1, 2, 3, 4, 5
                            exSheet.SetValue(CellKeys.等級5 + intAdd, isData.record(j).等級.ToString())
                        Case Else
                            exSheet.SetValue(CellKeys.等級5 + intAdd, "")
                    End Select

                    'txtBedroom                      受音室名
                    exSheet.SetValue(CellKeys.受音室名 + intAdd, isData.record(j).受音室名)
                    'cboSpecial1                             ☑特認
                    exSheet.SetValue(CellKeys.特認 + intAdd, (If(isData.record(j).特認, "■", "□")))
                    'cboConstrctionDiv11                     ☑床構造区分 1
                    exSheet.SetValue(CellKeys.床構造区分1 + intAdd, (If(isData.record(j).床構造区分1, "■", "□")))
                    'cboConstrctionDiv12                     ☑床構造区分 2
                    exSheet.SetValue(CellKeys.床構造区分2 + intAdd, (If(isData.record(j).床構造区分2, "■", "□")))
                    'cboConstrctionDiv13                     ☑床構造区分 3
                    exSheet.SetValue(CellKeys.床構造区分3 + intAdd, (If(isData.record(j).床構造区分3, "■", "□")))
                    'cboConstrctionDiv21                      ☑構造分類1
                    exSheet.SetValue(CellKeys.構造区分1 + intAdd, (If(isData.record(j).構造区分1, "■", "□")))
                    'cboConstrctionDiv22                     ☑構造分類1_告示
                    exSheet.SetValue(CellKeys.構造区分1_告示 + intAdd, (If(isData.record(j).構造区分1_告示, "■", "□")))
                    'cboConstrctionDiv23                     ☑構造分類1_試験
                    exSheet.SetValue(CellKeys.構造区分1_試験 + intAdd, (If(isData.record(j).構造区分1_試験, "■", "□")))
                    'cboConstrctionDiv24                     ☑構造分類1_特認
                    exSheet.SetValue(CellKeys.構造区分1_特認 + intAdd, (If(isData.record(j).構造区分1_特認, "■", "□")))
                    'cboConstrctionDiv31                     ☑構造分類2
                    exSheet.SetValue(CellKeys.構造区分2 + intAdd, (If(isData.record(j).構造区分2, "■", "□")))
                    'cboConstrctionDiv32                     ☑構造分類2_告示
                    exSheet.SetValue(CellKeys.構造区分2_告示 + intAdd, (If(isData.record(j).構造区分2_告示, "■", "□")))
                    'cboConstrctionDiv33                     ☑構造分類2_試験
                    exSheet.SetValue(CellKeys.構造区分2_試験 + intAdd, (If(isData.record(j).構造区分2_試験, "■", "□")))
                    'cboConstrctionDiv34                     ☑構造分類2_特認
                    exSheet.SetValue(CellKeys.構造区分2_特認 + intAdd, (If(isData.record(j).構造区分2_特認, "■", "□")))
                    'cboConstrctionDiv41                     ☑構造分類3
                    exSheet.SetValue(CellKeys.構造区分3 + intAdd, (If(isData.record(j).構造区分3, "■", "□")))
                    'cboConstrctionDiv42                     ☑構造分類3_告示
                    exSheet.SetValue(CellKeys.構造区分3_告示 + intAdd, (If(isData.record(j).構造区分3_告示, "■", "□")))
                    'cboConstrctionDiv43                     ☑構造分類3_試験
                    exSheet.SetValue(CellKeys.構造区分3_試験 + intAdd, (If(isData.record(j).構造区分3_試験, "■", "□")))
                    'cboConstrctionDiv44                     ☑構造分類3_特認
                    exSheet.SetValue(CellKeys.構造区分3_特認 + intAdd, (If(isData.record(j).構造区分3_特認, "■", "□")))
                    'cboConstrctionDiv51                     ☑構造分類4
                    exSheet.SetValue(CellKeys.構造区分4 + intAdd, (If(isData.record(j).構造区分4, "■", "□")))
                    'cboConstrctionDiv52                     ☑構造分類4_告示
                    exSheet.SetValue(CellKeys.構造区分4_告示 + intAdd, (If(isData.record(j).構造区分4_告示, "■", "□")))
                    'cboConstrctionDiv53                     ☑構造分類4_試験
                    exSheet.SetValue(CellKeys.構造区分4_試験 + intAdd, (If(isData.record(j).構造区分4_試験, "■", "□")))
                    'cboConstrctionDiv54                     ☑構造分類4_特認
                    exSheet.SetValue(CellKeys.構造区分4_特認 + intAdd, (If(isData.record(j).構造区分4_特認, "■", "□")))
                    'cboConstrctionDiv25                     ☑構造分類5
                    exSheet.SetValue(CellKeys.構造区分5 + intAdd, (If(isData.record(j).構造区分5, "■", "□")))
                    'cboConstrctionDiv55                     ☑構造分類5_試験
                    exSheet.SetValue(CellKeys.構造区分5_試験 + intAdd, (If(isData.record(j).構造区分5_試験, "■", "□")))
                    'cboConstrctionDiv56                     ☑構造分類5_特認
                    exSheet.SetValue(CellKeys.構造区分5_特認 + intAdd, (If(isData.record(j).構造区分5_特認, "■", "□")))
                    ' 記載図書 1990
                    If j = 0 Then
                        ' The 記載図書 block is written only on the record 0 pass. Index i2 maps to
                        ' code 1990 + i2; for example, index 5 uses 1995. Indices 4 and up also
                        ' write the item's text through the overload that takes i2 and 2 as extra
                        ' arguments.
                        For i2 As Integer = 0 To lstItem.Count - 1
                            ' ☑各項目チェック
                            If i2 = 6 Then
                                ' Index 6 differs from the others only in showing an empty string
                                ' instead of □ when the item is not set.
                                exSheet.SetValue(CellKeys.記載図書 + i2, (If(lstItem(i2).Length > 0, "■", "")))
                                exSheet.SetValue(CellKeys.記載図書, i2, 2, lstItem(i2))
                            Else
                                exSheet.SetValue(CellKeys.記載図書 + i2, (If(lstItem(i2).Length > 0, "■", "□")))
                                If i2 > 3 Then
                                    exSheet.SetValue(CellKeys.記載図書, i2, 2, lstItem(i2))
                                End If
                            End If
                        Next
                    End If
                Next
            Next
            ' Returns True whenever the method completes. An exception thrown during collection
            ' propagates after PrintingFlg has been reset.
            Return True
        End Function

        ''' <summary>
        ''' ワークシートを更新する場合にオーバーライド
        ''' </summary>
        ''' <param name="workSheet"></param>
        ''' <remarks></remarks>
        Public Overrides Sub UpdateWorkSheet(workSheet As Belsara.ExcelLateBinding.WorkSheet)

            ' ページの用紙設定を行う。
            SetPaperSize(workSheet, BookBase.PaperSizeName)

        End Sub


    End Class

End Namespace
