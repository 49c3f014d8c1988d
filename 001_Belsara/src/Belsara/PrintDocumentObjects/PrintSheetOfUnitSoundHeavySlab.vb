' Fills the 相当スラブ厚 print sheet (音環境 8-1ロ) of a unit document from the UnitSoundHeavyFloor data.
' UpdateVirtualExcelSheet works in two passes. First it walks the groups and drops those rejected
' by the modify-mode room check or lacking the 基準_相当スラブ厚 flag. From the rest it builds one data
' entry per arranged group number, holding four card blocks, plus one shared list of 記載図書 header
' values. Then it writes one page per entry, shifting each block's cell keys by 100. The parent
' document passed to the constructor is kept for BookBase, and UpdateWorkSheet applies that
' document's paper size to the real worksheet.
Imports Belsara.DocumentObjects
Imports ZALLALOR

Namespace Belsara.PrintDocumentObjects
    ''' <summary>
    ''' 住戸シート_音環境他 8-1ロ
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> _
    Public Class PrintSheetOfUnitSoundHeavySlab
        Inherits PrintSheetBase

        ''' <summary>
        ''' Parent print document passed to the constructor; BookBase returns it and UpdateWorkSheet
        ''' reads its PaperSizeName through BookBase.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>
        ''' 初期化
        ''' </summary>
        ''' <param name="printDocumentOfUnit"></param>
        ''' <param name="pageNumber"></param>       
        '''<history>
        '''  2017/02/17
        '''  [更新内容]
        '''    計算書追加対応
        '''  </history>
        Public Sub New(ByVal printDocumentOfUnit As PrintDocumentBase, ByVal pageNumber As PageNumber)

            ' The base class receives the same document and page number, so shared members such as
            ' _document and the header/footer helpers are ready before UpdateVirtualExcelSheet
            ' runs.
            MyBase.New(printDocumentOfUnit, pageNumber)

            ' Kept separately so the BookBase override can return it.
            _parentBookObject = printDocumentOfUnit

        End Sub

        ''' <summary>
        ''' 親書類オブジェクト
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                ' Returns the document given to the constructor, never a copy.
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
                ' Fixed sheet title; it does not vary with the data.
                Return "相当スラブ厚"
            End Get
        End Property

        ''' <summary>
        ''' データ構造体
        ''' </summary>
        ''' <remarks></remarks>
        Private Structure data

            ''' <summary>
            ''' Comma-joined plan type names of every unit in the group; a new entry stores each
            ''' name once, e.g. units typed A, A, B give "A,B".
            ''' </summary>
            Dim TypeAlls As String
            ''' <summary>
            ''' Comma-joined unit texts, e.g. "101, 102, 103"; merged groups are appended to it with
            ''' a plain comma.
            ''' </summary>
            Dim RoomAlls As String

            ''' <summary>
            ''' ArrangedGroupNumber of the group; groups sharing this number are merged into one
            ''' entry and so one page.
            ''' </summary>
            Dim GroupNumber As Integer

            ''' <summary>
            ''' Sized to four cards by ReDim: 0 upper floor highest, 1 upper floor lowest, 2 lower
            ''' floor highest, 3 lower floor lowest.
            ''' </summary>
            Dim record() As card

        End Structure

        ''' <summary>
        ''' Values for one block of the sheet; the booleans print as ■ or □ and the strings print
        ''' unchanged.
        ''' </summary>
        Private Structure card
            '記載図書
            Public 該当なし As Boolean
            ''' <summary>
            ''' Already formatted for printing: empty for grade 0, その他 for -1, otherwise the grade
            ''' number as text.
            ''' </summary>
            Public 等級 As String
            ''' <summary>
            ''' Read from the block's 基準_衝撃音対策等級 key and printed as it is.
            ''' </summary>
            Public 受音室名 As String
            '特認
            Public 特認 As Boolean
            '上階構造
            Public 均質単板スラブ As Boolean
            ''' <summary>
            ''' Together with 均質単板スラブ and その他の床構造, these are the three 上階構造 boxes, each read
            ''' independently, so more than one can be ticked.
            ''' </summary>
            Public ボイドスラブ等 As Boolean
            Public その他の床構造 As Boolean
            '施工方法
            Public 施工方法_乾式二重_d_i As Boolean
            Public 施工方法_乾式二重_d_ii As Boolean
            Public 施工方法_直接床構造 As Boolean
            Public 施工方法_乾式二重_e_ii As Boolean
            Public 施工方法_乾式二重_e_iii As Boolean
            Public 施工方法_乾式二重_e_iv As Boolean
            Public 施工方法_乾式二重_e_v As Boolean
            Public 施工方法_乾式二重_e_vi As Boolean
            Public 施工方法_発泡プラスチック As Boolean
            Public 施工方法_その他 As Boolean
            Public 施工方法_特別評価方法認定 As Boolean
            '工事用床仕上げ材料
            Public 床仕上げ材_告示8_1 As Boolean
            Public 床仕上げ材_特別評価方法認定 As Boolean
            Public 床仕上げ材_その他 As Boolean
            ''' <summary>
            ''' These three strings come straight from GetValue and are printed without parsing, so
            ''' any text stored there appears on the sheet.
            ''' </summary>
            Public 重量床衝撃音レベル低減量 As String
            Public 床構造の等価厚さ As String
            Public 相当スラブ厚 As String
        End Structure

        ''' <summary>
        ''' Cell identifiers on the virtual sheet. Keys 1100 to 1170 address block 0; blocks 1 to 3
        ''' use the same key plus 100, 200 or 300, e.g. 受音室名 of block 2 is 1320. 記載図書 1990 is the
        ''' base of seven header cells, 1990 to 1996.
        ''' </summary>
        Private Enum CellKeys
            タイプ名 = 1000
            グループカウント = 1001
            住戸番号 = 1002
            '記載図書
            該当なし = 1100
            等級27 = 1110
            等級20 = 1111
            等級15 = 1112
            等級11 = 1113
            等級他 = 1114
            受音室名 = 1120

            '上階構造
            均質単板スラブ = 1130
            ボイドスラブ等 = 1131
            その他の床構造 = 1132
            '施工方法    
            施工方法_乾式二重_d_i = 1140
            施工方法_乾式二重_d_ii = 1141
            施工方法_直接床構造 = 1142
            施工方法_乾式二重_e_ii = 1143
            施工方法_乾式二重_e_iii = 1144
            施工方法_乾式二重_e_iv = 1145
            施工方法_乾式二重_e_v = 1146
            施工方法_乾式二重_e_vi = 1147
            施工方法_発泡プラスチック = 1148
            施工方法_その他 = 1149
            施工方法_特別評価方法認定 = 1139
            '工事用床仕上げ材料
            床仕上げ材_告示8_1 = 1150
            床仕上げ材_その他 = 1151
            床仕上げ材_特別評価方法認定 = 1152

            重量床衝撃音レベル低減量 = 1160
            床構造の等価厚さ = 1161
            相当スラブ厚 = 1162

            '特認
            特認 = 1170

            '記載図書
            記載図書 = 1990

            ヘッダ１ = 9991
            ヘッダ２ = 9992
            '上下階
            上下階 = 9993

            '改頁            
            改頁 = 9999


        End Enum

        ''' <summary>
        ''' 台帳を更新
        ''' </summary>
        ''' <param name="exSheet">更新対象シートを格納しているExcelSheetオブジェクト</param>
        ''' <returns></returns>        
        ''' <history>
        '''  2017/02/17
        '''  [更新内容]
        '''    計算書追加対応
        '''  </history>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

            ' ヘッダー／フッター書き込み
            HeaderFooterWrite(exSheet)
            ' Called once for the first page here and again for every page added at the start of
            ' the write loop.
            Call SetAssessorsInputCheck(exSheet, False)

            'タイプ等はグループにて設定されていたものを兼用する
            '複数の住戸設定を行う場合はRoomAllsで設定

            '改頁対象有/無フラグ
            Dim KaipageFLG As Boolean = False
            'ヘッダ出力対象データ一時格納（グループ単位）
            Dim HeaderData As List(Of String)

            ' printCount, buf and KaipageFLG are declared but take no part in the result.
            Dim printCount As Integer = 0
            ' Reused flag: first the group's 基準_相当スラブ厚 switch, then, inside the block loop, the
            ' upper or lower floor 該当なし value.
            Dim muchflg As Boolean
            ' Working copy of one entry. data is a structure, so changes to it must be written
            ' back into the list, as the merge path does with RemoveAt and Insert.
            Dim data As data

            Dim datas As List(Of data)

            Dim buf As String = ""
            ' Entries in order of first appearance of each arranged group number; one printed page
            ' per entry.
            datas = New List(Of data)

            Dim dataNext As List(Of data)

            dataNext = New List(Of data)
            HeaderData = New List(Of String)
            ' Set before the groups are read; the Finally block clears it again even if reading
            ' throws.
            _document.UnitSoundHeavyFloor.PrintingFlg = True
            Try

                'グループ単位に入力内容を設定
                For Each group As Group In _document.UnitSoundHeavyFloor.Groups

                    ' Activated before any of its values are read, so the document getters below
                    ' return this group's data.
                    group.Activate()
                    ' Outside the two modify modes every group is kept.
                    Dim isExists As Boolean = True
                    If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Or _
                       _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
                        ' In 変更 and 変更建設 modes a group is kept only when at least one of its units
                        ' has the same Text as the CurrentRoom of some ModifyRoom; ModifyRooms
                        ' without a CurrentRoom are skipped.
                        isExists = False
                        For Each unit As DiagramRoom In group.UnitList
                            For Each ModRoom As ModifyRoom In _document.ModifyRooms
                                If ModRoom.CurrentRoom Is Nothing Then
                                Else
                                    If unit.Text = ModRoom.CurrentRoom.Text Then '部屋名が既存リストに含まれているか？
                                        isExists = True
                                        ' Leaves only the ModifyRooms loop; the outer unit loop
                                        ' keeps running, but isExists can no longer return to
                                        ' False.
                                        Exit For
                                    End If
                                End If
                            Next
                        Next
                    End If

                    If isExists = True Then
                        ' Becomes True only if an entry for this arranged group number already
                        ' exists; the loop stops on the first match, so the flag ends as that
                        ' match's result.
                        Dim murchCheck As Boolean = False
                        If datas.Count > 0 Then
                            For index As Integer = 0 To datas.Count - 1
                                murchCheck = (datas(index).GroupNumber = group.ArrangedGroupNumber)
                                If murchCheck = True Then
                                    Exit For
                                End If
                            Next
                        End If

                        If murchCheck = True Then
                            For index As Integer = 0 To datas.Count - 1
                                If datas(index).GroupNumber = group.ArrangedGroupNumber Then
                                    ' Existing entry for the same arranged group number; this
                                    ' group's units are appended to it instead of creating another
                                    ' page.
                                    data = datas(index)


                                    ' Holds at most one plan type per unit position, with an empty
                                    ' string where the type repeats an earlier position.
                                    Dim oldUNITS As String() = New String(group.UnitList.Count - 1) {}
                                    For iPos As Integer = 0 To group.UnitList.Count - 1
                                        oldUNITS(iPos) = ""

                                    Next
                                    For iPos As Integer = 0 To group.UnitList.Count - 1
                                        ' On the first position the array is still all empty, so
                                        ' the first unit's type is always stored.
                                        If iPos = 0 AndAlso oldUNITS(0).Length = 0 Then
                                            oldUNITS(iPos) = group.UnitList(iPos).PlanTypeName
                                        Else
                                            Dim types As Boolean = False
                                            For Each itype As String In oldUNITS
                                                If itype = group.UnitList(iPos).PlanTypeName Then
                                                    types = True
                                                    Exit For
                                                End If
                                            Next
                                            ' A type already present in the array is stored as
                                            ' empty so it is appended only once, e.g. units typed
                                            ' A, A, B leave "A", "", "B". Types already in the
                                            ' entry's TypeAlls from earlier groups are not checked
                                            ' here.
                                            oldUNITS(iPos) = If(types, "", group.UnitList(iPos).PlanTypeName)
                                        End If

                                        ' Appends with a bare comma, e.g. "101, 102" plus units
                                        ' 201 and 202 becomes "101, 102,201,202".
                                        data.RoomAlls = data.RoomAlls & "," & group.UnitList(iPos).Text
                                    Next

                                    For Each Alltype As String In oldUNITS
                                        If Alltype.Length > 0 Then
                                            ' Only the non-empty slots are appended, so the A, A,
                                            ' B example adds ",A,B".
                                            data.TypeAlls = data.TypeAlls & "," & Alltype
                                        End If
                                    Next
                                    ' Because data is a copy of a structure, the updated value
                                    ' replaces the old entry at the same index, which keeps the
                                    ' page order.
                                    datas.RemoveAt(index)
                                    datas.Insert(index, data)
                                    Exit For
                                End If
                            Next
                        Else
                            With group.Document.UnitSoundHeavyFloor

                                ' The 記載図書 header is read only once, from グループ1 of the first group
                                ' that reaches this branch. It is shared by every page. If none of
                                ' the keys exist, it stays empty and is read again for the next
                                ' group.
                                If HeaderData.Count = 0 Then
                                    With .Item(DescriptionGroupKeys.グループ1)
                                        ' Each present key adds one entry in a fixed order: the
                                        ' item name when the box is checked, or an empty string
                                        ' otherwise. A missing key adds nothing, so later entries
                                        ' move down one position.
                                        If .ContainsKey(DescriptionItemKeys.仕上表) = True Then
                                            If .Item(DescriptionItemKeys.仕上表).ToString = Boolean.TrueString Then
                                                HeaderData.Add(DescriptionItemKeys.仕上表.ToString)
                                            Else
                                                HeaderData.Add("")
                                            End If

                                        End If
                                        If .ContainsKey(DescriptionItemKeys.平面図) = True Then
                                            If .Item(DescriptionItemKeys.平面図).ToString = Boolean.TrueString Then
                                                HeaderData.Add(DescriptionItemKeys.平面図.ToString)
                                            Else
                                                HeaderData.Add("")
                                            End If

                                        End If
                                        If .ContainsKey(DescriptionItemKeys.構造図) = True Then
                                            If .Item(DescriptionItemKeys.構造図).ToString = Boolean.TrueString Then
                                                HeaderData.Add(DescriptionItemKeys.構造図.ToString)
                                            Else
                                                HeaderData.Add("")
                                            End If
                                        End If
                                        If .ContainsKey(DescriptionItemKeys.計算書) = True Then
                                            If .Item(DescriptionItemKeys.計算書).ToString = Boolean.TrueString Then
                                                HeaderData.Add(DescriptionItemKeys.計算書.ToString)
                                            Else
                                                HeaderData.Add("")
                                            End If
                                        End If
                                        If .ContainsKey(DescriptionItemKeys.その他) = True Then
                                            ' The free-text entries store the text itself when it
                                            ' is not blank after trimming, and an empty string
                                            ' otherwise.
                                            If .Item(DescriptionItemKeys.その他).ToString.Trim.Length > 0 Then
                                                HeaderData.Add(.Item(DescriptionItemKeys.その他).ToString)
                                            Else
                                                HeaderData.Add("")
                                            End If
                                        End If
                                        If .ContainsKey(DescriptionItemKeys.その他2) = True Then
                                            If .Item(DescriptionItemKeys.その他2).ToString.Trim.Length > 0 Then
                                                HeaderData.Add(.Item(DescriptionItemKeys.その他2).ToString)
                                            Else
                                                HeaderData.Add("")
                                            End If
                                        End If
                                        If .ContainsKey(DescriptionItemKeys.その他3) = True Then
                                            If .Item(DescriptionItemKeys.その他3).ToString.Trim.Length > 0 Then
                                                HeaderData.Add(.Item(DescriptionItemKeys.その他3).ToString)
                                            Else
                                                HeaderData.Add("")
                                            End If
                                        End If

                                    End With

                                End If

                                ' Groups with this switch off produce no entry and so no page.
                                muchflg = .GetBoolValue(DocumentUnitSoundHeavyFloorKeys.基準_相当スラブ厚)

                                If muchflg = True Then
                                    data = New data
                                    ' Four cards, indices 0 to 3, one for each upper and lower
                                    ' floor block.
                                    ReDim data.record(3)
                                    data.GroupNumber = group.ArrangedGroupNumber
                                    data.TypeAlls = ""
                                    data.RoomAlls = ""

                                    '同一グループの戸番号検索
                                    For index As Integer = 0 To group.UnitList.Count - 1

                                        If data.TypeAlls.Length = 0 Then
                                            data.TypeAlls = group.UnitList(index).PlanTypeName
                                        Else
                                            ' The name is added only if it is not already one of
                                            ' the comma-separated parts, e.g. "A,B" plus A stays
                                            ' "A,B" and plus C becomes "A,B,C".
                                            data.TypeAlls = data.TypeAlls & If(Array.IndexOf(data.TypeAlls.Split(","c), group.UnitList(index).PlanTypeName) >= 0, "", "," & group.UnitList(index).PlanTypeName)
                                        End If
                                        ' The first unit is written bare and each later one after
                                        ' ", ", e.g. units 101, 102 and 103 give "101, 102, 103".
                                        data.RoomAlls = data.RoomAlls & If(data.RoomAlls.Length = 0, group.UnitList(index).Text, ", " & group.UnitList(index).Text)

                                    Next

                                    ' Each card takes its block key from the index. Its 該当なし flag
                                    ' is group-wide: the upper floor flag for cards 0 and 1 and
                                    ' the lower floor flag for cards 2 and 3.
                                    For index As Integer = 0 To 3
                                        Dim bKey As DocumentUnitSoundHeavyFloorBlockKeys
                                        Select Case index
                                            Case 0
                                                bKey = DocumentUnitSoundHeavyFloorBlockKeys.上階_最高
                                                muchflg = .GetBoolValue(DocumentUnitSoundHeavyFloorKeys.上階_該当なし)

                                            Case 1
                                                bKey = DocumentUnitSoundHeavyFloorBlockKeys.上階_最低
                                                muchflg = .GetBoolValue(DocumentUnitSoundHeavyFloorKeys.上階_該当なし)

                                            Case 2
                                                bKey = DocumentUnitSoundHeavyFloorBlockKeys.下階_最高
                                                muchflg = .GetBoolValue(DocumentUnitSoundHeavyFloorKeys.下階_該当なし)

                                            Case 3
                                                bKey = DocumentUnitSoundHeavyFloorBlockKeys.下階_最低
                                                muchflg = .GetBoolValue(DocumentUnitSoundHeavyFloorKeys.下階_該当なし)
                                        End Select
                                        '該当なし
                                        data.record(index).該当なし = muchflg

                                        '等級
                                        Dim nowLevel As Integer = .GetIntValue(.GetDataKey(bKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級))
                                        ' Zero means no grade and prints blank, -1 prints その他, and
                                        ' any other value prints as its number, e.g. 3 gives "3".
                                        If nowLevel <> 0 Then
                                            data.record(index).等級 = If(nowLevel = -1, "その他", nowLevel.ToString)
                                        Else
                                            data.record(index).等級 = ""
                                        End If

                                        '対策等級(1-1/2)／受音室名
                                        data.record(index).受音室名 = .GetValue(.GetDataKey(bKey, DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級))


                                        '施工方法関連項目
                                        If .GetBoolValue(.GetDataKey(bKey, DocumentUnitSoundHeavyFloorKeys.上階_該当なし)) = True Then
                                            ' When the flag tested just above is set, the card is
                                            ' marked 特認 and every structure, method and material
                                            ' box and value is cleared, so the sheet prints empty
                                            ' boxes and blank text.
                                            data.record(index).特認 = True

                                            data.record(index).均質単板スラブ = False
                                            data.record(index).ボイドスラブ等 = False
                                            data.record(index).その他の床構造 = False

                                            '施工方法(木造)                    
                                            data.record(index).施工方法_乾式二重_d_i = False
                                            data.record(index).施工方法_乾式二重_d_ii = False
                                            data.record(index).施工方法_直接床構造 = False
                                            data.record(index).施工方法_乾式二重_e_ii = False
                                            data.record(index).施工方法_乾式二重_e_iii = False
                                            data.record(index).施工方法_乾式二重_e_iv = False
                                            data.record(index).施工方法_乾式二重_e_v = False
                                            data.record(index).施工方法_乾式二重_e_vi = False
                                            data.record(index).施工方法_発泡プラスチック = False
                                            data.record(index).施工方法_その他 = False
                                            data.record(index).施工方法_特別評価方法認定 = False
                                            '工事用床仕上げ材料告示8_1/特別評価方法認定
                                            data.record(index).床仕上げ材_告示8_1 = False
                                            data.record(index).床仕上げ材_その他 = False
                                            data.record(index).床仕上げ材_特別評価方法認定 = False

                                            '重量床衝撃音レベル低減量
                                            data.record(index).重量床衝撃音レベル低減量 = ""
                                            ' 床構造の等価厚さ
                                            data.record(index).床構造の等価厚さ = ""
                                            '相当スラブ厚
                                            data.record(index).相当スラブ厚 = ""
                                        Else
                                            ' Otherwise each box and value is read from the
                                            ' per-block key that GetDataKey derives from bKey and
                                            ' the offset key.
                                            data.record(index).特認 = False
                                            '上階構造
                                            data.record(index).均質単板スラブ = .GetBoolValue(.GetDataKey(bKey, DocumentUnitSoundHeavyFloorKeys.下階_該当なし))
                                            data.record(index).ボイドスラブ等 = .GetBoolValue(.GetDataKey(bKey, DocumentUnitSoundHeavyFloorKeys.Offset_床構造_ボイドスラブ))
                                            data.record(index).その他の床構造 = .GetBoolValue(.GetDataKey(bKey, DocumentUnitSoundHeavyFloorKeys.Offset_床構造_その他))

                                            '施工方法(木造)                    
                                            data.record(index).施工方法_乾式二重_d_i = .GetBoolValue(.GetDataKey(bKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_d_i))
                                            data.record(index).施工方法_乾式二重_d_ii = .GetBoolValue(.GetDataKey(bKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_d_ii))
                                            data.record(index).施工方法_直接床構造 = .GetBoolValue(.GetDataKey(bKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_直接床構造))
                                            data.record(index).施工方法_乾式二重_e_ii = .GetBoolValue(.GetDataKey(bKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_ii))
                                            data.record(index).施工方法_乾式二重_e_iii = .GetBoolValue(.GetDataKey(bKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_iii))
                                            data.record(index).施工方法_乾式二重_e_iv = .GetBoolValue(.GetDataKey(bKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_iv))
                                            data.record(index).施工方法_乾式二重_e_v = .GetBoolValue(.GetDataKey(bKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_v))
                                            data.record(index).施工方法_乾式二重_e_vi = .GetBoolValue(.GetDataKey(bKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_vi))
                                            data.record(index).施工方法_発泡プラスチック = .GetBoolValue(.GetDataKey(bKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_発泡プラスチック))
                                            data.record(index).施工方法_その他 = .GetBoolValue(.GetDataKey(bKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_その他))
                                            data.record(index).施工方法_特別評価方法認定 = .GetBoolValue(.GetDataKey(bKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_特別評価方法認定))
                                            '工事用床仕上げ材料告示8_1/特別評価方法認定
                                            data.record(index).床仕上げ材_告示8_1 = .GetBoolValue(.GetDataKey(bKey, DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_告示8_1))
                                            data.record(index).床仕上げ材_その他 = .GetBoolValue(.GetDataKey(bKey, DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_その他))
                                            data.record(index).床仕上げ材_特別評価方法認定 = .GetBoolValue(.GetDataKey(bKey, DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_特別評価方法認定))

                                            '重量床衝撃音レベル低減量
                                            data.record(index).重量床衝撃音レベル低減量 = .GetValue(.GetDataKey(bKey, DocumentUnitSoundHeavyFloorKeys.Offset_相当スラブ厚_レベル低減量))
                                            ' 床構造の等価厚さ
                                            data.record(index).床構造の等価厚さ = .GetValue(.GetDataKey(bKey, DocumentUnitSoundHeavyFloorKeys.Offset_相当スラブ厚_床構造等価厚さ))
                                            '相当スラブ厚
                                            data.record(index).相当スラブ厚 = .GetValue(.GetDataKey(bKey, DocumentUnitSoundHeavyFloorKeys.Offset_相当スラブ厚))
                                        End If

                                    Next
                                    ' Only groups that passed the 基準_相当スラブ厚 check and had no entry
                                    ' yet reach this point.
                                    datas.Add(data)
                                End If

                            End With

                        End If
                    End If
                Next
            Finally
                ' Runs whether or not reading succeeded, so the document does not stay in printing
                ' mode.
                _document.UnitSoundHeavyFloor.PrintingFlg = False
            End Try

            ' dataNext now refers to the same list as datas; the empty list created earlier is
            ' dropped.
            dataNext = datas
            '１枚あたりのコピー数分シート作成
            For j As Integer = 0 To dataNext.Count - 1

                '１枚目以降はコピー
                If j > 0 Then
                    ' The sheet starts with one page, so only the second and later entries need an
                    ' added page before their cells are written.
                    exSheet.AddPage()
                    Call SetAssessorsInputCheck(exSheet, False)
                End If

                ' One entry per page; with no entries nothing is written beyond the header/footer
                ' and the first input check.
                data = dataNext(j)

                'データの書き込み
                '実データ
                For analyCount As Integer = 0 To 3

                    ' Block offset added to every cell key: 0, 100, 200 and 300 for cards 0 to 3.
                    Dim cardStart As Integer = 0

                    Select Case analyCount
                        Case 0
                            cardStart = 0
                            ' The section title is written once per page, during the first block.
                            exSheet.SetValue(CellKeys.ヘッダ１, "（音環境　8-1ロ）")

                        Case 1
                            cardStart = 100
                        Case 2
                            cardStart = 200
                        Case 3
                            cardStart = 300
                    End Select
                    If analyCount = 0 Then
                        ' Group number, types and unit numbers are page-level cells, so they are
                        ' written only with block 0.
                        exSheet.SetValue(CellKeys.グループカウント, data.GroupNumber)
                        exSheet.SetValue(CellKeys.タイプ名, data.TypeAlls)
                        exSheet.SetValue(CellKeys.住戸番号, data.RoomAlls)

                        ' The two 該当なし flags have one cell each, at 1100 for the upper floor (card
                        ' 0) and 1300 for the lower floor (card 2); cards 1 and 3 share those
                        ' flags and write none.
                        exSheet.SetValue(CellKeys.該当なし, If(data.record(analyCount).該当なし = True, "■", "□"))
                    ElseIf analyCount = 2 Then
                        exSheet.SetValue(CellKeys.該当なし + cardStart, If(data.record(analyCount).該当なし = True, "■", "□"))
                    End If

                    ' All grade text goes to the 等級27 cell of its block, e.g. 1310 for card 2, and
                    ' is blanked when the card's 該当なし flag is set.
                    exSheet.SetValue(CellKeys.等級27 + cardStart, If(data.record(analyCount).該当なし = True, "", data.record(analyCount).等級))
                    exSheet.SetValue(CellKeys.受音室名 + cardStart, data.record(analyCount).受音室名)
                    '特認
                    exSheet.SetValue(CellKeys.特認 + cardStart, If(data.record(analyCount).特認 = True, "■", "□"))
                    '施工方法関連項目
                    exSheet.SetValue(CellKeys.均質単板スラブ + cardStart, If(data.record(analyCount).均質単板スラブ = True, "■", "□"))
                    exSheet.SetValue(CellKeys.ボイドスラブ等 + cardStart, If(data.record(analyCount).ボイドスラブ等 = True, "■", "□"))
                    exSheet.SetValue(CellKeys.その他の床構造 + cardStart, If(data.record(analyCount).その他の床構造 = True, "■", "□"))

                    '施工方法(木造)            
                    '■乾式二重床
                    exSheet.SetValue(CellKeys.施工方法_乾式二重_d_i + cardStart, If(data.record(analyCount).施工方法_乾式二重_d_i = True, "■", "□"))
                    exSheet.SetValue(CellKeys.施工方法_乾式二重_d_ii + cardStart, If(data.record(analyCount).施工方法_乾式二重_d_ii = True, "■", "□"))
                    exSheet.SetValue(CellKeys.施工方法_直接床構造 + cardStart, If(data.record(analyCount).施工方法_直接床構造 = True, "■", "□"))
                    exSheet.SetValue(CellKeys.施工方法_乾式二重_e_ii + cardStart, If(data.record(analyCount).施工方法_乾式二重_e_ii = True, "■", "□"))
                    exSheet.SetValue(CellKeys.施工方法_乾式二重_e_iii + cardStart, If(data.record(analyCount).施工方法_乾式二重_e_iii = True, "■", "□"))
                    exSheet.SetValue(CellKeys.施工方法_乾式二重_e_iv + cardStart, If(data.record(analyCount).施工方法_乾式二重_e_iv = True, "■", "□"))
                    exSheet.SetValue(CellKeys.施工方法_乾式二重_e_v + cardStart, If(data.record(analyCount).施工方法_乾式二重_e_v = True, "■", "□"))
                    exSheet.SetValue(CellKeys.施工方法_乾式二重_e_vi + cardStart, If(data.record(analyCount).施工方法_乾式二重_e_vi = True, "■", "□"))
                    exSheet.SetValue(CellKeys.施工方法_発泡プラスチック + cardStart, If(data.record(analyCount).施工方法_発泡プラスチック = True, "■", "□"))
                    exSheet.SetValue(CellKeys.施工方法_その他 + cardStart, If(data.record(analyCount).施工方法_その他 = True, "■", "□"))
                    exSheet.SetValue(CellKeys.施工方法_特別評価方法認定 + cardStart, If(data.record(analyCount).施工方法_特別評価方法認定 = True, "■", "□"))

                    ' Material cells 1150 to 1152 are written in a different order from their key
                    ' values; each flag still goes to its own key.
                    exSheet.SetValue(CellKeys.床仕上げ材_告示8_1 + cardStart, If(data.record(analyCount).床仕上げ材_告示8_1 = True, "■", "□"))

                    exSheet.SetValue(CellKeys.床仕上げ材_特別評価方法認定 + cardStart, If(data.record(analyCount).床仕上げ材_特別評価方法認定 = True, "■", "□"))
                    exSheet.SetValue(CellKeys.床仕上げ材_その他 + cardStart, If(data.record(analyCount).床仕上げ材_その他 = True, "■", "□"))

                    '重量床衝撃音レベル低減量
                    exSheet.SetValue(CellKeys.重量床衝撃音レベル低減量 + cardStart, data.record(analyCount).重量床衝撃音レベル低減量)
                    '床構造の等価厚さ
                    exSheet.SetValue(CellKeys.床構造の等価厚さ + cardStart, data.record(analyCount).床構造の等価厚さ)
                    '相当スラブ厚
                    exSheet.SetValue(CellKeys.相当スラブ厚 + cardStart, data.record(analyCount).相当スラブ厚)


                    If analyCount = 0 Then
                        ' The shared header is written to every page, during block 0. Entry i goes
                        ' to cell 1990 + i, e.g. index 5 goes to 1995.
                        For decCut As Integer = 0 To HeaderData.Count - 1
                            If decCut = 6 Then
                                ' Index 6 prints a blank instead of □ when empty, and its text is
                                ' also written through the SetValue overload that takes decCut and
                                ' 2.
                                exSheet.SetValue(CellKeys.記載図書 + decCut, If(HeaderData(decCut).Length > 0, "■", ""))
                                exSheet.SetValue(CellKeys.記載図書, decCut, 2, HeaderData(decCut))
                            Else
                                ' Indices 0 to 5 print ■ when their entry is non-empty and □
                                ' otherwise.
                                exSheet.SetValue(CellKeys.記載図書 + decCut, If(HeaderData(decCut).Length > 0, "■", "□"))
                                If decCut > 3 Then
                                    ' Only indices 4 and 5, the free-text entries, also get their
                                    ' text written; indices 0 to 3 get only the mark.
                                    exSheet.SetValue(CellKeys.記載図書, decCut, 2, HeaderData(decCut))
                                End If
                            End If
                        Next
                    End If

                Next

            Next

            ' Always reports success; no path in this method returns False.
            Return True
        End Function

        ''' <summary>
        ''' 用紙に合ったシート設定
        ''' </summary>
        ''' <param name="workSheet">更新対象シートを格納しているワークシートオブジェクト</param>
        ''' <remarks></remarks>
        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)

            ' Uses the paper size of the parent document given to the constructor, reached through
            ' BookBase.
            SetPaperSize(workSheet, Me.BookBase.PaperSizeName)

        End Sub

    End Class
End Namespace
