' Fills the unit air formaldehyde sheet, five groups to a page, from each group's formaldehyde
' document data. UpdateVirtualExcelSheet walks the groups and, in change mode, keeps only those
' whose units match a modified room. For each printed group it writes checkbox marks and grades
' into a block of rows offset from the anchor cells. At each page start it adds a page if needed
' and writes the description documents. The document's formaldehyde PrintingFlg is raised for the
' whole walk and lowered in a Finally block. UpdateWorkSheet only sets the paper size from the
' parent book.
Imports Belsara.VirtualExcel
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects
Imports Belsara.BaseCollections
Namespace Belsara.PrintDocumentObjects
    <Serializable()> _
    Public Class PrintSheetOfUnitAirFormaldehyde
        Inherits PrintSheetBase

        ''' <summary>
        ''' Parent print document given to the constructor and returned by BookBase.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase
        ''' <summary>
        ''' Printed groups per page. Because row advances by 4 per group, a page uses row offsets 0,
        ''' 4, 8, 12 and 16.
        ''' </summary>
        Private Const recordsOfPage As Integer = 5
        Public Sub New(ByVal printDocumentOfUnit As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber)
            MyBase.New(printDocumentOfUnit, pageNumber)
            _parentBookObject = printDocumentOfUnit
        End Sub

        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        Public Overrides ReadOnly Property SheetName As String
            Get
                Return "6-1"
            End Get
        End Property

        ''' <summary>
        ''' Always returns True. count tracks printed groups only, so groups skipped in change mode
        ''' take no page slot. row is the offset of the current group's block on the current page.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            HeaderFooterWrite(exSheet)
            ' 行き先チェックをはずす
            Me.SetAssessorsInputCheck(exSheet, False)

            Dim count As Integer = 0
            Dim row As Integer = 0

            ' Scratch Boolean reused for every checkbox and description test below.
            Dim flag As Boolean = False

            ' Raised before any group is activated and cleared in Finally, even if writing throws.
            _document.UnitAirFormaldehyde.PrintingFlg = True
            Try
                For Each g In _document.UnitAirFormaldehyde.Groups
                    ' Every group is activated, including those later skipped as not printable.
                    g.Activate()
                    Dim printTarget As Boolean = True
                    ' In change mode a group prints only if one of its units has the same Text as
                    ' the non-null CurrentRoom of a modified room. Exit For leaves only the inner
                    ' loop, and printTarget stays True once set.
                    If _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
                        printTarget = False
                        ' 変更文書の場合は、対象番号の対象部位がある物かを探します
                        For Each nr In g.UnitList
                            For Each mr In _document.ModifyRooms
                                If mr.CurrentRoom IsNot Nothing AndAlso nr.Text = mr.CurrentRoom.Text Then
                                    ' あった場合は、印刷対象
                                    printTarget = True
                                    Exit For
                                End If
                            Next
                        Next
                    End If

                    If printTarget Then
                        ' Values come from the group's own document's formaldehyde object, not
                        ' from _document.
                        Dim du As DocumentUnitAirFormaldehyde = g.Document.UnitAirFormaldehyde
                        Dim s As String
                        Dim dit As DescriptionGroupKeys
                        Dim dik As DocumentUnitAirFormaldehydeKeys

                        Dim intValue As Integer
                        Dim isOne As Boolean
                        Dim dick As DocumentUnitAirFormaldehydeKeys
                        Dim value1 As Boolean
                        Dim value2 As Boolean

                        ' Pages start at counts 0, 5, 10 and so on. Example: the sixth printed
                        ' group has count 5, so a page is added, the assessor check is cleared
                        ' again on that page, and row resets to 0; the seventh group then writes
                        ' at row 4.
                        If count Mod recordsOfPage = 0 Then
                            If count > 0 Then
                                exSheet.AddPage()
                                Me.SetAssessorsInputCheck(exSheet, False)
                            End If

                            row = 0

                            '記載図書
                            dit = Belsara.DocumentObjects.DescriptionGroupKeys.グループ1
                            ' Description documents are taken from group 1 of the first printed
                            ' group on each page and written only at page start. 仕上表 and 建材表 are
                            ' written by enum name when stored as "True", and free-text entries
                            ' only when non-blank after trimming. Missing keys are skipped, and
                            ' dmyCnt packs the entries without gaps, so with 仕上表 unchecked 建材表
                            ' lands at offset 0.
                            Dim dmyCnt As Integer = 0
                            Dim dicDit As Dictionary(Of DescriptionItemKeys, String) = du(dit)
                            If dicDit.ContainsKey(DescriptionItemKeys.仕上表) Then
                                flag = dicDit(DescriptionItemKeys.仕上表).ToString = "True"
                                If flag Then
                                    exSheet.SetValue(CellKeys.記載図書1, dmyCnt, 0, DescriptionItemKeys.仕上表.ToString)
                                    dmyCnt += 1
                                End If
                            End If
                            If dicDit.ContainsKey(DescriptionItemKeys.建材表) Then
                                flag = dicDit(DescriptionItemKeys.建材表).ToString = "True"
                                If flag Then
                                    exSheet.SetValue(CellKeys.記載図書1, dmyCnt, 0, DescriptionItemKeys.建材表.ToString)
                                    dmyCnt += 1
                                End If
                            End If
                            If dicDit.ContainsKey(DescriptionItemKeys.その他) Then
                                s = dicDit(DescriptionItemKeys.その他).ToString.Trim
                                If s.Length > 0 Then
                                    exSheet.SetValue(CellKeys.記載図書1, dmyCnt, 0, s)
                                    dmyCnt += 1
                                End If
                            End If
                            If dicDit.ContainsKey(DescriptionItemKeys.その他2) Then
                                s = dicDit(DescriptionItemKeys.その他2).ToString.Trim
                                If s.Length > 0 Then
                                    exSheet.SetValue(CellKeys.記載図書1, dmyCnt, 0, s)
                                    dmyCnt += 1
                                End If
                            End If
                            If dicDit.ContainsKey(DescriptionItemKeys.その他3) Then
                                s = dicDit(DescriptionItemKeys.その他3).ToString.Trim
                                If s.Length > 0 Then
                                    exSheet.SetValue(CellKeys.記載図書1, dmyCnt, 0, s)
                                    dmyCnt += 1
                                End If
                            End If
                            dicDit = Nothing
                        End If

                        ' タイトル

                        exSheet.SetValue(CellKeys.グループ番号, 0, row, g.Number.ToString)
                        ' 文書区分index

                        For Each idii As FixedKeyObjectItemBase(Of UnitAirFormaldehydeInteriorMaterialTypes, UnitAirFormaldehydeInteriorMaterialTypeKeys, Belsara.BaseCollections.DataFixedKeyObjectItem(Of UnitAirFormaldehydeInteriorMaterialTypes, UnitAirFormaldehydeInteriorMaterialTypeKeys)) In FixedDatas.UnitAirFormaldehydeInteriorMaterialTypes
                            ' Two document keys per material type are read, one for the True
                            ' argument and one for False. The box is marked if either parses as
                            ' True; None keys and unparsable text count as False.
                            dik = du.ConvertFromUnitAirFormaldehydeInteriorMaterialTypesKey(idii.Key, True)
                            value1 = False
                            If dik <> DocumentUnitAirFormaldehydeKeys.None Then
                                Boolean.TryParse(du.GetValue(dik), value1)
                            End If
                            dik = du.ConvertFromUnitAirFormaldehydeInteriorMaterialTypesKey(idii.Key, False)
                            value2 = False
                            If dik <> DocumentUnitAirFormaldehydeKeys.None Then
                                Boolean.TryParse(du.GetValue(dik), value2)
                            End If
                            flag = (value1 Or value2)

                            ' Only these three types have cells. Any other type key is read but
                            ' not printed.
                            Select Case idii.Key
                                Case UnitAirFormaldehydeInteriorMaterialTypeKeys.製材等
                                    exSheet.SetValue(CellKeys.居室使用建材_製材等, 0, row, If(flag, "■", ""))
                                Case UnitAirFormaldehydeInteriorMaterialTypeKeys.特定建材
                                    exSheet.SetValue(CellKeys.居室使用建材_特定建材, 0, row, If(flag, "■", ""))
                                Case UnitAirFormaldehydeInteriorMaterialTypeKeys.その他の建材
                                    exSheet.SetValue(CellKeys.居室使用建材_その他の建材, 0, row, If(flag, "■", ""))
                            End Select
                        Next


                        ' 居室ホルムアルデヒド
                        isOne = True
                        ' The not-applicable box is ticked only when no mapped living-room rank
                        ' key reads True, including keys outside the three printed grades.
                        For Each idii As FixedKeyObjectItemBase(Of UnitAirFormaldehydeLivingRankTypes, UnitAirFormaldehydeLivingRankTypeKeys, Belsara.BaseCollections.DataFixedKeyObjectItem(Of UnitAirFormaldehydeLivingRankTypes, UnitAirFormaldehydeLivingRankTypeKeys)) In FixedDatas.UnitAirFormaldehydeLivingRankTypes

                            dick = du.ConvertFromUnitAirFormaldehydeLivingRankTypesKey(idii.Key)
                            If dick <> DocumentUnitAirFormaldehydeKeys.None Then
                                flag = False
                                Boolean.TryParse(du.GetValue(dick), flag)
                                If flag Then isOne = False
                                Select Case dick
                                    Case DocumentUnitAirFormaldehydeKeys.居室ホルムアルデヒド_発散等級_等級3
                                        exSheet.SetValue(CellKeys.居室ホルムアルデヒド_発散等級_等級3, 0, row, If(flag, "■", ""))
                                    Case DocumentUnitAirFormaldehydeKeys.居室ホルムアルデヒド_発散等級_等級2
                                        exSheet.SetValue(CellKeys.居室ホルムアルデヒド_発散等級_等級2, 0, row, If(flag, "■", ""))
                                    Case DocumentUnitAirFormaldehydeKeys.居室ホルムアルデヒド_発散等級_等級1
                                        exSheet.SetValue(CellKeys.居室ホルムアルデヒド_発散等級_等級1, 0, row, If(flag, "■", ""))
                                End Select
                            End If
                        Next

                        exSheet.SetValue(CellKeys.居室ホルムアルデヒド_発散等級_該当なし, 0, row, If(isOne, "■", ""))

                        ' 天井裏ホルムアルデヒド
                        isOne = True
                        ' Here only grades 3 and 2 clear the not-applicable box; a True measure
                        ' method does not.
                        For Each idii As FixedKeyObjectItemBase(Of UnitAirFormaldehydeRoofRankTypes, UnitAirFormaldehydeRoofRankTypeKeys, Belsara.BaseCollections.DataFixedKeyObjectItem(Of UnitAirFormaldehydeRoofRankTypes, UnitAirFormaldehydeRoofRankTypeKeys)) In FixedDatas.UnitAirFormaldehydeRoofRankTypes

                            dik = du.ConvertFromUnitAirFormaldehydeRoofRankTypesKey(idii.Key)
                            If dik <> DocumentUnitAirFormaldehydeKeys.None Then
                                flag = False
                                Boolean.TryParse(du.GetValue(dik), flag)
                                Select Case dik
                                    Case DocumentUnitAirFormaldehydeKeys.天井裏ホルムアルデヒド_発散等級_等級3
                                        exSheet.SetValue(CellKeys.天井裏ホルムアルデヒド_発散等級_等級3, 0, row, If(flag, "■", ""))
                                        If flag Then isOne = False
                                    Case DocumentUnitAirFormaldehydeKeys.天井裏ホルムアルデヒド_発散等級_等級2
                                        exSheet.SetValue(CellKeys.天井裏ホルムアルデヒド_発散等級_等級2, 0, row, If(flag, "■", ""))
                                        If flag Then isOne = False
                                    Case DocumentUnitAirFormaldehydeKeys.天井裏ホルムアルデヒド_措置方法
                                        exSheet.SetValue(CellKeys.天井裏ホルムアルデヒド_措置方法, 0, row, If(flag, "■", ""))
                                End Select
                            End If
                        Next
                        exSheet.SetValue(CellKeys.天井裏ホルムアルデヒド_発散等級_該当なし, 0, row, If(isOne, "■", ""))
                        ' Writes the measure-method cell again from GetBoolValue, overwriting the
                        ' mark set in the loop.
                        flag = du.GetBoolValue(DocumentUnitAirFormaldehydeKeys.天井裏ホルムアルデヒド_措置方法)
                        exSheet.SetValue(CellKeys.天井裏ホルムアルデヒド_措置方法, 0, row, If(flag, "■", ""))

                        ' 居室等級
                        intValue = du.GetIntValue(DocumentUnitAirFormaldehydeKeys.居室_等級)
                        ' A grade of zero or less leaves the cell untouched.
                        If intValue > 0 Then
                            exSheet.SetValue(CellKeys.居室_等級, 0, row, intValue.ToString)
                        End If

                        ' 天井裏等級
                        intValue = du.GetIntValue(DocumentUnitAirFormaldehydeKeys.天井裏_等級)
                        If intValue > 0 Then
                            exSheet.SetValue(CellKeys.天井裏_等級, 0, row, intValue.ToString)
                        End If

                        ' Incremented only for printed groups, and each record occupies four row
                        ' offsets.
                        count += 1
                        row += 4
                    End If
                Next
            Finally
                _document.UnitAirFormaldehyde.PrintingFlg = False
            End Try
            Return True
        End Function

        ''' <summary>
        ''' Nothing is drawn at worksheet level; only the parent book's paper size is applied.
        ''' </summary>
        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)
            SetPaperSize(workSheet, Me.BookBase.PaperSizeName)
        End Sub

        ''' <summary>
        ''' Keys resolved to template anchor cells. Record cells are offset by row for each group,
        ''' and 記載図書1 is offset by dmyCnt for each description entry.
        ''' </summary>
        Private Enum CellKeys
            グループ番号 = 1000
            居室使用建材_製材等 = 1010
            居室使用建材_特定建材 = 1011
            居室使用建材_その他の建材 = 1012
            居室ホルムアルデヒド_発散等級_該当なし = 1020
            居室ホルムアルデヒド_発散等級_等級3 = 1021
            居室ホルムアルデヒド_発散等級_等級2 = 1022
            居室ホルムアルデヒド_発散等級_等級1 = 1023
            天井裏ホルムアルデヒド_発散等級_該当なし = 1030
            天井裏ホルムアルデヒド_発散等級_等級3 = 1031
            天井裏ホルムアルデヒド_発散等級_等級2 = 1032
            天井裏ホルムアルデヒド_措置方法 = 1033
            居室_等級 = 1990
            天井裏_等級 = 1991
            記載図書1 = 100
            記載図書2 = 101
            記載図書他1 = 190
            記載図書他2 = 191
            記載図書他3 = 192
        End Enum
    End Class
End Namespace
