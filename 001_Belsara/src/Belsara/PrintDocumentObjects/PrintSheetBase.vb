' Abstract base for one printed report sheet. Derived sheets fill a virtual Excel sheet through
' UpdateVirtualExcelSheet. This base adds shared helpers for headers and footers, horizontal
' rules, text splitting, the group classification map image and its legend, page setup, and group
' colours on a late-bound worksheet. The constructor stores the print document, its Document and a
' page counter, and later helpers read project mode, subject name, margins and map options from
' them. GroupingMapForPrint renders the diagram to a temporary file and leaves its size and
' position in GraphicsInfo, and LaterMargeCells applies queued merges in one pass and then empties
' the queue.
Option Strict On
Option Explicit On
Option Infer On
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects
Imports ZALLALOR

Namespace Belsara.PrintDocumentObjects
''' <summary>
''' レポート印刷に必要な情報を持つクラスです.
''' </summary>
<Serializable()> _
Public MustInherit Class PrintSheetBase
   Implements IDisposable

#Region " 構造体、クラス"
   ''' <summary>
   ''' 印刷ページ数に関するクラス
   ''' </summary>
   Public Class PageNumber
      Inherits Object
      ''' <summary>
      ''' Both shorter constructors chain to the full one, so the counter starts at 1 and the title
      ''' is empty unless they are given.
      ''' </summary>
      Public Sub New()
         Me.New("", 1)
      End Sub
      Public Sub New(ByVal title As String)
         Me.New(title, 1)
      End Sub
      Public Sub New(ByVal title As String, ByVal startNumber As Integer)
         _title = title
         _number = startNumber
      End Sub

      Private _title As String = Nothing
      Private _number As Integer = 0

      ''' <summary>
      ''' Title and current number are joined with no separator: title "P" at number 3 gives "P3".
      ''' </summary>
      Public ReadOnly Property Text() As String
         Get
            Return _title & _number.ToString
         End Get
      End Property
      ''' <summary>
      ''' Returns Object's default text, not Text, so callers that want the page label must read
      ''' Text.
      ''' </summary>
      Public Overrides Function ToString() As String
         Return MyBase.ToString()
      End Function

      Public Sub IncrementNumber()
         _number += 1
      End Sub
      ''' <summary>
      ''' addCount is not checked, so zero leaves the number unchanged and a negative value lowers
      ''' it.
      ''' </summary>
      Public Sub IncrementNumber(ByVal addCount As Integer)
         _number += addCount
      End Sub
   End Class

   ''' <summary>
   ''' 印刷ページに1ページに複数回使用するフォーマットの場合、出力するべき
   ''' Excelシートのマージする必要があるセル領域を
   ''' 一時記憶する機能として実装します。
   ''' 処理の遅延が致命的となるため、マージは最後に行ってください。(LaterMargeCells)
   ''' </summary>
   Public _laterMargeCells As List(Of margeCell)

   ''' <summary>
   ''' Cell key of the assessor check box written by SetAssessorsInputCheck; the key one above it
   ''' holds the optional second box.
   ''' </summary>
   Protected Const _assessorsInputCellKey As Integer = 201601
#End Region

#Region " 列挙体"

   ''' <summary>グループ分類図のセルキー <c>100～</c></summary>
   Public Enum groupMapCellKeys As Integer
      ''' <summary>終端 <c>9999</c></summary>
      tailOfPage = 9999
      ''' <summary>性能表示事項 <c>100</c></summary>
      性能表示事項 = 100
      ''' <summary>件名 <c>200</c></summary>
      件名 = 200
      ''' <summary>グループ <c>300</c></summary>
      グループ = 300
      ''' <summary>設計内容 <c>400</c></summary>
      設計内容 = 400
      ''' <summary> <c>500</c></summary>
      住戸番号 = 500
      ''' <summary>始点 <c>998</c></summary>
      分類図始点 = 998
      ''' <summary>終点 <c>999</c></summary>
      分類図終点 = 999
   End Enum

#End Region

#Region " メンバー変数"
   ''' <summary>
   ''' HeaderFooterWrite adds a "Format Version" line to the right footer only when this is
   ''' non-empty.
   ''' </summary>
   Protected _sheetVersion As String = ""
   ''' <summary>印刷ドキュメントへの参照</summary>
   Protected _printDocument As PrintDocumentBase = Nothing
   '''<summary>文書オブジェクトへの参照 DocumentからSetさせること</summary>
   Protected _document As Document = Nothing
   '''<summary>印刷イメージ</summary>
   Public GraphicsInfo As GraphicsInfomations
   Protected _pageNumber As PageNumber = Nothing

   ''' <summary>
   ''' When True, HeaderFooterWrite puts an evaluation-type label chosen by project mode in the left
   ''' header; when False the left header stays empty.
   ''' </summary>
   Protected _leftHeaderDrawType As Boolean = False

#End Region

#Region " コンストラクタ"
   ''' <summary>
   ''' printDocument must not be Nothing, because its Document is read at once; the merge queue is
   ''' created here so that LaterMargeCells always has a list to walk.
   ''' </summary>
   Public Sub New(ByVal printDocument As PrintDocumentBase, ByVal pageNumber As PageNumber)
      MyBase.New()
      _printDocument = printDocument
      _document = printDocument.Document
      _pageNumber = pageNumber
      _laterMargeCells = New List(Of margeCell)
   End Sub
#End Region

#Region " プロパティ"
   ''' <summary>
   ''' Each concrete sheet returns its owning print document and its own sheet name.
   ''' </summary>
   Public MustOverride ReadOnly Property BookBase() As PrintDocumentBase
   Public MustOverride ReadOnly Property SheetName() As String
#End Region

