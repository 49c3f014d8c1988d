' Renders a DiagramDrawingPage as an owner-drawn C1FlexGrid and turns mouse and keyboard input on
' that grid into an active item and a multi-item selection. Each Draw rebuilds the whole grid from
' the page. It sizes a frame of margin and fixed rows and columns around the item cells, stores
' each item in the UserData of every cell it spans and merges those cells. DrawGraphicsCell then
' paints every cell itself. Zoom and screen DPI feed every point-to-pixel size, and the same cell
' painter writes EMF and PNG images at a fixed print resolution. The grid's painting and selection
' events are detached while it is rebuilt and reattached afterwards. BeginUpdate/EndUpdate defer
' redraws until the outermost EndUpdate.
Imports C1.Win.C1FlexGrid
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.IO

Namespace ZALLALOR
''' <summary>
''' Creates and owns its grid and disposes it in Dispose; callers reach the grid through Grid and
''' place it on a form through Container.
''' </summary>
Public Class DiagramDrawingEditer
    Implements IDisposable

#Region "定数"
    ''' <summary>
    ''' Layout constants. The index values are derived from the margin and fixed counts, so with
    ''' every count at 1 the columns run: 0 left margin, 1 left fixed, 2 first item column, then the
    ''' item columns, then right fixed, with right margin last. Rows run: 0 top margin, 1 first item
    ''' row, and so on.
    ''' </summary>
    Public Class Constants
        Public Shared ReadOnly ItemBackColor As Color = Color.Pink
        Public Shared ReadOnly ItemForeColor As Color = Color.Empty


        ''' <summary>左側固定行列用のセル数を定数として持ちます。プログラムでなく、変更されると使用不能になります。</summary>
        Public Shared ReadOnly LeftMarginCols As Integer = 1
        ''' <summary>上側固定行列用のセル数を定数として持ちます。プログラムでなく、変更されると使用不能になります。</summary>
        Public Shared ReadOnly TopMarginRows As Integer = 1
        ''' <summary>下側固定行列用のセル数を定数として持ちます。プログラムでなく、変更されると使用不能になります。</summary>
        Public Shared ReadOnly BottomMarginRows As Integer = 1
        ''' <summary>右側固定行列用のセル数を定数として持ちます。プログラムでなく、変更されると使用不能になります。</summary>
        Public Shared ReadOnly RightMarginCols As Integer = 1
        ''' <summary>左側行内固定行用のセル数を定数として持ちます。プログラムでなく、変更されると使用不能になります。</summary>
        Public Shared ReadOnly LeftFixedCols As Integer = 1
        ''' <summary>右側行内固定行列用のセル数を定数として持ちます。プログラムでなく、変更されると使用不能になります。</summary>
        Public Shared ReadOnly RightFixedCols As Integer = 1
        ''' <summary>下側行内固定行用のセル数を定数として持ちます。プログラムでなく、変更されると使用不能になります。</summary>
        Public Shared ReadOnly BottomFixedRows As Integer = 1

        ''' <summary>左側枠セル列を定数として持搬します。</summary>
        Public Shared ReadOnly LeftMarginCol As Integer = 0
        ''' <summary>上側枠セル行を定数として持搬します。</summary>
        Public Shared ReadOnly TopMarginRow As Integer = 0
        ''' <summary>左側行内固定セル列を定数として持ちます。</summary>
        Public Shared ReadOnly LeftFixedCol As Integer = 1
        ''' <summary>アイテムの最初のセル列を定数として持ちます。</summary>
        Public Shared ReadOnly LeftItemCol As Integer = LeftMarginCols + LeftFixedCols
        ''' <summary>アイテムの最初のセル行を定数として持ちます。</summary>
        Public Shared ReadOnly TopItemRow As Integer = TopMarginRows


        ''' <summary>上枠の最少高さをピクセル単位で定数として持ちます。</summary>
        Public Shared ReadOnly TopMarginMinHeight As Integer = 8
        ''' <summary>下枠の最少高さをピクセル単位で定数として持ちます。</summary>
        Public Shared ReadOnly BottomMarginMinHeight As Integer = 8
        ''' <summary>左枠の最少幅をピクセル単位で定数として持ちます。</summary>
        Public Shared ReadOnly LeftMarginMinWidth As Integer = 1
        ''' <summary>右枠の最少幅をピクセル単位で定数として持ちます。</summary>
        Public Shared ReadOnly RightMarginMinWidth As Integer = 1

        ''' <summary>ズームの最大値を定数として持ちます。単位はパーセントです。</summary>
        Public Shared ReadOnly MaxZoom As Double = 400
        ''' <summary>ズームの最小値を定数として持ちます。単位はパーセントです。</summary>
        Public Shared ReadOnly MinZoom As Double = 1

        ''' <summary>
        ''' Resolution for EMF and PNG output. SaveEmf and SavePng pass Zoom × PrintDpiX / 96 as the
        ''' drawing zoom, so a 100% view is drawn with a zoom of 300.
        ''' </summary>
        Public Shared ReadOnly PrintDpiX As Single = 288
        Public Shared ReadOnly PrintDpiY As Single = 288

        ''' <summary>
        ''' Line width in millimetres for exports. Multiplying by PrintDpiY and dividing by 25.4
        ''' gives 0.3 × 288 / 25.4 ≈ 3.4 pixels.
        ''' </summary>
        Public Shared ReadOnly PrintLineWidth As Single = 0.3!

    End Class
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' Shorter overload that starts at 100% zoom in editing mode rather than viewer mode.
    ''' </summary>
    Public Sub New( _
            ByVal drawingPage As DiagramDrawingPage, _
            ByVal container As Control, _
            ByVal colResizingEnabled As Boolean, _
            ByVal zoomMode As ZoomModes)
        Me.New(drawingPage, container, colResizingEnabled, zoomMode, 100, False)
    End Sub
    ''' <summary>
    ''' The grid is set up for read-only, owner-drawn display with custom merging before anything is
    ''' drawn. The order of the assignments below matters. The Zoom and ZoomMode setters can call
    ''' Draw, and Draw reads DrawingPage and Grid, so both of those are assigned first.
    ''' </summary>
    Public Sub New( _
            ByVal drawingPage As DiagramDrawingPage, _
            ByVal container As Control, _
            ByVal colResizingEnabled As Boolean, _
            ByVal zoomMode As ZoomModes, _
            ByVal zoom As Double, _
            ByVal isViewerMode As Boolean)
        MyBase.New()

        _grid = New C1FlexGrid()
        _grid.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        _grid.AllowEditing = False
        _grid.KeyActionEnter = KeyActionEnum.None
        _grid.KeyActionTab = KeyActionEnum.None
        _grid.FocusRect = FocusRectEnum.None
        _grid.AllowMerging = AllowMergingEnum.Custom

        ' Counts start at zero; DrawPage sets the real row and column counts on every draw.
        _grid.Cols.Count = 0
        _grid.Rows.Count = 0
        _grid.DrawMode = DrawModeEnum.OwnerDraw
        _grid.SelectionMode = SelectionModeEnum.CellRange
        _grid.HighLight = HighLightEnum.Never

        _grid.Dock = DockStyle.Fill
        ' Reads the screen DPI from the desktop device context. It replaces the 96 defaults and
        ' drives every ToPixcel and ToPoint conversion.
        With Graphics.FromHwnd(IntPtr.Zero)
            _dpiX = .DpiX
            _dpiY = .DpiY
            .Dispose()
        End With

        _drawingPage = drawingPage

        ' The column-resizing helper receives this editor, and the mouse handlers consult it
        ' before doing any selection work.
        _colResizing = New DiagramDrawingColResizing(Me)

        Me.Container = container
        Me.AllowColResizing = colResizingEnabled
        ' Zoom is set first. With the default normal mode, its setter redraws only when the value
        ' differs from 100. ZoomMode then redraws again if it switches to a fitting mode.
        Me.Zoom = zoom
        Me.ZoomMode = zoomMode
        Me.IsViewerMode = isViewerMode

        ' Only input and layout events are attached here. The cell painting and
        ' row/column/selection events are attached by AddHandlerOfAfterGridDraw at the end of each
        ' DrawPage.
        AddHandler _grid.Resize, AddressOf _grid_Resize
        AddHandler _grid.BeforeScroll, AddressOf _grid_BeforeScroll
        AddHandler _grid.BeforeMouseDown, AddressOf _grid_BeforeMouseDown
        AddHandler _grid.MouseMove, AddressOf _grid_MouseMove
        AddHandler _grid.MouseUp, AddressOf _grid_MouseUp
        AddHandler _grid.KeyDown, AddressOf _grid_KeyDown

    End Sub
#End Region


#Region "DISPOSE"
    Public Event CalumnResizing(ByVal sender As Object, ByVal e As EventArgs)
    Public Event CalumnResized(ByVal sender As Object, ByVal e As EventArgs)
    Protected _disposed As Boolean = False
    ''' <summary>
    ''' 破棄処理
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Runs the managed cleanup once and skips finalization.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' 破棄処理
    ''' </summary>
    ''' <param name="disposing">マネージドリソースの破棄条件</param>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)

        '未破棄処理であることを確認
        If Not Me._disposed Then

            '通常の処理
            If disposing Then
                'マネージドリソースの破棄処理
                Me.Container = Nothing
                ' The grid is first detached from its container through the Container setter and
                ' then disposed. A second Dispose call does nothing because _disposed is already
                ' set.
                Me._grid.Dispose()
                Me._grid = Nothing
                Me._drawingPage = Nothing
            End If

            'フラグ更新
            Me._disposed = True

        End If

    End Sub

#End Region

