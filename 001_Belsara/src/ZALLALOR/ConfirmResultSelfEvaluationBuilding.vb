' Builds a read-only sheet of the building self-evaluation results, with one sheet row per
' evaluation item and each value in the data column. RefreshPage sets the header caption and then
' draws one of two views. The normal view shows each value and disables items not selected for
' evaluation. The revision-history view compares the current table with a saved copy and
' highlights changed, new and removed values. GetRowIndex maps item keys to rows for both views,
' and the mouse handlers show a data-column tooltip: the full text when it is too wide in normal
' mode, or the change record kept in the cell's Tag in history mode.
Option Strict On
Imports GrapeCity.Win.ElTabelleSheet
Imports Belsara.BaseCollections
Imports Belsara.DocumentObjects
Imports Belsara.FixedDataObjects

Namespace ZALLALOR
Public Class ConfirmResultSelfEvaluationBuilding

#Region "フィールド"
    ''' <summary>各行の見出しキー</summary>
    Private Enum RowKeys
        ''' <summary>
        ''' Each value other than None and max is the sheet row that shows that item; max equals the
        ''' last row and bounds the per-row reset loop.
        ''' </summary>
        None = -1
        構造_ヘッダー = 0
        構造_耐震_倒壊 = 1
        構造_耐震_損傷 = 2
        構造_その他 = 3
        構造_耐風 = 4
        構造_耐積雪 = 5
        構造_地盤_許容応力度 = 6
        構造_地盤_杭状改良地盤_許容支持力度 = 7
        構造_地盤_杭状改良地盤_許容支持力 = 8
        構造_地盤_杭の許容支持力 = 9
        構造_地盤_地盤調査方法 = 10
        構造_基礎_直接基礎_構造 = 11
        構造_基礎_直接基礎_形式 = 12
        構造_基礎_杭基礎_杭種 = 13
        構造_基礎_杭基礎_杭径 = 14
        構造_基礎_杭基礎_杭長 = 15
        火災_ヘッダー = 16
        火災_耐火等級_開口部 = 17
        火災_耐火等級_開口部以外 = 18
        劣化_ヘッダー = 19
        劣化_劣化対策等級 = 20
        維持管理_ヘッダー = 21
        維持管理_維持管理対策等級 = 22
        維持管理_更新対策_等級 = 23
        維持管理_更新対策_共用排水管の位置 = 24
        max = 24
    End Enum
    ''' <summary>各列の見出しキー</summary>
    Private Enum ColumnKeys
        None = -1
        ''' <summary>
        ''' Values are sheet column indexes; データ is 4, which is why the literal 4 used in the sheet
        ''' calls addresses the data column.
        ''' </summary>
        Number = 0
        大分類 = 1
        中分類 = 2
        小分類 = 3
        データ = 4
        単位 = 5
        max = 5
    End Enum
    ''' <summary>画面の表示モードキー</summary> 
    Public Enum ConfirmResultModeKeys
        ''' <summary>
        ''' Any value other than 通常, including None, makes RefreshPage draw the revision-history
        ''' view.
        ''' </summary>
        None = -1
        通常 = 1
        修正履歴 = 2
    End Enum
    ''' <summary>
    ''' Set to 通常 in the constructor; read by RefreshPage to pick the view and by the mouse-move
    ''' handler to pick the tooltip content.
    ''' </summary>
    Private _confirmResultMode As ConfirmResultModeKeys
    ''' <summary>変更後の背景色</summary>
    Private _modifiedCellBackColor As Color
    ''' <summary>変更後のテキスト色</summary>
    Private _modifiedCellForeColor As Color
    ''' <summary> 最後に選択されたセル</summary>
    Private _lastPosition As Position
    ''' <summary>ツールチップ</summary>
    Private _toolTip As ToolTip

    ''' <summary>
    ''' Change record placed in a data cell's Tag by the revision-history view; TitleText becomes
    ''' the tooltip title and ToString supplies the tooltip body.
    ''' </summary>
    Private Class HistoryInfo
        Public TitleText As String = ""
        Public Text As String = ""

        Public Sub New(ByVal textData As String)
            Text = textData
        End Sub

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class
#End Region
#Region "画面の表示モード"
    ''' <summary>画面の表示モードキーの取得、設定を行います。</summary>
    Public Property ConfirmResultMode() As ConfirmResultModeKeys
        Get
            Return _confirmResultMode
        End Get
        Set(ByVal value As ConfirmResultModeKeys)
            _confirmResultMode = value
        End Set
    End Property
