' Fills the third page of the long-term structure document on a virtual Excel sheet, using the one
' room that is selected for long-term certification. The constructor keeps the parent print
' document and copies its sheet type, and the sheet type chooses the output sheet name.
' UpdateVirtualExcelSheet writes the header and footer, then scans the diagram rooms. With exactly
' one qualifying room it writes that room's number, floor and floor area, plus three checkbox
' pairs for the access routes. With no qualifying room, or more than one, it writes only the
' checkbox pairs, and leaves every box unchecked.
Imports ZALLALOR
Imports Belsara.FixedDataObjects
Imports Belsara.VirtualExcel

Namespace Belsara.PrintDocumentObjects
    ''' <summary>長期使用構造等の図書 第三面</summary>
    <Serializable()> _
    Public Class PrintSheetOfLongTermAppliance3
        Inherits PrintSheetBase

        ''' <summary>プリントセット種別</summary>
        Private _sheetType As LongTermApplianceTypes

        ''' <summary>セル値への直接的なアクセスを可能とするための列挙体</summary>
        Private Enum CellKeys
            住戸の番号 = 3001
            住戸の存する階 = 3011
            専用部分の床面積 = 3021
            住戸への経路_共用階段_無 = 3031
            住戸への経路_共用階段_有 = 3032
            住戸への経路_共用廊下_無 = 3033
            住戸への経路_共用廊下_有 = 3034
            住戸への経路_エレベーター_無 = 3035
            住戸への経路_エレベーター_有 = 3036
        End Enum

        ''' <summary>BookObject 親オブジェクト</summary>
        Private _parentBookObject As PrintDocumentBase

        ''' <summary>コンストラクタ</summary>
        Public Sub New(ByVal printDocumentOfLongTermAppliance As PrintDocumentBase, ByVal pageNumber As PageNumber)
            MyBase.New(printDocumentOfLongTermAppliance, pageNumber)

            _parentBookObject = printDocumentOfLongTermAppliance
            ' DirectCast throws InvalidCastException unless the parent is a
            ' PrintDocumentOfLongTermAppliance. The enum value is copied here once, so SheetName
            ' and every later write use the type the parent had at construction.
            _sheetType = DirectCast(_parentBookObject, PrintDocumentOfLongTermAppliance).SheetType

        End Sub

#Region " プロパティ "

        ''' <summary>プリントセット種別</summary>
        Public ReadOnly Property SheetType() As LongTermApplianceTypes
            Get
                Return _sheetType
            End Get
        End Property

        ''' <summary>対象BOOKへのオブジェクト参照</summary>
        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        ''' <summary>シート名称</summary>
        Public Overrides ReadOnly Property SheetName() As String
            Get
                ' Type No4 uses the "04_" sheet of the template; every other type shares the "01_"
                ' sheet.
                If _sheetType = LongTermApplianceTypes.No4 Then
                    Return "04_第三面"
                Else
                    Return "01_第三面"
                End If
            End Get
        End Property

#End Region

#Region " Overrides関数 "

        ''' <summary>
        ''' オブジェクトの内容に応じて VirtualExcelシートを更新する
        ''' </summary>
        ''' <param name="exSheet">生成する対象の ExcelSheet</param>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            '印刷出力されたページに設定されるフッタ
            Me.HeaderFooterWrite(exSheet)

            ' Looks for exactly one candidate room. Invalid or disabled units are skipped, and the
            ' first selected unit is kept. A second selected unit clears the target and ends the
            ' loop, so two selected units give the same result as none.
            Dim target As DiagramRoom = Nothing
            For Each r As DiagramRoom In Me._document.DiagramRoot.Rooms
                If Not r.IsValidUnit() OrElse Not r.Enabled Then Continue For
                If r.EvaluationItemSelectedStates(EvaluationItemTypeKeys.長期要否).Selected Then
                    If (target Is Nothing) Then
                        target = r
                    Else
                        target = Nothing ' 対象が複数の場合は対象なしとする
                        Exit For
                    End If
                End If
            Next

            ' 長期認定対象の住戸があり、1住戸の場合に以下を設定する
            If (target IsNot Nothing) Then
                ' The number, floor and area cells (3001, 3011, 3021) are written only for a
                ' single unit; in the Else branch they are not touched and keep what the template
                ' holds.
                exSheet.SetValue(CellKeys.住戸の番号, target.Text)
                exSheet.SetValue(CellKeys.住戸の存する階, target.Floor.Text)
                exSheet.SetValue(CellKeys.専用部分の床面積, target.UnitFloorArea)
                ' Each route flag fills a pair of cells so that exactly one box is checked: True
                ' checks the 有 cell and False checks the 無 cell.
                If target.UnitInfos(DiagramRoom.UnitInfoTypes.当該住戸への経路_共用階段) Then
                    exSheet.SetValue(CellKeys.住戸への経路_共用階段_無, "□")
                    exSheet.SetValue(CellKeys.住戸への経路_共用階段_有, "☑")
                Else
                    exSheet.SetValue(CellKeys.住戸への経路_共用階段_無, "☑")
                    exSheet.SetValue(CellKeys.住戸への経路_共用階段_有, "□")
                End If
                If target.UnitInfos(DiagramRoom.UnitInfoTypes.当該住戸への経路_共用廊下) Then
                    exSheet.SetValue(CellKeys.住戸への経路_共用廊下_無, "□")
                    exSheet.SetValue(CellKeys.住戸への経路_共用廊下_有, "☑")
                Else
                    exSheet.SetValue(CellKeys.住戸への経路_共用廊下_無, "☑")
                    exSheet.SetValue(CellKeys.住戸への経路_共用廊下_有, "□")
                End If
                If target.UnitInfos(DiagramRoom.UnitInfoTypes.当該住戸への経路_エレベーター) Then
                    exSheet.SetValue(CellKeys.住戸への経路_エレベーター_無, "□")
                    exSheet.SetValue(CellKeys.住戸への経路_エレベーター_有, "☑")
                Else
                    exSheet.SetValue(CellKeys.住戸への経路_エレベーター_無, "☑")
                    exSheet.SetValue(CellKeys.住戸への経路_エレベーター_有, "□")
                End If
            Else
                '該当無しならすべて無しとする
                exSheet.SetValue(CellKeys.住戸への経路_共用階段_無, "□")
                ' Unlike a single unit whose flag is False, which checks 無, here neither box of a
                ' pair is checked, so no answer is given for any route.
                exSheet.SetValue(CellKeys.住戸への経路_共用階段_有, "□")
                exSheet.SetValue(CellKeys.住戸への経路_共用廊下_無, "□")
                exSheet.SetValue(CellKeys.住戸への経路_共用廊下_有, "□")
                exSheet.SetValue(CellKeys.住戸への経路_エレベーター_無, "□")
                exSheet.SetValue(CellKeys.住戸への経路_エレベーター_有, "□")
            End If

            ' Always returns True; nothing in this method reports failure.
            Return True
        End Function

#End Region


    End Class
End Namespace
