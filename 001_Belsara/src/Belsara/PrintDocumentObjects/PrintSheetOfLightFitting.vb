' Fills a sheet with fitting numbers 1 to 600 from the active document's openings, taken in blocks
' of 200. Each row holds the number, spec symbol, width and height. At the start of each block a
' scan decides whether the block is printed in full or skipped. Printed rows fill four groups of
' 50 on a page, and every further 200 printed rows add a page.
Imports Belsara.DocumentObjects
Imports Belsara.ExcelLateBinding
Imports Belsara.FixedDataObjects
Imports Belsara.BaseCollections
Imports Belsara.VirtualExcel
Namespace Belsara.PrintDocumentObjects
    <Serializable()> _
    Public Class PrintSheetOfLightFitting
        Inherits PrintSheetBase
        Private ReadOnly _parentBookObject As PrintDocumentBase

        Public Sub New(ByVal printDocumentOfEvaluation As PrintDocumentBase, ByVal pageNumber As PageNumber)
            MyBase.New(printDocumentOfEvaluation, pageNumber)
            Me._parentBookObject = printDocumentOfEvaluation
        End Sub

        Public Overloads Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return Me._parentBookObject
            End Get
        End Property

        Public Overloads Overrides ReadOnly Property SheetName() As String
            Get
                Return "建具寸法"
            End Get
        End Property

        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            Me.HeaderFooterWrite(exSheet)
            Dim dataExist As Boolean
            Dim column As Integer
            Dim times As Integer = 0
            Dim numberOfTimes As Integer
            Dim fittingNumber As Integer = 1 '建具番号
            Dim openingItem As Opening
            Do
                ' This runs when fittingNumber is 1, 201 or 401, and dataExist keeps its result
                ' for the rest of that block.
                If ((fittingNumber - 1) Mod 200) = 0 Then
                    '200件ごとに記入するデータが存在するかどうかを判断する
                    dataExist = False
                    ' The scan stops at the first missing number, so a block whose first number
                    ' has no opening counts as empty even if later numbers have spec symbols.
                    For i As Integer = fittingNumber To fittingNumber + 199
                        openingItem = Me._document.Root.ActiveDocument.Openings.FindNumber(i)
                        If openingItem Is Nothing Then
                            '建具が存在しない場合
                            Exit For
                        Else
                            If openingItem.SpecSymbol.Trim <> "" Then
                                dataExist = True
                                Exit For
                            End If
                        End If
                    Next
                End If
                If dataExist Then
                    ' times counts the rows written on the current page, so the 201st printed row
                    ' starts a new page and restarts at the top.
                    If times = 200 Then
                        times = 0
                        exSheet.AddPage()
                    End If
                    ' セルキー等を計算する。
                    numberOfTimes = Int(times / 50) * 4 '0,4,8,...
                    column = times Mod 50
                    ' 建具番号を格納する。
                    exSheet.SetValue(CellKeys.番号, column, numberOfTimes, fittingNumber.ToString)

                    ' 建具を操作する。
                    openingItem = Me._document.Root.ActiveDocument.Openings.FindNumber(fittingNumber)
                    ' A number with no opening still gets its number cell, and its other three
                    ' cells stay empty.
                    If openingItem IsNot Nothing Then
                        ' 仕様符号を取得し、格納する。
                        exSheet.SetValue(CellKeys.仕様符号, column, numberOfTimes, openingItem.SpecSymbol)
                        exSheet.SetValue(CellKeys.幅, column, numberOfTimes, Format(openingItem.Width, "#,##0.000"))
                        exSheet.SetValue(CellKeys.高さ, column, numberOfTimes, Format(openingItem.Height, "#,##0.000"))
                    End If
                    times += 1
                Else
                    '200件あとにジャンプする
                    fittingNumber += 199
                End If
                fittingNumber += 1
            Loop While fittingNumber <= 600

            Return True
        End Function

        Private Enum CellKeys
            番号 = 1101
            仕様符号 = 1201
            幅 = 1301
            高さ = 1401
        End Enum
    End Class
End Namespace
