' Builds the printed type classification diagram page in two passes. UpdateVirtualExcelSheet
' writes the header, the footer and the subject name, then TypeMapForPrint renders the diagram
' drawing page to an EMF temporary file. It fits that file into the area between the cells keyed
' 998 and 999 and stores the file, size and position in GraphicsInfo. UpdateWorkSheet reads those
' GraphicsInfo values to insert the picture into the real worksheet and apply the map paper size,
' so it depends on the virtual pass having run first. SheetName picks the portrait template only
' when the whole-page map is printed in portrait.
Imports Belsara.DocumentObjects
Imports Belsara.VirtualExcel
Imports Belsara.ExcelLateBinding
Imports Belsara.PrintDocumentObjects.Extensions
Imports ZALLALOR

Namespace Belsara.PrintDocumentObjects
    <Serializable()> _
    Public Class PrintSheetOfTypeMap
        Inherits PrintSheetBase

        ''' <summary>
        ''' Parent print document given to the constructor and returned by BookBase.
        ''' </summary>
        Private _parentBookObject As PrintDocumentBase
        Public Sub New(ByVal printDocumentOfGroupingMap As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber)
            MyBase.New(printDocumentOfGroupingMap, pageNumber)
            _parentBookObject = printDocumentOfGroupingMap
        End Sub

        Public Overrides ReadOnly Property BookBase() As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        ''' <summary>
        ''' Rewritten on every SheetName read. In whole-page mode an orientation other than
        ''' "Landscape" or "Portrait" keeps the last assigned name, which starts as the landscape
        ''' one.
        ''' </summary>
        Private _sheetName As String = "タイプ分類図"
        Public Overrides ReadOnly Property SheetName As String
            Get
                If _printDocument.MapWholePagePrint Then
                    Select Case _printDocument.MapOrientation
                        Case "Landscape"
                            _sheetName = "タイプ分類図"
                        Case "Portrait"
                            _sheetName = "タイプ分類図_縦"
                    End Select
                Else
                    _sheetName = "タイプ分類図"
                End If

                Return _sheetName
            End Get
        End Property

        ''' <summary>
        ''' Always returns True. The anchor cells get no values here; they are only measured, and
        ''' the picture itself is added later in UpdateWorkSheet.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean
            HeaderFooterWrite(exSheet)
            exSheet.SetValue(CellKeys.件名, _document.Properties.SubjectName)
            TypeMapForPrint(exSheet, CellKeys.分類図始点, CellKeys.分類図終点)
            Return True
        End Function


        ''' <summary>
        ''' Keys the virtual sheet resolves to template cells. 200 receives the subject name, and
        ''' 998 and 999 mark the top-left and bottom-right corners of the diagram area.
        ''' </summary>
        Private Enum CellKeys
            件名 = 200
            分類図始点 = 998
            分類図終点 = 999
        End Enum

        ''' <summary>
        ''' Measures the diagram area by summing column widths and row heights up to each anchor
        ''' cell. It then renders the diagram to an EMF, scales and centres it inside that area, and
        ''' leaves the result in GraphicsInfo for UpdateWorkSheet.
        ''' </summary>
        Public Sub TypeMapForPrint(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet, _
                                ByVal startCellKey As Integer, ByVal endCellKey As Integer)
            Dim width As Integer = 0
            Dim startPoint As Integer = 0

            Dim nowBottomWidth As Integer = 0
            Dim nowTopWidth As Integer = 0

            Dim nowBottomHeight As Double = 0.0
            Dim nowTopHeight As Double = 0.0

            'CellKey左上範囲を示す
            For col As Integer = 1 To exSheet.GetCol(startCellKey)
                ' Sums ColWidth2 for first Pos indices 0 through GetCol(startCellKey)-1, with the
                ' second index fixed at 2, giving the horizontal offset of the start anchor. The
                ' sum is then negated, divided by 41 and rounded.
                nowBottomWidth += exSheet.XlBook.Pos(col - 1, 2).ColWidth2
            Next

            '紙面幅
            startPoint = CInt(nowBottomWidth * -1 / 41) 'エクセルピクセル≒ワークシートピクセル(normalizedPointsポイントの定数で除算)

            'CellKey右下範囲を示す
            For col As Integer = 1 To exSheet.GetCol(endCellKey)
                nowTopWidth += exSheet.XlBook.Pos(col - 1, 2).ColWidth2
            Next

            '紙面幅
            width = CInt(nowTopWidth * -1 / 41) 'エクセルピクセル≒ワークシートピクセル(normalizedPointsポイントの定数で除算)

            'CellKey左上範囲を示す
            For row As Integer = 1 To exSheet.GetRow(startCellKey)
                ' Heights are summed with the first Pos index fixed at 4 and are not divided.
                ' nowBottomHeight ends as the top offset of the area.
                nowBottomHeight += exSheet.XlBook.Pos(4, row - 1).RowHeight2
            Next

            'CellKey右下範囲を示す
            For row As Integer = 1 To exSheet.GetRow(endCellKey)
                nowTopHeight += exSheet.XlBook.Pos(4, row - 1).RowHeight2
            Next


            '==========グラフィックオブジェクトの設定==========
            Dim defaultWidth As Integer = width - startPoint
            ' Example: row sums of 120 before the start anchor and 620 before the end anchor give
            ' defaultHeight 500, which also becomes GraphicsInfo.baseSize.
            Dim defaultHeight As Double = nowTopHeight - nowBottomHeight

            GraphicsInfo.baseSize = CSng(defaultHeight)
            ' A new temporary file is registered with the root document. Its path is the EMF
            ' target here and the picture source in UpdateWorkSheet.
            GraphicsInfo.temporaryFile = _document.Root.TemporaryFiles.AddFile()

            Dim control As New Windows.Forms.Control()
            control.Size = DiagramDrawingEditer.GetPrintPixcelSize(defaultWidth, defaultHeight)

            ' Draws the active document's drawing page when one is open, otherwise this sheet's
            ' own document's page, in whole-view zoom on a control sized to the print area.
            Dim editer As New DiagramDrawingEditer(If(_document.Root.ActiveDocument IsNot Nothing, _document.Root.ActiveDocument.DiagramRoot.DrawingPage, _document.DiagramRoot.DrawingPage), _
                                                   control, True, DiagramDrawingEditer.ZoomModes.全体表示)

            ' With an active document, the selection is cleared and the editor redraws before
            ' saving; drawing styles are cleared only when a work page is also active.
            If _document.Root.ActiveDocument IsNot Nothing Then
                If _document.Root.ActiveWorkPage IsNot Nothing Then
                    editer.DrawingStyles.Clear()
                End If

                editer.SelectedItems.Clear()
                editer.Draw()
            End If

            editer.ActiveDrawTextIndex = 1
            editer.SaveEmf(GraphicsInfo.temporaryFile.FullPath, _document.Root.ActivePrinterName)
            editer.Dispose()
            control.Dispose()

            ' Loaded only to read the rendered EMF's dimensions for fitting.
            Dim emf As Image = Image.FromFile(GraphicsInfo.temporaryFile.FullPath)
            ' Portrait whole-page mode fits to width and anchors the picture at the top of the
            ' area. If that is too tall, both sides shrink by an extra 0.99 factor; the height
            ' line reads the unchanged old height, so the height ends near 0.99 times
            ' defaultHeight.
            If _printDocument.MapWholePagePrint AndAlso _printDocument.MapOrientation = "Portrait" Then
                Dim scale As Double = (defaultWidth / emf.Width)
                GraphicsInfo.emfSize.Height = CInt(emf.Height * scale)
                GraphicsInfo.emfSize.Width = CInt(emf.Width * scale)

                If GraphicsInfo.emfSize.Height > defaultHeight Then
                    GraphicsInfo.emfSize.Width = CInt(GraphicsInfo.emfSize.Width * (defaultHeight / GraphicsInfo.emfSize.Height) * 0.99)
                    GraphicsInfo.emfSize.Height = CInt(GraphicsInfo.emfSize.Height * (defaultHeight / GraphicsInfo.emfSize.Height) * 0.99)
                End If

                startPoint = startPoint + CInt(defaultWidth / 2 - GraphicsInfo.emfSize.Width / 2)
                startPoint = startPoint - 60

                GraphicsInfo.positionX = startPoint
                GraphicsInfo.positionY = CSng(nowBottomHeight)
            Else
                ' Otherwise the longer side sets the scale, the result is clamped to
                ' defaultHeight, and the picture is centred both ways. Example: defaultWidth 400,
                ' defaultHeight 500 and an EMF of 1000 by 800 give scale 0.4, a size of 400 by
                ' 320, and a top offset of 250 minus 160, that is 90, before the 5-unit nudge.
                Dim scale As Double
                If emf.Height > emf.Width Then
                    scale = defaultHeight / emf.Height
                Else
                    scale = defaultWidth / emf.Width
                End If
                GraphicsInfo.emfSize.Height = CInt(emf.Height * scale)
                GraphicsInfo.emfSize.Width = CInt(emf.Width * scale)

                If GraphicsInfo.emfSize.Height > defaultHeight Then
                    ' Width is rescaled from the height before clamping, so this line must stay
                    ' ahead of the height assignment.
                    GraphicsInfo.emfSize.Width = CInt(GraphicsInfo.emfSize.Width * (defaultHeight / GraphicsInfo.emfSize.Height))
                    GraphicsInfo.emfSize.Height = CInt(defaultHeight)
                End If

                nowBottomHeight = nowBottomHeight + defaultHeight / 2 - GraphicsInfo.emfSize.Height / 2

                ' Centres horizontally within the area, then shifts 60 units left, as in the
                ' portrait branch.
                startPoint = startPoint + CInt(defaultWidth / 2 - GraphicsInfo.emfSize.Width / 2)
                startPoint = startPoint - 60
                nowBottomHeight -= 5 'セルのCellKey="998"が少し下にある為微調整する

                GraphicsInfo.positionX = startPoint
                GraphicsInfo.positionY = CSng(nowBottomHeight)
            End If
            ' Image.FromFile keeps the file open until the image is disposed; releasing it lets
            ' UpdateWorkSheet read the same path.
            emf.Dispose()
        End Sub

        ''' <summary>
        ''' Places the picture at the GraphicsInfo position and size computed in TypeMapForPrint.
        ''' Width and Height are set again after AddPicture so the shape keeps the fitted size, then
        ''' the map paper setup is applied.
        ''' </summary>
        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)
            Dim shps As Shapes = workSheet.Shapes()
            Dim shp As Shape = shps.AddPicture(GraphicsInfo.temporaryFile.FullPath, GraphicsInfo.positionX, GraphicsInfo.positionY, GraphicsInfo.emfSize.Width, GraphicsInfo.emfSize.Height)
            shp.Width = GraphicsInfo.emfSize.Width
            shp.Height = GraphicsInfo.emfSize.Height
            shps.Dispose()
            SetMapsPaperSize(workSheet)
        End Sub

    End Class
End Namespace
