' Fills the "2-1" sheet of a virtual Excel workbook with the unit fire sensor and alarm entries of
' each group, one four-row block per group and five blocks per page. UpdateVirtualExcelSheet walks
' the document's UnitFireSensorAlarm groups in order and skips, in 変更 mode, any group with no unit
' matching a modified room. At the start of every page it writes the listing of referenced
' documents from the group that opens that page. Each printed group then gets its group number,
' checkbox marks chosen by its 等級 value, and that value as the self-assessment result. PrintingFlg
' on the document's UnitFireSensorAlarm stays True for the whole loop and is cleared in a Finally
' block; UpdateWorkSheet only sets the paper size.
Option Strict On

Imports DAT = Belsara.FixedDataObjects
Imports Belsara.DocumentObjects

Namespace Belsara.PrintDocumentObjects

    ''' <summary>
    ''' Sheet object for one printed page set; BookBase and SheetName are overridden so the base
    ''' class can find the owning book and the sheet by its fixed name.
    ''' </summary>
    <Serializable()> _
    Public Class PrintSheetOfUnitFireAlarm
        Inherits PrintSheetBase

#Region "メンバー変数"

        ''' <summary>所属するブックへの参照を保持する変数</summary>
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>1ページあたりの記録数</summary>
        Private Const recordsOfPage As Integer = 5

#End Region

#Region "コンストラクタ"

        ''' <summary>コンストラクタ</summary>
        ''' <param name="printDocumentOfUnit">所属するブック</param>
        ''' <param name="pageNumber">シート番号</param>
        Public Sub New(ByVal printDocumentOfUnit As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber)
            MyBase.New(printDocumentOfUnit, pageNumber)
            ' The base constructor also receives the book, but this class keeps its own reference
            ' and returns it through BookBase.
            Me._parentBookObject = printDocumentOfUnit
        End Sub

#End Region