#Region "プロパティ"
    ''' <summary>
    ''' Grid
    ''' </summary>
    Public ReadOnly Property Grid() As C1FlexGrid
        Get
            Return _grid
        End Get
    End Property
    ''' <summary>
    ''' Nothing after Dispose; Focused checks for that case.
    ''' </summary>
    Private _grid As C1FlexGrid = Nothing

    ''' <summary>
    ''' コンテナ
    ''' </summary>
    Public Property Container() As Control
        Get
            Return _container
        End Get
        Set(ByVal value As Control)
            ' Setting Nothing removes the grid from the current container. Setting another control
            ' adds the grid to it, and WinForms moves a control out of its previous parent when it
            ' is added to a new one. Assigning the container already set does nothing.
            If _container IsNot value Then
                If value Is Nothing Then
                    _container.Controls.Remove(Me.Grid)
                Else
                    value.Controls.Add(Me.Grid)
                End If
                _container = value
            End If
        End Set
    End Property
    Private _container As Control = Nothing

    ''' <summary>
    ''' 図面ページ
    ''' </summary>
    Public ReadOnly Property DrawingPage() As DiagramDrawingPage
        Get
            Return _drawingPage
        End Get
    End Property
    ''' <summary>
    ''' Declared WithEvents so the page's ItemRemoving event reaches _drawingPage_ItemRemoving.
    ''' </summary>
    Private WithEvents _drawingPage As DiagramDrawingPage = Nothing


    ''' <summary>
    ''' スタイル
    ''' </summary>
    Public ReadOnly Property BaseDrawingStyle() As DiagramDrawingStyle
        Get
            Return _baseDrawingStyle
        End Get
    End Property
    Private _baseDrawingStyle As New DiagramDrawingStyle

    ''' <summary>
    ''' スタイルコレクション
    ''' </summary>
    Public ReadOnly Property DrawingStyles() As DiagramDrawingStyleCollection
        Get
            Return _drawingStyles
        End Get
    End Property
    Private _drawingStyles As New DiagramDrawingStyleCollection

    ''' <summary>
    ''' 該当アイテムのスタイル
    ''' </summary>
    Public Function GetDrawingStyle(ByVal drawingitem As DiagramDrawingItem) As DiagramDrawingStyle
        ' Items that no style in DrawingStyles claims fall back to BaseDrawingStyle, so the
        ' painter always has colours and hatch settings to use.
        Dim style As DiagramDrawingStyle = DrawingStyles.TryItem(drawingitem)
        If style Is Nothing Then
            style = BaseDrawingStyle
        End If
        Return style
    End Function

    ''' <summary>
    ''' 選択アイテム
    ''' </summary>
    Public ReadOnly Property SelectedItems() As SelectedItemCollection
        Get
            Return _selectedItems
        End Get
    End Property
    Private _selectedItems As New SelectedItemCollection

    Public ReadOnly Property DpiX() As Single
        Get
            Return _dpiX
        End Get
    End Property
    ''' <summary>
    ''' 96 is only the starting value; the constructor overwrites it with the screen DPI.
    ''' </summary>
    Private _dpiX As Single = 96.0!

    Public ReadOnly Property DpiY() As Single
        Get
            Return _dpiY
        End Get
    End Property
    Private _dpiY As Single = 96.0!

    Private _colResizing As DiagramDrawingColResizing = Nothing

    ''' <summary>
    ''' Viewer mode turns off column resizing and the Space selection shortcuts. It also keeps
    ''' clicks and cell moves from adding to SelectedItems, while the active item still follows the
    ''' cursor.
    ''' </summary>
    Public Property IsViewerMode() As Boolean
        Get
            Return _isViewerMode
        End Get
        Set(ByVal value As Boolean)
            _isViewerMode = value
        End Set
    End Property
    Private _isViewerMode As Boolean = False

    ''' <summary>
    ''' カラムリサイズ可否
    ''' </summary>
    Public Property AllowColResizing() As Boolean
        Get
            ' Viewer mode overrides the stored flag, so resizing stays off there whatever was
            ' assigned.
            If _isViewerMode = True Then
                Return False
            End If
            Return _allowColResizing
        End Get
        Set(ByVal value As Boolean)
            _allowColResizing = value
        End Set
    End Property
    Private _allowColResizing As Boolean = False

    ''' <summary>
    ''' Select
    ''' </summary>
    Public Sub [Select]()
        Me.Grid.Select()
    End Sub

    ''' <summary>
    ''' Focused
    ''' </summary>
    Public ReadOnly Property Focused() As Boolean
        Get
            ' Guards the period after Dispose, when _grid is Nothing.
            If Me.Grid Is Nothing Then
                Return False
            End If
            Return Me.Grid.Focused
        End Get
    End Property

    ''' <summary>
    ''' Visible
    ''' </summary>
    Public Property Visible() As Boolean
        Get
            Return Me.Grid.Visible
        End Get
        Set(ByVal value As Boolean)
            Me.Grid.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' スクロールバーの大きさも含めたグリッド表示領域
    ''' </summary>
    Protected ReadOnly Property GridClientSizeWithScrollBar() As Size
        Get
            ' Full control size, including any area a scrollbar takes up. The fit-to-width and
            ' margin calculations subtract scrollbar sizes themselves.
            Dim clientSize As New Size(Me.Grid.Width, Me.Grid.Height)
            Return clientSize
        End Get
    End Property

    ''' <summary>
    ''' アイテムの範囲
    ''' </summary>
    Public ReadOnly Property AllItemRange() As CellRange
        Get
            ' Covers only the item cells, from row 1 and column 2 up to the row above the bottom
            ' fixed row and the column left of the right fixed column. For example, 5 rows and 10
            ' item columns give rows 1–5 and columns 2–11.
            Return Grid.GetCellRange( _
                Constants.TopItemRow, _
                Constants.LeftItemCol, _
                Me.BottomFixedRow - 1, _
                Me.RightFixedCol - 1)
        End Get
    End Property

    ''' <summary>
    ''' 左側固定列
    ''' </summary>
    Public ReadOnly Property LeftFixedCol() As Integer
        Get
            Return Constants.LeftFixedCol
        End Get
    End Property

    ''' <summary>
    ''' 右側固定列
    ''' </summary>
    Public ReadOnly Property RightFixedCol() As Integer
        Get
            ' With 10 item columns the grid has 14 columns, so this returns 14 − 2 = 12.
            Return Grid.Cols.Count - (Constants.RightFixedCols + Constants.RightMarginCols)
        End Get
    End Property

    ''' <summary>
    ''' 下側固定行
    ''' </summary>
    Public ReadOnly Property BottomFixedRow() As Integer
        Get
            ' With 5 item rows the grid has 8 rows, so this returns 8 − 2 = 6.
            Return Grid.Rows.Count - (Constants.BottomFixedRows + Constants.BottomMarginRows)
        End Get
    End Property

    ''' <summary>
    ''' Zoomの更新。
    ''' </summary>
    Protected Sub RefreshZoom()
        ' Only the two fitting modes compute a zoom. _zoom is written directly rather than through
        ' Zoom, whose setter would switch the mode back to normal and redraw.
        If Me.ZoomMode = ZoomModes.通常 Then
            Return
        End If

        ' Starts from the ratio of client width to sheet width at 100%, capped at 400. It then
        ' steps down one percent at a time until the simulated sheet is strictly narrower than the
        ' client. For example, an 800-pixel client and a 1000-pixel sheet start at 80; if the
        ' sheet at 80% still measures 800 pixels, the loop tries 79.
        If Me.ZoomMode = ZoomModes.幅に合わせる Then
            Dim clientSize As Size = Me.GridClientSizeWithScrollBar
            Dim sampleClientSize As Size = Me.GetSimulationSheetSize(100)
            ' A sheet taller than the grid will bring up a vertical scrollbar, so the scrollbar
            ' width plus one pixel is taken off the available width.
            If sampleClientSize.Height > clientSize.Height Then
                clientSize.Width = _
                        clientSize.Width _
                        - (SystemInformation.VerticalScrollBarWidth + 1)
            End If
            Dim zoomWk As Double
            zoomWk = Math.Min(CDbl(clientSize.Width) / CDbl(sampleClientSize.Width) * 100, Constants.MaxZoom)
            ' Each candidate zoom is simulated again because every part is rounded to whole pixels
            ' on its own, so the sheet size is not exactly proportional to the zoom.
            Do Until zoomWk <= Constants.MinZoom
                clientSize = Me.GridClientSizeWithScrollBar
                sampleClientSize = GetSimulationSheetSize(zoomWk)
                If sampleClientSize.Height > clientSize.Height Then
                    clientSize.Width = _
                            clientSize.Width _
                            - (SystemInformation.VerticalScrollBarWidth + 1)
                End If
                If sampleClientSize.Width < clientSize.Width Then
                    Exit Do
                End If
                zoomWk -= 1
            Loop
            ' Stepping can pass below the minimum, so the result is clamped back to 1.
            If zoomWk < Constants.MinZoom Then
                zoomWk = Constants.MinZoom
            End If
            _zoom = zoomWk
            Return
        End If

        ' Whole-page mode starts from the smaller of the width and height ratios and needs both
        ' simulated dimensions to fit strictly. No scrollbar size is subtracted because this mode
        ' hides both scrollbars.
        If Me.ZoomMode = ZoomModes.全体表示 Then
            Dim clientSize As Size = Me.GridClientSizeWithScrollBar
            Dim sampleClientSize As Size = Me.GetSimulationSheetSize(100)
            Dim zoomWk As Double
            zoomWk = Math.Min( _
                    CDbl(clientSize.Width) / CDbl(sampleClientSize.Width), _
                    CDbl(clientSize.Height) / CDbl(sampleClientSize.Height)) _
                    * 100
            zoomWk = Math.Min(zoomWk, Constants.MaxZoom)
            Do Until zoomWk <= Constants.MinZoom
                sampleClientSize = GetSimulationSheetSize(zoomWk)
                If sampleClientSize.Width < clientSize.Width AndAlso _
                        sampleClientSize.Height < clientSize.Height Then
                    Exit Do
                End If
                zoomWk -= 1
            Loop
            If zoomWk < Constants.MinZoom Then
                zoomWk = Constants.MinZoom
            End If
            _zoom = zoomWk
            Return
        End If
    End Sub

    ''' <summary>
    ''' シュミレーション・サイズ
    ''' </summary>
    Protected Function GetSimulationSheetSize(ByVal zoom As Double) As Size
        ' Estimates the grid's pixel size at a given zoom without changing the grid, by summing
        ' the minimum margins, the visible fixed columns, the item width and the row heights. For
        ' example, at 96 DPI and zoom 50 a 20-point row gives CInt(20 × 96 / 72 × 0.5) = 13
        ' pixels.
        Dim width As Integer
        width = Constants.LeftMarginMinWidth
        If Me.DrawingPage.LeftRowFixedColInfo.Visible Then
            width += Me.ToPixcelX(Me.DrawingPage.LeftRowFixedColInfo.Width, zoom)
        End If
        width += Me.ToPixcelX(Me.DrawingPage.AllItemRangeWidth, zoom)
        If Me.DrawingPage.RightRowFixedColInfo.Visible Then
            width += Me.ToPixcelX(Me.DrawingPage.RightRowFixedColInfo.Width, zoom)
        End If
        width += Constants.RightMarginMinWidth

        'ずれ防止にデフォルト高さで仮の高さ計算を行う
        Dim height As Integer
        height = Constants.TopMarginMinHeight
        ' Every row contributes the same rounded default height, so the total is that rounded
        ' value times the row count.
        height += Me.ToPixcelY(DiagramDrawingPage.Constants.DafaultRowHeight, zoom) _
                        * Me.DrawingPage.RowItems.Count
        height += Me.ToPixcelY(DiagramDrawingPage.Constants.DafaultBottomFixedRowHeight, zoom)
        height += Constants.BottomMarginMinHeight

        Dim sheetSize As New Size(width, height)
        Return sheetSize
    End Function

    ''' <summary>
    ''' ZoomMode
    ''' </summary>
    Public Property ZoomMode() As ZoomModes
        Get
            Return _zoomMode
        End Get
        Set(ByVal value As ZoomModes)
            ' Each mode has its own scrollbars: fit-to-width scrolls vertically only, whole-page
            ' has none, and normal has both. Assigning the current mode does nothing. A new mode
            ' triggers a redraw that brings the current cell into view.
            If _zoomMode <> value Then
                _zoomMode = value
                Select Case value
                    Case ZoomModes.幅に合わせる
                        Me.Grid.ScrollBars = ScrollBars.Vertical
                    Case ZoomModes.全体表示
                        Me.Grid.ScrollBars = ScrollBars.None
                    Case Else
                        Me.Grid.ScrollBars = ScrollBars.Both
                End Select

                Me.Draw(True)
            End If
        End Set
    End Property
    Private _zoomMode As ZoomModes = ZoomModes.通常
    ''' <summary>
    ''' ズーム(単位：%)
    ''' </summary>
    Public Property Zoom() As Double
        Get
            Return _zoom
        End Get
        Set(ByVal value As Double)
            ' Out-of-range values are clamped, so 500 becomes 400 and 0 becomes 1. A changed value
            ' while a fitting mode is set switches to normal mode, and that setter performs the
            ' redraw; in normal mode the redraw happens here.
            If value > Constants.MaxZoom Then
                value = Constants.MaxZoom
            ElseIf value < Constants.MinZoom Then
                value = Constants.MinZoom
            End If

            If _zoom <> value Then
                _zoom = value
                If Me.ZoomMode <> ZoomModes.通常 Then
                    Me.ZoomMode = ZoomModes.通常
                Else
                    Me.Draw(True)
                End If
            End If
        End Set
    End Property
    Private _zoom As Double = 100

#End Region

#Region "メソッド"