#Region " 構造体の定義"
   ''' <summary>印刷位置情報を格納した構造体です.</summary>
   Public Structure GraphicsInfomations
      ''' <summary>印刷をする位置を定める</summary>
      Public positionX As Single
      ''' <summary>印刷をする位置を定める</summary>
      Public positionY As Single

      ''' <summary>
      ''' Set by GroupingMapForPrint to the height of the map area, the sum of the row heights
      ''' between its two cell keys.
      ''' </summary>
      Public baseSize As Single

      ''' <summary>EMFのサイズ</summary>
      Public emfSize As Size
      ''' <summary>
      ''' File that GroupingMapForPrint writes the rendered map image to, allocated from the
      ''' document root's temporary files.
      ''' </summary>
      Public temporaryFile As Belsara.BaseCollections.TemporaryFile
   End Structure

   ''' <summary>
   ''' One legend entry for DrawGroupingMap, which reads only the グループ, 設計内容 and 住戸番号 fields.
   ''' </summary>
   Public Structure groupMapDetails
      Public [グループ] As String
      Public [設計内容] As String
      Public [住戸番号] As String

      Public [ForeColor] As Color
      Public [BackColor] As Color
      Public [PrintBrush] As Brush
      Public [FillPattern] As FillPatternKeys
      Public [AutoGroupingNumber] As Integer
   End Structure

   ''' <summary>
   ''' Excelシートのマージ分を集約するための構造体
   ''' </summary>
   Public Structure margeCell
      ''' <summary>
      ''' Zero-based corners of a rectangle; LaterMargeCells adds 1 to each to form the Excel range,
      ''' so (0,0,1,2) merges rows 1-2 and columns 1-3.
      ''' </summary>
      Public row1 As Integer
      Public col1 As Integer
      Public row2 As Integer
      Public col2 As Integer
      Public Sub New(ByVal row1 As Integer, ByVal col1 As Integer, ByVal row2 As Integer, ByVal col2 As Integer)
         Me.row1 = row1
         Me.col1 = col1
         Me.row2 = row2
         Me.col2 = col2
      End Sub
   End Structure

#End Region

#Region " Disposeパターンの実装"
   Protected _disposed As Boolean = False
   Public Overloads Sub Dispose() Implements IDisposable.Dispose
      Dispose(True)
      GC.SuppressFinalize(Me)
   End Sub
   ''' <summary>
   ''' The base version only drops the two document references; _disposed makes any later call do
   ''' nothing.
   ''' </summary>
   Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
      If _disposed = False Then
         _printDocument = Nothing
         _document = Nothing
         _disposed = True
      End If
   End Sub
#End Region

   ''' <summary>
   ''' Each derived sheet writes its content into the given virtual sheet and reports success as a
   ''' Boolean.
   ''' </summary>
   Public MustOverride Function UpdateVirtualExcelSheet(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet) As Boolean

#Region " ヘッダー&フッター出力処理"
   Public Sub HeaderFooterWrite(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet)
      Dim lh, ch As String

      ' The sheet is activated first so the header and footer calls below apply to it and not to
      ' another sheet of the book.
      exSheet.Activate()

      lh = ""
      ch = ""
      ' In the Excel header codes, &R selects the right section and &08 sets an 8-point font; the
      ' program version is always shown there.
      Dim rh As String = "&R&08Program Version: " & Application.ProductVersion
      If _leftHeaderDrawType = True Then

         ' Only the four listed project modes produce a label; any other mode leaves the left
         ' header empty even when the flag is set.
         If _document.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then
            lh = "【設計住宅性能評価】"
         ElseIf _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更 Then
            lh = "【変更設計住宅性能評価】"
         ElseIf _document.Properties.ProjectFileMode = ProjectFileModeKeys.建設 Then
            lh = "【建設住宅性能評価】"
         ElseIf _document.Properties.ProjectFileMode = ProjectFileModeKeys.変更建設 Then
            lh = "【変更建設住宅性能評価】"
         End If
      End If
      ' The centre header is always empty.
      exSheet.XlBook.Header(lh, ch, rh)

      Dim rf As String
      Dim lf = "&L&10 " & _document.Properties.SubmissionCode
      Dim cf = "&C&08 " & _document.Properties.SubjectName
      ' The right footer starts as a single space, and the version line is appended after a line
      ' break only when _sheetVersion has text.
      rf = " "
      If _sheetVersion.Length > 0 Then
         rf &= vbCrLf & "Format Version: " & _sheetVersion
      End If
      exSheet.XlBook.Footer(lf, cf, rf)
   End Sub
