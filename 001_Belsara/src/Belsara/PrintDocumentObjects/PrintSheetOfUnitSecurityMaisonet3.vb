Option Strict On

Imports Belsara.DocumentObjects
Imports ZALLALOR
Imports Belsara.ExcelLateBinding
Imports Belsara.VirtualExcel
Namespace Belsara.PrintDocumentObjects
''' <summary>
''' Print sheet that copies each qualifying group's unit security checks for three floors into a
''' virtual Excel sheet, one page per group, and sets the worksheet paper size from the parent book.
''' </summary>
<Serializable()> _
Public Class PrintSheetOfUnitSecurityMaisonet3 : Inherits PrintSheetBase
    ''' <summary>
    ''' Kept so BookBase can return the parent document.
    ''' </summary>
    Private _parentBookObject As PrintDocumentBase

    ''' <summary>
    ''' The document passed here goes to the base constructor and is also kept in _parentBookObject,
    ''' so BookBase returns this same object.
    ''' </summary>
    Public Sub New(ByVal printDocumentOfUnit As PrintDocumentBase, ByVal pageNumber As PageNumber)
        MyBase.New(printDocumentOfUnit, pageNumber)

        ' Without this assignment BookBase would return Nothing, and UpdateWorkSheet would fail
        ' when it reads PaperSizeName.
        _parentBookObject = printDocumentOfUnit

    End Sub

    ''' <summary>
    ''' Returns the document stored by the constructor. UpdateWorkSheet reads its paper size through
    ''' this property.
    ''' </summary>
    Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
        Get
            ' The field is set only in the constructor, so this value stays fixed for the sheet's
            ' lifetime.
            Return _parentBookObject
        End Get
    End Property

    ''' <summary>
    ''' This text is returned unchanged on every call. No document or group value affects it.
    ''' </summary>
    Public Overrides ReadOnly Property SheetName() As String
        Get
            ' Fixed name of this sheet.
            Return "10-1（メゾネット3）"
        End Get
    End Property
    ''' <summary>
    ''' Cell identifiers passed to SetValue. The group and floor keys are written with a row offset,
    ''' and the 記載図書 keys are written without one.
    ''' </summary>
    Private Enum CellKeys
        グループ番号 = 1000
        建物出入口階 = 1010
        建物出入口以外の階 = 1011
        メゾネット住戸 = 1012
        区分a_侵入防止 = 1020
        区分a_雨戸等 = 1021
        区分a_その他 = 1022
        区分a_開口部なし = 1023
        区分b_侵入防止 = 1030
        区分b_雨戸等 = 1031
        区分b_その他 = 1032
        区分b_開口部なし = 1033

        区分b1_侵入防止 = 1040
        区分b1_雨戸等 = 1041
        区分b1_その他 = 1042
        区分b1_開口部なし = 1043

        区分b2_侵入防止 = 1050
        区分b2_雨戸等 = 1051
        区分b2_その他 = 1052
        区分b2_開口部なし = 1053
        区分c_侵入防止 = 1060
        区分c_雨戸等 = 1061
        区分c_その他 = 1062
        区分c_開口部なし = 1063

        記載図書1 = 100
        記載図書2 = 101
        記載図書3 = 102
        記載図書他1 = 190
        記載図書他2 = 191
        記載図書他3 = 192
  End Enum

    ''' <summary>
    ''' One division's four check cells, each either "■" or empty.
    ''' </summary>
    Private Structure DivisionStructure
        ''' <summary>
        ''' Each field holds "■" when its flag was True and "" when it was False. It stays Nothing
        ''' when the method never fills this division for the floor.
        ''' </summary>
        Public 侵入防止 As String
        Public その他 As String
        Public 開口部なし As String
        Public 雨戸等 As String
    End Structure

    ''' <summary>
    ''' One floor's entrance flags, its floor label, and its five division rows.
    ''' </summary>
    Private Structure FloorStructure
        ''' <summary>
        ''' Floor 1 takes this mark from the オフセットフロア value. Floors 2 and 3 take it from their own
        ''' 建物出入口階 keys.
        ''' </summary>
        Public 建物出入口階 As String
        Public 建物出入口以外の階 As String
        ''' <summary>
        ''' Always set to a fixed floor label, "（ １ ）Ｆ" to "（ ３ ）Ｆ", and never read from the
        ''' document.
        ''' </summary>
        Public メゾネット住戸 As String

        ''' <summary>
        ''' Per floor, the entrance flag decides whether this single b row gets marks or the b1 and
        ''' b2 rows below get them instead.
        ''' </summary>
        Public 区分a As DivisionStructure
        Public 区分b As DivisionStructure
        Public 区分b1 As DivisionStructure
        Public 区分b2 As DivisionStructure
        Public 区分c As DivisionStructure
    End Structure

    ''' <summary>
    ''' One stored group: its number and the three floors of the unit.
    ''' </summary>
    Private Structure details
        ''' <summary>
        ''' Filled from objGroup.Number.ToString. It is the only group-level value written to the
        ''' sheet apart from the floor rows.
        ''' </summary>
        Public グループ番号 As String

        ''' <summary>
        ''' The three floors are stored in fixed fields rather than an array. The output loop picks
        ''' them by floor number through a Select Case.
        ''' </summary>
        Public 階1 As FloorStructure
        Public 階2 As FloorStructure
        Public 階3 As FloorStructure
    End Structure

    ''' <summary>
    ''' Fills the virtual sheet with one page per three-storey maisonette group. Drawings go in the
    ''' header rows, and floors 1 to 3 are stacked below. Always returns True, even when no group
    ''' qualifies; then only the header and assessor checks are written.
    ''' </summary>
    Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
        'ヘッダー設定
        HeaderFooterWrite(exSheet)
        '査定者入力項目にチェックを入れる
        Call SetAssessorsInputCheck(exSheet, False)

        Dim グループ建具求値表(0 To Me._document.UnitSecurity.Groups.Count - 1) As details
        Dim グループ建具グループ名(0 To Me._document.UnitSecurity.Groups.Count - 1) As details

        ' PrintingFlg stays True while group values are read. The Finally block resets it even if
        ' a group throws partway through.
        Me._document.UnitSecurity.PrintingFlg = True

        '改ページ判定
        Dim hasData As Boolean = False

        '記載図書項目
        Dim その他 As String = ""
        ' その他2 and その他3 hold the trimmed free-text entries. Only non-empty text takes a slot in
        ' 記載図書.
        Dim その他2 As String = ""
        Dim その他3 As String = ""
        ' Six slots, one for each 記載図書 cell. At most three flags and three texts can be added, so
        ' n never goes past 5. Slots left unfilled stay Nothing.
        Dim 記載図書(0 To 5) As String

        ' Text form of the group's offset division, compared with "3" to decide whether the group
        ' is stored.
        Dim オフセット区分 As String
        ' Reused for each floor in turn. It holds the current floor's entrance flag and decides
        ' whether the b values go into the 区分b row or the 区分b1 and 区分b2 rows.
        Dim 建物出入口階 As Boolean

        Dim I As Integer = 0
        Try
            ' Groups are stored in collection order, so pages come out in that same order.
            For Each objGroup As Group In Me._document.UnitSecurity.Groups
                ' Activated before its values are read. The reads below go through
                ' objGroup.Document.UnitSecurity, not through objGroup directly.
                objGroup.Activate()

                'モデルルームならスキップ
                Dim isOutputed As Boolean = True
                ' In 変更 mode a group is printed only if one of its units has the same Text as the
                ' current room of some modified room. Modified rooms with no CurrentRoom are
                ' ignored. In every other mode all groups pass.
                If Me._document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                    ' In 変更 mode each group starts as excluded and must be matched by a unit name
                    ' to be printed.
                    isOutputed = False
                    For Each modelRoom As DiagramRoom In objGroup.UnitList
                        For Each modRoom As ModifyRoom In Me._document.ModifyRooms
                            ' CurrentRoom is tested for Nothing first. AndAlso then skips the Text
                            ' comparison, so a modified room with no current room is passed over
                            ' without an error.
                            If Not modRoom.CurrentRoom Is Nothing AndAlso modelRoom.Text = modRoom.CurrentRoom.Text Then
                                isOutputed = True
                                ' Only leaves the inner loop. The outer loop keeps scanning, but
                                ' isOutputed is already True.
                                Exit For
                            End If
                        Next
                    Next
                End If

                ' Excluded groups do not change I, and they take no part in the 記載図書 collection
                ' below.
                If isOutputed Then

                    ' Values are read through the group's document after Activate. Every GetValue
                    ' and GetBoolValue below depends on that activation having happened first.
                    With objGroup.Document.UnitSecurity    ''''''20150531　グループ名対応
                        'チェック項目
                        If I = 0 Then
                            Dim n As Integer = 0
                            ' Only description group 1 is consulted.
                            Dim 記載図書項目 As DescriptionGroupKeys = DescriptionGroupKeys.グループ1

                            ' Slots fill in a fixed order: 平面図, 立面図, 建具表, then the three free
                            ' texts. For example, with 平面図 and 建具表 checked and その他 = "X", slots 0
                            ' to 2 become "平面図", "建具表", "X" and slots 3 to 5 stay Nothing.
                            With .Description(記載図書項目)
                                '平面図
                                If .ContainsKey(DescriptionItemKeys.平面図) Then
                                    ' An item counts as checked only when its text is exactly
                                    ' "True". hasData is just a scratch flag here.
                                    hasData = CBool(.Item(DescriptionItemKeys.平面図).ToString = "True")
                                    ' The enum member's name is stored as the text, so the printed
                                    ' cell shows the item name.
                                    If hasData Then
                                        記載図書(n) = DescriptionItemKeys.平面図.ToString
                                        n += 1
                                    End If
                                End If
                                '立面図
                                If .ContainsKey(DescriptionItemKeys.立面図) Then
                                    ' Same test as for 平面図. The slot it takes depends on how many
                                    ' earlier items were checked.
                                    hasData = CBool(.Item(DescriptionItemKeys.立面図).ToString = "True")
                                    If hasData Then
                                        記載図書(n) = DescriptionItemKeys.立面図.ToString
                                        n += 1
                                    End If
                                End If
                                '建具表
                                If .ContainsKey(DescriptionItemKeys.建具表) Then
                                    ' Same test again. With only this item checked it lands in
                                    ' slot 0, which is printed in 記載図書1.
                                    hasData = CBool(.Item(DescriptionItemKeys.建具表).ToString = "True")
                                    If hasData Then
                                        記載図書(n) = DescriptionItemKeys.建具表.ToString
                                        n += 1
                                    End If
                                End If
                                'その他
                                If .ContainsKey(DescriptionItemKeys.その他) Then
                                    その他 = .Item(DescriptionItemKeys.その他).ToString.Trim
                                    ' Trim runs first, so whitespace-only text counts as empty and
                                    ' takes no slot.
                                    If その他.Length > 0 Then
                                        記載図書(n) = その他
                                        n += 1
                                    End If
                                End If
                                If .ContainsKey(DescriptionItemKeys.その他2) Then
                                    その他2 = .Item(DescriptionItemKeys.その他2).ToString.Trim
                                    ' Free text can land in any slot from 0 upward, so it may
                                    ' print in 記載図書1 to 記載図書3 when fewer than three flags are
                                    ' checked.
                                    If その他2.Length > 0 Then
                                        記載図書(n) = その他2
                                        n += 1
                                    End If
                                End If
                                If .ContainsKey(DescriptionItemKeys.その他3) Then
                                    その他3 = .Item(DescriptionItemKeys.その他3).ToString.Trim
                                    ' This is the sixth possible item, so n can reach at most 6
                                    ' here and never writes past index 5.
                                    If その他3.Length > 0 Then
                                        記載図書(n) = その他3
                                        n += 1
                                    End If
                                End If
                            End With
                        End If

                        オフセット区分 = CStr(.GetValue(DocumentUnitSecurityKeys.オフセット_区分))
                        ' Only groups whose offset division is "3" belong on this sheet. Other
                        ' groups are skipped without advancing I.
                        If オフセット区分 = "3" Then
                            'グループ番号の設定
                            グループ建具求値表(I).グループ番号 = objGroup.Number.ToString

                            建物出入口階 = .GetBoolValue(DocumentUnitSecurityKeys.オフセットフロア)
                            グループ建具求値表(I).階1.建物出入口階 = IIf(建物出入口階 = True, "■", "").ToString
                            ' Floor 1's entrance mark and its b-row choice both come from the
                            ' オフセットフロア value read just above, while its other flags use the 階1
                            ' keys.
                            hasData = .GetBoolValue(DocumentUnitSecurityKeys.階1_建物出入口以外の階)
                            グループ建具求値表(I).階1.建物出入口以外の階 = IIf(hasData = True, "■", "").ToString
                            グループ建具求値表(I).階1.メゾネット住戸 = "（ １ ）Ｆ"
                            '区分a
                            hasData = .GetBoolValue(DocumentUnitSecurityKeys.階1_区分a_侵入防止)
                            グループ建具求値表(I).階1.区分a.侵入防止 = IIf(hasData = True, "■", "").ToString
                            ' Each division reads four flags in the order 侵入防止, その他, 開口部なし, 雨戸等.
                            ' Each becomes "■" or "" through IIf(...).ToString.
                            hasData = .GetBoolValue(DocumentUnitSecurityKeys.階1_区分a_その他)
                            グループ建具求値表(I).階1.区分a.その他 = IIf(hasData = True, "■", "").ToString
                            hasData = .GetBoolValue(DocumentUnitSecurityKeys.階1_区分a_開口部なし)
                            グループ建具求値表(I).階1.区分a.開口部なし = IIf(hasData = True, "■", "").ToString
                            hasData = .GetBoolValue(DocumentUnitSecurityKeys.階1_区分a_雨戸等)
                            グループ建具求値表(I).階1.区分a.雨戸等 = IIf(hasData = True, "■", "").ToString
                            ' On the entrance floor the b1 values fill the single 区分b row. On any
                            ' other floor they fill the 区分b1 row, and b2 fills 区分b2. Rows not
                            ' filled stay Nothing and print blank.
                            If 建物出入口階 Then
                                '区分b1
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階1_区分b1_侵入防止)
                                グループ建具求値表(I).階1.区分b.侵入防止 = IIf(hasData = True, "■", "").ToString
                                ' These 階1_区分b1 keys supply the 区分b row only when floor 1 is the
                                ' entrance floor. In that case 区分b1 and 区分b2 stay Nothing for this
                                ' floor.
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階1_区分b1_その他)
                                グループ建具求値表(I).階1.区分b.その他 = IIf(hasData = True, "■", "").ToString
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階1_区分b1_開口部なし)
                                グループ建具求値表(I).階1.区分b.開口部なし = IIf(hasData = True, "■", "").ToString
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階1_区分b1_雨戸等)
                                グループ建具求値表(I).階1.区分b.雨戸等 = IIf(hasData = True, "■", "").ToString
                            Else
                                '区分b-1
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階1_区分b1_侵入防止)
                                グループ建具求値表(I).階1.区分b1.侵入防止 = IIf(hasData = True, "■", "").ToString
                                ' This branch writes the same b1 keys into 区分b1 and then reads the
                                ' b2 keys, leaving 区分b Nothing for this floor.
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階1_区分b1_その他)
                                グループ建具求値表(I).階1.区分b1.その他 = IIf(hasData = True, "■", "").ToString
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階1_区分b1_開口部なし)
                                グループ建具求値表(I).階1.区分b1.開口部なし = IIf(hasData = True, "■", "").ToString
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階1_区分b1_雨戸等)
                                グループ建具求値表(I).階1.区分b1.雨戸等 = IIf(hasData = True, "■", "").ToString
                                '区分b-2
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階1_区分b2_侵入防止)
                                グループ建具求値表(I).階1.区分b2.侵入防止 = IIf(hasData = True, "■", "").ToString
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階1_区分b2_その他)
                                グループ建具求値表(I).階1.区分b2.その他 = IIf(hasData = True, "■", "").ToString
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階1_区分b2_開口部なし)
                                グループ建具求値表(I).階1.区分b2.開口部なし = IIf(hasData = True, "■", "").ToString
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階1_区分b2_雨戸等)
                                グループ建具求値表(I).階1.区分b2.雨戸等 = IIf(hasData = True, "■", "").ToString
                            End If
                            '区分c
                            hasData = .GetBoolValue(DocumentUnitSecurityKeys.階1_区分c_侵入防止)
                            グループ建具求値表(I).階1.区分c.侵入防止 = IIf(hasData = True, "■", "").ToString
                            ' 区分c is read the same way whatever the entrance flag is.
                            hasData = .GetBoolValue(DocumentUnitSecurityKeys.階1_区分c_その他)
                            グループ建具求値表(I).階1.区分c.その他 = IIf(hasData = True, "■", "").ToString
                            hasData = .GetBoolValue(DocumentUnitSecurityKeys.階1_区分c_開口部なし)
                            グループ建具求値表(I).階1.区分c.開口部なし = IIf(hasData = True, "■", "").ToString
                            hasData = .GetBoolValue(DocumentUnitSecurityKeys.階1_区分c_雨戸等)
                            グループ建具求値表(I).階1.区分c.雨戸等 = IIf(hasData = True, "■", "").ToString


                            '２階
                            建物出入口階 = .GetBoolValue(DocumentUnitSecurityKeys.階2_建物出入口階)
                            グループ建具求値表(I).階2.建物出入口階 = IIf(建物出入口階 = True, "■", "").ToString
                            ' 建物出入口階 now holds floor 2's own entrance flag, read just above. The
                            ' b-row choice at the next If uses it.
                            hasData = .GetBoolValue(DocumentUnitSecurityKeys.階2_建物出入口以外の階)
                            グループ建具求値表(I).階2.建物出入口以外の階 = IIf(hasData = True, "■", "").ToString
                            グループ建具求値表(I).階2.メゾネット住戸 = "（ ２ ）Ｆ"
                            '区分a
                            hasData = .GetBoolValue(DocumentUnitSecurityKeys.階2_区分a_侵入防止)
                            グループ建具求値表(I).階2.区分a.侵入防止 = IIf(hasData = True, "■", "").ToString
                            hasData = .GetBoolValue(DocumentUnitSecurityKeys.階2_区分a_その他)
                            グループ建具求値表(I).階2.区分a.その他 = IIf(hasData = True, "■", "").ToString
                            hasData = .GetBoolValue(DocumentUnitSecurityKeys.階2_区分a_開口部なし)
                            グループ建具求値表(I).階2.区分a.開口部なし = IIf(hasData = True, "■", "").ToString
                            hasData = .GetBoolValue(DocumentUnitSecurityKeys.階2_区分a_雨戸等)
                            グループ建具求値表(I).階2.区分a.雨戸等 = IIf(hasData = True, "■", "").ToString
                            ' Floor 2 chooses its b rows from its own flag, not from floor 1's
                            ' value.
                            If 建物出入口階 Then
                                '区分b1
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階2_区分b1_侵入防止)
                                グループ建具求値表(I).階2.区分b.侵入防止 = IIf(hasData = True, "■", "").ToString
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階2_区分b1_その他)
                                グループ建具求値表(I).階2.区分b.その他 = IIf(hasData = True, "■", "").ToString
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階2_区分b1_開口部なし)
                                グループ建具求値表(I).階2.区分b.開口部なし = IIf(hasData = True, "■", "").ToString
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階2_区分b1_雨戸等)
                                グループ建具求値表(I).階2.区分b.雨戸等 = IIf(hasData = True, "■", "").ToString
                            Else
                                '区分b-1
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階2_区分b1_侵入防止)
                                グループ建具求値表(I).階2.区分b1.侵入防止 = IIf(hasData = True, "■", "").ToString
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階2_区分b1_その他)
                                グループ建具求値表(I).階2.区分b1.その他 = IIf(hasData = True, "■", "").ToString
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階2_区分b1_開口部なし)
                                グループ建具求値表(I).階2.区分b1.開口部なし = IIf(hasData = True, "■", "").ToString
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階2_区分b1_雨戸等)
                                グループ建具求値表(I).階2.区分b1.雨戸等 = IIf(hasData = True, "■", "").ToString
                                '区分b-2
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階2_区分b2_侵入防止)
                                グループ建具求値表(I).階2.区分b2.侵入防止 = IIf(hasData = True, "■", "").ToString
                                ' Floor 2's b2 keys are read only when floor 2 is not an entrance
                                ' floor.
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階2_区分b2_その他)
                                グループ建具求値表(I).階2.区分b2.その他 = IIf(hasData = True, "■", "").ToString
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階2_区分b2_開口部なし)
                                グループ建具求値表(I).階2.区分b2.開口部なし = IIf(hasData = True, "■", "").ToString
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階2_区分b2_雨戸等)
                                グループ建具求値表(I).階2.区分b2.雨戸等 = IIf(hasData = True, "■", "").ToString
                            End If

                            '区分c
                            hasData = .GetBoolValue(DocumentUnitSecurityKeys.階2_区分c_侵入防止)
                            グループ建具求値表(I).階2.区分c.侵入防止 = IIf(hasData = True, "■", "").ToString
                            hasData = .GetBoolValue(DocumentUnitSecurityKeys.階2_区分c_その他)
                            グループ建具求値表(I).階2.区分c.その他 = IIf(hasData = True, "■", "").ToString
                            hasData = .GetBoolValue(DocumentUnitSecurityKeys.階2_区分c_開口部なし)
                            グループ建具求値表(I).階2.区分c.開口部なし = IIf(hasData = True, "■", "").ToString
                            hasData = .GetBoolValue(DocumentUnitSecurityKeys.階2_区分c_雨戸等)
                            グループ建具求値表(I).階2.区分c.雨戸等 = IIf(hasData = True, "■", "").ToString

                            '３階
                            建物出入口階 = .GetBoolValue(DocumentUnitSecurityKeys.階3_建物出入口階)
                            グループ建具求値表(I).階3.建物出入口階 = IIf(建物出入口階 = True, "■", "").ToString
                            ' Floor 3 follows the same layout as floor 2, using the 階3 keys.
                            hasData = .GetBoolValue(DocumentUnitSecurityKeys.階3_建物出入口以外の階)
                            グループ建具求値表(I).階3.建物出入口以外の階 = IIf(hasData = True, "■", "").ToString
                            グループ建具求値表(I).階3.メゾネット住戸 = "（ ３ ）Ｆ"
                            '区分a
                            hasData = .GetBoolValue(DocumentUnitSecurityKeys.階3_区分a_侵入防止)
                            グループ建具求値表(I).階3.区分a.侵入防止 = IIf(hasData = True, "■", "").ToString
                            hasData = .GetBoolValue(DocumentUnitSecurityKeys.階3_区分a_その他)
                            グループ建具求値表(I).階3.区分a.その他 = IIf(hasData = True, "■", "").ToString
                            hasData = .GetBoolValue(DocumentUnitSecurityKeys.階3_区分a_開口部なし)
                            グループ建具求値表(I).階3.区分a.開口部なし = IIf(hasData = True, "■", "").ToString
                            hasData = .GetBoolValue(DocumentUnitSecurityKeys.階3_区分a_雨戸等)
                            グループ建具求値表(I).階3.区分a.雨戸等 = IIf(hasData = True, "■", "").ToString
                            ' The decision uses floor 3's flag read a few lines up. Each floor is
                            ' decided on its own, so floors can differ.
                            If 建物出入口階 Then
                                '区分b1
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階3_区分b1_侵入防止)
                                グループ建具求値表(I).階3.区分b.侵入防止 = IIf(hasData = True, "■", "").ToString
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階3_区分b1_その他)
                                グループ建具求値表(I).階3.区分b.その他 = IIf(hasData = True, "■", "").ToString
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階3_区分b1_開口部なし)
                                グループ建具求値表(I).階3.区分b.開口部なし = IIf(hasData = True, "■", "").ToString
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階3_区分b1_雨戸等)
                                グループ建具求値表(I).階3.区分b.雨戸等 = IIf(hasData = True, "■", "").ToString
                            Else
                                '区分b-1
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階3_区分b1_侵入防止)
                                グループ建具求値表(I).階3.区分b1.侵入防止 = IIf(hasData = True, "■", "").ToString
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階3_区分b1_その他)
                                グループ建具求値表(I).階3.区分b1.その他 = IIf(hasData = True, "■", "").ToString
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階3_区分b1_開口部なし)
                                グループ建具求値表(I).階3.区分b1.開口部なし = IIf(hasData = True, "■", "").ToString
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階3_区分b1_雨戸等)
                                グループ建具求値表(I).階3.区分b1.雨戸等 = IIf(hasData = True, "■", "").ToString
                                '区分b-2
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階3_区分b2_侵入防止)
                                グループ建具求値表(I).階3.区分b2.侵入防止 = IIf(hasData = True, "■", "").ToString
                                ' Floor 3's b2 values, read only on the non-entrance branch.
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階3_区分b2_その他)
                                グループ建具求値表(I).階3.区分b2.その他 = IIf(hasData = True, "■", "").ToString
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階3_区分b2_開口部なし)
                                グループ建具求値表(I).階3.区分b2.開口部なし = IIf(hasData = True, "■", "").ToString
                                hasData = .GetBoolValue(DocumentUnitSecurityKeys.階3_区分b2_雨戸等)
                                グループ建具求値表(I).階3.区分b2.雨戸等 = IIf(hasData = True, "■", "").ToString
                            End If

                            '区分c
                            hasData = .GetBoolValue(DocumentUnitSecurityKeys.階3_区分c_侵入防止)
                            グループ建具求値表(I).階3.区分c.侵入防止 = IIf(hasData = True, "■", "").ToString
                            hasData = .GetBoolValue(DocumentUnitSecurityKeys.階3_区分c_その他)
                            グループ建具求値表(I).階3.区分c.その他 = IIf(hasData = True, "■", "").ToString
                            hasData = .GetBoolValue(DocumentUnitSecurityKeys.階3_区分c_開口部なし)
                            グループ建具求値表(I).階3.区分c.開口部なし = IIf(hasData = True, "■", "").ToString
                            hasData = .GetBoolValue(DocumentUnitSecurityKeys.階3_区分c_雨戸等)
                            グループ建具求値表(I).階3.区分c.雨戸等 = IIf(hasData = True, "■", "").ToString


                            I = I + 1
                        End If
                    End With

                End If

            Next
        Finally
            ' Runs on both normal exit and exception. An exception still propagates afterwards, so
            ' nothing is written to the sheet in that case.
            Me._document.UnitSecurity.PrintingFlg = False
        End Try

        ' J is the row offset within a page, and K indexes the stored groups.
        Dim J As Integer = 0
        ' K walks the stored slots 0 to I - 1. For example, with two groups stored, K = 0 fills
        ' the current page and K = 1 adds a second page.
        Dim K As Integer = 0
        hasData = False
        For K = 0 To I - 1
            '改ページ判定
            hasData = True
            ' hasData is set True on every pass, so this block runs once per group and begins a
            ' new page for it.
            If hasData Then
                '改ページ項目リセット
                If K <> 0 Then
                    ' The first group uses the page that already exists. Every later group gets a
                    ' new page, and the assessor checks are applied to that page again.
                    exSheet.AddPage()
                    '査定者入力項目にチェックを入れる
                    Call SetAssessorsInputCheck(exSheet, False)
                End If
                ' Each page starts back at row offset 0.
                J = 0

                'グループ内チェック項目
                exSheet.SetValue(CellKeys.記載図書1, 記載図書(0))
                ' All six 記載図書 slots are written on every page with the same values, because they
                ' were collected once before any group was stored.
                exSheet.SetValue(CellKeys.記載図書2, 記載図書(1))
                exSheet.SetValue(CellKeys.記載図書3, 記載図書(2))
                exSheet.SetValue(CellKeys.記載図書他1, 記載図書(3))
                exSheet.SetValue(CellKeys.記載図書他2, 記載図書(4))
                exSheet.SetValue(CellKeys.記載図書他3, 記載図書(5))

                ' The group number is written once, on the first floor's row offset.
                exSheet.SetValue(CellKeys.グループ番号, 0, J, グループ建具求値表(K).グループ番号)

                ' Reset after the page setup; it is set True again at the start of the next group.
                hasData = False
            End If
            ' Floors are written in order 1, 2, 3, and J advances after each one. Changing this
            ' order would move floors to different rows.
            For Floor As Integer = 1 To 3
                ' FloorStructure is a value type, so 階 is a copy of the stored floor.
                Dim 階 As FloorStructure = Nothing
                ' Any Floor outside 1 to 3 would leave 階 as an all-Nothing structure. The loop
                ' bounds keep Floor within 1 to 3.
                Select Case Floor
                    Case 1 : 階 = グループ建具求値表(K).階1
                    Case 2 : 階 = グループ建具求値表(K).階2
                    Case 3 : 階 = グループ建具求値表(K).階3
                End Select

                ' Every floor cell key is written with J as its offset, so the same keys place
                ' floor 1, 2 and 3 in successive blocks of the page.
                exSheet.SetValue(CellKeys.建物出入口階, 0, J, 階.建物出入口階)
                exSheet.SetValue(CellKeys.建物出入口以外の階, 0, J, 階.建物出入口以外の階)
                exSheet.SetValue(CellKeys.メゾネット住戸, 0, J, 階.メゾネット住戸)


                exSheet.SetValue(CellKeys.区分a_侵入防止, 0, J, 階.区分a.侵入防止)
                exSheet.SetValue(CellKeys.区分a_その他, 0, J, 階.区分a.その他)
                exSheet.SetValue(CellKeys.区分a_開口部なし, 0, J, 階.区分a.開口部なし)
                exSheet.SetValue(CellKeys.区分a_雨戸等, 0, J, 階.区分a.雨戸等)

                ' All three b rows are written on every floor. Which of them carries marks was
                ' settled when the floor was stored.
                exSheet.SetValue(CellKeys.区分b_侵入防止, 0, J, 階.区分b.侵入防止)
                exSheet.SetValue(CellKeys.区分b_その他, 0, J, 階.区分b.その他)
                exSheet.SetValue(CellKeys.区分b_開口部なし, 0, J, 階.区分b.開口部なし)
                exSheet.SetValue(CellKeys.区分b_雨戸等, 0, J, 階.区分b.雨戸等)

                exSheet.SetValue(CellKeys.区分b1_侵入防止, 0, J, 階.区分b1.侵入防止)
                exSheet.SetValue(CellKeys.区分b1_その他, 0, J, 階.区分b1.その他)
                exSheet.SetValue(CellKeys.区分b1_開口部なし, 0, J, 階.区分b1.開口部なし)
                exSheet.SetValue(CellKeys.区分b1_雨戸等, 0, J, 階.区分b1.雨戸等)

                exSheet.SetValue(CellKeys.区分b2_侵入防止, 0, J, 階.区分b2.侵入防止)
                exSheet.SetValue(CellKeys.区分b2_その他, 0, J, 階.区分b2.その他)
                exSheet.SetValue(CellKeys.区分b2_開口部なし, 0, J, 階.区分b2.開口部なし)
                exSheet.SetValue(CellKeys.区分b2_雨戸等, 0, J, 階.区分b2.雨戸等)

                ' 区分c is the last row for the floor, and J advances only after it is written.
                exSheet.SetValue(CellKeys.区分c_侵入防止, 0, J, 階.区分c.侵入防止)
                exSheet.SetValue(CellKeys.区分c_その他, 0, J, 階.区分c.その他)
                exSheet.SetValue(CellKeys.区分c_開口部なし, 0, J, 階.区分c.開口部なし)
                exSheet.SetValue(CellKeys.区分c_雨戸等, 0, J, 階.区分c.雨戸等)

                ' Each floor is written 4 rows below the previous one: floor 1 at offset 0, floor
                ' 2 at 4, floor 3 at 8.
                J = J + 4
            Next Floor
        Next
        ' Only the True return path exists. Any failure in the read loop surfaces as an exception,
        ' not as False.
        Return True
    End Function

    ''' <summary>
    ''' Only the paper size is set, taken from the parent book.
    ''' </summary>
    Public Overrides Sub UpdateWorkSheet(ByVal workSheet As WorkSheet)
        ' BookBase returns the document stored by the constructor. No other worksheet setting is
        ' changed here.
        Call SetPaperSize(workSheet, Me.BookBase.PaperSizeName)

    End Sub

End Class
End Namespace