#End Region
#Region "WorkPageFormBase"
    ''' <summary>
    ''' The view defaults to 通常 here, so a page refreshed before ConfirmResultMode is set shows the
    ''' normal view.
    ''' </summary>
    Public Sub New(ByVal root As Root, ByVal containerKeyValue As WorkPageContainerKeys)
        MyBase.New(root, containerKeyValue)
        InitializeComponent()
        _confirmResultMode = ConfirmResultModeKeys.通常
        root.SetHelpTopic(Me, HelpTopicIDs.自己評価一覧_住棟)
    End Sub

    Public Overrides Sub RefreshPage()
        MyBase.RefreshPage()

        ' Construction and change-construction projects get a fixed caption; every other project
        ' mode takes the caption registered for this work page in FixedDatas.
        If _document.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.建設 Or _
          _document.Properties.ProjectFileMode = Belsara.DocumentObjects.ProjectFileModeKeys.変更建設 Then
            _displayItemHeaderLabel1.Text = "評価一覧表(住棟)"
        Else
            _displayItemHeaderLabel1.Text = FixedDatas.DisplayItemTypes(WorkPageKeys.結果確認_自己評価一覧_住棟).Text
        End If

        If _confirmResultMode = ConfirmResultModeKeys.通常 Then
            ReadNormalMode()
        Else
            ReadRevisionHistoryMode()
        End If
    End Sub

