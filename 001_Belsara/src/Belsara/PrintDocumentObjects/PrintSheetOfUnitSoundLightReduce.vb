' Builds the printed sheet of lightweight floor impact sound reduction grades for units.
' UpdateVirtualExcelSheet walks the floor-sound document's groups and collects one data entry per
' arranged group number into a work list. It then writes each entry onto its own page of the
' virtual sheet. A group whose number already has an entry only extends that entry's room and type
' lists; a new entry is made only when the standard reduction flag is set, and it carries four
' cards read from the upper-floor and lower-floor highest and lowest blocks. The document's
' PrintingFlg is held True for the whole collection pass and reset in a Finally block.
Imports Belsara.DocumentObjects

Namespace Belsara.PrintDocumentObjects

#Region " 専有部-性能表示事項調書-音・光に関する性能 軽量床衝撃音レベル低減量最終等級(様式A-4(2))シートクラス "

  '######################################################################
  ' 専有部-性能表示事項調書-音・光に関する性能 軽量床衝撃音レベル低減量最終等級(様式A-4(2))シートクラス
  '######################################################################
  <Serializable()> _
  Public Class PrintSheetOfUnitSoundLightReduce
    Inherits PrintSheetBase

#Region " データ定義 "
    ''' <summary>
    ''' Cell keys of the sheet template. Keys 1100 to 1163 describe the first card; the card with
    ''' index n uses the same key plus n*100, so card 3's 構造区分4_特認 is 1163 + 300 = 1463. 記載図書 at
    ''' 1990 is the base of the referenced-document boxes, offset by the item index up to 1996.
    ''' </summary>
    Private Enum CellKeys

      タイプ名 = 1000
      グループカウント
      住戸番号

      該当なし = 1100  '○

      等級30 = 1110

      '' 床構造区分
      受音室名 = 1120  '○
      構造区分1 = 1130
      構造区分1_告示 = 1131
      構造区分1_試験 = 1132
      構造区分1_特認 = 1133
      構造区分2 = 1140
      構造区分2_告示 = 1141
      構造区分2_試験 = 1142
      構造区分2_特認 = 1143
      構造区分3 = 1150
      構造区分3_告示 = 1151
      構造区分3_試験 = 1152
      構造区分3_特認 = 1153
      構造区分4 = 1160
      構造区分4_告示 = 1161
      構造区分4_試験 = 1162
      構造区分4_特認 = 1163

      記載図書 = 1990

    End Enum

    ''' <summary>
    ''' One card of the form: the no-applicable flag, the grade, the receiving room name and, for
    ''' each of four floor structure categories, its own check plus three sub-checks, all printed as
    ''' ■ or □.
    ''' </summary>
    Private Structure card

      Public 該当なし As Boolean '該当なし
      Public 等級 As Integer '等級30
      Public 受音室名 As String

      Public 構造区分1 As Boolean '床構造区分1
      Public 構造区分1_告示 As Boolean
      Public 構造区分1_試験 As Boolean
      Public 構造区分1_特認 As Boolean

      Public 構造区分2 As Boolean '床構造区分2
      Public 構造区分2_告示 As Boolean
      Public 構造区分2_試験 As Boolean
      Public 構造区分2_特認 As Boolean

      Public 構造区分3 As Boolean '床構造区分3
      Public 構造区分3_告示 As Boolean
      Public 構造区分3_試験 As Boolean
      Public 構造区分3_特認 As Boolean

      Public 構造区分4 As Boolean '床構造区分4
      Public 構造区分4_告示 As Boolean
      Public 構造区分4_試験 As Boolean
      Public 構造区分4_特認 As Boolean

    End Structure


    ''' <summary>
    ''' One output page. record holds four cards in fixed order: upper-floor highest, upper-floor
    ''' lowest, lower-floor highest, lower-floor lowest.
    ''' </summary>
    Private Structure data

      ''' <summary>
      ''' Comma-separated plan type names of the units merged into this entry.
      ''' </summary>
      Public TypeAlls As String
      ''' <summary>
      ''' Comma-separated unit texts of every group merged into this entry, in visiting order.
      ''' </summary>
      Public RoomAlls As String

      ''' <summary>
      ''' Arranged group number; at most one entry per number is kept in the work list, so it
      ''' identifies a page.
      ''' </summary>
      Public GroupNumber As Integer

      Public record() As card

    End Structure