#End Region

   ''' <summary>任意の行に指定された罫線スタイルを一括設定</summary>
   ''' <param name="exSheet">対象シート</param>
   ''' <param name="leftTopCellKey">セルキー(上端)</param>
   ''' <param name="rightCellKey">セルキー(右端)</param>
   ''' <param name="bottomCellKey">セルキー(下端)</param>
   ''' <param name="lineStyle">罫線スタイル</param>
   Public Sub InitializePageHorizonLine(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet, ByVal leftTopCellKey As Integer, _
                                        ByVal rightCellKey As Integer, ByVal bottomCellKey As Integer, ByVal lineStyle As ExcelCreator.xlLineStyle)

      ' Calls DrawHorizonTopLine with offsets 1 through (bottom row − top row). Top row 5 and
      ' bottom row 9 give four calls with offsets 1 to 4. When the bottom row is not below the top
      ' row the body never runs.
      For rowIndex As Integer = 1 To exSheet.GetRow(bottomCellKey) - exSheet.GetRow(leftTopCellKey)
         DrawHorizonTopLine(exSheet, leftTopCellKey, rightCellKey, rowIndex, lineStyle)
      Next
   End Sub

   ''' <summary>任意の位置に横罫線を描画</summary>
   ''' <param name="exSheet">対象シート</param>
   ''' <param name="leftTopCellKey">セルキー(上端)</param>
   ''' <param name="rightCellKey">セルキー(右端)</param>
   ''' <param name="offsetRow">セルキーから幾つ下段に罫線を出力する場所か</param>
   ''' <param name="lineStyle">罫線スタイル</param>
   Public Sub DrawHorizonTopLine(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet, ByVal leftTopCellKey As Integer, _
                                       ByVal rightCellKey As Integer, ByVal offsetRow As Integer, ByVal lineStyle As ExcelCreator.xlLineStyle)

      ' The row is taken from the top key's position on the active page, while the columns come
      ' from GetCol minus 1, because Pos takes positions one lower than GetCol returns.
      Dim drawRow As Integer = exSheet.GetRowOfActivePage(leftTopCellKey) + offsetRow - 1
      Dim colA As Integer = exSheet.GetCol(leftTopCellKey) - 1
      Dim colB As Integer = exSheet.GetCol(rightCellKey) - 1

      exSheet.XlBook.Pos(colA, drawRow, colB, drawRow).Attr.LineTop = lineStyle
   End Sub

   ''' <summary>
   ''' Always returns exactly maxSeparation strings. Missing pieces are padded with empty strings,
   ''' and surplus pieces are joined onto the last slot without the separator. With separator "|",
   ''' "a|b|c|d" and 2 gives {"a","bcd"}, and "a" and 3 gives {"a","",""}. A count of zero or less
   ''' returns Nothing.
   ''' </summary>
   Public Function SeparateTextArray(ByVal baseText As String, ByVal maxSeparation As Integer, Optional ByVal separateString As String = vbCrLf) As String()
      If maxSeparation <= 0 Then Return Nothing
      Dim readStrings() As String = Split(baseText, separateString)
      Dim returnStrings(maxSeparation - 1) As String

      For i As Integer = 0 To maxSeparation - 1
         If UBound(readStrings) < i Then
            returnStrings(i) = ""
         Else
            returnStrings(i) = readStrings(i)
         End If
      Next
      ' Only runs when the split gave more pieces than slots; the pieces past the last slot are
      ' concatenated directly, so the separators between them are lost.
      If UBound(readStrings) > maxSeparation - 1 Then
         Dim lastString As String = returnStrings(maxSeparation - 1)
         For i As Integer = maxSeparation To UBound(readStrings)
            lastString &= readStrings(i)
         Next
         returnStrings(maxSeparation - 1) = lastString
      End If
      Return returnStrings
   End Function


