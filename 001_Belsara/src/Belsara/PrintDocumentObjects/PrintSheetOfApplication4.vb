' Fills the fourth sheet of an application printout with one row per dwelling unit, for either a
' long-term document or a regular one. UpdateVirtualExcelSheet first walks the ordered rooms of
' the document's diagram. It picks the target units and turns each one into a details record of
' ready-to-write strings. It then writes those records into the virtual Excel sheet, adding pages
' and rows as the count grows. Cell positions come from the CellKeys values, and _isLongTerm,
' fixed in the constructor, drives both the sheet name and which units are listed.
Imports System
Imports System.Collections.Generic
Imports Belsara.VirtualExcel
Imports Belsara.FixedDataObjects
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Windows.Forms
Imports ZALLALOR
Imports Belsara.DocumentObjects

Namespace Belsara.PrintDocumentObjects
    <Serializable()> _
    Partial Public Class PrintSheetOfApplication4
        Inherits PrintSheetBase

        Dim _parentBookObject As PrintDocumentBase
        ''' <summary>
        ''' Data rows per page, set in UpdateVirtualExcelSheet as the distance from the 住戸番号 row to
        ''' the tailOfPage row.
        ''' </summary>
        Dim _recordsOfPage As Integer
        Dim _isLongTerm As Boolean = False

        Public Sub New(ByVal printDocumentOfApplication As PrintDocumentBase, ByVal pageNumber As PageNumber)
            MyBase.New(printDocumentOfApplication, pageNumber)
            _parentBookObject = printDocumentOfApplication
            ' Long-term mode is decided once, from the concrete type of the owning document.
            _isLongTerm = TypeOf printDocumentOfApplication Is PrintDocumentOfLongTermAppliance
        End Sub

        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        ''' <summary>
        ''' Returns "評価の第四面" for a long-term document and "第四面" otherwise.
        ''' </summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                If _isLongTerm Then
                    Return "評価の第四面"
                Else
                    Return "第四面"
                End If
            End Get
        End Property
#Region "列挙子"
        ''' <summary>
        ''' Keys passed to the virtual sheet to locate cells; tailOfPage marks the row just past a
        ''' page's data area, so it fixes how many records fit on one page.
        ''' </summary>
        Private Enum CellKeys
            tailOfPage = 999
            番号 = 100
            タイプ名 = 110
            住戸番号 = 120
            階 = 130
            住戸の面積 = 140
            居室部分面積 = 150
            バルコニー等面積 = 160
            専用部分面積 = 170
            共用階段_有 = 180
            共用階段_無 = 181
            共用廊下_有 = 190
            共用廊下_無 = 191
            エレベーター_有 = 200
            エレベーター_無 = 201
            界壁_有 = 210
            界壁_無 = 211
            界床上階_有 = 220
            界床上階_無 = 221
            界床下階_有 = 230
            界床下階_無 = 231
        End Enum
#End Region

#Region "プライベート・メソッド"
        ''' <summary>
        ''' One output row held entirely as strings; each 有/無 field holds either a filled box or an
        ''' empty string.
        ''' </summary>
        Private Structure details
            Dim 番号 As String
            Dim タイプ名 As String
            Dim 住戸番号 As String
            Dim 階 As String
            Dim 住戸の面積 As String
            Dim 居室部分面積 As String
            Dim バルコニー等面積 As String
            Dim 専用部分面積 As String
            Dim 共用階段_有 As String
            Dim 共用階段_無 As String
            Dim 共用廊下_有 As String
            Dim 共用廊下_無 As String
            Dim エレベーター_有 As String
            Dim エレベーター_無 As String
            Dim 界壁_有 As String
            Dim 界壁_無 As String
            Dim 界床上階_有 As String
            Dim 界床上階_無 As String
            Dim 界床下階_有 As String
            Dim 界床下階_無 As String
        End Structure

        ''' <summary>
        ''' 階データから先頭の数字の部分を取り出す。
        ''' </summary>
        Private Function getFloorValue(ByVal arg As String) As String
            Dim ch As String
            Dim value As String = ""
            Dim beginNum As Boolean = False

            ' Copies every character until the first digit, then keeps only digits: "地下2階" gives
            ' "地下2" and "3階" gives "3", while a later digit is still appended, so "1F2" gives
            ' "12"; an empty string gives an empty string.
            For idx As Integer = 1 To arg.Length
                ch = Mid(arg, idx, 1)
                If IsNumeric(ch) Then
                    beginNum = True
                    value = value & ch
                ElseIf Not (beginNum) Then
                    value = value & ch
                End If
            Next

            Return value
        End Function

#End Region