#Region "ピクセル、ポイント変換"
    ''' <summary>
    ''' Points to pixels: point × dpi / 72 × zoom / 100, rounded by CInt. For example, 72 points at
    ''' 96 DPI is 96 pixels at 100% and 144 at 150%.
    ''' </summary>
    Public Function ToPixcelX(ByVal point As Double) As Integer
        Return ToPixcelX(point, Me.Zoom, Me.DpiX)
    End Function
    Public Function ToPixcelX(ByVal point As Double, ByVal zoom As Double) As Integer
        Return ToPixcelX(point, zoom, Me.DpiX)
    End Function
    ''' <summary>
    ''' Shared form that takes an explicit DPI, so it can be used without an editor instance.
    ''' </summary>
    Public Shared Function ToPixcelX(ByVal point As Double, ByVal zoom As Double, ByVal dpi As Single) As Integer
        Return CInt(point * CDbl(dpi) / 72 * (zoom / 100))
    End Function
    Public Function ToPixcelY(ByVal point As Double) As Integer
        Return ToPixcelY(point, Me.Zoom, Me.DpiY)
    End Function
    Public Function ToPixcelY(ByVal point As Double, ByVal zoom As Double) As Integer
        Return ToPixcelY(point, zoom, Me.DpiY)
    End Function
    Public Shared Function ToPixcelY(ByVal point As Double, ByVal zoom As Double, ByVal dpi As Single) As Integer
        Return CInt(point * CDbl(dpi) / 72 * (zoom / 100))
    End Function
    ''' <summary>
    ''' Inverse of ToPixcelX at the current zoom, and not rounded. For example, 96 pixels at 96 DPI
    ''' is 72 points at 100% and 36 points at 200%.
    ''' </summary>
    Public Function ToPointX(ByVal pixcelX As Integer) As Double
        Return ((pixcelX * 72) / Me.DpiX) / (Me.Zoom / 100)
    End Function
    Public Function ToPointY(ByVal pixcelY As Integer) As Double
        Return ((pixcelY * 72) / Me.DpiY) / (Me.Zoom / 100)
    End Function
#End Region

    ''' <summary>
    ''' アイテムのセル範囲
    ''' </summary>
    Public Function GetItemRange(ByVal row As Integer, ByVal col As Integer) As CellRange
        ' A cell holding an item returns the item's full column span on its row. Any other cell
        ' returns the grid's merged range for that cell.
        Dim item As DiagramDrawingItem
        Dim range As New CellRange()

        item = TryCast(Me.Grid.GetUserData(row, col), DiagramDrawingItem)
        If item IsNot Nothing Then
            range = Me.GetItemRange(item)
        Else
            range = Me.Grid.GetMergedRange(row, col)
        End If

        Return range
    End Function

    ''' <summary>
    ''' アイテムのセル範囲
    ''' </summary>
    Public Function GetItemRange(ByVal drawingItem As DiagramDrawingItem) As CellRange
        Dim range As New CellRange()

        If drawingItem IsNot Nothing Then
            ' The row and column come from the item's position in the page plus the top margin row
            ' and the two leading columns. An item with LeftColIndex 0 and RightColIndex 2 on the
            ' first row covers row 1, columns 2–4. A Nothing item gives an empty CellRange.
            Dim row As Integer = Constants.TopItemRow + drawingItem.RowItem.IndexOf
            range = Me.Grid.GetCellRange( _
                    row, Constants.LeftItemCol + drawingItem.LeftColIndex, _
                    row, Constants.LeftItemCol + drawingItem.RightColIndex)
        End If

        Return range
    End Function

#Region "描画"
    ''' <summary>
    ''' 描画
    ''' </summary>
    Public Overloads Sub Draw()
        Me.Draw(False)
    End Sub

    ''' <summary>
    ''' 描画
    ''' </summary>
    Public Overloads Sub Draw(ByVal isEnsureActiveCell As Boolean)
        ' A page without rows hides the grid and draws nothing. Otherwise drawing is skipped while
        ' BeginUpdate is in effect, but the request is still recorded so EndUpdate can carry it
        ' out.
        Dim flexGrid As C1FlexGrid = Me.Grid

        If Me.DrawingPage.RowItems.Count = 0 Then
            flexGrid.Visible = False
        Else
            If Me.CanDraw Then
                Me.DrawPage(isEnsureActiveCell)
                flexGrid.Visible = True
            End If

            Me._isNonUpdateDrawn = True
        End If
    End Sub

    ''' <summary>
    ''' ページの描画処理を行う
    ''' </summary>
    Protected Sub DrawPage(ByVal isEnsureActiveCell As Boolean)
        ' Rebuilds the grid from scratch. The current cell's item, the selection and the scroll
        ' position are captured first, because resetting the row and column counts discards them.
        ' They are restored once the new layout exists.
        Dim flexGrid As C1FlexGrid = Me.Grid
        Dim gridGraphics As Graphics = flexGrid.CreateGraphics()
        Dim range As CellRange
        Dim col As Integer
        Dim item As DiagramDrawingItem

        Dim row As Integer = flexGrid.Row
        col = flexGrid.Col
        item = Me.GetItem(row, col)

        Dim savedSelectedItems As New DiagramDrawingEditer.SelectedItemCollection(Me.SelectedItems)
        Dim scrollPosition As Point = flexGrid.ScrollPosition

        ' Events are detached so the count changes and Select calls below do not run the
        ' ActiveItem and selection handlers mid-rebuild; they are reattached near the end.
        Me.RemoveHandlerOfBeforeGridDraw(flexGrid)

        ' Keeps redraw off for the whole rebuild. The nested Begin/End pairs in DrawMargin and
        ' EnsureFixed cannot turn it back on early, because of the update counter.
        Me.GridBeginUpdate()

        ''選択解除
        Me.SelectedItems.Clear()

        ' Zoom is recomputed before any size is converted, since every width and height below uses
        ' the current Zoom.
        Me.RefreshZoom()

        ' Clearing the styles also empties the per-combination style cache that SetCellStyle
        ' builds up.
        Me.InitializeCellStyle(flexGrid)

        flexGrid.MergedRanges.Clear()
        flexGrid.Rows.Count = 0
        flexGrid.Cols.Count = 0

        ' For example, 10 item columns give 1 + 1 + 10 + 1 + 1 = 14 columns, and 5 rows give 1 + 5
        ' + 1 + 1 = 8 rows.
        flexGrid.Cols.Count = (Constants.LeftMarginCols _
                            + Constants.LeftFixedCols _
                            + Me.DrawingPage.RowItems.ColWidths.Count _
                            + Constants.RightFixedCols _
                            + Constants.RightMarginCols)
        flexGrid.Rows.Count = (Constants.TopMarginRows _
                            + Me.DrawingPage.RowItems.Count _
                            + Constants.BottomFixedRows _
                            + Constants.BottomMarginRows)
        ' The left margin and left fixed columns are frozen, so the row labels stay in place when
        ' the items scroll horizontally.
        flexGrid.Cols.Fixed = Constants.LeftMarginCols + Constants.LeftFixedCols

        range = Me.AllItemRange
        For i As Integer = 0 To Me.DrawingPage.RowItems.ColWidths.Count - 1
            ' A width that rounds to zero at a low zoom is raised to one pixel.
            flexGrid.Cols(range.LeftCol + i).Width = Math.Max(Me.ToPixcelX(Me.DrawingPage.RowItems.ColWidths(i)), 1)
        Next

        '/////// 左行内固定列
        Dim leftFixedColIndex As Integer = Me.LeftFixedCol
        Dim leftFixedColumn As Column = flexGrid.Cols(leftFixedColIndex)
        ' Fixed columns are hidden rather than removed, so the column indexes stay the same
        ' whether or not they are shown.
        leftFixedColumn.Visible = Me.DrawingPage.LeftRowFixedColInfo.Visible
        leftFixedColumn.Width = Me.ToPixcelX(Me.DrawingPage.LeftRowFixedColInfo.Width)

        '/////// 右行内固定列 
        Dim rightFixedColIndex As Integer = Me.RightFixedCol
        Dim rightFixedColumn As Column = flexGrid.Cols(rightFixedColIndex)
        rightFixedColumn.Visible = Me.DrawingPage.RightRowFixedColInfo.Visible
        rightFixedColumn.Width = Me.ToPixcelX(Me.DrawingPage.RightRowFixedColInfo.Width)

        '/////// 下行内固定行
        Dim bottomFixedRowIndex As Integer = Me.BottomFixedRow
        flexGrid.Rows(bottomFixedRowIndex).Height = Me.ToPixcelY(Me.DrawingPage.BottomFixedRowItem.Height)
        ' The bottom fixed row spans the item columns as one merged cell. DrawGraphicsCell paints
        ' its content from BottomFixedRowItem annotations.
        flexGrid.MergedRanges.Add(flexGrid.GetCellRange(bottomFixedRowIndex, range.LeftCol, bottomFixedRowIndex, range.RightCol))

        ' Grid rows follow the order of RowItems, starting below the top margin row. ActiveItem
        ' and GetItemRange use this same offset to find an item's row.
        Dim rowIndex As Integer = Constants.TopItemRow
        For Each saveRowItem As DiagramDrawingRowItem In Me.DrawingPage.RowItems
            flexGrid.Rows(rowIndex).Height = Me.ToPixcelY(saveRowItem.Height)
            If Me.DrawingPage.LeftRowFixedColInfo.Visible Then
                Me.DrawRowFixedColItem(flexGrid, gridGraphics, rowIndex, Constants.LeftFixedCol, saveRowItem.LeftFixedColItem)
            End If
            If Me.DrawingPage.RightRowFixedColInfo.Visible Then
                Me.DrawRowFixedColItem(flexGrid, gridGraphics, rowIndex, Me.RightFixedCol, saveRowItem.RightFixedColItem)
            End If
            For Each pageItem As DiagramDrawingItem In saveRowItem.DrawingItems
                Me.DrawItem(flexGrid, gridGraphics, rowIndex, pageItem)
            Next
            rowIndex += 1
        Next

        ''選択再現
        For Each saveItem As DiagramDrawingItem In savedSelectedItems
            ' Only previously selected items that are still in their owning collection are
            ' selected again, so items deleted since the last draw drop out of the selection.
            If saveItem.OwnerCollection.Contains(saveItem) Then
                Me.SelectedItems.Add(saveItem)
            End If
        Next

        ''Select再現
        If item IsNot Nothing Then
            ' The previous current cell is restored only if its item is still on the page. Select
            ' runs while events are detached, so ActiveItem is not reassigned. Outside viewer
            ' mode, the item is added back to the selection directly.
            If Me.DrawingPage.Contains(item) Then
                range = Me.GetItemRange(item)
                flexGrid.Select(range.TopRow, range.LeftCol)
                If Not Me.IsViewerMode Then
                    Me.SelectedItems.Add(Me.GetItem(flexGrid.Row, flexGrid.Col))
                End If
            End If
        End If

        flexGrid.ScrollPosition = scrollPosition

        ' Margins are sized after the content so they can centre it in the client area.
        Me.DrawMargin(flexGrid)

        Me.GridEndUpdate()

        ' When asked, the current cell is scrolled into view. EnsureFixed then reveals the
        ' neighbouring margin if the cell is on an edge of the item area.
        If isEnsureActiveCell Then
            flexGrid.ShowCell(flexGrid.Row, flexGrid.Col)
            Me.EnsureFixed()
        End If

        Me.AddHandlerOfAfterGridDraw(flexGrid)

        gridGraphics.Dispose()

        ' Raised on every rebuild, because the selection was cleared and rebuilt above.
        Me.OnSelectedItemsChanged(New EventArgs())

    End Sub

    Protected Sub RemoveHandlerOfBeforeGridDraw(ByVal grid As C1FlexGrid)
        RemoveHandler grid.OwnerDrawCell, AddressOf _grid_OwnerDrawCell
        RemoveHandler grid.BeforeRowColChange, AddressOf _grid_BeforeRowColChange
        RemoveHandler grid.AfterRowColChange, AddressOf _grid_AfterRowColChange
        RemoveHandler grid.BeforeSelChange, AddressOf _grid_BeforeSelChange
        RemoveHandler grid.AfterSelChange, AddressOf _grid_AfterSelChange
    End Sub
    Protected Sub AddHandlerOfAfterGridDraw(ByVal grid As C1FlexGrid)
        AddHandler grid.OwnerDrawCell, AddressOf _grid_OwnerDrawCell
        AddHandler grid.BeforeRowColChange, AddressOf _grid_BeforeRowColChange
        AddHandler grid.AfterRowColChange, AddressOf _grid_AfterRowColChange
        AddHandler grid.BeforeSelChange, AddressOf _grid_BeforeSelChange
        AddHandler grid.AfterSelChange, AddressOf _grid_AfterSelChange
    End Sub
    ''' <summary>
    ''' The empty area uses the window colour and normal cells get no borders, since
    ''' DrawGraphicsCell draws all lines itself. The highlight colour gets alpha 128, so filling it
    ''' over an item lets the item's background show through.
    ''' </summary>
    Protected Sub InitializeCellStyle(ByVal grid As C1FlexGrid)
        Dim style As CellStyle

        grid.Styles.Clear()

        style = grid.Styles(CellStyleEnum.EmptyArea)
        style.BackColor = SystemColors.Window
        style.Border.Style = BorderStyleEnum.None

        Dim baseStyle As CellStyle = grid.Styles(CellStyleEnum.Normal)
        baseStyle.Border.Style = BorderStyleEnum.None

        style = grid.Styles(CellStyleEnum.Highlight)
        style.BackColor = Color.FromArgb(128, style.BackColor)
        style.ForeColor = baseStyle.ForeColor
    End Sub
    ''' <summary>
    ''' Clamps a row into the range: with rows 1–5, 0 becomes 1 and 9 becomes 5. RoundCol does the
    ''' same for columns.
    ''' </summary>
    Protected Function RoundRow(ByVal row As Integer, ByVal range As CellRange) As Integer
        If row < range.TopRow Then
            row = range.TopRow
        ElseIf row > range.BottomRow Then
            row = range.BottomRow
        End If
        Return row
    End Function
    Protected Function RoundCol(ByVal col As Integer, ByVal range As CellRange) As Integer
        If col < range.LeftCol Then
            col = range.LeftCol
        ElseIf col > range.RightCol Then
            col = range.RightCol
        End If
        Return col
    End Function
    ''' <summary>
    ''' Stores the fixed-column item as UserData. It is not a DiagramDrawingItem, so GetItem returns
    ''' Nothing for these cells and they never take part in item selection.
    ''' </summary>
    Protected Sub DrawRowFixedColItem( _
        ByVal grid As C1FlexGrid, _
        ByVal gridGraphics As Graphics, _
        ByVal row As Integer, _
        ByVal col As Integer, _
        ByVal fixedColItem As DiagramDrawingRowItem.FixedColItem)
        Dim range As CellRange

        range = grid.GetCellRange(row, col)
        range.Data = fixedColItem.Text
        range.UserData = fixedColItem
        Me.SetCellStyle(grid, range, TextAlignEnum.CenterBottom)
    End Sub

    Protected Sub DrawItem(ByVal grid As C1FlexGrid, ByVal gridGraphics As Graphics, ByVal row As Integer, ByVal item As DiagramDrawingItem)
        ' An item spanning ColCount columns from LeftColIndex becomes one merged range. Every cell
        ' in it carries the item as UserData, so a hit anywhere inside resolves to the same item.
        ' Empty items get no text and no style.
        Dim col As Integer = Constants.LeftItemCol + item.LeftColIndex
        Dim range As CellRange = grid.GetCellRange( _
                row, col, _
                row, col + item.ColCount - 1)

        Me.SetItem(range, item)
        grid.MergedRanges.Add(range)

        If Not item.IsEmpty Then
            Dim style As DiagramDrawingStyle
            Dim text As String = ""

            If item.Texts.Count <> 0 Then
                ' Every item shows its text at the shared ActiveDrawTextIndex, clamped to its own
                ' list. Index 3 on an item with two texts shows the second text, and a negative
                ' index shows the first.
                Dim drawIndex As Integer = Me.ActiveDrawTextIndex
                If drawIndex < 0 Then
                    drawIndex = 0
                ElseIf drawIndex >= item.Texts.Count Then
                    drawIndex = item.Texts.Count - 1
                End If
                text = item.Texts(drawIndex)
            End If
            range.Data = text

            ' Colours come from the item's style or the base style; alignment comes from the item
            ' itself.
            style = GetDrawingStyle(item)
            Me.SetCellStyle(grid, range, style.BackColor, style.TextColor, item.TextAlign)
        End If
    End Sub

    ''' <summary>
    ''' セルのスタイル
    ''' </summary>
    Protected Function GetCellStyle( _
            ByVal grid As C1FlexGrid, _
            ByVal cell As CellRange) As CellStyle
        Return Me.GetCellStyle(grid, cell.TopRow, cell.LeftCol)
    End Function

    ''' <summary>
    ''' セルのスタイル
    ''' </summary>
    Protected Function GetCellStyle( _
            ByVal grid As C1FlexGrid, _
            ByVal row As Integer, _
            ByVal col As Integer) As CellStyle
        Dim style As CellStyle
        ' A cell without its own style reports the grid's Normal style, so callers always have a
        ' style to copy from.
        style = grid.GetCellStyle(row, col)
        If style Is Nothing Then
            style = grid.Styles(CellStyleEnum.Normal)
        End If
        Return style
    End Function

    ''' <summary>
    ''' セルのスタイル
    ''' </summary>
    Protected Sub SetCellStyle( _
            ByVal grid As C1FlexGrid, _
            ByVal cell As CellRange, _
            ByVal backColor As Color, _
            ByVal foreColor As Color)
        ' The shorter overloads take whatever attributes they are not given from the cell's
        ' current style.
        Dim baseStyle As CellStyle = Me.GetCellStyle(grid, cell)
        Me.SetCellStyle(grid, cell, backColor, foreColor, baseStyle.TextAlign, baseStyle.Font)
    End Sub

    ''' <summary>
    ''' セルのスタイル
    ''' </summary>
    Protected Sub SetCellStyle( _
            ByVal grid As C1FlexGrid, _
            ByVal cell As CellRange, _
            ByVal backColor As Color, _
            ByVal foreColor As Color, _
            ByVal textAlign As TextAlignEnum)
        Dim baseStyle As CellStyle = Me.GetCellStyle(grid, cell)
        Me.SetCellStyle(grid, cell, backColor, foreColor, textAlign, baseStyle.Font)
    End Sub

    ''' <summary>
    ''' セルのスタイル
    ''' </summary>
    Protected Sub SetCellStyle( _
            ByVal grid As C1FlexGrid, _
            ByVal cell As CellRange, _
            ByVal textAlign As TextAlignEnum)
        Dim baseStyle As CellStyle = Me.GetCellStyle(grid, cell)
        Me.SetCellStyle(grid, cell, baseStyle.BackColor, baseStyle.ForeColor, textAlign, baseStyle.Font)
    End Sub

    ''' <summary>
    ''' セルのスタイル
    ''' </summary>
    Protected Sub SetCellStyle( _
            ByVal grid As C1FlexGrid, _
            ByVal cell As CellRange, _
            ByVal font As Font)
        Dim baseStyle As CellStyle = Me.GetCellStyle(grid, cell)
        Me.SetCellStyle(grid, cell, baseStyle.BackColor, baseStyle.ForeColor, baseStyle.TextAlign, font)
    End Sub


    ''' <summary>
    ''' セルのスタイル
    ''' </summary>
    Protected Sub SetCellStyle( _
            ByVal grid As C1FlexGrid, _
            ByVal cell As CellRange, _
            ByVal backColor As Color, _
            ByVal foreColor As Color, _
            ByVal textAlign As TextAlignEnum, _
            ByVal font As Font)
        'スタイル定義を検索する
        Dim styleKey As String = _
                "bc=" & backColor.Name & _
                ",fc=" & foreColor.Name & _
                ",ta=" & CInt(textAlign).ToString() & _
                ",fs=" & font.Size.ToString()
        ' Styles are shared by key. Every cell with the same back and fore colour names, alignment
        ' number and font size uses one named CellStyle, so the grid holds one style per distinct
        ' combination rather than one per cell. The cache lives until InitializeCellStyle clears
        ' the styles on the next draw.
        Dim baseStyle As CellStyle
        If grid.Styles.Contains(styleKey) Then
            'スタイル適用
            baseStyle = grid.Styles(styleKey)
            If cell.Style IsNot baseStyle Then
                cell.Style = baseStyle
            End If
        Else
            'スタイル定義 
            Dim newStyle As CellStyle = grid.Styles.Add(styleKey, Me.GetCellStyle(grid, cell))
            newStyle.BackColor = backColor
            newStyle.ForeColor = foreColor
            newStyle.TextAlign = textAlign
            newStyle.Font = font

            'スタイル適用
            cell.Style = newStyle
        End If
    End Sub

    ''' <summary>
    ''' シュリンクを返す
    ''' </summary>
    Public Shared Function GetShrinkToFitFont( _
            ByVal g As Graphics, _
            ByVal baseFont As Font, _
            ByVal pixcelSize As Size, _
            ByVal text As String, _
            ByVal zoom As Double) As Font
        ' Above 100% zoom the font is first enlarged in proportion, so 9 points at 200% becomes
        ' 18; at or below 100% the base font is the starting point. The size then drops by 0.75
        ' points per step until the measured text fits within the target size plus one pixel each
        ' way, or the size falls below 1.
        Dim font As Font = baseFont
        Dim fontSize As Single
        fontSize = baseFont.Size

        If zoom > 100 Then
            fontSize = CSng(baseFont.Size * zoom / 100)
            font = New Font(baseFont.FontFamily, fontSize)
        End If

        Do
            Dim totalTextPixcelSize As SizeF = g.MeasureString(text, font)

            If fontSize < 1.0! Then
                Exit Do
            End If

            If totalTextPixcelSize.Width <= pixcelSize.Width + 1 _
                        AndAlso totalTextPixcelSize.Height <= pixcelSize.Height + 1 Then
                Exit Do

            End If
            ' Intermediate fonts are disposed, but baseFont never is. The caller disposes the
            ' returned font only when it differs from the base font.
            If font IsNot baseFont Then
                font.Dispose()
                font = Nothing
            End If
            fontSize -= 0.75!
            font = New Font(baseFont.FontFamily, fontSize)
        Loop

        Return font
    End Function


    ''' <summary>
    ''' セル範囲を返す
    ''' </summary>
    Public Shared Function GetCellPixcelRectangle(ByVal grid As C1FlexGrid, ByVal row As Integer, ByVal col As Integer) As Rectangle
        ' Computes the cell's position from the top-left of the whole grid, ignoring scrolling, by
        ' summing the visible heights of the rows above and the visible widths of the columns to
        ' the left. For example, rows of 10 and 20 pixels above row 2 give Y = 30.
        Dim location As New Point(0, 0)


        If row > 0 Then
            Dim rangeUntilTheRow As CellRange = grid.GetCellRange(0, 0, row - 1, 0)
            Dim rangeUntilTheRowSize As Size = GetCellRangePixcelSize(grid, rangeUntilTheRow)
            location.Y = rangeUntilTheRowSize.Height
        End If

        If col > 0 Then
            Dim rangeUntilTheCol As CellRange = grid.GetCellRange(0, 0, 0, col - 1)
            location.X = GetCellRangePixcelSize(grid, rangeUntilTheCol).Width
        End If

        Dim size As Size = GetCellRangePixcelSize(grid, grid.GetCellRange(row, col))

        Return New Rectangle(location, size)
    End Function

    ''' <summary>
    ''' セル範囲
    ''' </summary>
    Public Shared Function GetCellRangePixcelSize(ByVal grid As C1FlexGrid, ByVal range As CellRange) As Size
        ' Hidden rows and columns add nothing, so a hidden fixed column contributes zero width.
        Dim heightPixcel As Integer = 0
        Dim widthPixcel As Integer = 0

        Dim col As Integer
        For col = range.LeftCol To range.RightCol
            If grid.Cols(col).Visible Then
                widthPixcel += grid.Cols(col).Width
            End If
        Next

        Dim row As Integer
        For row = range.TopRow To range.BottomRow
            If grid.Rows(row).Visible Then
                heightPixcel += grid.Rows(row).Height
            End If
        Next

        Return New Size(widthPixcel, heightPixcel)
    End Function

    ''' <summary>
    ''' Centres the content. It measures the area from the first item row and the left fixed column
    ''' to the far edges, removes scrollbar sizes from the client when the content will overflow,
    ''' and gives the left and top margins half of the space left over. For example, a 1000-pixel
    ''' client and 700-pixel content give a 150-pixel left margin, while content wider than the
    ''' client keeps the 1-pixel minimum.
    ''' </summary>
    Protected Sub DrawMargin(ByVal grid As C1FlexGrid)
        Me.GridBeginUpdate()

        Dim workRange As CellRange = _
            grid.GetCellRange( _
                Constants.TopItemRow, _
                Constants.LeftFixedCol, _
                grid.Rows.Count - 1, _
                grid.Cols.Count - 1)

        Dim workSize As Size = GetCellRangePixcelSize(grid, workRange)
        Dim gridWidth As Integer = Me.GridClientSizeWithScrollBar.Width
        Dim gridHeight As Integer = Me.GridClientSizeWithScrollBar.Height
        ' Taller content means a vertical scrollbar, which narrows the usable width. The
        ' horizontal check that follows uses that narrowed width.
        If workSize.Height > gridHeight Then
            gridWidth -= SystemInformation.VerticalScrollBarWidth + 1
        End If
        If workSize.Width > gridWidth Then
            gridHeight -= SystemInformation.HorizontalScrollBarHeight + 1
        End If

        Dim leftMarginColWidth As Integer = Constants.LeftMarginMinWidth
        If workSize.Width <= gridWidth Then
            leftMarginColWidth = (gridWidth - workSize.Width) \ 2
            leftMarginColWidth = Math.Max(leftMarginColWidth, Constants.LeftMarginMinWidth)
        End If
        grid.Cols(0).Width = leftMarginColWidth
        ' The right and bottom margins keep their minimum sizes; only the left and top margins
        ' take up the spare space.
        grid.Cols(grid.Cols.Count - 1).Width = Constants.RightMarginMinWidth

        Dim topMarginColHeight As Integer = Constants.TopMarginMinHeight
        If workSize.Height <= gridHeight Then
            topMarginColHeight = (gridHeight - workSize.Height) \ 2
            topMarginColHeight = Math.Max(topMarginColHeight, Constants.TopMarginMinHeight)
        End If
        grid.Rows(0).Height = topMarginColHeight
        grid.Rows(grid.Rows.Count - 1).Height = Constants.BottomMarginMinHeight

        Me.GridEndUpdate()
    End Sub

    ''' <summary>
    ''' セル全文が表示されているか？
    ''' </summary>
    ''' <param name="row"></param>
    ''' <param name="col"></param>
    Public Function IsCellPerfectShow(ByVal row As Integer, ByVal col As Integer) As Boolean
        ' Compares the cell's full summed size with the rectangle GetCellRect reports for it. Only
        ' when both width and height fit is the cell considered fully shown.
        Dim isPerfect As Boolean = False

        Dim flexGrid As C1FlexGrid = Me.Grid
        Dim cellPixcelSize As Size = _
            DiagramDrawingEditer.GetCellRangePixcelSize(flexGrid, flexGrid.GetCellRange(row, col))
        Dim visibleSize As Size = flexGrid.GetCellRect(row, col).Size
        If cellPixcelSize.Width <= visibleSize.Width AndAlso _
                cellPixcelSize.Height <= visibleSize.Height Then
            isPerfect = True
        End If

        Return isPerfect
    End Function

    Protected Function EnsureFixed() As Boolean
        Return Me.EnsureFixed(Me.Grid, Me.Grid.Row, Me.Grid.Col)
    End Function
    ''' <summary>
    ''' 固定されたセル範囲内のセル指定ならば表示が完全であるか？どちらかが不完全ならば、不完全でない
    ''' セルを表示するよう補正する
    ''' </summary>
    Protected Function EnsureFixed(ByVal grid As C1FlexGrid, ByVal viewRow As Integer, ByVal viewCol As Integer) As Boolean
        ' When the cell's item touches an edge of the item area and the margin row or column
        ' beyond that edge is not fully shown, the grid scrolls to that margin so the edge of the
        ' drawing stays visible. Top and left are checked after bottom and right, so they win when
        ' an item touches both. Returns True only when it scrolled.
        Dim isMove As Boolean = False

        Dim fixedRange As CellRange = Me.AllItemRange
        If fixedRange.Contains(viewRow, viewCol) Then
            'グリッド上でセルが完全に表示されている範囲
            Dim itemRange As CellRange = Me.GetItemRange(viewRow, viewCol)
            Dim moveRow As Integer = viewRow
            Dim moveCol As Integer = viewCol
            If itemRange.BottomRow = fixedRange.BottomRow AndAlso Not Me.IsCellPerfectShow(grid.Rows.Count - 1, viewCol) Then
                moveRow = grid.Rows.Count - 1
            End If
            If itemRange.RightCol = fixedRange.RightCol AndAlso Not Me.IsCellPerfectShow(viewRow, grid.Cols.Count - 1) Then
                moveCol = grid.Cols.Count - 1
            End If
            If itemRange.TopRow = fixedRange.TopRow AndAlso Not Me.IsCellPerfectShow(0, viewCol) Then
                moveRow = 0
            End If
            If itemRange.LeftCol = fixedRange.LeftCol AndAlso Not Me.IsCellPerfectShow(viewRow, 0) Then
                moveCol = 0
            End If

            '移動セル行列が同一でないならば移動実行
            If moveRow <> viewRow OrElse moveCol <> viewCol Then
                Me.GridBeginUpdate()
                grid.ShowCell(moveRow, moveCol)
                Me.GridEndUpdate()
                isMove = True
            End If
        End If

        Return isMove
    End Function

    Private _gridUpdateCount As Integer = 0
    ''' <summary>
    ''' Nested counter: only the first call turns Redraw off, and only the call that brings the
    ''' count back to zero turns it on again. Extra EndUpdate calls cannot push the count below
    ''' zero.
    ''' </summary>
    Protected Sub GridBeginUpdate()
        If Me._gridUpdateCount = 0 Then
            Me.Grid.Redraw = False
        End If
        Me._gridUpdateCount += 1
    End Sub
    Protected Sub GridEndUpdate()
        Me._gridUpdateCount -= 1
        If Me._gridUpdateCount <= 0 Then
            Me.Grid.Redraw = True
            Me._gridUpdateCount = 0
        End If
    End Sub

    Private _drawUpdateCount As Integer = 0
    Private _isNonUpdateDrawn As Boolean = False
    ''' <summary>
    ''' 描画の更新開始 
    ''' </summary>
    Public Sub BeginUpdate()
        ' Public batching on top of GridBeginUpdate. While the count is positive, Draw only
        ' records that a draw was requested. The outermost EndUpdate performs that single draw
        ' before redraw is turned back on. The request flag is reset only when the outermost
        ' BeginUpdate starts.
        If Me._drawUpdateCount = 0 Then
            Me._isNonUpdateDrawn = False
            Me.GridBeginUpdate()
        End If
        Me._drawUpdateCount += 1
    End Sub

    ''' <summary>
    ''' 描画の更新終了
    ''' </summary>
    Public Sub EndUpdate()
        Me._drawUpdateCount -= 1
        If Me._drawUpdateCount <= 0 Then
            ' Nothing is drawn if no Draw was requested during the batch.
            If Me._isNonUpdateDrawn Then
                Me.Draw()
            End If
            Me._drawUpdateCount = 0
            Me.GridEndUpdate()
        End If
    End Sub

    ''' <summary>
    ''' Drawing is allowed only outside a BeginUpdate/EndUpdate batch.
    ''' </summary>
    Protected Function CanDraw() As Boolean
        If _drawUpdateCount > 0 Then
            Return False
        End If
        Return True
    End Function
#End Region

    ''' <summary>
    ''' 指定範囲のアイテムのリスト
    ''' </summary>
    Public Function GetItems(ByVal range As CellRange) As List(Of DiagramDrawingItem)
        ' Visits every cell in the range and returns each distinct item once, in the order first
        ' met when scanning rows top to bottom and columns left to right. A three-column item
        ' appears once even though three cells hold it.
        Dim i As Integer
        Dim j As Integer
        Dim flexGrid As C1FlexGrid = Me.Grid
        Dim items As List(Of DiagramDrawingItem) = _
                New List(Of DiagramDrawingItem)()
        Dim item As DiagramDrawingItem
        For i = range.TopRow To range.BottomRow
            For j = range.LeftCol To range.RightCol
                item = Me.GetItem(i, j)
                If item IsNot Nothing Then
                    If Not items.Contains(item) Then
                        items.Add(item)
                    End If
                End If
            Next
        Next
        Return items
    End Function


