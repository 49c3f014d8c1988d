Imports ZALLALOR
Imports Belsara.FixedDataObjects

Namespace Belsara.PrintDocumentObjects

    ''' <summary>
    ''' 第三面（別紙）：長期使用構造等の確認を求める住戸の一覧（住戸が複数の場合の第三面の代用）。
    ''' 申請書（新規・変更）と認定申請書のどちらにも使う。1行に1住戸、ページがあふれると改ページする。
    ''' </summary>
    <Serializable()> _
    Public Class PrintSheetOfApplication3EvaluationItem
        Inherits PrintSheetBase

        ''' <summary>
        ''' Kept as the base type passed in, so BookBase returns the same object the sheet was built
        ''' with.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase
        ''' <summary>
        ''' Set once in the constructor and read only by SheetName.
        ''' </summary>
        Private _isLongTerm As Boolean = False

        ''' <summary>
        ''' Each route key for 無 is followed by its 有 key at the next number, which SetRoute relies
        ''' on when it writes key + 1, so renumbering must keep each pair adjacent.
        ''' </summary>
        Private Enum CellKeys
            番号 = 3000
            住戸の番号 = 3001
            住戸の存する階 = 3011
            専用部分の床面積 = 3021
            住戸への経路_共用階段_無 = 3031
            住戸への経路_共用階段_有 = 3032
            住戸への経路_共用廊下_無 = 3033
            住戸への経路_共用廊下_有 = 3034
            住戸への経路_エレベーター_無 = 3035
            住戸への経路_エレベーター_有 = 3036
            tailOfPage = 9999
        End Enum

        Public Sub New(ByVal printDocumentOfApplication As PrintDocumentBase, ByVal pageNumber As PageNumber)
            MyBase.New(printDocumentOfApplication, pageNumber)
            _parentBookObject = printDocumentOfApplication
            ' True when the parent document is a PrintDocumentOfLongTermAppliance or derives from
            ' it.
            _isLongTerm = TypeOf printDocumentOfApplication Is PrintDocumentOfLongTermAppliance
        End Sub

        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        Public Overrides ReadOnly Property SheetName() As String
            Get
                If _isLongTerm Then
                    Return "評価の第三面（別紙）"
                Else
                    Return "第三面（別紙）"
                End If
            End Get
        End Property

        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            Me.HeaderFooterWrite(exSheet)

            ' 1ページの行数は 番号 の行から tailOfPage の行の手前まで
            Dim recordsOfPage As Integer = exSheet.GetRow(CellKeys.tailOfPage) - exSheet.GetRow(CellKeys.番号)
            Dim count As Integer = 0
            ' Units are written in the order ToOrderItems returns, and count includes only printed
            ' units, so skipped units leave no gaps in 番号.
            For Each unit As DiagramRoom In _document.DiagramRoot.Rooms.ToOrderItems()
                If Not unit.IsValidUnit() OrElse Not unit.Enabled Then Continue For
                If Not unit.EvaluationItemSelectedStates(EvaluationItemTypeKeys.長期要否).Selected Then Continue For

                ' A page is added before each unit that does not fit. For example, with 20 rows
                ' per page, the 21st unit (count 20) adds a page and goes to row 0. The first page
                ' is never added here.
                If count > 0 AndAlso count Mod recordsOfPage = 0 Then
                    exSheet.AddPage()
                End If
                ' The row is relative to the current page, so it restarts at 0 after each AddPage.
                Dim row As Integer = count Mod recordsOfPage
                exSheet.SetValue(CellKeys.番号, row, 0, (count + 1).ToString())
                exSheet.SetValue(CellKeys.住戸の番号, row, 0, unit.Text)
                exSheet.SetValue(CellKeys.住戸の存する階, row, 0, unit.Floor.Text)
                exSheet.SetValue(CellKeys.専用部分の床面積, row, 0, unit.UnitFloorArea)
                SetRoute(exSheet, row, CellKeys.住戸への経路_共用階段_無, unit.UnitInfos(DiagramRoom.UnitInfoTypes.当該住戸への経路_共用階段))
                SetRoute(exSheet, row, CellKeys.住戸への経路_共用廊下_無, unit.UnitInfos(DiagramRoom.UnitInfoTypes.当該住戸への経路_共用廊下))
                SetRoute(exSheet, row, CellKeys.住戸への経路_エレベーター_無, unit.UnitInfos(DiagramRoom.UnitInfoTypes.当該住戸への経路_エレベーター))
                count += 1
            Next
            ' Returns True even when no unit qualifies and the sheet holds only its header and
            ' footer.
            Return True
        End Function

        ''' <summary>経路の 無 の欄(key)と 有 の欄(key + 1)のどちらか一方に印を付ける。</summary>
        Private Sub SetRoute(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet, ByVal row As Integer, ByVal key As CellKeys, ByVal exists As Boolean)
            ' When exists is true, 有 gets the checked mark and 無 the empty box. When it is false,
            ' the marks are swapped.
            exSheet.SetValue(key, row, 0, If(exists, "□", "☑"))
            exSheet.SetValue(key + 1, row, 0, If(exists, "☑", "□"))
        End Sub
    End Class

End Namespace
