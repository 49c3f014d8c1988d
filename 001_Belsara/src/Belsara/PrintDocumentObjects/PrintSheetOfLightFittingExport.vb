' Writes the construction-evaluation fitting sheet. The subject name and the apply date go into
' fixed cells. Fitting numbers 1 to 600 are then read from the active document's openings and
' placed by number into three areas of 200. Each fitting's spec symbol, width and height are
' written as text, with a three-decimal cell format on the size cells. The worksheet update
' afterwards only protects the sheet with the application's sheet password.
Imports Belsara.DocumentObjects
Imports Belsara.VirtualExcel
Imports Belsara.ExcelLateBinding

Namespace Belsara.PrintDocumentObjects
    ''' <summary>
    ''' Builds the construction-evaluation fitting list across three fixed sheet areas and stores
    ''' the fittings that have a spec symbol in ZALLALORConstants.FittingList. That list is replaced
    ''' on every call.
    ''' </summary>
    <Serializable()> _
    Public Class PrintSheetOfLightFittingExport
        Inherits PrintSheetBase
        ''' <summary>
        ''' Holds the print document passed to the constructor; UpdateVirtualExcelSheet also takes
        ''' its Document when _document has not been set.
        ''' </summary>
        Private ReadOnly _parentBookObject As PrintDocumentBase

        Private Const _sheetVersion_1101 As String = "1101"
        ''' <summary>
        ''' The constructor writes this into _sheetVersion.
        ''' </summary>
        Private Const _currentSheetVersion As String = _sheetVersion_1101

        Public Sub New(ByVal printDocumentOfEvaluation As PrintDocumentBase, ByVal pageNumber As PageNumber)
            MyBase.New(printDocumentOfEvaluation, pageNumber)
            Me._sheetVersion = _currentSheetVersion
            Me._parentBookObject = printDocumentOfEvaluation
        End Sub

        Public Overloads Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return Me._parentBookObject
            End Get
        End Property

        Public Overloads Overrides ReadOnly Property SheetName() As String
            Get
                'NOTE:V1.4.1 長期手引（建設住宅性能評価）70P対応
                Return "建具寸法(建設)"
            End Get
        End Property

        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            Me.HeaderFooterWrite(exSheet)
            '建具リストにインプットする要素であるリストデータを作成する
            Dim fittingData As New Collections.Generic.List(Of ZALLALOR.ZALLALORConstants.FittingStruct)

            ' The document comes from the parent book only when the base has not already set it.
            If Me._document Is Nothing Then
                Me._document = Me._parentBookObject.Document
            End If

            Dim column As Integer
            Dim numberOfTimes As Integer = 0
            Dim totalData As Integer = 0

            '案件略称
            exSheet.SetValue(CellKeys.案件略称, Me._document.Properties.SubjectName)
            '交付年月日
            Dim applyDate As String = Me._document.Properties.ApplyDate.ToString()
            ' This stays empty when the apply date text cannot be read as a date, so an empty
            ' string is written to the date cell.
            Dim thisApplyDate As String = ""
            If IsDate(applyDate) Then
                ' Year, month and day are joined without zero padding, so month 3 and day 5 give
                ' "3月5日".
                thisApplyDate = CDate(applyDate).Year.ToString() & "年" & CDate(applyDate).Month.ToString() & "月" & CDate(applyDate).Day.ToString() & "日"
            End If
            exSheet.SetValue(CellKeys.年月日, thisApplyDate)

            Dim targetSheet As Integer = 1
            Dim openingItem As Opening
            ' Every number from 1 to 600 advances totalData, whether the fitting exists or not, so
            ' a fitting's cell depends only on its number. Numbers 1–200 go to area 1, 201–400 to
            ' area 2 and 401–600 to area 3, and missing numbers leave gaps.
            For index = 1 To 600
                ' This is reached at indexes 201 and 401.
                If totalData = 200 Then
                    totalData = 0
                    targetSheet += 1
                End If
                openingItem = Me._document.Root.ActiveDocument.Openings.FindNumber(index)
                If openingItem IsNot Nothing Then
                    '建具が存在する場合
                    numberOfTimes = Int(totalData / 50) * 4
                    column = totalData Mod 50

                    '建具の情報を取得する
                    Dim fittingItem As New ZALLALOR.ZALLALORConstants.FittingStruct
                    With fittingItem
                        fittingItem.name = openingItem.SpecSymbol
                        ' Width and height are formatted with thousands separators and three
                        ' decimals before being stored as strings.
                        fittingItem.width = Format(openingItem.Width, "#,##0.000")
                        fittingItem.height = Format(openingItem.Height, "#,##0.000")
                    End With

                    ' Only fittings with a non-blank spec symbol enter the list, but the sheet
                    ' below receives every present fitting, blank ones included.
                    If fittingItem.name.Trim <> "" Then
                        fittingData.Add(fittingItem)
                    End If

                    ' シートごとのセルに格納する
                    Select Case targetSheet
                        Case 1
                            exSheet.SetValue(CellKeys.仕様符号１, column, numberOfTimes, fittingItem.name)
                            exSheet.SetValue(CellKeys.幅１, column, numberOfTimes, fittingItem.width)
                            exSheet.SetValue(CellKeys.高さ１, column, numberOfTimes, fittingItem.height)
                            exSheet.Cell(CellKeys.幅１, column, numberOfTimes).Attr.Format = "0.000"
                            exSheet.Cell(CellKeys.高さ１, column, numberOfTimes).Attr.Format = "0.000"
                        Case 2
                            exSheet.SetValue(CellKeys.仕様符号２, column, numberOfTimes, fittingItem.name)
                            exSheet.SetValue(CellKeys.幅２, column, numberOfTimes, fittingItem.width)
                            exSheet.SetValue(CellKeys.高さ２, column, numberOfTimes, fittingItem.height)
                            exSheet.Cell(CellKeys.幅２, column, numberOfTimes).Attr.Format = "0.000"
                            exSheet.Cell(CellKeys.高さ２, column, numberOfTimes).Attr.Format = "0.000"
                        Case 3
                            exSheet.SetValue(CellKeys.仕様符号３, column, numberOfTimes, fittingItem.name)
                            exSheet.SetValue(CellKeys.幅３, column, numberOfTimes, fittingItem.width)
                            exSheet.SetValue(CellKeys.高さ３, column, numberOfTimes, fittingItem.height)
                            exSheet.Cell(CellKeys.幅３, column, numberOfTimes).Attr.Format = "0.000"
                            exSheet.Cell(CellKeys.高さ３, column, numberOfTimes).Attr.Format = "0.000"
                    End Select
                End If

                totalData += 1

            Next

            '建具リストにキャッシュする
            ZALLALOR.ZALLALORConstants.FittingList = fittingData

            Return True
        End Function

        ''' <summary>
        ''' This only protects the sheet; the base UpdateWorkSheet is not called.
        ''' </summary>
        Public Overloads Overrides Sub UpdateWorkSheet(ByVal workSheet As WorkSheet)
            workSheet.Protect(ZALLALOR.Root.Constants.ExcelSheetPassword)
        End Sub

        ''' <summary>
        ''' The 1201/1301/1401 keys belong to area 1, the 2xxx keys to area 2 and the 3xxx keys to
        ''' area 3. 案件略称 and 年月日 are single cells written without row or column offsets.
        ''' </summary>
        Private Enum CellKeys As Integer
            案件略称 = 1001
            年月日 = 1101
            仕様符号１ = 1201
            幅１ = 1301
            高さ１ = 1401
            仕様符号２ = 2201
            幅２ = 2301
            高さ２ = 2401
            仕様符号３ = 3201
            幅３ = 3301
            高さ３ = 3401
        End Enum

    End Class


End Namespace