#Region "プロパティ"

        ''' <summary>所属するブックへの参照</summary>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return Me._parentBookObject
            End Get
        End Property

        Public Overrides ReadOnly Property SheetName() As String
            Get
                ' Fixed name; it does not depend on the page number passed to the constructor.
                Return "2-1"
            End Get
        End Property

#End Region

#Region "メソッド"

        ''' <summary>シートを更新します。</summary>
        ''' <param name="exSheet">更新するシート</param>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            Me.HeaderFooterWrite(exSheet)

            ' Applied to the first page here; it is repeated after every AddPage below, because
            ' each new page needs the same setting.
            Me.SetAssessorsInputCheck(exSheet, False)

            Dim alarmFlag As Boolean
            ' Counts groups already printed, not pages; skipped groups do not advance it, so page
            ' breaks depend only on printed groups.
            Dim pageCount As Integer = 0
            ' Row offset of the current group's block within the page; it is reset to 0 on each
            ' new page.
            Dim line As Integer = 0
            alarmFlag = False

            ' Set before reading any group; the Finally block clears it even if writing a cell
            ' throws.
            Me._document.UnitFireSensorAlarm.PrintingFlg = True
            Try


                For Each aGroup As Group In Me._document.UnitFireSensorAlarm.Groups
                    ' Each group is activated before its document data is read below.
                    aGroup.Activate()
                    Dim printFlag As Boolean = True
                    ' In 変更 mode a group prints only if at least one of its units has the same
                    ' Text as the CurrentRoom of some modified room; modified rooms with no
                    ' CurrentRoom are ignored. Exit For leaves only the inner loop, but printFlag
                    ' stays True once set.
                    If Me._document.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.変更 Then
                        printFlag = False
                        For Each room1 As ZALLALOR.DiagramRoom In aGroup.UnitList
                            For Each modifyRoom As DocumentObjects.ModifyRoom In Me._document.ModifyRooms
                                If modifyRoom.CurrentRoom Is Nothing = False _
                                    AndAlso room1.Text = modifyRoom.CurrentRoom.Text Then
                                    printFlag = True
                                    Exit For
                                End If
                            Next
                        Next
                    End If
                    If printFlag = True Then
                        Dim doc As DocumentUnitFireSensorAlarm
                        doc = aGroup.Document.UnitFireSensorAlarm
                        ' Example: with recordsOfPage = 5, pageCount 0 writes the listing on the
                        ' first page without adding one; pageCount 5 adds a page and then writes
                        ' it. Values 1 to 4 and 6 to 9 skip this block.
                        If pageCount Mod recordsOfPage = 0 Then
                            If pageCount > 0 Then
                                exSheet.AddPage()
                                Me.SetAssessorsInputCheck(exSheet, False)
                            End If
                            line = 0
                            Dim groupKey As DescriptionGroupKeys
                            Dim itemKey As Integer = 0
                            groupKey = DescriptionGroupKeys.グループ1
                            ' Only the group that opens a page supplies the document listing, so
                            ' later groups on the same page do not change it. itemKey goes up
                            ' after each entry, so up to six entries fill consecutive slots with
                            ' no gaps.
                            With doc(groupKey)
                                If .ContainsKey(DescriptionItemKeys.仕様書) = True Then
                                    ' The stored value must be exactly the string "True" to count
                                    ' as checked. The enum member's name is written as the cell
                                    ' text, and alarmFlag is only used as a temporary here.
                                    alarmFlag = (.Item(DescriptionItemKeys.仕様書).ToString = "True")
                                    If alarmFlag = True Then
                                        exSheet.SetValue(CellKeys.記載図書1, itemKey, 0, DescriptionItemKeys.仕様書.ToString)
                                        itemKey += 1
                                    End If
                                End If
                                If .ContainsKey(DescriptionItemKeys.平面図) = True Then
                                    alarmFlag = (.Item(DescriptionItemKeys.平面図).ToString = "True")
                                    If alarmFlag = True Then
                                        exSheet.SetValue(CellKeys.記載図書1, itemKey, 0, DescriptionItemKeys.平面図.ToString)
                                        itemKey += 1
                                    End If
                                End If
                                If .ContainsKey(DescriptionItemKeys.設備図) = True Then
                                    alarmFlag = (.Item(DescriptionItemKeys.設備図).ToString = "True")
                                    If alarmFlag = True Then
                                        exSheet.SetValue(CellKeys.記載図書1, itemKey, 0, DescriptionItemKeys.設備図.ToString)
                                        itemKey += 1
                                    End If
                                End If
                                Dim str As String
                                If .ContainsKey(DescriptionItemKeys.その他) = True Then
                                    ' Free-text entries are trimmed, and blank or whitespace-only
                                    ' values take no slot.
                                    str = .Item(DescriptionItemKeys.その他).ToString.Trim
                                    If str.Length > 0 Then
                                        exSheet.SetValue(CellKeys.記載図書1, itemKey, 0, str)
                                        itemKey += 1
                                    End If
                                End If
                                If .ContainsKey(DescriptionItemKeys.その他2) = True Then
                                    str = .Item(DescriptionItemKeys.その他2).ToString.Trim
                                    If str.Length > 0 Then
                                        exSheet.SetValue(CellKeys.記載図書1, itemKey, 0, str)
                                        itemKey += 1
                                    End If
                                End If
                                If .ContainsKey(DescriptionItemKeys.その他3) = True Then
                                    str = .Item(DescriptionItemKeys.その他3).ToString.Trim
                                    If str.Length > 0 Then
                                        exSheet.SetValue(CellKeys.記載図書1, itemKey, 0, str)
                                        itemKey += 1
                                    End If
                                End If
                            End With
                        End If

                        ' The grade value picks the evaluation-criteria or fire-law columns, which
                        ' installation-location cell is written, and the result printed at the
                        ' end.
                        Dim dkey As Integer = doc.GetIntValue(DocumentUnitFireAlarmKeys.等級)

                        'グループ番号を設定します。
                        exSheet.SetValue(CellKeys.グループ番号, 0, line, aGroup.Number.ToString)
                        '感知器、アラームの種類を設定。
                        For Each alarmType As Belsara.BaseCollections.DataFixedKeyObjectItem(Of _
                                                DAT.UnitFireSensorAlarmTypes, _
                                                DAT.UnitFireSensorAlarmTypeKeys) _
                                In DAT.FixedDatas.UnitFireSensorAlarmTypes

                            ' Each fixed alarm type is mapped to its document key. Types that map
                            ' to None have no document field and write nothing.
                            Dim key As DocumentUnitFireAlarmKeys = _
                                        doc.ConvertFromUnitFireSensorAlarmTypesKey(alarmType.Key)
                            If key <> DocumentUnitFireAlarmKeys.None Then
                                alarmFlag = False
                                ' alarmFlag is reset first; TryParse leaves it False when the
                                ' value is not a valid Boolean, so the cell is cleared rather than
                                ' left stale.
                                Boolean.TryParse(doc.GetValue(key), alarmFlag)
                                Select Case key
                                    Case DocumentUnitFireAlarmKeys.感知_種類_自動火災報知設備等
                                        ' Every mapped key writes its cell, either "■" or an empty
                                        ' string, so a cell of the current block is always
                                        ' overwritten.
                                        exSheet.SetValue(CellKeys.自動火災報知設備等, 0, line, If(alarmFlag, "■", ""))
                                    Case DocumentUnitFireAlarmKeys.感知_種類_住宅用防災警報器
                                        exSheet.SetValue(CellKeys.住宅用防災警報器等, 0, line, If(alarmFlag, "■", ""))
                                    Case DocumentUnitFireAlarmKeys.感知_種類_住宅用防災警報器ネットワーク
                                        exSheet.SetValue(CellKeys.住宅用防災警報器_ネットワーク化, 0, line, If(alarmFlag, "■", ""))
                                    Case DocumentUnitFireAlarmKeys.感知_種類_住宅用防災報知設備等
                                        exSheet.SetValue(CellKeys.住宅用防災報知設備等, 0, line, If(alarmFlag, "■", ""))
                                End Select
                            End If
                        Next
                        '感知器、アラームの設置場所を設定。
                        For Each locType As Belsara.BaseCollections.DataFixedKeyObjectItem(Of _
                                DAT.UnitFireSensorLocationTypes, _
                                DAT.UnitFireSensorLocationTypeKeys) _
                                In DAT.FixedDatas.UnitFireSensorLocationTypes

                            Dim key As DocumentUnitFireAlarmKeys = _
                                        doc.ConvertFromUnitFireSensorLocationTypesKey(locType.Key)
                            If key <> DocumentUnitFireAlarmKeys.None Then
                                alarmFlag = False
                                ' Same parse-and-mark pattern as the type loop, applied to the
                                ' installation-location types.
                                Boolean.TryParse(doc.GetValue(key), alarmFlag)
                                Select Case key
                                    Case DocumentUnitFireAlarmKeys.感知_設置場所_寝室居室台所等階段
                                        exSheet.SetValue(CellKeys.寝室_居室_台所等_階段_等級43, 0, line, If(alarmFlag, "■", ""))
                                    Case DocumentUnitFireAlarmKeys.感知_設置場所_寝室台所等
                                        exSheet.SetValue(CellKeys.寝室_台所等_等級2, 0, line, If(alarmFlag, "■", ""))
                                    Case DocumentUnitFireAlarmKeys.感知_設置場所_消防法に定める場所
                                        exSheet.SetValue(CellKeys.消防法に定める場所_等級1, 0, line, If(alarmFlag, "■", ""))
                                End Select
                            End If
                        Next
                        '種類、感度が「評価基準」であればチェックする
                        '種類、感度が「消防法」であればチェックする
                        alarmFlag = doc.GetBoolValue(DocumentUnitFireAlarmKeys.感知_種類感度)
                        ' Example: grade 3 marks the 評価基準 column; grades 1 and 0 mark the 消防法
                        ' column. The value always comes from 感知_種類感度, whichever column it goes
                        ' to.
                        If dkey >= 2 Then
                            exSheet.SetValue(CellKeys.種類感度_評価基準, 0, line, If(alarmFlag, "■", ""))
                        Else
                            exSheet.SetValue(CellKeys.種類感度_消防法, 0, line, If(alarmFlag, "■", ""))
                        End If
                        '取り付け位置が「評価基準」であればチェックする
                        '取り付け位置が「消防法」であればチェックする
                        alarmFlag = doc.GetBoolValue(DocumentUnitFireAlarmKeys.感知_取付位置)
                        ' Same grade split as for type and sensitivity, using the
                        ' mounting-position flag.
                        If dkey >= 2 Then
                            exSheet.SetValue(CellKeys.取付け位置_評価基準, 0, line, If(alarmFlag, "■", ""))
                        Else
                            exSheet.SetValue(CellKeys.取付け位置_消防法, 0, line, If(alarmFlag, "■", ""))
                        End If
                        '設置場所を設定します。等級毎に異なります。
                        '等級４ならa,等級２、３ならb、等級１ならcの場所をチェックします
                        Select Case dkey
                            ' Grade 4 uses the every-floor-with-living-room cell, grades 2 and 3
                            ' the inside-the-unit cell, and grade 1 the none cell. Any other
                            ' value, including 0, writes no installation-location cell.
                            Case 4
                                alarmFlag = doc.GetBoolValue(DocumentUnitFireAlarmKeys.警報_設置場所_居室のある各階設置)
                                exSheet.SetValue(CellKeys.警報_設置場所_居室のある各階設置, 0, line, If(alarmFlag, "■", ""))
                            Case 2, 3
                                alarmFlag = doc.GetBoolValue(DocumentUnitFireAlarmKeys.警報_設置場所_住戸内に設置)
                                exSheet.SetValue(CellKeys.警報_設置場所_住戸内に設置, 0, line, If(alarmFlag, "■", ""))
                            Case 1
                                alarmFlag = doc.GetBoolValue(DocumentUnitFireAlarmKeys.警報_設置場所_設置なし)
                                exSheet.SetValue(CellKeys.警報_設置場所_設置なし, 0, line, If(alarmFlag, "■", ""))
                        End Select
                        For Each alarmType As Belsara.BaseCollections.DataFixedKeyObjectItem(Of _
                               DAT.UnitFireAlarmSpecTypes, _
                               DAT.UnitFireAlarmSpecTypeKeys) _
                               In DAT.FixedDatas.UnitFireAlarmSpecTypes

                            Dim key As DocumentUnitFireAlarmKeys = _
                                        doc.ConvertFromUnitFireAlarmSpecTypesKey(alarmType.Key)
                            If key <> DocumentUnitFireAlarmKeys.None Then
                                alarmFlag = False
                                ' The alarm sound specs are checked with the same default-to-False
                                ' parse and mark as the sensor types.
                                Boolean.TryParse(doc.GetValue(key), alarmFlag)
                                Select Case key
                                    Case DocumentUnitFireAlarmKeys.警報_警報音70dB
                                        exSheet.SetValue(CellKeys.警報_警報音70dB, 0, line, If(alarmFlag, "■", ""))
                                    Case DocumentUnitFireAlarmKeys.警報_警報音70dB150m2毎
                                        exSheet.SetValue(CellKeys.警報_警報音70dB150m2毎, 0, line, If(alarmFlag, "■", ""))
                                    Case DocumentUnitFireAlarmKeys.警報_警報音85dB350m2毎
                                        exSheet.SetValue(CellKeys.警報_警報音85dB350m2毎, 0, line, If(alarmFlag, "■", ""))
                                    Case DocumentUnitFireAlarmKeys.警報_その他
                                        exSheet.SetValue(CellKeys.警報_その他, 0, line, If(alarmFlag, "■", ""))
                                End Select
                            End If
                        Next

                        '自己評価結果を設定します。
                        exSheet.SetValue(CellKeys.自己評価結果, 0, line, If(dkey = 0, "", dkey.ToString))
                        ' Advanced only for printed groups. This count drives the page break check
                        ' at the top of the next group.
                        pageCount = pageCount + 1
                        ' Each group takes four rows; the fifth group on a page starts at offset
                        ' 16, and the next group starts a new page.
                        line = line + 4
                    End If
                Next
            Finally
                ' Runs on both normal exit and exception, so the document never stays in the
                ' printing state.
                Me._document.UnitFireSensorAlarm.PrintingFlg = False
            End Try

            ' Always True; failures surface as exceptions after PrintingFlg has been cleared.
            Return True
        End Function

        ''' <summary>
        ''' Numeric identifiers passed to ExcelSheet.SetValue to address cells; the 100-range
        ''' entries are the document-listing slots, and the 1000-range entries are the per-group
        ''' checkbox and result cells.
        ''' </summary>
        Private Enum CellKeys As Integer
            グループ番号 = 1000
            自動火災報知設備等 = 1010
            住宅用防災警報器_ネットワーク化 = 1011
            住宅用防災警報器等 = 1012
            住宅用防災報知設備等 = 1013
            寝室_居室_台所等_階段_等級43 = 1020 '仕様書他
            寝室_台所等_等級2 = 1021 '仕様書他
            消防法に定める場所_等級1 = 1022 '仕様書他
            種類感度_評価基準 = 1030
            種類感度_消防法 = 1031
            取付け位置_評価基準 = 1040
            取付け位置_消防法 = 1041
            警報_設置場所_居室のある各階設置 = 1050
            警報_設置場所_住戸内に設置 = 1051
            警報_設置場所_設置なし = 1052
            警報_警報音70dB150m2毎 = 1060
            警報_警報音85dB350m2毎 = 1061
            警報_警報音70dB = 1062
            警報_その他 = 1063
            自己評価結果 = 1990
            記載図書1 = 100
            記載図書2 = 101
            記載図書3 = 102
            記載図書他1 = 190
            記載図書他2 = 191
            記載図書他3 = 192
        End Enum

        ''' <summary>
        ''' Only the paper size is applied, taken from the owning book's PaperSizeName through
        ''' BookBase; cell contents are all written in UpdateVirtualExcelSheet.
        ''' </summary>
        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)
            '用紙サイズの設定
            Me.SetPaperSize(workSheet, Me.BookBase.PaperSizeName)


        End Sub

#End Region
    End Class
End Namespace
