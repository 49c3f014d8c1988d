' Builds the heavy floor impact sound grade sheet of a printed unit document. It reads the grouped
' floor settings from the document model and writes them as checkbox marks and text into a virtual
' Excel sheet. UpdateVirtualExcelSheet first collects one data entry per arranged group number,
' each holding four card blocks, plus one shared list of attached-drawing entries. It then writes
' one page per entry, shifting cell keys by 100 for each block. The document's PrintingFlg is True
' while groups are read and is reset in a Finally block. UpdateWorkSheet only applies the parent
' book's paper size.
Option Strict On

Imports Belsara.DocumentObjects
Imports Belsara.VirtualExcel

Namespace Belsara.PrintDocumentObjects

  ''' <summary>
  ''' Print sheet for the heavy floor impact sound grade. It keeps its parent document so that
  ''' BookBase can return it.
  ''' </summary>
  <Serializable()> _
  Public Class PrintSheetOfUnitSoundHeavyPulse
    Inherits PrintSheetBase

    ''' <summary>
    ''' Parent document passed to the constructor and returned by BookBase.
    ''' </summary>
    Private _parentBookObject As PrintDocumentBase

    ''' <summary>
    ''' Cell codes passed to exSheet.SetValue. Codes 1100 to 1199 and 2000 to 2004 describe the
    ''' first block. The other three blocks are reached by adding 100, 200 or 300: for example, 等級5
    ''' for block 2 is 1110 + 200 = 1310. Codes 1000 to 1002, 1990 to 1996 and 9991 are written once
    ''' per page.
    ''' </summary>
    Private Enum CellKeys
      ''' <summary>○o住戸タイプ</summary>
      タイプ名 = 1000
      グループカウント = 1001
      ''' <summary>○b戸数/住戸番号</summary>
      住戸番号 = 1002
      ''' <summary>重量床衝撃音の該当なし</summary>
      該当なし = 1100
      等級5 = 1110
      ''' <summary>受音室</summary>
      受音室名 = 1120
      ''' <summary>床仕上材の特認</summary>
      特認 = 1130
      ''' <summary>均質１枚スラブ</summary>
      均質単板スラブ = 1140
      ''' <summary>ボイドスラブ</summary>
      ボイドスラブ = 1141
      ''' <summary>施工方法_乾式二重床</summary>
      施工方法_乾式二重_d_i = 1150
      施工方法_乾式二重_d_ii = 1151
      施工方法_直接床構造 = 1152
      施工方法_乾式二重_e_ii = 1153
      施工方法_乾式二重_e_iii = 1154
      施工方法_乾式二重_e_iv = 1155
      施工方法_乾式二重_e_v = 1156
      施工方法_乾式二重_e_vi = 1157
      施工方法_発泡プラスチック = 1158
      施工方法_その他 = 1159
      施工方法_特任 = 1149
      床仕上げ材_告示8_1 = 1160
      床仕上げ材_その他 = 1161
      床仕上げ材_特別評価方法認定 = 1162
      等価厚さ_150mm = 1170
      等価厚さ_160mm = 1171
      等価厚さ_170mm = 1172
      等価厚さ_180mm = 1173
      等価厚さ_190mm = 1174
      等価厚さ_200mm = 1175
      等価厚さ_210mm = 1176
      等価厚さ_220mm = 1177
      等価厚さ_230mm = 1178
      等価厚さ_240mm = 1179
      等価厚さ_250mm = 1180
      等価厚さ_260mm = 1181
      等価厚さ_270mm = 1182
      等価厚さ_280mm = 1183
      受音室面積_8m2 = 1190
      受音室面積_10m2 = 1191
      受音室面積_11m2 = 1192
      受音室面積_12m2 = 1193
      受音室面積_13m2 = 1194
      受音室面積_15m2 = 1195
      受音室面積_16m2 = 1196
      受音室面積_17m2 = 1197
      受音室面積_21m2 = 1198
      受音室面積_26m2 = 1199
      端部拘束条件1 = 1500
      端部拘束条件2 = 1501
      端部拘束条件3 = 1502
      端部拘束条件4 = 1503
      端部拘束条件5 = 1504
      ''' <summary>記載図書</summary>
      記載図書 = 1990

      受音室面積_18m2 = 2000
      受音室面積_19m2 = 2001
      受音室面積_20m2 = 2002
      受音室面積_25m2 = 2003
      受音室面積_22m2 = 2004
      ''' <summary>ヘッダ1行目</summary>
      ヘッダ１ = 9991
      ''' <summary>ヘッダ2行目</summary>
      ヘッダ２ = 9992
      ''' <summary>ヘッダー上下階テキスト</summary>
      上下階 = 9993
      ''' <summary>改頁コードセル</summary>
      改頁 = 9999
    End Enum

    ''' <summary>
    ''' One output page, built from one or more groups that share an arranged group number.
    ''' </summary>
    Private Structure data
      ''' <summary>
      ''' Plan type names joined by commas.
      ''' </summary>
      Public TypeAlls As String
      ''' <summary>
      ''' Unit Text values joined by commas, in the order the groups and units were read.
      ''' </summary>
      Public RoomAlls As String
      ''' <summary>
      ''' The group's ArrangedGroupNumber. It is used to merge later groups with the same number
      ''' into this entry, and it is printed in the グループカウント cell.
      ''' </summary>
      Public GroupNumber As Integer
      ''' <summary>
      ''' Four cards after ReDim record(3). Index 0 is read from block 上階_最高, 1 from 上階_最低, 2 from
      ''' 下階_最高 and 3 from 下階_最低.
      ''' </summary>
      Public record() As card
    End Structure

    ''' <summary>
    ''' Settings of one floor block as read from the document. 等価厚さN and 受音室面積N are positional
    ''' items: which printed thickness or area cell they mark depends on 均質単板スラブ at output time.
    ''' </summary>
    Private Structure card
      ''' <summary>該当なし</summary>
      Public 該当なし As Boolean
      ''' <summary>等級</summary>
      Public 等級 As Integer
      ''' <summary>受音室</summary>
      Public 受音室名 As String
      ''' <summary>特認</summary>
      Public 特認 As Boolean
      ''' <summary>均質１枚スラブ</summary>
      Public 均質単板スラブ As Boolean
      ''' <summary>ボイドスラブ</summary>
      Public ボイドスラブ As Boolean
      ''' <summary>施工方法_乾式二重床</summary>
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
      Public 床仕上げ材_告示8_1 As Boolean
      Public 床仕上げ材_特別評価方法認定 As Boolean
      Public 床仕上げ材_その他 As Boolean
      ''' <summary>
      ''' Example: 等価厚さ1 marks the 150mm cell when 均質単板スラブ is True, and the 220mm cell otherwise.
      ''' </summary>
      Public 等価厚さ1 As Boolean
      Public 等価厚さ2 As Boolean
      Public 等価厚さ3 As Boolean
      Public 等価厚さ4 As Boolean
      Public 等価厚さ5 As Boolean
      Public 等価厚さ6 As Boolean
      Public 等価厚さ7 As Boolean
      Public 等価厚さ8 As Boolean
      Public 等価厚さ9 As Boolean
      ''' <summary>
      ''' Example: 受音室面積1 marks the 8m2 cell when 均質単板スラブ is True, and the 11m2 cell otherwise.
      ''' </summary>
      Public 受音室面積1 As Boolean
      Public 受音室面積2 As Boolean
      Public 受音室面積3 As Boolean
      Public 受音室面積4 As Boolean
      Public 受音室面積5 As Boolean
      Public 受音室面積6 As Boolean
      Public 受音室面積7 As Boolean
      Public 受音室面積8 As Boolean
      Public 受音室面積9 As Boolean
      Public 受音室面積10 As Boolean
      Public 受音室面積11 As Boolean
      Public 受音室面積12 As Boolean
      Public 端部拘束条件1 As Boolean
      Public 端部拘束条件2 As Boolean
      Public 端部拘束条件3 As Boolean
      Public 端部拘束条件4 As Boolean
      Public 端部拘束条件5 As Boolean

    End Structure