#Region "行の項目を取得します"
    ''' <summary>行の項目を取得します。</summary>
    Private Function GetRowIndex(ByVal key As SelfEvaluationBuildingItemKeys) As RowKeys
        ' Starts as None so any key without a case below is reported as having no row; both render
        ' loops skip such keys.
        Dim ret As RowKeys = RowKeys.None

        Select Case key
            Case SelfEvaluationBuildingItemKeys.構造_耐震等級_倒壊等防止
                ret = RowKeys.構造_耐震_倒壊

            Case SelfEvaluationBuildingItemKeys.構造_耐震等級_損傷防止
                ret = RowKeys.構造_耐震_損傷

            Case SelfEvaluationBuildingItemKeys.構造_その他
                ret = RowKeys.構造_その他

            Case SelfEvaluationBuildingItemKeys.構造_耐風等級
                ret = RowKeys.構造_耐風

            Case SelfEvaluationBuildingItemKeys.構造_耐積雪等級
                ret = RowKeys.構造_耐積雪

            Case SelfEvaluationBuildingItemKeys.構造_地盤_許容応力度
                ret = RowKeys.構造_地盤_許容応力度

            Case SelfEvaluationBuildingItemKeys.構造_地盤_杭状改良地盤_許容支持力度
                ret = RowKeys.構造_地盤_杭状改良地盤_許容支持力度

            Case SelfEvaluationBuildingItemKeys.構造_地盤_杭状改良地盤_許容支持力
                ret = RowKeys.構造_地盤_杭状改良地盤_許容支持力

            Case SelfEvaluationBuildingItemKeys.構造_地盤_杭の許容支持力
                ret = RowKeys.構造_地盤_杭の許容支持力

            ' Survey method and improvement method share one row; the render loops add the
            ' improvement method under the survey text instead of overwriting it.
            Case SelfEvaluationBuildingItemKeys.構造_地盤_調査方法等, SelfEvaluationBuildingItemKeys.構造_地盤_改良方法
                ret = RowKeys.構造_地盤_地盤調査方法

            Case SelfEvaluationBuildingItemKeys.構造_基礎_直接基礎_構造方法
                ret = RowKeys.構造_基礎_直接基礎_構造

            Case SelfEvaluationBuildingItemKeys.構造_基礎_直接基礎_形式
                ret = RowKeys.構造_基礎_直接基礎_形式

            Case SelfEvaluationBuildingItemKeys.構造_基礎_杭基礎_杭種
                ret = RowKeys.構造_基礎_杭基礎_杭種

            Case SelfEvaluationBuildingItemKeys.構造_基礎_杭基礎_杭径
                ret = RowKeys.構造_基礎_杭基礎_杭径

            Case SelfEvaluationBuildingItemKeys.構造_基礎_杭基礎_杭長
                ret = RowKeys.構造_基礎_杭基礎_杭長

            Case SelfEvaluationBuildingItemKeys.火災_耐火等級_開口部
                ret = RowKeys.火災_耐火等級_開口部

            Case SelfEvaluationBuildingItemKeys.火災_耐火等級_開口部以外
                ret = RowKeys.火災_耐火等級_開口部以外

            Case SelfEvaluationBuildingItemKeys.劣化_劣化対策等級
                ret = RowKeys.劣化_劣化対策等級

            Case SelfEvaluationBuildingItemKeys.維持_維持管理対策等級
                ret = RowKeys.維持管理_維持管理対策等級

            Case SelfEvaluationBuildingItemKeys.更新_更新対策等級
                ret = RowKeys.維持管理_更新対策_等級

            Case SelfEvaluationBuildingItemKeys.更新_共用排水管の位置
                ret = RowKeys.維持管理_更新対策_共用排水管の位置
        End Select
        Return ret
    End Function
#End Region
#Region "通常モード"
    ''' <summary>
    ''' Writes each current value into the data column and enables only items whose evaluation item
    ''' is selected. The table's Refresh runs before its DataDictionary is read, and repainting is
    ''' suspended while cells change, then set back to whatever it was rather than forced on.
    ''' </summary>
    Private Sub ReadNormalMode()
        Dim currentRedraw As Boolean = _mainSheet.Redraw
        _mainSheet.Redraw = False

        Dim currentTable As SelfEvaluationTableBuilding = _document.SelfEvaluationTableBuilding
        currentTable.Refresh()
        ' データ列をクリアする
        _mainSheet.Clear(New Range(4, 0, 4, RowKeys.max))
        For Each key As SelfEvaluationBuildingItemKeys In currentTable.DataDictionary.Keys
            Dim rowKey As RowKeys = GetRowIndex(key)
            ' 各項目の評価を行っているか?
            Dim eItemKey As EvaluationItemTypeKeys = _document.GetBuildingEvaluationItemKey(key)
            ' Keys without a row are skipped after the evaluation item lookup, so they never touch
            ' the sheet.
            If rowKey = RowKeys.None Then
                Continue For
            End If
            ' Items with no evaluation item, or whose evaluation item is not selected, are blanked
            ' and disabled, so an earlier value does not stay visible for them.
            If eItemKey = EvaluationItemTypeKeys.None OrElse _
              _document.EvaluationItemSelectedStates(eItemKey).Selected = False Then
                ' 選択されていない
                _mainSheet.Item(4, CInt(rowKey)).Text = ""
                _mainSheet.Item(4, CInt(rowKey)).Enabled = False
            Else
                ' Worked case: if the row already holds "   A" and the improvement method is "B",
                ' the cell becomes "   A", a line break, "   B"; if the row holds exactly "   －"
                ' it is replaced by "   B"; a value of "－" adds nothing.
                If key = SelfEvaluationBuildingItemKeys.構造_地盤_改良方法 Then
                    Dim preText As String = _mainSheet.Item(4, CInt(rowKey)).Text
                    If preText <> "   －" Then
                        If currentTable.DataDictionary(key) <> "－" Then
                            _mainSheet.Item(4, CInt(rowKey)).Text = preText & vbCrLf & _
                                "   " & currentTable.DataDictionary(key)
                        End If
                    Else
                        _mainSheet.Item(4, CInt(rowKey)).Text = "   " & currentTable.DataDictionary(key)
                    End If
                Else
                    ' Only the drain-pipe position is written without the three-space indent; a
                    ' value "2" becomes "   2" on every other row.
                    _mainSheet.Item(4, CInt(rowKey)).Text = If(key <> SelfEvaluationBuildingItemKeys.更新_共用排水管の位置, "   ", "") & currentTable.DataDictionary(key)
                End If
                ' 使用可能に設定する
                _mainSheet.Item(4, CInt(rowKey)).Enabled = True
            End If
        Next key
        currentTable = Nothing

        _mainSheet.Redraw = currentRedraw
        ' 入力欄のセルにカーソルを移動する
        _mainSheet.ActivePosition = New Position(4, 0)
    End Sub