#End Region

#Region "アクティブアイテム"
    Public Enum ActiveHighLightModes
        Always
        WithFocus
    End Enum

    ''' <summary>
    ''' ハイライトモード
    ''' </summary>
    Public Property ActiveHighLightMode() As ActiveHighLightModes
        Get
            Return _activeHighLightMode
        End Get
        Set(ByVal value As ActiveHighLightModes)
            ' The grid's highlight changes right away only when an item is active. With no active
            ' item the grid stays at Never, and the new mode is applied the next time ActiveItem
            ' is set.
            If _activeHighLightMode <> value Then
                If Me.ActiveItem IsNot Nothing Then
                    If value = ActiveHighLightModes.Always Then
                        Me.Grid.HighLight = HighLightEnum.Always
                    Else
                        Me.Grid.HighLight = HighLightEnum.WithFocus
                    End If
                End If
                _activeHighLightMode = value
            End If
        End Set
    End Property
    Private _activeHighLightMode As ActiveHighLightModes = ActiveHighLightModes.Always

    ''' <summary>
    ''' アクティブアイテム
    ''' </summary>
    Public Property ActiveItem() As DiagramDrawingItem
        Get
            Return _activeItem
        End Get
        Set(ByVal value As DiagramDrawingItem)
            ' Assigning Nothing turns highlighting off and clears the selection. Assigning an item
            ' turns highlighting on according to ActiveHighLightMode and moves the current cell to
            ' the item's top-left cell when needed. Outside viewer mode it also updates the
            ' selection. It then scrolls an edge margin into view or repaints.
            ' SelectedItemsChanged is raised for any change.
            If value IsNot _activeItem Then
                _activeItem = value

                If value Is Nothing Then
                    Me.Grid.HighLight = HighLightEnum.Never
                    Me.SelectedItems.Clear()
                Else
                    If Me.Grid.HighLight = HighLightEnum.Never Then
                        If Me.ActiveHighLightMode = ActiveHighLightModes.Always Then
                            Me.Grid.HighLight = HighLightEnum.Always
                        Else
                            Me.Grid.HighLight = HighLightEnum.WithFocus
                        End If
                    End If
                    Dim row As Integer = Constants.TopItemRow + value.RowItem.IndexOf
                    Dim col As Integer = Constants.LeftItemCol + value.LeftColIndex
                    If Me.Grid.Row <> row OrElse Me.Grid.Col <> col Then
                        ' When the grid's handlers are attached, Select fires AfterRowColChange,
                        ' which assigns ActiveItem again with this same item. The identity check
                        ' at the top turns that re-entry into a no-op.
                        Me.Grid.Select(row, col)
                    End If
                    If Not Me.IsViewerMode Then
                        ' Trade-off mode toggles the item in the selection, which is how
                        ' Ctrl+click works. Otherwise the item becomes the only selected one.
                        If Me.ActiveItemSelectedTradeOff Then
                            If Me.SelectedItems.Contains(value) Then
                                Me.SelectedItems.Remove(value)
                            Else
                                Me.SelectedItems.Add(value)
                            End If
                        Else
                            Me.SelectedItems.Clear()
                            Me.SelectedItems.Add(value)
                        End If
                    End If
                    If Not Me.EnsureFixed() Then
                        Me.Invalidate()
                    End If
                End If
                Me.OnSelectedItemsChanged(New EventArgs())
            End If
        End Set
    End Property
    Private _activeItem As DiagramDrawingItem = Nothing
    ''' <summary>
    ''' アクティブアイテム選択切替
    ''' </summary>
    Public Property ActiveItemSelectedTradeOff() As Boolean
        Get
            Return _activeItemSelectedTradeOff
        End Get
        Set(ByVal value As Boolean)
            _activeItemSelectedTradeOff = value
        End Set
    End Property
    Private _activeItemSelectedTradeOff As Boolean = False

    Public ReadOnly Property OldActiveItem() As DiagramDrawingItem
        Get
            Return _oldActiveItem
        End Get
    End Property
    Private _oldActiveItem As DiagramDrawingItem = Nothing

    ''' <summary>
    ''' Immutable row/column pair in grid coordinates.
    ''' </summary>
    Protected Class CellPosition
        Public Sub New(ByVal row As Integer, ByVal col As Integer)
            _row = row
            _col = col
        End Sub
        Public ReadOnly Property Row() As Integer
            Get
                Return _row
            End Get
        End Property
        Private _row As Integer = 0

        Public ReadOnly Property Col() As Integer
            Get
                Return _col
            End Get
        End Property
        Private _col As Integer = 0
    End Class

    ''' <summary>
    ''' ActivePosition
    ''' </summary>
    Protected ReadOnly Property ActivePosition() As CellPosition
        Get
            ' Grid position of the active item's top-left cell, or Nothing when no item is active.
            Dim position As CellPosition = Nothing
            If Me.ActiveItem IsNot Nothing Then
                position = New CellPosition( _
                    Constants.TopItemRow + Me.ActiveItem.RowItem.IndexOf, _
                    Constants.LeftItemCol + Me.ActiveItem.LeftColIndex)
            End If
            Return position
        End Get
    End Property

    Private _activeDrawTextIndex As Integer = 0
    ''' <summary>
    ''' 描画テキストインデックス
    ''' </summary>
    Public Property ActiveDrawTextIndex() As Integer
        Get
            Return _activeDrawTextIndex
        End Get
        Set(ByVal value As Integer)
            ' Changing the index rebuilds the grid, because DrawItem copies the chosen text into
            ' each item's cells. Out-of-range values are accepted here and clamped per item there.
            If value <> _activeDrawTextIndex Then
                _activeDrawTextIndex = value
                Me.Draw()
            End If
        End Set
    End Property

#End Region