#Region "パブリック・メソッド"
        ''' <summary>
        ''' Writes the header and footer, collects the records, then lays them out page by page;
        ''' always returns True.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As ExcelSheet) As Boolean
            ' ヘッダーフッターの作成
            HeaderFooterWrite(exSheet)

            'ERIオブジェクトデータの取得
            Dim dtl(_document.DiagramRoot.Rooms.Count) As details

            Dim isCheck As Boolean
            ' dtl has one more slot than there are rooms, and index counts the filled slots, so
            ' only dtl(0) to dtl(index - 1) are written later.
            Dim index As Integer = 0
            For Each unit As DiagramRoom In _document.DiagramRoot.Rooms.ToOrderItems()
                ' Units that fail IsValidUnit are never listed and take no number.
                If Not unit.IsValidUnit() Then
                    Continue For
                End If

                Dim isTargetUnit As Boolean = True
                ' In long-term mode only units whose 長期要否 evaluation item is selected are listed;
                ' in regular mode every valid unit is listed unless the project is in 変更 mode.
                If _isLongTerm Then
                    isTargetUnit = False
                    If unit.EvaluationItemSelectedStates(EvaluationItemTypeKeys.長期要否).Selected Then
                        isTargetUnit = True
                    End If
                ElseIf _document.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.変更 Then
                    ' In 変更 mode a unit is listed only when some ModifyRoom's CurrentRoom has the
                    ' same Text; entries without a CurrentRoom are skipped.
                    isTargetUnit = False
                    For Each cell As Belsara.DocumentObjects.ModifyRoom In _document.ModifyRooms
                        If cell.CurrentRoom Is Nothing Then
                            Continue For
                        End If
                        If unit.Text = cell.CurrentRoom.Text Then
                            isTargetUnit = True
                            Exit For
                        End If
                    Next
                End If

                If isTargetUnit Then
                    With dtl(index)
                        .タイプ名 = unit.DerivedPlanTypeName
                        .住戸番号 = unit.Text

                        Dim fBottom As String = getFloorValue(unit.FloorOfBottom.Text)
                        Dim fTop As String = getFloorValue(unit.FloorOfTop.Text)
                        ' A unit spanning floors shows a range, e.g. bottom "2階" and top "3階" give
                        ' "2～3"; a single-floor unit shows just "2".
                        If fBottom <> fTop Then
                            fBottom = fBottom & "～" & fTop
                        End If
                        .階 = fBottom

                        .住戸の面積 = unit.UnitFloorArea
                        ' Numeric areas are reformatted to two decimals, and non-numeric text is
                        ' kept as it stands.
                        If IsNumeric(.住戸の面積) Then
                            .住戸の面積 = CDbl(.住戸の面積).ToString("0.00")
                        End If
                        .居室部分面積 = unit.LivingRoomArea
                        If IsNumeric(.居室部分面積) Then
                            .居室部分面積 = CDbl(.居室部分面積).ToString("0.00")
                        End If
                        .バルコニー等面積 = unit.TotalBalconyArea
                        If IsNumeric(.バルコニー等面積) Then
                            .バルコニー等面積 = CDbl(.バルコニー等面積).ToString("0.00")
                        End If

                        ' The private area adds the already rounded unit and balcony areas,
                        ' counting each only if numeric: "65.50" and "10.25" give "75.75", and two
                        ' non-numeric areas give "0.00".
                        Dim total As Double = 0
                        If IsNumeric(.住戸の面積) Then
                            total = total + CDbl(.住戸の面積)
                        End If
                        If IsNumeric(.バルコニー等面積) Then
                            total = total + CDbl(.バルコニー等面積)
                        End If
                        .専用部分面積 = total.ToString("0.00")

                        isCheck = unit.UnitInfos(DiagramRoom.UnitInfoTypes.当該住戸への経路_共用階段)
                        ' A False flag marks the 有 cell and a True flag marks the 無 cell, so
                        ' exactly one box of each pair is filled.
                        .共用階段_有 = If(isCheck = False, "■", "")
                        .共用階段_無 = If(isCheck = True, "■", "")

                        isCheck = unit.UnitInfos(DiagramRoom.UnitInfoTypes.当該住戸への経路_共用廊下)
                        .共用廊下_有 = If(isCheck = False, "■", "")
                        .共用廊下_無 = If(isCheck = True, "■", "")

                        isCheck = unit.UnitInfos(DiagramRoom.UnitInfoTypes.当該住戸への経路_エレベーター)
                        .エレベーター_有 = If(isCheck = False, "■", "")
                        .エレベーター_無 = If(isCheck = True, "■", "")

                        isCheck = unit.UnitInfos(DiagramRoom.UnitInfoTypes.界壁_界床の有無_界壁)
                        .界壁_有 = If(isCheck = False, "■", "")
                        .界壁_無 = If(isCheck = True, "■", "")

                        isCheck = unit.UnitInfos(DiagramRoom.UnitInfoTypes.界壁_界床の有無_界床_上階)
                        .界床上階_有 = If(isCheck = False, "■", "")
                        .界床上階_無 = If(isCheck = True, "■", "")

                        isCheck = unit.UnitInfos(DiagramRoom.UnitInfoTypes.界壁_界床の有無_界床_下階)
                        .界床下階_有 = If(isCheck = False, "■", "")
                        .界床下階_無 = If(isCheck = True, "■", "")

                    End With
                    ' index advances only for listed units, keeping the filled records contiguous.
                    index = index + 1
                End If
            Next unit

            'データを設定する
            Dim roomCount As Integer = 0
            Dim index2 As Integer = 0
            ' Example: with 住戸番号 on row 10 and tailOfPage on row 20, each page holds 10 records,
            ' so 25 records fill pages of 10, 10 and 5.
            Dim rowData As Integer = exSheet.GetRow(CellKeys.住戸番号)
            Dim pageRows As New List(Of Integer)
            _recordsOfPage = exSheet.GetRow(CellKeys.tailOfPage) - rowData
            For i As Integer = 0 To index - 1
                ' ページを改める
                If index2 Mod _recordsOfPage = 0 Then
                    ' The first page uses the existing sheet; every later page is added only when
                    ' the per-page count runs out.
                    If i > 0 Then
                        exSheet.AddPage()

                        Dim rowOfPage As Integer = exSheet.GetRowOfActivePage(CellKeys.番号)
                        ' The new page keeps only one data row below the 番号 row, because each
                        ' further record inserts its own row.
                        exSheet.DeleteRow(rowOfPage + 1, _recordsOfPage - 1)
                    End If
                    roomCount = 0
                End If

                If roomCount > 0 Then
                    ' From the second record on a page, a row is inserted below the previous one,
                    ' offset by the active page's start row.
                    exSheet.InsertRow(rowData + roomCount + exSheet.ActivePageOffsetRow, 1)
                End If

                ' The running number uses i, so it continues across pages instead of restarting at
                ' 1, while roomCount gives the row offset within the page.
                exSheet.SetValue(CellKeys.番号, roomCount, 0, (i + 1).ToString())
                exSheet.SetValue(CellKeys.タイプ名, roomCount, 0, dtl(i).タイプ名)
                exSheet.SetValue(CellKeys.住戸番号, roomCount, 0, dtl(i).住戸番号)
                exSheet.SetValue(CellKeys.階, roomCount, 0, dtl(i).階)
                exSheet.SetValue(CellKeys.住戸の面積, roomCount, 0, dtl(i).住戸の面積)
                exSheet.SetValue(CellKeys.居室部分面積, roomCount, 0, dtl(i).居室部分面積)
                exSheet.SetValue(CellKeys.バルコニー等面積, roomCount, 0, dtl(i).バルコニー等面積)
                exSheet.SetValue(CellKeys.専用部分面積, roomCount, 0, dtl(i).専用部分面積)
                exSheet.SetValue(CellKeys.共用階段_有, roomCount, 0, dtl(i).共用階段_有)
                exSheet.SetValue(CellKeys.共用階段_無, roomCount, 0, dtl(i).共用階段_無)
                exSheet.SetValue(CellKeys.共用廊下_有, roomCount, 0, dtl(i).共用廊下_有)
                exSheet.SetValue(CellKeys.共用廊下_無, roomCount, 0, dtl(i).共用廊下_無)
                exSheet.SetValue(CellKeys.エレベーター_有, roomCount, 0, dtl(i).エレベーター_有)
                exSheet.SetValue(CellKeys.エレベーター_無, roomCount, 0, dtl(i).エレベーター_無)
                exSheet.SetValue(CellKeys.界壁_有, roomCount, 0, dtl(i).界壁_有)
                exSheet.SetValue(CellKeys.界壁_無, roomCount, 0, dtl(i).界壁_無)
                exSheet.SetValue(CellKeys.界床上階_有, roomCount, 0, dtl(i).界床上階_有)
                exSheet.SetValue(CellKeys.界床上階_無, roomCount, 0, dtl(i).界床上階_無)
                exSheet.SetValue(CellKeys.界床下階_有, roomCount, 0, dtl(i).界床下階_有)
                exSheet.SetValue(CellKeys.界床下階_無, roomCount, 0, dtl(i).界床下階_無)

                roomCount = roomCount + 1
                index2 = index2 + 1
            Next

            Return True
        End Function
#End Region

    End Class
End Namespace