#Region " グループ分類図の処理"
   ''' <summary>
   ''' Renders the group classification diagram into the cell area between startCellKey and
   ''' endCellKey. It sums column widths and row heights to size the area, colours each group's
   ''' rooms, saves the drawing to a temporary PNG or EMF, and stores the fitted size and offset in
   ''' GraphicsInfo. Floor symbol settings are overridden for the render and restored afterwards.
   ''' </summary>
   Public Overridable Sub GroupingMapForPrint(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet, ByVal groups As GroupCollection, ByVal startCellKey As Integer, ByVal endCellKey As Integer, _
                                   ByVal drawExitSimbol As Boolean, ByVal drawGatewaySimbol As Boolean, ByVal workPageKey As WorkPageKeys)
      Dim drawingEditer As DiagramDrawingEditer
      Dim container As Control
      Dim scale As Double
      Dim mapImage As Image = Nothing
      Dim startX As Integer = 0
      Dim endX As Integer = 0
      Dim startY As Double = 0
      Dim endY As Double = 0

      ' Widths are summed from row index 2 for every column up to the key's column. The total is
      ' negated, divided by 41 and rounded with CInt, so a sum of -820 gives 20.
      For i As Integer = 1 To exSheet.GetCol(startCellKey)
         startX += exSheet.XlBook.Pos(i - 1, 2).ColWidth2
      Next
      startX = CInt(startX * -1 / 41)
      For i As Integer = 1 To exSheet.GetCol(endCellKey)
         endX += exSheet.XlBook.Pos(i - 1, 2).ColWidth2
      Next
      endX = CInt(endX * -1 / 41)
      ' Heights are summed from column index 4 for every row up to the key's row and kept
      ' unscaled, so X and Y use different units from here on.
      For i As Integer = 1 To exSheet.GetRow(startCellKey)
         startY += exSheet.XlBook.Pos(4, i - 1).RowHeight2
      Next
      For i As Integer = 1 To exSheet.GetRow(endCellKey)
         endY += exSheet.XlBook.Pos(4, i - 1).RowHeight2
      Next

      Dim mapWidth As Integer = endX - startX
      Dim mapHeight As Double = endY - startY
      GraphicsInfo.baseSize = CSng(mapHeight)
      GraphicsInfo.temporaryFile = _document.Root.TemporaryFiles.AddFile()
      container = New Control()
      container.Size = DiagramDrawingEditer.GetPrintPixcelSize(mapWidth, mapHeight)
      ' The active document's drawing page is used when one exists; otherwise this sheet's own
      ' document page is drawn.
      drawingEditer = New DiagramDrawingEditer(If(_document.Root.ActiveDocument IsNot Nothing, _document.Root.ActiveDocument.DiagramRoot.DrawingPage, _document.DiagramRoot.DrawingPage), container, True, DiagramDrawingEditer.ZoomModes.全体表示)

      ' The current symbol flags are saved so that the Finally block can restore them and refresh
      ' again even if rendering throws.
      Dim showRefuge As Boolean = _document.DiagramRoot.Floors.ShowRefugeSimbol
      Dim showGateway As Boolean = _document.DiagramRoot.Floors.ShowGatewaySimbol
      _document.DiagramRoot.Floors.ShowRefugeSimbol = drawExitSimbol
      _document.DiagramRoot.Floors.ShowGatewaySimbol = drawGatewaySimbol
      _document.DiagramRoot.Floors.RefreshDrawingObject()
      Try

      ' Drawing styles are rebuilt and Draw is called only when there is an active document; the
      ' styles are rebuilt only when there is also an active work page.
      If _document.Root.ActiveDocument IsNot Nothing Then
         If _document.Root.ActiveWorkPage IsNot Nothing Then
            drawingEditer.DrawingStyles.Clear()
            For Each g As Group In groups
               g.Activate()
               Dim groupStyle As DiagramDrawingStyle = Nothing
               Dim colorSet As GroupColorInformation = _document.Root.AppConfig.GroupColorInformations(g.Number)
               Dim textColor As Color = SystemColors.ControlText
               ' Text turns to the highlight colour only when the print back colour has a non-zero
               ' ARGB value and is judged dark.
               If colorSet.PrintBackColor.ToArgb() <> 0 AndAlso ZALLALORConstants.IsDark(colorSet.PrintBackColor) Then
                  textColor = SystemColors.HighlightText
               End If
               If Not colorSet.IsPrintFillPattern() Then
                  groupStyle = New DiagramDrawingStyle(colorSet.PrintBackColor, textColor, True)
               Else
                  groupStyle = New DiagramDrawingStyle(colorSet.PrintBackColor, textColor, colorSet.PrintForeColor, colorSet.ToPrintHatchStyle(), True)
               End If
               ' A fresh gray and group style pair is added for every group, gray first, so the
               ' style list holds two entries per group.
               Dim grayStyle As DiagramDrawingStyle = Nothing
               grayStyle = New DiagramDrawingStyle(SystemColors.ControlDark, SystemColors.ControlText, True)
               drawingEditer.DrawingStyles.Add(grayStyle)
               drawingEditer.DrawingStyles.Add(groupStyle)

               For Each room As DiagramRoom In g.UnitList
                  ' For a new project every room of the group gets the group style. In other modes
                  ' a room gets the group colour only when its modification record lists
                  ' workPageKey, and otherwise it is drawn in gray.
                  If _document.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then
                     For Each item As DiagramDrawingItem In room.DrawingItems
                        groupStyle.DrawingItems.Add(item)
                     Next
                  Else
                     Dim modify As ModifyRoom = _document.ModifyRooms.TryCurrentRoomItem(room)
                     For Each item As DiagramDrawingItem In room.DrawingItems
                        If modify IsNot Nothing AndAlso modify.ModifyItems.Contains(workPageKey) Then
                           groupStyle.DrawingItems.Add(item)
                        Else
                           grayStyle.DrawingItems.Add(item)
                        End If
                     Next
                  End If
               Next
            Next

            ' This needs _printDocument to be a PrintDocumentClassificationMap, because
            ' getEvaluationItemKey casts it directly. A result of None skips the extra gray for
            ' unselected units.
            Dim itemKey As EvaluationItemTypeKeys = getEvaluationItemKey(_printDocument.Text)
            If itemKey <> EvaluationItemTypeKeys.None Then
               Dim unselectedStyle As DiagramDrawingStyle = Nothing
               unselectedStyle = New DiagramDrawingStyle(SystemColors.ControlDark, SystemColors.ControlText, True)
               drawingEditer.DrawingStyles.Add(unselectedStyle)
               ' Valid units whose evaluation item is not selected get a third gray style.
               For Each unit As DiagramRoom In _document.DiagramRoot.Rooms.ToValidUnits()
                  If Not unit.EvaluationItemSelectedStates(itemKey).Selected Then
                     For Each item As DiagramDrawingItem In unit.DrawingItems
                        unselectedStyle.DrawingItems.Add(item)
                     Next
                  End If
               Next
            End If
         End If
         drawingEditer.SelectedItems.Clear()
         drawingEditer.Draw()
      End If

      ' For PDF the container is halved with integer division (1201×801 becomes 600×400) and saved
      ' as PNG; otherwise an EMF is produced for the active printer.
      If _document.Properties.OutputPDF Then
         Dim halfWidth As Integer = drawingEditer.Container.Size.Width \ 2
         Dim halfHeight As Integer = drawingEditer.Container.Size.Height \ 2
         drawingEditer.Container.Size = New Size(halfWidth, halfHeight)
         drawingEditer.SavePng(GraphicsInfo.temporaryFile.FullPath)
      Else
         drawingEditer.SaveEmf(GraphicsInfo.temporaryFile.FullPath, _document.Root.ActivePrinterName)
      End If

      ' The saved file is loaded back only to read its pixel size. It is disposed in Finally,
      ' which also releases the lock that Image.FromFile keeps on the file.
      mapImage = Image.FromFile(GraphicsInfo.temporaryFile.FullPath)
      ' For a whole-page portrait map the width is fitted first. In a 400×300 area an 800×1000
      ' image scales by 0.5 to 400×500, which is too tall, so it becomes 228×285. The image stays
      ' top-aligned and is centred only horizontally.
      If _printDocument.MapWholePagePrint AndAlso _printDocument.MapOrientation = "Portrait" Then
         scale = mapWidth / mapImage.Width
         GraphicsInfo.emfSize.Height = CInt(mapImage.Height * scale)
         GraphicsInfo.emfSize.Width = CInt(mapImage.Width * scale)
         If GraphicsInfo.emfSize.Height > mapHeight Then
            ' Width is rescaled before Height, so both lines still read the unclamped height; the
            ' extra 0.95 leaves a margin below the area height.
            GraphicsInfo.emfSize.Width = CInt(GraphicsInfo.emfSize.Width * (mapHeight / GraphicsInfo.emfSize.Height) * 0.95)
            GraphicsInfo.emfSize.Height = CInt(GraphicsInfo.emfSize.Height * (mapHeight / GraphicsInfo.emfSize.Height) * 0.95)
         End If
         startX += CInt(mapWidth / 2 - GraphicsInfo.emfSize.Width / 2)
         startX -= 60
         GraphicsInfo.positionX = startX
         GraphicsInfo.positionY = CSng(startY)
      Else
         ' The longer image side decides the scale. In a 400×300 area a 1000×500 image scales by
         ' 0.4 to 400×200, which fits, so startY moves down by 150 − 100 = 50 to centre it.
         If mapImage.Height > mapImage.Width Then
            scale = mapHeight / mapImage.Height
         Else
            scale = mapWidth / mapImage.Width
         End If
         GraphicsInfo.emfSize.Height = CInt(mapImage.Height * scale)
         GraphicsInfo.emfSize.Width = CInt(mapImage.Width * scale)
         If GraphicsInfo.emfSize.Height > mapHeight Then
            GraphicsInfo.emfSize.Width = CInt(GraphicsInfo.emfSize.Width * (mapHeight / GraphicsInfo.emfSize.Height))
            GraphicsInfo.emfSize.Height = CInt(mapHeight)
         End If
         startY = startY + mapHeight / 2 - GraphicsInfo.emfSize.Height / 2
         startX += CInt(mapWidth / 2 - GraphicsInfo.emfSize.Width / 2)
         ' Fixed offsets of 60 left and 5 up are applied after centring, in the same units as the
         ' summed widths and heights.
         startX -= 60
         startY -= 5
         GraphicsInfo.positionX = startX
         GraphicsInfo.positionY = CSng(startY)
      End If

      Finally
      If mapImage IsNot Nothing Then mapImage.Dispose()
      _document.DiagramRoot.Floors.ShowRefugeSimbol = showRefuge
      _document.DiagramRoot.Floors.ShowGatewaySimbol = showGateway
      _document.DiagramRoot.Floors.RefreshDrawingObject()
      End Try
   End Sub