#Region "アイテム処理"
    ''' <summary>
    ''' Item
    ''' </summary>
    Public Function GetItem(ByVal range As CellRange) As DiagramDrawingItem
        Return Me.GetItem(range.TopRow, range.LeftCol)
    End Function

    ''' <summary>
    ''' Item
    ''' </summary>
    Public Function GetItem(ByVal row As Integer, ByVal col As Integer) As DiagramDrawingItem
        Dim drawingItem As DiagramDrawingItem = Nothing
        Dim flexGrid As C1FlexGrid = Me.Grid
        ' Out-of-range cells, and cells whose UserData is not a DiagramDrawingItem (margins, fixed
        ' columns, the bottom row), return Nothing.
        If flexGrid.IsCellValid(row, col) Then
            drawingItem = TryCast(flexGrid.GetUserData(row, col), DiagramDrawingItem)
        End If
        Return drawingItem
    End Function

    ''' <summary>
    ''' SetItem
    ''' </summary>
    Public Sub SetItem(ByVal range As CellRange, ByVal drawingItem As DiagramDrawingItem)
        ' Writes the same item into every cell of the range, which is what lets GetItem resolve
        ' any cell of a merged item.
        Dim flexGrid As C1FlexGrid = Me.Grid
        For i As Integer = range.TopRow To range.BottomRow
            For j As Integer = range.LeftCol To range.RightCol
                flexGrid.SetUserData(i, j, drawingItem)
            Next
        Next
    End Sub

    ''' <summary>
    ''' SelectItem
    ''' </summary>
    Public Sub SelectItem(ByVal drawingItem As DiagramDrawingItem)
        Me.Grid.Select(GetItemRange(drawingItem))
    End Sub

    ''' <summary>
    ''' MergeItem
    ''' </summary>
    Public Function MergeItem(ByVal selectedBlock As SelectedBlock, ByVal isAllItemCreate As Boolean) As DiagramDrawingItem()
        ' Replaces a selected block row by row. In each row, every item is removed from its
        ' collection and from its style, except the base item when isAllItemCreate is False. One
        ' item then takes their place. In the base item's row that is the base item itself;
        ' elsewhere it is a new item at the first item's location that copies the base item's
        ' emptiness and texts.
        Dim items As List(Of DiagramDrawingItem) = _
            New List(Of DiagramDrawingItem)()
        Dim locations As List(Of Integer) = New List(Of Integer)()
        Dim baseItem As DiagramDrawingItem = selectedBlock.BaseItem

        For Each rowItem As DiagramDrawingRowItem In selectedBlock.RowItems
            Dim rowitems As DiagramDrawingItem() = selectedBlock.GetItems(rowItem)
            Dim firstItem As DiagramDrawingItem = rowitems(0)
            ' The insert position is captured before anything is removed, so the replacement goes
            ' back where the row's first block item was.
            Dim location As Integer = firstItem.IndexOf

            For Each item As DiagramDrawingItem In rowitems
                If item IsNot baseItem OrElse isAllItemCreate Then
                    item.OwnerCollection.Remove(item)
                    Dim style As DiagramDrawingStyle = Me.DrawingStyles.TryItem(item)
                    If style IsNot Nothing Then
                        style.DrawingItems.Remove(item)
                    End If
                End If

            Next

            If rowItem Is baseItem.RowItem AndAlso Not isAllItemCreate Then
                items.Add(baseItem)
            Else
                items.Add(New DiagramDrawingItem(firstItem.OwnerCollection, firstItem.Location, baseItem.IsEmpty, baseItem.Texts))
            End If

            locations.Add(location)
        Next

        ' Items are inserted only after all removals. A kept base item is already in its
        ' collection and is not inserted again.
        For i As Integer = 0 To items.Count - 1
            Dim item As DiagramDrawingItem = items(i)
            If item IsNot baseItem Then
                item.OwnerCollection.Insert(locations(i), item)
            End If
        Next

        ' Only two or more results are recorded as a merged group in MergedItems; a single-row
        ' block yields one item and no group.
        If 2 <= items.Count Then
            Me.DrawingPage.MergedItems.Add(items)
        End If

        ' The page recomputes its rows and total width, and the grid is rebuilt so the new spans
        ' appear.
        Me.DrawingPage.RowItems.Refresh()
        Me.DrawingPage.RefreshAllItemRangeWidth()
        Me.Draw()

        Return items.ToArray()
    End Function
#End Region

#Region "印刷、図面イメージ"
    ''' <summary>
    ''' Invalid
    ''' </summary>
    Public Sub Invalidate()
        Me.Grid.Invalidate()
    End Sub

    ''' <summary>
    ''' Points to print pixels at 288 DPI with no zoom, so 72 points become 288 pixels.
    ''' </summary>
    Public Shared Function GetPrintPixcelSize(ByVal pointWidth As Double, ByVal pointHeight As Double) As Size
        Return New Size(CInt(pointWidth * DiagramDrawingEditer.Constants.PrintDpiX / 72), CInt(pointHeight * DiagramDrawingEditer.Constants.PrintDpiY / 72))
    End Function

    ''' <summary>
    ''' プリンターGraphicsを生成
    ''' (プリンタードキュメントの場合デバイス重視されプリンター固有の設定未反映になるため対応の為)
    ''' </summary>
    ''' <param name="printerName"></param>
    Public Shared Function CreatePrinterGraphics(ByVal printerName As String) As Graphics
        ' Returns Nothing for a missing or empty name or when the printer settings throw; SaveEmf
        ' then falls back to a 1×1 bitmap.
        Dim printerGraphics As Graphics = Nothing
        If printerName IsNot Nothing AndAlso 0 < printerName.Length Then
            Dim pd As New PrintDocument()
            Try
                pd.PrinterSettings.PrinterName = printerName
                printerGraphics = pd.PrinterSettings.CreateMeasurementGraphics()
            Catch ex As Exception
            End Try
        End If
        Return printerGraphics
    End Function

    ''' <summary>
    ''' EMFを保存
    ''' </summary>
    ''' <param name="filePath"></param>
    Public Function SaveEmf(ByVal filePath As String) As Boolean
        Return Me.SaveEmf(filePath, Nothing)
    End Function

    ''' <summary>
    ''' EMFを保存
    ''' </summary>
    ''' <param name="filePath"></param>
    ''' <param name="printerName"></param>
    Public Function SaveEmf(ByVal filePath As String, ByVal printerName As String) As Boolean
        ' Records the drawing into an in-memory EMF whose reference device is the named printer
        ' when one is available, then writes the bytes to the file. The drawing uses the print
        ' line width and a zoom of Zoom × 3 for font sizing.
        Dim isSuccess As Boolean = True
        Dim memoryStream As New MemoryStream()

        Dim outBaseGraph As Graphics = CreatePrinterGraphics(printerName)
        ' The Metafile constructor needs a reference device context, and a 1x1 bitmap provides
        ' one when no printer graphics is available.
        Dim baseBitmap As New Bitmap(1, 1)
        If outBaseGraph Is Nothing Then
            outBaseGraph = Graphics.FromImage(baseBitmap)
        End If
        ' The device context handle is needed only while the Metafile is created, so it is
        ' released right after.
        Dim baseHdc As IntPtr = outBaseGraph.GetHdc()
        Dim emfFile As New Metafile(memoryStream, baseHdc, EmfType.EmfOnly)

        outBaseGraph.ReleaseHdc(baseHdc)
        Dim baseGraph As Graphics = Graphics.FromImage(emfFile)

        Dim lineWidth As Single = CSng(Constants.PrintDpiY * Constants.PrintLineWidth / 25.4)
        ' All cell backgrounds are drawn in a first pass, and borders and text in a second. Each
        ' item background reaches one pixel up and to the left and would otherwise paint over
        ' lines already drawn by the neighbouring cells.
        Me.DrawGraphicsAllCell(baseGraph, Me.Zoom * Constants.PrintDpiX / 96.0, lineWidth, True, DrawCellFlags.Background)
        Me.DrawGraphicsAllCell(baseGraph, Me.Zoom * Constants.PrintDpiX / 96.0, lineWidth, True, DrawCellFlags.Border Or DrawCellFlags.Content)


        ' The recording Graphics and the Metafile are disposed before the stream is read, so the
        ' recording is complete when its bytes are used.
        baseGraph.Dispose()
        emfFile.Dispose()
        outBaseGraph.Dispose()
        baseBitmap.Dispose()

        '保存
        Try
            ' A failed write is reported by returning False and is not thrown.
            ' EMF を記録できない環境（Mono の libgdiplus では空のまま）では PNG で保存する
            If memoryStream.Length = 0 Then Me.SavePng(filePath) Else System.IO.File.WriteAllBytes(filePath, memoryStream.ToArray())
        Catch ex As Exception
            isSuccess = False
        End Try

        'ガーベージ回収
        memoryStream.Dispose()
        Return isSuccess
    End Function

    ''' <summary>
    ''' PNGファイルに保存
    ''' </summary>
    ''' <param name="filePath"></param>
    Public Sub SavePng(ByVal filePath As String)

        ' Draw(False) refreshes the layout first, because the bitmap size comes from the current
        ' row and column sizes. DrawGraphicsAllCell rebuilds the page again before painting.
        Me.Draw(False)

        ' The image covers the whole grid including margins, measured from the visible rows and
        ' columns only.
        Dim imagesize As Size = GetCellRangePixcelSize(Me.Grid, _
            Me.Grid.GetCellRange(0, 0, Me.Grid.Rows.Count - 1, Me.Grid.Cols.Count - 1))
        'image
        Dim scaleImage As New Bitmap(imagesize.Width, imagesize.Height)

        'g
        Dim g As Graphics = Graphics.FromImage(scaleImage)

        '描画
        Dim lineWidth As Single = CSng(Constants.PrintDpiY * Constants.PrintLineWidth / 25.4)
        ' Same two-pass order as SaveEmf, so backgrounds never cover borders.
        Me.DrawGraphicsAllCell(g, Me.Zoom * Constants.PrintDpiX / 96.0, lineWidth, True, DrawCellFlags.Background)
        Me.DrawGraphicsAllCell(g, Me.Zoom * Constants.PrintDpiX / 96.0, lineWidth, True, DrawCellFlags.Border Or DrawCellFlags.Content)
        g.Dispose()

        '保存
        scaleImage.Save(filePath, ImageFormat.Png)
        scaleImage.Dispose()

    End Sub
#End Region

#Region "アサイン処理"
    ''' <summary>
    ''' SelectActiveRowAllCell
    ''' </summary>
    Public Sub SelectActiveRowAllCell()
        '行全体選択
        Dim itemRange As CellRange = _
            Me.Grid.GetCellRange( _
            Me.Grid.Row, Me.AllItemRange.LeftCol, _
                Me.Grid.Row, Me.AllItemRange.RightCol)

        ' Without an active block, the item cells of the current row are selected. With a block
        ' containing the active item, every row from the block's first row to its last is selected
        ' across all item columns. For example, a block on page rows 2 and 4 selects grid rows 3
        ' to 5.
        Dim activeBlock As DiagramDrawingEditer.SelectedBlock = Me.SelectedItems.GetBlock(Me.ActiveItem)
        If activeBlock IsNot Nothing Then
            Dim firstRowIndex As Integer = Integer.MaxValue
            Dim lastRowIndex As Integer = Integer.MinValue
            For Each item As DiagramDrawingItem In activeBlock.Items
                firstRowIndex = Math.Min(item.RowItem.IndexOf, firstRowIndex)
                lastRowIndex = Math.Max(item.RowItem.IndexOf, lastRowIndex)
            Next
            itemRange = Me.Grid.GetCellRange(Me.AllItemRange.TopRow + firstRowIndex, Me.AllItemRange.LeftCol, Me.AllItemRange.TopRow + lastRowIndex, Me.AllItemRange.RightCol)
        End If
        ' Only SelectedItems changes, not the grid's own selection rectangle; Invalidate repaints
        ' the highlight.
        Me.SelectedItems.Clear()
        Me.SelectedItems.AddRange(GetItems(itemRange))
        Me.Invalidate()
        Me.OnSelectedItemsChanged(New EventArgs())
    End Sub

    ''' <summary>
    ''' SelectActiveColAllCell
    ''' </summary>
    Public Sub SelectActiveColAllCell()

        '列全体選択
        Dim itemRange As CellRange = _
            Me.Grid.GetCellRange( _
                Me.AllItemRange.TopRow, Me.Grid.Col, _
                Me.AllItemRange.BottomRow, Me.Grid.Col)
        ' Uses the current grid column, or, with a block, the span from its smallest LeftColIndex
        ' to its largest RightColIndex, over all item rows.
        Dim activeBlock As DiagramDrawingEditer.SelectedBlock = Me.SelectedItems.GetBlock(Me.ActiveItem)
        If activeBlock IsNot Nothing Then
            Dim firstColIndex As Integer = Integer.MaxValue
            Dim lastColIndex As Integer = Integer.MinValue
            For Each item As DiagramDrawingItem In activeBlock.Items
                firstColIndex = Math.Min(item.LeftColIndex, firstColIndex)
                lastColIndex = Math.Max(item.RightColIndex, lastColIndex)
            Next
            itemRange = Me.Grid.GetCellRange(Me.AllItemRange.TopRow, Me.AllItemRange.LeftCol + firstColIndex, Me.AllItemRange.BottomRow, Me.AllItemRange.LeftCol + lastColIndex)
        End If

        Me.SelectedItems.Clear()
        Me.SelectedItems.AddRange(GetItems(itemRange))
        Me.Invalidate()
        Me.OnSelectedItemsChanged(New EventArgs())
    End Sub

    ''' <summary>
    ''' SelectAllCell
    ''' </summary>
    Public Sub SelectAllCell()
        '全体選択
        Me.SelectedItems.Clear()
        ' Every item in the item area becomes selected; the current cell does not move.
        Me.SelectedItems.AddRange(GetItems(Me.AllItemRange))
        Me.Invalidate()
        Me.OnSelectedItemsChanged(New EventArgs())
    End Sub

#End Region