#End Region

    ''' <summary>
    ''' Owning print document passed to the constructor, returned by BookBase.
    ''' </summary>
    Private _parentBookObject As PrintDocumentBase

#Region " メソッド "

    Public Sub New(ByVal printDocumentOfUnit As PrintDocumentBase, ByVal pageNumber As PageNumber)

      MyBase.New(printDocumentOfUnit, pageNumber)

      ' Kept separately so BookBase can return the same document given to the base constructor.
      _parentBookObject = printDocumentOfUnit

    End Sub

#End Region

#Region " プロパティ定義 "

    Public Overrides ReadOnly Property BookBase() As PrintDocumentBase

      Get
        Return _parentBookObject
      End Get

    End Property

    Public Overrides ReadOnly Property SheetName() As String

      Get
        Return "軽量床衝撃音レベル低減量"

      End Get

    End Property

#End Region

#Region " イベントメソッド "

    ''' <summary>
    ''' Runs in two passes: collect entries into WorkList, then print each entry on its own page.
    ''' Returns True whenever both passes complete, even when no entry was collected.
    ''' </summary>
    Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

      HeaderFooterWrite(exSheet)

      '表示・印字についてのチェックを削除
      SetAssessorsInputCheck(exSheet, False)

      '===================================================

      Dim WorkList As List(Of data) '並べ替え用
      Dim PrintFlg As Boolean = False '印刷フラグ

      ' Referenced-document slots, filled from description group 1 while the list is still empty.
      ' When all keys exist, indices 0 to 3 hold an item name or "", and indices 4 to 6 hold free
      ' text or "". A missing key adds no slot, so later indices shift.
      Dim AddFurnitureText As List(Of String)

      Dim tempp As List(Of data)

      Dim RecListText As String
      Dim ArrangedGroupNumber As Integer = 0 '連番

      'READ
      RecListText = ""

      WorkList = New List(Of data)

      tempp = New List(Of data)
      '-----ここから各軽量床衝撃音レベル低減量データ収集用記憶変数

      AddFurnitureText = New List(Of String) '付加項目帳票出力
      '-----ここまで各軽量床衝撃音レベル低減量データ収集用記憶変数

      _document.UnitSoundLightFloor.PrintingFlg = True
      ' The Try ensures PrintingFlg goes back to False even if reading a group throws.
      Try

        For Each group As Belsara.DocumentObjects.Group In _document.UnitSoundLightFloor.Groups
          ' Activate comes before any read of this group.
          group.Activate()

          '2008推進における　外部承認済み住戸チェック
          Dim check As Boolean = True
          ' In change mode a group is printed only if at least one of its units has the same Text
          ' as the CurrentRoom of some ModifyRoom. For example, units 101 and 102 pass when one
          ' ModifyRoom's CurrentRoom text is "102". Other modes keep check True.
          If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
            '新規において設定値が旧だったものについては
            check = False
            For Each r As ZALLALOR.DiagramRoom In group.UnitList

              For Each mr As Belsara.DocumentObjects.ModifyRoom In _document.ModifyRooms '作成用一時領域

                ' ModifyRooms without a current room are skipped, so the Text comparison never
                ' reads Nothing.
                If mr.CurrentRoom IsNot Nothing Then
                  If r.Text = mr.CurrentRoom.Text Then
                    check = True
                    Exit For
                  End If
                End If

              Next

            Next
          End If

          If check = True Then
            Dim IsMultiple As Boolean = False '複数記入のフラグ
            ' Finds whether an entry for this arranged group number already exists; a later group
            ' with the same number is merged instead of getting its own page.
            If WorkList.Count > 0 Then
              For DataReadIndex As Integer = 0 To WorkList.Count - 1
                If WorkList(DataReadIndex).GroupNumber = group.ArrangedGroupNumber Then
                  IsMultiple = True
                End If
                If IsMultiple = True Then Exit For
                '複数記入の場合にはデータを合成する

              Next
            End If

            ' Merging: the matching entry is copied out, its room and type lists are extended, and
            ' the copy is written back.
            If IsMultiple = True Then
              '複数記入時の処理で統合を行う
              For DataReadIndex As Integer = 0 To WorkList.Count - 1
                Dim WorkData As data
                If WorkList(DataReadIndex).GroupNumber = group.ArrangedGroupNumber Then
                  WorkData = WorkList(DataReadIndex)

                  ' Per-unit slots for this group's types. A slot stays "" when its type already
                  ' appears in an earlier slot of this group, so each type is appended once per
                  ' merge.
                  Dim WorkArray(group.UnitList.Count - 1) As String

                  For Rocount As Integer = 0 To group.UnitList.Count - 1
                    WorkArray(Rocount) = ""
                  Next

                  ' Each unit's Text is also appended to RoomAlls with a leading comma. For
                  ' example, "101,102" merged with units 201 and 202 becomes "101,102,201,202".
                  For GroupIndex As Integer = 0 To group.UnitList.Count - 1
                    ' Slot 0 is always "" at this point, so the first unit's type is always taken.
                    If GroupIndex = 0 AndAlso WorkArray(0).Length = 0 Then
                      WorkArray(GroupIndex) = group.UnitList(GroupIndex).PlanTypeName
                    Else
                      Dim AlreadyWrite As Boolean = False
                      For Each WorkTxt As String In WorkArray
                        If WorkTxt = group.UnitList(GroupIndex).PlanTypeName Then
                          AlreadyWrite = True
                          Exit For
                        End If

                      Next
                      If AlreadyWrite = False Then
                        WorkArray(GroupIndex) = group.UnitList(GroupIndex).PlanTypeName
                      Else
                        WorkArray(GroupIndex) = ""
                      End If

                    End If
                    'RoomAllsとTypeAllsを逐一調合すること
                    WorkData.RoomAlls = WorkData.RoomAlls & "," & group.UnitList(GroupIndex).Text

                  Next

                  ' Non-empty slots extend TypeAlls; for example, units typed A, A, B add ",A,B".
                  For Each WorkTyp As String In WorkArray
                    If WorkTyp.Length > 0 Then WorkData.TypeAlls = WorkData.TypeAlls & "," & WorkTyp

                  Next

                  ' data is a Structure, so WorkData is a copy; without replacing the list element
                  ' the merged lists would be lost.
                  WorkList.RemoveAt(DataReadIndex)
                  WorkList.Insert(DataReadIndex, WorkData)
                  ' Only the first matching entry is updated.
                  Exit For
                End If
              Next

            Else
              '個別仕上の場合の軽量床衝撃音レベル低減量は
              'メモリにあるため　バインドは古い方である必要
              '新規適用項目

              Dim BHS As DocumentUnitSoundLightFloor = group.Document.UnitSoundLightFloor

              ' Later groups reuse the same list, so every page prints the same referenced
              ' documents.
              If AddFurnitureText.Count = 0 Then
                '参照のつど、必ず取得対象の説明グループをセットし
                Dim TargetGroup As DescriptionGroupKeys = DescriptionGroupKeys.グループ1
                ' Always reads description group 1, whatever group is being processed.
                With BHS(TargetGroup)
                  ' Each of the four document items becomes its enum name when stored as "True",
                  ' otherwise ""; either way a slot is added when the key exists.
                  If .ContainsKey(DescriptionItemKeys.仕上表) Then
                    If .Item(DescriptionItemKeys.仕上表).ToString = "True" Then
                      AddFurnitureText.Add(DescriptionItemKeys.仕上表.ToString)
                    Else
                      AddFurnitureText.Add("")
                    End If
                  End If
                  If .ContainsKey(DescriptionItemKeys.平面図) Then
                    If .Item(DescriptionItemKeys.平面図).ToString = "True" Then
                      AddFurnitureText.Add(DescriptionItemKeys.平面図.ToString)
                    Else
                      AddFurnitureText.Add("")
                    End If
                  End If
                  If .ContainsKey(DescriptionItemKeys.構造図) Then
                    If .Item(DescriptionItemKeys.構造図).ToString = "True" Then
                      AddFurnitureText.Add(DescriptionItemKeys.構造図.ToString)
                    Else
                      AddFurnitureText.Add("")
                    End If
                  End If
                  If .ContainsKey(DescriptionItemKeys.計算書) Then
                    If .Item(DescriptionItemKeys.計算書).ToString = "True" Then
                      AddFurnitureText.Add(DescriptionItemKeys.計算書.ToString)
                    Else
                      AddFurnitureText.Add("")
                    End If
                  End If
                  ' Each of the three free-text items keeps its text when it is non-blank after
                  ' trimming, otherwise "".
                  If .ContainsKey(DescriptionItemKeys.その他) Then
                    If .Item(DescriptionItemKeys.その他).ToString.Trim.Length > 0 Then
                      AddFurnitureText.Add(.Item(DescriptionItemKeys.その他).ToString)
                    Else
                      AddFurnitureText.Add("")
                    End If
                  End If
                  If .ContainsKey(DescriptionItemKeys.その他2) Then
                    If .Item(DescriptionItemKeys.その他2).ToString.Trim.Length > 0 Then
                      AddFurnitureText.Add(.Item(DescriptionItemKeys.その他2).ToString)
                    Else
                      AddFurnitureText.Add("")
                    End If
                  End If
                  If .ContainsKey(DescriptionItemKeys.その他3) Then
                    If .Item(DescriptionItemKeys.その他3).ToString.Trim.Length > 0 Then
                      AddFurnitureText.Add(.Item(DescriptionItemKeys.その他3).ToString)
                    Else
                      AddFurnitureText.Add("")
                    End If
                  End If
                End With
              End If

              '' グループ毎表示
              '' Notation of same group
              Dim ShareStructure As Boolean = BHS.GetBoolValue _
                          (DocumentUnitSoundLightFloorKeys.基準_衝撃音レベル低減量)
              '使うグループが基準 を利用している場合には一つ目のグルー名にバインド
              If ShareStructure Then
                ' A new entry is made only when the standard reduction flag is set; a group
                ' without it, and without an existing entry, is not printed.
                Dim NewData As New data
                ReDim NewData.record(3)

                NewData.GroupNumber = group.ArrangedGroupNumber

                NewData.TypeAlls = ""
                NewData.RoomAlls = "" '初期化

                For GroupIndex As Integer = 0 To group.UnitList.Count - 1

                  If NewData.TypeAlls.Length = 0 Then
                    NewData.TypeAlls = group.UnitList(GroupIndex).PlanTypeName
                  Else
                    ' A type already in the accumulated list is skipped. For example, units typed
                    ' A, A, B, A give "A,B".
                    NewData.TypeAlls = NewData.TypeAlls & If(Array.IndexOf(NewData.TypeAlls.Split(","c), group.UnitList(GroupIndex).PlanTypeName) >= 0, "", "," & group.UnitList(GroupIndex).PlanTypeName)
                  End If
                  'RoomAllsとTypeAllsを逐一調合すること
                  NewData.RoomAlls = NewData.RoomAlls & If(NewData.RoomAlls.Length = 0, group.UnitList(GroupIndex).Text, "," & group.UnitList(GroupIndex).Text)

                Next
                Dim DataStep As Integer '値のインスタンシエート
                Dim TmpBool As Boolean
                ' DataStep 0 and 1 take the upper-floor no-applicable flag, and 2 and 3 the
                ' lower-floor one.
                For DataStep = 0 To 3
                  Dim DKey As DocumentUnitSoundLightFloorBlockKeys
                  Select Case DataStep
                    Case 0
                      DKey = DocumentUnitSoundLightFloorBlockKeys.上階_最高
                      TmpBool = BHS.GetBoolValue(DocumentUnitSoundLightFloorKeys.上階_該当なし)
                    Case 1
                      DKey = DocumentUnitSoundLightFloorBlockKeys.上階_最低
                      TmpBool = BHS.GetBoolValue(DocumentUnitSoundLightFloorKeys.上階_該当なし)
                    Case 2
                      DKey = DocumentUnitSoundLightFloorBlockKeys.下階_最高
                      TmpBool = BHS.GetBoolValue(DocumentUnitSoundLightFloorKeys.下階_該当なし)
                    Case 3
                      DKey = DocumentUnitSoundLightFloorBlockKeys.下階_最低
                      TmpBool = BHS.GetBoolValue(DocumentUnitSoundLightFloorKeys.下階_該当なし)

                  End Select

                  NewData.record(DataStep).該当なし = TmpBool
                  ' Each field is read at the block key combined with a field offset through
                  ' GetDataKey, so the same offsets serve all four blocks.
                  NewData.record(DataStep).等級 = BHS.GetIntValue(BHS.GetDataKey(DKey, DocumentUnitSoundLightFloorKeys.Offset_等級))
                  ' The room name is read as a string from the 基準_衝撃音対策等級 offset of the block.
                  NewData.record(DataStep).受音室名 = BHS.GetValue(BHS.GetDataKey(DKey, DocumentUnitSoundLightFloorKeys.基準_衝撃音対策等級))
                  NewData.record(DataStep).構造区分1 = BHS.GetBoolValue(BHS.GetDataKey(DKey, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分1))
                  NewData.record(DataStep).構造区分1_告示 = BHS.GetBoolValue(BHS.GetDataKey(DKey, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分1_告示))
                  NewData.record(DataStep).構造区分1_試験 = BHS.GetBoolValue(BHS.GetDataKey(DKey, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分1_試験))
                  NewData.record(DataStep).構造区分1_特認 = BHS.GetBoolValue(BHS.GetDataKey(DKey, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分1_特認))

                  NewData.record(DataStep).構造区分2 = BHS.GetBoolValue(BHS.GetDataKey(DKey, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分2))
                  NewData.record(DataStep).構造区分2_告示 = BHS.GetBoolValue(BHS.GetDataKey(DKey, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分2_告示))
                  NewData.record(DataStep).構造区分2_試験 = BHS.GetBoolValue(BHS.GetDataKey(DKey, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分2_試験))
                  NewData.record(DataStep).構造区分2_特認 = BHS.GetBoolValue(BHS.GetDataKey(DKey, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分2_特認))

                  NewData.record(DataStep).構造区分3 = BHS.GetBoolValue(BHS.GetDataKey(DKey, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分3))
                  NewData.record(DataStep).構造区分3_告示 = BHS.GetBoolValue(BHS.GetDataKey(DKey, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分3_告示))
                  NewData.record(DataStep).構造区分3_試験 = BHS.GetBoolValue(BHS.GetDataKey(DKey, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分3_試験))
                  NewData.record(DataStep).構造区分3_特認 = BHS.GetBoolValue(BHS.GetDataKey(DKey, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分3_特認))

                  NewData.record(DataStep).構造区分4 = BHS.GetBoolValue(BHS.GetDataKey(DKey, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分4))
                  NewData.record(DataStep).構造区分4_告示 = BHS.GetBoolValue(BHS.GetDataKey(DKey, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分4_告示))
                  NewData.record(DataStep).構造区分4_試験 = BHS.GetBoolValue(BHS.GetDataKey(DKey, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分4_試験))
                  NewData.record(DataStep).構造区分4_特認 = BHS.GetBoolValue(BHS.GetDataKey(DKey, DocumentUnitSoundLightFloorKeys.Offset_床仕上げ_構造区分4_特認))

                Next
                WorkList.Add(NewData)
              End If
              '一時処理が終わったので解放
              BHS = Nothing

            End If

          End If
        Next
      Finally
        ' Reset in Finally so the flag does not stay set after the collection pass.
        _document.UnitSoundLightFloor.PrintingFlg = False
      End Try

      '' デフォルト＆０項目統一のリストを描画用リストにする
      '並べ替え
      tempp = WorkList


      ''' 1行目
      ''' ① グループ1と記載されたもの⇒ Noとタイプ名を一度だけ書き、大部分は殆ど一緒と考えた処理
      ''' ② それ以降　① ＋ 次に登場するもの（グループ1以外のもの）
      ''リストの項目数分ループ
      For ListCount As Integer = 0 To tempp.Count - 1
        ' The first entry is written on the current page; each later one adds a page and clears
        ' the assessor check on it, as was done for the first.
        If ListCount > 0 Then
          exSheet.AddPage()
          SetAssessorsInputCheck(exSheet, False)
        End If
        Dim printData As data = tempp(ListCount)
        For RecIndex As Integer = 0 To 3

          ' Offset of 100 per card, matching the CellKeys layout; for example, card 2 writes 該当なし
          ' to 1300.
          Dim Rowindex As Integer = 0
          Select Case RecIndex
            Case 1
              Rowindex = 100
            Case 2
              Rowindex = 200
            Case 3
              Rowindex = 300
          End Select

          ' Type, group number and room lists are written once per page, with the first card.
          If RecIndex = 0 Then
            exSheet.SetValue(CellKeys.タイプ名, printData.TypeAlls)
            exSheet.SetValue(CellKeys.グループカウント, printData.GroupNumber)
            exSheet.SetValue(CellKeys.住戸番号, printData.RoomAlls)
            exSheet.SetValue(CellKeys.該当なし, If(printData.record(RecIndex).該当なし = True, "■", "□"))
          ElseIf RecIndex = 2 Then
            ' Only cards 0 and 2 get a 該当なし box, since cards 1 and 3 carry the same upper or lower
            ' flag.
            exSheet.SetValue(CellKeys.該当なし + Rowindex, If(printData.record(RecIndex).該当なし = True, "■", "□"))
          End If
          ' Grades 15, 20, 25 and 30 print as the number. Any other grade, including 0, prints
          ' "他", unless 該当なし is set, which leaves the cell blank. For example, grade 0 on card 1
          ' with 該当なし False writes "他" to 1210.
          Select Case CInt(printData.record(RecIndex).等級)
            Case 15, 20, 25, 30
              exSheet.SetValue(CellKeys.等級30 + Rowindex, printData.record(RecIndex).等級.ToString)
            Case Else
              exSheet.SetValue(CellKeys.等級30 + Rowindex, If(printData.record(RecIndex).該当なし = True, "", "他"))
          End Select


          exSheet.SetValue(CellKeys.受音室名 + Rowindex, printData.record(RecIndex).受音室名)

          ' Each structure check prints as ■ when set and □ otherwise, at the card's offset.
          exSheet.SetValue(CellKeys.構造区分1 + Rowindex, If(printData.record(RecIndex).構造区分1 = True, "■", "□"))
          exSheet.SetValue(CellKeys.構造区分1_告示 + Rowindex, If(printData.record(RecIndex).構造区分1_告示 = True, "■", "□"))
          exSheet.SetValue(CellKeys.構造区分1_試験 + Rowindex, If(printData.record(RecIndex).構造区分1_試験 = True, "■", "□"))
          exSheet.SetValue(CellKeys.構造区分1_特認 + Rowindex, If(printData.record(RecIndex).構造区分1_特認 = True, "■", "□"))


          exSheet.SetValue(CellKeys.構造区分2 + Rowindex, If(printData.record(RecIndex).構造区分2 = True, "■", "□"))
          exSheet.SetValue(CellKeys.構造区分2_告示 + Rowindex, If(printData.record(RecIndex).構造区分2_告示 = True, "■", "□"))
          exSheet.SetValue(CellKeys.構造区分2_試験 + Rowindex, If(printData.record(RecIndex).構造区分2_試験 = True, "■", "□"))
          exSheet.SetValue(CellKeys.構造区分2_特認 + Rowindex, If(printData.record(RecIndex).構造区分2_特認 = True, "■", "□"))

          exSheet.SetValue(CellKeys.構造区分3 + Rowindex, If(printData.record(RecIndex).構造区分3 = True, "■", "□"))
          exSheet.SetValue(CellKeys.構造区分3_告示 + Rowindex, If(printData.record(RecIndex).構造区分3_告示 = True, "■", "□"))
          exSheet.SetValue(CellKeys.構造区分3_試験 + Rowindex, If(printData.record(RecIndex).構造区分3_試験 = True, "■", "□"))
          exSheet.SetValue(CellKeys.構造区分3_特認 + Rowindex, If(printData.record(RecIndex).構造区分3_特認 = True, "■", "□"))


          exSheet.SetValue(CellKeys.構造区分4 + Rowindex, If(printData.record(RecIndex).構造区分4 = True, "■", "□"))
          exSheet.SetValue(CellKeys.構造区分4_告示 + Rowindex, If(printData.record(RecIndex).構造区分4_告示 = True, "■", "□"))
          exSheet.SetValue(CellKeys.構造区分4_試験 + Rowindex, If(printData.record(RecIndex).構造区分4_試験 = True, "■", "□"))
          exSheet.SetValue(CellKeys.構造区分4_特認 + Rowindex, If(printData.record(RecIndex).構造区分4_特認 = True, "■", "□"))

          '固有データリスト抽出
          If RecIndex = 0 Then
            ' Referenced-document boxes are written once per page, with the first card, at 1990
            ' plus the slot index.
            For LoopIndex As Integer = 0 To AddFurnitureText.Count - 1

              Select Case LoopIndex
                Case 6
                  ' Index 6 leaves the box blank instead of □ when its text is empty. It also
                  ' writes the text itself through the overload taking the index and 2.
                  exSheet.SetValue(CellKeys.記載図書 + LoopIndex, If(AddFurnitureText(LoopIndex).Length > 0, "■", ""))
                  exSheet.SetValue(CellKeys.記載図書, LoopIndex, 2, AddFurnitureText(LoopIndex))
                Case Else
                  exSheet.SetValue(CellKeys.記載図書 + LoopIndex, If(AddFurnitureText(LoopIndex).Length > 0, "■", "□"))
                  ' Indices 4 and 5 also write their text, as index 6 does; indices 0 to 3 only
                  ' show the box.
                  If LoopIndex > 3 Then
                    exSheet.SetValue(CellKeys.記載図書, LoopIndex, 2, AddFurnitureText(LoopIndex))

                  End If
              End Select
            Next
          End If
        Next

      Next
      Return True

    End Function

    Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)

      ' Only the paper size is applied to the worksheet, taken from the owning document through
      ' BookBase.
      SetPaperSize(workSheet, BookBase.PaperSizeName)

    End Sub

#End Region

  End Class


#End Region

End Namespace
