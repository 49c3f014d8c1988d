' Builds the printable sheet for the heavyweight floor impact sound grade by slab-thickness
' conversion. MakePrintData walks the document's groups and, for each group number that passes its
' filters, collects one page record: plan type names, unit numbers and four cards of check marks
' and values. UpdateVirtualExcelSheet raises the document's PrintingFlg, calls MakePrintData, then
' writes one page per group number in ascending order, shifting each card's cells by a multiple of
' 列Offset. GetCheckMark reads the shared field _dataBlockKey, so that field must be set to the
' current card's block before each lookup. The drawing-list marks are gathered once per run into
' _instructions and copied onto every page.
Imports Belsara.ExcelLateBinding
Imports Belsara.VirtualExcel
Imports Belsara.DocumentObjects

Namespace Belsara.PrintDocumentObjects
    ''' <summary>
    ''' 重量床衝撃音等級(等級換算スラブ厚)　印刷シートクラス
    ''' </summary>
    <Serializable()> _
    Public Class PrintSheetOfUnitSoundHeavyRankToSlab
        Inherits PrintSheetBase

        ''' <summary>
        ''' Passes the parent print document and page number to PrintSheetBase and also keeps the
        ''' parent in _parentBookObject so BookBase can return it; UpdateWorkSheet reads the paper
        ''' size name through that property.
        ''' </summary>
        Sub New(ByVal printDocumentOfUnit As PrintDocumentBase, _
                ByVal pageNumber As PageNumber)
            MyBase.New(printDocumentOfUnit, pageNumber)
            _parentBookObject = printDocumentOfUnit
        End Sub

        Private _parentBookObject As PrintDocumentBase

        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        Public Overrides ReadOnly Property SheetName() As String
            Get
                Return "重量床衝撃音対策等級（等級換算スラブ厚）"
            End Get
        End Property

        ''' <summary>
        ''' "上階_最高" = 0
        ''' "上階_最低" = 1
        ''' "下階_最高" = 2
        ''' "下階_最低" = 3
        ''' </summary>
        Private _dataBlockKey As DocumentUnitSoundHeavyFloorBlockKeys = DocumentUnitSoundHeavyFloorBlockKeys.None

        ''' <summary>
        ''' Card index k in MakePrintData selects _dataBlockKeys(k), so cards 0 and 1 are the
        ''' upper-floor blocks and cards 2 and 3 the lower-floor blocks. This order is why the 該当なし
        ''' lookup splits at k = 2 and the sheet writes 下階該当なし from card 2. The selected key is
        ''' copied into _dataBlockKey, which GetCheckMark reads.
        ''' </summary>
        Private ReadOnly _dataBlockKeys As DocumentUnitSoundHeavyFloorBlockKeys() = New DocumentUnitSoundHeavyFloorBlockKeys() _
        {
        DocumentUnitSoundHeavyFloorBlockKeys.上階_最高, DocumentUnitSoundHeavyFloorBlockKeys.上階_最低, DocumentUnitSoundHeavyFloorBlockKeys.下階_最高, DocumentUnitSoundHeavyFloorBlockKeys.下階_最低 _
        }

        ''' <summary>
        ''' Cell keys passed to the virtual sheet's SetValue. 列Offset is not a cell: it is
        ''' multiplied by the card index to give 0, 6, 12 and 18 for cards 0 to 3. The 図書 values
        ''' 5000 to 5006 must stay consecutive because UpdateVirtualExcelSheet iterates them as
        ''' numeric ranges, and none is what CovertCellKey returns for an unmapped item.
        ''' </summary>
        Private Enum CellKeys
            none = -1
            列Offset = 6

            タイプ名 = 1000 'Project
            グループ = 1001
            住戸番号 = 1002

            上階該当なし = 1100
            下階該当なし = 1101
            等級 = 1110
            受音室名 = 1120
            特認 = 1130
            均質単板スラブ = 1140
            ボイドスラブ = 1141

            '-----施工方法-----
            施工方法_d_i = 1150
            施工方法_d_ii = 1151
            施工方法_特認Plus5 = 1152
            施工方法_直接床 = 1153
            施工方法_e_ii = 1154
            施工方法_e_iii = 1155
            施工方法_e_iv = 1156
            施工方法_e_v = 1157
            施工方法_e_vi = 1158
            施工方法_e_vii = 1159
            施工方法_特認0 = 1160
            施工方法_その他 = 1161
            施工方法_特認Minus5 = 1162

            '-----仕上げ材-----
            床仕上げ材_告示8_1 = 1170
            床仕上げ材_その他 = 1171
            床仕上げ材_特認 = 1172

            受音室面積 = 1175
            端部拘束条件1 = 1180
            端部拘束条件2 = 1181
            端部拘束条件3 = 1182
            端部拘束条件4 = 1183
            端部拘束条件5 = 1184
            補正係数_b = 1190
            等価厚さ = 1191

            補正効果_ΔLA = 1192
            レベル低減量_ΔL = 1193
            等級換算スラブ厚 = 1194

            図書_仕上表 = 5000
            図書_平面図 = 5001
            図書_構造図 = 5002
            図書_計算書 = 5003
            図書_他1 = 5004
            図書_他2 = 5005
            図書_他3 = 5006

            '施工者記入欄
            図書_記入1 = 5100
            図書_記入2 = 5101
            図書_記入3 = 5102

            'ヘッダー
            ヘッダ１ = 9991
        End Enum


        ''' <summary>
        ''' One column block of the sheet. Every field is text already formatted for output: a check
        ''' mark (■ or □), a value read from the document, or '－' where the field does not apply.
        ''' 該当なし holds the upper or lower floor's mark depending on the card's position.
        ''' </summary>
        Private Structure card
            Public 該当なし As String
            Public 等級 As String
            Public 受音室名 As String
            Public 特認 As String
            Public 均質単板スラブ As String
            Public ボイドスラブ As String

            '-----施工方法-----
            Public 施工方法_d_i As String
            Public 施工方法_d_ii As String
            Public 施工方法_特認Plus5 As String
            Public 施工方法_直接床 As String
            Public 施工方法_e_ii As String
            Public 施工方法_e_iii As String
            Public 施工方法_e_iv As String
            Public 施工方法_e_v As String
            Public 施工方法_e_vi As String
            Public 施工方法_e_vii As String
            Public 施工方法_特認0 As String
            Public 施工方法_その他 As String
            Public 施工方法_特認Minus5 As String

            '-----仕上げ材-----
            Public 床仕上げ材_告示8_1 As String
            Public 床仕上げ材_その他 As String
            Public 床仕上げ材_特認 As String

            Public 受音室面積 As String
            ''' <summary>
            ''' The five 端部拘束 fields map in order to the document's 端部拘束条件 items 1 to 5 and to the
            ''' sheet's 端部拘束条件1 to 5; a checked item 1 (端部拘束_0辺) switches MakePrintData to the fixed
            ''' grade-1 layout.
            ''' </summary>
            Public 端部拘束_0辺 As String
            Public 端部拘束_1辺 As String
            Public 端部拘束_2辺 As String
            Public 端部拘束_3辺 As String
            Public 端部拘束_4辺 As String

            Public 補正係数_b As String
            Public 等価厚さ As String

            Public 補正効果_ΔLA As String

            Public 低減量_ΔL As String
            Public 等級換算スラブ厚 As String
        End Structure

        ''' <summary>
        ''' One printed page: the group number, the comma-joined plan type names and unit numbers of
        ''' every counted group sharing that number, and exactly four cards.
        ''' </summary>
        Private Structure data
            Public TypeAlls As String
            Public RoomAlls As String '住戸番号
            Public GroupNumber As String
            Public cards As card()
        End Structure

        ''' <summary>
        ''' Pages keyed by ArrangedGroupNumber; the SortedList makes UpdateVirtualExcelSheet emit
        ''' pages in ascending group number whatever order the groups have in the document.
        ''' </summary>
        Private _datas As New SortedList(Of Integer, data)
        ''' <summary>
        ''' Drawing-list marks for the 図書 cells, filled once per MakePrintData run from the first
        ''' group that creates a page and reused on every page.
        ''' </summary>
        Private _instructions As New Dictionary(Of CellKeys, String)

        ''' <summary>
        ''' Clears and rebuilds _datas and _instructions on each call, so repeated printing does not
        ''' accumulate earlier results. A group whose number is already in _datas only extends that
        ''' page's type and unit lists without reading cards again, so the cards come from the first
        ''' group with that number whose conversion flag is on.
        ''' </summary>
        Private Sub MakePrintData()
            Dim dTypes As New SortedDictionary(Of Integer, String)
            _datas.Clear()
            _instructions.Clear()

            'Documentのグループ分ループ---------------------------------------------
            For Each grp As Group In _document.UnitSoundHeavyFloor.Groups
                ' Every group is activated before its UnitList and Document are read, including
                ' groups that are then skipped because they have no units.
                grp.Activate()
                If grp.UnitList.Count > 0 Then
                    'グループ中、最初の要素にアクティブを設定
                    Dim targetFlg As Boolean = True
                    'ドキュメント(Group)中の住戸が、計画修正の対象であれば出力
                    '  （現計画で別の対象項目があればそれを利用する）
                    If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 _
                    Or _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
                        ' In 変更 and 変更建設 modes the group is excluded until a match is found; e.g.
                        ' units 101 and 102 with a ModifyRoom whose CurrentRoom.Text is 102 keep
                        ' the group, while a ModifyRoom whose CurrentRoom is Nothing never
                        ' matches.
                        targetFlg = False
                        For Each room2 As ZALLALOR.DiagramRoom In grp.UnitList
                            For Each room3 As ModifyRoom In _document.ModifyRooms
                                If room3.CurrentRoom IsNot Nothing AndAlso room2.Text = room3.CurrentRoom.Text Then
                                    targetFlg = True
                                    Exit For
                                End If
                            Next
                        Next
                    End If
                    'このループでは計画修正対象が、すべて空欄になっているから、
                    'その中からページを作成するデータが作成されることは無い
                    If targetFlg Then
                        Dim grpNum As Integer = grp.ArrangedGroupNumber
                        Dim DataA As data
                        '------------------------------------------------------------------------------
                        'Projectのタイプ名を取得し、ソートしつつリストに加える
                        If _datas.ContainsKey(grpNum) Then 'すでに存在するなら、そこに住戸番号を加える
                            ' DataA is a structure, so this is a copy; the changed copy has to be
                            ' written back to _datas at the end or the appended text is lost.
                            DataA = _datas(grpNum)

                            Dim grpTypes As New List(Of String)

                            ' Plan type names are de-duplicated only among this group's units,
                            ' while every unit number is appended with a leading comma; e.g.
                            ' existing '101,102' plus units 201 and 202 gives '101,102,201,202'.
                            For i = 0 To grp.UnitList.Count - 1
                                Dim nm As String = grp.UnitList(i).PlanTypeName
                                If Not grpTypes.Contains(nm) Then
                                    grpTypes.Add(nm)
                                End If

                                DataA.RoomAlls &= "," & grp.UnitList(i).Text
                            Next

                            ' The separating comma is only added when TypeAlls already has text,
                            ' so the list never starts with a comma here.
                            DataA.TypeAlls &= If(DataA.TypeAlls <> "", ",", "") & String.Join(",", grpTypes.ToArray)

                            _datas(grpNum) = DataA

                        Else
                            ' Values come from the group's own Document rather than from
                            ' _document, and a page is only created when the 基準_衝撃音対策等級換算スラブ厚 flag
                            ' is set; otherwise nothing is added and a later group with the same
                            ' number may still create the page.
                            Dim BaseDoc As DocumentUnitSoundHeavyFloor = grp.Document.UnitSoundHeavyFloor
                            With BaseDoc
                                If .GetBoolValue(DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級換算スラブ厚) Then
                                    DataA = New data
                                    ' Four cards, one per entry of _dataBlockKeys.
                                    ReDim DataA.cards(4 - 1)

                                    DataA.GroupNumber = grpNum.ToString()

                                    DataA.TypeAlls = ""
                                    DataA.RoomAlls = ""

                                    Dim grpTypes As New List(Of String)
                                    Dim grpRooms As New List(Of String)
                                    ' Type names keep first-seen order with duplicates dropped;
                                    ' unit numbers keep every entry in UnitList order.
                                    For i = 0 To grp.UnitList.Count - 1
                                        Dim nm As String = grp.UnitList(i).PlanTypeName
                                        If Not grpTypes.Contains(nm) Then
                                            grpTypes.Add(nm)
                                        End If
                                        grpRooms.Add(grp.UnitList(i).Text)
                                    Next
                                    DataA.TypeAlls = String.Join(",", grpTypes.ToArray)
                                    DataA.RoomAlls = String.Join(",", grpRooms.ToArray)

                                    For k As Integer = 0 To 4 - 1
                                        ' Must be set before any GetCheckMark call below, because
                                        ' GetCheckMark builds its key from this field rather than
                                        ' from a parameter.
                                        _dataBlockKey = _dataBlockKeys(k)
                                        Dim UP_or_DOWN_NoTarget As Boolean = False
                                        ' Cards 0 and 1 share the upper floor's 該当なし flag and
                                        ' cards 2 and 3 the lower floor's, matching the order of
                                        ' _dataBlockKeys.
                                        Select Case k
                                            Case 0, 1
                                                UP_or_DOWN_NoTarget = BaseDoc.GetBoolValue(DocumentUnitSoundHeavyFloorKeys.上階_該当なし)
                                            Case 2, 3
                                                UP_or_DOWN_NoTarget = BaseDoc.GetBoolValue(DocumentUnitSoundHeavyFloorKeys.下階_該当なし)
                                        End Select
                                        DataA.cards(k).該当なし = If(UP_or_DOWN_NoTarget, "■", "□")

                                        ' The integer grade is kept as text; a stored 0 becomes
                                        ' '0', which UpdateVirtualExcelSheet prints as an empty
                                        ' cell.
                                        DataA.cards(k).等級 =
                                        .GetIntValue(.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級)).ToString()

                                        DataA.cards(k).受音室名 = .GetValue(.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_受音室名))

                                        ' 特認 and the two floor-structure marks are read for every
                                        ' card before the branch below, so they keep the
                                        ' document's values even in the fixed layout.
                                        DataA.cards(k).特認 = GetCheckMark(BaseDoc, DocumentUnitSoundHeavyFloorKeys.Offset_特認)
                                        DataA.cards(k).均質単板スラブ = GetCheckMark(BaseDoc, DocumentUnitSoundHeavyFloorKeys.Offset_床構造_均質単板スラブ)
                                        DataA.cards(k).ボイドスラブ = GetCheckMark(BaseDoc, DocumentUnitSoundHeavyFloorKeys.Offset_床構造_ボイドスラブ)
                                        DataA.cards(k).端部拘束_0辺 = GetCheckMark(BaseDoc, DocumentUnitSoundHeavyFloorKeys.Offset_端部拘束条件_項目1)
                                        ' When end-restraint item 1 is checked, the grade is
                                        ' forced to '1' and every method, finish and restraint
                                        ' mark is set to □ with the numeric fields shown as '－',
                                        ' whatever the document holds for this block.
                                        If DataA.cards(k).端部拘束_0辺 = "■" Then
                                            DataA.cards(k).等級 = "1"
                                            DataA.cards(k).施工方法_d_i = "□"
                                            DataA.cards(k).施工方法_d_ii = "□"
                                            DataA.cards(k).施工方法_直接床 = "□"
                                            DataA.cards(k).施工方法_e_ii = "□"
                                            DataA.cards(k).施工方法_e_iii = "□"
                                            DataA.cards(k).施工方法_e_iv = "□"
                                            DataA.cards(k).施工方法_e_v = "□"
                                            DataA.cards(k).施工方法_e_vi = "□"
                                            DataA.cards(k).施工方法_e_vii = "□"
                                            DataA.cards(k).施工方法_その他 = "□"
                                            DataA.cards(k).低減量_ΔL = "－"
                                            DataA.cards(k).施工方法_特認Plus5 = "□"
                                            DataA.cards(k).施工方法_特認0 = "□"
                                            DataA.cards(k).施工方法_特認Minus5 = "□"

                                            DataA.cards(k).床仕上げ材_告示8_1 = "□"
                                            DataA.cards(k).床仕上げ材_その他 = "□"
                                            DataA.cards(k).床仕上げ材_特認 = "□"

                                            DataA.cards(k).受音室面積 = "－"
                                            DataA.cards(k).端部拘束_1辺 = "□"
                                            DataA.cards(k).端部拘束_2辺 = "□"
                                            DataA.cards(k).端部拘束_3辺 = "□"
                                            DataA.cards(k).端部拘束_4辺 = "□"
                                            DataA.cards(k).補正係数_b = "－"

                                            DataA.cards(k).等価厚さ = "－"
                                            DataA.cards(k).補正効果_ΔLA = "－"
                                            DataA.cards(k).等級換算スラブ厚 = "－"

                                        Else
                                            ' Otherwise each mark and value is read from this
                                            ' card's block of the document.
                                            DataA.cards(k).施工方法_d_i = GetCheckMark(BaseDoc, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_d_i)
                                            DataA.cards(k).施工方法_d_ii = GetCheckMark(BaseDoc, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_d_ii)
                                            DataA.cards(k).施工方法_直接床 = GetCheckMark(BaseDoc, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_直接床構造)

                                            DataA.cards(k).施工方法_e_ii = GetCheckMark(BaseDoc, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_ii)
                                            DataA.cards(k).施工方法_e_iii = GetCheckMark(BaseDoc, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_iii)
                                            DataA.cards(k).施工方法_e_iv = GetCheckMark(BaseDoc, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_iv)
                                            DataA.cards(k).施工方法_e_v = GetCheckMark(BaseDoc, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_v)
                                            DataA.cards(k).施工方法_e_vi = GetCheckMark(BaseDoc, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_vi)
                                            ' The sheet's e_vii cell takes the document's 発泡プラスチック
                                            ' method, and its 特認 method cells come from the 等級換算
                                            ' Δ+5, Δ0 and Δ−5 keys.
                                            DataA.cards(k).施工方法_e_vii = GetCheckMark(BaseDoc, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_発泡プラスチック)
                                            DataA.cards(k).施工方法_その他 = GetCheckMark(BaseDoc, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_その他)

                                            ' ΔL is trimmed, while area, coefficient b, equivalent
                                            ' thickness and ΔLA below are copied as stored.
                                            Dim moveCount As String =
                                            .GetValue(.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_レベル低減量ΔL)).Trim()
                                            DataA.cards(k).低減量_ΔL = moveCount

                                            DataA.cards(k).施工方法_特認Plus5 = GetCheckMark(BaseDoc, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_特認_Δプラス5)
                                            DataA.cards(k).施工方法_特認0 = GetCheckMark(BaseDoc, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_特認_Δ0)
                                            DataA.cards(k).施工方法_特認Minus5 = GetCheckMark(BaseDoc, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_特認_Δマイナス5)

                                            DataA.cards(k).床仕上げ材_告示8_1 = GetCheckMark(BaseDoc, DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_告示8_1)
                                            DataA.cards(k).床仕上げ材_その他 = GetCheckMark(BaseDoc, DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_その他)
                                            DataA.cards(k).床仕上げ材_特認 = GetCheckMark(BaseDoc, DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_特別評価方法認定)

                                            DataA.cards(k).受音室面積 = .GetValue(.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_受音室面積))
                                            DataA.cards(k).端部拘束_1辺 = GetCheckMark(BaseDoc, DocumentUnitSoundHeavyFloorKeys.Offset_端部拘束条件_項目2)
                                            DataA.cards(k).端部拘束_2辺 = GetCheckMark(BaseDoc, DocumentUnitSoundHeavyFloorKeys.Offset_端部拘束条件_項目3)
                                            DataA.cards(k).端部拘束_3辺 = GetCheckMark(BaseDoc, DocumentUnitSoundHeavyFloorKeys.Offset_端部拘束条件_項目4)
                                            DataA.cards(k).端部拘束_4辺 = GetCheckMark(BaseDoc, DocumentUnitSoundHeavyFloorKeys.Offset_端部拘束条件_項目5)
                                            DataA.cards(k).補正係数_b = .GetValue(.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_拘束条件補正係数))

                                            DataA.cards(k).等価厚さ = .GetValue(.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_床構造等価厚さ))

                                            DataA.cards(k).補正効果_ΔLA = .GetValue(.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_面積拘束効果ΔLA))

                                            ' No converted slab thickness is shown for grade 1 or
                                            ' for a card marked 特認; e.g. grade '3' with 特認 □
                                            ' prints the stored thickness, while grade '1' prints
                                            ' '－'.
                                            If DataA.cards(k).等級 = "1" OrElse DataA.cards(k).特認 = "■" Then
                                                DataA.cards(k).等級換算スラブ厚 = "－"
                                            Else

                                                DataA.cards(k).等級換算スラブ厚 = .GetValue(.GetDataKey(_dataBlockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級換算_スラブ厚))
                                            End If

                                        End If
                                    Next
                                    ' Reached only when grpNum is absent from _datas, so Add does
                                    ' not meet an existing key.
                                    _datas.Add(grpNum, DataA)

                                    '_instructionsを取得する --------------------------------------------------------------------------------
                                    If _instructions.Count = 0 Then
                                        ' Only the first group that creates a page supplies the 図書
                                        ' marks, always from description group グループ1; later groups
                                        ' leave them unchanged.
                                        Dim dgk As DescriptionGroupKeys =
                                        Belsara.DocumentObjects.DescriptionGroupKeys.グループ1

                                        With BaseDoc.Descriptions(dgk)
                                            Dim dkar As DescriptionItemKeys() = _
                                            {
                                             DescriptionItemKeys.仕上表,
                                             DescriptionItemKeys.平面図,
                                             DescriptionItemKeys.構造図,
                                             DescriptionItemKeys.計算書,
                                             DescriptionItemKeys.その他,
                                             DescriptionItemKeys.その他2,
                                             DescriptionItemKeys.その他3
                                            }

                                            ' The three その他 items carry free text, which is
                                            ' trimmed, and a missing item becomes an empty string.
                                            ' The four fixed items become ■ only when the stored
                                            ' value's text is exactly 'True', and stay □ when
                                            ' missing or anything else.
                                            For Each dki As DescriptionItemKeys In dkar
                                                Dim res As String = "□"
                                                Select Case dki
                                                    Case DescriptionItemKeys.その他, _
                                                     DescriptionItemKeys.その他2, _
                                                     DescriptionItemKeys.その他3
                                                        If .ContainsKey(dki) Then
                                                            res = .Item(dki).ToString.Trim()
                                                        Else
                                                            res = ""
                                                        End If
                                                    Case Else
                                                        If .ContainsKey(dki) AndAlso .Item(dki).ToString() = "True" Then
                                                            res = "■"
                                                        End If
                                                End Select
                                                ' CovertCellKey maps each of the seven items to a
                                                ' distinct 図書 key, so Add does not meet a duplicate
                                                ' within this loop.
                                                _instructions.Add(CovertCellKey(dki), res)
                                            Next
                                        End With
                                    End If
                                    '取得する --------------------------------------------------------------------------------
                                End If
                            End With
                        End If
                    End If
                End If
            Next
        End Sub

        ''' <summary>
        ''' Maps description items to their 図書 cell keys; any other item falls through to none.
        ''' </summary>
        Private Function CovertCellKey(ByVal desc As DescriptionItemKeys) As CellKeys
            Select Case desc
                Case DescriptionItemKeys.仕上表
                    Return CellKeys.図書_仕上表
                Case DescriptionItemKeys.平面図
                    Return CellKeys.図書_平面図
                Case DescriptionItemKeys.構造図
                    Return CellKeys.図書_構造図
                Case DescriptionItemKeys.計算書
                    Return CellKeys.図書_計算書
                Case DescriptionItemKeys.その他
                    Return CellKeys.図書_他1
                Case DescriptionItemKeys.その他2
                    Return CellKeys.図書_他2
                Case DescriptionItemKeys.その他3
                    Return CellKeys.図書_他3
            End Select
            Return CellKeys.none
        End Function

        ''' <summary>
        ''' Returns ■ when the boolean at the given offset inside the block held in _dataBlockKey is
        ''' true, else □. The caller must set _dataBlockKey first, or the mark is read from the
        ''' previous card's block, or with None before the first card.
        ''' </summary>
        Private Function GetCheckMark(ByVal doc As DocumentUnitSoundHeavyFloor,
                                      ByVal dataKey As DocumentUnitSoundHeavyFloorKeys) As String
            Dim res As String = "□"
            If doc.GetBoolValue(doc.GetDataKey(_dataBlockKey, dataKey)) Then
                res = "■"
            End If
            Return res
        End Function


        ''' <summary>
        ''' 床衝撃音遮断性能等級（等級換算スラブ厚）のVirtualExcelSheetを更新する
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As VirtualExcel.ExcelSheet) As Boolean
            ' Offset of the current card's cells, recomputed for each card.
            Dim cCnt As Integer

            ' Header, footer and the assessor check are written for the first page here; later
            ' pages get the check again right after AddPage.
            HeaderFooterWrite(exSheet)
            SetAssessorsInputCheck(exSheet, False)

            '印刷用フラグをオンにする
            _document.UnitSoundHeavyFloor.PrintingFlg = True
            ' PrintingFlg stays on while data is built and written; the outer Finally turns it off
            ' on every exit, including the early exit and the error return.
            Try
                'VirtualExcelSheetを更新する
                Try
                    'データを作る
                    Call MakePrintData()

                    ' With no page records the user is told and the function leaves through Exit
                    ' Function, which returns False, the default for a Boolean result.
                    If _datas.Count = 0 Then
                        MsgBox("印刷データ生成失敗")
                        _document.UnitSoundHeavyFloor.PrintingFlg = False
                        Exit Function
                    End If


                    Dim ind As Integer = 0
                    ' One page per group number in ascending order; the first record uses the page
                    ' already in exSheet and each later record adds a page first.
                    For Each pageData As data In _datas.Values
                        If ind > 0 Then
                            'ページ追加
                            exSheet.AddPage()
                            'チェックマーク設定
                            SetAssessorsInputCheck(exSheet, False)
                        End If

                        ind += 1
                        For r As Integer = 0 To 4 - 1
                            ' E.g. card 2 gets 2 × 6 = 12, so its cells are written 12 units from
                            ' the card-0 cells through the third SetValue argument.
                            cCnt = r * CellKeys.列Offset
                            ' Page-wide cells are written once: the header and group details with
                            ' card 0, the upper 該当なし mark from card 0 and the lower one from card
                            ' 2, since cards 1 and 3 carry the same flags.
                            If r = 0 Then
                                exSheet.SetValue(CellKeys.ヘッダ１, "（音環境　8-1）")

                                exSheet.SetValue(CellKeys.タイプ名, pageData.TypeAlls)
                                exSheet.SetValue(CellKeys.グループ, pageData.GroupNumber)
                                exSheet.SetValue(CellKeys.住戸番号, pageData.RoomAlls)
                                exSheet.SetValue(CellKeys.上階該当なし, pageData.cards(r).該当なし)
                            ElseIf r = 2 Then
                                exSheet.SetValue(CellKeys.下階該当なし, pageData.cards(r).該当なし)

                            End If


                            With pageData.cards(r)

                                ' A grade of '0' is printed blank; the fixed-layout grade '1' is
                                ' printed as is.
                                exSheet.SetValue(CellKeys.等級, 0, cCnt, If(.等級 = "0", "", .等級))
                                exSheet.SetValue(CellKeys.受音室名, 0, cCnt, .受音室名)
                                exSheet.SetValue(CellKeys.特認, 0, cCnt, .特認)
                                exSheet.SetValue(CellKeys.均質単板スラブ, 0, cCnt, .均質単板スラブ)
                                exSheet.SetValue(CellKeys.ボイドスラブ, 0, cCnt, .ボイドスラブ)

                                exSheet.SetValue(CellKeys.施工方法_d_i, 0, cCnt, .施工方法_d_i)
                                exSheet.SetValue(CellKeys.施工方法_d_ii, 0, cCnt, .施工方法_d_ii)
                                exSheet.SetValue(CellKeys.施工方法_特認Plus5, 0, cCnt, .施工方法_特認Plus5)
                                exSheet.SetValue(CellKeys.施工方法_直接床, 0, cCnt, .施工方法_直接床)
                                exSheet.SetValue(CellKeys.施工方法_e_ii, 0, cCnt, .施工方法_e_ii)
                                exSheet.SetValue(CellKeys.施工方法_e_iii, 0, cCnt, .施工方法_e_iii)
                                exSheet.SetValue(CellKeys.施工方法_e_iv, 0, cCnt, .施工方法_e_iv)
                                exSheet.SetValue(CellKeys.施工方法_e_v, 0, cCnt, .施工方法_e_v)
                                exSheet.SetValue(CellKeys.施工方法_e_vi, 0, cCnt, .施工方法_e_vi)
                                exSheet.SetValue(CellKeys.施工方法_e_vii, 0, cCnt, .施工方法_e_vii)
                                exSheet.SetValue(CellKeys.施工方法_特認0, 0, cCnt, .施工方法_特認0)
                                exSheet.SetValue(CellKeys.施工方法_その他, 0, cCnt, .施工方法_その他)
                                exSheet.SetValue(CellKeys.施工方法_特認Minus5, 0, cCnt, .施工方法_特認Minus5)

                                exSheet.SetValue(CellKeys.床仕上げ材_告示8_1, 0, cCnt, .床仕上げ材_告示8_1)
                                exSheet.SetValue(CellKeys.床仕上げ材_その他, 0, cCnt, .床仕上げ材_その他)
                                exSheet.SetValue(CellKeys.床仕上げ材_特認, 0, cCnt, .床仕上げ材_特認)

                                exSheet.SetValue(CellKeys.受音室面積, 0, cCnt, .受音室面積)
                                exSheet.SetValue(CellKeys.端部拘束条件1, 0, cCnt, .端部拘束_0辺)
                                exSheet.SetValue(CellKeys.端部拘束条件2, 0, cCnt, .端部拘束_1辺)
                                exSheet.SetValue(CellKeys.端部拘束条件3, 0, cCnt, .端部拘束_2辺)
                                exSheet.SetValue(CellKeys.端部拘束条件4, 0, cCnt, .端部拘束_3辺)
                                exSheet.SetValue(CellKeys.端部拘束条件5, 0, cCnt, .端部拘束_4辺)
                                exSheet.SetValue(CellKeys.補正係数_b, 0, cCnt, .補正係数_b)
                                exSheet.SetValue(CellKeys.等価厚さ, 0, cCnt, .等価厚さ)

                                ' Numeric text is written as a Decimal so the cell holds a number,
                                ' e.g. '12.5' becomes 12.5; '－' or empty text is written as a
                                ' string.
                                If IsNumeric(.補正効果_ΔLA) Then
                                    exSheet.SetValue(CellKeys.補正効果_ΔLA, 0, cCnt, CDec(.補正効果_ΔLA))
                                Else
                                    exSheet.SetValue(CellKeys.補正効果_ΔLA, 0, cCnt, .補正効果_ΔLA)
                                End If

                                ' ΔL is always written as text, unlike ΔLA and the slab thickness.
                                exSheet.SetValue(CellKeys.レベル低減量_ΔL, 0, cCnt, .低減量_ΔL)
                                If IsNumeric(.等級換算スラブ厚) Then
                                    exSheet.SetValue(CellKeys.等級換算スラブ厚, 0, cCnt, CDec(.等級換算スラブ厚))
                                Else
                                    exSheet.SetValue(CellKeys.等級換算スラブ厚, 0, cCnt, .等級換算スラブ厚)
                                End If
                            End With
                        Next

                        '結果の転記............................................................

                        '仕上表(5000～5003)
                        For kcn As CellKeys = CellKeys.図書_仕上表 To CellKeys.図書_計算書
                            ' The four 図書 items from 5000 to 5003 receive their ■ or □ mark
                            ' directly when present in _instructions.
                            If _instructions.ContainsKey(kcn) Then
                                exSheet.SetValue(kcn, _instructions(kcn))
                            End If
                        Next

                        'その他(5004～5006)
                        For kco As CellKeys = CellKeys.図書_他1 To CellKeys.図書_他3
                            If _instructions.ContainsKey(kco) Then
                                ' For the free-text items an empty entry clears the cell;
                                ' otherwise the key's cell gets ■ and the text goes to the cell
                                ' two units along through the third argument.
                                If _instructions(kco).Length = 0 Then
                                    exSheet.SetValue(kco, "")
                                Else
                                    exSheet.SetValue(kco, "■")
                                    exSheet.SetValue(kco, 0, 2, _instructions(kco))
                                End If
                            End If
                        Next

                    Next

                Catch ex As Exception
                    ' Any exception while building or writing returns False; this code does not
                    ' remove pages already added to exSheet.
                    Return False
                End Try
            Finally
                '印刷用フラグをオフにする
                _document.UnitSoundHeavyFloor.PrintingFlg = False
            End Try

            ' Reached only when every page was written without an exception.
            Return True
        End Function

        ''' <summary>
        ''' 床衝撃音遮断性能等級（等級換算スラブ厚）のワークシートを更新する
        ''' </summary>
        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As WorkSheet)
            'ページ設定..................................................
            SetPaperSize(workSheet, BookBase.PaperSizeName)

        End Sub
    End Class
End Namespace