#End Region


#Region "分類図用4軸評価"
   ''' <summary>
   ''' Writes the title and subject name, then, unless the map fills the whole page, builds the
   ''' legend. It copies a template row down for each new group header and for each unit, and writes
   ''' the group name and design content on header rows and the unit numbers below them.
   ''' </summary>
   Public Sub DrawGroupingMap(ByVal exSheet As Belsara.VirtualExcel.ExcelSheet, _
                              ByVal title As String, _
                              ByVal dataDetails As List(Of groupMapDetails))
      exSheet.SetValue(groupMapCellKeys.性能表示事項, title)

      exSheet.SetValue(groupMapCellKeys.件名, _document.Properties.SubjectName)

      If _printDocument.MapWholePagePrint = True Then
         Return
      End If

      Dim bank As Integer = 0                  '現在何バンク目の分類図を作成中であるか。
      Dim dataCount As Integer = 0         '動作中のカウンター
      Dim rowBank As New List(Of Integer)
      ' maxRow is the number of rows between the design-content key and the page tail key, which
      ' sets how many legend rows fit.
      Dim firstRow As Integer = exSheet.GetRow(CInt(groupMapCellKeys.設計内容))
      Dim maxRow As Integer = exSheet.GetRow(CInt(groupMapCellKeys.tailOfPage)) - firstRow
      Dim startCol As Integer = 0
      Dim endCol As Integer = 1
      Dim tempRow As Integer = 0

      ' An empty list still leaves the title and subject written above.
      If dataDetails.Count = 0 Then Exit Sub

      Dim unitStartRow As Integer = 0, unitEndRow As Integer = 0, unitStartPointer As Integer = firstRow
      Do Until dataDetails.Count = 0
         Dim tempGroupName As String = ""

         Dim tempData As New List(Of groupMapDetails)
         Dim pointer As Integer = 0
         ' Takes entries until maxRow+1 rows are used, counting an extra row for each group
         ' header. With maxRow 5 and entries A,A,B,B,B it takes four entries (A header, A, A, B
         ' header, B, B).
         For i As Integer = 0 To maxRow
            If pointer > dataDetails.Count - 1 Then Exit For
            tempData.Add(dataDetails(pointer))
            If tempGroupName <> dataDetails(pointer).グループ Then tempGroupName = dataDetails(pointer).グループ : i += 1   'グループ行の分 +1
            pointer += 1
         Next
         ' The taken entries are removed from the caller's list from the back, so the caller sees
         ' the list shortened.
         For i As Integer = pointer - 1 To 0 Step -1
            dataDetails.RemoveAt(i)
         Next

         With tempData
            tempGroupName = ""
            ' bank counts written rows and is passed to SetValue as the row offset from the key
            ' cell, so each write lands one row below the previous one.
            tempRow = firstRow + bank - 1
            Dim tempGroupNumberOld As Integer = 0
            Dim tempGroupNumberNew As Integer = 0
            Dim tempSankouNumber As Integer = 0
            Dim tempNewForeColor As Integer = 0
            Dim tempNewBackColor As Integer = 0
            Dim tempPrintBrush As Integer = 0
            Dim tempFillPattern As Integer = 0
            Do Until .Count = 0
               exSheet.XlBook.Pos(startCol, tempRow, endCol, tempRow).Attr.LineLeft = CType(16777216, ExcelCreator.xlLineStyle)
               exSheet.XlBook.Pos(startCol, tempRow, endCol, tempRow).Attr.LineRight = CType(16777216, ExcelCreator.xlLineStyle)
               ' This parses as (tempGroupName = グループ) = False Or bank = 0, so a header row is
               ' emitted when the group changes and always for the first row.
               If tempGroupName = .Item(0).グループ = False Or bank = 0 Then
                  exSheet.XlBook.RowCopy(unitStartPointer, unitStartPointer + 1)
                  unitStartPointer += 1

                  With exSheet.XlBook.Pos(startCol, unitStartPointer, endCol + 11, unitStartPointer).Attr
                     .LineTop = CType(0, ExcelCreator.xlLineStyle)
                     .LineBottom = CType(0, ExcelCreator.xlLineStyle)
                     .LineLeft = CType(0, ExcelCreator.xlLineStyle)
                     .LineRight = CType(0, ExcelCreator.xlLineStyle)
                  End With

                  ' Before a new group starts, the previous group's unit rows in the first column
                  ' are merged and aligned; the last group is merged after the loop.
                  With exSheet.XlBook.Pos(startCol, unitStartRow - 1, startCol, unitEndRow - 1).Attr
                     .Joint = True
                     .PosVert = CType(1, ExcelCreator.xlPosVert)
                     .PosHorz = CType(22, ExcelCreator.xlPosHorz)
                  End With

                  exSheet.XlBook.Pos(startCol, tempRow, endCol, tempRow).Attr.LineTop = CType(16777216, ExcelCreator.xlLineStyle)

                  ' The header row holds the group name and the design content at the same bank
                  ' offset, and then bank advances past it.
                  exSheet.SetValue(groupMapCellKeys.グループ, bank, 0, .Item(0).グループ)

                  unitStartRow = firstRow + bank
                  unitEndRow = unitStartRow

                  exSheet.SetValue(groupMapCellKeys.設計内容, bank, 0, .Item(0).設計内容)
                  dataCount += 1
                  bank += 1

                  tempRow += 1
                  exSheet.XlBook.Pos(startCol, tempRow, endCol, tempRow).Attr.LineLeft = CType(16777216, ExcelCreator.xlLineStyle)
                  exSheet.XlBook.Pos(startCol, tempRow, endCol, tempRow).Attr.LineRight = CType(16777216, ExcelCreator.xlLineStyle)
                  exSheet.XlBook.Pos(startCol, tempRow, endCol, tempRow).Attr.LineTop = CType(50331648, ExcelCreator.xlLineStyle)
               End If

               ' Each unit also copies the template row one row further down before its number is
               ' written into the design-content column.
               exSheet.XlBook.RowCopy(unitStartPointer, unitStartPointer + 1)
               unitStartPointer += 1

               With exSheet.XlBook.Pos(startCol, unitStartPointer, endCol + 1, unitStartPointer).Attr
                  .LineTop = CType(0, ExcelCreator.xlLineStyle)
                  .LineBottom = CType(0, ExcelCreator.xlLineStyle)
                  .LineLeft = CType(0, ExcelCreator.xlLineStyle)
                  .LineRight = CType(0, ExcelCreator.xlLineStyle)
               End With

               tempGroupName = .Item(0).グループ

               exSheet.SetValue(groupMapCellKeys.設計内容, bank, 0, .Item(0).住戸番号)

               unitEndRow += 1

               dataCount += 1
               bank += 1
               tempRow += 1
               .RemoveAt(0)
            Loop
         End With
         Exit Do
      Loop

      ' Closes the legend by merging the last group's unit rows and drawing the top border of the
      ' row after the last entry.
      exSheet.XlBook.Pos(startCol, unitStartRow - 1, startCol, unitEndRow - 1).Attr.Joint = True
      exSheet.XlBook.Pos(startCol, unitStartRow - 1, startCol, unitEndRow - 1).Attr.PosVert = CType(1, ExcelCreator.xlPosVert)
      exSheet.XlBook.Pos(startCol, tempRow, endCol, tempRow).Attr.LineTop = CType(16777216, ExcelCreator.xlLineStyle)
   End Sub

#End Region

   ''' <summary>
   ''' 分類図印刷ページの用紙サイズ設定&マージン設定
   ''' </summary>
   Public Sub SetMapsPaperSize(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)

      ' Only "A3" and "A4" change the paper; any other value leaves the sheet's current paper
      ' size.
      Select Case _printDocument.MapPaperSize
         Case "A3"
            workSheet.PageSetup.PaperSize = Belsara.ExcelLateBinding.PageSetup.PaperSizeEnum.A3_Paper
         Case "A4"
            workSheet.PageSetup.PaperSize = Belsara.ExcelLateBinding.PageSetup.PaperSizeEnum.A4_Paper
      End Select

      ' Orientation follows MapOrientation only for whole-page maps; a map with a legend is always
      ' landscape.
      If _printDocument.MapWholePagePrint = True Then
         Select Case _printDocument.MapOrientation
            Case "Landscape"
               workSheet.PageSetup.Orientation = Belsara.ExcelLateBinding.PageSetup.PageOrientation.Landscape_Orientation
            Case "Portrait"
               workSheet.PageSetup.Orientation = Belsara.ExcelLateBinding.PageSetup.PageOrientation.Portrait_Orientation
         End Select
      Else
         workSheet.PageSetup.Orientation = Belsara.ExcelLateBinding.PageSetup.PageOrientation.Landscape_Orientation
      End If

      workSheet.PageSetup.TopMargin = _printDocument.MarginTop
      workSheet.PageSetup.BottomMargin = _printDocument.MarginBottom
      workSheet.PageSetup.LeftMargin = _printDocument.MarginLeft
      workSheet.PageSetup.RightMargin = _printDocument.MarginRight
   End Sub

   ''' <summary>
   ''' 評価図印刷ページの用紙サイズ設定&マージン設定
   ''' </summary>
   Public Sub SetEvalPaperSize(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)

      ' Same paper rule as SetMapsPaperSize, but orientation is left untouched.
      Select Case _printDocument.EvalPaperSize
         Case "A3"
            workSheet.PageSetup.PaperSize = Belsara.ExcelLateBinding.PageSetup.PaperSizeEnum.A3_Paper
         Case "A4"
            workSheet.PageSetup.PaperSize = Belsara.ExcelLateBinding.PageSetup.PaperSizeEnum.A4_Paper
      End Select
      ' The With block fetches PageSetup once, and that same object is disposed after the four
      ' margins are set.
      With workSheet.PageSetup
         .TopMargin = _printDocument.MarginTop
         .BottomMargin = _printDocument.MarginBottom
         .LeftMargin = _printDocument.MarginLeft
         .RightMargin = _printDocument.MarginRight
         .Dispose()
      End With
   End Sub

   ''' <summary>
   ''' 共通の用紙サイズ設定&マージンのみ設定
   ''' </summary>
   Public Sub SetPaperSize(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet, ByVal size As String)

      ' Sets the paper from the given size string and the margins from the print document;
      ' orientation is not changed.
      Select Case size
         Case "A3"
            workSheet.PageSetup.PaperSize = Belsara.ExcelLateBinding.PageSetup.PaperSizeEnum.A3_Paper
         Case "A4"
            workSheet.PageSetup.PaperSize = Belsara.ExcelLateBinding.PageSetup.PaperSizeEnum.A4_Paper
      End Select

      workSheet.PageSetup.TopMargin = _printDocument.MarginTop
      workSheet.PageSetup.BottomMargin = _printDocument.MarginBottom
      workSheet.PageSetup.LeftMargin = _printDocument.MarginLeft
      workSheet.PageSetup.RightMargin = _printDocument.MarginRight
   End Sub


   ''' <summary>
   ''' シートのグループカラー情報を更新します
   ''' </summary>
   Public Overridable Sub SetGroupColors(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet, ByVal docs As GroupDocumentBase, ByVal workPageKey As WorkPageKeys)

      ' j persists across groups, so each group's scan of column 1 resumes where the previous one
      ' stopped. This relies on group numbers appearing in ascending order down the sheet.
      Dim j As Integer = 1
      Dim c As Integer = 0
      ' PrintingFlg stays True during the scan and is reset in Finally. An exception stops
      ' colouring of the remaining groups without reaching the caller.
      docs.PrintingFlg = True

      Try
         For Each g As Group In docs.Groups
            g.Activate()
            ' Groups with no units are skipped and do not advance the scan.
            If g.UnitList.Count > 0 Then
               Dim groupNumber As String = g.Number.ToString
               ' The scan ends 80 rows after the last non-empty cell seen (row 12 with text stops
               ' it after row 92), or at a numeric cell above this group's number, which is left
               ' for the next group.
               Do
                  Dim val As Object = workSheet.Cells(j, 1).Value
                  val = If(val Is Nothing, "", val.ToString)

                  If val.ToString <> "" Then

                     c = j
                     If val.ToString = groupNumber Then
                        Dim targetCell As Belsara.ExcelLateBinding.Range = workSheet.Cells(j, 1)
                        Dim tmpColorSet As GroupColorInformation = _document.Root.AppConfig.GroupColorInformations(g.Number)
                        Dim rg As Belsara.ExcelLateBinding.Range = workSheet.Range(j, 1, j, 1)
                        ' Outside new projects the group cell is dark gray unless at least one of
                        ' its rooms has a modification record listing workPageKey, in which case
                        ' the group's print colours and pattern are used.
                        If _document.Properties.ProjectFileMode <> ProjectFileModeKeys.新規 Then
                           Dim draw As Boolean = True
                           For Each ri As DiagramRoom In g.UnitList
                              Dim m As ModifyRoom = _document.ModifyRooms.TryCurrentRoomItem(ri)
                              If m IsNot Nothing Then
                                 If m.ModifyItems.Contains(workPageKey) Then
                                    draw = False
                                    Exit For
                                 End If
                              End If
                           Next
                           If draw Then
                              rg.Interior.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.DarkGray)
                           Else
                              rg.Interior.Color = System.Drawing.ColorTranslator.ToOle(tmpColorSet.PrintBackColor)
                              rg.Interior.Pattern = FillConvert(tmpColorSet.PrintFillPattern)
                              rg.Interior.PatternColor = System.Drawing.ColorTranslator.ToOle(tmpColorSet.PrintForeColor)
                           End If
                        Else
                           rg.Interior.Color = System.Drawing.ColorTranslator.ToOle(tmpColorSet.PrintBackColor)
                           rg.Interior.Pattern = FillConvert(tmpColorSet.PrintFillPattern)
                           rg.Interior.PatternColor = System.Drawing.ColorTranslator.ToOle(tmpColorSet.PrintForeColor)
                        End If
                     ElseIf IsNumeric(val) AndAlso CInt(val) > CInt(groupNumber) Then
                        Exit Do
                     End If
                  End If
                  j += 1
               Loop Until j > c + 80
            End If
         Next
      Catch ex As Exception
         Dim s As String = ex.Message
      Finally
         docs.PrintingFlg = False
      End Try
   End Sub

   ''' <summary>
   ''' Solid and Transparent both map to the solid pattern; a value not listed leaves ret at the
   ''' enum's default value.
   ''' </summary>
   Private Function FillConvert(ByVal vb6Fill As ZALLALOR.FillPatternKeys) As Belsara.ExcelLateBinding.XlMaskStyle
      Dim ret As Belsara.ExcelLateBinding.XlMaskStyle
      Select Case vb6Fill
         Case FillPatternKeys.None
            ret = Belsara.ExcelLateBinding.XlMaskStyle.xlPatternNone
         Case FillPatternKeys.Solid, FillPatternKeys.Transparent
            ret = Belsara.ExcelLateBinding.XlMaskStyle.xlPatternSolid
         Case FillPatternKeys.HorizontalLine
            ret = Belsara.ExcelLateBinding.XlMaskStyle.xlPatternLightHorizontal
         Case FillPatternKeys.VerticalLine
            ret = Belsara.ExcelLateBinding.XlMaskStyle.xlPatternLightVertical
         Case FillPatternKeys.UpwardDiagonal
            ret = Belsara.ExcelLateBinding.XlMaskStyle.xlPatternLightDown
         Case FillPatternKeys.DownwardDiagonal
            ret = Belsara.ExcelLateBinding.XlMaskStyle.xlPatternLightUp
         Case FillPatternKeys.Cross
            ret = Belsara.ExcelLateBinding.XlMaskStyle.xlPatternGrid
         Case FillPatternKeys.DiagonalCross
            ret = Belsara.ExcelLateBinding.XlMaskStyle.xlPatternCrissCross
      End Select
      Return ret
   End Function

   ''' <summary>
   ''' The result depends only on the print document's WorkPageKey, read through a direct cast. The
   ''' two fire pages for smoke and plan shape share 火災2_3, and any unlisted page returns None.
   ''' </summary>
   Public Function getEvaluationItemKey(ByVal documentName As String) As EvaluationItemTypeKeys
      Dim ret As EvaluationItemTypeKeys = EvaluationItemTypeKeys.None
      Dim pageKey = DirectCast(_printDocument, PrintDocumentClassificationMap).WorkPageKey

      If pageKey = WorkPageKeys.住戸_火災_感知警報_自住戸 Then
         ret = EvaluationItemTypeKeys.火災2_1
      ElseIf pageKey = WorkPageKeys.住戸_火災_感知警報_他住戸 Then
         ret = EvaluationItemTypeKeys.火災2_2
      ElseIf pageKey = WorkPageKeys.住戸_火災_排煙形式 OrElse _
             pageKey = WorkPageKeys.住戸_火災_平面形状 Then
         ret = EvaluationItemTypeKeys.火災2_3
      ElseIf pageKey = WorkPageKeys.住戸_火災_脱出対策 Then
         ret = EvaluationItemTypeKeys.火災2_4
      ElseIf pageKey = WorkPageKeys.住戸_火災_耐火等級 Then
         ret = EvaluationItemTypeKeys.火災2_7
      ElseIf pageKey = WorkPageKeys.住戸_維持管理 Then
         ret = EvaluationItemTypeKeys.維持4_1
      ElseIf pageKey = WorkPageKeys.住戸_更新対策 Then
         ret = EvaluationItemTypeKeys.維持4_4
      ElseIf pageKey = WorkPageKeys.住戸_温熱環境_断熱性能 Then
         ret = EvaluationItemTypeKeys.温熱5_1
      ElseIf pageKey = WorkPageKeys.住戸_温熱環境_一次エネ Then
         ret = EvaluationItemTypeKeys.温熱5_2
      ElseIf pageKey = WorkPageKeys.住戸_空気_ホルムアルデヒド Then
         ret = EvaluationItemTypeKeys.空気6_1
      ElseIf pageKey = WorkPageKeys.住戸_空気_換気 Then
         ret = EvaluationItemTypeKeys.空気6_2
      ElseIf pageKey = WorkPageKeys.住戸_光視環境 Then
         ret = EvaluationItemTypeKeys.光視7_1
      ElseIf pageKey = WorkPageKeys.住戸_音_重量床 Then
         ret = EvaluationItemTypeKeys.音8_1
      ElseIf pageKey = WorkPageKeys.住戸_音_軽量床 Then
         ret = EvaluationItemTypeKeys.音8_2
      ElseIf pageKey = WorkPageKeys.住戸_音_界壁 Then
         ret = EvaluationItemTypeKeys.音8_3
      ElseIf pageKey = WorkPageKeys.住戸_音_外壁開口部 Then
         ret = EvaluationItemTypeKeys.音8_4
      ElseIf pageKey = WorkPageKeys.住戸_高齢者_専用 Then
         ret = EvaluationItemTypeKeys.高齢9_1
      ElseIf pageKey = WorkPageKeys.住戸_高齢者_共用 Then
         ret = EvaluationItemTypeKeys.高齢9_2
      ElseIf pageKey = WorkPageKeys.住戸_防犯 Then
         ret = EvaluationItemTypeKeys.防犯10_1
      End If

      Return ret
   End Function

#Region "性能評価実施編追加対応 年月日 2010/7/16"
   ''' <summary>
   ''' Writes a checked box when the document is marked evaluated and an empty box otherwise; the
   ''' second box one key higher is written only when requested.
   ''' </summary>
   Public Sub SetAssessorsInputCheck(ByVal exsheet As Belsara.VirtualExcel.ExcelSheet, _
                                     Optional ByVal isLightandRenewal As Boolean = False)
      Dim Check_String As String = "☑"
      exsheet.SetValue(_assessorsInputCellKey, If(_document.Properties.Evaluated, _
                                                               Check_String, _
                                                               "□"))
      If isLightandRenewal Then
         exsheet.SetValue(_assessorsInputCellKey + 1, If(_document.Properties.Evaluated, _
                                                               Check_String, _
                                                               "□"))
      End If
   End Sub

#End Region

   ''' <summary>
   ''' The base version copies the four margins only; derived sheets can override it to do more.
   ''' </summary>
   Public Overridable Sub UpdateWorkSheet(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)
      workSheet.PageSetup.TopMargin = _printDocument.MarginTop
      workSheet.PageSetup.BottomMargin = _printDocument.MarginBottom
      workSheet.PageSetup.LeftMargin = _printDocument.MarginLeft
      workSheet.PageSetup.RightMargin = _printDocument.MarginRight
   End Sub

   ''' <summary>
   ''' Empty by default.
   ''' </summary>
   Public Overridable ReadOnly Property ChangeSheetName() As String
      Get
         Return ""
      End Get
   End Property

   ''' <summary>
   ''' The public queue could have been set to Nothing, so that case is checked first. Each
   ''' zero-based rectangle becomes a one-based Range, is merged and disposed, and the queue is
   ''' cleared so a second call merges nothing again.
   ''' </summary>
   Public Overridable Sub LaterMargeCells(ByVal workSheet As Belsara.ExcelLateBinding.WorkSheet)
      If _laterMargeCells Is Nothing Then Exit Sub
      For Each mrg As margeCell In _laterMargeCells
         Dim tmpRange As Belsara.ExcelLateBinding.Range = workSheet.Range(mrg.row1 + 1, mrg.col1 + 1, mrg.row2 + 1, mrg.col2 + 1)
         tmpRange.Merge()
         tmpRange.Dispose()
      Next
      _laterMargeCells.Clear()
   End Sub

End Class
End Namespace
