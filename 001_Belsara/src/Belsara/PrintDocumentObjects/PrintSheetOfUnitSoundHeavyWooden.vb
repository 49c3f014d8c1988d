' Builds the printed sheet for equivalent slab thickness of wooden floors, using one page per
' arranged group number. UpdateVirtualExcelSheet first walks every group of
' _document.UnitSoundHeavyFloor while its PrintingFlg is set. For each group judged wooden, it
' reads four rows of checkbox settings into a data entry, and it merges later groups with the same
' number into that entry's type and unit strings. It then writes each entry as a page of the
' virtual sheet, adding pages after the first and repeating the assessor setting on each. The
' description documents are captured once into NoteData and printed on every page. UpdateWorkSheet
' only applies the paper size of the parent document.
Imports Belsara.DocumentObjects

Namespace Belsara.PrintDocumentObjects
    ''' <summary>
    ''' <para>作成日　　： 2013/05/01</para>
    ''' <para>フォーム名： PrintSheetOfUnitSoundHeavyWooden</para>
    ''' <para>機能　　　： 印刷シートオブジェクト（共用部）</para>
    ''' <para>備考　　　： 相当スラブ厚(木造)</para>
    ''' </summary>
    <Serializable()> _
    Public Class PrintSheetOfUnitSoundHeavyWooden
        Inherits PrintSheetBase
        ''' <summary>
        ''' Document given to the constructor. BookBase returns it, and UpdateWorkSheet reads its
        ''' PaperSizeName through that property.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>
        ''' Cell ids handed to exSheet.SetValue. Ids 1100 to 1195 are the cells of row 0, and the
        ''' write loop adds 100 per row, so 受音室名 is 1120 on row 0 and 1420 on row 3. Ids 1000 to
        ''' 1002 are written once per page. 記載図書 is a base to which the NoteData index is added,
        ''' giving 1990 to 1996 for seven entries.
        ''' </summary>
        Private Enum CellKeys

            ''' <summary>タイプ名</summary>
            タイプ名 = 1000

            ''' <summary>グループカウント</summary>
            グループカウント = 1001

            ''' <summary>住戸番号</summary>
            住戸番号 = 1002

            ''' <summary>該当なし</summary>
            該当なし = 1100

            ''' <summary>等級</summary>
            等級11 = 1110
            等級他 = 1111

            ''' <summary>受音室名</summary>
            受音室名 = 1120

            ''' <summary>在来軸組木造</summary>
            在来軸組木造 = 1130
            ''' <summary>枠組壁工法</summary>
            枠組壁工法 = 1131

            '''<summary>断面寸法105_240</summary>
            断面寸法105_240 = 1140
            '''<summary>断面寸法45_105</summary>
            断面寸法45_105 = 1141

            '''<summary>床ばり根太同一 </summary>
            床ばり根太同一 = 1150
            '''<summary>床ばり根太同一_合板</summary>
            床ばり根太同一_合板 = 1151
            '''<summary>床ばり根太同一_パネル</summary>
            床ばり根太同一_パネル = 1152
            '''<summary>床ばり根太同一_パーティクルボード</summary>
            床ばり根太同一_パーティクルボード = 1153
            '''<summary>床ばり根太同一_ロックウール</summary>
            床ばり根太同一_ロックウール = 1154
            '''<summary>床ばり根太同一_床下張材合板</summary>
            床ばり根太同一_床下張材合板 = 1155
            '''<summary>床ばり根太同一_床下張材パネル</summary>
            床ばり根太同一_床下張材パネル = 1156
            '''<summary>床ばり根太同一_床下張材パーティクルボード</summary>
            床ばり根太同一_床下張材パーティクルボード = 1157
            '''<summary>床ばり根太同一_石こうボード</summary>
            床ばり根太同一_石こうボード = 1158
            '''<summary>床ばり根太同一_アスファルト</summary>
            床ばり根太同一_アスファルト = 1159
            '''<summary>床ばり根太相違</summary>
            床ばり根太相違 = 1160
            '''<summary>床ばり根太相違_渡りあごかけ</summary>
            床ばり根太相違_渡りあごかけ = 1161
            '''<summary>床ばり根太相違_合板</summary>
            床ばり根太相違_合板 = 1162
            '''<summary>床ばり根太相違_パネル</summary>
            床ばり根太相違_パネル = 1163
            '''<summary>床ばり根太相違_パーティクルボード</summary>
            床ばり根太相違_パーティクルボード = 1164

            '''<summary>枠組_JAS210 </summary>
            枠組_JAS210 = 1170
            '''<summary>枠組_JAS212</summary>
            枠組_JAS212 = 1171
            '''<summary>枠組_合板</summary>
            枠組_合板 = 1172
            '''<summary>枠組_パネル</summary>
            枠組_パネル = 1173
            '''<summary>枠組_パーティクルボード</summary>
            枠組_パーティクルボード = 1174

            '''<summary>重量材_厚さ35mmモルタル</summary>
            重量材_厚さ35mmモルタル = 1180
            '''<summary>重量材_厚さ70mmALCパネル</summary>
            重量材_厚さ70mmALCパネル = 1181
            '''<summary>重量材_30mm以上石こうボード</summary>
            重量材_30mm以上石こうボード = 1182
            '''<summary>重量材_30mm以上強化石こうボード</summary>
            重量材_30mm以上強化石こうボード = 1183
            '''<summary>重量材_40mm以上強化石こうボード</summary>
            重量材_40mm以上強化石こうボード = 1184
            '''<summary>重量材_在来軸組パーティクルボード2枚</summary>
            重量材_在来軸組パーティクルボード2枚 = 1185

            '''<summary>床仕上げ材_告示8_1 </summary>
            床仕上げ材_告示8_1 = 1190
            '''<summary>天井材_独立遮音天井</summary>
            天井材_独立遮音天井 = 1191

            '''<summary>天井材_12_5mm石こうボード2枚</summary>
            天井材_12_5mm石こうボード2枚 = 1192
            '''<summary>天井材_15mm強化石こうボード2枚</summary>
            天井材_15mm強化石こうボード2枚 = 1193
            '''<summary>天井材_50mmロックウール吸音材</summary>
            天井材_50mmロックウール吸音材 = 1194
            '''<summary>天井材_40mmロックウール</summary>
            天井材_40mmロックウール = 1195


            ''' <summary>記載図書</summary>
            記載図書 = 1990

            ''' <summary>改頁</summary>
            改頁 = 1999


        End Enum

        ''' <summary>
        ''' グループ単位の印刷データ
        ''' </summary>
        Private Structure data
            ''' <summary>
            ''' Plan type names of the group's units joined by commas, with repeats inside one group
            ''' dropped. For units of types A, B, A it is "A,B".
            ''' </summary>
            Dim TypeAlls As String
            ''' <summary>
            ''' Unit texts joined by commas in UnitList order, e.g. "101,102,201". Later groups with
            ''' the same group number append their units to it.
            ''' </summary>
            Dim RoomAlls As String             '住戸番号が複数
            ''' <summary>
            ''' Compared with grp.ArrangedGroupNumber to decide whether a group merges into an
            ''' existing entry or starts a new one. Also printed in the グループカウント cell.
            ''' </summary>
            Dim GroupNumber As Integer          'グループカウント値
            ''' <summary>
            ''' ReDim sizes this to indices 0 to 3: upper floor highest, upper lowest, lower
            ''' highest, lower lowest. The write loop maps these rows to cell offsets 0, 100, 200
            ''' and 300.
            ''' </summary>
            Dim record() As card

        End Structure

        ''' <summary>
        ''' 上階・下階ごとの行情報
        ''' </summary>
        Private Structure card
            '''<summary>該当なし</summary>
            Dim 該当なし As Boolean

            '''<summary>等級</summary>
            Dim 等級 As Integer
            '''<summary>受音室名</summary>
            Dim 受音室名 As String

            '''<summary>在来軸組木造</summary>
            Dim 在来軸組木造 As Boolean
            '''<summary>枠組壁工法</summary>
            Dim 枠組壁工法 As Boolean
            '''<summary>断面寸法105_240</summary>
            Dim 断面寸法105_240 As Boolean
            '''<summary>断面寸法45_105</summary>
            Dim 断面寸法45_105 As Boolean
            '''<summary>床ばり根太同一 </summary>
            Dim 床ばり根太同一 As Boolean
            '''<summary>床ばり根太同一_合板</summary>
            Dim 床ばり根太同一_合板 As Boolean
            '''<summary>床ばり根太同一_パネル</summary>
            Dim 床ばり根太同一_パネル As Boolean
            '''<summary>床ばり根太同一_パーティクルボード</summary>
            Dim 床ばり根太同一_パーティクルボード As Boolean
            '''<summary>床ばり根太同一_ロックウール</summary>
            Dim 床ばり根太同一_ロックウール As Boolean
            '''<summary>床ばり根太同一_床下張材合板</summary>
            Dim 床ばり根太同一_床下張材合板 As Boolean
            '''<summary>床ばり根太同一_床下張材パネル</summary>
            Dim 床ばり根太同一_床下張材パネル As Boolean
            '''<summary>床ばり根太同一_床下張材パーティクルボード</summary>
            Dim 床ばり根太同一_床下張材パーティクルボード As Boolean
            '''<summary>床ばり根太同一_石こうボード</summary>
            Dim 床ばり根太同一_石こうボード As Boolean
            '''<summary>床ばり根太同一_アスファルト</summary>
            Dim 床ばり根太同一_アスファルト As Boolean
            '''<summary>床ばり根太相違</summary>
            Dim 床ばり根太相違 As Boolean
            '''<summary>床ばり根太相違_渡りあごかけ</summary>
            Dim 床ばり根太相違_渡りあごかけ As Boolean
            '''<summary>床ばり根太相違_合板</summary>
            Dim 床ばり根太相違_合板 As Boolean
            '''<summary>床ばり根太相違_パネル</summary>
            Dim 床ばり根太相違_パネル As Boolean
            '''<summary>床ばり根太相違_パーティクルボード</summary>
            Dim 床ばり根太相違_パーティクルボード As Boolean

            '''<summary>枠組_JAS210 </summary>
            Dim 枠組_JAS210 As Boolean
            '''<summary>枠組_JAS212</summary>
            Dim 枠組_JAS212 As Boolean
            '''<summary>枠組_合板</summary>
            Dim 枠組_合板 As Boolean
            '''<summary>枠組_パネル</summary>
            Dim 枠組_パネル As Boolean
            '''<summary>枠組_パーティクルボード</summary>
            Dim 枠組_パーティクルボード As Boolean

            '''<summary>重量材_厚さ35mmモルタル</summary>
            Dim 重量材_厚さ35mmモルタル As Boolean
            '''<summary>重量材_厚さ70mmALCパネル</summary>
            Dim 重量材_厚さ70mmALCパネル As Boolean
            '''<summary>重量材_30mm以上石こうボード</summary>
            Dim 重量材_30mm以上石こうボード As Boolean
            '''<summary>重量材_30mm以上強化石こうボード</summary>
            Dim 重量材_30mm以上強化石こうボード As Boolean
            '''<summary>重量材_40mm以上強化石こうボード</summary>
            Dim 重量材_40mm以上強化石こうボード As Boolean
            '''<summary>重量材_在来軸組パーティクルボード2枚</summary>
            Dim 重量材_在来軸組パーティクルボード2枚 As Boolean

            '''<summary>床仕上げ材_告示8_1 </summary>
            Dim 床仕上げ材_告示8_1 As Boolean

            '''<summary>天井材_独立遮音天井</summary>
            Dim 天井材_独立遮音天井 As Boolean
            '''<summary>天井材_12_5mm石こうボード2枚</summary>
            Dim 天井材_12_5mm石こうボード2枚 As Boolean
            '''<summary>天井材_15mm強化石こうボード2枚</summary>
            Dim 天井材_15mm強化石こうボード2枚 As Boolean
            '''<summary>天井材_50mmロックウール吸音材</summary>
            Dim 天井材_50mmロックウール吸音材 As Boolean
            '''<summary>天井材_40mmロックウール</summary>
            Dim 天井材_40mmロックウール As Boolean

        End Structure

        ''' <summary>
        ''' Passes both arguments to PrintSheetBase and also keeps the document, so BookBase can
        ''' return it without going through the base class.
        ''' </summary>
        Public Sub New(printDocumentOfUnit As PrintDocumentBase, pageNumber As PrintSheetBase.PageNumber)
            MyBase.New(printDocumentOfUnit, pageNumber)

            Me._parentBookObject = printDocumentOfUnit
        End Sub

        ''' <summary>
        ''' Returns the document stored by the constructor. UpdateWorkSheet takes its paper size
        ''' name from here.
        ''' </summary>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return Me._parentBookObject
            End Get
        End Property

        ''' <summary>
        ''' "相当スラブ厚(木造)"
        ''' </summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                ' Fixed title, the same for every instance of this sheet.
                Return "相当スラブ厚(木造)"
            End Get
        End Property

        ''' <summary>
        ''' Works in two passes. The first collects one data entry per arranged group number from
        ''' the wooden groups; the second writes each entry as its own page. The only Return gives
        ''' True. An exception thrown while collecting leaves the method after the Finally has
        ''' cleared PrintingFlg, and no cells are written.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

            ' Header and footer are written once, before the write loop adds any page.
            Me.HeaderFooterWrite(exSheet)

            ' Applies the setting to the first page. The write loop repeats this call after each
            ' AddPage, so every added page gets the same False setting.
            Me.SetAssessorsInputCheck(exSheet, False)


            '******************************************************************************
            '**     データ更新-Start
            '******************************************************************************
            Dim typeCounter As Integer = 0
            Dim alls As String = ""
            ' Holds Structures by value. An entry read from the list is a copy, so any change must
            ' be stored back into the list to take effect.
            Dim WriteListData As New List(Of data)                      '印刷対象データリスト
            ' Later set to the very same list as WriteListData, not a copy of it. The write loop
            ' then reads pages from it in list order.
            Dim CalcList As New List(Of data)                           '印刷内容のデータリスト
            ' Filled once, from the first group that takes the new-entry path, and printed on
            ' every page. Indices 0 to 3 hold a key name or "", and later ones hold free text or
            ' "", in the order the keys are checked. A missing key adds no slot, so later entries
            ' shift down.
            Dim NoteData As New List(Of String)                         '記載図書データ

            '印刷処理開始
            _document.UnitSoundHeavyFloor.PrintingFlg = True
            ' Declared outside the group loop. Each new-entry branch resets it to hold the wooden
            ' decision, and the row loop then reuses it to carry each row's 該当なし value.
            Dim Wooden As Boolean = False

            ' PrintingFlg has just been set to True. The Finally puts it back to False even when
            ' reading a group throws.
            Try
                ' Groups are visited in collection order, which fixes both the order of merged
                ' type and unit strings and the order of the pages.
                For Each grp As Group In _document.UnitSoundHeavyFloor.Groups

                    ' Activated before its unit list or its document's values are read below.
                    grp.Activate()

                    ' By default the group is printed; only the 変更 mode check below can turn this
                    ' off.
                    Dim EnabledGroupFlg As Boolean = True

                    '変更時は住棟に所属する住戸を検索し、ない場合は、スキップする
                    If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                        ' In 変更 mode a group prints only if one of its units has the same Text as
                        ' the CurrentRoom of some ModifyRoom. ModifyRooms without a CurrentRoom
                        ' are ignored.
                        EnabledGroupFlg = False
                        ' Exit For leaves only the inner loop, so the outer loop keeps scanning
                        ' units. Once the flag is True, nothing sets it back to False.
                        For Each room As ZALLALOR.DiagramRoom In grp.UnitList
                            For Each ModifyUnit As ModifyRoom In _document.ModifyRooms
                                If Not (ModifyUnit.CurrentRoom Is Nothing) Then
                                    If room.Text = ModifyUnit.CurrentRoom.Text Then
                                        EnabledGroupFlg = True
                                        Exit For
                                    End If
                                End If
                            Next
                        Next
                    End If

                    If EnabledGroupFlg = True Then
                        '同じグループの物があればそれを取得
                        Dim sameGroupFlg As Boolean = False
                        ' The flag is overwritten on each pass and the loop stops at the first
                        ' match. It therefore ends True exactly when some entry already holds this
                        ' ArrangedGroupNumber.
                        If WriteListData.Count > 0 Then
                            For i As Integer = 0 To WriteListData.Count - 1
                                sameGroupFlg = WriteListData(i).GroupNumber = grp.ArrangedGroupNumber
                                If sameGroupFlg = True Then Exit For
                            Next
                        End If

                        ' A match means this group adds its units and types to an earlier page. No
                        ' settings are read from this group's document on this path, so the first
                        ' wooden group with that number supplies all four rows.
                        If sameGroupFlg = True Then
                            '印刷対象データリストから、該当グループカウントのデータを検索する
                            Dim wp As data
                            ' Repeats the search to get the index i, which is needed to write the
                            ' updated entry back.
                            For i As Integer = 0 To WriteListData.Count - 1
                                If WriteListData(i).GroupNumber = grp.ArrangedGroupNumber Then
                                    ' wp is a copy of the list element. Edits to it do not reach
                                    ' the list until the RemoveAt and Insert below.
                                    wp = WriteListData(i)

                                    'タイプ名の重複を回避しつつリスト化する(タイプ名リストには前後に","が入る)
                                    Dim typeList(0 To grp.UnitList.Count - 1) As String

                                    ' String array elements start as Nothing. Setting each to ""
                                    ' lets the Length checks below and at the TypeAlls build run
                                    ' without a null reference.
                                    For k As Integer = 0 To grp.UnitList.Count - 1
                                        typeList(k) = ""
                                    Next

                                    For k As Integer = 0 To grp.UnitList.Count - 1
                                        ' The first unit's type is kept without a check, as there
                                        ' is nothing to compare it with yet.
                                        If k = 0 AndAlso typeList(0).Length = 0 Then
                                            typeList(k) = grp.UnitList(k).PlanTypeName
                                        Else
                                            ' The unit's type is compared against every name kept
                                            ' so far in this group's array. A repeat is stored as
                                            ' "", so it is skipped when the string is built.
                                            Dim eqFlg As Boolean = False
                                            For Each wType As String In typeList
                                                If wType = grp.UnitList(k).PlanTypeName Then
                                                    eqFlg = True
                                                    Exit For
                                                End If
                                            Next
                                            ' Example: for types A, B, A the array becomes A, B,
                                            ' "" and ",A,B" is appended to TypeAlls.
                                            typeList(k) = If(eqFlg = True, "", grp.UnitList(k).PlanTypeName)
                                        End If
                                        ' Each unit gets a leading comma, because the entry
                                        ' already holds the earlier group's units. An entry "101"
                                        ' plus units 301 and 302 becomes "101,301,302".
                                        wp.RoomAlls = wp.RoomAlls & "," & grp.UnitList(k).Text '住戸番号
                                    Next
                                    '出力するタイプ名の文字列を作る
                                    For Each wType As String In typeList
                                        ' Repeats are removed only within this group. A type
                                        ' already in TypeAlls from an earlier group is appended
                                        ' again, so "A" plus a group of type A gives "A,A".
                                        If wType.Length > 0 Then
                                            wp.TypeAlls = wp.TypeAlls & "," & wType
                                        End If
                                    Next
                                    '削除(Remove)してから追加(Insert)
                                    WriteListData.RemoveAt(i)
                                    ' Puts the modified copy back at the same index, so the list
                                    ' order, and therefore the page order, stays unchanged.
                                    WriteListData.Insert(i, wp)
                                    ' Only the first entry with this group number is updated.
                                    Exit For
                                End If
                            Next

                        Else
                            'グループが異なる場合は新規作成する
                            Dim build As DocumentUnitSoundHeavyFloor = grp.Document.UnitSoundHeavyFloor

                            '記載図書データを取得する(独立遮音天井以外で取得する場合)
                            If NoteData.Count = 0 Then
                                Dim dic As Dictionary(Of Belsara.DocumentObjects.DescriptionItemKeys, String)
                                ' Reads description group グループ1 from the document of the current
                                ' group. Whether each key exists decides whether a NoteData slot
                                ' is added at all.
                                dic = build.Item(Belsara.DocumentObjects.DescriptionGroupKeys.グループ1)

                                ' For 仕上表, 平面図, 構造図 and 計算書, the stored value must print as "True"
                                ' for the key's own name to be kept. Any other value adds "", so
                                ' the slot still exists and prints □.
                                If dic.ContainsKey(Belsara.DocumentObjects.DescriptionItemKeys.仕上表) = True Then
                                    If dic.Item(Belsara.DocumentObjects.DescriptionItemKeys.仕上表).ToString = "True" Then
                                        NoteData.Add(Belsara.DocumentObjects.DescriptionItemKeys.仕上表.ToString)
                                    Else
                                        NoteData.Add("")
                                    End If
                                End If
                                If dic.ContainsKey(Belsara.DocumentObjects.DescriptionItemKeys.平面図) = True Then
                                    If dic.Item(Belsara.DocumentObjects.DescriptionItemKeys.平面図).ToString = "True" Then
                                        NoteData.Add(Belsara.DocumentObjects.DescriptionItemKeys.平面図.ToString)
                                    Else
                                        NoteData.Add("")
                                    End If
                                End If
                                If dic.ContainsKey(Belsara.DocumentObjects.DescriptionItemKeys.構造図) = True Then
                                    If dic.Item(Belsara.DocumentObjects.DescriptionItemKeys.構造図).ToString = "True" Then
                                        NoteData.Add(Belsara.DocumentObjects.DescriptionItemKeys.構造図.ToString)
                                    Else
                                        NoteData.Add("")
                                    End If
                                End If
                                ' When all four tick-only keys exist, 計算書 sits at index 3, the
                                ' last index for which the write loop prints only a box and no
                                ' text.
                                If dic.ContainsKey(Belsara.DocumentObjects.DescriptionItemKeys.計算書) = True Then
                                    If dic.Item(Belsara.DocumentObjects.DescriptionItemKeys.計算書).ToString = "True" Then
                                        NoteData.Add(Belsara.DocumentObjects.DescriptionItemKeys.計算書.ToString)
                                    Else
                                        NoteData.Add("")
                                    End If
                                End If
                                ' The その他 entries keep the text itself. Whitespace-only text
                                ' counts as empty and is stored as "", while non-blank text is
                                ' stored untrimmed.
                                If dic.ContainsKey(Belsara.DocumentObjects.DescriptionItemKeys.その他) = True Then
                                    If dic.Item(Belsara.DocumentObjects.DescriptionItemKeys.その他).ToString.Trim.Length > 0 Then
                                        NoteData.Add(dic.Item(Belsara.DocumentObjects.DescriptionItemKeys.その他).ToString)
                                    Else
                                        NoteData.Add("")
                                    End If
                                End If
                                ' When all seven keys exist, その他2 lands at index 5 and その他3 at
                                ' index 6. Index 6 is the one slot the write loop handles
                                ' differently.
                                If dic.ContainsKey(Belsara.DocumentObjects.DescriptionItemKeys.その他2) = True Then
                                    If dic.Item(Belsara.DocumentObjects.DescriptionItemKeys.その他2).ToString.Trim.Length > 0 Then
                                        NoteData.Add(dic.Item(Belsara.DocumentObjects.DescriptionItemKeys.その他2).ToString)
                                    Else
                                        NoteData.Add("")
                                    End If
                                End If
                                If dic.ContainsKey(Belsara.DocumentObjects.DescriptionItemKeys.その他3) = True Then
                                    If dic.Item(Belsara.DocumentObjects.DescriptionItemKeys.その他3).ToString.Trim.Length > 0 Then
                                        NoteData.Add(dic.Item(Belsara.DocumentObjects.DescriptionItemKeys.その他3).ToString)
                                    Else
                                        NoteData.Add("")
                                    End If
                                End If

                                ' Only the local reference is dropped; NoteData already holds its
                                ' own strings.
                                dic = Nothing
                            End If

                            ' Every Get call in this block reads the document of the current
                            ' group, not _document.
                            With build
                                ' Reset for each new group so the previous group's decision or
                                ' last 該当なし value cannot carry over.
                                Wooden = False
                                ' A group counts as wooden if its dedicated wooden flag is set. It
                                ' also counts if the building's construction type is 木造 and the
                                ' general 相当スラブ厚 flag is set, so a 木造 building with only 基準_相当スラブ厚
                                ' True still prints.
                                If .GetBoolValue(DocumentUnitSoundHeavyFloorKeys.基準_相当スラブ厚_木造) = True Then                                           '木造設定されている
                                    Wooden = True
                                ElseIf _document.ApplicationBuilding.GetConstructionType(False) = FixedDataObjects.ConstructionTypeKeys.木造 AndAlso .GetBoolValue(DocumentUnitSoundHeavyFloorKeys.基準_相当スラブ厚) = True Then '木造なのに設定値がない
                                    Wooden = True
                                End If

                                ' A group that is not wooden creates no entry. A later group with
                                ' the same arranged number then also takes this new-entry path and
                                ' can start the entry itself.
                                If (Wooden = True) Then
                                    '新規グループ設定
                                    Dim wp As New data
                                    ' ReDim (3) gives four cards at indices 0 to 3. Their Booleans
                                    ' start False, 等級 starts 0 and 受音室名 starts Nothing until the
                                    ' row loop fills them.
                                    ReDim wp.record(3)
                                    wp.GroupNumber = grp.ArrangedGroupNumber
                                    'タイプ名の重複を回避しつつリスト化する
                                    wp.TypeAlls = ""
                                    ' Both strings start empty, so the first unit is written
                                    ' without a leading comma.
                                    wp.RoomAlls = ""
                                    ' Units are taken in UnitList order. For 101 (A), 102 (B), 201
                                    ' (A) the loop yields TypeAlls "A,B" and RoomAlls
                                    ' "101,102,201".
                                    For k As Integer = 0 To grp.UnitList.Count - 1
                                        If wp.TypeAlls.Length = 0 Then
                                            wp.TypeAlls = grp.UnitList(k).PlanTypeName
                                        Else
                                            ' Splits the string built so far on commas and matches
                                            ' whole names, so "A" does not match "AB". A name
                                            ' already present is not appended again.
                                            If Array.IndexOf(wp.TypeAlls.Split(","c), grp.UnitList(k).PlanTypeName) >= 0 Then
                                                wp.TypeAlls &= ""
                                            Else
                                                wp.TypeAlls &= "," & grp.UnitList(k).PlanTypeName
                                            End If
                                        End If
                                        If wp.RoomAlls.Length = 0 Then
                                            wp.RoomAlls = grp.UnitList(k).Text '住戸番号
                                        Else
                                            wp.RoomAlls &= "," & grp.UnitList(k).Text '住戸番号
                                        End If
                                    Next

                                    ' One pass per row. i indexes wp.record here and, in the write
                                    ' loop, selects the cell offset i*100.
                                    For i As Integer = 0 To 3
                                        ' Block key that build.GetDataKey combines with each
                                        ' Offset_ key, so the same offset names read this row's
                                        ' data.
                                        Dim bkey As DocumentUnitSoundHeavyFloorBlockKeys

                                        ' Rows 0 and 1 both take 上階_該当なし, and rows 2 and 3 both
                                        ' take 下階_該当なし, so the two rows of one floor agree. Only
                                        ' rows 0 and 2 are printed.
                                        Select Case i
                                            Case 0
                                                bkey = DocumentUnitSoundHeavyFloorBlockKeys.上階_最高
                                                ' Wooden is reused here to carry the flag. The
                                                ' wooden decision has already been acted on, so
                                                ' overwriting it changes nothing for this group.
                                                Wooden = .GetBoolValue(DocumentUnitSoundHeavyFloorKeys.上階_該当なし)

                                            Case 1
                                                bkey = DocumentUnitSoundHeavyFloorBlockKeys.上階_最低
                                                Wooden = .GetBoolValue(DocumentUnitSoundHeavyFloorKeys.上階_該当なし)

                                            Case 2
                                                bkey = DocumentUnitSoundHeavyFloorBlockKeys.下階_最高
                                                Wooden = .GetBoolValue(DocumentUnitSoundHeavyFloorKeys.下階_該当なし)

                                            Case 3
                                                bkey = DocumentUnitSoundHeavyFloorBlockKeys.下階_最低
                                                Wooden = .GetBoolValue(DocumentUnitSoundHeavyFloorKeys.下階_該当なし)

                                        End Select

                                        '"該当なし"の値
                                        wp.record(i).該当なし = Wooden

                                        '"等級"の値
                                        wp.record(i).等級 = .GetIntValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_等級))
                                        '"受音室名"の値
                                        wp.record(i).受音室名 = .GetValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級))
                                        '木造床組種類
                                        '"在来軸組木造"の値
                                        wp.record(i).在来軸組木造 = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_床組種類_在来軸組木造))
                                        '"枠組壁工法"の値
                                        wp.record(i).枠組壁工法 = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_床組種類_枠組壁工法))

                                        '木造床構造等
                                        '"断面寸法105_240"の値
                                        wp.record(i).断面寸法105_240 = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_断面寸法105mm_240mm))
                                        '"断面寸法45_105"の値
                                        wp.record(i).断面寸法45_105 = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_断面寸法45mm_105mm))
                                        '"床ばり根太同一"の値
                                        wp.record(i).床ばり根太同一 = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太同一))
                                        '"床ばり根太同一_合板"の値
                                        wp.record(i).床ばり根太同一_合板 = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太同一_合板))
                                        '"床ばり根太同一_パネル"の値
                                        wp.record(i).床ばり根太同一_パネル = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太同一_パネル))
                                        '"床ばり根太同一_パーティクルボード"の値
                                        wp.record(i).床ばり根太同一_パーティクルボード = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太同一_パーティクルボード))
                                        '"床ばり根太同一_ロックウール"の値
                                        wp.record(i).床ばり根太同一_ロックウール = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太同一_ロックウール))
                                        '"床ばり根太同一_床下張材合板"の値
                                        wp.record(i).床ばり根太同一_床下張材合板 = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太同一_床下張材合板))
                                        '"床ばり根太同一_床下張材パネル"の値
                                        wp.record(i).床ばり根太同一_床下張材パネル = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太同一_床下張材パネル))
                                        '"床ばり根太同一_床下張材パーティクルボード"の値
                                        wp.record(i).床ばり根太同一_床下張材パーティクルボード = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太同一_床下張材パーティクルボード))
                                        '"床ばり根太同一_石こうボード"の値
                                        wp.record(i).床ばり根太同一_石こうボード = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太同一_石こうボード))
                                        '"床ばり根太同一_アスファルト"の値
                                        wp.record(i).床ばり根太同一_アスファルト = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太同一_アスファルト))
                                        '"床ばり根太相違"の値
                                        wp.record(i).床ばり根太相違 = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太相違))
                                        '"床ばり根太相違_渡りあごかけ"の値
                                        wp.record(i).床ばり根太相違_渡りあごかけ = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太相違_渡りあごかけ))
                                        '"床ばり根太相違_合板"の値
                                        wp.record(i).床ばり根太相違_合板 = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太相違_合板))
                                        '"床ばり根太相違_パネル"の値
                                        wp.record(i).床ばり根太相違_パネル = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太相違_パネル))
                                        '"床ばり根太相違_パーティクルボード"の値
                                        wp.record(i).床ばり根太相違_パーティクルボード = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_在来軸組_床ばり根太相違_パーティクルボード))

                                        '"枠組_JAS210"の値
                                        wp.record(i).枠組_JAS210 = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_枠組_JAS210))
                                        '"枠組_JAS212"の値
                                        wp.record(i).枠組_JAS212 = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_枠組_JAS212))
                                        '"枠組_合板"の値
                                        wp.record(i).枠組_合板 = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_枠組_合板))
                                        '"枠組_パネル"の値
                                        wp.record(i).枠組_パネル = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_枠組_パネル))
                                        '"枠組_パーティクルボード"の値
                                        wp.record(i).枠組_パーティクルボード = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_床構造等_枠組_パーティクルボード))

                                        '重量材
                                        '"重量材_厚さ35mmモルタル"の値
                                        wp.record(i).重量材_厚さ35mmモルタル = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_重量材_厚さ35mmモルタル))
                                        '"重量材_厚さ70mmALCパネル"の値
                                        wp.record(i).重量材_厚さ70mmALCパネル = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_重量材_厚さ70mmALCパネル))
                                        '"重量材_30mm以上石こうボード"の値
                                        wp.record(i).重量材_30mm以上石こうボード = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_重量材_30mm以上石こうボード))
                                        '"重量材_30mm以上強化石こうボード"の値
                                        wp.record(i).重量材_30mm以上強化石こうボード = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_重量材_30mm以上強化石こうボード))
                                        '"重量材_40mm以上強化石こうボード"の値
                                        wp.record(i).重量材_40mm以上強化石こうボード = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_重量材_40mm以上強化石こうボード))
                                        '"重量材_在来軸組パーティクルボード2枚"の値
                                        wp.record(i).重量材_在来軸組パーティクルボード2枚 = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_重量材_在来軸組パーティクルボード2枚))

                                        '床仕上げ材
                                        '"床仕上げ材_告示8_1"の値
                                        wp.record(i).床仕上げ材_告示8_1 = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_床仕上げ材_告示8_1))

                                        '天井材
                                        '"天井材_独立遮音天井"の値
                                        wp.record(i).天井材_独立遮音天井 = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_天井材_独立遮音天井))
                                        '"天井材_12_5mm石こうボード2枚"の値
                                        wp.record(i).天井材_12_5mm石こうボード2枚 = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_天井材_12_5mm石こうボード2枚))
                                        '"天井材_15mm強化石こうボード2枚"の値
                                        wp.record(i).天井材_15mm強化石こうボード2枚 = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_天井材_15mm強化石こうボード2枚))
                                        '"天井材_50mmロックウール吸音材"の値
                                        wp.record(i).天井材_50mmロックウール吸音材 = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_天井材_50mmロックウール吸音材))
                                        '"天井材_40mmロックウール"の値
                                        wp.record(i).天井材_40mmロックウール = .GetBoolValue(build.GetDataKey(bkey, DocumentUnitSoundHeavyFloorKeys.Offset_木造_天井材_40mmロックウール))
                                    Next

                                    '作成したデータを追加
                                    WriteListData.Add(wp)

                                End If
                            End With
                        End If
                    End If
                Next

            Finally
                '印刷処理完了
                _document.UnitSoundHeavyFloor.PrintingFlg = False
            End Try

            '印刷内容のデータリストを設定
            CalcList = WriteListData

            Dim addPage As Boolean = False
            '******************************************************************************
            '**     データエリア書込み-Start
            '******************************************************************************
            For sheetCount As Integer = 0 To CalcList.Count - 1

                ' Page 0 is the one set up before the loop. Every later entry first gets a new
                ' page, and the assessor setting is then applied to that new page as well.
                If sheetCount > 0 Then
                    'かならず最後の処理に入れること
                    exSheet.AddPage()
                    Me.SetAssessorsInputCheck(exSheet, False)
                End If

                ' Copy of the entry; the loop only reads it, so there is no need to write it back.
                Dim wp As data = CalcList(sheetCount)

                'データの設定
                Dim offset As Integer
                ' Four rows per page. The Select below gives an offset of i*100, so the 枠組_合板 cell
                ' of row 3 is 1172 + 300 = 1472.
                For i As Integer = 0 To 3

                    Select Case i
                        Case 0
                            offset = 0
                        Case 1
                            offset = 100
                        Case 2
                            offset = 200
                        Case 3
                            offset = 300
                    End Select

                    ' Group number, type names and unit numbers are written once per page, with
                    ' row 0. 該当なし is written only for rows 0 and 2, at 1100 and 1300, one box per
                    ' floor.
                    If i = 0 Then
                        '--- タイプ
                        exSheet.SetValue(CellKeys.グループカウント, wp.GroupNumber)
                        exSheet.SetValue(CellKeys.タイプ名, wp.TypeAlls)
                        ' For a merged group this cell shows the units of every group that shares
                        ' its number.
                        exSheet.SetValue(CellKeys.住戸番号, wp.RoomAlls)

                        '該当なし
                        exSheet.SetValue(CellKeys.該当なし, If(wp.record(i).該当なし = True, "■", "□"))
                    ElseIf i = 2 Then
                        '--- タイプ
                        '該当なし
                        exSheet.SetValue(CellKeys.該当なし + offset, If(wp.record(i).該当なし = True, "■", "□"))
                    End If

                    '等級11
                    Select Case wp.record(i).等級
                        ' 等級 -1 prints "他" and 11 prints "11". Any other value, including the 0 of
                        ' a row that was never set, leaves the cell blank.
                        Case -1
                            exSheet.SetValue(CellKeys.等級11 + offset, "他")
                        Case 11
                            exSheet.SetValue(CellKeys.等級11 + offset, wp.record(i).等級.ToString)
                        Case Else
                            exSheet.SetValue(CellKeys.等級11 + offset, "")
                    End Select

                    ' The stored string is passed on unchanged, with no default text.
                    exSheet.SetValue(CellKeys.受音室名 + offset, wp.record(i).受音室名)                '受音室名
                    ' Each Boolean prints ■ when True and □ when False, so these cells are never
                    ' left blank.
                    exSheet.SetValue(CellKeys.在来軸組木造 + offset, If(wp.record(i).在来軸組木造 = True, "■", "□"))    '在来軸組木造
                    exSheet.SetValue(CellKeys.枠組壁工法 + offset, If(wp.record(i).枠組壁工法 = True, "■", "□"))    '枠組壁工法
                    '木造床構造等
                    exSheet.SetValue(CellKeys.断面寸法105_240 + offset, If(wp.record(i).断面寸法105_240 = True, "■", "□")) '断面寸法105_240
                    exSheet.SetValue(CellKeys.断面寸法45_105 + offset, If(wp.record(i).断面寸法45_105 = True, "■", "□")) '断面寸法45_105
                    ' The 床ばり根太同一 and 床ばり根太相違 boxes, and their sub-items, are printed
                    ' independently of each other. Nothing here keeps them mutually exclusive.
                    exSheet.SetValue(CellKeys.床ばり根太同一 + offset, If(wp.record(i).床ばり根太同一 = True, "■", "□")) '床ばり根太同一
                    exSheet.SetValue(CellKeys.床ばり根太同一_合板 + offset, If(wp.record(i).床ばり根太同一_合板 = True, "■", "□")) '床ばり根太同一_合板
                    exSheet.SetValue(CellKeys.床ばり根太同一_パネル + offset, If(wp.record(i).床ばり根太同一_パネル = True, "■", "□")) '床ばり根太同一_パネル
                    exSheet.SetValue(CellKeys.床ばり根太同一_パーティクルボード + offset, If(wp.record(i).床ばり根太同一_パーティクルボード = True, "■", "□")) '床ばり根太同一_パーティクルボード
                    exSheet.SetValue(CellKeys.床ばり根太同一_ロックウール + offset, If(wp.record(i).床ばり根太同一_ロックウール = True, "■", "□")) '床ばり根太同一_ロックウール
                    exSheet.SetValue(CellKeys.床ばり根太同一_床下張材合板 + offset, If(wp.record(i).床ばり根太同一_床下張材合板 = True, "■", "□")) '床ばり根太同一_床下張材合板
                    exSheet.SetValue(CellKeys.床ばり根太同一_床下張材パネル + offset, If(wp.record(i).床ばり根太同一_床下張材パネル = True, "■", "□")) '床ばり根太同一_床下張材パネル
                    exSheet.SetValue(CellKeys.床ばり根太同一_床下張材パーティクルボード + offset, If(wp.record(i).床ばり根太同一_床下張材パーティクルボード = True, "■", "□")) '床ばり根太同一_床下張材パーティクルボード
                    exSheet.SetValue(CellKeys.床ばり根太同一_石こうボード + offset, If(wp.record(i).床ばり根太同一_石こうボード = True, "■", "□")) '床ばり根太同一_石こうボード
                    exSheet.SetValue(CellKeys.床ばり根太同一_アスファルト + offset, If(wp.record(i).床ばり根太同一_アスファルト = True, "■", "□")) '床ばり根太同一_アスファルト
                    exSheet.SetValue(CellKeys.床ばり根太相違 + offset, If(wp.record(i).床ばり根太相違 = True, "■", "□")) '床ばり根太相違
                    exSheet.SetValue(CellKeys.床ばり根太相違_渡りあごかけ + offset, If(wp.record(i).床ばり根太相違_渡りあごかけ = True, "■", "□")) '床ばり根太相違_渡りあごかけ
                    exSheet.SetValue(CellKeys.床ばり根太相違_合板 + offset, If(wp.record(i).床ばり根太相違_合板 = True, "■", "□")) '床ばり根太相違_合板
                    exSheet.SetValue(CellKeys.床ばり根太相違_パネル + offset, If(wp.record(i).床ばり根太相違_パネル = True, "■", "□")) '床ばり根太相違_パネル
                    exSheet.SetValue(CellKeys.床ばり根太相違_パーティクルボード + offset, If(wp.record(i).床ばり根太相違_パーティクルボード = True, "■", "□")) '床ばり根太相違_パーティクルボード

                    '枠組_JAS210
                    exSheet.SetValue(CellKeys.枠組_JAS210 + offset, If(wp.record(i).枠組_JAS210 = True, "■", "□"))
                    '枠組_JAS212
                    exSheet.SetValue(CellKeys.枠組_JAS212 + offset, If(wp.record(i).枠組_JAS212 = True, "■", "□"))
                    '枠組_合板
                    exSheet.SetValue(CellKeys.枠組_合板 + offset, If(wp.record(i).枠組_合板 = True, "■", "□"))
                    '枠組_パネル
                    exSheet.SetValue(CellKeys.枠組_パネル + offset, If(wp.record(i).枠組_パネル = True, "■", "□"))
                    '枠組_パーティクルボード
                    exSheet.SetValue(CellKeys.枠組_パーティクルボード + offset, If(wp.record(i).枠組_パーティクルボード = True, "■", "□"))

                    '重量材
                    '重量材_厚さ35mmモルタル
                    exSheet.SetValue(CellKeys.重量材_厚さ35mmモルタル + offset, If(wp.record(i).重量材_厚さ35mmモルタル = True, "■", "□"))
                    '重量材_厚さ70mmALCパネル
                    exSheet.SetValue(CellKeys.重量材_厚さ70mmALCパネル + offset, If(wp.record(i).重量材_厚さ70mmALCパネル = True, "■", "□"))
                    '重量材_30mm以上石こうボード
                    exSheet.SetValue(CellKeys.重量材_30mm以上石こうボード + offset, If(wp.record(i).重量材_30mm以上石こうボード = True, "■", "□"))
                    '重量材_30mm以上強化石こうボード
                    exSheet.SetValue(CellKeys.重量材_30mm以上強化石こうボード + offset, If(wp.record(i).重量材_30mm以上強化石こうボード = True, "■", "□"))
                    '重量材_40mm以上強化石こうボード
                    exSheet.SetValue(CellKeys.重量材_40mm以上強化石こうボード + offset, If(wp.record(i).重量材_40mm以上強化石こうボード = True, "■", "□"))
                    '重量材_在来軸組パーティクルボード2枚
                    exSheet.SetValue(CellKeys.重量材_在来軸組パーティクルボード2枚 + offset, If(wp.record(i).重量材_在来軸組パーティクルボード2枚 = True, "■", "□"))

                    '床仕上げ材
                    '床仕上げ材_告示8_1
                    exSheet.SetValue(CellKeys.床仕上げ材_告示8_1 + offset, If(wp.record(i).床仕上げ材_告示8_1 = True, "■", "□"))

                    '天井材
                    '天井材_独立遮音天井
                    exSheet.SetValue(CellKeys.天井材_独立遮音天井 + offset, If(wp.record(i).天井材_独立遮音天井 = True, "■", "□"))
                    '天井材_12_5mm石こうボード2枚
                    exSheet.SetValue(CellKeys.天井材_12_5mm石こうボード2枚 + offset, If(wp.record(i).天井材_12_5mm石こうボード2枚 = True, "■", "□"))
                    '天井材_15mm強化石こうボード2枚
                    exSheet.SetValue(CellKeys.天井材_15mm強化石こうボード2枚 + offset, If(wp.record(i).天井材_15mm強化石こうボード2枚 = True, "■", "□"))
                    '天井材_50mmロックウール吸音材
                    exSheet.SetValue(CellKeys.天井材_50mmロックウール吸音材 + offset, If(wp.record(i).天井材_50mmロックウール吸音材 = True, "■", "□"))
                    '天井材_40mmロックウール
                    exSheet.SetValue(CellKeys.天井材_40mmロックウール + offset, If(wp.record(i).天井材_40mmロックウール = True, "■", "□"))


                    ' 記載図書 is written with row 0, so it appears once per page. The same NoteData
                    ' is repeated on every page.
                    If i = 0 Then

                        '記載図書
                        For typ As Integer = 0 To NoteData.Count - 1
                            ' Index 6 prints ■ when filled and is left blank rather than □ when
                            ' empty, and its text is written in either case.
                            If typ = 6 Then
                                '法 説明図　その他4（1990, 7, 2）
                                exSheet.SetValue(CellKeys.記載図書 + typ, If(NoteData(typ).Length > 0, "■", ""))
                                ' The text goes through the overload that takes the base key with
                                ' typ and 2, not through 1990 + typ.
                                exSheet.SetValue(CellKeys.記載図書, typ, 2, NoteData(typ))
                            Else
                                ' Indices 0 to 5 print ■ for a non-empty entry and □ otherwise.
                                ' For example, 平面図 stored as its name prints ■ at 1991 when 仕上表
                                ' also existed.
                                exSheet.SetValue(CellKeys.記載図書 + typ, If(NoteData(typ).Length > 0, "■", "□"))
                                ' Indices 4 and 5 also get their text. Indices 0 to 3 hold key
                                ' names and show only a box.
                                If typ > 3 Then
                                    'その他文字列が入っている場合のみ
                                    exSheet.SetValue(CellKeys.記載図書, typ, 2, NoteData(typ))
                                End If
                            End If
                        Next
                    End If
                Next
            Next

            ' The only return. Failures during collection leave the method as exceptions instead
            ' of returning a value.
            Return True
        End Function

        ''' <summary>
        ''' Applies only the paper size, taken from BookBase, to the real worksheet. Cell values
        ''' come from UpdateVirtualExcelSheet.
        ''' </summary>
        Public Overrides Sub UpdateWorkSheet(workSheet As Belsara.ExcelLateBinding.WorkSheet)
            '要素ごとの一括処理（差し込み項目以外）
            '例）セル色、セル幅、シート名、シート保護、不要行、不要列削除等
            Me.SetPaperSize(workSheet, Me.BookBase.PaperSizeName)
        End Sub

    End Class
End Namespace