#Region "暫定"
    ''' <summary>
    ''' Paints the whole grid, unscrolled from its top-left corner, onto any Graphics for export.
    ''' The page is rebuilt first. Visible cells are then visited row by row, with running X and Y
    ''' offsets that add up the widths and heights passed.
    ''' </summary>
    Protected Sub DrawGraphicsAllCell( _
        ByVal g As Graphics, _
        ByVal zoom As Double, _
        ByVal lineWidth As Single, _
        ByVal isPrint As Boolean, _
        ByVal drawCellFlags As DrawCellFlags)

        Dim flexGrid As C1FlexGrid = Me.Grid
        Me.DrawPage(False)

        Dim DrawingMap As New Dictionary(Of String, String)

        Dim i As Integer, j As Integer
        Dim c As CellRange
        Dim nParentCol As Integer
        Dim strKey As String

        Dim nTop As Integer = 0
        For i = 0 To flexGrid.Rows.Count - 1
            If flexGrid.Rows(i).Visible = True Then
                nParentCol = 0
                For j = 0 To flexGrid.Cols.Count - 1
                    If flexGrid.Cols(j).Visible = True Then
                        c = flexGrid.GetMergedRange(i, j)
                        strKey = c.TopRow.ToString & "," & c.LeftCol.ToString
                        ' A merged range is painted once, at its first visible cell, with the size
                        ' of the whole range. Later cells of the same range are skipped through
                        ' the top-left key.
                        If DrawingMap.ContainsKey(strKey) = False Then
                            ' Exports pass False for isDrawSelected, so neither the selection
                            ' highlight nor the active outline appears in them.
                            Me.DrawGraphicsCell( _
                                g, flexGrid, _
                                i, j, _
                                New System.Drawing.Rectangle( _
                                        New Point(nParentCol, nTop), _
                                        DiagramDrawingEditer.GetCellRangePixcelSize(flexGrid, c)), _
                                zoom, drawCellFlags, _
                                False, _
                                lineWidth, _
                                isPrint)
                            DrawingMap.Add(strKey, Nothing)
                        End If
                        nParentCol += flexGrid.Cols(j).Width
                    End If
                Next
                nTop += flexGrid.Rows(i).Height
            End If
        Next


    End Sub

    ''' <summary>
    ''' Shared painter for the screen and for exports. The flags choose the background, content and
    ''' border passes. isDrawSelected adds the highlight and the active outline. isPrint selects
    ''' full-alpha hatching and unscrolled column positions.
    ''' </summary>
    Protected Sub DrawGraphicsCell( _
            ByVal g As Graphics, _
            ByVal grid As C1FlexGrid, _
            ByVal cellRow As Integer, _
            ByVal cellCol As Integer, _
            ByVal cellRectangle As Rectangle, _
            ByVal zoom As Double, _
            ByVal drawCellFlags As DrawCellFlags, _
            ByVal isDrawSelected As Boolean, _
            ByVal lineWidth As Single, _
            ByVal isPrint As Boolean)

        ''シュミレート分かりにくい注意
        ''アイテムの範囲（コミットされているデータ）
        Dim itemArea As CellRange = Me.AllItemRange
        ' Built once and handed to the annotation drawing of fixed columns and the bottom row.
        Dim drawArgs As New DiagramDrawingAnnotation.DrawArgs(Me, g, cellRow, cellCol, cellRectangle)
        Dim item As DiagramDrawingItem = Me.GetItem(cellRow, cellCol)
        Dim diagramStyle As DiagramDrawingStyle = Me.GetDrawingStyle(item)

        'アイテムの枠（アイテム境界線と直交する直線）
        If (DrawCellFlags.Background And drawCellFlags) = DrawCellFlags.Background AndAlso _
           (cellCol >= Me.LeftFixedCol AndAlso cellCol <= Me.RightFixedCol) AndAlso _
             itemArea.ContainsRow(cellRow) Then
            ' In item rows, between the fixed columns, a silver line along the cell's bottom edge
            ' marks the row separator. Border lines drawn in the later pass can cover it.
            Dim pen As Pen = New Pen(Color.Silver, lineWidth)

            g.DrawLine(pen, cellRectangle.Left - 1, cellRectangle.Bottom - 1, cellRectangle.Right - 1, cellRectangle.Bottom - 1)
            pen.Dispose()
        End If

        'セル属性取得
        Dim baseStyle As CellStyle = Me.GetCellStyle(grid, cellRow, cellCol)
        Dim selectStyle As CellStyle = Nothing

        '選択状態
        If isDrawSelected Then
            ' Highlighting follows the grid's HighLight setting, either always or only while the
            ' grid has focus. It applies only to selected items inside the item area.
            If _
              grid.HighLight = HighLightEnum.Always _
              OrElse (grid.Focused AndAlso grid.HighLight = HighLightEnum.WithFocus) Then
                If itemArea.Contains(cellRow, cellCol) Then
                    If Me.SelectedItems.Contains(item) Then
                        selectStyle = grid.Styles(CellStyleEnum.Highlight)
                    End If
                End If
            End If
        End If

        'アイテム描画
        If (DrawCellFlags.Background And drawCellFlags) = DrawCellFlags.Background Then
            If Not item Is Nothing Then
                ' The item rectangle is grown one pixel up and left so the fill covers the edge
                ' shared with the previous cell.
                Dim itemRectangle As New Rectangle(cellRectangle.X - 1, cellRectangle.Y - 1, cellRectangle.Width + 1, cellRectangle.Height + 1)

                '背景
                If item.IsEmpty = False Then
                    Dim backgroundBrush As Brush = Nothing
                    If item.Enabled Then
                        ' A hatch colour whose ARGB value is 0 means a plain fill in the cell
                        ' style's back colour; otherwise the hatch is drawn over that colour.
                        ' Exports force the hatch colour to full opacity.
                        If diagramStyle.HatchColor.ToArgb() = 0 Then
                            backgroundBrush = New SolidBrush(baseStyle.BackColor)
                        Else
                            Dim alpha As Integer
                            If Not isPrint Then
                                alpha = diagramStyle.HatchColor.A
                            Else
                                alpha = 255
                            End If
                            Dim fg As Color = Color.FromArgb(alpha, diagramStyle.HatchColor)

                            backgroundBrush = New System.Drawing.Drawing2D.HatchBrush( _
                                                            diagramStyle.HatchStyle, _
                                                            fg, _
                                                            baseStyle.BackColor)
                            ' The rendering origin is set to the cell's corner so the hatch
                            ' pattern lines up with the cell rather than with the surface origin.
                            g.RenderingOrigin = New Point(cellRectangle.X - 1, cellRectangle.Y - 1)
                        End If
                    Else
                        ' Disabled items use the same rule with the disabled colours and hatch
                        ' style, against the style's disabled back colour.
                        If diagramStyle.DisabledHatchColor.ToArgb() = 0 Then
                            backgroundBrush = New SolidBrush(diagramStyle.DisabledBackColor)
                        Else
                            Dim alpha As Integer
                            If Not isPrint Then
                                alpha = diagramStyle.DisabledHatchColor.A
                            Else
                                alpha = 255
                            End If
                            Dim fg As Color = Color.FromArgb(alpha, diagramStyle.DisabledHatchColor)

                            backgroundBrush = New System.Drawing.Drawing2D.HatchBrush( _
                                                        diagramStyle.DisabledHatchStyle, _
                                                            fg, _
                                                            diagramStyle.DisabledBackColor)
                            g.RenderingOrigin = New Point(cellRectangle.X - 1, cellRectangle.Y - 1)
                        End If
                    End If
                    g.FillRectangle(backgroundBrush, itemRectangle)
                    backgroundBrush.Dispose()
                End If

                If isDrawSelected Then
                    'ハイライト
                    If Not selectStyle Is Nothing Then
                        Dim highlightBrush As Brush = New SolidBrush(selectStyle.BackColor)
                        g.FillRectangle(highlightBrush, itemRectangle)
                        highlightBrush.Dispose()
                    End If
                    'アクティブライン
                    If item Is Me.ActiveItem Then
                        ' The active item gets a dotted outline inset from the cell edges.
                        Dim activePen As New Pen(SystemColors.WindowText, 1)
                        activePen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
                        Dim activeRectangle As New Rectangle(cellRectangle.X + 1, cellRectangle.Y + 1, cellRectangle.Width - 4, cellRectangle.Height - 4)
                        g.DrawRectangle(activePen, activeRectangle)
                        activePen.Dispose()
                    End If
                End If

            Else
                Dim backgroundBrush As Brush = New SolidBrush(baseStyle.BackColor)
                ' Cells without an item are filled one pixel short of their bottom, so the silver
                ' separator drawn at Bottom − 1 stays visible.
                Dim itemRectangle As New Rectangle(cellRectangle.X, cellRectangle.Y, cellRectangle.Width, cellRectangle.Height - 1)
                g.FillRectangle(backgroundBrush, itemRectangle)
                backgroundBrush.Dispose()
            End If
        End If

        'テキスト描画
        If (DrawCellFlags.Content And drawCellFlags) = DrawCellFlags.Content Then
            Dim text As String
            ' Text comes from the cell's display value, which DrawItem and DrawRowFixedColItem
            ' set.
            text = grid.GetDataDisplay(cellRow, cellCol)
            If text.Length <> 0 Then
                Dim foreBrush As Brush = Nothing

                If item Is Nothing OrElse item.Enabled Then
                    '文字
                    foreBrush = New SolidBrush(baseStyle.ForeColor)
                Else
                    foreBrush = New SolidBrush(diagramStyle.DisabledTextColor)
                End If


                ' Carriage returns are dropped and the text is split at line feeds. Each line gets
                ' an equal share of the cell height and its own shrink-to-fit font. For example, a
                ' 40-pixel cell with two lines gives 20-pixel slices, with the second line
                ' starting 20 pixels down. Empty lines still take up a slice.
                Dim texts As String() = text.Replace(vbCr, "").Split(New String() {vbLf}, StringSplitOptions.None)
                Dim textIndex As Integer = 0
                Dim registedHeight As Integer = 0
                For Each oneText As String In texts
                    If oneText.Length <> 0 Then
                        Dim partSize As New Size(cellRectangle.Size.Width, cellRectangle.Size.Height \ texts.Length)
                        Dim font As Font = DiagramDrawingEditer.GetShrinkToFitFont(g, baseStyle.Font, partSize, oneText, zoom)
                        Dim rect As Rectangle = Me.GetCellTextRectangle(oneText, baseStyle.TextAlign, font, partSize, g)
                        Dim partLocation As New Point(rect.X, rect.Y + cellRectangle.Height * textIndex \ texts.Length)
                        partLocation.Offset(cellRectangle.Location)
                        g.DrawString(oneText, font, foreBrush, partLocation)
                        If font IsNot baseStyle.Font Then
                            font.Dispose()
                        End If
                    End If
                    textIndex += 1
                Next

                foreBrush.Dispose()
            End If
        End If

        If (DrawCellFlags.Content And drawCellFlags) = DrawCellFlags.Content AndAlso _
            (cellCol = Me.LeftFixedCol OrElse cellCol = Me.RightFixedCol) AndAlso _
            itemArea.ContainsRow(cellRow) _
        Then
            ' Fixed-column cells draw their row's annotations. The row is found by subtracting the
            ' first item row, so grid row 1 maps to RowItems(0).
            Dim rowItem As DiagramDrawingRowItem = Me.DrawingPage.RowItems(cellRow - itemArea.TopRow)
            Dim fixedColItem As DiagramDrawingRowItem.FixedColItem = If(cellCol = Me.LeftFixedCol, rowItem.LeftFixedColItem, rowItem.RightFixedColItem)
            fixedColItem.Annotations.Draw(drawArgs)
        End If

        '枠線
        If (DrawCellFlags.Border And drawCellFlags) = DrawCellFlags.Border AndAlso _
                (cellCol >= (itemArea.LeftCol - 1) AndAlso cellCol <= itemArea.RightCol) AndAlso _
                (cellRow >= (itemArea.TopRow - 1) AndAlso cellRow <= itemArea.BottomRow) _
            Then
            ' Borders are limited to the column left of the items through the last item column,
            ' and to the row above the items through the last item row, so the outer edges of the
            ' item area are included.
            Dim pen As Pen = New Pen(Color.DimGray, lineWidth)
            pen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid

            '右端枠線
            Dim stdColIndex As Integer = cellCol + If(item IsNot Nothing, _
                                                item.ColCount - 1, _
                                                0)
            ' The item's right edge is at its last column; rightColIndex is the first column after
            ' it.
            Dim rightColIndex As Integer = stdColIndex + 1
            ' From the last frozen column, the search moves to the first following column that has
            ' a width, so a hidden column is skipped when finding the right-hand neighbour.
            If cellCol = grid.Cols.Fixed - 1 Then
                For i As Integer = rightColIndex To grid.Cols.Count - 1
                    If grid.GetCellRect(cellRow, i).Width > 0 Then
                        rightColIndex = i
                        Exit For
                    End If
                Next i
            End If
            Dim rightItem As DiagramDrawingItem = Me.GetItem(cellRow, rightColIndex)

            '同一ならば内枠線
            'サイズが０ならば内枠線
            If item IsNot Nothing Then
                ' Empty items, and items whose style has IsFrameBorder False, count as having no
                ' frame, both here and for the neighbours checked below.
                If item.IsEmpty _
                    OrElse diagramStyle.IsFrameBorder = False Then
                    item = Nothing
                End If
            End If
            If rightItem IsNot Nothing Then
                If rightItem.IsEmpty _
                    OrElse Me.GetDrawingStyle(rightItem).IsFrameBorder = False Then
                    rightItem = Nothing
                End If
            End If

            ' A right edge is drawn when either side of it is a framed item.
            If item IsNot Nothing OrElse rightItem IsNot Nothing Then
                g.DrawLine(pen, cellRectangle.Right - 1, cellRectangle.Top - 1, cellRectangle.Right - 1, cellRectangle.Bottom - 1)
            End If

            '下枠線
            If item Is Nothing AndAlso rightItem Is Nothing Then
                ' When neither side is framed, a one-pixel stub closes the corner if the cell
                ' below the right-hand neighbour is framed and the cell directly below is not.
                Dim belowRightItem As DiagramDrawingItem = _
                    Me.GetItem(cellRow + 1, stdColIndex)
                If belowRightItem IsNot Nothing Then
                    If belowRightItem.IsEmpty OrElse Me.GetDrawingStyle(belowRightItem).IsFrameBorder = False Then
                        belowRightItem = Nothing
                    End If
                End If
                Dim belowItem As DiagramDrawingItem = _
                    Me.GetItem(cellRow + 1, rightColIndex)
                If belowItem IsNot Nothing Then
                    If belowItem.IsEmpty OrElse Me.GetDrawingStyle(belowItem).IsFrameBorder = False Then
                        belowItem = Nothing
                    End If
                End If

                If belowRightItem Is Nothing AndAlso belowItem IsNot Nothing Then
                    g.DrawLine(pen, cellRectangle.Right - 1, cellRectangle.Bottom - 1, cellRectangle.Right - 0, cellRectangle.Bottom - 1)
                End If
            End If

            ' Bottom edges are drawn only from the first item column onward.
            If cellCol >= itemArea.LeftCol Then
                If item IsNot Nothing Then
                    ' Without a downward link, the full bottom edge is drawn. With one, the edge
                    ' is drawn column by column and left out under columns where the row below
                    ' holds the linked item, so vertically linked items appear as one shape.
                    If item.DownRowLinkItem Is Nothing Then
                        g.DrawLine(pen, cellRectangle.Left - 1, cellRectangle.Bottom - 1, cellRectangle.Right - 1, cellRectangle.Bottom - 1)
                    Else
                        For i As Integer = cellCol To grid.Cols.Count - 1
                            ' Column positions are taken in the same coordinate space as
                            ' cellRectangle: unscrolled grid positions when exporting, on-screen
                            ' positions otherwise.
                            Dim rect As Rectangle = If(isPrint, GetCellPixcelRectangle(grid, 0, i), grid.GetCellRect(0, i))
                            If rect.Left >= cellRectangle.Right Then
                                Exit For
                            End If
                            If rect.Left < cellRectangle.Left Then
                                Continue For
                            End If
                            Dim nextItem As DiagramDrawingItem = _
                                Me.GetItem(cellRow + 1, i)
                            If nextItem IsNot Nothing Then
                                If nextItem.IsEmpty OrElse Me.GetDrawingStyle(nextItem).IsFrameBorder = False Then
                                    nextItem = Nothing
                                End If
                            End If
                            If nextItem Is Nothing OrElse nextItem IsNot item.DownRowLinkItem Then
                                g.DrawLine(pen, rect.Left - 1, cellRectangle.Bottom - 1, rect.Right - 1, cellRectangle.Bottom - 1)
                            End If
                        Next i
                    End If
                Else
                    ' An unframed cell draws bottom segments only above framed items in the next
                    ' row, which closes those items' top edges.
                    For i As Integer = cellCol To grid.Cols.Count - 1
                        Dim rect As Rectangle = If(isPrint, GetCellPixcelRectangle(grid, 0, i), grid.GetCellRect(0, i))
                        If rect.Left >= cellRectangle.Right Then
                            Exit For
                        End If
                        If rect.Left < cellRectangle.Left Then
                            Continue For
                        End If
                        Dim nextItem As DiagramDrawingItem = _
                            Me.GetItem(cellRow + 1, i)
                        If nextItem IsNot Nothing Then
                            If nextItem.IsEmpty OrElse Me.GetDrawingStyle(nextItem).IsFrameBorder = False Then
                                nextItem = Nothing
                            End If
                        End If
                        If nextItem IsNot Nothing Then
                            g.DrawLine(pen, rect.Left - 1, cellRectangle.Bottom - 1, rect.Right - 1, cellRectangle.Bottom - 1)
                        End If
                    Next i
                End If
            End If
            pen.Dispose()
        End If

        '最終行
        If (DrawCellFlags.Content And drawCellFlags) = DrawCellFlags.Content AndAlso _
            cellRow = Me.BottomFixedRow AndAlso itemArea.ContainsCol(cellCol) Then
            ' The bottom fixed row draws its annotations within the item columns.
            Me.DrawingPage.BottomFixedRowItem.Annotations.Draw(drawArgs)
        End If

    End Sub