#Region "コンストラクタ"

    ''' <summary>
    ''' Passes the document and page number to the base class and keeps the document for BookBase.
    ''' </summary>
    Public Sub New(ByVal printDocumentOfUnit As PrintDocumentBase, ByVal pageNumber As PageNumber)
      MyBase.New(printDocumentOfUnit, pageNumber)
      Me._parentBookObject = printDocumentOfUnit
    End Sub

#End Region

#Region "プロパティ"

    Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
      Get
        Return _parentBookObject
      End Get
    End Property

    Public Overrides ReadOnly Property SheetName() As String
      Get
        ' Fixed sheet name, independent of any group or page.
        Return "重量床衝撃音対策等級"
      End Get
    End Property

#End Region

#Region "Methods"
    ''' <summary>
    ''' Collects pages from the document's groups, then writes them into exSheet. Returns True in
    ''' every path that finishes. An exception during collection propagates after the Finally block
    ''' has reset PrintingFlg.
    ''' </summary>
    Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As ExcelSheet) As Boolean
      'common date
      Me.HeaderFooterWrite(exSheet)
      '添付図書 OFF
      Me.SetAssessorsInputCheck(exSheet, False)


      ' Reused for two flags. It first holds the base flag that decides whether a group creates a
      ' page, then each block's 該当なし flag.
      Dim kaepage As Boolean = False
      '出力Ｄａｔａ
      Dim paper As New List(Of data)

      ' After collection this refers to the same list as paper.
      Dim outputs As New List(Of data)

      ' Attached-drawing entries. Each entry is a key name, a free text, or "" when not selected.
      ' The list is filled once, from the first group that creates a new page, and is printed on
      ' every page.
      Dim result As New List(Of String)

      ' Held True while the groups are read; the Finally block below sets it back to False even on
      ' an exception.
      Me._document.UnitSoundHeavyFloor.PrintingFlg = True
      Try
        Dim s As Group
        For Each s In _document.UnitSoundHeavyFloor.Groups
          ' Each group is activated before its values are read through
          ' s.Document.UnitSoundHeavyFloor below, so keep this call ahead of those reads.
          s.Activate()

          ' Groups with no units are skipped and produce no page or merge.
          If s.UnitList.Count > 0 Then

            Dim ok As Boolean = True
            ' In the two change modes, a group is kept only if at least one of its units has the
            ' same Text as the CurrentRoom of some ModifyRoom. ModifyRooms without a CurrentRoom
            ' are ignored. In every other mode, each non-empty group is kept.
            If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Or _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
              ok = False
              Dim t As ZALLALOR.DiagramRoom
              For Each t In s.UnitList
                Dim x As ModifyRoom
                For Each x In _document.ModifyRooms
                  If x.CurrentRoom IsNot Nothing Then
                    If t.Text = x.CurrentRoom.Text Then
                      ok = True
                      ' Exit For leaves only the inner loop. The outer loop keeps scanning units,
                      ' but ok can no longer return to False.
                      Exit For
                    End If
                  End If
                Next

              Next

            End If
            If ok = True Then

              Dim f As Boolean = False

              Dim i As Integer

              ' f ends True when an earlier page already carries this group's arranged number.
              If paper.Count > 0 Then

                For i = 0 To paper.Count - 1
                  f = (CType(paper.Item(i), data).GroupNumber = s.ArrangedGroupNumber)
                  If f Then
                    Exit For
                  End If
                Next
              End If

              ' Merges this group's units into the existing page instead of starting a new one.
              ' The block cards of that page are left as they were read from the first group.
              If f = True Then
                For i = 0 To paper.Count - 1
                  If CType(paper.Item(i), data).GroupNumber = s.ArrangedGroupNumber Then
                    Dim r As data
                    ' data is a Structure, so r is a copy. The RemoveAt and Insert below write the
                    ' changed copy back at the same index.
                    r = CType(paper.Item(i), data)

                    ' Holds each plan type name at its first occurrence within this group, and ""
                    ' for repeats.
                    Dim types(s.UnitList.Count - 1) As String

                    Dim x As Integer
                    For x = 0 To s.UnitList.Count - 1
                      types(x) = ""
                    Next
                    Dim a As String
                    Dim mm As Boolean

                    For x = 0 To s.UnitList.Count - 1
                      ' At x = 0 the array is still all empty, so the first unit's type is always
                      ' stored.
                      If x = 0 AndAlso types(0).Length = 0 Then
                        types(x) = s.UnitList(x).PlanTypeName

                      Else
                        mm = False
                        For Each a In types
                          If a = s.UnitList(x).PlanTypeName Then
                            mm = True
                            Exit For
                          End If
                        Next
                        ' Repeats are checked against this group's names only, not against
                        ' r.TypeAlls. Example: types A, B, A give "A", "B", "".
                        types(x) = If(mm = True, "", s.UnitList(x).PlanTypeName)


                      End If

                      ' Each room is appended with a leading comma. Example: "101,102" followed by
                      ' room 201 gives "101,102,201".
                      r.RoomAlls = r.RoomAlls & "," & s.UnitList(x).Text
                    Next


                    ' Only non-empty slots are appended, each after a comma.
                    For Each a In types
                      If a.Length > 0 Then
                        r.TypeAlls = r.TypeAlls & "," & a
                      End If


                    Next
                    ' Replaces the old entry with the updated copy. Without this step the merge
                    ' would be lost.
                    paper.RemoveAt(i)
                    paper.Insert(i, r)
                    Exit For
                  End If
                Next
              Else

                With s.Document.UnitSoundHeavyFloor
                  ' When this base flag is False, the group creates no page and fills nothing.
                  kaepage = .GetBoolValue(DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級)
                  If kaepage = True Then

                    Dim r As data
                    r = New data()
                    ' Gives four cards, indexed 0 to 3.
                    ReDim r.record(3)
                    r.GroupNumber = s.ArrangedGroupNumber
                    r.TypeAlls = ""
                    Dim x As Integer
                    r.RoomAlls = ""
                    For x = 0 To s.UnitList.Count - 1
                      ' Example: units of types A, B, A give "A", then "A,B". For the third unit,
                      ' splitting "A,B" finds A, so nothing is added.
                      If r.TypeAlls.Length = 0 Then
                        r.TypeAlls = s.UnitList(x).PlanTypeName
                      Else
                        ' A type name is left out when the list built so far already holds it.
                        ' Otherwise it is appended after a comma.
                        r.TypeAlls = r.TypeAlls & If(Array.IndexOf(r.TypeAlls.Split(","c), s.UnitList(x).PlanTypeName) >= 0, _
                                                            "", _
                                                            "," & s.UnitList(x).PlanTypeName)

                      End If


                      ' Commas go only between rooms. Example: rooms 101 and 102 give "101,102".
                      r.RoomAlls &= If(r.RoomAlls.Length = 0, _
                                       "", _
                                       ",") & s.UnitList(x).Text

                    Next
                    '床構造のボイドスラブ等の取得
                    Dim wblockKey As DocumentUnitSoundHeavyFloorBlockKeys
                    Dim l As Integer
                    ' Reads the four blocks in the same order as record indexes 0 to 3. Both upper
                    ' blocks take 上階_該当なし, and both lower blocks take 下階_該当なし.
                    For l = 0 To 3
                      Select Case l
                        Case 0
                          wblockKey = DocumentUnitSoundHeavyFloorBlockKeys.上階_最高
                          kaepage = .GetBoolValue(DocumentUnitSoundHeavyFloorKeys.上階_該当なし)
                        Case 1
                          wblockKey = DocumentUnitSoundHeavyFloorBlockKeys.上階_最低
                          kaepage = .GetBoolValue(DocumentUnitSoundHeavyFloorKeys.上階_該当なし)
                        Case 2
                          wblockKey = DocumentUnitSoundHeavyFloorBlockKeys.下階_最高
                          kaepage = .GetBoolValue(DocumentUnitSoundHeavyFloorKeys.下階_該当なし)
                        Case 3
                          wblockKey = DocumentUnitSoundHeavyFloorBlockKeys.下階_最低
                          kaepage = .GetBoolValue(DocumentUnitSoundHeavyFloorKeys.下階_該当なし)
                      End Select

                      r.record(l).該当なし = kaepage

                      ' Every value comes through GetDataKey, which combines the block key with an
                      ' offset key, so one set of offsets serves all four blocks.
                      r.record(l).等級 = .GetIntValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等級))
                      r.record(l).受音室名 = .GetValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.基準_衝撃音対策等級))


                      r.record(l).特認 = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.上階_該当なし))

                      r.record(l).均質単板スラブ = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.下階_該当なし))

                      r.record(l).ボイドスラブ = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_床構造_ボイドスラブ))

                      r.record(l).施工方法_乾式二重_d_i = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_d_i))
                      r.record(l).施工方法_乾式二重_d_ii = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_d_ii))
                      r.record(l).施工方法_直接床構造 = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_直接床構造))
                      r.record(l).施工方法_乾式二重_e_ii = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_ii))
                      r.record(l).施工方法_乾式二重_e_iii = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_iii))
                      r.record(l).施工方法_乾式二重_e_iv = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_iv))
                      r.record(l).施工方法_乾式二重_e_v = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_v))
                      r.record(l).施工方法_乾式二重_e_vi = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_乾式二重_e_vi))

                      r.record(l).施工方法_発泡プラスチック = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_発泡プラスチック))

                      r.record(l).施工方法_その他 = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_その他))

                      r.record(l).施工方法_特別評価方法認定 = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_施工方法_特別評価方法認定))

                      r.record(l).床仕上げ材_告示8_1 = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_告示8_1))
                      r.record(l).床仕上げ材_特別評価方法認定 = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_特別評価方法認定))
                      r.record(l).床仕上げ材_その他 = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_床仕上げ材_その他))

                      r.record(l).等価厚さ1 = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等価厚さ_項目1))

                      r.record(l).等価厚さ2 = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等価厚さ_項目2))

                      r.record(l).等価厚さ3 = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等価厚さ_項目3))

                      r.record(l).等価厚さ4 = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等価厚さ_項目4))

                      r.record(l).等価厚さ5 = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等価厚さ_項目5))

                      r.record(l).等価厚さ6 = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等価厚さ_項目6))

                      r.record(l).等価厚さ7 = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等価厚さ_項目7))

                      r.record(l).等価厚さ8 = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等価厚さ_項目8))

                      r.record(l).等価厚さ9 = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_等価厚さ_項目9))

                      r.record(l).受音室面積1 = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_受音室面積_項目1))
                      r.record(l).受音室面積2 = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_受音室面積_項目2))
                      r.record(l).受音室面積3 = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_受音室面積_項目3))
                      r.record(l).受音室面積4 = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_受音室面積_項目4))
                      r.record(l).受音室面積5 = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_受音室面積_項目5))
                      r.record(l).受音室面積6 = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_受音室面積_項目6))
                      r.record(l).受音室面積7 = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_受音室面積_項目7))
                      r.record(l).受音室面積8 = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_受音室面積_項目8))
                      r.record(l).受音室面積9 = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_受音室面積_項目9))
                      r.record(l).受音室面積10 = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_受音室面積_項目10))
                      r.record(l).受音室面積11 = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_受音室面積_項目11))
                      r.record(l).受音室面積12 = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_受音室面積_項目12))
                      r.record(l).端部拘束条件1 = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_端部拘束条件_項目1))
                      r.record(l).端部拘束条件2 = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_端部拘束条件_項目2))
                      r.record(l).端部拘束条件3 = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_端部拘束条件_項目3))
                      r.record(l).端部拘束条件4 = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_端部拘束条件_項目4))
                      r.record(l).端部拘束条件5 = .GetBoolValue(.GetDataKey(wblockKey, DocumentUnitSoundHeavyFloorKeys.Offset_端部拘束条件_項目5))

                    Next

                    ' Pages are kept in the order each group number first appears.
                    paper.Add(r)
                    ' Filled only once, so later groups never change the attached-drawing entries.
                    If result.Count = 0 Then
                      ' The entries always come from the グループ1 description, whichever group is
                      ' being read.
                      Dim wGroupKey As DescriptionGroupKeys = DescriptionGroupKeys.グループ1
                      With .DescriptionDictionary(wGroupKey)
                        ' Each key that is present adds exactly one entry, and an absent key adds
                        ' none, so later entries move to lower indexes. With all seven present,
                        ' indexes 0 to 6 are 仕上表, 平面図, 構造図, 計算書, その他, その他2 and その他3.
                        If .ContainsKey(DescriptionItemKeys.仕上表) Then
                          ' For the first four keys, the stored value is compared to the text
                          ' "True", and the entry is the key's enum name.
                          If .Item(DescriptionItemKeys.仕上表).ToString = "True" Then
                            result.Add(DescriptionItemKeys.仕上表.ToString)
                          Else
                            result.Add("")
                          End If
                        End If
                        If .ContainsKey(DescriptionItemKeys.平面図) Then
                          If .Item(DescriptionItemKeys.平面図).ToString = "True" Then
                            result.Add(DescriptionItemKeys.平面図.ToString)
                          Else
                            result.Add("")
                          End If
                        End If
                        If .ContainsKey(DescriptionItemKeys.構造図) Then
                          If .Item(DescriptionItemKeys.構造図).ToString = "True" Then
                            result.Add(DescriptionItemKeys.構造図.ToString)
                          Else
                            result.Add("")
                          End If
                        End If
                        If .ContainsKey(DescriptionItemKeys.計算書) Then
                          If .Item(DescriptionItemKeys.計算書).ToString = "True" Then
                            result.Add(DescriptionItemKeys.計算書.ToString)
                          Else
                            result.Add("")
                          End If
                        End If
                        If .ContainsKey(DescriptionItemKeys.その他) Then
                          ' A free-text entry is kept when it is non-blank after Trim, but it is
                          ' stored without trimming.
                          If .Item(DescriptionItemKeys.その他).ToString.Trim.Length > 0 Then
                            result.Add(.Item(DescriptionItemKeys.その他).ToString)
                          Else
                            result.Add("")
                          End If
                        End If
                        If .ContainsKey(DescriptionItemKeys.その他2) Then
                          If .Item(DescriptionItemKeys.その他2).ToString.Trim.Length > 0 Then
                            result.Add(.Item(DescriptionItemKeys.その他2).ToString)
                          Else
                            result.Add("")
                          End If
                        End If
                        If .ContainsKey(DescriptionItemKeys.その他3) Then
                          If .Item(DescriptionItemKeys.その他3).ToString.Trim.Length > 0 Then
                            result.Add(.Item(DescriptionItemKeys.その他3).ToString)
                          Else
                            result.Add("")
                          End If
                        End If

                      End With


                    End If
                  End If

                End With

              End If
            End If
          End If
        Next
      Finally
        ' Resets the flag on both normal exit and exception.
        Me._document.UnitSoundHeavyFloor.PrintingFlg = False
      End Try
      outputs = paper
      '出力
      Dim r1 As Integer

      ' One page per collected entry. With no entries, only the header, footer and assessor
      ' setting written above remain.
      For r1 = 0 To outputs.Count - 1

        ' The first entry uses the sheet's current page. Each later page is added here, and the
        ' assessor input check is switched off again for it.
        If r1 > 0 Then
          exSheet.AddPage()
          '添付図書 OFF
          Me.SetAssessorsInputCheck(exSheet, False)

        End If
        With outputs.Item(r1)

          Dim i As Integer
          Dim addrow As Integer
          ' Writes the four blocks. addrow shifts each cell key by 100 per block.
          For i = 0 To 3

            addrow = 0
            Select Case i
              Case 0
                'あらかじめ固定表示

                addrow = 0
                exSheet.SetValue(CInt(CellKeys.ヘッダ１), "（音環境　8-1イ）")

              Case 1
                addrow = 100

              Case 2
                addrow = 200
              Case 3
                addrow = 300

            End Select

            ' Type names, group number and rooms are page-level cells, written only with the first
            ' block.
            If i = 0 Then
              ' タイプ名
              exSheet.SetValue(CInt(CellKeys.タイプ名), .TypeAlls)
              'グループカウント
              exSheet.SetValue(CInt(CellKeys.グループカウント), .GroupNumber)
              ' 住戸番号
              exSheet.SetValue(CInt(CellKeys.住戸番号), .RoomAlls)

              ' 該当なし is written only for blocks 0 and 2, at cells 1100 and 1300. Each pair of
              ' blocks shares one floor flag.
              exSheet.SetValue(CInt(CellKeys.該当なし), If(.record(i).該当なし = True, "■", "□"))

            ElseIf i = 2 Then
              exSheet.SetValue(CInt(CellKeys.該当なし + addrow), If(.record(i).該当なし = True, "■", "□"))
            End If

            ' The grade is printed only for the values 1 to 5. Any other value, including 0,
            ' leaves the cell blank.
            Select Case .record(i).等級
              Case 1, 2, 3, 4, 5
                exSheet.SetValue(CInt(CellKeys.等級5 + addrow), .record(i).等級.ToString)
              Case Else
                exSheet.SetValue(CInt(CellKeys.等級5 + addrow), "")
            End Select
            ' 受音室名
            exSheet.SetValue(CInt(CellKeys.受音室名 + addrow), .record(i).受音室名)
            ' 特認
            exSheet.SetValue(CInt(CellKeys.特認 + addrow), If(.record(i).特認 = True, "■", "□"))
            ' 施工方法
            exSheet.SetValue(CInt(CellKeys.均質単板スラブ + addrow), If(.record(i).均質単板スラブ = True, "■", "□"))
            exSheet.SetValue(CInt(CellKeys.ボイドスラブ + addrow), If(.record(i).ボイドスラブ = True, "■", "□"))

            exSheet.SetValue(CInt(CellKeys.施工方法_乾式二重_d_i + addrow), If(.record(i).施工方法_乾式二重_d_i = True, "■", "□"))
            exSheet.SetValue(CInt(CellKeys.施工方法_乾式二重_d_ii + addrow), If(.record(i).施工方法_乾式二重_d_ii = True, "■", "□"))
            exSheet.SetValue(CInt(CellKeys.施工方法_直接床構造 + addrow), If(.record(i).施工方法_直接床構造 = True, "■", "□"))
            exSheet.SetValue(CInt(CellKeys.施工方法_乾式二重_e_ii + addrow), If(.record(i).施工方法_乾式二重_e_ii = True, "■", "□"))
            exSheet.SetValue(CInt(CellKeys.施工方法_乾式二重_e_iii + addrow), If(.record(i).施工方法_乾式二重_e_iii = True, "■", "□"))
            exSheet.SetValue(CInt(CellKeys.施工方法_乾式二重_e_iv + addrow), If(.record(i).施工方法_乾式二重_e_iv = True, "■", "□"))
            exSheet.SetValue(CInt(CellKeys.施工方法_乾式二重_e_v + addrow), If(.record(i).施工方法_乾式二重_e_v = True, "■", "□"))
            exSheet.SetValue(CInt(CellKeys.施工方法_乾式二重_e_vi + addrow), If(.record(i).施工方法_乾式二重_e_vi = True, "■", "□"))

            exSheet.SetValue(CInt(CellKeys.施工方法_発泡プラスチック + addrow), If(.record(i).施工方法_発泡プラスチック = True, "■", "□"))

            ' その他
            exSheet.SetValue(CInt(CellKeys.施工方法_その他 + addrow), If(.record(i).施工方法_その他 = True, "■", "□"))
            ' 特認
            exSheet.SetValue(CInt(CellKeys.施工方法_特任 + addrow), If(.record(i).施工方法_特別評価方法認定 = True, "■", "□"))

            ' 床仕上げ材
            exSheet.SetValue(CInt(CellKeys.床仕上げ材_告示8_1 + addrow), If(.record(i).床仕上げ材_告示8_1 = True, "■", "□"))

            exSheet.SetValue(CInt(CellKeys.床仕上げ材_特別評価方法認定 + addrow), If(.record(i).床仕上げ材_特別評価方法認定 = True, "■", "□"))
            exSheet.SetValue(CInt(CellKeys.床仕上げ材_その他 + addrow), If(.record(i).床仕上げ材_その他 = True, "■", "□"))

            ' The slab type decides which thickness and area cells the positional items mark.
            If .record(i).均質単板スラブ = True Then

              ' Homogeneous slab: items 1 to 9 mark 150 to 230mm in order. The 240 to 280mm cells
              ' are always □.
              exSheet.SetValue(CInt(CellKeys.等価厚さ_150mm + addrow), If(.record(i).等価厚さ1 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.等価厚さ_160mm + addrow), If(.record(i).等価厚さ2 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.等価厚さ_170mm + addrow), If(.record(i).等価厚さ3 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.等価厚さ_180mm + addrow), If(.record(i).等価厚さ4 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.等価厚さ_190mm + addrow), If(.record(i).等価厚さ5 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.等価厚さ_200mm + addrow), If(.record(i).等価厚さ6 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.等価厚さ_210mm + addrow), If(.record(i).等価厚さ7 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.等価厚さ_220mm + addrow), If(.record(i).等価厚さ8 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.等価厚さ_230mm + addrow), If(.record(i).等価厚さ9 = True, "■", "□"))

              exSheet.SetValue(CInt(CellKeys.等価厚さ_240mm + addrow), "□")
              exSheet.SetValue(CInt(CellKeys.等価厚さ_250mm + addrow), "□")
              exSheet.SetValue(CInt(CellKeys.等価厚さ_260mm + addrow), "□")
              exSheet.SetValue(CInt(CellKeys.等価厚さ_270mm + addrow), "□")
              exSheet.SetValue(CInt(CellKeys.等価厚さ_280mm + addrow), "□")

              ' Areas for this slab: items 1 to 9 mark 8, 10, 11, 12, 13, 15, 16, 17 and 21m2.
              ' Items 10 to 12 mark 20, 25 and 22m2. The 26, 18 and 19m2 cells are always □.
              exSheet.SetValue(CInt(CellKeys.受音室面積_8m2 + addrow), If(.record(i).受音室面積1 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.受音室面積_10m2 + addrow), If(.record(i).受音室面積2 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.受音室面積_11m2 + addrow), If(.record(i).受音室面積3 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.受音室面積_12m2 + addrow), If(.record(i).受音室面積4 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.受音室面積_13m2 + addrow), If(.record(i).受音室面積5 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.受音室面積_15m2 + addrow), If(.record(i).受音室面積6 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.受音室面積_16m2 + addrow), If(.record(i).受音室面積7 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.受音室面積_17m2 + addrow), If(.record(i).受音室面積8 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.受音室面積_21m2 + addrow), If(.record(i).受音室面積9 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.受音室面積_26m2 + addrow), "□")

              exSheet.SetValue(CInt(CellKeys.受音室面積_20m2 + addrow), If(.record(i).受音室面積10 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.受音室面積_25m2 + addrow), If(.record(i).受音室面積11 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.受音室面積_22m2 + addrow), If(.record(i).受音室面積12 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.受音室面積_18m2 + addrow), "□")
              exSheet.SetValue(CInt(CellKeys.受音室面積_19m2 + addrow), "□")
            Else
              ' Other slab: the 150 to 190mm cells are always □. Items 8 and 9 mark 200 and 210mm,
              ' and items 1 to 7 mark 220 to 280mm. Example: 等価厚さ1 True gives ■ at 220mm.
              exSheet.SetValue(CInt(CellKeys.等価厚さ_150mm + addrow), "□")
              exSheet.SetValue(CInt(CellKeys.等価厚さ_160mm + addrow), "□")
              exSheet.SetValue(CInt(CellKeys.等価厚さ_170mm + addrow), "□")
              exSheet.SetValue(CInt(CellKeys.等価厚さ_180mm + addrow), "□")
              exSheet.SetValue(CInt(CellKeys.等価厚さ_190mm + addrow), "□")
              exSheet.SetValue(CInt(CellKeys.等価厚さ_200mm + addrow), If(.record(i).等価厚さ8 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.等価厚さ_210mm + addrow), If(.record(i).等価厚さ9 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.等価厚さ_220mm + addrow), If(.record(i).等価厚さ1 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.等価厚さ_230mm + addrow), If(.record(i).等価厚さ2 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.等価厚さ_240mm + addrow), If(.record(i).等価厚さ3 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.等価厚さ_250mm + addrow), If(.record(i).等価厚さ4 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.等価厚さ_260mm + addrow), If(.record(i).等価厚さ5 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.等価厚さ_270mm + addrow), If(.record(i).等価厚さ6 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.等価厚さ_280mm + addrow), If(.record(i).等価厚さ7 = True, "■", "□"))

              ' Areas for this slab: items 1 to 3 mark 11 to 13m2, 4 marks 16, 5 marks 21, 6 marks
              ' 26, 7 marks 8, 8 and 9 mark 18 and 19, and 10 marks 25. The 10, 15, 17, 20 and
              ' 22m2 cells are always □.
              exSheet.SetValue(CInt(CellKeys.受音室面積_10m2 + addrow), "□")
              exSheet.SetValue(CInt(CellKeys.受音室面積_11m2 + addrow), If(.record(i).受音室面積1 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.受音室面積_12m2 + addrow), If(.record(i).受音室面積2 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.受音室面積_13m2 + addrow), If(.record(i).受音室面積3 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.受音室面積_15m2 + addrow), "□")
              exSheet.SetValue(CInt(CellKeys.受音室面積_16m2 + addrow), If(.record(i).受音室面積4 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.受音室面積_17m2 + addrow), "□")
              exSheet.SetValue(CInt(CellKeys.受音室面積_21m2 + addrow), If(.record(i).受音室面積5 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.受音室面積_26m2 + addrow), If(.record(i).受音室面積6 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.受音室面積_8m2 + addrow), If(.record(i).受音室面積7 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.受音室面積_18m2 + addrow), If(.record(i).受音室面積8 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.受音室面積_19m2 + addrow), If(.record(i).受音室面積9 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.受音室面積_25m2 + addrow), If(.record(i).受音室面積10 = True, "■", "□"))
              exSheet.SetValue(CInt(CellKeys.受音室面積_20m2 + addrow), "□")
              exSheet.SetValue(CInt(CellKeys.受音室面積_22m2 + addrow), "□")
            End If
            ' ___________端部拘束
            exSheet.SetValue(CInt(CellKeys.端部拘束条件1 + addrow), If(.record(i).端部拘束条件1 = True, "■", "□"))
            exSheet.SetValue(CInt(CellKeys.端部拘束条件2 + addrow), If(.record(i).端部拘束条件2 = True, "■", "□"))
            exSheet.SetValue(CInt(CellKeys.端部拘束条件3 + addrow), If(.record(i).端部拘束条件3 = True, "■", "□"))
            exSheet.SetValue(CInt(CellKeys.端部拘束条件4 + addrow), If(.record(i).端部拘束条件4 = True, "■", "□"))
            exSheet.SetValue(CInt(CellKeys.端部拘束条件5 + addrow), If(.record(i).端部拘束条件5 = True, "■", "□"))

            ' The attached-drawing entries are written once per page, with the first block.
            If i = 0 Then
              Dim o2 As Integer
              For o2 = 0 To result.Count - 1
                ' Index 6, which is その他3 when all seven keys are present, gets ■ or a blank rather
                ' than □. Its text is also written through the SetValue overload that takes 記載図書,
                ' the index and 2.
                If o2 = 6 Then
                  exSheet.SetValue(CInt(CellKeys.記載図書 + o2), If(result.Item(o2).Length > 0, "■", ""))
                  exSheet.SetValue(CellKeys.記載図書, o2, 2, result.Item(o2))

                Else
                  ' Cells 1990 plus the index get ■ for a non-empty entry and □ otherwise. Indexes
                  ' 4 and 5 also have their text written through the same three-argument overload.
                  exSheet.SetValue(CInt(CellKeys.記載図書 + o2), If(result.Item(o2).Length > 0, "■", "□"))
                  If o2 > 3 Then
                    exSheet.SetValue(CellKeys.記載図書, o2, 2, result.Item(o2))
                  End If

                End If

              Next

            End If
          Next
        End With
      Next

      ' Returns True whether or not any page was written.
      Return True
    End Function

    ''' <summary>
    ''' Applies the parent book's paper size to the worksheet. No cell values are written here.
    ''' </summary>
    Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)
      '用紙設定を行う。
      Me.SetPaperSize(workSheet, Me.BookBase.PaperSizeName)

    End Sub

#End Region

  End Class

End Namespace