#End Region
#Region "修正履歴モード"

    ''' <summary>修正履歴モードでセルを色付けします。</summary>
    ''' <param name="isCompleteChecked">完成検査チェック状態</param> 
    Private Sub ReadRevisionHistoryMode(Optional ByVal isCompleteChecked As Boolean = True)
        ' Repainting is suspended for the whole recolouring and restored to its previous state at
        ' the end.
        Dim currentRedraw As Boolean = _mainSheet.Redraw
        _mainSheet.Redraw = False
        Dim colIndex As Integer = CInt(ColumnKeys.データ)
        Dim backupDataTable As SelfEvaluationTableBuilding = Nothing

        ' Only new projects choose between two saved tables; every other project mode compares
        ' with the backup table.
        If _document.Properties.ProjectFileMode = ProjectFileModeKeys.新規 Then
            ' RefreshPage calls this with the default True, so it compares with the last saved
            ' table; only OnDisplayChanged can pass False, and even then the last saved table is
            ' used while the internal working tables are empty.
            If isCompleteChecked OrElse _
              _document.IsEmptySubLastSelfEvaluationTables Then
                ' 最後に保存したデータと比較
                backupDataTable = _document.LastSelfEvaluationTableBuilding
            Else
                ' 内部作業用のデータと比較
                backupDataTable = _document.SubLastSelfEvaluationTableBuilding
            End If
        Else
            backupDataTable = _document.BackupSelfEvaluationTableBuilding
        End If

        Dim currentTable As SelfEvaluationTableBuilding = _document.SelfEvaluationTableBuilding
        currentTable.Refresh()
        ' Column and cell colours, borders and tags are reset before changed cells are
        ' highlighted one by one below.
        _mainSheet.Columns(4).BackColor = Color.Transparent
        _mainSheet.Columns(4).ForeColor = Color.Black
        ' Clearing every Tag here matters because the mouse-move handler treats any non-Nothing
        ' Tag as a change record, so a leftover one would show history for a row that is no longer
        ' marked.
        For row As Integer = 0 To CInt(RowKeys.max)
            _mainSheet.Item(colIndex, row).Tag = Nothing
            _mainSheet.Item(colIndex, row).BackColor = Color.Transparent
            _mainSheet.Item(colIndex, row).ForeColor = Color.Black
            _mainSheet.Item(colIndex, row).SetBorder(New BorderLine(SystemColors.ControlDark, BorderLineStyle.None), Borders.All)
        Next row
        For Each key As SelfEvaluationBuildingItemKeys In currentTable.DataDictionary.Keys
            Dim rowKey As RowKeys = GetRowIndex(key)
            If rowKey = RowKeys.None Then
                Continue For
            End If
            ' 変更されたデータか?
            Dim modified As Boolean = False
            ' Worked case: backup "2" and current "3" give a データ変更 record with 変更前のデータ="2" and
            ' 変更後のデータ="3" on two lines; equal text leaves the row unmarked; a key missing from the
            ' backup counts as newly entered.
            If backupDataTable.DataDictionary.ContainsKey(key) Then
                If currentTable.DataDictionary(key) <> backupDataTable.DataDictionary(key) Then
                    ' 変更されている
                    modified = True
                    Dim hisInfo As New HistoryInfo("変更前のデータ=""" & backupDataTable.DataDictionary(key) & """" & vbCrLf & _
                                "変更後のデータ=""" & currentTable.DataDictionary(key) & """")
                    hisInfo.TitleText = "データ変更"
                    _mainSheet.Item(colIndex, CInt(rowKey)).Tag = hisInfo
                End If
            Else
                Dim hisInfo As New HistoryInfo("新しく入力されたデータ=""" & currentTable.DataDictionary(key) & """")
                hisInfo.TitleText = "新規データ"
                _mainSheet.Item(colIndex, CInt(rowKey)).Tag = hisInfo
                ' 新規データ
                modified = True
            End If
            ' Text is rebuilt the same way as in the normal view, but here rows are neither
            ' blanked nor disabled for unselected items.
            If key = SelfEvaluationBuildingItemKeys.構造_地盤_改良方法 Then
                Dim preText As String = _mainSheet.Item(4, CInt(rowKey)).Text
                If preText <> "   －" Then
                    If currentTable.DataDictionary(key) <> "－" Then
                        _mainSheet.Item(4, CInt(rowKey)).Text = preText & vbCrLf & _
                            "   " & currentTable.DataDictionary(key)
                    End If
                Else
                    _mainSheet.Item(4, CInt(rowKey)).Text = "   " & currentTable.DataDictionary(key)
                End If
            Else
                _mainSheet.Item(4, CInt(rowKey)).Text = If(key <> SelfEvaluationBuildingItemKeys.更新_共用排水管の位置, "   ", "") & currentTable.DataDictionary(key)
            End If
            ' Marked rows get the configured modified colours and a bold border, the reverse of
            ' the reset done before the loop.
            If modified Then
                ' 変更されている
                _mainSheet.Item(colIndex, CInt(rowKey)).BackColor = _modifiedCellBackColor
                _mainSheet.Item(colIndex, CInt(rowKey)).ForeColor = _modifiedCellForeColor
                _mainSheet.Item(colIndex, CInt(rowKey)).SetBorder(New BorderLine(SystemColors.ControlDark, BorderLineStyle.LineBold), Borders.All)
            End If
        Next key
        currentTable = Nothing
        ' キーが削除を処理する 
        For Each key As SelfEvaluationBuildingItemKeys In backupDataTable.DataDictionary.Keys
            ' currentTable was released above, so the document's table is read again; keys present
            ' in both tables were handled by the first loop and are skipped.
            If _document.SelfEvaluationTableBuilding.DataDictionary.ContainsKey(key) Then
                Continue For
            End If
            Dim rowKey As RowKeys = GetRowIndex(key)
            ' A removed item is only highlighted and tagged with its former value; the cell's text
            ' is left as it is.
            If rowKey <> RowKeys.None Then
                Dim hisInfo As New HistoryInfo("元のデータ=""" & backupDataTable.DataDictionary(key) & """")
                hisInfo.TitleText = "データ削除"
                _mainSheet.Item(colIndex, CInt(rowKey)).Tag = hisInfo
                _mainSheet.Item(colIndex, CInt(rowKey)).BackColor = _modifiedCellBackColor
                _mainSheet.Item(colIndex, CInt(rowKey)).ForeColor = _modifiedCellForeColor
                _mainSheet.Item(colIndex, CInt(rowKey)).SetBorder(New BorderLine(SystemColors.ControlDark, BorderLineStyle.LineBold), Borders.All)
            End If
        Next key
        _mainSheet.Redraw = currentRedraw
    End Sub
#End Region
#End Region
#Region "メインシートイベント( MouseMove....)"
    ''' <summary>MainSheet_EnteredCell </summary>
    Private Sub _mainSheet_EnteredCell(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mainSheet.EnteredCell
        ' Hides any open tooltip when the active cell changes, so it does not linger over a
        ' different cell.
        If _toolTip IsNot Nothing Then
            _toolTip.Hide(_mainSheet)
        End If
    End Sub
    ''' <summary>MainSheet_MouseLeave</summary>
    Private Sub _mainSheet_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mainSheet.MouseLeave
        ' Hides the tooltip once the pointer leaves the sheet; the mouse-move handler cannot do
        ' this because it only fires over the sheet.
        If _toolTip IsNot Nothing Then
            _toolTip.Hide(_mainSheet)
        End If
    End Sub
    ''' <summary>MainSheet_MouseMove</summary>
    Private Sub _mainSheet_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _mainSheet.MouseMove
        Dim currentRange As New Range
        Dim hideToolTip As Boolean = False
        Dim onlyUseC1TextBox As Boolean = False
        ' HitTest fills currentRange with the cell under the pointer; its left column and top row
        ' identify that cell.
        Dim areaType As SheetArea = _mainSheet.HitTest(e.Location, currentRange)
        If areaType <> SheetArea.None Then
            ' シート上のどこかにマウスがある
            Dim cellPosition As New Position(currentRange.LeftColumn, currentRange.TopRow)
            ' Work is done only when the pointer reaches a data-column cell other than the one
            ' last handled, so small moves inside one cell do not reshow the tooltip. Moves over
            ' other columns leave the tooltip and _lastPosition unchanged.
            If cellPosition.Column = CInt(ColumnKeys.データ) And cellPosition.Equals(_lastPosition) = False Then
                ' 変更あり
                If _confirmResultMode = ConfirmResultModeKeys.通常 Then
                    ' 通常モード
                    Dim cellText As String = _mainSheet(cellPosition.Column, cellPosition.Row).Text
                    If cellText.Length > 0 Then
                        Dim g As Graphics = _mainSheet.CreateGraphics()
                        ' The tooltip is shown only when the text, measured in the cell's font, is
                        ' wider than the column, meaning the cell cannot display it in full.
                        If g.MeasureString(cellText, _mainSheet(cellPosition.Column, cellPosition.Row).Font).Width > _mainSheet.Columns(cellPosition.Column).Width Then
                            ' The tooltip is anchored at the cell's horizontal centre and bottom
                            ' edge: for a cell spanning x 100 to 180, rec.Right - rec.Width \ 2 is
                            ' 180 - 40 = 140.
                            Dim rec As Rectangle = _mainSheet.PositionToRectangle(cellPosition)
                            ' The tooltip is created once and reused. Its delays are in
                            ' milliseconds. Setting AutomaticDelay to 500 also resets AutoPopDelay
                            ' to 5000, InitialDelay to 500 and ReshowDelay to 100, so InitialDelay
                            ' = 100 has to come after it to take effect.
                            If _toolTip Is Nothing Then
                                ' オブジェクトを初期化
                                _toolTip = New ToolTip()
                                ' ToolTipの設定
                                ' ToolTipの起動時間を設定(秒)
                                _toolTip.AutoPopDelay = 5000
                                ' 表示する遅延時間を設定(秒)
                                _toolTip.AutomaticDelay = 500
                                ' ToolTipのフェード効果
                                _toolTip.UseFading = True
                                ' ToolTipの形式の設定
                                _toolTip.IsBalloon = False
                                ' ToolTipの表示する待ち時間を設定(秒)
                                _toolTip.InitialDelay = 100
                                ' 常に表示
                                _toolTip.ShowAlways = False

                            End If
                            ' ToolTipを表示(表示するテキスト, 表示するコントロール, 表示位置)
                            _toolTip.Show(cellText, _mainSheet, rec.Right - rec.Width \ 2, rec.Bottom)
                        Else
                            hideToolTip = True
                        End If
                        ' The Graphics object from CreateGraphics is released in both branches
                        ' once the width has been measured.
                        g.Dispose()
                    Else
                        hideToolTip = True
                    End If
                Else
                    ' 修正履歴内容のツールチップ
                    If _mainSheet(cellPosition.Column, cellPosition.Row).Tag IsNot Nothing Then
                        Dim hisInfo As HistoryInfo = CType(_mainSheet(cellPosition.Column, cellPosition.Row).Tag, HistoryInfo)
                        Dim rec As Rectangle = _mainSheet.PositionToRectangle(cellPosition)
                        ' Whichever branch runs first creates the tooltip; the info icon is set
                        ' only when this branch creates it.
                        If _toolTip Is Nothing Then
                            ' オブジェクトを初期化
                            _toolTip = New ToolTip()
                            ' ToolTipの設定
                            ' ToolTipの起動時間を設定(秒)
                            _toolTip.AutoPopDelay = 5000
                            ' 表示する遅延時間を設定(秒)
                            _toolTip.AutomaticDelay = 500
                            ' ToolTipのフェード効果
                            _toolTip.UseFading = True
                            ' ToolTipの形式の設定
                            _toolTip.IsBalloon = False
                            ' ToolTipの表示する待ち時間を設定(秒)
                            _toolTip.InitialDelay = 100
                            ' 常に表示
                            _toolTip.ShowAlways = False
                            ' ToolTipのアイコン

                            _toolTip.ToolTipIcon = ToolTipIcon.Info

                        End If
                        ' The title is set on every show because each record carries its own
                        ' title: データ変更, 新規データ or データ削除.
                        _toolTip.ToolTipTitle = hisInfo.TitleText
                        ' ToolTipを表示(表示するテキスト, 表示するコントロール, 表示位置)
                        _toolTip.Show(hisInfo.ToString, _mainSheet, rec.Right - rec.Width \ 2, rec.Bottom)
                    Else
                        hideToolTip = True
                    End If
                End If
                ' Recorded only for data-column cells, so the check above compares against the
                ' last data cell visited.
                _lastPosition = cellPosition
            End If
        End If
        ' The tooltip is hidden only on entering a new data cell that has nothing to show.
        If hideToolTip AndAlso _toolTip IsNot Nothing Then
            _toolTip.Hide(_mainSheet)
        End If
    End Sub
#End Region
#Region "画面クローズプロセス処理"
    Public Overrides Sub WorkPageClosing()
        MyBase.WorkPageClosing()
        ' Hides any visible tooltip so it does not remain on screen after the page closes.
        If _toolTip IsNot Nothing Then
            _toolTip.Hide(_mainSheet)
        End If
    End Sub
#End Region
#Region "画面表示切替処理"
    ''' <summary>OnDisplayChanged</summary>
    Public Sub OnDisplayChanged(ByVal isCompleteChecked As Boolean)
        ' Always redraws the revision-history view, whatever ConfirmResultMode holds, using the
        ' flag to pick the comparison table; Finally restores the default cursor even if the
        ' redraw throws.
        Try
            Cursor.Current = Cursors.WaitCursor
            ReadRevisionHistoryMode(isCompleteChecked)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
#End Region

End Class

End Namespace