#End Region

#Region "イベント処理"
#Region "イベント"
    Public Event SelectedItemsChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' イベント送出
    ''' </summary>
    Protected Friend Sub OnCalumnResizing(ByVal e As EventArgs)
        RaiseEvent CalumnResizing(Me, e)
    End Sub
    Protected Friend Sub OnCalumnResized(ByVal e As EventArgs)
        RaiseEvent CalumnResized(Me, e)
    End Sub
    ''' <summary>
    ''' イベント送出
    ''' </summary>
    Protected Friend Sub OnSelectedItemsChanged(ByVal e As EventArgs)
        RaiseEvent SelectedItemsChanged(Me, e)
    End Sub

#End Region

#Region "グリッド"
    ''' <summary>
    ''' 削除されるアイテムをスタイルから解除
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">e</param>
    Private Sub _drawingPage_ItemRemoving(ByVal sender As Object, ByVal e As DiagramDrawingItemInfoEventArgs) Handles _drawingPage.ItemRemoving
        ' Removes an item that is leaving the page from its style, so styles do not keep deleted
        ' items.
        Dim style As DiagramDrawingStyle = DrawingStyles.TryItem(e.Item)
        If style IsNot Nothing Then
            style.DrawingItems.Remove(e.Item)
        End If
    End Sub

    Private Sub _grid_BeforeMouseDown(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.BeforeMouseDownEventArgs)
        Dim flexGrid As C1FlexGrid = DirectCast(sender, C1FlexGrid)
        ' While the pointer is over a column boundary, a left press starts column resizing instead
        ' of selecting.
        If Me._colResizing.IsCursorMode Then
            If e.Button = System.Windows.Forms.MouseButtons.Left Then
                Me.OnCalumnResizing(New EventArgs())
                Me._colResizing.BeginResizing()
            End If
        Else
            Dim hit As HitTestInfo = flexGrid.HitTest(e.X, e.Y)
            ' Clicks in the item area act on the clicked item. Clicks anywhere else, including
            ' margins and fixed cells, clear the active item and with it the selection.
            If hit.Type = HitTestTypeEnum.Cell Then
                If Me.AllItemRange.Contains(hit.Row, hit.Column) Then
                    Dim item As DiagramDrawingItem = Me.GetItem(hit.Row, hit.Column)
                    If e.Button = System.Windows.Forms.MouseButtons.Left Then
                        If Not Me.ActiveItem Is item Then
                            ' The modifier test is an exact match, so only Ctrl on its own makes
                            ' the new active item toggle in the selection instead of replacing it.
                            ' The flag is reset right after.
                            If System.Windows.Forms.Control.ModifierKeys = Keys.Control Then
                                Me.ActiveItemSelectedTradeOff = True
                            End If
                            Me.ActiveItem = item
                            Me.ActiveItemSelectedTradeOff = False
                        Else
                            If System.Windows.Forms.Control.ModifierKeys = Keys.Control Then
                                If Not Me.IsViewerMode Then
                                    If Me.SelectedItems.Contains(item) Then
                                        Me.SelectedItems.Remove(item)
                                    Else
                                        Me.SelectedItems.Add(item)
                                    End If
                                End If
                                If Not Me.EnsureFixed() Then
                                    Me.Invalidate()
                                End If
                                Me.OnSelectedItemsChanged(New EventArgs())
                            End If
                        End If
                    Else
                        ' With other buttons, a click on an already selected item leaves the
                        ' selection and active item as they are; an unselected item becomes
                        ' active.
                        If Not Me.SelectedItems.Contains(item) Then
                            Me.ActiveItem = item
                        End If
                    End If
                    Exit Sub
                End If
            End If
            Me.ActiveItem = Nothing
        End If
    End Sub
    ''' <summary>
    ''' カラムリサイズ用のマウスイベント
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">e</param>
    Private Sub _grid_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Select Case e.Button
            Case System.Windows.Forms.MouseButtons.None
                If Me.AllowColResizing Then
                    ' The boundary search stops once the default item width is under 32 pixels at
                    ' the current zoom, and it does not run while a resize is in progress.
                    If Not Me._colResizing.IsResizing AndAlso Me.ToPixcelX(DiagramDrawingPage.Constants.DafaultItemWidth) >= 32 Then
                        Me._colResizing.Search(e.Location, Me.AllItemRange)
                    End If
                End If
            Case System.Windows.Forms.MouseButtons.Left
                If Me._colResizing.IsResizing Then
                    Me._colResizing.Resizing(e.Location)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' カラムリサイズ用のマウスイベント
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">e</param>
    Private Sub _grid_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If Me._colResizing.IsResizing Then
            ' EndResizing reports whether a width changed. Only then is the grid rebuilt and
            ' CalumnResized raised, all under one redraw suspension.
            Me.GridBeginUpdate()
            If Me._colResizing.EndResizing() Then
                Me.Draw(False)
                Me.OnCalumnResized(New EventArgs())
            End If
            Me.GridEndUpdate()
        End If
    End Sub

    ''' <summary>
    ''' キー入力
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">e</param>
    Private Sub _grid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim flexGrid As C1FlexGrid = DirectCast(sender, C1FlexGrid)
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                If Not e.Control Then
                    Dim item As DiagramDrawingItem = Me.GetItem(flexGrid.Row, flexGrid.Col)
                    If item IsNot Nothing Then
                        ' For a row-linked item, Up moves to the nearest row above whose item
                        ' belongs to a different link group, so the whole linked group is skipped
                        ' at once. If no such row is found, it goes to the first item row. For
                        ' example, with a group on rows 3–5 and the cursor on 5, rows 4 and 3
                        ' match and row 2 is chosen.
                        If item.IsRowLink() Then
                            Dim itemRange As CellRange = Me.AllItemRange
                            '行結合比較項目（最上部）
                            Dim baseCompRow As Integer = itemRange.TopRow
                            Dim compRow As Integer = baseCompRow
                            For i As Integer = flexGrid.Row - 1 To baseCompRow + 1 Step -1
                                If Me.GetItem(i, flexGrid.Col).TopRowLinkItem IsNot item.TopRowLinkItem Then
                                    compRow = i
                                    Exit For
                                End If
                            Next
                            If compRow <> flexGrid.Row Then
                                Me.GridBeginUpdate()
                                flexGrid.Row = compRow
                                Me.GridEndUpdate()
                                ' Marks the key as handled so the grid does not move again on its
                                ' own.
                                e.SuppressKeyPress = True
                            End If
                        End If
                    End If
                Else
                    ' Ctrl+Up jumps to the first item row in the current column.
                    Me.GridBeginUpdate()
                    flexGrid.Select(Me.AllItemRange.TopRow, flexGrid.Col)
                    Me.GridEndUpdate()
                End If
            Case System.Windows.Forms.Keys.Down
                If Not e.Control Then
                    Dim item As DiagramDrawingItem = Me.GetItem(flexGrid.Row, flexGrid.Col)
                    If item IsNot Nothing Then
                        If item.IsRowLink() Then
                            Dim itemRange As CellRange = Me.AllItemRange
                            '行結合比較項目（最下部）
                            Dim baseCompRow As Integer = itemRange.BottomRow
                            Dim compRow As Integer = baseCompRow
                            ' Mirrors Up: Down stops at the nearest lower row from a different
                            ' link group, or at the last item row when none is found before it.
                            For i As Integer = flexGrid.Row + 1 To baseCompRow - 1
                                If Me.GetItem(i, flexGrid.Col).TopRowLinkItem IsNot item.TopRowLinkItem Then
                                    compRow = i
                                    Exit For
                                End If
                            Next
                            If compRow <> flexGrid.Row Then
                                Me.GridBeginUpdate()
                                flexGrid.Row = compRow
                                Me.GridEndUpdate()
                                e.SuppressKeyPress = True
                            End If
                        End If
                    End If
                Else
                    ' Ctrl+Down jumps to the last item row in the current column.
                    Me.GridBeginUpdate()
                    flexGrid.Select(Me.AllItemRange.BottomRow, flexGrid.Col)
                    Me.GridEndUpdate()
                End If
            Case System.Windows.Forms.Keys.Left
                ' Only Ctrl+Left and Ctrl+Right are handled here, jumping to the first or last
                ' item column; plain arrows are left to the grid.
                If e.Control Then
                    Me.GridBeginUpdate()
                    flexGrid.Select(flexGrid.Row, Me.AllItemRange.LeftCol)
                    Me.GridEndUpdate()
                End If
            Case System.Windows.Forms.Keys.Right
                If e.Control Then
                    Me.GridBeginUpdate()
                    flexGrid.Select(flexGrid.Row, Me.AllItemRange.RightCol)
                    Me.GridEndUpdate()
                End If
            Case System.Windows.Forms.Keys.Home
                ' Home goes to the row's first item column, and Ctrl+Home to the top-left item
                ' cell. End and Ctrl+End mirror this.
                Me.GridBeginUpdate()
                If Not e.Control Then
                    flexGrid.Select(flexGrid.Row, Me.AllItemRange.LeftCol)
                Else
                    flexGrid.Select(Me.AllItemRange.TopRow, Me.AllItemRange.LeftCol)
                End If
                Me.GridEndUpdate()
            Case System.Windows.Forms.Keys.End
                Me.GridBeginUpdate()
                If Not e.Control Then
                    flexGrid.Select(flexGrid.Row, Me.AllItemRange.RightCol)
                Else
                    flexGrid.Select(Me.AllItemRange.BottomRow, Me.AllItemRange.RightCol)
                End If
                Me.GridEndUpdate()
            Case System.Windows.Forms.Keys.Space
                ' Ctrl+Space selects the active column, Shift+Space the active row, and
                ' Ctrl+Shift+Space every item. All are ignored in viewer mode.
                If Not Me.IsViewerMode Then
                    If e.Control AndAlso Not e.Shift Then
                        Me.SelectActiveColAllCell()
                    ElseIf Not e.Control AndAlso e.Shift Then
                        Me.SelectActiveRowAllCell()
                    ElseIf e.Control AndAlso e.Shift Then
                        Me.SelectAllCell()
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' 移動時RangeChanging
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">e</param>
    Private Sub _grid_BeforeRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs)
        ' Blocks cursor moves during a resize and any move whose target cell lies outside the item
        ' area.
        If Me._colResizing.IsResizing Then
            e.Cancel = True
        Else
            If Not Me.AllItemRange.Contains(e.NewRange.TopRow, e.NewRange.LeftCol) Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    '''  RangeChanged
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">e</param>
    Private Sub _grid_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs)
        ' Every current-cell move passes through ActiveItem, so keyboard moves update highlighting
        ' and selection the same way a click does.
        Me.ActiveItem = Me.GetItem(e.NewRange)

    End Sub

    ''' <summary>
    ''' 選択時アクティブセルチェック
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">e</param>
    Private Sub _grid_BeforeSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs)
        ' A selection is accepted only if both of its corners lie in the item area, and never
        ' during a resize.
        If Me._colResizing.IsResizing Then
            e.Cancel = True
        Else
            If Me.AllItemRange.Contains(e.NewRange.TopRow, e.NewRange.LeftCol) AndAlso _
               Me.AllItemRange.Contains(e.NewRange.BottomRow, e.NewRange.RightCol) Then
            Else
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' 後固定補正 
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">e</param>
    Private Sub _grid_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs)
        Dim flexGrid As C1FlexGrid = DirectCast(sender, C1FlexGrid)
        ' Keeps the edge margin next to the selection's far corner in view.
        Me.EnsureFixed(flexGrid, Me.Grid.RowSel, Me.Grid.ColSel)

        If Me.IsViewerMode Then
            Exit Sub
        End If

        Dim selectItems As List(Of DiagramDrawingItem) = Me.GetItems(e.NewRange)
        ' Without Ctrl, the selection becomes exactly the items in the new range. With Ctrl, the
        ' range's other items are added when the active item is selected and removed when it is
        ' not, so they follow the active item's state.
        If System.Windows.Forms.Control.ModifierKeys <> Keys.Control Then
            Me.SelectedItems.Clear()
            Me.SelectedItems.AddRange(selectItems)
        Else
            For Each item As DiagramDrawingItem In selectItems
                If Not item Is Me.ActiveItem Then
                    If Me.SelectedItems.Contains(Me.ActiveItem) Then
                        Me.SelectedItems.Add(item)
                    Else
                        Me.SelectedItems.Remove(item)
                    End If
                End If
            Next
        End If

        Me.Invalidate()
        Me.OnSelectedItemsChanged(New EventArgs())

    End Sub

    ''' <summary>
    ''' スクロールキャンセル
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">e</param>
    Private Sub _grid_BeforeScroll(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs)
        ' Scrolling is held still while a column is being resized.
        If Me._colResizing.IsResizing Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Flexリサイズ処理
    ''' </summary>
    ''' <param name="sender">sender</param>
    ''' <param name="e">e</param>
    Private Sub _grid_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A size change affects the fitting zoom and the centring margins, so the grid is rebuilt.
        Me.Draw()
    End Sub

    ''' <summary>
    ''' セル描画（C1FlexGrid)
    ''' </summary>
    ''' <param name="sender">C1FlexGrid</param>
    ''' <param name="e">描画用情報</param>
    Private Sub _grid_OwnerDrawCell(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs)
        ' Drawing is clipped to the cell bounds so the painter's one-pixel overhangs cannot spill
        ' into neighbouring cells, and the original clip is restored afterwards.
        Dim clip As Region = e.Graphics.Clip
        e.Graphics.SetClip(e.Bounds)

        '描画
        Me.DrawGraphicsCell(e.Graphics, DirectCast(sender, C1FlexGrid), e.Row, e.Col, e.Bounds, _
                Me.Zoom, _
                DrawCellFlags.All, True, 1, False)

        e.Graphics.Clip = clip
        clip.Dispose()

        ' Handled tells the grid to skip its own cell painting.
        e.Handled = True
    End Sub

#End Region

#End Region
    ''' <summary>
    ''' テキスト描画範囲を返す
    ''' </summary>
    Protected Function GetCellTextRectangle(ByVal text As String, ByVal textAlign As TextAlignEnum, ByVal font As Font, ByVal cellSize As Size, ByVal g As Graphics) As Rectangle
        ' Places measured text inside a cell of the given size according to the alignment;
        ' positions can go negative when the text is larger than the cell. For example, 60-pixel
        ' text in a 100-pixel cell goes at X 0 for left, 40 for right and 20 for centre.
        Dim textSize As Size = g.MeasureString(text, font).ToSize
        Dim location As New Point()
        Select Case textAlign
            Case TextAlignEnum.LeftBottom, TextAlignEnum.LeftCenter, TextAlignEnum.LeftTop
                location.X = 0
            Case TextAlignEnum.RightBottom, TextAlignEnum.RightCenter, TextAlignEnum.RightTop
                location.X = cellSize.Width - textSize.Width
            Case Else
                location.X = (cellSize.Width - textSize.Width) \ 2
        End Select

        Select Case textAlign
            Case TextAlignEnum.LeftTop, TextAlignEnum.CenterTop, TextAlignEnum.RightTop
                location.Y = 0
            Case TextAlignEnum.LeftBottom, TextAlignEnum.CenterBottom, TextAlignEnum.RightBottom
                location.Y = cellSize.Height - textSize.Height
            Case Else
                location.Y = (cellSize.Height - textSize.Height) \ 2
        End Select

        Dim textRectangle As New Rectangle(location, textSize)
        '描画範囲  
        Return textRectangle
    End Function
