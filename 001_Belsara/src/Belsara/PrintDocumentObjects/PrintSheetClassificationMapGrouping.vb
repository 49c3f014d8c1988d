' Builds a grouped classification map sheet for the work page chosen by the key, where the key
' selects one of three group documents. UpdateVirtualExcelSheet merges the document's groups by
' ArrangedGroupNumber into numbered legend lines in _details. GroupingMapForPrint then renders the
' floor diagram with one style per group into a temporary image, and records in GraphicsInfo where
' that image should sit. UpdateWorkSheet must run after these steps: it inserts the image into the
' real worksheet and colours the legend number cells, using the same _details and _prnDocument.
' Legend numbers index GroupColorInformations in all three places, so the legend, the map and the
' cell colours agree.
Imports System.Drawing
Imports System.Windows.Forms
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects
Imports Belsara.VirtualExcel
Imports CAPS = ZALLALOR
Namespace Belsara.PrintDocumentObjects
    <Serializable()>
    Public Class PrintSheetClassificationMapGrouping
        Inherits PrintSheetClassificationMap
        Private _parentBookObject As PrintDocumentBase
        ''' <summary>
        ''' Decides which group document is printed; it is set once, in the constructor.
        ''' </summary>
        Dim _workPageKey As CAPS.WorkPageKeys
        ''' <summary>
        ''' Set by UpdateVirtualExcelSheet and read again by UpdateWorkSheet, so the virtual sheet
        ''' must be updated first.
        ''' </summary>
        Dim _prnDocument As GroupDocumentBase = Nothing

        ''' <summary>
        ''' Number of legend lines in _details, which is passed on to the colouring step.
        ''' </summary>
        Private _groupCount As Integer
        ''' <summary>
        ''' Holds one entry per legend line; a group with a long room list contributes several lines
        ''' that all carry the same legend number.
        ''' </summary>
        Private _details As New List(Of groupMapDetails)
        ''' <summary>
        ''' Caches the last template name chosen; SheetName returns it unchanged when whole-page
        ''' printing is on and the orientation is neither Landscape nor Portrait.
        ''' </summary>
        Private _mapSheetName As String = "グループ分類図_(横)"

        Public Overloads Overrides ReadOnly Property BookBase As PrintDocumentBase
            Get
                Return _parentBookObject
            End Get
        End Property

        Public Sub New(ByVal printDocumentOfGroupingMap As PrintDocumentBase, ByVal pageNumber As PrintSheetBase.PageNumber, ByVal workPageKey As CAPS.WorkPageKeys)
            MyBase.New(printDocumentOfGroupingMap, pageNumber, workPageKey)
            _parentBookObject = printDocumentOfGroupingMap
            _workPageKey = workPageKey
        End Sub
        Public Overrides ReadOnly Property SheetName() As String
            Get
                ' Whole-page printing picks the template by orientation; otherwise the landscape
                ' template is always used.
                If _printDocument.MapWholePagePrint = True Then
                    Select Case _printDocument.MapOrientation
                        Case "Landscape"
                            _mapSheetName = "グループ分類図_(横)Full"
                        Case "Portrait"
                            _mapSheetName = "グループ分類図_(縦)"
                    End Select
                Else
                    _mapSheetName = "グループ分類図_(横)"
                End If
                Return _mapSheetName
            End Get
        End Property

        ''' <summary>
        ''' Returns False, after showing the error, if any step inside the Try fails; once
        ''' PrintingFlg has been set, it is cleared again on every path.
        ''' </summary>
        Public Overrides Function UpdateVirtualExcelSheet(ByVal exSheet As VirtualExcel.ExcelSheet) As Boolean
            HeaderFooterWrite(exSheet)
            Dim evaluationName As String = ""
            ' Reset so that a repeated call does not append to the legend lines of an earlier run.
            _details = New List(Of groupMapDetails)

            ' Only these three keys assign _prnDocument; any other key leaves whatever value an
            ' earlier call stored.
            Select Case _workPageKey
                Case CAPS.WorkPageKeys.住戸_光視環境
                    _prnDocument = _document.UnitLightEnvironment

                Case CAPS.WorkPageKeys.住戸_音_重量床
                    _prnDocument = _document.UnitSoundHeavyFloor
                Case CAPS.WorkPageKeys.住戸_音_軽量床
                    _prnDocument = _document.UnitSoundLightFloor

            End Select
            evaluationName = _prnDocument.DisplayItemName

            Dim groupSL As New SortedList(Of Integer, GroupInformation)
            ' PrintingFlg stays True while the groups are activated and read below.
            _prnDocument.PrintingFlg = True
            Try
                For Each currentGroup As Group In _prnDocument.Groups 'グループ順序
                    currentGroup.Activate()
                    If currentGroup.UnitList.Count > 0 Then '対象室がある
                        Dim groupInfo As GroupInformation = Nothing

                        ' Groups that share an ArrangedGroupNumber are merged into one entry, and
                        ' their rooms accumulate in that entry.
                        For Each grInfo As GroupInformation In groupSL.Values
                            If grInfo.GroupNumber = currentGroup.ArrangedGroupNumber Then
                                groupInfo = grInfo
                                Exit For
                            End If
                        Next
                        If groupInfo Is Nothing Then
                            groupInfo = New GroupInformation
                            ' Legend numbers follow the order in which each number first appears
                            ' in Groups, while groupSL is keyed and iterated by
                            ' ArrangedGroupNumber. Example: arranged numbers 5, 2, 5 give 5→legend
                            ' 1 and 2→legend 2, and the second loop then visits 2 (legend 2)
                            ' before 5 (legend 1).
                            groupInfo.Number = groupSL.Count + 1
                            groupInfo.GroupNumber = currentGroup.ArrangedGroupNumber
                            ' The summary comes from the first group seen with this arranged
                            ' number.
                            groupInfo.Summary = currentGroup.Summary
                            groupSL.Add(groupInfo.GroupNumber, groupInfo)
                        End If
                        For Each unitRoom As CAPS.DiagramRoom In currentGroup.UnitList
                            groupInfo.Rooms.Add(unitRoom)
                        Next

                    End If

                Next

                For Each grInfo As GroupInformation In groupSL.Values
                    '必要セルのキー情報作成
                    Dim mapDetails As groupMapDetails = New groupMapDetails
                    mapDetails.グループ = grInfo.Number.ToString
                    mapDetails.設計内容 = grInfo.Summary
                    ' The colour entry is indexed by legend number, the same index that
                    ' GroupingMapForPrint and SetGroupColorsOfAutoGroupingMap use.
                    Dim groupInfomation As CAPS.GroupColorInformation = _document.Root.AppConfig.GroupColorInformations(grInfo.Number)
                    mapDetails.ForeColor = groupInfomation.PrintForeColor
                    mapDetails.BackColor = groupInfomation.PrintBackColor
                    mapDetails.FillPattern = groupInfomation.PrintFillPattern
                    mapDetails.AutoGroupingNumber = grInfo.GroupNumber

                    ' Reorders the group's rooms to follow the diagram's ToOrderItems order among
                    ' valid units, matching rooms by Text. Rooms with no valid diagram match are
                    ' dropped, and a group left with none gets no legend line at all.
                    Dim diagramRooms As New List(Of CAPS.DiagramRoom)
                    For Each room As CAPS.DiagramRoom In _document.DiagramRoot.Rooms.ToOrderItems
                        If room.IsValidUnit Then
                            For Each groupRoom As CAPS.DiagramRoom In grInfo.Rooms
                                If groupRoom.Text = room.Text Then
                                    diagramRooms.Add(groupRoom)
                                End If
                            Next

                        End If

                    Next

                    ' Joins room numbers with commas into lines whose LenB measure stays at most
                    ' 50.
                    Dim strBuf As String = ""
                    For i As Integer = 0 To diagramRooms.Count - 1
                        Dim roomNumber As String = diagramRooms(i).Text.Trim
                        If strBuf.Length = 0 Then
                            strBuf = roomNumber
                        Else
                            ' When adding the next number would exceed the limit, the current line
                            ' is stored with a trailing comma and a new line starts with that
                            ' number. Example: if LenB counts each ASCII character as one, twelve
                            ' 3-character numbers join to 47, and a thirteenth would make 51, so
                            ' it opens the next line.
                            If CAPS.ZALLALORConstants.LenB(strBuf & "," & roomNumber) <= 50 Then
                                strBuf = strBuf & "," & roomNumber
                            Else
                                mapDetails.住戸番号 = strBuf & ","
                                _details.Add(mapDetails)
                                strBuf = roomNumber
                            End If
                        End If

                    Next

                    ' Stores the last, partly filled line; no line is stored when the group
                    ' matched no rooms.
                    If strBuf.Length > 0 Then
                        mapDetails.住戸番号 = strBuf
                        _details.Add(mapDetails)
                    End If


                Next
                ' Counts legend lines, not groups.
                _groupCount = _details.Count
                'MAPのグルーピング
                GroupingMapForPrint(exSheet, _prnDocument.Groups, 998, 999, False, False, _workPageKey)
                '線の書き込み
                DrawGroupingMap(exSheet, evaluationName, _details)
            Catch ex As Exception
                ' The error is shown to the user and False is returned.
                MsgBox(ex.Message)
                ' The Finally block still clears PrintingFlg after this return.
                Return False
            Finally
                _prnDocument.PrintingFlg = False
            End Try

            Return True
        End Function

        ''' <summary>
        ''' Renders the diagram into a temporary image file and stores in GraphicsInfo the size and
        ''' offset at which UpdateWorkSheet will insert it, fitted to the area between the cells of
        ''' startCellKey and endCellKey. It reads _details, so _details must be filled before this
        ''' runs.
        ''' </summary>
        Public Overrides Sub GroupingMapForPrint(ByVal exSheet As VirtualExcel.ExcelSheet, ByVal groups As GroupCollection, ByVal startCellKey As Integer, ByVal endCellKey As Integer, ByVal drawExitSimbol As Boolean, ByVal drawGatewaySimbol As Boolean, ByVal workPageKey As CAPS.WorkPageKeys)
            Dim positionX As Integer = 0    '開始位置X
            Dim endOfPositionX As Integer = 0    '終了位置X
            Dim positionY As Double = 0 '開始位置Y
            Dim endOfPositionY As Double = 0     '終了位置Y
            Dim intAreaWidth As Integer = 0  '印刷範囲幅
            Dim intAreaHeight As Double = 0   '印刷範囲の高さ
            ' X edges sum ColWidth2 over the columns before each key's column (read on row 2),
            ' then scale by -1/41 and round to Integer on assignment. Y edges sum RowHeight2 over
            ' the rows before each key's row (read on column 4) with no scaling.
            For i As Integer = 1 To exSheet.GetCol(startCellKey)
                positionX += exSheet.XlBook.Pos(i - 1, 2).ColWidth2
            Next

            positionX = positionX * -1
            positionX = positionX / 41

            For i As Integer = 1 To exSheet.GetCol(endCellKey)
                endOfPositionX += exSheet.XlBook.Pos(i - 1, 2).ColWidth2
            Next

            endOfPositionX = endOfPositionX * -1
            endOfPositionX = endOfPositionX / 41

            For i As Integer = 1 To exSheet.GetRow(startCellKey)
                positionY += exSheet.XlBook.Pos(4, i - 1).RowHeight2
            Next
            For i As Integer = 1 To exSheet.GetRow(endCellKey)
                endOfPositionY += exSheet.XlBook.Pos(4, i - 1).RowHeight2
            Next
            intAreaWidth = endOfPositionX - positionX
            intAreaHeight = endOfPositionY - positionY
            GraphicsInfo.baseSize = intAreaHeight
            GraphicsInfo.temporaryFile = _document.Root.TemporaryFiles.AddFile

            Dim mapContainer As Control = New Control
            mapContainer.Size = CAPS.DiagramDrawingEditer.GetPrintPixcelSize(intAreaWidth, intAreaHeight)

            ' Draws the active document's drawing page when one exists, otherwise this document's
            ' page, at the whole-view zoom.
            Dim printEditer As New CAPS.DiagramDrawingEditer(If(_document.Root.ActiveDocument IsNot Nothing, _document.Root.ActiveDocument.DiagramRoot.DrawingPage, _document.DiagramRoot.DrawingPage), mapContainer, True, CAPS.DiagramDrawingEditer.ZoomModes.全体表示)

            ' The current symbol visibility is saved before the Try, so Finally can restore it and
            ' refresh the drawing even if rendering fails.
            Dim drawRefuge As Boolean
            Dim drawExitgate As Boolean

            drawRefuge = _document.DiagramRoot.Floors.ShowRefugeSimbol
            drawExitgate = _document.DiagramRoot.Floors.ShowGatewaySimbol

            Try
            _document.DiagramRoot.Floors.ShowRefugeSimbol = drawExitSimbol
            _document.DiagramRoot.Floors.ShowGatewaySimbol = drawGatewaySimbol

            _document.DiagramRoot.Floors.RefreshDrawingObject()


            ' Styles are rebuilt only when both an active document and an active work page exist.
            ' Drawing needs only an active document, and the editor's image is saved below in
            ' every case.
            If _document.Root.ActiveDocument IsNot Nothing Then
                If _document.Root.ActiveWorkPage IsNot Nothing Then

                    printEditer.DrawingStyles.Clear()

                    '分類廚房図の作成（プリント用）

                    '分類事にスタイルを作成する
                    For Each currentGroup As Group In groups
                        currentGroup.Activate()
                        If currentGroup.UnitList.Count > 0 Then
                            Dim intGroupNumber As Integer = 0

                            ' Looks up this group's legend number; if the group got no legend
                            ' line, the number stays 0 and colour entry 0 is used.
                            For Each details As groupMapDetails In _details
                                If details.AutoGroupingNumber = currentGroup.ArrangedGroupNumber Then
                                    intGroupNumber = CInt(details.グループ)
                                    Exit For
                                End If
                            Next

                            Dim backStyle As CAPS.DiagramDrawingStyle = Nothing
                            Dim addStyle As CAPS.DiagramDrawingStyle

                            Dim colorInfomation As CAPS.GroupColorInformation
                            colorInfomation = _document.Root.AppConfig.GroupColorInformations(intGroupNumber)
                            Dim foreColor As Color
                            foreColor = SystemColors.ControlText

                            ' Label text switches to HighlightText on a dark, non-zero background
                            ' so that it stays readable.
                            If colorInfomation.PrintBackColor.ToArgb <> 0 AndAlso CAPS.ZALLALORConstants.IsDark(colorInfomation.PrintBackColor) Then
                                foreColor = SystemColors.HighlightText
                            End If
                            ' A solid fill is used unless the colour entry asks for a hatch
                            ' pattern, which also takes the foreground colour.
                            If colorInfomation.IsPrintFillPattern = False Then
                                backStyle = New CAPS.DiagramDrawingStyle(colorInfomation.PrintBackColor, foreColor, True)
                            Else
                                backStyle = New CAPS.DiagramDrawingStyle(colorInfomation.PrintBackColor, foreColor, colorInfomation.PrintForeColor, colorInfomation.ToPrintHatchStyle, True)
                            End If
                            printEditer.DrawingStyles.Add(backStyle)
                            addStyle = Nothing

                            ' Each group also gets a gray style, which holds its rooms that do not
                            ' count as changed for this work page.
                            addStyle = New CAPS.DiagramDrawingStyle(SystemColors.ControlDark, SystemColors.ControlText, True)


                            printEditer.DrawingStyles.Add(addStyle)

                            For Each room As CAPS.DiagramRoom In currentGroup.UnitList
                                ' In new projects every room takes the group colour. Otherwise
                                ' only rooms whose ModifyRoom record lists workPageKey take it,
                                ' and the rest go to the gray style; the legend cell colouring
                                ' applies the same test to each group as a whole.
                                If _document.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then
                                    For Each item As CAPS.DiagramDrawingItem In room.DrawingItems
                                        backStyle.DrawingItems.Add(item)
                                    Next
                                    Continue For
                                End If
                                Dim backTarget As Boolean = False

                                Dim modifyItems As Belsara.DocumentObjects.ModifyRoom = _document.ModifyRooms.TryCurrentRoomItem(room)

                                For Each item As CAPS.DiagramDrawingItem In room.DrawingItems
                                    If modifyItems Is Nothing = False AndAlso modifyItems.ModifyItems.Contains(workPageKey) Then
                                        backStyle.DrawingItems.Add(item)
                                    Else
                                        addStyle.DrawingItems.Add(item)
                                    End If

                                Next

                            Next

                        End If

                    Next

                    Dim evaluationItemKey As EvaluationItemTypeKeys
                    ' When the print document's Text maps to an evaluation item, one more gray
                    ' style is added, holding every valid unit whose item is not selected.
                    evaluationItemKey = getEvaluationItemKey(_printDocument.Text)
                    If evaluationItemKey <> EvaluationItemTypeKeys.None Then
                        Dim targetStyle As CAPS.DiagramDrawingStyle = Nothing
                        targetStyle = New CAPS.DiagramDrawingStyle(SystemColors.ControlDark, SystemColors.ControlText, True)
                        printEditer.DrawingStyles.Add(targetStyle)
                        For Each room As CAPS.DiagramRoom In _document.DiagramRoot.Rooms.ToValidUnits
                            If room.EvaluationItemSelectedStates(evaluationItemKey).Selected = False Then
                                For Each item As CAPS.DiagramDrawingItem In room.DrawingItems
                                    targetStyle.DrawingItems.Add(item)
                                Next
                            End If

                        Next
                    End If
                End If
                printEditer.SelectedItems.Clear()

                printEditer.Draw()
            End If

            If _document.Properties.OutputPDF = True Then
                ' PDF output halves the container size and saves a PNG; otherwise an EMF is saved
                ' for the active printer.
                Dim mapEmfSize As New Drawing.Size(printEditer.Container.Size.Width \ 2, printEditer.Container.Size.Height \ 2)  ''emfSize
                printEditer.Container.Size = mapEmfSize
                printEditer.SavePng(GraphicsInfo.temporaryFile.FullPath)
            Else
                printEditer.SaveEmf(GraphicsInfo.temporaryFile.FullPath, _document.Root.ActivePrinterName)
            End If


            Dim img As Drawing.Image
            Dim imageHiritsu As Double
            img = Drawing.Image.FromFile(GraphicsInfo.temporaryFile.FullPath)

            ' Portrait whole-page layout: the image is scaled to the area width and, if that makes
            ' it too tall, to 95% of the area height. It is then centred horizontally and shifted
            ' 60 to the left, with its top kept at the area's top.
            If _printDocument.MapWholePagePrint = True AndAlso _printDocument.MapOrientation = "Portrait" Then
                imageHiritsu = intAreaWidth / img.Width
                GraphicsInfo.emfSize.Height = img.Height * imageHiritsu
                GraphicsInfo.emfSize.Width = img.Width * imageHiritsu

                If GraphicsInfo.emfSize.Height > intAreaHeight Then
                    GraphicsInfo.emfSize.Width = GraphicsInfo.emfSize.Width * (intAreaHeight / GraphicsInfo.emfSize.Height) * 0.95
                    GraphicsInfo.emfSize.Height = GraphicsInfo.emfSize.Height * (intAreaHeight / GraphicsInfo.emfSize.Height) * 0.95
                End If

                positionX += CInt(intAreaWidth / 2 - (GraphicsInfo.emfSize.Width / 2))
                positionX = positionX - 60
                GraphicsInfo.positionX = positionX
                GraphicsInfo.positionY = positionY
            Else
                ' Other layouts scale by the image's longer side, clamp the height to the area,
                ' centre the image both ways and then shift it 60 left and 5 up. Example: an area
                ' of 500×300 and an image of 400×200 give scale 1.25 and a size of 500×250; Y
                ' moves down by 150 − 125 = 25 and X by 0.
                If img.Height > img.Width Then
                    imageHiritsu = (intAreaHeight / img.Height)  '倍率
                Else
                    imageHiritsu = intAreaWidth / img.Width
                End If
                GraphicsInfo.emfSize.Height = img.Height * imageHiritsu
                GraphicsInfo.emfSize.Width = img.Width * imageHiritsu
                If GraphicsInfo.emfSize.Height > intAreaHeight Then
                    GraphicsInfo.emfSize.Width = GraphicsInfo.emfSize.Width * (intAreaHeight / GraphicsInfo.emfSize.Height)
                    GraphicsInfo.emfSize.Height = intAreaHeight
                End If
                positionY = positionY + intAreaHeight / 2 - (GraphicsInfo.emfSize.Height / 2)
                positionX += CInt(intAreaWidth / 2 - (GraphicsInfo.emfSize.Width / 2))
                positionX = positionX - 60
                positionY = positionY - (5)
                GraphicsInfo.positionX = positionX
                GraphicsInfo.positionY = positionY
            End If
            ' Releases the file that Image.FromFile keeps open, since UpdateWorkSheet later
            ' inserts that same file.
            img.Dispose()

            Finally
            _document.DiagramRoot.Floors.ShowRefugeSimbol = drawRefuge
            _document.DiagramRoot.Floors.ShowGatewaySimbol = drawExitgate
            _document.DiagramRoot.Floors.RefreshDrawingObject()
            End Try
        End Sub
        ''' <summary>
        ''' Uses the file, position and size that GroupingMapForPrint left in GraphicsInfo, so
        ''' UpdateVirtualExcelSheet must have run first; the size is applied again after the picture
        ''' is inserted.
        ''' </summary>
        Public Overrides Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)
            Dim myPicture As Belsara.ExcelLateBinding.Shape
            Dim picts As Belsara.ExcelLateBinding.Shapes = workSheet.Shapes()

            myPicture = picts.AddPicture(GraphicsInfo.temporaryFile.FullPath, GraphicsInfo.positionX, GraphicsInfo.positionY, GraphicsInfo.emfSize.Width, GraphicsInfo.emfSize.Height)

            myPicture.Width = GraphicsInfo.emfSize.Width
            myPicture.Height = GraphicsInfo.emfSize.Height
            picts.Dispose()

            SetGroupColorsOfAutoGroupingMap(workSheet, _prnDocument, _groupCount, _workPageKey)


            SetMapsPaperSize(workSheet)
        End Sub
        ' MAPの評価の色を設定
        Public Sub SetGroupColorsOfAutoGroupingMap(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet, ByVal docs As GroupDocumentBase, ByVal maxGroup As Integer, ByVal workPageKey As CAPS.WorkPageKeys)
            ' Colours column-1 cells whose text equals the legend number that _details gives the
            ' group's ArrangedGroupNumber. Each group searches from row 1, and a search stops 80
            ' rows past the last non-empty cell.
            Dim row As Integer = 1
            ' Not reset for each group, so every later search runs at least 80 rows past the
            ' furthest non-empty row found so far.
            Dim rowEnd As Integer = 0


            docs.PrintingFlg = True
            Try
                For Each currentGroup As Group In docs.Groups
                    currentGroup.Activate()
                    If currentGroup.UnitList.Count > 0 Then
                        ' A group without a legend line keeps an empty gNumber, which never equals
                        ' a non-empty cell, so none of its cells are coloured.
                        Dim gNumber As String = ""
                        For Each details As groupMapDetails In _details
                            If details.AutoGroupingNumber = currentGroup.ArrangedGroupNumber Then gNumber = details.グループ : Exit For
                        Next
                        row = 1
                        Dim obj As Object

                        Do
                            obj = workSheet.Cells(row, 1).Value
                            ' Empty cells are read as empty text, so they neither extend rowEnd
                            ' nor match a number.
                            obj = If(obj Is Nothing, "", obj.ToString)
                            If obj.ToString <> "" Then
                                rowEnd = row
                                If obj.ToString = gNumber Then

                                    Dim fillRange As Belsara.ExcelLateBinding.Range = workSheet.Cells(row, 1)
                                    ' The colour entry is looked up by the legend number, as for the legend and the map.
                                    Dim ColorInfo As CAPS.GroupColorInformation = _document.Root.AppConfig.GroupColorInformations(CInt(gNumber))
                                    Dim targetRange As Belsara.ExcelLateBinding.Range = workSheet.Range(row, 1, row, 1)

                                    ' When re-evaluating, a group's cell is gray unless at least
                                    ' one of its rooms has a ModifyRoom record listing
                                    ' workPageKey.
                                    If _document.Properties.ProjectFileMode <> ProjectFileModeKeys.新規 Then
                                        '再評価の場合
                                        Dim upDateUnit As Boolean = True

                                        For Each room As CAPS.DiagramRoom In currentGroup.UnitList
                                            Dim modifyItems As Belsara.DocumentObjects.ModifyRoom = _document.ModifyRooms.TryCurrentRoomItem(room)

                                            If modifyItems Is Nothing = False AndAlso modifyItems.ModifyItems.Contains(workPageKey) Then
                                                upDateUnit = False
                                                Exit For
                                            End If
                                        Next

                                        If upDateUnit = True Then
                                            'excelのグレー色はカラーによって異なるので
                                            targetRange.Interior.Color = ColorTranslator.ToOle(Drawing.Color.DarkGray)
                                        Else
                                            targetRange.Interior.Color = ColorTranslator.ToOle(ColorInfo.PrintBackColor)

                                            ' The stored fill pattern is converted to an Excel
                                            ' mask through FillConvert.
                                            targetRange.Interior.Pattern = FillConvert(ColorInfo.PrintFillPattern)
                                            targetRange.Interior.PatternColor = ColorTranslator.ToOle(ColorInfo.PrintForeColor)
                                        End If
                                    Else
                                        targetRange.Interior.Color = ColorTranslator.ToOle(ColorInfo.PrintBackColor)
                                        targetRange.Interior.Pattern = FillConvert(ColorInfo.PrintFillPattern)
                                        targetRange.Interior.PatternColor = ColorTranslator.ToOle(ColorInfo.PrintForeColor)

                                    End If


                                End If
                            End If
                            row += 1

                        Loop While row <= rowEnd + 80
                    End If

                Next
            Catch ex As Exception
                ' Any exception ends the colouring without being reported; Finally still clears
                ' PrintingFlg.
                Dim msg As String = ex.Message
            Finally
                docs.PrintingFlg = False
            End Try

        End Sub
        ''' <summary>
        ''' Number is the legend number and GroupNumber is the ArrangedGroupNumber; Rooms gathers
        ''' the units of every group that shares that number.
        ''' </summary>
        Private Class GroupInformation
            Public Number As Integer = 0
            Public GroupNumber As Integer = 0
            Public Rooms As List(Of CAPS.DiagramRoom) = Nothing
            Public Summary As String = ""
            Public Sub New()
                Rooms = New List(Of CAPS.DiagramRoom)
            End Sub
        End Class
        ''' <summary>
        ''' Maps the stored pattern key to an Excel mask style. Transparent becomes solid, and a key
        ''' not listed returns the enum's default zero value.
        ''' </summary>
        Private Function FillConvert(ByVal vb6Fill As CAPS.FillPatternKeys) As Belsara.ExcelLateBinding.XlMaskStyle
            Dim XLFill As Belsara.ExcelLateBinding.XlMaskStyle
            Select Case vb6Fill
                Case CAPS.FillPatternKeys.None : XLFill = Belsara.ExcelLateBinding.XlMaskStyle.xlMaskNone
                Case CAPS.FillPatternKeys.Solid : XLFill = Belsara.ExcelLateBinding.XlMaskStyle.xlMaskSolid
                Case CAPS.FillPatternKeys.Transparent : XLFill = Belsara.ExcelLateBinding.XlMaskStyle.xlMaskSolid
                Case CAPS.FillPatternKeys.HorizontalLine : XLFill = Belsara.ExcelLateBinding.XlMaskStyle.xlMaskHorizontal
                Case CAPS.FillPatternKeys.VerticalLine : XLFill = Belsara.ExcelLateBinding.XlMaskStyle.xlMaskVertical
                Case CAPS.FillPatternKeys.UpwardDiagonal : XLFill = Belsara.ExcelLateBinding.XlMaskStyle.xlMaskUp
                Case CAPS.FillPatternKeys.DownwardDiagonal : XLFill = Belsara.ExcelLateBinding.XlMaskStyle.xlMaskDark
                Case CAPS.FillPatternKeys.Cross : XLFill = Belsara.ExcelLateBinding.XlMaskStyle.xlMaskGrid
                Case CAPS.FillPatternKeys.DiagonalCross : XLFill = Belsara.ExcelLateBinding.XlMaskStyle.xlMaskCross
            End Select

            Return XLFill
        End Function
    End Class
End Namespace