#Region "内部クラス"
    ''' <summary>
    ''' セレクトブロック
    ''' </summary>
    Public Class SelectedBlock
        ''' <summary>
        ''' Holds one connected group of selected items, sorted on construction using the items' own
        ''' comparison.
        ''' </summary>
        Private _items As New List(Of DiagramDrawingItem)
        ''' <summary>
        ''' Graph Item
        ''' </summary>
        ''' <param name="collection"></param>
        Public Sub New(ByVal collection As IEnumerable(Of DiagramDrawingItem))
            _items.AddRange(collection)
            _items.Sort()
        End Sub

        ''' <summary>
        ''' Items
        ''' </summary>
        Public ReadOnly Property Items() As DiagramDrawingItem()
            Get
                Return Me._items.ToArray()
            End Get
        End Property

        ''' <summary>
        ''' BaseItem (デフォルト)
        ''' </summary>
        Public ReadOnly Property BaseItem() As DiagramDrawingItem
            Get
                ' Picks the item on the lowest row (largest row index) and, within that row, the
                ' one with the smallest LeftColIndex. An empty block gives Nothing.
                Dim foundItem As DiagramDrawingItem = Nothing
                For Each item As DiagramDrawingItem In Me._items
                    If foundItem Is Nothing OrElse _
                               (item.RowItem.IndexOf > foundItem.RowItem.IndexOf OrElse (item.RowItem.IndexOf = foundItem.RowItem.IndexOf AndAlso item.LeftColIndex < foundItem.LeftColIndex)) Then
                        foundItem = item
                    End If
                Next
                Return foundItem
            End Get
        End Property


        ''' <summary>
        ''' Each row object appears once, in the order it is first met in the sorted items.
        ''' </summary>
        Public ReadOnly Property RowItems() As DiagramDrawingRowItem()
            Get
                Dim rowItemList As New List(Of DiagramDrawingRowItem)()
                For Each item As DiagramDrawingItem In Me._items
                    If Not rowItemList.Contains(item.RowItem) Then
                        rowItemList.Add(item.RowItem)
                    End If
                Next
                Return rowItemList.ToArray()
            End Get
        End Property

        ''' <summary>
        ''' GetItems
        ''' </summary>
        ''' <param name="rowItem"></param>
        Public Function GetItems(ByVal rowItem As DiagramDrawingRowItem) As DiagramDrawingItem()
            Dim rowItemItems As New List(Of DiagramDrawingItem)()
            For Each item As DiagramDrawingItem In Me._items
                If item.RowItem Is rowItem Then
                    rowItemItems.Add(item)
                End If
            Next
            Return rowItemItems.ToArray()
        End Function

        ''' <summary>
        ''' IsSequence
        ''' </summary>
        Public Function IsSequence() As Boolean
            ' True only for two or more items where, in each row, each item's IndexOf is one
            ' greater than that of the item before it in sorted order. A gap, such as 3 followed
            ' by 5, makes it False.
            Dim seq As Boolean = False
            If Me._items.Count >= 2 Then
                seq = True

                For Each rowItem As DiagramDrawingRowItem In Me.RowItems
                    Dim prevItem As DiagramDrawingItem = Nothing
                    For Each item As DiagramDrawingItem In Me.GetItems(rowItem)
                        If prevItem IsNot Nothing AndAlso item.IndexOf <> prevItem.IndexOf + 1 Then
                            seq = False
                            Exit For
                        End If
                        prevItem = item
                    Next
                    If Not seq Then
                        Exit For
                    End If
                Next
            End If
            Return seq
        End Function

        ''' <summary>
        ''' IsAllEnabled
        ''' </summary>
        Public Function IsAllEnabled() As Boolean
            Dim fType As Boolean = True
            For Each item As DiagramDrawingItem In Me._items
                If Not item.Enabled Then
                    fType = False
                    Exit For
                End If
            Next
            Return fType
        End Function

        ''' <summary>
        ''' CanMergeItem
        ''' </summary>
        Public Function CanMergeItem() As Boolean
            ' Needs a gap-free, all-enabled block whose items come from at least two different
            ' TopRowLinkItem values. A block that is entirely one linked group cannot be merged.
            Dim fType As Boolean = False
            Dim comperisonItems As New List(Of DiagramDrawingItem)()

            If Me.IsSequence() AndAlso Me.IsAllEnabled() Then
                For Each item As DiagramDrawingItem In Me._items
                    Dim rowLinkedItem As DiagramDrawingItem = item.TopRowLinkItem

                    If Not comperisonItems.Contains(rowLinkedItem) Then
                        comperisonItems.Add(rowLinkedItem)
                        If 2 <= comperisonItems.Count Then
                            fType = True
                            Exit For
                        End If
                    End If
                Next
            End If

            Return fType
        End Function
    End Class

    ''' <summary>
    ''' SelectedItems
    ''' </summary>
    Public Class SelectedItemCollection
        Implements IEnumerable(Of DiagramDrawingItem)

#Region "コンストラクタ"
        Public Sub New()
        End Sub

        Public Sub New(ByVal collection As IEnumerable(Of DiagramDrawingItem))
            AddRange(collection)
        End Sub

#End Region

#Region "プロパティ"
        ''' <summary>
        ''' A set, so each item is held at most once and no particular enumeration order is
        ''' promised.
        ''' </summary>
        Private _items As New HashSet(Of DiagramDrawingItem)
        ''' <summary>
        ''' 内部データ数
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return _items.Count
            End Get
        End Property

        ''' <summary>
        ''' IsAllEnabled
        ''' </summary>
        Public Function IsAllEnabled() As Boolean
            Dim fType As Boolean = True
            For Each item As DiagramDrawingItem In Me._items
                If Not item.Enabled Then
                    fType = False
                    Exit For
                End If
            Next
            Return fType
        End Function

#End Region


#Region "メソッド"
        ''' <summary>
        ''' 存在チェック
        ''' </summary>
        ''' <param name="item"></param>
        Public Function Contains(ByVal item As DiagramDrawingItem) As Boolean
            If item Is Nothing Then
                Return False
            End If
            Return Me._items.Contains(item)
        End Function

        ''' <summary>
        ''' 全クリア
        ''' </summary>
        Public Sub Clear()
            ' Clearing also drops every lock and discards the cached blocks.
            _items.Clear()
            Me.UnlockSelected()

            Me.Refresh()
        End Sub

        ''' <summary>
        ''' 追加
        ''' </summary>
        ''' <param name="item"></param>
        Public Sub Add(ByVal item As DiagramDrawingItem)
            ' Adds each missing member of the item's RowLinkItems, so selecting one part of a
            ' vertically linked group selects every listed part. The block cache is discarded only
            ' if something was actually added.
            If item IsNot Nothing Then
                Dim isAdded As Boolean = False

                For Each checkItem As DiagramDrawingItem In item.RowLinkItems
                    If Not Me._items.Contains(checkItem) Then
                        Me._items.Add(checkItem)
                        isAdded = True
                    End If
                Next

                If isAdded Then
                    Me.Refresh()
                End If
            End If
        End Sub

        ''' <summary>
        ''' 範囲追加
        ''' </summary>
        ''' <param name="collection"></param>
        Public Sub AddRange(ByVal collection As IEnumerable(Of DiagramDrawingItem))
            ' Each element goes through Add, so link groups are expanded here as well.
            If collection.Count <> 0 Then
                For Each item As DiagramDrawingItem In collection
                    Me.Add(item)
                Next
            End If
        End Sub

        ''' <summary>
        ''' 削除
        ''' </summary>
        ''' <param name="item"></param>
        Public Sub Remove(ByVal item As DiagramDrawingItem)
            ' Removes the item's whole RowLinkItems group and unlocks those items too.
            If item IsNot Nothing Then
                Dim isRemoved As Boolean = False

                For Each checkItem As DiagramDrawingItem In item.RowLinkItems
                    If Me._items.Contains(checkItem) Then
                        Me._items.Remove(checkItem)
                        isRemoved = True
                    End If

                    If Me._selectedLockItems.Contains(checkItem) Then
                        Me._selectedLockItems.Remove(checkItem)
                    End If
                Next

                If isRemoved Then
                    Me.Refresh()
                End If
            End If
        End Sub

        ''' <summary>
        ''' 範囲削除
        ''' </summary>
        ''' <param name="collection"></param>
        Public Sub RemoveRange(ByVal collection As IEnumerable(Of DiagramDrawingItem))
            For Each item As DiagramDrawingItem In collection
                Me.Remove(item)
            Next
        End Sub

        ''' <summary>
        ''' 選択解除以外をリセット (!#UnlockSelected)
        ''' </summary>
        Public Sub RemoveUnlockAll()
            ' Iterates over a copy because Remove changes the set; locked items stay selected.
            For Each item As DiagramDrawingItem In Me._items.ToArray()
                If Not Me.IsSelectedLock(item) Then
                    Me.Remove(item)
                End If
            Next
        End Sub


        ''' <summary>
        ''' 選択解除制限（ロック）
        ''' </summary>
        Private _selectedLockItems As New HashSet(Of DiagramDrawingItem)

        ''' <summary>
        ''' 選択解除制限（ロックされているか？）
        ''' </summary>
        Public Function IsSelectedLock(ByVal item As DiagramDrawingItem) As Boolean
            Return Me._selectedLockItems.Contains(item)
        End Function
        ''' <summary>
        ''' 選択解除制限 (ロックする)
        ''' </summary>
        Public Sub LockSelected()
            ' Locks everything currently selected. Items added later stay unlocked until
            ' LockSelected runs again.
            For Each item As DiagramDrawingItem In Me._items
                If Not Me._selectedLockItems.Contains(item) Then
                    Me._selectedLockItems.Add(item)
                End If
            Next
        End Sub

        ''' <summary>
        ''' 選択解除制限 (ロック解除)
        ''' </summary>
        Public Sub UnlockSelected()
            Me._selectedLockItems.Clear()
        End Sub

        ''' <summary>
        ''' GetEnumerator
        ''' </summary>
        Public Function GetEnumerator() As IEnumerator(Of DiagramDrawingItem) Implements IEnumerable(Of DiagramDrawingItem).GetEnumerator
            Return Me._items.GetEnumerator()
        End Function

        ''' <summary>
        ''' GetEnumerator
        ''' </summary>
        Private Function _GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me._items.GetEnumerator()
        End Function

        ''' <summary>
        ''' ブロック再構築
        ''' </summary>
        Protected Sub Refresh()
            ' Drops the cached blocks; Blocks rebuilds them the next time it is read.
            Me._selectedBlocks = Nothing
        End Sub

        ''' <summary>
        ''' ToArray
        ''' </summary>
        Public Function ToArray() As DiagramDrawingItem()
            Return Me._items.ToArray()
        End Function
#Region "追加包装処理"
        Private _selectedBlocks As List(Of DiagramDrawingEditer.SelectedBlock) = Nothing
        ''' <summary>
        ''' SelectedBlock取得
        ''' </summary>
        Public ReadOnly Property Blocks() As IEnumerable(Of DiagramDrawingEditer.SelectedBlock)
            Get
                ' Built lazily. The page comes from the first item. Each item not yet visited then
                ' starts a flood fill that gathers the selected items connected to it, and each
                ' fill becomes one SelectedBlock. An empty selection yields no blocks.
                If Me._selectedBlocks Is Nothing Then
                    Me._selectedBlocks = New List(Of DiagramDrawingEditer.SelectedBlock)()
                    Dim page As DiagramDrawingPage = Nothing

                    For Each item As DiagramDrawingItem In Me
                        page = item.Page
                        Exit For
                    Next
                    If page IsNot Nothing Then
                        Dim foundDic As Dictionary(Of DiagramDrawingItem, String) _
                                                = New Dictionary(Of DiagramDrawingItem, String)()
                        Dim blockitems As List(Of DiagramDrawingItem)
                        For Each item As DiagramDrawingItem In Me
                            If Not foundDic.ContainsKey(item) Then

                                Dim rowindex As Integer = item.RowItem.IndexOf
                                Dim colIndex As Integer = item.LeftColIndex

                                blockitems = New List(Of DiagramDrawingItem)()
                                Me.SearchBlickItem(rowindex, colIndex, page, foundDic, blockitems)

                                Me._selectedBlocks.Add(New DiagramDrawingEditer.SelectedBlock(blockitems))


                            End If
                        Next
                    End If
                End If
                Return Me._selectedBlocks
            End Get
        End Property

        ''' <summary>
        ''' ブロック検索
        ''' </summary>
        ''' <param name="rowIndex"></param>
        ''' <param name="colIndex"></param>
        ''' <param name="page"></param>
        ''' <param name="foundItemDic"></param>
        ''' <param name="blockItemList"></param>
        Protected Sub SearchBlickItem( _
            ByVal rowIndex As Integer, _
            ByVal colIndex As Integer, _
            ByVal page As DiagramDrawingPage, _
            ByVal foundItemDic As Dictionary(Of DiagramDrawingItem, String), _
            ByVal blockItemList As List(Of DiagramDrawingItem))
            ' Recursive flood fill over page positions. An item joins the block only if it is
            ' selected and not yet visited. Its left and right neighbours, and every cell above
            ' and below its column span, are then searched. Items that touch only diagonally end
            ' up in separate blocks.
            Dim item As DiagramDrawingItem = page.GetItem(rowIndex, colIndex)
            If item IsNot Nothing AndAlso Me.Contains(item) AndAlso Not foundItemDic.ContainsKey(item) Then
                blockItemList.Add(item)
                foundItemDic.Add(item, Nothing)

                Dim baseColIndex As Integer = item.LeftColIndex
                Dim rightColIndex As Integer = item.RightColIndex

                SearchBlickItem(rowIndex, baseColIndex - 1, page, foundItemDic, blockItemList)
                SearchBlickItem(rowIndex, rightColIndex + 1, page, foundItemDic, blockItemList)

                For i As Integer = baseColIndex To rightColIndex
                    SearchBlickItem(rowIndex - 1, i, page, foundItemDic, blockItemList)
                    SearchBlickItem(rowIndex + 1, i, page, foundItemDic, blockItemList)
                Next
            End If
        End Sub

        ''' <summary>
        ''' Returns Nothing when the item, Nothing included, belongs to no block; the row and column
        ''' selection commands then use their single-row or single-column range.
        ''' </summary>
        Public Function GetBlock(ByVal drawingItem As DiagramDrawingItem) As DiagramDrawingEditer.SelectedBlock
            Dim block As DiagramDrawingEditer.SelectedBlock = Nothing
            For Each listBlock As DiagramDrawingEditer.SelectedBlock In Me.Blocks
                If listBlock.Items.Contains(drawingItem) Then
                    block = listBlock
                    Exit For
                End If
            Next
            Return block
        End Function

#End Region
#End Region
    End Class
#End Region
#Region "列挙体"
    ''' <summary>
    ''' ズームモード
    ''' </summary>
    Public Enum ZoomModes
        ''' <summary>Zoomプロパティに従います。</summary>
        通常
        ''' <summary>幅とスクロールの表示を判断して最大のzoomを自動決定します。</summary>
        幅に合わせる
        ''' <summary>高さと幅の表示を判断して最大のzoomを自動決定します。</summary>
        全体表示
    End Enum

#End Region

End Class

End Namespace
